' An ActiveReports subreport that prints one detail row per element of a cost-total array passed
' to its constructor, grouped under an issued or draft heading. The constructor binds the layout's
' sections and controls, then keeps the array. DataInitialize registers a "Status" field as the
' group key. Each FetchData call advances a shared cursor through MoveToNextTotal and fills the
' heading and detail text boxes from the element it lands on. The cursor starts at -1 and is only
' ever incremented in this class.
Imports CAFgenConsts

Public Class ActiveReportJobAICostTrackingSub
    Inherits DataDynamics.ActiveReports.ActiveReport

    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupHeader2 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupFooter2 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter

    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    Private Shape As DataDynamics.ActiveReports.Shape
    Private txtGroupHeader As DataDynamics.ActiveReports.TextBox
    Private TextBox As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private txtFldAgreed As DataDynamics.ActiveReports.TextBox
    Private txtFldClaimed As DataDynamics.ActiveReports.TextBox
    Private txtFldEstimated As DataDynamics.ActiveReports.TextBox
    Private txtFldSummaryText As DataDynamics.ActiveReports.TextBox

    'For printing of cost tracking
    Private m_intFormIndex As Integer = -1
    ''' <summary>
    ''' Source rows for the report, read by FetchData at the index held in m_intFormIndex.
    ''' </summary>
    Private m_sttTotals() As modPublicValues.sttTotalCost

    ''' <summary>
    ''' InitializeReport runs before the array is stored. A Nothing array gives a report with no
    ''' rows, because MoveToNextTotal then returns False at once.
    ''' </summary>
    Public Sub New(sttTotals() As modPublicValues.sttTotalCost)

        InitializeReport()

        m_sttTotals = sttTotals

    End Sub

    Public Sub InitializeReport()
        ' The layout comes from the embedded .rpx resource and must be loaded before any section
        ' or control below is looked up.
        Me.LoadLayout(Me.GetType(), "CAFgenEditor.ActiveReportJobAICostTrackingSub.rpx")
        Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.GroupHeader2 = CType(Me.Sections("GroupHeader2"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooter2 = CType(Me.Sections("GroupFooter2"), DataDynamics.ActiveReports.GroupFooter)
        Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"), DataDynamics.ActiveReports.GroupFooter)
        ' Controls are bound by their position in each section's Controls collection, so
        ' reordering controls in the .rpx changes which box each field refers to, or makes the
        ' CType fail.
        Me.TextBox1 = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox3 = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Shape = CType(Me.GroupHeader2.Controls(0), DataDynamics.ActiveReports.Shape)
        Me.txtGroupHeader = CType(Me.GroupHeader2.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.TextBox = CType(Me.GroupHeader2.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.TextBox5 = CType(Me.GroupHeader2.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.TextBox6 = CType(Me.GroupHeader2.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAgreed = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtFldClaimed = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEstimated = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSummaryText = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
    End Sub

    ''' <summary>
    ''' Grouping on Status starts a new GroupHeader2 whenever Issued changes between consecutive
    ''' elements, so the array order decides the headings; issued, draft, issued prints three
    ''' headings.
    ''' </summary>
    Private Sub ActiveReportCostTrackingSub_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
        'Need to add groupheader field before any detail fields
        Me.Fields.Add("Status")

        'New grouping code...////////////////////////////////////////
        GroupHeader2.DataField = "Status"
        'End of new grouping code...//////////////////////////////////
    End Sub

    Private Sub ActiveReportCostTrackingSub_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        ' With two elements the cursor goes -1 to 0, then 0 to 1; on the third call 1 >= 1 ends
        ' the data.
        eArgs.EOF = Not MoveToNextTotal()
        ' Covers a Nothing or empty array, where the cursor is still -1 and no element can be
        ' indexed.
        If eArgs.EOF AndAlso (m_sttTotals Is Nothing OrElse m_intFormIndex < 0) Then
            Return
        End If
        ' The Boolean Issued value is the group key bound in DataInitialize.
        Me.Fields("Status").Value = m_sttTotals(m_intFormIndex).Issued
        With m_sttTotals(m_intFormIndex)
            If .Issued Then
                Me.txtGroupHeader.Text = "Issued instructions"
            Else
                Me.txtGroupHeader.Text = "Draft instructions"
            End If
            Me.txtFldSummaryText.Text = .SummaryText
            ' Numeric text is converted with CDec and formatted through FormatValue; any other
            ' value is printed as it stands.
            If IsNumeric(.Estimated) Then
                Me.txtFldEstimated.Text = modPublicValues.FormatValue(CDec(.Estimated))
            Else
                Me.txtFldEstimated.Text = .Estimated
            End If
            If IsNumeric(.Claimed) Then
                Me.txtFldClaimed.Text = modPublicValues.FormatValue(CDec(.Claimed))
            Else
                Me.txtFldClaimed.Text = .Claimed
            End If
            If IsNumeric(.Agreed) Then
                Me.txtFldAgreed.Text = modPublicValues.FormatValue(CDec(.Agreed))
            Else
                Me.txtFldAgreed.Text = .Agreed
            End If
        End With
    End Sub

    Private Function MoveToNextTotal() As Boolean
        If m_sttTotals Is Nothing Then
            Return False
        Else
            'Increment pointer
            If m_intFormIndex >= m_sttTotals.Length - 1 Then
                Return False
            Else
                m_intFormIndex += 1
                Return True
            End If
        End If
    End Function
End Class
