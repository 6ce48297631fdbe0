Option Compare Text
Imports CAFgenConsts.modPublicValues

''' <summary>
''' 2016 SBC, IC and DB editions of the completion date notices: the adjustment of the completion
''' date (CompletionDate, AdjustmentToCompletionDate) and the certificate of non-completion. The MW
''' 2016 adjustment's code (ActiveReportExtensionMW16) with its own layout and the edition; a
''' non-completion certificate prints the completion date the works were not completed by and no
''' new date.
''' </summary>
Public Class ActiveReportCompletion16
    Inherits ActiveReportExtensionMW16

    Private m_clsData As clsCAFgenData
    Private m_blnIsNonCompletion As Boolean

    <CLSCompliant(False)>
    Public Sub New(ByVal formType As FormType, ByVal form As Object, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New(formType, form, contract, ps)
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        Dim strEdition As String = EditionOf(formType)
        LayoutControl(Me, "Detail", "TextBox2").Text = strEdition.Substring(0, strEdition.Length - 3)
        LayoutControl(Me, "PageFooter", "txtFooterNote").Text = "for " & strEdition
        m_blnIsNonCompletion = [Enum].GetName(GetType(FormType), formType).StartsWith("NonCompletion")
        If m_blnIsNonCompletion Then
            LayoutControl(Me, "PageHeader", "txtFormHeading").Text = "Non-Completion Certificate"
            LayoutControl(Me, "Detail", "txtFldNewCompletionDate").Visible = False
            LayoutControl(Me, "Detail", "TextBox3").Visible = False
        End If
    End Sub

    ''' <summary>Runs after the MW 2016 adjustment's FetchData; a non-completion prints its own date.</summary>
    Private Sub ActiveReportCompletion16_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        If m_blnIsNonCompletion Then LayoutControl(Me, "Detail", "txtFldCompletionDate").Text = m_clsData.NonCompletionDate
    End Sub
End Class
