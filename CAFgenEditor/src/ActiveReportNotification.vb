Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Notification to a nominated sub-contractor of the amount included for it in an interim
''' certificate, JCT 98 and 80 editions: the NSC proof-of-payment notice's code (ActiveReportProof:
''' parties, NSC, interim certificate number, date and NSC payment, distribution, logo) with its own
''' layout. The JCT 80 edition takes that notice's 1980 sections.
''' </summary>
Public Class ActiveReportNotification
    Inherits ActiveReportProof

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(If(formType = FormType.NotificationJCT80, FormType.FailToProofJCT80, formType), form, contract, ps)
        LayoutControl(Me, "PageHeader", "txtFormHeading3").Text = "of amount included in Interim Certificate"
    End Sub
End Class
