Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Final certificate, MW 2016 editions (MW, MWD and their SCOT variants): the 2016 final
''' certificate's code (ActiveReportFinal16) with its own layout, the MW form of contract and its
''' footer.
''' </summary>
Public Class ActiveReportFinalMW16
    Inherits ActiveReportFinal16

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.FinalCertificateType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        Dim strEdition As String = EditionOf(formType)
        LayoutControl(Me, "PageFooter", "txtFooterNote").Text = "for " & strEdition
        LayoutControl(Me, "Detail", "formOfContract").Text = strEdition.Substring(0, strEdition.Length - 3)
    End Sub
End Class
