Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Certificate of non-completion, every edition before 2016 (the whole works or a section): the
''' extension of time's code (ActiveReportExtensionIFC: parties, section, distribution, logo) with
''' its own layout; the date printed is the completion date the works were not completed by, and
''' there are no reasons. The MW editions and the cancellation of a non-completion certificate
''' take this code with layouts of their own.
''' </summary>
Public Class ActiveReportNonCompletion
    Inherits ActiveReportExtensionIFC

    Private m_clsData As clsCAFgenData

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        If EditionOf(formType) <> "" Then LayoutControl(Me, "PageFooter", "txtFooterNote").Text = "for " & EditionOf(formType)
    End Sub

    ''' <summary>Runs after the extension of time's FetchData, whose new-date and reason fields it replaces.</summary>
    Private Sub ActiveReportNonCompletion_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        LayoutControl(Me, "Detail", "txtFldCompletionDate").Text = m_clsData.NonCompletionDate
        LayoutControl(Me, "Detail", "txtReasons").Visible = False
        LayoutControl(Me, "Detail", "txtFldReasons").Visible = False
    End Sub
End Class
