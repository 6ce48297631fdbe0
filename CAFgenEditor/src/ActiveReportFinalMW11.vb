Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Final certificate, MW editions on a 2011 contract: the 2011 final certificate's code
''' (ActiveReportFinal11: amounts, due date and final date of payment) with its own layout and the
''' MW edition in the footer.
''' </summary>
Public Class ActiveReportFinalMW11
    Inherits ActiveReportFinal11

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.FinalCertificateType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        LayoutControl(Me, "PageFooter", "txtFooterNote98").Text = "for " & EditionOf(formType)
    End Sub
End Class
