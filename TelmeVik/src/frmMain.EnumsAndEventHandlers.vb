' Holds the main form's enums and event handlers. The enums index toolbar images and number the
' interim, reimbursement and retention document variants. The handlers do several jobs: they
' switch toolbar buttons on or off for the active-job control and reset highlights in the job
' grid. They slide the side panels open or shut through one-shot timers and add drag-dropped
' navigator wrappers to the job. They keep the rows of the dgvJobs list in order and record
' splitter and panel sizes as rounded percentages. They also route keyboard shortcuts and show the
' startup page. Several handlers share dgvJobs, RightOldWidth and the percentage fields, so a
' change to row layout or saved widths affects more than one handler.
Option Compare Text
Imports System.Drawing.Imaging
Imports CAFgenNavigator
Imports CAFProjectStore
Imports System.Windows.Markup
Imports CaltaDor
Imports CAFgenEditor
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

 ''' <summary>
 ''' Image indexes come in triples, one per button, in the order Active, Inactive, Over. The index
 ''' is three times the button's position plus the state offset: Save is the third button (position
 ''' 2), so SaveOver is 3*2+2 = 8.
 ''' </summary>
 Private Enum ILToolBarIndex
        NewActive = 0
        NewInactive = 1
        NewOver = 2
        OpenActive = 3
        OpenInactive = 4
        OpenOver = 5
        SaveActive = 6
        SaveInactive = 7
        SaveOver = 8
        SaveAllActive = 9
        SaveAllInactive = 10
        SaveAllOver = 11
        PrintActive = 12
        PrintInactive = 13
        PrintOver = 14
        SendActive = 15
        SendInactive = 16
        SendOver = 17
        SpellActive = 18
        SpellInactive = 19
        SpellOver = 20
        CutActive = 21
        CutInactive = 22
        CutOver = 23
        CopyActive = 24
        CopyInactive = 25
        CopyOver = 26
        PasteActive = 27
        PasteInactive = 28
        PasteOver = 29
        UndoActive = 30
        UndoInactive = 31
        UndoOver = 32
        IncludedActive = 33
        IncludedInactive = 34
        IncludedOver = 35
        PendingActive = 36
        PendingInactive = 37
        PendingOver = 38
        ExcludedActive = 39
        ExcludedInactive = 40
        ExcludedOver = 41
        FirstClauseActive = 42
        FirstClauseInactive = 43
        FirstClauseOver = 44
        PreviousClauseActive = 45
        PreviousClauseInactive = 46
        PreviousClauseOver = 47
        NextClauseActive = 48
        NextClauseInactive = 49
        NextClauseOver = 50
        LastClauseActive = 51
        LastClauseInactive = 52
        LastClauseOver = 53
        PreviousInsertActive = 54
        PreviousInsertInactive = 55
        PreviousInsertOver = 56
        NextInsertActive = 57
        NextInsertInactive = 58
        NextInsertOver = 59
        LaunchAssistantActive = 60
        LaunchAssistantInactive = 61
        LaunchAssistantOver = 62
        LaunchBRADActive = 63
        LaunchBRADInactive = 64
        LaunchBRADOver = 65
        LaunchCISActive = 66
        LaunchCISInactive = 67
        LaunchCISOver = 68
        LaunchPSPActive = 69
        LaunchPSPInactive = 70
        LaunchPSPOver = 71
    End Enum

    ''' <summary>
    ''' Each member has an explicit value and the values run without gaps from 0 to 11. Adding a
    ''' member never renumbers existing ones, and a new member takes the next free number.
    ''' </summary>
    Public Enum InterimType
        InterimCertificateJCT = 0
        InterimCertificateSBC05 = 1
        InterimCertificateSBCSCOT05 = 2
        InterimPaymentIFC = 3
        InterimPaymentIC05 = 4
        InterimPaymentICD05 = 5
        InterimPaymentDB05 = 6
        StagePaymentCertificateGeneric = 7
        InterimCertificateSBC16 = 8
        InterimPaymentIC16 = 9
        InterimPaymentICD16 = 10
        InterimPaymentDB16 = 11
    End Enum

    ''' <summary>
    ''' Values run without gaps from 0 to 10. A new member should take the next free number so
    ''' existing values stay unchanged.
    ''' </summary>
    Public Enum ReimbursementType
        StatementOfReimbursementJCT = 0
        StatementOfReimbursementSBC05 = 1
        StatementOfReimbursementSBCSCOT05 = 2
        RecordOfReimbursementDB05 = 3
        RecordOfReimbursementIFC = 4
        RecordOfReimbursementIC05 = 5
        RecordOfReimbursementICD05 = 6
        StatementOfReimbursementSBC16 = 7
        RecordOfReimbursementIC16 = 8
        RecordOfReimbursementICD16 = 9
        RecordOfReimbursementDB16 = 10
    End Enum

    ''' <summary>
    ''' Values run without gaps from 0 to 6. A new member should take the next free number so
    ''' existing values stay unchanged.
    ''' </summary>
    Public Enum RetentionType
        StatementOfRetentionJCT = 0
        StatementOfRetentionSBC05 = 1
        StatementOfRetentionSBCSCOT05 = 2
        StatementOfRetentionDB05 = 3
        StatementOfDeductionsGeneric = 4
        StatementOfRetentionSBC16 = 5
        StatementOfRetentionDB16 = 6
    End Enum

    ''' <summary>
    ''' Both delegates have the same signature, a single result-message string, so any method that
    ''' fits one also fits the other.
    ''' </summary>
    Public Delegate Sub UpdateCheckFinishedDelegate(ByVal vstrCheckResultMessage As String)
    Public Delegate Sub UpdateCheckFinishedEventHandler(ByVal vstrCheckResultMessage As String)

#Region " Event Handlers "

    ''' <summary>
    ''' The active-job control uses one flag to switch the issue, print, print preview and spell
    ''' check buttons on or off together.
    ''' </summary>
    Private Sub UcActiveJob1_FormButtonEnable(ByVal bln As Boolean) Handles UcActiveJob1.FormButtonEnable

        tsbissue.Enabled = bln
        tsbPrint.Enabled = bln
        tsbPrintPreview.Enabled = bln
        tsbSpellCheck.Enabled = bln

    End Sub
    Private Sub UcActiveJobExplorer1_UnHighlightJobMenu() Handles UcActiveJobExplorer1.UnHighlightJobMenu
        UnHighlightJobMenus()
    End Sub

    ''' <summary>
    ''' Every row in the job grid gets the same treatment: its third cell shows NoArrow, the row is
    ''' deselected and each cell's background is set to white. Afterwards no row looks current.
    ''' </summary>
    Public Sub UnHighlightJobMenus()
        Dim NRow As DataGridViewRow
        For Each NRow In dgvJobs.Rows
            NRow.Cells(2).Value = NoArrow
            NRow.Selected = False
            For Each myCell As DataGridViewCell In NRow.Cells
                myCell.Style.BackColor = Color.White
            Next
        Next
    End Sub
    ''' <summary>
    ''' A width of 0 means the left panel is collapsed. This handler only starts the matching timer;
    ''' the width itself changes later, in that timer's Tick handler.
    ''' </summary>
    Private Sub mnuViewNavigator2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewNavigator2.Click

        If pnlBuilderView.Width = 0 Then

            tmrExpandLeft.Enabled = True

        Else
            tmrCollapseLeft.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' The slug panel is the visible handle of the collapsed right panel. Clicking it starts the
    ''' expand timer, and that timer restores the width.
    ''' </summary>
    Private Sub pnlRightSlug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlRightSlug.Click
        spltGuidanceViewSizer.Arrow = "rn"
        tmrExpandRight.Enabled = True
    End Sub
    ''' <summary>
    ''' The timer fires only once because it turns itself off. It restores the width saved by the
    ''' collapse tick and hides the slug handle.
    ''' </summary>
    Private Sub tmrExpandRight_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrExpandRight.Tick
        pnlGuidanceView.Width = RightOldWidth
        tmrExpandRight.Enabled = False
        Me.pnlRightSlug.Visible = False
        Me.spltGuidanceViewSizer.Arrow = "rn"
        spltGuidanceViewSizer.Refresh()
    End Sub
    Private Sub tmrCollapseRight_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCollapseRight.Tick
        ' A width is saved only if it is at least 35. For example, collapsing from width 20 keeps
        ' the previous RightOldWidth, so the next expand returns to a usable width instead of 20.
        If pnlGuidanceView.Width >= 35 Then RightOldWidth = pnlGuidanceView.Width

        pnlGuidanceView.Width = 0
        spltGuidanceViewSizer.Refresh()

        tmrCollapseRight.Enabled = False

        ' Showing the slug gives the user something to click to reopen the collapsed panel.
        Me.pnlRightSlug.Visible = True
    End Sub
#End Region

#Region " ActiveJobExplorer Drag/Drop Functions "

    ''' <summary>
    ''' Reads the clsNavWrapper from the dropped data and adds it to the job only if its FormCode is
    ''' not empty. DragEnter has already rejected any drag that carries no wrapper.
    ''' </summary>
    Private Sub UcActiveJobExplorer1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles UcActiveJobExplorer1.DragDrop

        Dim myDataObject As System.Windows.Forms.IDataObject

        myDataObject = e.Data

        Dim MynavWrapper As New clsNavWrapper
        Dim MynavWrapper2 As clsNavWrapper

        MynavWrapper2 = e.Data.GetData(MynavWrapper.GetType)

        With MynavWrapper2

            If Not .FormCode = "" Then
                AddFormIntoJob(MynavWrapper2)
            End If

        End With


    End Sub
    ''' <summary>
    ''' Works the same way as the explorer drop. The navigator wrapper can be dropped on either the
    ''' split container or the explorer.
    ''' </summary>
    Private Sub SplitContainer1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles SplitContainer1.DragDrop
        Dim myDataObject As System.Windows.Forms.IDataObject


        myDataObject = e.Data

        Dim MynavWrapper As New clsNavWrapper
        Dim MynavWrapper2 As clsNavWrapper

        MynavWrapper2 = e.Data.GetData(MynavWrapper.GetType)

        With MynavWrapper2

            If Not .FormCode = "" Then
                AddFormIntoJob(MynavWrapper2)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Allows a Copy effect only when the data carries a clsNavWrapper. With the effect left at
    ''' None, Windows Forms raises no DragDrop on this control, so the drop handlers never see other
    ''' data.
    ''' </summary>
    Private Sub UcActiveJobExplorer1_DragEnter(ByVal sender As Object, ByVal e As Windows.Forms.DragEventArgs) Handles UcActiveJobExplorer1.DragEnter
        Dim myDataObject As System.Windows.Forms.IDataObject

        myDataObject = e.Data
        DisplayFormats(myDataObject)

        Dim MynavWrapper As New clsNavWrapper

        If myDataObject.GetDataPresent(MynavWrapper.GetType) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' Builds a text listing of the data's formats. First come the native formats from
    ''' GetFormats(False), then every format, including convertible ones, from GetFormats(True),
    ''' each ending in vbCr.
    ''' </summary>
    Public Sub DisplayFormats(ByVal myDataObject As Object)
        Dim FormatList() As String
        Dim allFormats As String
        Dim FormatCount As Integer

        'Display the original formats of the data.
        FormatList = myDataObject.GetFormats(False)
        allFormats = "The original format associated with " & "the data is:" & vbCr

        For FormatCount = 0 To FormatList.Length - 1
            allFormats &= FormatList(FormatCount) & vbCr
        Next

        'Display the DataFormats that this data can be converted to.
        FormatList = myDataObject.GetFormats(True)
        allFormats &= vbCr & "The data format(s) and " & "conversion format(s) associated with " & "the data are:" & vbCr

        For FormatCount = 0 To FormatList.Length - 1
            allFormats &= FormatList(FormatCount) & vbCr
        Next

    End Sub
    Private Sub SplitContainer1_DragEnter(ByVal sender As Object, ByVal e As Windows.Forms.DragEventArgs) Handles SplitContainer1.DragEnter
        Dim myDataObject As System.Windows.Forms.IDataObject

        myDataObject = e.Data
        DisplayFormats(myDataObject)

        Dim MynavWrapper As New clsNavWrapper

        If myDataObject.GetDataPresent(MynavWrapper.GetType) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

#End Region

#Region " Public Object Title Modifiers "

    Public Sub UpdateTitle(ByVal strTitle As String)
        Text = strTitle
    End Sub

    Public Sub UpdateJobsTitle(ByVal strTitle As String)
        ucbJobAction.Title = strTitle
    End Sub

    ''' <summary>
    ''' Row 0 of the job grid is the fixed first row, and its second cell holds the title text.
    ''' </summary>
    Public Sub UpdateAllJobsRow(ByVal strTitle As String)
        dgvJobs.Rows(0).Cells(1).Value = strTitle
    End Sub

    ''' <summary>
    ''' Rebuilds the grid rows after row 0. The check for three rows comes first so both removals
    ''' can run: with 3 rows, row 2 goes, the count drops to 2, then row 1 goes, leaving only row 0.
    ''' If Show is set, a job row is added with image 1. The in-progress row is always appended
    ''' last, so the result has at most three rows.
    ''' </summary>
    Public Sub UpdateCreateJobTitle(ByVal strTitle As String, ByVal Show As Boolean)

        Dim intRow As Integer

        If dgvJobs.Rows.Count = 3 Then
            'We are creating a new job already!
            dgvJobs.Rows.RemoveAt(2) 'Remove the old one!
        End If

        If dgvJobs.Rows.Count = 2 Then
            'We are creating a new job already!
            dgvJobs.Rows.RemoveAt(1) 'Remove the old one!
        End If

        If Show = True Then

            dgvJobs.Rows.Add() 'Adds a new empty row to the grid

            intRow = dgvJobs.Rows.Count - 1

            dgvJobs.Rows(intRow).Cells(0).Value = imlJobs.Images(1)
            dgvJobs.Rows(intRow).Cells(1).Value = strTitle
            dgvJobs.Rows(intRow).Cells(2).Value = (NoArrow)

            ' Deselects row 0 so the newly added job row does not appear with row 0 still
            ' selected.
            dgvJobs.Rows(0).Selected = False

            dgvJobs.Columns(1).Resizable = DataGridViewTriState.False

        End If

        Call UpdateCreateJIPTitle()

    End Sub

    ''' <summary>
    ''' Appends an in-progress row with image 2, and its text and the New button's tooltip depend on
    ''' whether real jobs or demos are shown. For any other ShowingJobsType value no row is added.
    ''' </summary>
    Private Sub UpdateCreateJIPTitle()

        Dim intRow As Integer

        Select Case g_intShowingJobsType

            Case Is = CAFgenConsts.modPublicValues.ShowingJobsType.Real

                dgvJobs.Rows.Add() 'Adds a new empty row to the grid

                intRow = dgvJobs.Rows.Count - 1

                dgvJobs.Rows(intRow).Cells(0).Value = imlJobs.Images(2)
                dgvJobs.Rows(intRow).Cells(1).Value = "Create new job in progress"
                dgvJobs.Rows(intRow).Cells(2).Value = (NoArrow)

                dgvJobs.Columns(1).Resizable = DataGridViewTriState.False
                Me.tsbNewJob.ToolTipText = "New job"

            Case Is = CAFgenConsts.modPublicValues.ShowingJobsType.Demo

                dgvJobs.Rows.Add() 'Adds a new empty row to the grid

                intRow = dgvJobs.Rows.Count - 1

                dgvJobs.Rows(intRow).Cells(0).Value = imlJobs.Images(2)
                dgvJobs.Rows(intRow).Cells(1).Value = "Create new demo in progress"
                dgvJobs.Rows(intRow).Cells(2).Value = (NoArrow)

                dgvJobs.Columns(1).Resizable = DataGridViewTriState.False
                Me.tsbNewJob.ToolTipText = "New demo"

        End Select

    End Sub

    Public Sub UpdateTopPanelTitle(ByVal strTitle As String)
        lblTitle.Text = strTitle
    End Sub

#End Region


#Region " Splitter setting events. "

    ''' <summary>
    ''' Stores the raw splitter distance and its share of the form height. Math.Round uses banker's
    ''' rounding by default: a distance of 300 on an 800-high form gives 37.5, which rounds to 38.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        g_intSplitterDistance = SplitContainer1.SplitterDistance
        FormsBottomPanelPercentage = Math.Round((SplitContainer1.SplitterDistance / Me.Height) * 100, 0)
    End Sub

    ''' <summary>
    ''' Records the bottom panel height in the same way, both raw and as a rounded percentage of the
    ''' form height.
    ''' </summary>
    Private Sub Splitter1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
        g_intCafPanelHeight = pnlBuilderViewBottom.Height
        FormsCAFPanelPercentage = Math.Round((pnlBuilderViewBottom.Height / Me.Height) * 100, 0)
    End Sub

#End Region

#Region " Add Form Click Events "

    ''' <summary>
    ''' An empty string is passed to the insert request, so no particular form is named for it.
    ''' </summary>
    Private Sub ucbCAF_AddFormClicked() Handles ucbCAF.AddFormClicked
        'The user clicked the add form button in the ucb control next to the CAF Viewer.
        UcCAF1.FireInsertRequest("")

    End Sub

#End Region

#Region " Shortcut Key Events "

    ''' <summary>
    ''' Only the first matching branch runs. F1 matches whatever modifiers are held and needs no
    ''' editor. Ctrl+F8, Ctrl+S and Ctrl+P do nothing when m_frmEditorTab is Nothing, so they are
    ''' safe to press before an editor is open.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.Control = True AndAlso e.KeyCode = Keys.F8 AndAlso m_frmEditorTab IsNot Nothing Then

            PrintPreviewContractSumOnly()

        ElseIf e.KeyCode = Keys.F1 Then

            ShowHelp()

        ElseIf e.Control = True AndAlso e.KeyCode = Keys.S AndAlso m_frmEditorTab IsNot Nothing Then

            Call m_frmEditorTab.SaveFormAndSaveToDatabase()

        ElseIf e.Control = True AndAlso e.KeyCode = Keys.P AndAlso m_frmEditorTab IsNot Nothing Then

            Call m_frmEditorTab.RaisePrintFormEvent()

        End If

    End Sub

#End Region

#Region " Resize Event "

    Private Sub UcGuidance1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles UcGuidance1.Resize

        ' Skipping this during loading and while minimized keeps the last real percentage, instead
        ' of one worked out from shrunken or half-built sizes.
        If Not m_blnLoading AndAlso Me.WindowState <> FormWindowState.Minimized Then
            ' Guards against dividing by a panel height of zero.
            If pnlGuidanceView.Height > 0 Then
                FormsGuidancePercentage = Math.Round((Me.UcGuidance1.Height / pnlGuidanceView.Height) * 100, 0)
            End If
        End If

    End Sub

#End Region

#Region " Toolbar Button Click Events "

    Private Sub tsbNewJobInProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewJobInProgress.Click
        ' The second argument is True only in demo mode, so the new job is created as a demo when
        ' demos are being shown.
        If modPublicValues.g_intShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Demo Then
            Call CreateNewJob(True, True)
        Else
            Call CreateNewJob(True, False)
        End If
    End Sub

    Private Sub tsbRecall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbRecall.Click
        Call RecallForm(False)
        ' Reloads the active-job control's images after a recall so its icons match the form's new
        ' state.
        UcActiveJob1.LoadImages()
    End Sub

#End Region

#Region " Menu DropDown Events "

    ''' <summary>
    ''' Greys out items each time the menu opens, so availability reflects the state at that moment
    ''' and not when the menu was built.
    ''' </summary>
    Private Sub mnuJobAddForm2_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuJobAddForm2.DropDownOpening
        Call DoGreyOutOfFormInAddFormMenus()

    End Sub

    ''' <summary>
    ''' Does the same for the New Form drop-down: items are checked on every opening.
    ''' </summary>
    Private Sub tsbNewForm_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNewForm.DropDownOpening
        Call DoGreyOutOfFormInNewFormMenu()
    End Sub

#End Region

#Region " View Guidance Menu Clicks "

    Private Sub mnuViewGuidanceDB05_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewGuidanceDB05.Click
        ' Opens the help file with an empty search term, so no particular topic is searched for.
        SearchGuidance("DB05.chm", "")
    End Sub

    Private Sub mnuViewGuidanceDB11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewGuidanceDB11.Click
        SearchGuidance("DB11.chm", "")
    End Sub

    Private Sub mnuViewGuidanceDB16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewGuidanceDB16.Click
        SearchGuidance("DB16.chm", "")
    End Sub

#End Region

#Region " Spellicon Events "

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click

        ' The spell control is bound to this form's window handle, converted to a 32-bit integer,
        ' before it is shown and its options dialog is opened.
        Call AxSpellicanCtrl1.AttachWindow(Me.Handle.ToInt32)
        Me.AxSpellicanCtrl1.Visible = True
        'Toggle show options
        Call Me.AxSpellicanCtrl1.ShowOptions("")

        End Sub


#End Region

#Region " First Activation Events "

    ''' <summary>
    ''' Shown fires once, on first display. The startup page appears first, then the form activates
    ''' and comes to the front so it is not left behind other windows.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Call ShowStartupPage(False)

        Me.Activate()
        Me.BringToFront()


    End Sub

#End Region

End Class
