Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Certificate of Making Good, 2016 SBC, IC and DB editions: the 2016 making-good certificate's code
''' (ActiveReportDefectMW16) with its own layout and the edition of the form type.
''' </summary>
Public Class ActiveReportDefect16
    Inherits ActiveReportDefectMW16

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        Dim strEdition As String = EditionOf(formType)
        LayoutControl(Me, "Detail", "TextBox2").Text = strEdition.Substring(0, strEdition.Length - 3)
    End Sub
End Class
