Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Final certificate, IFC 98 and the IC/ICD 05 editions (and the 2011 form types on a contract of
''' an earlier revision): the final certificate's code (ActiveReportFinal) with its own layout and
''' the IFC/IC edition in the footer.
''' </summary>
Public Class ActiveReportFinalIFC
    Inherits ActiveReportFinal

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.FinalCertificateType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        LayoutControl(Me, "PageFooter", "txtFooterNote98").Text = "for " & EditionOf(formType)
    End Sub
End Class
