' Lists in a grid the forms available for a form of contract, issuer role and contract revision,
' and turns a user's choice into events carrying clsNavWrapper objects. Filter queries
' ProjectStore, strips instruction forms by CA flag and revision, binds the grid, and caches a
' copy that the next GetInsertableCAFs call uses once instead of querying again. DisableRow tags
' rows "dead", and the click, hover, drag and tooltip handlers check that tag to block insertion
' and explain why. ContractRev is set by Filter or GetInsertableCAFs and copied into every wrapper
' built here, so ProjectStore must be assigned and a filter run before inserts are requested.
Option Compare Text
Option Explicit On
Partial Public Class ucCAF
    Inherits SynoNia.ExpandingPanel

#Region "Events"
    ''' <summary>
    ''' Raised by FireInsertRequest with a wrapper whose FormCode and FormTitle come from grid
    ''' columns 5 and 3 of the chosen row.
    ''' </summary>
    Public Event ItemForInsert(ByVal objNavWrapper As clsNavWrapper)
    ''' <summary>
    ''' Raised by CAFFormItemCopied with the sending form item's Tag cast to a wrapper.
    ''' </summary>
    Public Event ItemCopied(ByVal objNavWrapper As clsNavWrapper)
    ''' <summary>
    ''' Raised at the end of Filter, after the grid has been rebound and the panel height
    ''' recomputed.
    ''' </summary>
    Public Event ResizeFrmMainThing()
    ''' <summary>
    ''' Raised once per grid row by RaisePerformDraftLogicEvent.
    ''' </summary>
    Public Event PerformDraftLogic(ByVal objNavWrapper As clsNavWrapper)
    Public Event SetActiveProject()
    ''' <summary>
    ''' Raised by dgv_SelectionChanged with the FormTitle of the first selected row.
    ''' </summary>
    Public Event ChangeAddFormButtonTitle(ByVal strTitle As String)

#End Region

#Region "Properties"
    ''' <summary>
    ''' Source of the form tables; Filter and GetInsertableCAFs dereference it directly, so it must
    ''' be assigned first.
    ''' </summary>
    Private m_ProjectStore As CAFProjectStore.ProjectStore
    ''' <summary>
    ''' Cleared with the contract form and active flag by SelectNoContract.
    ''' </summary>
    Private m_strContractTitle As String
    Private m_strContractForm As String
    ''' <summary>
    ''' Revision passed to the last Filter or GetInsertableCAFs call, stamped onto every wrapper
    ''' this control creates.
    ''' </summary>
    Private ContractRev As String
    Private m_bActiveContract As Boolean = False
    ''' <summary>
    ''' DoToolBarGreyouts enables the toolbar only while this holds an item.
    ''' </summary>
    Private m_objSelectedFormItem As SynoNia.FormItem
    Private m_tbToolbar As SynoNia.TB_CAFTools
    ''' <summary>
    ''' Shown in the toolbar tooltips and in the context menu caption built by GreyOutContextMenu.
    ''' </summary>
    Private m_strJobTitle As String
    ''' <summary>
    ''' Set by Filter once m_dtFormLib holds the filtered table; GetInsertableCAFs consumes it and
    ''' clears it, so the cache serves at most one call.
    ''' </summary>
    Private m_blnFormLibraryCurrent As Boolean = False
    Private m_dtFormLib As DataTable

    Public Property JobTitle() As String
        Get
            Return m_strJobTitle
        End Get
        Set(ByVal value As String)
            m_strJobTitle = value
        End Set
    End Property

    <System.ComponentModel.Description("Project Database"), _
    System.ComponentModel.Category("Data"), _
    System.ComponentModel.DefaultValue("")> _
    Public Property ProjectStore() As CAFProjectStore.ProjectStore
        Get
            Return m_ProjectStore
        End Get
        Set(ByVal Value As CAFProjectStore.ProjectStore)
            m_ProjectStore = Value
        End Set
    End Property

#End Region

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        InitializeCustom()

    End Sub

    Private Sub InitializeCustom()

        ' Assigned after InitializeComponent because the designer creates TB_CAFTools1 there.
        m_tbToolbar = TB_CAFTools1

    End Sub

    ''' <summary>
    ''' This property is to be used in the main thing so that the drag drop functionality can
    ''' get the name of the item being dragged
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property RowCol() As DataGridViewRowCollection
        Get
            ' Hands out the grid's own row collection, so callers see rows as Filter and
            ' DisableRow change them.
            Return Me.dgv.Rows
        End Get
    End Property

    ''' <summary>
    ''' Tooltips need the selected item's Tag.FormTitle, so they are refreshed only on the branch
    ''' where an item exists.
    ''' </summary>
    Public Sub DoToolBarGreyouts()
        'This should really depend on whether the selected item is zipped or not.
        'However all zipped items are greyed out in the dgv. So this is a bit safer.

        If Not m_objSelectedFormItem Is Nothing Then
            Me.TB_CAFTools1.UpdateToolTips(m_strJobTitle, m_objSelectedFormItem.Tag.FormTitle.ToString())
            Me.TB_CAFTools1.SetEnabled(True)
        Else
            Me.TB_CAFTools1.SetEnabled(False)
        End If

    End Sub

    ''' <summary>
    ''' Builds one wrapper per form row. If Filter ran since the last call, its filtered table is
    ''' used; otherwise the store is queried, and that result has not had Filter's instruction-title
    ''' removal applied. Example: Filter then two GetInsertableCAFs calls gives the filtered list
    ''' first, then a fresh store query.
    ''' </summary>
    Public Function GetInsertableCAFs(ByVal strContractForm As String, Optional ByVal vstrIssuerRole As String = "", Optional ByVal vstrContractRev As String = "") As Collection

        Dim objCAFList As Collection
        Dim dtFormsOfContractType As DataTable

        Try

            ' Recorded even when the cached table is used, so the revision argument here wins over
            ' the one Filter saw.
            ContractRev = vstrContractRev
            If m_blnFormLibraryCurrent = False Then
                dtFormsOfContractType = m_ProjectStore.GetFormsOfContractType(strContractForm, vstrIssuerRole, vstrContractRev)

            Else
                ' Copied and then dropped, making the cache one-shot.
                dtFormsOfContractType = m_dtFormLib.Copy
                m_blnFormLibraryCurrent = False
                m_dtFormLib = Nothing
            End If

            objCAFList = New Collection

            For Each dRow As DataRow In dtFormsOfContractType.Rows

                ' BuildFormItem returns Nothing when a row cannot be mapped, and that Nothing is
                ' added to the collection as it is.
                Dim nWrapper As clsNavWrapper = BuildFormItem(strContractForm, vstrContractRev, dRow)

                'Manage the adding of complete items here
                objCAFList.Add(nWrapper)

            Next

            GetInsertableCAFs = objCAFList

        Catch ex As Exception
            ' On any failure the issuer record is checked; if HasIsCA returns False the error is
            ' replaced by a data-corruption message with the support text, otherwise the original
            ' exception is rethrown.
            If m_ProjectStore.GlobalIssuer.HasIsCA() = False Then
                Throw New Exception("The issuer data is corrupted in the database." & vbNewLine & vbNewLine & CAFgenConsts.modPublicValues.STR_SOFTWARE_SUPPORT_MESSAGE)
            Else
                Throw ex
            End If
        End Try

    End Function

    ''' <summary>
    ''' Runs when either context menu pops up or opens: it relabels MenuItem2 with the job title and
    ''' disables mnuAdd.
    ''' </summary>
    Private Sub GreyOutContextMenu()
        Me.MenuItem2.Text = "Add to " & m_strJobTitle
        Me.mnuAdd.Enabled = False

    End Sub

    Public Sub SelectNoContract()
        m_strContractTitle = ""
        m_strContractForm = ""
        m_bActiveContract = False

    End Sub

    Public Sub Clear()
        dgv.Rows.Clear()

    End Sub

    ''' <summary>
    ''' An empty name inserts the first selected row, returning silently when nothing is selected or
    ''' that row is dead. A name inserts the first row whose FormTitle matches it,
    ''' case-insensitively under Option Compare Text, and raises nothing when no row matches. The
    ''' named path does not check the dead tag; the grid handlers check it before calling.
    ''' </summary>
    Public Sub FireInsertRequest(ByVal strFormName As String)
        Dim objNavWrapper As clsNavWrapper

        'This thing needs to create a navWrapper from the form object above
        'then it will fire the thing below...

        If strFormName = "" Then
            If dgv.SelectedRows.Count = 0 Then Return
            If dgv.SelectedRows(0).Tag = "dead" Then Return
            objNavWrapper = New clsNavWrapper
            ' Reads cells by position: index 5 becomes FormCode and index 3 FormTitle, so a change
            ' in the store table's column order changes what is sent.
            objNavWrapper.FormCode = CStr(dgv.SelectedRows(0).Cells(5).Value)
            objNavWrapper.FormTitle = CStr(dgv.SelectedRows(0).Cells(3).Value)
            objNavWrapper.ContractRev = Me.ContractRev
            RaiseEvent ItemForInsert(objNavWrapper)
        Else

            For Each drow As DataGridViewRow In Me.dgv.Rows
                If drow.Cells("FormTitle").Value = strFormName Then
                    objNavWrapper = New clsNavWrapper
                    objNavWrapper.ContractRev = Me.ContractRev
                    objNavWrapper.FormCode = CStr(drow.Cells(5).Value)
                    objNavWrapper.FormTitle = CStr(drow.Cells(3).Value)
                    RaiseEvent ItemForInsert(objNavWrapper)
                    Exit For

                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for a contract form, CA flag and revision, then caches the result for
    ''' GetInsertableCAFs and shows either the grid or a "no forms" text box.
    ''' </summary>
    Public Sub Filter(ByVal strContractForm As String, ByVal blnIsCA As Boolean, Optional ByVal vstrIssuerRole As String = "", Optional ByVal vstrContractRev As String = "")

        ContractRev = vstrContractRev

        'Filters based on user level and form of contract type
        Dim dt As DataTable = m_ProjectStore.GetFormsOfContractType(strContractForm, vstrIssuerRole, vstrContractRev)

        ' Exactly one instruction form survives. With blnIsCA True and revision "2016" the
        ' Contract Administrators and Architects rows go and the combined row stays; with blnIsCA
        ' False and another revision the Contract Administrators and combined rows go and
        ' Architects stays.
        For Each drow As DataRow In dt.Select()
            If drow("FormTitle") = "Contract Administrators Instruction" Then
                'remove this row entirely
                If blnIsCA = False Or vstrContractRev = "2016" Then
                    ' The loop walks a snapshot from dt.Select(), so rows can be removed from
                    ' dt.Rows as they are found. Continue For moves on once a row is removed.
                    dt.Rows.Remove(drow)
                    Continue For
                End If
            End If
            If drow("FormTitle") = "Architects Instruction" Then
                'remove this row entirely
                If blnIsCA = True Or vstrContractRev = "2016" Then
                    dt.Rows.Remove(drow)
                    Continue For
                End If
            End If
            If drow("FormTitle") = "Architects / Contract Administartors Instruction" Then
                'remove this row entirely
                If vstrContractRev <> "2016" Then
                    dt.Rows.Remove(drow)
                    Continue For
                End If
            End If
        Next

        'populate the datagridview
        Me.dgv.DataSource = dt
        ' Layout needs the columns that binding just created, so it must follow the DataSource
        ' assignment.
        Call SetGridLayout()
        ResizeLastColumn()
        ' Marks the cached copy as current so the next GetInsertableCAFs reuses this filtered
        ' list.
        m_blnFormLibraryCurrent = True
        m_dtFormLib = dt.Copy
        RaiseEvent ResizeFrmMainThing()

        ' Removes any earlier placeholder so repeated filters do not stack text boxes in the
        ' panel.
        If Me.pnlMain.Controls.ContainsKey("txtNoForms") Then Me.pnlMain.Controls("txtNoForms").Dispose()
        If Me.dgv.Rows.Count > 0 Then
            Me.dgv.Visible = True
            'clear any initial selection
            For Each r As DataGridViewRow In dgv.Rows
                r.Selected = False
            Next
        Else
            ' The placeholder fills pnlMain in place of the hidden grid when no forms match.
            Dim txtbox As New TextBox
            With txtbox
                .Name = "txtNoForms"
                .Multiline = True
                .ReadOnly = True
                .WordWrap = True
                .BorderStyle = BorderStyle.None
                .Dock = DockStyle.Fill
                .BackColor = Color.White
                .Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                .Location = New System.Drawing.Point(0, 0)
                .Size = New System.Drawing.Size(Me.pnlMain.Width, 108)
                .Text = String.Format("This combination of Form of Contract and{0}" & "Issuer Role has no available forms.", vbNewLine)
            End With
            ' Layout is suspended while the box is added so the panel lays out only once.
            Me.pnlMain.SuspendLayout()
            Me.pnlMain.Controls.Add(txtbox)
            Me.pnlMain.ResumeLayout()
            Me.dgv.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' FormCode here is "FormOfContractType ShortFormCode" with both parts trimmed, e.g. "X" and
    ''' "12" give "X 12"; DisableRow later takes the text after the last space, "12", to find the
    ''' row again.
    ''' </summary>
    Public Sub RaisePerformDraftLogicEvent()

        For Each Row As DataGridViewRow In dgv.Rows
            Dim objNavWrapper As New clsNavWrapper
            With objNavWrapper
                objNavWrapper.ContractRev = Me.ContractRev
                .FormCode = Row.Cells("FormOfContractType").Value.ToString.Trim & " " & Row.Cells("ShortFormCode").Value.ToString.Trim
                .FormTitle = CStr(Row.Cells("FormTitle").Value)
                RaiseEvent PerformDraftLogic(objNavWrapper)
            End With
        Next
        ' Tooltips are switched off after the loop and are turned on again only by
        ' dgv_CellMouseEnter.
        dgv.ShowCellToolTips = False

    End Sub

    ''' <summary>
    ''' Finds the first row whose ShortFormCode equals the text after the last space of FormCode,
    ''' greys it, tags it dead, sets its image to rfd and stops. Earlier non-dead rows are reset to
    ''' an empty tag and the rf image; rows after the match are left as they were. Example: "ABC 7"
    ''' matches ShortFormCode "7".
    ''' </summary>
    Public Sub DisableRow(ByVal strToolTip As String, ByVal FormCode As String)

        dgv.ShowCellToolTips = False
        Dim sCode As String = FormCode.Trim
        Dim strMinorFormCode As String = sCode.Substring(sCode.LastIndexOf(" "c)).Trim

        For Each row As DataGridViewRow In dgv.Rows

            Try
                If row.Cells("ShortFormCode").Value = strMinorFormCode Then
                    For Each item As DataGridViewCell In row.Cells

                        item.Style.ForeColor = Color.Gray
                        item.Style.SelectionBackColor = Color.White
                        item.Style.SelectionForeColor = Color.Gray

                    Next
                    row.Tag = "dead"
                    row.Cells(0).Value = My.Resources.rfd

                    Exit For
                Else

                    If row.Tag <> "dead" Then
                        row.Tag = ""
                        row.Cells(0).Value = My.Resources.rf
                    End If
                End If
            Catch ex As Exception
                If row.Tag <> "dead" Then
                    row.Tag = ""
                    row.Cells(0).Value = My.Resources.rf
                End If
            End Try

        Next

        dgv.ShowCellToolTips = False

    End Sub

#Region "Event Handlers"

    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        ' Header double-clicks give RowIndex -1 and are ignored; the insert uses the selected
        ' row's title rather than the clicked row's.
        If e.RowIndex > -1 AndAlso Me.dgv.Rows(e.RowIndex).Tag <> "dead" Then FireInsertRequest(dgv.SelectedRows(0).Cells("FormTitle").Value.ToString())

    End Sub

    Private Sub dgv_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgv.CellMouseClick
        With e
            Try
                ' Right-click on a live row selects it and opens ContextMenu2 at the cursor; any
                ' other click that leaves a dead row selected deselects it, so dead rows do not
                ' stay selected.
                If e.Button = Windows.Forms.MouseButtons.Right AndAlso dgv.SelectedRows.Count > 0 AndAlso Me.dgv.Rows(e.RowIndex).Tag <> "dead" Then
                    Me.dgv.Rows(e.RowIndex).Selected = True
                    Me.ContextMenu2.Show(dgv, dgv.PointToClient(Cursor.Position))
                ElseIf dgv.SelectedRows.Count > 0 AndAlso dgv.SelectedRows(0).Tag = "dead" Then
                    Me.dgv.Rows(Me.dgv.SelectedRows(0).Index).Selected = False

                End If
            Catch ex As Exception

            End Try
        End With

    End Sub

    Private Sub dgv_CellMouseEnter(ByVal v_dgvSender As Object, ByVal dgvcEventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellMouseEnter
        Try

            If dgvcEventArgs.RowIndex > -1 Then
                ' The sender is late-bound, so Rows, CreateGraphics, Font and Columns are resolved
                ' at run time.
                Dim dgvCell As DataGridViewCell = CType(v_dgvSender.Rows(dgvcEventArgs.RowIndex), DataGridViewRow).Cells(dgvcEventArgs.ColumnIndex)

                If dgvCell.Tag <> "dead" Then
                    Using g As Graphics = CType(v_dgvSender.CreateGraphics(), Graphics)
                        g.PageUnit = GraphicsUnit.Pixel

                        Dim strText As String

                        If dgvCell.ToolTipText = "" Then
                            strText = dgvCell.Value.ToString()
                        Else
                            strText = dgvCell.ToolTipText
                        End If

                        ' Tooltips are shown only when the text would be clipped: the measured
                        ' width must exceed the column width less 21 pixels. Example: a 200-pixel
                        ' column and 190 pixels of text gives 190 > 179, so tooltips turn on.
                        If DataGridViewCell.MeasureTextWidth( _
                            g, strText, v_dgvSender.Font, 20, TextFormatFlags.Default) > v_dgvSender.Columns(dgvcEventArgs.ColumnIndex).Width - 21 Then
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

    Private Sub dgv_CellToolTipTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellToolTipTextNeededEventArgs) Handles dgv.CellToolTipTextNeeded

        ' Dead rows get an explanation naming the form title instead of the cell text.
        If e.RowIndex > -1 AndAlso Me.dgv.Rows(e.RowIndex).Tag = "dead" Then
            e.ToolTipText = "Form unavailable. Edit, issue or delete the " & Me.dgv.Rows(e.RowIndex).Cells("FormTitle").Value.ToString & " with draft status in your active job."
        End If

    End Sub

    Private Sub dgv_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.LostFocus
        'clear any initial selection
        For Each r As DataGridViewRow In dgv.Rows
            r.Selected = False
        Next

    End Sub

    Private Sub dgv_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.MouseLeave
        'stop showing the tooltips.. (this is a stupid gridview thing)
        sender.showcelltooltips = False

        For Each row As DataGridViewRow In dgv.Rows
            HighlightRow(row, False)
        Next


    End Sub

    Public Sub CallAddForm(ByVal strFormType As String)

        Me.FireInsertRequest(strFormType)

    End Sub

    ''' <summary>
    ''' Index of the row currently hover-highlighted; -1 means none.
    ''' </summary>
    Dim OldRow1 As Integer = 0

    ''' <summary>
    ''' Keeps one row highlighted under the pointer: the old row is unhighlighted, then the new row
    ''' is highlighted unless it is dead.
    ''' </summary>
    Private Sub dgv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv.MouseMove

        Dim info As DataGridView.HitTestInfo = Nothing

        'highlight rows
        Try
            info = dgv.HitTest(e.X, e.Y)

            If info.RowIndex >= 0 Then
                If info.RowIndex <> OldRow1 Then
                    ' Bounds check because the grid may have been rebound with fewer rows since
                    ' OldRow1 was stored.
                    If OldRow1 <> -1 AndAlso OldRow1 < dgv.Rows.Count Then
                        HighlightRow(dgv.Rows(OldRow1), False)
                    End If

                    If dgv.Rows(info.RowIndex).Tag <> "dead" Then
                        HighlightRow(dgv.Rows(info.RowIndex), True)
                    End If
                    OldRow1 = info.RowIndex
                End If
            Else
                If OldRow1 <> -1 AndAlso OldRow1 < dgv.Rows.Count Then
                    HighlightRow(dgv.Rows(OldRow1), False)
                End If
                OldRow1 = -1
            End If

        Catch ex As Exception
            'rows not initialised
        End Try

        Try
            ' A left-button drag starts only from the row that is already selected, carrying a
            ' wrapper built the same way as FireInsertRequest's.
            If e.Button = Windows.Forms.MouseButtons.Left And info.RowIndex > -1 And Not info Is Nothing Then
                'handle the fact that deleted forms cannot be dragged.
                If Me.dgv.Rows(info.RowIndex).Tag <> "dead" Then
                    Dim objNavWrapper As New clsNavWrapper
                    objNavWrapper.ContractRev = Me.ContractRev
                    ' Leaves before dragging when the pointer row differs from the selected row.
                    If info.RowIndex <> dgv.SelectedRows(0).Index Then Exit Sub
                    objNavWrapper.FormCode = CStr(dgv.SelectedRows(0).Cells(5).Value)
                    objNavWrapper.FormTitle = CStr(dgv.SelectedRows(0).Cells(3).Value)
                    Dim dobj As DataObject = New DataObject(objNavWrapper)
                    dgv.DoDragDrop(dobj, DragDropEffects.Copy)
                End If
                ' DoDragDrop returns only after the drop ends, so selection is cleared once the
                ' drag is over, and on dead rows as well.
                For Each row As DataGridViewRow In dgv.Rows
                    row.Selected = False
                Next

            End If
        Catch ex As Exception

        End Try



    End Sub


    ''' <summary>
    ''' Maps ID to FormCode plus FormTitle and FormRef, with the contract form and revision taken
    ''' from the arguments; a missing column or a DBNull value makes CStr throw, and Nothing is
    ''' returned.
    ''' </summary>
    Private Function BuildFormItem(ByVal strContractForm As String, ByVal vstrContractRev As String, ByVal dRow As DataRow) As clsNavWrapper

        Try
            Dim nNavFormItem As New clsNavWrapper

            With dRow

                nNavFormItem.FormOfContractType = strContractForm
                nNavFormItem.ContractRev = vstrContractRev
                nNavFormItem.FormCode = CStr(.Item("ID"))
                nNavFormItem.FormTitle = CStr(.Item("FormTitle"))
                nNavFormItem.FormRef = CStr(.Item("FormRef"))
                nNavFormItem.enNavItemType = clsNavWrapper.NavItemType.Form

            End With


            Return nNavFormItem

        Catch ex As Exception

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Highlighted rows get the lighter 247 grey; unhighlighted rows return to the 238 base grey.
    ''' </summary>
    Private Sub HighlightRow(ByVal row As DataGridViewRow, ByVal highlight As Boolean)
        For Each c As DataGridViewCell In row.Cells

                If highlight Then
                    c.Style.BackColor = Color.FromArgb(247, 247, 247)
                Else
                    c.Style.BackColor = Color.FromArgb(238, 238, 238)
                End If

        Next

    End Sub


    Private Sub ucCAF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call DoToolBarGreyouts()

    End Sub

    Private Sub CAFFormItemCopied(ByVal sender As SynoNia.FormItem)

        RaiseEvent ItemCopied(CType(sender.Tag, clsNavWrapper))

    End Sub

    ''' <summary>
    ''' When add item is clicked the user wants to add this item to the calendar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TB_CAFTools1_AddClicked() Handles TB_CAFTools1.AddClicked
        ' Inserts by the selected row's title, so a row must be selected when the toolbar button
        ' is clicked.
        FireInsertRequest(dgv.SelectedRows(0).Cells("FormTitle").Value.ToString())
    End Sub

    Private Sub CAFFormItemRightClicked(ByVal sender As SynoNia.FormItem)

        Me.ContextMenu2.Show(sender, sender.PointToClient(Cursor.Position))
        ' The clicked form item is kept on MenuItem2.Tag so the menu action can find its source.
        Me.MenuItem2.Tag = sender

    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup

        GreyOutContextMenu()

    End Sub

    Private Sub ucCAF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        dgv.ShowCellToolTips = False

    End Sub

    Private Sub ucCAF_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The click point is converted from this control's coordinates to screen coordinates
            ' and then to the grid's before hit testing.
            Dim info As DataGridView.HitTestInfo = dgv.HitTest(dgv.PointToClient(Me.PointToScreen(e.Location)).X, dgv.PointToClient(Me.PointToScreen(e.Location)).Y)
            If info.Type = DataGridViewHitTestType.Cell Then
                If Not dgv.Rows(info.RowIndex).Selected Then
                    dgv.ClearSelection()
                    dgv.Rows(info.RowIndex).Selected = True
                End If
            End If
        End If

    End Sub

    Private Sub ucCAF_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        For Each r As DataGridViewRow In dgv.Rows
            r.Selected = False
        Next
        dgv.ShowCellToolTips = False

    End Sub

    'When the main area is resized, this sub gets raised so that the last
    'column in the dgv can be resized to prevent horizontal scrollbars
    Private Sub ucCAF_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            Call ResizeLastColumn()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Widens FormTitle to the control width minus column 0 and 2 pixels to avoid a horizontal
    ''' scrollbar, and sizes the panel at 18 pixels per row, e.g. 5 rows give 90.
    ''' </summary>
    Private Sub ResizeLastColumn()
        If dgv.Columns.Count > 0 Then
            If dgv.Columns.Contains("FormTitle") Then
                dgv.Columns("FormTitle").Width = Me.Width - dgv.Columns(0).Width - 2
                pnlMain.Height = dgv.Rows.Count * 18
                ' Sets the same height again through the PMainHeight setter.
                Me.PMainHeight = dgv.Rows.Count * 18

            End If
        End If

    End Sub

    'the height of the pnlMain is set when ResizeLastColumn is called
    Public Property PMainHeight() As Integer
        Get
            ' Computed from the row count rather than read from pnlMain, so a height set directly
            ' is not what this returns.
            Return dgv.Rows.Count * 18
        End Get
        Set(ByVal value As Integer)
            pnlMain.Height = value
        End Set
    End Property

    Private Sub ucCAF_ThemeChanged(ByVal objCP As SynoNia.ColourPalette) Handles Me.ThemeChanged
        ' Theme changes are passed on to the toolbar captured in InitializeCustom.
        m_tbToolbar.loadTheme(objCP)
    End Sub

#End Region

#Region "Database Stuff"

    ''' <summary>
    ''' Only the image column and Title remain visible; ShortFormCode gets its header, width and
    ''' position before being hidden. Any missing column throws and the message is shown in a box
    ''' instead of propagating to Filter.
    ''' </summary>
    Private Sub SetGridLayout()
        Try
            With Me.dgv

                .Columns("FormOfContractType").Visible = False
                .Columns("ShortFormCode").Width = 61
                .Columns("ShortFormCode").HeaderText = "Code"
                .Columns("ShortFormCode").DisplayIndex = 1
                .Columns("FormTitle").HeaderText = "Title"
                .Columns("FormTitle").DisplayIndex = 2
                .Columns("ID").Visible = False
                .Columns("FormRef").Visible = False
                .Columns("ShortFormCode").Visible = False
                .Columns("SortOrder").Visible = False
            End With

            For Each dr As DataGridViewRow In dgv.Rows
                ' Column 0 of every row gets the first image in imlJobs; DisableRow later swaps it
                ' for dead rows.
                dr.Cells(0).Value = imlJobs.Images(0)

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

#Region "ContextMenu"
    Private Sub ContextMenu2_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu2.Opened
        GreyOutContextMenu()
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' Inserts the selected row by its title, the same path as the toolbar button.
        Me.FireInsertRequest(dgv.SelectedRows(0).Cells("FormTitle").Value.ToString())
    End Sub

    Private Sub dgv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgv.MouseDown
        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' A right mouse-down on an unselected cell first deselects any dead rows in the
                ' current selection, then selects the row under the pointer.
                Dim info As DataGridView.HitTestInfo = sender.HitTest(e.X, e.Y)
                If info.Type = DataGridViewHitTestType.Cell Then
                    If Not dgv.Rows(info.RowIndex).Selected Then
                        'grid behaviour over ride
                        If dgv.SelectedRows.Count > 0 Then
                            For Each currentrow As DataGridViewRow In Me.dgv.SelectedRows
                                If currentrow.Tag = "dead" Then currentrow.Selected = False
                                currentrow = Nothing
                            Next
                        End If
                        dgv.Rows(info.RowIndex).Selected = True
                    End If

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged
        Try
            If dgv.SelectedRows.Count > 0 Then
                ' Raised only when at least one row is selected; clearing the selection raises
                ' nothing.
                RaiseEvent ChangeAddFormButtonTitle(dgv.SelectedRows(0).Cells("FormTitle").Value.ToString())
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region


End Class
