' Lists jobs from a project store in a DataGridView inside an expanding panel, and passes
' selection, toolbar, menu and keyboard actions to the host as events. The ProjectStore setter
' binds the view chosen by JobType, so JobType has to be set first. The first row then goes
' through RowChanged, which updates the stored job ID, title and index and raises SelectJob when
' the ID changes. Header clicks record the sort column, the sort direction and the selected ID, so
' DoSort can reapply the order and the binding-complete handler can restore the highlight. Option
' Compare Text makes the ID and title comparisons here case-insensitive.
Option Compare Text
Imports CAFgenConsts.modPublicValues
Imports SynoNia
Imports CAFProjectStore
Imports CaltaDor

Public Class ucJobExplorer
    Inherits SynoNia.ExpandingPanel
#Region "Constructor"
    Sub New()
        MyBase.New()
        ' Assigned before InitializeComponent so the key is in place before any designer-created
        ' control is constructed.
        Xceed.Grid.Licenser.LicenseKey = "<xceed-license-key>"
        'This call is required by the Windows form designer.
        InitializeComponent()


        'Add any initialisation after the InitialiseComponent() call

        InitializeCustom()
    End Sub



#End Region

#Region "Event Definitions"
    Public Event ShowAllForms()
    ''' <summary>
    ''' Raised only from RowChanged, after the stored selection fields are updated; the
    ''' CancelEventArgs is created with Cancel False and is not read back.
    ''' </summary>
    Public Event SelectJob(ByVal jobID As String, ByVal strJobTitle As String, ByVal strContractFormType As String, ByVal isRecallable As Boolean, ByVal eventArgs As System.ComponentModel.CancelEventArgs)
    Public Event EditJobDetails()
    Public Event CreateNewJob()
    Public Event SortJobs()
    Public Event ClearActiveJobAndCAF()
    Public Event TeamClicked()
    Public Event DeleteJob()

#End Region

#Region "Public E.g Data Exchange Properties"
    ''' <summary>
    ''' When rows exist but none is selected, row 0 goes through RowChanged and its ID is read.
    ''' RowChanged only highlights the row when its ID differs from the stored one, so the selection
    ''' can still be empty; the getter then reaches its end and yields Nothing, as it does with no
    ''' grid or no rows.
    ''' </summary>
    Public ReadOnly Property SelectedJobID As String
        Get
            If Me.dgv IsNot Nothing AndAlso Me.dgv.Rows.Count > 0 Then
                If Me.dgv.SelectedRows.Count > 0 Then
                    Return CType(Me.dgv.SelectedRows.Item(0).Cells("ID").Value, String)
                Else
                    RowChanged(Me.dgv.Rows.Item(0), "")
                    If Me.dgv.SelectedRows.Count > 0 Then
                        Return CType(Me.dgv.SelectedRows.Item(0).Cells("ID").Value, String)
                    End If
                End If
            Else
                Return Nothing
            End If
        End Get
    End Property


    ''' <summary>
    ''' A left press on the column header row (RowIndex -1) records the selected ID so
    ''' dgv_DataBindingComplete can reselect that job when the grid next finishes binding. An empty
    ''' string means no row was selected and turns that reselection off.
    ''' </summary>
    Private Sub dgv_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDown
        If e.RowIndex = -1 And e.Button = System.Windows.Forms.MouseButtons.Left Then
            If Me.dgv.SelectedRows.Count > 0 Then
                m_strSelectRowID = Me.dgv.SelectedRows.Item(0).Cells("ID").Value.ToString
            Else
                m_strSelectRowID = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Stores the grid's sort direction and the clicked column index so DoSort can repeat the same
    ''' sort later.
    ''' </summary>
    Private Sub dgv_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            m_intSortOrder = Me.dgv.SortOrder
            m_intSortColumn = e.ColumnIndex
        End If
    End Sub

    ''' <summary>
    ''' Shares its field with the header click handler; setting it only changes which branch DoSort
    ''' takes and does not re-sort the grid.
    ''' </summary>
    Public Property SortOrder As Windows.Forms.SortOrder
        Get
            Return m_intSortOrder
        End Get
        Set(value As Windows.Forms.SortOrder)
            m_intSortOrder = value
        End Set
    End Property
    ''' <summary>
    ''' Reapplies the stored column and direction. SortOrder None does nothing. Any exception, such
    ''' as a stored column index outside the current columns (the default is 0), is swallowed and
    ''' the grid keeps its order.
    ''' </summary>
    Public Sub DoSort()
        Try

            If SortOrder = Windows.Forms.SortOrder.Ascending Then
                Me.dgv.Sort(Me.dgv.Columns(m_intSortColumn), System.ComponentModel.ListSortDirection.Ascending)
            ElseIf SortOrder = Windows.Forms.SortOrder.Descending Then
                Me.dgv.Sort(Me.dgv.Columns(m_intSortColumn), System.ComponentModel.ListSortDirection.Descending)
            Else
                'Not other possibilities
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike SelectedJobID, this never forces a selection; it returns an empty string both when
    ''' nothing is selected and when there are no rows.
    ''' </summary>
    Public ReadOnly Property SelectedJobRef As String
        Get
            If Me.dgv IsNot Nothing AndAlso Me.dgv.Rows.Count > 0 Then
                If Me.dgv.SelectedRows.Count > 0 Then
                    Return CType(Me.dgv.SelectedRows.Item(0).Cells("ContractReference").Value, String)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns an empty string when rows exist but none is selected, and Nothing when the grid is
    ''' missing or empty, so the two cases give different results.
    ''' </summary>
    Public ReadOnly Property SelectedJobTitle As String
        Get
            If Me.dgv IsNot Nothing AndAlso Me.dgv.Rows.Count > 0 Then
                If Me.dgv.SelectedRows.Count > 0 Then
                    Return CType(Me.dgv.SelectedRows.Item(0).Cells("WorksName").Value, String)
                Else
                    Return ""
                End If
            Else
                Return Nothing
            End If

        End Get
    End Property
    ''' <summary>
    ''' Set only from outside; DoToolBarGreyouts and ContextMenu1_Popup compare it with the selected
    ''' title and disable editing when they match.
    ''' </summary>
    Public Property ActiveJobTitle As String
        Get
            Return m_strActiveTitle
        End Get
        Set(value As String)
            m_strActiveTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Also caches the answer in m_blnHasProjects each time it is read.
    ''' </summary>
    Public ReadOnly Property HasProjects As Boolean
        Get
            If Me.dgv IsNot Nothing AndAlso Me.dgv.Rows.Count > 0 Then
                m_blnHasProjects = True
                Return True
            Else
                m_blnHasProjects = False
                Return False
            End If
        End Get
    End Property
    Public ReadOnly Property NumberOfProjects As Integer
        Get
            If Me.dgv IsNot Nothing AndAlso Me.dgv.Rows.Count > 0 Then
                Return Me.dgv.Rows.Count
            Else
                Return 0
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same empty-string versus Nothing split as SelectedJobTitle.
    ''' </summary>
    Public ReadOnly Property SelectedFormOfContractType As String
        Get
            If Me.dgv IsNot Nothing AndAlso Me.dgv.Rows.Count > 0 Then
                If Me.dgv.SelectedRows.Count > 0 Then
                    Return CType(Me.dgv.SelectedRows.Item(0).Cells("FormOfContractType").Value, String)
                Else
                    Return ""
                End If
            Else
                Return Nothing
            End If

        End Get

    End Property

    Public Property SortColumn As Integer
        Get
            Return m_intSortColumn
        End Get
        Set(value As Integer)
            m_intSortColumn = value
        End Set
    End Property
    ''' <summary>
    ''' Read by the ProjectStore setter to choose what GetProjects returns; a change has no effect
    ''' on the grid until a store is assigned again.
    ''' </summary>
    Public Property JobType As CAFProjectStore.ProjectStore.JobType
        Get
            Return m_enuJobType
        End Get
        Set(ByVal Value As CAFProjectStore.ProjectStore.JobType)
            m_enuJobType = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the grid's contents with the store's view for the current JobType. DataSource and
    ''' DataMember are cleared before the new view is bound, and binding errors are swallowed. With
    ''' CloseEditors True (the default) and at least one row, the first row goes through RowChanged
    ''' and raises SelectJob if its ID differs from the stored one.
    ''' </summary>
    Public WriteOnly Property ProjectStore(Optional ByVal CloseEditors As Boolean = True) As CAFProjectStore.ProjectStore
        Set(ByVal value As CAFProjectStore.ProjectStore)
            m_ProjectStore = value
            Dim dvProjects As DataView = m_ProjectStore.GetProjects(m_enuJobType)
            Try
                Me.dgv.DataSource = Nothing
                Me.dgv.DataMember = Nothing
                Me.dgv.DataSource = dvProjects
            Catch ex As Exception

            End Try
            If CloseEditors AndAlso Me.dgv.Rows.Count > 0 Then
                Dim firstRow As Windows.Forms.DataGridViewRow = Me.dgv.Rows.Item(0)
                RowChanged(firstRow)
            End If
            SetGridLayout()
            ' Set only after a store has been bound and laid out, which is what IsInitialised
            ' reports.
            m_blnInitialised = True
            ' SetGridLayout leaves the scroll bars at None, so they are turned back on once the
            ' layout is done.
            Me.dgv.ScrollBars = System.Windows.Forms.ScrollBars.Both
        End Set
    End Property

    Public ReadOnly Property IsInitialised As Boolean
        Get
            Return m_blnInitialised
        End Get
    End Property

#End Region

#Region "Private and Public Methods and Functions"

    ''' <summary>
    ''' Requires the bound view to expose every column named here. ID, IsRecallable and the other
    ''' hidden columns stay bound, so RowChanged and the selection properties can still read them by
    ''' name.
    ''' </summary>
    Private Sub SetGridLayout()
        With Me.dgv
            .Columns.Item("WorksName").DisplayIndex = 1
            .Columns.Item("WorksName").Width = 200
            .Columns.Item("WorksName").HeaderText = "Title"
            .Columns.Item("ContractReference").HeaderText = "Ref."
            .Columns.Item("LastEdited").HeaderText = "Date modified"
            .Columns.Item("LastEdited").Width = 100
            .Columns.Item("ID").Visible = False
            .Columns.Item("OutputDirectory").Visible = False
            .Columns.Item("ProjectType").Visible = False
            .Columns.Item("IsRecallable").Visible = False
            .Columns.Item("ContractVersion").Visible = False

            .ScrollBars = System.Windows.Forms.ScrollBars.None
        End With
    End Sub

    ''' <summary>
    ''' Keeps the designer toolbar in m_tbToolbar for the theme handler.
    ''' </summary>
    Private Sub InitializeCustom()
        m_tbToolbar = Me.TB_JobExplorerTools1
    End Sub

    Private Function HasSelectedItem() As Boolean
        If Me.dgv.SelectedRows.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' A non-empty title first replaces the remembered selected title. The first flag given to
    ''' SetEnabled is False when the selected title equals the active one or the grid has no rows.
    ''' For example, active "A" and selected "B" with rows gives True. The next two flags are always
    ''' True and the last follows HasProjects. Tooltips are refreshed only when a row is selected.
    ''' </summary>
    Public Sub DoToolBarGreyouts(Optional ByVal strNewJobTitle As String = "")
        Dim blnToolBarEnabled As Boolean = False
        If strNewJobTitle <> "" Then
            Me.m_selectedTitle = strNewJobTitle
        End If
        If m_strActiveTitle = m_selectedTitle Or Me.dgv Is Nothing Or Me.dgv.Rows.Count <= 0 Then
            blnToolBarEnabled = False
        Else
            blnToolBarEnabled = True
        End If
        If HasSelectedItem() Then
            Me.TB_JobExplorerTools1.UpdateToolTips(m_selectedTitle)
            Me.TB_JobExplorerTools1.SetEnabled(blnToolBarEnabled, True, True, Me.HasProjects)
        Else
            Me.TB_JobExplorerTools1.SetEnabled(blnToolBarEnabled, True, True, Me.HasProjects)
        End If
    End Sub

    ''' <summary>
    ''' True refreshes the tooltips with the selected title and enables every toolbar button; False
    ''' disables them all.
    ''' </summary>
    Public Sub ForceToolBarEnabled(ByVal bForceEnabled As Boolean)
        If bForceEnabled Then
            If m_strSelectedJobID <> "" Then
                Me.TB_JobExplorerTools1.UpdateToolTips(Me.m_selectedTitle)
            Else
                Me.TB_JobExplorerTools1.UpdateToolTips(Me.m_selectedTitle)
            End If
            Me.TB_JobExplorerTools1.SetAllEnabled(True)
        Else
            Me.TB_JobExplorerTools1.SetAllEnabled(False)
        End If
    End Sub


    ''' <summary>
    ''' The integer is cast straight to ShowingJobsType; the result decides which test
    ''' CheckDemoRealFilter applies.
    ''' </summary>
    Public Sub SetShowingJobsFilter(ByVal intShowingJobsType As Integer)
        m_intShowingJobsType = CType(intShowingJobsType, ShowingJobsType)
    End Sub

    ''' <summary>
    ''' Archive accepts archived contracts and Demo accepts demo contracts. Real accepts any
    ''' non-demo contract whatever its archive flag, and any other filter value leaves the result
    ''' False. The flags are read through .Value, so the flag used by the current filter needs a
    ''' value.
    ''' </summary>
    Private Function CheckDemoRealFilter(ByVal objContract As CaltaDor.ContractType) As Boolean
        Dim blnIsValidJob As Boolean
        If m_intShowingJobsType = ShowingJobsType.Archive Then
            If objContract.GetIsArchivedJob.Value Then
                blnIsValidJob = True
            Else
                blnIsValidJob = False
            End If
        ElseIf m_intShowingJobsType = ShowingJobsType.Demo Then
            If objContract.GetIsDemoJob.Value Then
                blnIsValidJob = True
            Else
                blnIsValidJob = False
            End If
        ElseIf m_intShowingJobsType = ShowingJobsType.Real Then
            If objContract.GetIsDemoJob.Value = False Then
                blnIsValidJob = True
            Else
                blnIsValidJob = False
            End If
        End If
        Return blnIsValidJob
    End Function

    ''' <summary>
    ''' Enabling recomputes the toolbar from the current selection rather than turning every button
    ''' on; disabling greys out every toolbar button. The base Enabled is set last in both cases.
    ''' </summary>
    Public Overloads Sub Enable(ByVal bEnabled As Boolean)

        If bEnabled Then
            'enable control
            Me.DoToolBarGreyouts("")


        Else

            Me.ForceToolBarEnabled(bEnabled)

        End If
        MyBase.Enabled = bEnabled

    End Sub
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub JobExpNewButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        RaiseEvent CreateNewJob()

    End Sub


    ''' <summary>
    ''' Toolbar clicks are forwarded unchanged as this control's own events; the host acts on the
    ''' selection it reads back through the properties.
    ''' </summary>
    Private Sub cmdTeam_Click() Handles TB_JobExplorerTools1.TeamClicked
        RaiseEvent TeamClicked()
    End Sub


    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RaiseEvent EditJobDetails()
    End Sub

    Private Sub TB_JobExplorerTools1_NewClicked() Handles TB_JobExplorerTools1.NewClicked
        RaiseEvent CreateNewJob()
    End Sub

    Private Sub TB_JobExplorerTools1_SortClicked() Handles TB_JobExplorerTools1.SortClicked
        RaiseEvent SortJobs()
    End Sub

    ''' <summary>
    ''' Edit is disabled when the selected job is already the active one, and the captions include
    ''' the selected title once a job ID has been stored. With no projects, both items get plain
    ''' captions and are disabled, overriding the earlier steps.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_selectedTitle = m_strActiveTitle Then
            mnuEdit.Enabled = False
        Else
            mnuEdit.Enabled = True
        End If
        If m_strSelectedJobID <> "" Then
            mnuEdit.Text = "Open " & m_selectedTitle
            mnuDelete.Text = "Delete " & m_selectedTitle
        End If
        If Not HasProjects Then
            mnuDelete.Text = "Delete"
            mnuEdit.Text = "Edit"
            mnuDelete.Enabled = False
            mnuEdit.Enabled = False
        End If
    End Sub
#End Region

#Region "Private Data and Variables"


    ''' <summary>
    ''' m_strSelectedJobID, m_selectedTitle and m_currentIndex mirror the last row taken by
    ''' RowChanged or SelectJobInGrid. The ID starts as Nothing, which VB string comparison treats
    ''' like an empty string.
    ''' </summary>
    Private m_strSelectedJobID As String, m_currentIndex As Integer, m_selectedTitle, m_strActiveTitle As String
    Private m_tbToolbar As SynoNia.TB_JobExplorerTools
    Private m_ProjectStore As CAFProjectStore.ProjectStore
    Private m_blnInitialised, m_blnHasProjects As Boolean
    Private m_enuJobType As CAFProjectStore.ProjectStore.JobType
    ''' <summary>
    ''' ID recorded on a header mouse-down; an empty value means dgv_DataBindingComplete leaves the
    ''' selection alone.
    ''' </summary>
    Private m_strSelectRowID As String = ""
    Private m_intSortColumn As Integer
    Private m_intSortOrder As System.Windows.Forms.SortOrder
    ''' <summary>
    ''' Defaults to Real, so CheckDemoRealFilter accepts non-demo jobs until SetShowingJobsFilter is
    ''' called.
    ''' </summary>
    Private m_intShowingJobsType As CAFgenConsts.modPublicValues.ShowingJobsType = CAFgenConsts.modPublicValues.ShowingJobsType.Real

    Private Sub ucJobExplorer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.dgv.ScrollBars = System.Windows.Forms.ScrollBars.Both
    End Sub

    ''' <summary>
    ''' Passes the palette to the toolbar stored by InitializeCustom in the constructor.
    ''' </summary>
    Private Sub ucJobExplorer_ThemeChanged(objCP As ColourPalette) Handles MyBase.ThemeChanged
        m_tbToolbar.loadTheme(objCP)
    End Sub

    ''' <summary>
    ''' Newest first. The stored sort column and direction are not updated, so a later DoSort
    ''' returns to the last header-clicked sort.
    ''' </summary>
    Public Sub SortDateMod()
        Me.dgv.Sort(Me.dgv.Columns("LastEdited"), System.ComponentModel.ListSortDirection.Descending)
    End Sub

    ''' <summary>
    ''' Resets only the remembered selection. The next RowChanged on a row with a non-empty ID then
    ''' raises SelectJob again, and the grid's rows and highlighting are untouched.
    ''' </summary>
    Public Sub Clear()
        m_strSelectedJobID = ""
        m_selectedTitle = ""
    End Sub

    ''' <summary>
    ''' The comparison ID is strNewID when given, otherwise the row's ID cell. When it differs from
    ''' the stored ID, the row is highlighted, the ID, title and index are refreshed from the row's
    ''' cells, and SelectJob carries the form-of-contract type and recallable flag too. Picking the
    ''' already stored job raises nothing; for example, clicking row "J7" twice raises SelectJob
    ''' once.
    ''' </summary>
    Private Sub RowChanged(ByVal selRow As Windows.Forms.DataGridViewRow, Optional ByVal strNewID As String = "")
        Dim args As New System.ComponentModel.CancelEventArgs
        Dim tempJobID As String = ""

        If strNewID = "" Then
            tempJobID = CType(selRow.Cells("ID").Value, String)
        Else
            tempJobID = strNewID
        End If
        If m_strSelectedJobID <> tempJobID Then
            dgv.Rows.Item(selRow.Index).Selected = True
            args.Cancel = False
            m_strSelectedJobID = CType(selRow.Cells("ID").Value, String)
            m_selectedTitle = CType(selRow.Cells("WorksName").Value, String)
            m_currentIndex = selRow.Index
            ' args is not inspected after raising, so a handler that sets Cancel does not undo the
            ' stored selection.
            RaiseEvent SelectJob(tempJobID, m_selectedTitle, CType(selRow.Cells("FormOfContractType").Value, String), CType(selRow.Cells("IsRecallable").Value, Boolean), args)
        End If
    End Sub


    ''' <summary>
    ''' With strNewID, every row whose ID matches is selected and all others are cleared. The first
    ''' selected row, or row 0 when none ended up selected, then goes through RowChanged. For
    ''' example, an unmatched ID leaves nothing selected, so row 0 is used. Returns False only when
    ''' the grid has no rows, and it never moves to a following row.
    ''' </summary>
    Public Function SelectNextJob(Optional ByVal strNewID As String = "") As Boolean

        If strNewID <> "" Then

            For Each rowRow As Windows.Forms.DataGridViewRow In Me.dgv.Rows
                If rowRow.Cells("ID").Value.ToString = strNewID Then
                    rowRow.Selected = True
                Else : rowRow.Selected = False

                End If
            Next
        End If
        If Me.dgv.SelectedRows.Count > 0 Then
            RowChanged(Me.dgv.SelectedRows.Item(0))
            Return True
        Else

            If dgv.Rows.Count > 0 Then
                If dgv.SelectedRows.Count < 1 Then
                    dgv.Rows.Item(0).Selected = True
                End If

                Dim selRow As Windows.Forms.DataGridViewRow = Me.dgv.SelectedRows.Item(0)
                If selRow Is Nothing Then
                    Return False
                End If
                RowChanged(selRow)
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Shows the empty-state panel when binding leaves no rows. When a header mouse-down recorded
    ''' an ID, the selection is cleared and that job's row is reselected. m_strSelectRowID is not
    ''' reset here, so later bindings reselect the same ID.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        If dgv.Rows.Count = 0 Then
            NoRows(True)
        Else
            NoRows(False)
        End If
        If m_strSelectRowID <> "" Then
            dgv.ClearSelection()
            For Each rowRow As Windows.Forms.DataGridViewRow In Me.dgv.Rows
                If rowRow.Cells("ID").Value.ToString = m_strSelectRowID Then
                    rowRow.Selected = True
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Only changes the empty-state message; the filter used by CheckDemoRealFilter is set
    ''' separately through SetShowingJobsFilter.
    ''' </summary>
    Public WriteOnly Property ShowingJobType() As CAFgenConsts.modPublicValues.ShowingJobsType


        Set(ByVal value As CAFgenConsts.modPublicValues.ShowingJobsType)
            Select Case value
                Case CAFgenConsts.modPublicValues.ShowingJobsType.Archive
                    Me.Label1.Text = "There are currently no Archived jobs in this datastore."
                Case CAFgenConsts.modPublicValues.ShowingJobsType.Demo
                    Me.Label1.Text = "There are currently no Demo jobs in this datastore."
                Case CAFgenConsts.modPublicValues.ShowingJobsType.Real
                    Me.Label1.Text = "There are currently no jobs in this datastore."
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Up and Down pass the neighbouring row to RowChanged, comparing IDs with the first and last
    ''' rows to stop at the ends; on the last row, Down does nothing. Delete and Enter go to the
    ''' delete and edit menu handlers. With no rows, any key clears the remembered selection.
    ''' </summary>
    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                                                    Handles dgv.KeyDown
        Dim selRow, tempRow As System.Windows.Forms.DataGridViewRow


        If Me.dgv.Rows.Count > 0 Then

            selRow = Me.dgv.CurrentRow
            Dim firstRow As System.Windows.Forms.DataGridViewRow = Me.dgv.Rows(0)
            Dim lastRow As System.Windows.Forms.DataGridViewRow = Me.dgv.Rows(Me.dgv.Rows.Count - 1)
            If e.KeyCode = Keys.Up Then
                If selRow.Cells("ID").Value <> firstRow.Cells("ID").Value Then
                    tempRow = dgv.Rows(selRow.Index - 1)
                    RowChanged(tempRow)
                End If

            ElseIf e.KeyCode = Keys.Down Then
                If selRow.Cells("ID").Value <> lastRow.Cells("ID").Value Then
                    tempRow = dgv.Rows(selRow.Index + 1)
                    RowChanged(tempRow)
                End If
            ElseIf e.KeyCode = Keys.Delete Then
                mnuDelete_Click(sender, e)
            ElseIf e.KeyCode = Keys.Enter Then
                mnuEdit_Click(sender, e)

            Else
                'do nothing
            End If
        Else
            Me.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Passes strJobID as the comparison ID, so the matching row raises SelectJob only when that ID
    ''' differs from the stored one; an ID that matches no row changes nothing.
    ''' </summary>
    Public Sub RowChangedCommandLine(ByVal strJobID As String)
        For Each rowRow As DataGridViewRow In Me.dgv.Rows
            If rowRow.Cells()("ID").Value = strJobID Then
                RowChanged(rowRow, strJobID)
            End If
        Next

    End Sub

    ''' <summary>
    ''' SelectNextJob makes the highlighted row the stored selection, raising SelectJob if it
    ''' changed, before EditJobDetails. The Enter key also lands here.
    ''' </summary>
    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Click

        SelectNextJob()
        RaiseEvent EditJobDetails()

    End Sub
    ''' <summary>
    ''' Header double-clicks (row -1) are ignored; otherwise the highlighted row is confirmed
    ''' through SelectNextJob before ShowAllForms is raised.
    ''' </summary>
    Public Sub dgv_DoubleClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        If e.RowIndex > -1 Then

            SelectNextJob()
            RaiseEvent ShowAllForms()
        End If
    End Sub


    ''' <summary>
    ''' Header clicks give RowIndex -1 and are skipped; any other cell click goes through
    ''' RowChanged.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellClick
        Dim intRowIndex As Integer = e.RowIndex
        If intRowIndex > -1 Then RowChanged(dgv.Rows(intRowIndex))
    End Sub

    Private Sub TB_JobExplorerTools1_EditClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_JobExplorerTools1.EditClicked
        RaiseEvent EditJobDetails()
    End Sub

    Private Sub TB_JobExplorerTools1_DeleteClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_JobExplorerTools1.DeleteClicked
        RaiseEvent DeleteJob()
    End Sub

    ''' <summary>
    ''' Highlights the matching row and updates the stored ID, title and index, but raises no
    ''' SelectJob. An unmatched ID leaves no row highlighted and keeps the previous stored values.
    ''' </summary>
    Public Sub SelectJobInGrid(ByVal strJobID As String)
        If dgv.Rows.Count > 0 Then
            For Each expGridRow As DataGridViewRow In dgv.Rows
                expGridRow.Selected = False
            Next
            For Each rowRow As DataGridViewRow In Me.dgv.Rows
                If rowRow.Cells("ID").Value = strJobID Then
                    rowRow.Selected = True
                    m_strSelectedJobID = CType(rowRow.Cells("ID").Value, String)
                    m_selectedTitle = CType(rowRow.Cells("WorksName").Value, String)
                    m_currentIndex = rowRow.Index
                End If
            Next
        Else
            'do nothing
        End If
    End Sub


    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        RaiseEvent DeleteJob()
    End Sub

    ''' <summary>
    ''' A right click on a data cell selects only that cell and opens the context menu at the
    ''' cursor. This bypasses RowChanged, so the menu captions still use the stored selection rather
    ''' than the clicked row.
    ''' </summary>
    Private Sub dgv_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgv.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            Dim ht As System.Windows.Forms.DataGridView.HitTestInfo = dgv.HitTest(e.X, e.Y)

            If ht.Type = DataGridViewHitTestType.Cell Then

                dgv.ClearSelection()
                dgv.Rows(ht.RowIndex).Cells(ht.ColumnIndex).Selected = True

                Me.ContextMenu1.Show(sender, sender.PointToClient(Cursor.Position))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns cell tooltips on only when the cell's formatted text, measured in pixels with the grid
    ''' font, is wider than its column plus one pixel. For example, text measuring 230 px in a 200
    ''' px WorksName column shows a tooltip. Errors, such as a row-header column index of -1, are
    ''' swallowed.
    ''' </summary>
    Private Sub dgv_CellMouseEnter(ByVal v_dgvSender As Object, ByVal dgvcEventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellMouseEnter
        Try
            If (dgvcEventArgs.RowIndex > -1) Then
                Dim dgvcCell As DataGridViewCell = CType(v_dgvSender.Rows(dgvcEventArgs.RowIndex), DataGridViewRow).Cells(dgvcEventArgs.ColumnIndex)
                Using graphicDGV As Drawing.Graphics = v_dgvSender.CreateGraphics()
                    graphicDGV.PageUnit = GraphicsUnit.Pixel
                    Dim _strFormattedValue As String = dgvcCell.FormattedValue
                    If DataGridViewCell.MeasureTextWidth(graphicDGV, _strFormattedValue, v_dgvSender.Font, 20, TextFormatFlags.Default) > v_dgvSender.Columns(dgvcEventArgs.ColumnIndex).Width + 1 Then
                        v_dgvSender.ShowCellToolTips = True
                    Else
                        v_dgvSender.ShowCellToolTips = False
                    End If
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' True shows the background panel filling the control; False hides it and resets the grid and
    ''' panel colours. The panel keeps Dock Fill once it has been set.
    ''' </summary>
    Public Sub NoRows(ByVal status As Boolean)
        Me.Panel1.Visible = status
        If status Then
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Else
            Me.dgv.BackgroundColor = System.Drawing.Color.White
            Me.Panel1.BackColor = System.Drawing.Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' Draws the resource image at its natural size from the top-left corner and disposes it after
    ''' each paint.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
        Using img As Image = My.Resources.central_background
            e.Graphics.DrawImage(img, 0, 0, img.Size.Width, img.Size.Height)
        End Using
    End Sub

#End Region

End Class
