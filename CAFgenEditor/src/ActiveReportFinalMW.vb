Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Final certificate, MW editions before 2011 (MW 98, MW 05 and its SCOT and D variants, and the
''' 2011 form types on a contract of an earlier revision): the final certificate's code
''' (ActiveReportFinal: parties, contract sum, amounts previously certified, balance, VAT) with its
''' own layout and the MW edition in the footer.
''' </summary>
Public Class ActiveReportFinalMW
    Inherits ActiveReportFinal

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.FinalCertificateType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        LayoutControl(Me, "PageFooter", "txtFooterNote98").Text = "for " & EditionOf(formType)
    End Sub
End Class
