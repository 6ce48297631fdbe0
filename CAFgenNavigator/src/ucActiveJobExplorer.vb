' Drives a navigation side panel built from three stacked DataGridView menus: job details with
' optional rows (dgvJobDetails), one row per form type in the project (dgvJobForms), and cost
' tracking (dgvCostTracking). Every row has an icon in column 0, a caption in column 1 and an
' Arrow/NoArrow image in column 2. Clicks become public events for the host form. A clicked row is
' marked by a WhiteSmoke back colour plus the arrow, and the hover handlers use that colour to
' decide whether to keep the arrow. The host must set ProjectStore and ProjectID before calling
' LoadMiddleGrid, which rebuilds the optional rows and the form list. Option Compare Text makes
' string "=" tests case-insensitive, but String.Contains stays case-sensitive.
Option Compare Text
Imports CAFProjectStore

Public Class ucActiveJobExplorer
    ''' <summary>
    ''' Both images stay Nothing until LoadTopGrid assigns them. Every later NoArrow/Arrow write
    ''' depends on that call having run first.
    ''' </summary>
    Dim Arrow As Image = Nothing
    Dim NoArrow As Image = Nothing
    Public Event UnHighlightJobMenu()
    ''' <summary>
    ''' Backs FormCount. The visible caption is refreshed only inside the setter, so writing the
    ''' field directly would leave the menu text stale.
    ''' </summary>
    Dim m_intFormCount As Integer = 0
    Dim m_intReportCount As Integer = 0
    Dim m_objProjectStore As ProjectStore
    Dim m_strProjectID As String
    ''' <summary>
    ''' Resets all three grids to the unclicked look: white cells, no arrow, no selection. It then
    ''' raises UnHighlightJobMenu so the host can clear its own menu. Each Highlight method and
    ''' click handler calls this first, so only one row is marked at a time.
    ''' </summary>
    Public Sub UnHighlightAll()
        For Each X As DataGridViewRow In dgvJobDetails.Rows
            X.Cells(2).Value = NoArrow
            X.Selected = False
            For Each cell1 As DataGridViewCell In X.Cells
                cell1.Style.BackColor = Color.White
            Next
        Next
        For Each X2 As DataGridViewRow In dgvJobForms.Rows
            X2.Cells(2).Value = NoArrow
            X2.Selected = False
            For Each cell2 As DataGridViewCell In X2.Cells
                cell2.Style.BackColor = Color.White
            Next
        Next
        For Each X3 As DataGridViewRow In dgvCostTracking.Rows
            X3.Cells(2).Value = NoArrow
            X3.Selected = False
            For Each cell3 As DataGridViewCell In X3.Cells
                cell3.Style.BackColor = Color.White
            Next
        Next
        RaiseEvent UnHighlightJobMenu()
    End Sub
    Public Property FormCount() As Integer
        Get
            Return m_intFormCount
        End Get
        Set(ByVal value As Integer)
            m_intFormCount = value
            ' The caption is found by text rather than index because the Forms row moves between
            ' index 2 and 4 depending on the optional rows. A failure such as a Nothing caption is
            ' swallowed and only the field changes.
            Try
                For Each X As DataGridViewRow In dgvJobDetails.Rows
                    If X.Cells(1).Value.ToString.Contains("Form") Then
                        X.Cells(1).Value = "Forms (" & value & ")"
                        Exit For
                    End If
                Next
            Catch ex As Exception

            End Try

        End Set
    End Property
    Public Property ReportCount() As Integer
        Get
            Return m_intReportCount
        End Get
        Set(ByVal value As Integer)
            m_intReportCount = value
            Try
                ' Only row 1 is rewritten. LoadBottomGrid builds just the single "Cost tracking"
                ' row, so with that grid this setter changes only the stored count.
                If dgvCostTracking.RowCount > 1 Then dgvCostTracking.Rows(1).Cells(1).Value = "Reports (" & value & ")"
            Catch ex As Exception

            End Try

        End Set
    End Property
    Public Property ProjectStore() As ProjectStore
        Get
            Return m_objProjectStore
        End Get
        Set(ByVal value As ProjectStore)
            m_objProjectStore = value
        End Set
    End Property
    Public Property ProjectID() As String
        Get
            Return m_strProjectID
        End Get
        Set(ByVal value As String)
            m_strProjectID = value
            ' Grid heights and column widths are recalculated whenever the project changes.
            Call ResizeGrids()
        End Set
    End Property
    Private Sub ucActiveJobExplorer_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Order matters: LoadTopGrid assigns Arrow and NoArrow, and LoadBottomGrid then writes
        ' NoArrow into its rows.
        LoadTopGrid()
        LoadBottomGrid()
        dgvJobForms.ScrollBars = ScrollBars.Both
    End Sub
    ''' <summary>
    ''' Builds the fixed rows: "Job Details" (0), "Team" (1) and "Forms (0)" (2). Row 0 is
    ''' deselected because adding rows can leave the first one selected, which would look
    ''' highlighted.
    ''' </summary>
    Private Sub LoadTopGrid()
        dgvJobDetails.Rows.Clear()
        dgvJobDetails.Rows.Add()
        Dim intJobDetailsRowIndex As Integer = dgvJobDetails.Rows.Count - 1
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(0).Value = imlJobs.Images(0)
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(1).Value = "Job Details"

        dgvJobDetails.Rows.Add()
        intJobDetailsRowIndex = dgvJobDetails.Rows.Count - 1
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(0).Value = imlJobs.Images(5)
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(1).Value = "Team"
        dgvJobDetails.Rows(0).Selected = False
        dgvJobDetails.Rows.Add()
        intJobDetailsRowIndex = dgvJobDetails.Rows.Count - 1
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(0).Value = imlJobs.Images(1)
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(1).Value = "Forms (0)"
        dgvJobDetails.Rows(0).Selected = False
        If dgvJobDetails.Rows.Count > -1 Then
            dgvJobDetails.Rows(0).Selected = False
        End If
        dgvJobDetails.Columns(1).Resizable = DataGridViewTriState.[False]
        ' The images are loaded here, after the rows exist, so the loop below can put NoArrow in
        ' every arrow cell.
        Arrow = My.Resources.RightArrow1
        NoArrow = My.Resources.NoArrow
        For Each X As DataGridViewRow In dgvJobDetails.Rows
            X.Cells(2).Value = NoArrow
        Next

    End Sub
    ''' <summary>
    ''' Appends a row at the end of the list. Where it lands therefore depends on the call order in
    ''' LoadMiddleGrid.
    ''' </summary>
    Sub AddNSCOption()
        dgvJobDetails.Rows.Add()
        Dim intJobDetailsRowIndex As Int16 = dgvJobDetails.Rows.Count - 1
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(0).Value = imlJobs.Images(7)
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(1).Value = "Nominated Sub Contracts"
        dgvJobDetails.Rows(intJobDetailsRowIndex).Cells(2).Value = NoArrow
        dgvJobDetails.Rows(0).Selected = False
    End Sub
    Sub AddFormsOption()
        dgvJobDetails.Rows.Add()
        Dim rwIndex As Int16 = dgvJobDetails.Rows.Count - 1
        dgvJobDetails.Rows(rwIndex).Cells(0).Value = imlJobs.Images(1)
        dgvJobDetails.Rows(rwIndex).Cells(1).Value = "Forms (0)"
        dgvJobDetails.Rows(rwIndex).Cells(2).Value = NoArrow
        dgvJobDetails.Rows(0).Selected = False
    End Sub
    Sub AddSectionOption()
        dgvJobDetails.Rows.Add()
        Dim rwIndex As Int16 = dgvJobDetails.Rows.Count - 1
        dgvJobDetails.Rows(rwIndex).Cells(0).Value = imlJobs.Images(6)
        dgvJobDetails.Rows(rwIndex).Cells(1).Value = "Sectional Completion"
        dgvJobDetails.Rows(rwIndex).Cells(2).Value = NoArrow
        dgvJobDetails.Rows(0).Selected = False
    End Sub
    ''' <summary>
    ''' Clears every row after Team so LoadMiddleGrid can re-add them in a known order. 999 means
    ''' "not found". Removal goes from the last-added row backwards so the earlier indices stay
    ''' valid. Example: Section=2, NSC=3, Forms=4 are removed as 4, then 3, then 2.
    ''' </summary>
    Sub RemoveSectionAndNSCOptions()
        Dim rwIndexSection As Int16 = 999
        Dim rwIndexNSC As Int16 = 999
        Dim rwIndexForms As Int16 = 999
        For Each X As DataGridViewRow In dgvJobDetails.Rows
            If X.Cells(1).Value = "Sectional Completion" Then rwIndexSection = X.Index
            If X.Cells(1).Value = "Nominated Sub Contracts" Then rwIndexNSC = X.Index
            ' The Forms caption carries a count suffix such as "Forms (3)", so it is matched with
            ' Contains instead of equality.
            If X.Cells(1).Value.ToString.Contains("Form") Then rwIndexForms = X.Index
        Next
        If rwIndexForms <> 999 Then dgvJobDetails.Rows.RemoveAt(rwIndexForms)
        If rwIndexNSC <> 999 Then dgvJobDetails.Rows.RemoveAt(rwIndexNSC)
        If rwIndexSection <> 999 Then dgvJobDetails.Rows.RemoveAt(rwIndexSection)
    End Sub
    ''' <summary>
    ''' Rows 0 and 1 are always Job Details and Team. Rows 2 to 4 hold Forms, Nominated Sub
    ''' Contracts and Sectional Completion in varying positions, so the caption decides which event
    ''' is raised. A header click gives RowIndex -1 and changes nothing.
    ''' </summary>
    Private Sub dgvJobDetails_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJobDetails.CellClick
        Select Case e.RowIndex
            Case 0
                RaiseEvent EditJobDetails()
                RaiseEvent UnHighlightJobMenu()
                Call UnHighlightAll()
                For Each cell0 As DataGridViewCell In dgvJobDetails.Rows(e.RowIndex).Cells
                    cell0.Style.BackColor = Color.WhiteSmoke
                Next
                dgvJobDetails.Rows(e.RowIndex).Cells(2).Value = Arrow
            Case 1
                RaiseEvent JobTeam()
                RaiseEvent UnHighlightJobMenu()
                Call UnHighlightAll()
                For Each cell1 As DataGridViewCell In dgvJobDetails.Rows(e.RowIndex).Cells
                    cell1.Style.BackColor = Color.WhiteSmoke
                Next
                dgvJobDetails.Rows(e.RowIndex).Cells(2).Value = Arrow
                Call HighlightTeam()
            ' Highlighting is applied before the event is chosen, so all three optional rows look
            ' the same when selected.
            Case 2, 3, 4
                RaiseEvent UnHighlightJobMenu()
                Call UnHighlightAll()
                For Each cell1 As DataGridViewCell In dgvJobDetails.Rows(e.RowIndex).Cells
                    cell1.Style.BackColor = Color.WhiteSmoke
                Next
                dgvJobDetails.Rows(e.RowIndex).Cells(2).Value = Arrow
                If dgvJobDetails.Rows(e.RowIndex).Cells(1).Value.ToString.Contains("Forms") Then
                    ' The form-type filter is cleared before AllForms is raised, so handlers that
                    ' read FilterFormsType see no filter.
                    Me.FilterFormsType = Nothing
                    RaiseEvent AllForms()
                ElseIf dgvJobDetails.Rows(e.RowIndex).Cells(1).Value.ToString.Contains("Nominated") Then
                    RaiseEvent NSC()
                ElseIf dgvJobDetails.Rows(e.RowIndex).Cells(1).Value.ToString.Contains("Section") Then
                    RaiseEvent Section()
                End If
            Case -1
                'There is nothing highlighted so do not change anything
        End Select
    End Sub
    Public Event NSC()
    Public Event Section()
    ''' <summary>
    ''' Clears only the Selected flag on the job-details rows. Back colours and arrows, which mark
    ''' the clicked row, are left as they are.
    ''' </summary>
    Public Sub UnhighlightAllFilteredForms()
        For Each X As DataGridViewRow In dgvJobDetails.Rows
            X.Selected = False
        Next
    End Sub
    ''' <summary>
    ''' Matches the Forms row by caption because its index depends on which optional rows were
    ''' added.
    ''' </summary>
    Public Sub HighlightAllForms()
        RaiseEvent UnHighlightJobMenu()
        Call UnHighlightAll()
        For Each X As DataGridViewRow In dgvJobDetails.Rows
            If X.Cells(1).Value.ToString.Contains("Form") Then
                For Each cell As DataGridViewCell In X.Cells
                    cell.Style.BackColor = Color.WhiteSmoke
                Next
                X.Cells(2).Value = Arrow
            End If
        Next
    End Sub
    Public Sub HighlightJobDetails()
        RaiseEvent UnHighlightJobMenu()
        Call UnHighlightAll()
        For Each cell0 As DataGridViewCell In dgvJobDetails.Rows(0).Cells
            cell0.Style.BackColor = Color.WhiteSmoke
        Next
        dgvJobDetails.Rows(0).Cells(2).Value = Arrow
    End Sub
    Public Sub HighlightTeam()
        RaiseEvent UnHighlightJobMenu()
        Call UnHighlightAll()
        For Each cell0 As DataGridViewCell In dgvJobDetails.Rows(1).Cells
            cell0.Style.BackColor = Color.WhiteSmoke
        Next
        dgvJobDetails.Rows(1).Cells(2).Value = Arrow
    End Sub
    ''' <summary>
    ''' Highlights the form-type row whose caption equals FormType. If there is no exact match, the
    ''' " (n)" count suffix is ignored. Example: "Invoice (3)" split at "(" gives "Invoice ", and
    ''' trimming that gives "Invoice". Because of Option Compare Text, the comparison ignores case.
    ''' </summary>
    Public Sub HighlightCertainForm(ByVal FormType As String)
        RaiseEvent UnHighlightJobMenu()
        Call UnHighlightAll()
        For Each X As DataGridViewRow In dgvJobForms.Rows
            If X.Cells(1).Value.ToString = FormType Then
                X.Cells(2).Value = Arrow
                For Each cell0 As DataGridViewCell In X.Cells
                    cell0.Style.BackColor = Color.WhiteSmoke
                Next
            Else
                Try
                    If X.Cells(1).Value.ToString.Split("("c)(0).Trim = FormType Then
                        X.Cells(2).Value = Arrow
                        For Each cell0 As DataGridViewCell In X.Cells
                            cell0.Style.BackColor = Color.WhiteSmoke
                        Next
                    End If
                Catch ex As Exception

                End Try

            End If
        Next
    End Sub
    Public Event FilterForms(ByVal x As String)
    ''' <summary>
    ''' The row Tag holds the trimmed form title without its count, as set in LoadMiddleGrid.
    ''' </summary>
    Private Sub dgvJobForms_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvJobForms.CellClick
        Select Case e.RowIndex
            Case -1
                'There is nothing highlighted so do not change anything
            Case Else
                ' FilterFormsType is stored before FilterForms is raised, so handlers can read the
                ' current filter from the property as well as from the argument.
                Me.FilterFormsType = dgvJobForms.Rows(e.RowIndex).Tag
                RaiseEvent FilterForms(dgvJobForms.Rows(e.RowIndex).Tag)
                Call UnHighlightAll()
                RaiseEvent UnHighlightJobMenu()
                For Each cell0 As DataGridViewCell In dgvJobForms.Rows(e.RowIndex).Cells
                    cell0.Style.BackColor = Color.WhiteSmoke
                Next
                dgvJobForms.Rows(e.RowIndex).Cells(2).Value = Arrow
        End Select
    End Sub
    ''' <summary>
    ''' Holds either the Tag of the clicked form row or Nothing after "Forms" is clicked. It is
    ''' typed Object because row Tags are Object.
    ''' </summary>
    Private m_objFilterType As Object
    Public Property FilterFormsType() As Object
        Get
            Return m_objFilterType
        End Get
        Set(value As Object)
            m_objFilterType = value
        End Set
    End Property
    ''' <summary>
    ''' The cost grid raises events only and does not call UnHighlightAll or change colours.
    ''' </summary>
    Private Sub dgvCostTracking_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCostTracking.CellClick
        Select Case e.RowIndex
            Case 0
                RaiseEvent CostTracking()
            Case 1
                RaiseEvent Reports()
            Case -1
                'There is nothing highlighted so do not change anything
        End Select
    End Sub
    Public Event EditJobDetails()
    Public Event JobTeam()
    Public Event AllForms()
    Public Event CostTracking()
    Public Event Reports()
    ''' <summary>
    ''' Uses NoArrow, so it must run after LoadTopGrid has assigned the images.
    ''' </summary>
    Private Sub LoadBottomGrid()
        dgvCostTracking.Rows.Clear()
        dgvCostTracking.Rows.Add()
        Dim intCostTrackingRowIndex As Integer = dgvCostTracking.Rows.Count - 1
        dgvCostTracking.Rows(intCostTrackingRowIndex).Cells(0).Value = imlJobs.Images(2)
        dgvCostTracking.Rows(intCostTrackingRowIndex).Cells(1).Value = "Cost tracking"
        dgvCostTracking.Rows(0).Selected = False
        If dgvCostTracking.Rows.Count > -1 Then dgvCostTracking.Rows(0).Selected = False
        dgvCostTracking.Columns(1).Resizable = DataGridViewTriState.[False]
        For Each X As DataGridViewRow In dgvCostTracking.Rows
            X.Cells(2).Value = NoArrow
        Next

    End Sub


    ''' <summary>
    ''' Rebuilds the optional job-detail rows in the order Section, NSC, Forms, which
    ''' RemoveSectionAndNSCOptions relies on when removing them. It then refills the form-type grid
    ''' from the project store. Without a ProjectID the form grid stays empty with zero height.
    ''' </summary>
    Public Sub LoadMiddleGrid(ByVal blnHasSection As Boolean, ByVal blnHasNSC As Boolean)
        Call RemoveSectionAndNSCOptions()
        If blnHasSection Then AddSectionOption()
        If blnHasNSC Then AddNSCOption()
        AddFormsOption()
        dgvJobForms.Rows.Clear()
        If dgvJobForms.Rows.Count = 0 Then dgvJobForms.Height = 0

        If ProjectID IsNot Nothing Then

            ' Column 5 of each returned row is used as the form title.
            Dim dtProjectForms As DataTable = m_objProjectStore.GetFormsInProject2(ProjectID)
            ' The Forms caption shows the total number of form rows in the project, not the number
            ' of distinct form types listed below.
            FormCount = dtProjectForms.Rows.Count
            For Each X As DataRow In dtProjectForms.Rows
                Dim blnAddForm As Boolean = True
                ' Titles that already have a row, compared by Tag, are skipped, so each form type
                ' appears once. Each check walks the rows added so far.
                For Each y As DataGridViewRow In dgvJobForms.Rows
                    If y.Tag = X(5).ToString.Trim Then blnAddForm = False
                Next
                If blnAddForm Then
                    dgvJobForms.Rows.Add()
                    Dim intJobFormsRowIndex As Integer = dgvJobForms.Rows.Count - 1
                    dgvJobForms.Rows(intJobFormsRowIndex).Cells(0).Value = imlJobs.Images(4)
                    ' A separate count query per title gives the "(n)" suffix. Single quotes are
                    ' doubled so titles or IDs that contain an apostrophe stay inside the SQL
                    ' string literal.
                    dgvJobForms.Rows(intJobFormsRowIndex).Cells(1).Value = X(5).ToString.Trim & " (" & m_objProjectStore.ExecuteScalar("Select Count(*) as formcount from Projects_and_Forms where FormTitle = '" & X(5).ToString.Trim.Replace("'", "''") & "' and projectid = '" & Me.ProjectID.Replace("'", "''") & "'") & ")"
                    dgvJobForms.Rows(intJobFormsRowIndex).Cells(2).Value = NoArrow
                    dgvJobForms.Rows(intJobFormsRowIndex).Tag = X(5).ToString.Trim
                End If
            Next
            If dgvJobForms.Rows.Count > 0 Then dgvJobForms.Rows(0).Selected = False
            Call ResizeGrids()
            dgvJobForms.Columns(1).Resizable = DataGridViewTriState.[False]
            For Each X As DataGridViewRow In dgvJobForms.Rows
                For Each cell2 As DataGridViewCell In X.Cells
                    cell2.Style.BackColor = Color.White
                Next
            Next
        End If
    End Sub
    ''' <summary>
    ''' Each grid is sized to 18 pixels per row, so it shows every row without scrolling. Example:
    ''' five job-detail rows give 90 pixels. The caption column takes the width left over after the
    ''' icon column and the arrow column.
    ''' </summary>
    Public Sub ResizeGrids()
        dgvCostTracking.Height = dgvCostTracking.Rows.Count * 18
        dgvJobForms.Height = dgvJobForms.Rows.Count * 18
        dgvJobDetails.Height = dgvJobDetails.Rows.Count * 18
        dgvJobDetails.Columns(1).Width = dgvJobDetails.Width - dgvJobDetails.Columns(0).Width - dgvJobDetails.Columns(2).Width
        ' The arrow-column width subtracted here is read from dgvJobDetails, not from this grid.
        dgvJobForms.Columns(1).Width = dgvJobForms.Width - dgvJobForms.Columns(0).Width - dgvJobDetails.Columns(2).Width
        dgvCostTracking.Columns(1).Width = dgvCostTracking.Width - dgvCostTracking.Columns(0).Width - dgvJobDetails.Columns(2).Width
    End Sub

    Private Sub ucActiveJobExplorer_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ResizeGrids()
    End Sub
    ''' <summary>
    ''' Each field holds the row under the mouse in its grid, with -1 meaning none. They let the
    ''' MouseMove handlers restore only the row just left.
    ''' </summary>
    Private OldRowJobDetails As Integer = 0
    Private OldRowJobForms As Integer = 0
    Private OldRowCostTracking As Integer = 0
    ''' <summary>
    ''' Hovering selects the row under the pointer and shows its arrow. When the pointer moves to
    ''' another row or off the rows, the previous row is deselected. Its arrow is removed unless the
    ''' row is WhiteSmoke, so a clicked row keeps its arrow while hovering elsewhere.
    ''' </summary>
    Private Sub dgvJobDetails_MouseMove(sender As Object, e As MouseEventArgs) Handles dgvJobDetails.MouseMove
        Try
            Dim ht As DataGridView.HitTestInfo = dgvJobDetails.HitTest(e.X, e.Y)
            If ht.RowIndex >= 0 Then
                If ht.RowIndex <> OldRowJobDetails Then
                    If OldRowJobDetails <> -1 Then
                        dgvJobDetails.Rows(OldRowJobDetails).Selected = False
                        ' Column 1's back colour is the marker that a row was clicked and
                        ' highlighted.
                        If dgvJobDetails.Rows(OldRowJobDetails).Cells(1).Style.BackColor <> Color.WhiteSmoke Then dgvJobDetails.Rows(OldRowJobDetails).Cells(2).Value = NoArrow
                    End If
                    dgvJobDetails.Rows(ht.RowIndex).Selected = True
                    dgvJobDetails.Rows(ht.RowIndex).Cells(2).Value = Arrow
                    OldRowJobDetails = ht.RowIndex
                End If
            Else
                If OldRowJobDetails <> -1 Then
                    dgvJobDetails.Rows(OldRowJobDetails).Selected = False
                    If dgvJobDetails.Rows(OldRowJobDetails).Cells(1).Style.BackColor <> Color.WhiteSmoke Then dgvJobDetails.Rows(OldRowJobDetails).Cells(2).Value = NoArrow
                End If
                OldRowJobDetails = -1
            End If
        Catch ex As Exception
            ' Any error, such as a stale index after rows were removed, is shown in a message box
            ' instead of being raised.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the grid clears the hover state on every row, keeping arrows only on highlighted
    ''' rows. It resets the tracker so the next hover starts fresh.
    ''' </summary>
    Private Sub dgvJobDetails_MouseLeave(sender As Object, e As EventArgs) Handles dgvJobDetails.MouseLeave
        For Each X As DataGridViewRow In dgvJobDetails.Rows
            X.Selected = False
            If X.Cells(1).Style.BackColor <> Color.WhiteSmoke Then X.Cells(2).Value = NoArrow
        Next
        OldRowJobDetails = -1
    End Sub

    ''' <summary>
    ''' Same hover logic as the job-details grid, applied to the form-type list with its own
    ''' tracker.
    ''' </summary>
    Private Sub dgvJobForms_MouseMove(sender As Object, e As MouseEventArgs) Handles dgvJobForms.MouseMove
        Try
            Dim ht As DataGridView.HitTestInfo = dgvJobForms.HitTest(e.X, e.Y)
            If ht.RowIndex >= 0 Then
                If ht.RowIndex <> OldRowJobForms Then
                    If OldRowJobForms <> -1 Then
                        dgvJobForms.Rows(OldRowJobForms).Selected = False
                        If dgvJobForms.Rows(OldRowJobForms).Cells(1).Style.BackColor <> Color.WhiteSmoke Then dgvJobForms.Rows(OldRowJobForms).Cells(2).Value = NoArrow
                    End If
                    dgvJobForms.Rows(ht.RowIndex).Selected = True
                    dgvJobForms.Rows(ht.RowIndex).Cells(2).Value = Arrow
                    OldRowJobForms = ht.RowIndex
                End If
            Else
                If OldRowJobForms <> -1 Then
                    dgvJobForms.Rows(OldRowJobForms).Selected = False
                    If dgvJobForms.Rows(OldRowJobForms).Cells(1).Style.BackColor <> Color.WhiteSmoke Then dgvJobForms.Rows(OldRowJobForms).Cells(2).Value = NoArrow

                End If
                OldRowJobForms = -1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the hover selection in the form-type grid and resets its tracker when the pointer
    ''' leaves.
    ''' </summary>
    Private Sub dgvJobForms_MouseLeave(sender As Object, e As EventArgs) Handles dgvJobForms.MouseLeave
        For Each X As DataGridViewRow In dgvJobForms.Rows
            X.Selected = False
            If X.Cells(1).Style.BackColor <> Color.WhiteSmoke Then X.Cells(2).Value = NoArrow
        Next
        OldRowJobForms = -1
    End Sub

    ''' <summary>
    ''' Same hover logic for the cost-tracking grid. Clicks here never set WhiteSmoke, so the arrow
    ''' clears as soon as the pointer moves off a row.
    ''' </summary>
    Private Sub dgvCostTracking_MouseMove(sender As Object, e As MouseEventArgs) Handles dgvCostTracking.MouseMove
        Try
            Dim ht As DataGridView.HitTestInfo = dgvCostTracking.HitTest(e.X, e.Y)
            If ht.RowIndex >= 0 Then
                If ht.RowIndex <> OldRowCostTracking Then
                    If OldRowCostTracking <> -1 Then
                        dgvCostTracking.Rows(OldRowCostTracking).Selected = False
                        If dgvCostTracking.Rows(OldRowCostTracking).Cells(1).Style.BackColor <> Color.WhiteSmoke Then dgvCostTracking.Rows(OldRowCostTracking).Cells(2).Value = NoArrow
                    End If
                    dgvCostTracking.Rows(ht.RowIndex).Selected = True
                    dgvCostTracking.Rows(ht.RowIndex).Cells(2).Value = Arrow
                    OldRowCostTracking = ht.RowIndex
                End If
            Else
                If OldRowCostTracking <> -1 Then
                    dgvCostTracking.Rows(OldRowCostTracking).Selected = False
                    If dgvCostTracking.Rows(OldRowCostTracking).Cells(1).Style.BackColor <> Color.WhiteSmoke Then dgvCostTracking.Rows(OldRowCostTracking).Cells(2).Value = NoArrow
                End If
                OldRowCostTracking = -1
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the hover selection in the cost-tracking grid and resets its tracker when the pointer
    ''' leaves.
    ''' </summary>
    Private Sub dgvCostTracking_MouseLeave(sender As Object, e As EventArgs) Handles dgvCostTracking.MouseLeave
        For Each X As DataGridViewRow In dgvCostTracking.Rows
            X.Selected = False
            If X.Cells(1).Style.BackColor <> Color.WhiteSmoke Then X.Cells(2).Value = NoArrow
        Next
        OldRowCostTracking = -1
    End Sub

    ''' <summary>
    ''' Shared by all three grids. The sender is Object and is used late-bound. Cell tooltips are
    ''' turned on only while the pointer is over a text cell whose text is wider than its column.
    ''' Image cells and header rows (RowIndex -1) are skipped, and any error is ignored.
    ''' </summary>
    Private Sub dgvJobDetails_CellMouseEnter(v_dgvSender As Object, dgvcEventArgs As DataGridViewCellEventArgs) Handles dgvJobDetails.CellMouseEnter, dgvJobForms.CellMouseEnter, dgvCostTracking.CellMouseEnter
        Try
            If dgvcEventArgs.RowIndex > -1 Then

                Dim dgvc As DataGridViewCell
                dgvc = CType(v_dgvSender.Rows(dgvcEventArgs.RowIndex), DataGridViewRow).Cells(dgvcEventArgs.ColumnIndex)
                If TypeOf dgvc Is DataGridViewImageCell Then
                Else
                    Using g As Graphics = v_dgvSender.CreateGraphics
                        g.PageUnit = GraphicsUnit.Pixel
                        Dim strValue As String = dgvc.FormattedValue
                        ' The text is measured in pixels with a maximum height of 20. The
                        ' one-pixel allowance keeps text that exactly fills the column from
                        ' getting a tooltip.
                        If DataGridViewCell.MeasureTextWidth(g, strValue, v_dgvSender.Font,
                            20, TextFormatFlags.Default) > v_dgvSender.Columns(dgvcEventArgs.ColumnIndex).Width + 1 Then

                            v_dgvSender.ShowCellToolTips = True
                        Else
                            v_dgvSender.ShowCellToolTips = False
                        End If
                    End Using
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
