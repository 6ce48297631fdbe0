Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Revision of the completion date, JCT 98 and 80, SBC and DB editions (the whole works or a
''' section): the IFC extension of time's code (ActiveReportExtensionIFC: section, previous and new
''' completion date, reasons, distribution, logo) with its own layout and the edition in the footer.
''' </summary>
Public Class ActiveReportCompletion
    Inherits ActiveReportExtensionIFC

    Private m_clsData As clsCAFgenData

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        If EditionOf(formType) <> "" Then LayoutControl(Me, "PageFooter", "txtFooterNote").Text = "for " & EditionOf(formType)
    End Sub

    ''' <summary>Runs after the extension of time's FetchData: a revision gives its relevant events and instructions in place of reasons.</summary>
    Private Sub ActiveReportCompletion_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        Dim s As String = Trim(If(m_clsData.IsRelevant, m_clsData.RelevantEvents, "") & " " & If(m_clsData.IsInstruction, m_clsData.InstructionDescription, ""))
        If s <> "" Then LayoutControl(Me, "Detail", "txtFldReasons").Text = s
    End Sub
End Class
