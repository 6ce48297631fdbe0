' Lists the forms of one job in a bound grid, keeps the toolbar and right-click menu in step with
' the selected row, and creates new draft form objects inside a contract. Populate binds the grid
' to rows from the project store and marks the contract's recallable form. LoadImages and DoSort
' then paint the status icons and reapply the remembered sort. Selection changes, clicks, menu
' popups and loading all run DoToolBarGreyouts, which enables Open, Delete, Print Preview and
' Recall from the row's status and the active-form title. Menu, toolbar, keyboard and drag-drop
' actions mostly raise events for the host; InsertCAF and BuildForm need ProjectStore assigned
' first.
Option Compare Text

Imports CAFgenConsts
Imports CaltaDor
''' <summary>
''' A panel whose grid rows are form records; each row's status text drives both its icon and the
''' actions allowed on it. Option Compare Text is in force, so string tests with = and Select Case
''' in this class ignore case: "draft" would match "Draft", and form codes match whatever their
''' case.
''' </summary>
Public Class ucActiveJob
    Inherits SynoNia.ExpandingPanel

    ''' <summary>
    ''' Set to True once ProjectStore has been assigned and the grid layout applied.
    ''' </summary>
    Private m_blnInitialised As Boolean
    ''' <summary>
    ''' Source of the grid rows in Populate and of the global issuer contact in BuildForm, so it
    ''' must be assigned before either runs.
    ''' </summary>
    Private m_objProjectStore As CAFProjectStore.ProjectStore
    Private m_strJobID As String
    ''' <summary>
    ''' Set in InitializeCustom to the designer toolbar; the rest of the class calls
    ''' TB_ActiveJobTools1 directly.
    ''' </summary>
    Private m_tbToolbar As SynoNia.TB_ActiveJobTools
    ''' <summary>
    ''' Reset to Nothing by Clear, together with m_colItems and m_objSelectedItem.
    ''' </summary>
    Private m_colXPIs As Collection
    Private m_colItems As Collection
    Private m_colXPIButtons As Collection
    ''' <summary>
    ''' IsFormDraft, FireEditRequest and GreyOutContextMenu act on this item. After Clear they see
    ''' Nothing and fall back to default or grid-based behaviour.
    ''' </summary>
    Private m_objSelectedItem As SynoNia.item
    ''' <summary>
    ''' Contract captured by InsertCAF. BuildForm and the numbering helpers read it, so it keeps
    ''' pointing at the last contract a form was inserted into.
    ''' </summary>
    Private m_objActiveContract As CaltaDor.ContractType
    ''' <summary>
    ''' FormRef of the row to reselect after the grid is rebound. While it is empty,
    ''' DataBindingComplete leaves the selection alone.
    ''' </summary>
    Private m_strSelectRowID As String = ""

    Private WithEvents m_tmrLastItemPaint As Timer = New Timer
    Private m_dteLastItemPaint As Date
    ''' <summary>
    ''' Set by DoToolBarGreyouts: True when a current row existed at the last refresh.
    ''' </summary>
    Private m_blnSelectedForm As Boolean = False
    ''' <summary>
    ''' Number and title of the form open in the editor, written as "No. Title" (FormNo 3 titled
    ''' Final Certificate gives "3. Final Certificate"). A row that produces the same text has Open
    ''' disabled.
    ''' </summary>
    Private m_strActiveFormTitle As String = ""
    ''' <summary>
    ''' Caption for the Recall menu item, also passed to the toolbar tooltips.
    ''' </summary>
    Private m_strRecallToolTip As String = ""
    ''' <summary>
    ''' Remembered sort order and column index. Header clicks update them, and DoSort reapplies them
    ''' after every Populate and insert.
    ''' </summary>
    Private m_intSortOrder As System.Windows.Forms.SortOrder
    Private m_intSortColumn As Integer
    ''' <summary>
    ''' Actions are raised as events for the host to carry out. EditForm and PrintPreview carry the
    ''' job ID, the form type derived from the row's FormCode, and the row's FormNo.
    ''' </summary>
    Public Event EditForm(ByVal projID As String, ByVal enFormType As CAFgenConsts.modPublicValues.FormType, ByVal intSeqNo As Integer)  '80486
    Public Event AddFormIntoJob(ByVal objWrapper As clsNavWrapper)
    Public Event AddCompanyIntoJob(ByVal objWrapper As clsNavWrapper)
    ''' <summary>
    ''' Raised with True from the Delete menu item, the toolbar button and the Delete key.
    ''' </summary>
    Public Event DeleteForm(ByVal blnDeleting As Boolean)
    Public Event RecallLastIssuedFormEvent()
    Public Event SelectedFormChanged()
    Public Event PrintPreview(ByVal projID As String, ByVal enFormType As CAFgenConsts.modPublicValues.FormType, ByVal intSeqNo As Integer)  '80486
    ''' <summary>
    ''' Raised near the end of Populate: True when the grid has at least one row.
    ''' </summary>
    Public Event FormButtonEnable(ByVal bln As Boolean)
    ''' <summary>
    ''' The icons are fetched once here and shared by every row in LoadImages.
    ''' </summary>
    Private IssuedIcon As Image = My.Resources.form_issued
    Private DraftIcon As Image = My.Resources.form_draft
    Private RecallIcon As Image = My.Resources.form_recall
    ''' <summary>
    ''' When False, DoToolBarGreyouts disables Delete for every row, drafts included.
    ''' </summary>
    Private m_blnSupportedContract As Boolean = True

    ''' <summary>
    ''' Designer setup runs first, so InitializeCustom can reference the designer's toolbar and
    ''' panel.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        InitializeCustom()
    End Sub

    ''' <summary>
    ''' The host can overwrite this value; DoToolBarGreyouts compares it with each row's "No. Title"
    ''' text to decide whether Open is allowed.
    ''' </summary>
    Public Property ActiveFormTitle() As String
        Get
            Return m_strActiveFormTitle
        End Get
        Set(ByVal value As String)
            m_strActiveFormTitle = value
        End Set
    End Property

    Public Property RecallToolTip() As String
        Get
            Return m_strRecallToolTip
        End Get
        Set(ByVal value As String)
            m_strRecallToolTip = value
        End Set
    End Property

    ''' <summary>
    ''' True whenever the grid has a current row, whatever that row's status is.
    ''' </summary>
    Public ReadOnly Property IsValidFormSelected() As Boolean
        Get
            If dgv.CurrentRow Is Nothing Then
                IsValidFormSelected = False
            Else
                IsValidFormSelected = True
            End If
        End Get
    End Property

    ''' <summary>
    ''' All Selected* members read the first entry of SelectedRows. They return "" (or 0) when the
    ''' grid is empty or nothing is selected.
    ''' </summary>
    Public ReadOnly Property SelectedFormRef() As String
        Get
            If dgv.Rows.Count > 0 AndAlso dgv.SelectedRows.Count > 0 Then
                SelectedFormRef = CStr(dgv.SelectedRows(0).Cells("FormRef").Value)
            Else
                SelectedFormRef = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Finds the FormRef of the next row below the selection that is displayed in the viewport,
    ''' skipping rows scrolled out of view.
    ''' </summary>
    Public ReadOnly Property NextFormRef() As String
        Get
            If dgv.Rows.Count > 0 Then
                ' Row 0 is the default answer when the search cannot complete.
                Dim strNextRef As String = CStr(dgv.Rows(0).Cells("FormRef").Value)
                Try
                    If dgv.SelectedRows IsNot Nothing Then
                        ' Example: with the selection at index 2, rows 3 and 4 scrolled off screen
                        ' and row 5 visible, the result is row 5's FormRef.
                        Dim intIndex As Integer = dgv.SelectedRows(0).Index + 1
                        Do While intIndex <= dgv.Rows.Count AndAlso Not dgv.Rows(intIndex).Displayed
                            intIndex += 1
                        Loop
                        strNextRef = CStr(dgv.Rows(intIndex).Cells("FormRef").Value)
                    End If
                Catch ex As Exception
                    ' Any exception in the search, including an empty SelectedRows collection,
                    ' falls back to the first row.
                    strNextRef = CStr(dgv.Rows(0).Cells("FormRef").Value)
                End Try
                NextFormRef = strNextRef
            Else
                NextFormRef = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads the same FormCode cell as SelectedFormCode.
    ''' </summary>
    Public ReadOnly Property SelectedTypeOfForm() As String
        Get
            If dgv.Rows.Count > 0 AndAlso dgv.SelectedRows.Count > 0 Then
                SelectedTypeOfForm = CStr(dgv.SelectedRows(0).Cells("FormCode").Value)
            Else
                SelectedTypeOfForm = ""
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedFormCode() As String
        Get
            If dgv.Rows.Count > 0 AndAlso dgv.SelectedRows.Count > 0 Then
                SelectedFormCode = CStr(dgv.SelectedRows(0).Cells("FormCode").Value)
            Else
                SelectedFormCode = ""
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedFormTitle() As String
        Get
            If dgv.Rows.Count > 0 AndAlso dgv.SelectedRows.Count > 0 Then
                SelectedFormTitle = CStr(dgv.SelectedRows(0).Cells("FormTitle").Value)
            Else
                SelectedFormTitle = ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Converts the FormNo cell with CInt; 0 stands for no selection.
    ''' </summary>
    Public ReadOnly Property SelectedFormNo() As Integer
        Get
            If dgv.Rows.Count > 0 AndAlso dgv.SelectedRows.Count > 0 Then
                SelectedFormNo = CInt(dgv.SelectedRows(0).Cells("FormNo").Value)
            Else
                SelectedFormNo = 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gives "0. " when nothing is selected. Otherwise it builds the same "No. Title" text that is
    ''' kept in m_strActiveFormTitle.
    ''' </summary>
    Public ReadOnly Property SelectedFormNumAndName() As String
        Get
            SelectedFormNumAndName = CStr(SelectedFormNo) & ". " & SelectedFormTitle
        End Get
    End Property

    Public ReadOnly Property SelectedJobID() As String
        Get
            Return m_strJobID
        End Get
    End Property

    ''' <summary>
    ''' Needs a current row, so check IsValidFormSelected first, as dgv_KeyDown does. Both "Issued"
    ''' and "issRecallable" give False, and the test ignores case.
    ''' </summary>
    Public ReadOnly Property IsSelectedFormDraft() As Boolean
        Get
            Return dgv.CurrentRow.Cells("FormStatus").Value = "Draft"
        End Get
    End Property

    ''' <summary>
    ''' Assigning the store applies the column widths and headers, so the grid's named columns must
    ''' already exist at that point.
    ''' </summary>
    Public Property ProjectStore() As CAFProjectStore.ProjectStore
        Get
            Return m_objProjectStore
        End Get
        Set(ByVal value As CAFProjectStore.ProjectStore)
            m_objProjectStore = value
            SetGridLayout()
            m_blnInitialised = True
        End Set
    End Property

    ''' <summary>
    ''' Lets the main panel accept drops; DragEnter then decides for each data object whether to
    ''' allow a copy.
    ''' </summary>
    Private Sub InitializeCustom()
        m_tbToolbar = TB_ActiveJobTools1
        pnlMain.AllowDrop = True
    End Sub

    ''' <summary>
    ''' Raises EditForm for the first selected row, like mnuEdit_Click, but leaves
    ''' m_strActiveFormTitle unchanged. Double-clicking a cell uses this path.
    ''' </summary>
    Public Sub EditFormHandler()

        If dgv.SelectedRows.Count > 0 Then
            Dim row As DataGridViewRow = dgv.SelectedRows(0)
            Dim strFormRef As String = row.Cells("FormRef").Value
            RaiseEvent EditForm(m_strJobID, GetFormType(row.Cells("FormCode").Value), row.Cells("FormNo").Value) '80486
        End If
    End Sub

    ''' <summary>
    ''' Prefix test: True when strCodeToTest is the start of strMasterCode. For example, "AB"
    ''' against "ABC" gives True, while "ABCD" against "ABC" gives False because it is longer.
    ''' </summary>
    Private Function CompareFormCode(ByVal strCodeToTest As String,
                                     ByVal strMasterCode As String) As Boolean

        strCodeToTest.ToUpper()
        strMasterCode.ToUpper()

        If strCodeToTest.Length > strMasterCode.Length Then
            CompareFormCode = False
        Else
            ' Under Option Compare Text this equality ignores case.
            If strMasterCode.Substring(0, strCodeToTest.Length) = strCodeToTest Then
                CompareFormCode = True
            Else
                CompareFormCode = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Central refresh of toolbar buttons, tooltips and context menu from the current row. It runs
    ''' on load, on click, on selection change, before the menu opens and after a form is selected.
    ''' </summary>
    Public Sub DoToolBarGreyouts(Optional blnEdit As Boolean = True)

        Dim strFormTitle = ""
        Dim strFormNo = ""
        Dim objForm As Form = Me.FindForm

        If Me.dgv.CurrentRow IsNot Nothing Then
            With Me.dgv.CurrentRow
                strFormTitle = .Cells("FormTitle").Value
                strFormNo = .Cells("FormNo").Value
                ' The tooltips name the row as "No. Title" and reuse RecallToolTip for the recall
                ' button.
                TB_ActiveJobTools1.UpdateToolTips(strFormNo & ". " & strFormTitle, RecallToolTip)

                ' Any status other than "Draft", including "issRecallable", counts as issued here.
                Dim blnIssued As Boolean = IIf(.Cells("FormStatus").Value <> "Draft", True, False)

                'If The selected form IS the active form, then disable edit
                If m_strActiveFormTitle = strFormNo & ". " & strFormTitle Then
                    ' The blnEdit argument is replaced on both branches whenever a row exists, so
                    ' only the comparison with the active title decides Open.
                    blnEdit = False
                Else
                    blnEdit = True
                End If

                ' Delete needs a supported contract and a draft row. Print Preview is on for any
                ' row, and Recall follows IsRecallable. Example: an issued row on a supported
                ' contract gets Open (unless it is the active form) but no Delete.
                If m_blnSupportedContract = False OrElse blnIssued Then
                    TB_ActiveJobTools1.SetEnabled(blnEdit, False, True, IsRecallable)
                    SetContextMenu(blnEdit, False, True, IsRecallable, strFormTitle, strFormNo)
                Else
                    TB_ActiveJobTools1.SetEnabled(blnEdit, True, True, IsRecallable)
                    SetContextMenu(blnEdit, True, True, IsRecallable, strFormTitle, strFormNo)
                End If

                m_blnSelectedForm = True
            End With
        Else
            ' With no current row, every action is switched off and the menu captions revert to
            ' their bare verbs.
            m_blnSelectedForm = False
            TB_ActiveJobTools1.SetEnabled(False, False, False, False)
            SetContextMenu(False, False, False, False, "", "")
        End If

    End Sub

    ''' <summary>
    ''' Rebinds the grid to the forms of strJobID, marks the recallable form, repaints the icons,
    ''' reapplies the sort and reports whether any rows exist. An empty job ID clears state and
    ''' returns early, which also skips the NoRows call at the end.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub Populate(ByVal strJobID As String, ByVal objActiveProject As ProjectType, Optional ByVal FormType As String = "")

        'Load only the selected form type if one is given
        Try
            If strJobID = "" Then
                Clear()
                Me.setTitle("Active Job")
                dgv.DataSource = Nothing
                Exit Sub
            End If

            ' Recorded before binding, so DragEnter and the edit and preview events use this job.
            m_strJobID = strJobID

            ' DataSource and DataMember are reset in separate Try blocks, so a failure on one
            ' still lets the other run.
            Try
                dgv.DataSource = Nothing
            Catch ex As Exception
            End Try
            Try
                dgv.DataMember = Nothing
            Catch ex As Exception
            End Try

            ' The contract is optional. Without one, or without both a true IsRecallable flag and
            ' a RecallableFormRef, no row is marked recallable.
            Dim objActiveContract As ContractType = Nothing
            If objActiveProject IsNot Nothing Then
                If objActiveProject.HasContract = True Then
                    objActiveContract = objActiveProject.GetContract
                End If
            End If

            Dim strRecallableFormRef As String = String.Empty
            If objActiveContract IsNot Nothing Then
                If objActiveContract.HasIsRecallable = True AndAlso objActiveContract.GetIsRecallable.Value = True Then
                    If objActiveContract.HasRecallableFormRef = True Then
                        strRecallableFormRef = objActiveContract.GetRecallableFormRef.Value
                    End If
                End If
            End If

            ' When a filter value is given, only rows whose FormTitle equals it are loaded. Single
            ' quotes in the job ID and the filter are doubled so they stay inside the SQL string
            ' literals.
            If FormType <> "" Then
                Dim dt As New DataTable
                dt = m_objProjectStore.GetCustom("SELECT DateCreated, FormCode, FormNo, FormRef, FormStatus, FormTitle, ProjectID " & _
                                                     "FROM Projects_and_Forms " & _
                                                     "WHERE (ProjectID = '" & strJobID.Replace("'", "''") & "') and FormTitle = '" & FormType.Replace("'", "''") & "'")
                dgv.DataSource = dt
            Else
                dgv.DataSource = m_objProjectStore.GetFormsInProject(strJobID) 'needed for earlier builds
            End If

            ' Rewrites the status of the first row whose FormRef matches the recallable reference
            ' to "issRecallable" and commits it with EndEdit. LoadImages then shows the recall
            ' icon, and DoToolBarGreyouts treats the row as issued.
            For Each row As DataGridViewRow In dgv.Rows
                If row.Cells("FormRef").Value = strRecallableFormRef Then
                    Dim drv As DataRowView = CType(row.DataBoundItem, DataRowView)
                    row.Cells("FormStatus").Value = "issRecallable"
                    drv.EndEdit()
                    Exit For
                End If
            Next

            ' Icons are set before sorting, and DoSort sets them again after reordering.
            LoadImages()
            DoSort()

            dgv.ScrollBars = ScrollBars.Both

            If dgv.Rows.Count > 0 Then
                RaiseEvent FormButtonEnable(True)
            Else
                RaiseEvent FormButtonEnable(False)
            End If

        Catch ex As Exception
            ' Any failure is reported in a message box, and execution carries on to the row-count
            ' check below.
            MsgBox(ex.Message)
        End Try

        ' Runs after an error too, so the placeholder panel reflects the rows actually bound.
        If dgv.Rows.Count = 0 Then
            Me.NoRows(True)
        Else
            Me.NoRows(False)
        End If

    End Sub

    ''' <summary>
    ''' Grid row count plus one; for example, 4 rows give 5.
    ''' </summary>
    Public ReadOnly Property RowCountAddOne() As Integer
        Get
            Return dgv.Rows.Count + 1
        End Get
    End Property

    ''' <summary>
    ''' Maps each row's FormStatus text to the status icon and tooltip. "Issued" and "issRecallable"
    ''' get their own icons, and anything else shows as Draft. DoSort and dgv_Sorted call this after
    ''' rows are reordered.
    ''' </summary>
    Public Sub LoadImages()
        'Do any images
        For Each row As DataGridViewRow In dgv.Rows
            If row.Cells("FormStatus").Value.ToString = "Issued" Then
                row.Cells("StatusIcon").Value = IssuedIcon
                row.Cells("StatusIcon").ToolTipText = "Issued"
            ElseIf row.Cells("FormStatus").Value.ToString = "issRecallable" Then
                row.Cells("StatusIcon").Value = RecallIcon
                row.Cells("StatusIcon").ToolTipText = "Recallable"
            Else
                row.Cells("StatusIcon").Value = DraftIcon
                row.Cells("StatusIcon").ToolTipText = "Draft"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Drops the item collections and the selected item. The grid binding is cleared separately, as
    ''' Populate does for an empty job.
    ''' </summary>
    Public Sub Clear()
        m_colItems = Nothing
        m_colXPIs = Nothing
        m_objSelectedItem = Nothing
    End Sub

    ''' <summary>
    ''' Fills a freshly created form object with the fields every new form needs and returns the
    ''' same object. The call is late-bound, so each schema type must provide the Add* methods used
    ''' here. m_objActiveContract must already be set, which InsertCAF does first.
    ''' </summary>
    Private Function BuildForm(ByVal objForm As Object, _
                               ByVal objWrapper As clsNavWrapper, _
                               Optional ByVal bSpecialIssue As Boolean = False, _
                               Optional ByVal intSeqNo As Integer = -1) As Object

        ' set up default values - to be called AFTER we have created the object.
        Dim objFormDesc As FormDescriptor
        ' The issuer contact is built around the DOM node of the project store's GlobalIssuer.
        objForm.AddIssuedBy(New ContactType(m_objProjectStore.GlobalIssuer.getDOMNode()))

        objFormDesc = New FormDescriptor
        objFormDesc.AddFormCode(New Altova.Types.SchemaString(objWrapper.FormCode))
        objFormDesc.AddFormTitle(New Altova.Types.SchemaString(objWrapper.FormTitle))
        ' Every new form gets a fresh GUID as its FormRef, the key that the grid and selection
        ' code match on.
        objFormDesc.AddFormRef(New Altova.Types.SchemaString(modPublicValues.GetGuid))

        objForm.AddForm(objFormDesc)
        objForm.AddIssueDate(New Altova.Types.SchemaString(modPublicValues.FormatDate(Now)))

        ' Special-issue forms are numbered by draft number. Other forms get a sequence number:
        ' either the one passed in, or one computed by GetSequenceNumberForAI when intSeqNo is
        ' left at -1.
        If bSpecialIssue = True Then
            ' The descriptor's title is already set at this point, which GetDraftNumber needs
            ' because it matches on that title.
            objForm.AddDraftNumber(New Altova.Types.SchemaLong(GetDraftNumber(m_objActiveContract, objFormDesc)))
        Else
            If intSeqNo <> -1 Then
                objForm.AddSeqNumber(New Altova.Types.SchemaLong(intSeqNo))
            Else
                objForm.AddSeqNumber(New Altova.Types.SchemaLong(modPublicValues.GetSequenceNumberForAI(m_objActiveContract, objFormDesc)))
            End If
        End If

        objForm.AddIsConvertedForm(New Altova.Types.SchemaBoolean(False))
        ' Works, parties, contract date and reference are copied from the active contract, so the
        ' new form carries the contract's details as they are now.
        objForm.AddWorks(m_objActiveContract.GetWorks())

        objForm.AddContractor(m_objActiveContract.GetContractConditions.GetContractor)
        objForm.AddEmployer(m_objActiveContract.GetContractConditions.GetEmployer)
        objForm.AddContractDated(m_objActiveContract.GetContractConditions.GetDated)
        objForm.AddContractReference(m_objActiveContract.GetReference)
        objForm.AddDateCreated(New Altova.Types.SchemaString(modPublicValues.FormatDate(Now)))
        ' New forms start unissued, and InsertCAF adds them to the contract's draft list.
        objForm.AddIsIssued(New Altova.Types.SchemaBoolean(False))

        Return objForm

    End Function

    ''' <summary>
    ''' Only refreshes the toolbar and menu. It raises no edit event, and does nothing when no item
    ''' is selected.
    ''' </summary>
    Public Sub FireEditRequest()
        If m_objSelectedItem Is Nothing Then
            Exit Sub
        Else
            DoToolBarGreyouts()
        End If
    End Sub

    ''' <summary>
    ''' Selects the row with the given FormRef and records it as the active form, so the following
    ''' greyout disables Open for it. Rows before the match are deselected, and errors are ignored.
    ''' </summary>
    Public Sub SelectForm(ByVal strFormRef As String)
        Try
            Dim row As DataGridViewRow
            For Each row In dgv.Rows
                If row.Cells("FormRef").Value = strFormRef Then
                    row.Selected = True
                    ' Read after Selected is set, so SelectedFormNo and SelectedFormTitle describe
                    ' the matched row.
                    m_strActiveFormTitle = SelectedFormNo & ". " & SelectedFormTitle
                    Exit For
                Else
                    row.Selected = False
                End If
            Next
            DoToolBarGreyouts()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Selects the first row that matches both FormCode and FormNo and returns its FormRef. It
    ''' returns Nothing when no row matches or on error. Unlike the other overload, it neither sets
    ''' the active title nor refreshes the toolbar.
    ''' </summary>
    Public Function SelectForm(ByVal strFormCode As String, ByVal strFormNo As String) As String 'needed for doing a file open from the navigator
        Try
            For Each row As DataGridViewRow In dgv.Rows
                If row.Cells("FormCode").Value = strFormCode AndAlso
                    row.Cells("FormNo").Value = strFormNo Then
                    row.Selected = True
                    Return row.Cells("FormRef").Value
                Else
                    row.Selected = False
                End If
            Next
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Creates a new draft form of the family that objWrapper.FormCode belongs to, fills it through
    ''' BuildForm, appends it to the contract's draft forms and reapplies the grid sort. Any code
    ''' not listed throws NotImplementedException naming the form title.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function InsertCAF(ByVal objWrapper As clsNavWrapper, _
                              ByVal objActiveContract As ContractType, _
                              ByVal bOpenAfterInsert As Boolean) As Object
        ' Stored for BuildForm and the numbering helpers, which read this field rather than a
        ' parameter.
        m_objActiveContract = objActiveContract

        Select Case objWrapper.FormCode

            Case STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05, _
                 STR_FORMCODE_INSTRUCTION_GENERIC, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT05, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT05, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT05, _
                 STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT05, _
                 STR_FORMCODE_INSTRUCTION_DB05, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16, _
                 STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT16, _
                 STR_FORMCODE_INSTRUCTION_DB16
                ' Instructions use BuildForm's special-issue path, so they receive a draft number
                ' instead of a sequence number.
                Dim objForm As New ArchitectsInstructionType
                objForm = BuildForm(objForm, objWrapper, True)

                ' Each case creates the DraftForms container on first use before appending, so
                ' inserting the first form of a contract works as well.
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddArchitectsInstruction(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, _
                 STR_FORMCODE_INTERIM_PAYMENT_IFC98, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT05, _
                 STR_FORMCODE_INTERIM_CERTIFICATE_IC05, _
                 STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, _
                 STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT05, _
                 STR_FORMCODE_INTERIM_CERTIFICATE_ICD05, _
                 STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC, _
                 STR_FORMCODE_INTERIM_PAYMENT_DB05, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16, _
                 STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16, _
                 STR_FORMCODE_INTERIM_CERTIFICATE_IC16, _
                 STR_FORMCODE_INTERIM_CERTIFICATE_ICD16, _
                 STR_FORMCODE_INTERIM_CERTIFICATE_SBC16, _
                 STR_FORMCODE_INTERIM_PAYMENT_DB16

                ' Interim certificates get a sequence number computed by GetSequenceNumberForAI.
                Dim objForm As New InterimCertificateType

                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddInterimCertificate(objForm)
                Me.DoSort()
                ' Unlike the other cases, this assigns the function's return value and falls out
                ' of the Select, so objForm is returned at End Function.
                InsertCAF = objForm

            Case STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98, _
                 STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05, _
                 STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT05
                Dim objForm As New ClerkOfWorksDirectionType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddClerkOfWorksDirection(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05, _
                 STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16, _
                 STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16

                Dim objForm As New CertificateOfCompletionOfMakingGoodDefectsType

                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddCertificateOfCompletionOfMakingGoodDefects(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98
                Dim objForm As New FailureToCompleteNSCWorksType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddFailureToCompleteNSCWorks(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98
                Dim objForm As New FailureToProvideProofOfPaymentToNSCType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddFailureToProvideProofOfPaymentToNSC(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_FINAL_CERTIFICATE_IFC98, _
                 STR_FORMCODE_FINAL_CERTIFICATE_JCT98, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MW98, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MW05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_IC05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_SBC05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MWD05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_ICD05, _
                 STR_FORMCODE_FINAL_STATEMENT_DB05, _
                 STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MW16, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT16, _
                 STR_FORMCODE_FINAL_CERTIFICATE_IC16, _
                 STR_FORMCODE_FINAL_CERTIFICATE_SBC16, _
                 STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT16, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MWD16, _
                 STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT16, _
                 STR_FORMCODE_FINAL_CERTIFICATE_ICD16, _
                 STR_FORMCODE_FINAL_STATEMENT_DB16, _
                 STR_FORMCODE_FINAL_STATEMENT_DB16

                Dim objForm As New FinalCertificateType
                objForm = BuildForm(objForm, objWrapper, False)

                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddFinalCertificate(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98
                Dim objForm As New NotificationToNSCType
                ' Reads the sequence number of the last issued interim certificate before the form
                ' is built. The contract must therefore already hold issued forms with at least
                ' one interim certificate.
                Dim iCertNo As Integer = CInt(m_objActiveContract.GetIssuedForms.GetInterimCertificateAt(m_objActiveContract.GetIssuedForms.GetInterimCertificateCount - 1).GetSeqNumber.ToString)
                ' Numbered as a special issue, by draft number.
                objForm = BuildForm(objForm, objWrapper, True)
                Dim objNSCPayment As New NSCPaymentType
                ' Links the notification to that certificate through its NSCPayment element.
                objNSCPayment.AddInterimCertNo(New Altova.Types.SchemaString(iCertNo))
                objForm.AddNSCPayment(objNSCPayment)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddNotificationToNSC(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT05, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16, _
                 STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16

                Dim objForm As New PartialPossessionByEmployerType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddPartialPossessionByEmployer(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD05, _
                 STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC, _
                 STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16, _
                 STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16

                Dim objForm As New CertificateOfPracticalCompletionType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddCertificateOfPracticalCompletion(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC84, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT80, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW80, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD05, _
                 STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT16, _
                 STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16, _
                 STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16

                Dim objForm As New CertificateOfNonCompletionType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddCertificateOfNonCompletion(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98, _
                 STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05, _
                 STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT05, _
                 STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05, _
                 STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD05, _
                 STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05, _
                 STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16, _
                 STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16, _
                 STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD16, _
                 STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16
                Dim objForm As New PracticalCompletionNSCWorksType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddPracticalCompletionNSCWorks(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT05, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05, _
                 STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05, _
                 STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT05, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT05, _
                 STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05, _
                 STR_FORMCODE_REVISION_TO_COMPLETION_DB05, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBCSCOT16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16, _
                 STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16

                Dim objForm As New RevisionToCompletionDateType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddRevisionToCompletionDate(objForm)
                Me.DoSort()
                Return objForm


            Case STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98, _
                 STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, _
                 STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, _
                 STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05, _
                 STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05, _
                 STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05, _
                 STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05, _
                 STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16, _
                 STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16, _
                 STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16, _
                 STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16

                Dim objForm As New StatementOfReimbursementType
                'Apparently we should not link to the most up to date interim cert! Also, it should not be currently issued AI / forthwithdraft
                'So, we should link to the latest interimcert that we could - ie the latest draft.

                Dim intSeqNo As Integer = CInt(m_objActiveContract.GetDraftForms.GetInterimCertificateAt(m_objActiveContract.GetDraftForms.GetInterimCertificateCount - 1).GetSeqNumber.ToString)
                ' intSeqNo comes from the last draft interim certificate. It serves both as this
                ' form's sequence number and as its InterimCertNo link, and reading it needs draft
                ' forms with at least one interim certificate.
                objForm = BuildForm(objForm, objWrapper, False, intSeqNo)
                objForm.AddInterimCertNo(New Altova.Types.SchemaString(intSeqNo))

                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddStatementOfReimbursement(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80, _
                  STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98, _
                  STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05, _
                  STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05, _
                  STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC, _
                  STR_FORMCODE_STATEMENT_OF_RETENTION_DB05, _
                  STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, _
                  STR_FORMCODE_STATEMENT_OF_RETENTION_DB16

                Dim objForm As New StatementOfRetentionType
                'Apparently we should not link to the most up to date interim cert! Also, it should not be currently issued AI / forthwithdraft
                'So, we should link to the latest interimcert that we could - ie the latest draft.

                Dim intSeqNo As Integer = CInt(m_objActiveContract.GetDraftForms.GetInterimCertificateAt(m_objActiveContract.GetDraftForms.GetInterimCertificateCount - 1).GetSeqNumber.ToString)
                ' Same numbering as the reimbursement case: the last draft interim certificate
                ' supplies both the sequence number and the InterimCertNo link.
                objForm = BuildForm(objForm, objWrapper, False, intSeqNo)
                objForm.AddInterimCertNo(New Altova.Types.SchemaString(intSeqNo))

                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddStatementOfRetention(objForm)
                Me.DoSort()
                Return objForm

            Case STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05
                Dim objForm As New RevisionToCompletionDateSectionType
                objForm = BuildForm(objForm, objWrapper, False)
                If Not m_objActiveContract.HasDraftForms Then
                    m_objActiveContract.AddDraftForms(New FormLibType)
                End If
                m_objActiveContract.GetDraftForms.AddRevisionToCompletionDateSection(objForm)
                Me.DoSort()
                Return objForm

            Case Else
                ' Reached for any code not listed above; the wrapper's title is included in the
                ' message.
                Throw New NotImplementedException(String.Format("Not implemented yet - {0}", objWrapper.FormTitle))

        End Select
    End Function

    ''' <summary>
    ''' Returns the next draft number for a form title: the highest DraftNumber among draft and
    ''' issued forms with the same FormTitle attribute, plus one. Example: drafts numbered 1 and 3
    ''' plus an issued 2 give 4; with no matching forms the result is 1.
    ''' </summary>
    Private Function GetDraftNumber(ByVal objContract As ContractType, ByVal objFormDesc As FormDescriptor) As Integer

        Dim intCurrentNumber As Integer = 0

        Dim intHighestNumber As Integer = 0

        ' iterate through all draft forms of the same type and establish a high water mark.
        If objContract.HasDraftForms Then
            ' Works on the raw XML DOM, so children of every form type are scanned in one loop.
            Dim objDrafts As Altova.Node = objContract.GetDraftForms
            Dim objDraftsNode As Xml.XmlNode = objDrafts.getDOMNode
            For Each objChildNode As Xml.XmlNode In objDraftsNode.ChildNodes
                Dim objFormNode As Xml.XmlNode = GetXMLChildNode(objChildNode, "Form")
                ' Matching is by title rather than code, and ignores case under Option Compare
                ' Text.
                If objFormDesc.GetFormTitle.ToString = GetXMLAttributeValue(objFormNode, "FormTitle") Then
                    intCurrentNumber = GetXMLChildNodeValue(objChildNode, "DraftNumber")
                    If intCurrentNumber > intHighestNumber Then
                        intHighestNumber = intCurrentNumber
                    End If
                End If
            Next
        End If

        ' Issued forms are included, so a number already used by an issued form is not handed out
        ' again.
        If objContract.HasIssuedForms Then
            Dim objIssues As Altova.Node = objContract.GetIssuedForms
            Dim objIssuesNode As Xml.XmlNode = objIssues.getDOMNode
            For Each objChildNode As Xml.XmlNode In objIssuesNode.ChildNodes
                Dim objFormNode As Xml.XmlNode = GetXMLChildNode(objChildNode, "Form")
                If objFormDesc.GetFormTitle.ToString = GetXMLAttributeValue(objFormNode, "FormTitle") Then
                    intCurrentNumber = GetXMLChildNodeValue(objChildNode, "DraftNumber")
                    If intCurrentNumber > intHighestNumber Then
                        intHighestNumber = intCurrentNumber
                    End If
                End If
            Next
        End If

        Return intHighestNumber + 1

    End Function

    ''' <summary>
    ''' Returns the selected item's Marked flag; with no item it returns the Boolean default, False.
    ''' </summary>
    Public Function IsFormDraft() As Boolean

        If m_objSelectedItem Is Nothing Then
            Exit Function
        End If

        If m_objSelectedItem.Marked Then
            IsFormDraft = True
        Else
            IsFormDraft = False
        End If

    End Function

    ''' <summary>
    ''' Applies the same four enable flags the toolbar receives and names the row in each enabled
    ''' caption, for example "Delete 3. Final Certificate". Disabled items show only the bare verb,
    ''' and an enabled Recall uses RecallToolTip.
    ''' </summary>
    Private Sub SetContextMenu(ByVal blnEdit As Boolean, _
                               ByVal blnDelete As Boolean, _
                               ByVal blnPrintPreview As Boolean, _
                               ByVal blnRecall As Boolean, _
                               ByVal strTitle As String, _
                               ByVal strNo As String)

        mnuEdit.Enabled = blnEdit
        mnuDelete.Enabled = blnDelete
        mnuPrintPreview.Enabled = blnPrintPreview
        mnuRecall.Enabled = blnRecall

        If blnEdit Then
            mnuEdit.Text = "Open " & strNo & ". " & strTitle
        Else
            mnuEdit.Text = "Open"
        End If

        If blnDelete Then
            mnuDelete.Text = "Delete " & strNo & ". " & strTitle
        Else
            mnuDelete.Text = "Delete"
        End If

        If blnRecall Then
            mnuRecall.Text = RecallToolTip
        Else
            mnuRecall.Text = "Recall"
        End If


        If blnPrintPreview Then
            mnuPrintPreview.Text = "Print Preview " & strNo & ". " & strTitle
        Else
            mnuPrintPreview.Text = "Print Preview"
        End If
    End Sub

    ''' <summary>
    ''' Sets captions and states first from m_objSelectedItem and then from the grid selection. The
    ''' grid-based block runs last, so its Open, Print Preview and Delete states override the
    ''' item-based ones. Tag.title and IsEditorOpen are resolved at runtime.
    ''' </summary>
    Private Sub GreyOutContextMenu()
        If Not m_objSelectedItem Is Nothing Then
            mnuEdit.Text = "Open " & m_objSelectedItem.Tag.title
            mnuRecall.Text = "Recall " & m_objSelectedItem.Tag.title
            mnuDelete.Text = "Delete " & m_objSelectedItem.Tag.title
            mnuPrintPreview.Text = "Print Preview " & m_objSelectedItem.Tag.title
            If m_objSelectedItem.Marked = True Then
                ' Delete on a marked item is enabled only while the hosting form reports that no
                ' editor is open.
                If CObj(Me.FindForm).IsEditorOpen = False Then
                    mnuDelete.Enabled = True
                Else
                    mnuDelete.Enabled = False
                End If
                mnuRecall.Enabled = False
            Else
                mnuEdit.Text = "Open " & m_objSelectedItem.Tag.title
                mnuDelete.Enabled = False
            End If
        End If

        If IsValidFormSelected Then
            mnuEdit.Enabled = True
            mnuPrintPreview.Enabled = True
            If m_objSelectedItem.Marked = True Then
                mnuDelete.Enabled = True
            Else
                mnuDelete.Enabled = False
            End If
        Else
            mnuEdit.Enabled = False
            mnuPrintPreview.Enabled = False
            mnuDelete.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Builds a text listing of the data object's formats: first the native ones from
    ''' GetFormats(False), then the full list including conversion targets from GetFormats(True).
    ''' DragEnter calls it for every drag over a loaded job.
    ''' </summary>
    Public Sub DisplayFormats(ByVal myDataObject As Object)
        ' Get the list of native formats.
        Dim tmparray() As String = CType(myDataObject.GetFormats(False), String())
        Dim tempListing As String = "The original format associated with the data is:" & vbCr
        Dim i As Integer

        For i = 0 To tmparray.Length - 1
            tempListing = tempListing + tmparray(i) & vbCr
        Next i

        ' Get the list of formats to which the IDataObject can
        ' convert the data.
        tmparray = myDataObject.GetFormats(True)
        tempListing = tempListing & vbCr & "The data format(s) and " & _
            "conversion format(s) associated with the data are:" & vbCr

        For i = 0 To tmparray.Length - 1
            tempListing = tempListing + tmparray(i) & vbCr
        Next i

    End Sub

    ''' <summary>
    ''' The column names here must match the bound data; a missing name makes the ProjectStore
    ''' setter throw.
    ''' </summary>
    Private Sub SetGridLayout()
        With Me.dgv
            .Columns("FormStatus").Width = 40
            .Columns("FormStatus").HeaderText = "Status"

            .Columns("FormNo").HeaderText = "Number"
            .Columns("DateCreated").HeaderText = "Date created"
            .Columns("FormTitle").HeaderText = "Form Title"

        End With
        dgv.ScrollBars = ScrollBars.Both
    End Sub

    ''' <summary>
    ''' Shows the context menu at the cursor, positioned relative to the clicked sidebar item.
    ''' </summary>
    Private Sub ActiveJobItemRightClicked(ByVal sender As SynoNia.item)
        'used when icons in sidebar are used

        ContextMenu1.Show(sender, sender.PointToClient(System.Windows.Forms.Cursor.Position))
    End Sub

    ''' <summary>
    ''' Refreshes enable states and captions just before the menu opens.
    ''' </summary>
    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As EventArgs)
        DoToolBarGreyouts()
    End Sub

    ''' <summary>
    ''' Does nothing without a selected row. The active title is recorded after raising EditForm,
    ''' so later greyouts treat this row as the open form.
    ''' </summary>
    Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Click

        If dgv.SelectedRows.Count = 0 Then Exit Sub
        Dim row As DataGridViewRow = dgv.SelectedRows(0)
        Dim strFormRef As String = row.Cells("FormRef").Value
        RaiseEvent EditForm(m_strJobID, GetFormType(row.Cells("FormCode").Value), row.Cells("FormNo").Value) '80486
        m_strActiveFormTitle = SelectedFormNo & ". " & SelectedFormTitle
    End Sub

    ''' <summary>
    ''' Deletion itself is left to the DeleteForm handler; this only signals it.
    ''' </summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        RaiseEvent DeleteForm(True)
    End Sub


    ''' <summary>
    ''' Sends the same payload as EditForm; with no selection, no event is raised.
    ''' </summary>
    Private Sub mnuPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreview.Click
        If dgv.SelectedRows.Count = 0 Then Exit Sub
        Dim row As DataGridViewRow = dgv.SelectedRows(0)
        Dim strFormRef As String = row.Cells("FormRef").Value
        RaiseEvent PrintPreview(m_strJobID, GetFormType(row.Cells("FormCode").Value), row.Cells("FormNo").Value) '80486
    End Sub

    ''' <summary>
    ''' The menu item and the toolbar Recall button raise the same event, without checking the
    ''' selection.
    ''' </summary>
    Private Sub mnuRecall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRecall.Click
        RaiseEvent RecallLastIssuedFormEvent()
    End Sub

    ''' <summary>
    ''' On load, greyouts start with everything disabled when no row is current.
    ''' </summary>
    Private Sub ucActiveJob_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        dgv.ScrollBars = ScrollBars.Both
        DoToolBarGreyouts()
    End Sub

    ''' <summary>
    ''' Passes the new palette on to the toolbar so it matches the panel.
    ''' </summary>
    Private Sub ucActiveJob_ThemeChanged(ByVal objCP As SynoNia.ColourPalette) Handles MyBase.ThemeChanged
        TB_ActiveJobTools1.loadTheme(objCP)
    End Sub

    Private Sub TB_ActiveJobTools1_RecallClicked() Handles TB_ActiveJobTools1.RecallClicked
        RaiseEvent RecallLastIssuedFormEvent()
    End Sub

    ''' <summary>
    ''' Toolbar buttons reuse the menu handlers, so both paths behave the same; those handlers do
    ''' not use the Nothing sender and arguments.
    ''' </summary>
    Private Sub TB_ActiveJobTools1_EditClicked() Handles TB_ActiveJobTools1.EditClicked
        mnuEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub TB_ActiveJobTools1_DeleteClicked() Handles TB_ActiveJobTools1.DeleteClicked
        mnuDelete_Click(Nothing, Nothing)
    End Sub

    Private Sub TB_ActiveJobTools1_PrintPreviewClicked() Handles TB_ActiveJobTools1.PrintPreviewClicked
        mnuPrintPreview_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' True shows the placeholder panel docked to fill the control. False hides it and sets white
    ''' backgrounds on the grid and the panel.
    ''' </summary>
    Public Sub NoRows(ByVal status As Boolean)
        Panel1.Visible = status
        If status = True Then
            Panel1.Dock = DockStyle.Fill
        Else
            dgv.BackgroundColor = Color.White
            Panel1.BackColor = Color.White
        End If
    End Sub
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

        ' The image is fetched anew on each paint, drawn at its own size from the top-left corner,
        ' and disposed once drawn.
        Using bmap As Image = My.Resources.central_background
            e.Graphics.DrawImage(bmap, 0, 0, bmap.Size.Width, bmap.Size.Height)
        End Using
    End Sub

    Private Sub ucActiveJob_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    ''' <summary>
    ''' Double-clicks on the header row (index -1) are ignored.
    ''' </summary>
    Private Sub dgv_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellDoubleClick
        'Editable - Should always be draft or issued if recallable
        If e.RowIndex > -1 Then
            EditFormHandler()
        End If
    End Sub

    ''' <summary>
    ''' Handles drops on the grid, the placeholder panel and the label alike. The dragged item is
    ''' read as a clsNavWrapper. A company ID takes precedence over a form code, and a wrapper with
    ''' neither raises nothing.
    ''' </summary>
    Private Sub dgv_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv.DragDrop, Panel1.DragDrop, Label1.DragDrop

        Dim it As IDataObject = e.Data
        Dim objType As New clsNavWrapper
        Dim objWrapper As clsNavWrapper = it.GetData(objType.GetType)

        If objWrapper.CompanyID <> "" Then
            RaiseEvent AddCompanyIntoJob(objWrapper)
        ElseIf objWrapper.FormCode <> "" Then
            RaiseEvent AddFormIntoJob(objWrapper)
        End If

    End Sub

    ''' <summary>
    ''' Turns cell tooltips on only where they add information. They are always on for the status
    ''' icon column; elsewhere they are on only when the cell's formatted text measures wider than
    ''' its column plus one pixel. Example: 150 pixels of text in a 120-pixel column enables them,
    ''' while 100 pixels disables them.
    ''' </summary>
    Private Sub dgv_CellMouseEnter(ByVal v_dgvSender As Object, ByVal dgvcEventArgs As DataGridViewCellEventArgs) Handles dgv.CellMouseEnter
        Try
            If dgvcEventArgs.RowIndex > -1 Then
                Dim objCell As DataGridViewCell

                objCell = CType(v_dgvSender.Rows(dgvcEventArgs.RowIndex), DataGridViewRow).Cells(dgvcEventArgs.ColumnIndex)
                ' A Graphics object is created for measuring and disposed in Finally; any error in
                ' the handler is ignored.
                Dim objGraphics As Graphics = v_dgvSender.CreateGraphics
                Try
                    objGraphics.PageUnit = GraphicsUnit.Pixel
                    If dgvcEventArgs.ColumnIndex = dgv.Columns("StatusIcon").Index Then
                        v_dgvSender.ShowCellToolTips = True
                    Else
                        Dim strValue As String = CStr(objCell.FormattedValue)
                        If DataGridViewCell.MeasureTextWidth(objGraphics, strValue, v_dgvSender.Font, 20, TextFormatFlags.Default) > _
                    v_dgvSender.Columns(dgvcEventArgs.ColumnIndex).Width + 1 Then
                            v_dgvSender.ShowCellToolTips = True
                        Else
                            v_dgvSender.ShowCellToolTips = False
                        End If
                    End If
                Finally
                    If Not objGraphics Is Nothing Then
                        objGraphics.Dispose()
                    End If
                End Try

            End If
        Catch ex As Exception
            'Do nothing

        End Try

    End Sub

    ''' <summary>
    ''' Set by the host; False disables Delete in DoToolBarGreyouts even for drafts.
    ''' </summary>
    Public Property SupportedContract As Boolean
        Get
            Return m_blnSupportedContract
        End Get
        Set(ByVal value As Boolean)
            m_blnSupportedContract = value
        End Set
    End Property

    ''' <summary>
    ''' Accepts only clsNavWrapper data, as a copy, and only once a job is loaded. With no job
    ''' loaded, it returns before setting any effect.
    ''' </summary>
    Private Sub dgv_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgv.DragEnter, Panel1.DragEnter, Label1.DragEnter
        Dim it As IDataObject = e.Data
        If m_strJobID = String.Empty Then
            Exit Sub
        End If

        DisplayFormats(it)

        Dim t As New clsNavWrapper
        If it.GetDataPresent(t.GetType) Then
            pnlItems.AllowDrop = True
            e.Effect = DragDropEffects.Copy
        Else
            pnlItems.AllowDrop = False
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        DoToolBarGreyouts()
    End Sub

    Private Sub dgv_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.SelectionChanged

        ' Acts only when rows exist. It records the selected FormRef so a later rebind can
        ' reselect it, refreshes the tools and notifies the host.
        If dgv IsNot Nothing And dgv.Rows.Count > 0 Then
            m_strSelectRowID = Me.SelectedFormRef  'Used to reselect selected rows when cleared
            DoToolBarGreyouts()
            RaiseEvent SelectedFormChanged()
        End If
    End Sub

    Private Sub dgv_MouseDown(ByVal sender As Object, e As MouseEventArgs) Handles dgv.MouseDown

    End Sub

    ''' <summary>
    ''' A right-click on a cell first selects that row, so SelectedRows holds the row under the
    ''' cursor. Menu state is refreshed before the menu opens, so items and captions match
    ''' the clicked row. Right-clicks on headers or empty space show no menu.
    ''' </summary>
    Private Sub dgv_MouseUp(ByVal sender As Object, e As MouseEventArgs) Handles dgv.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Dim hti As DataGridView.HitTestInfo = dgv.HitTest(e.X, e.Y)

            If hti.Type = DataGridViewHitTestType.Cell Then

                ' Clearing first leaves exactly one selected row, the one under the cursor.
                dgv.ClearSelection()
                dgv.Rows(hti.RowIndex).Selected = True
                DoToolBarGreyouts()

                ContextMenu1.Show(sender, sender.PointToClient(System.Windows.Forms.Cursor.Position))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Icons are reassigned after the grid sorts itself.
    ''' </summary>
    Private Sub dgv_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Sorted
        LoadImages()
    End Sub

    ''' <summary>
    ''' Keeps the placeholder panel one pixel narrower than the grid.
    ''' </summary>
    Private Sub dgv_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Resize
        Panel1.Width = dgv.Width - 1
    End Sub

    ''' <summary>
    ''' After each binding, clears the tooltip text on every cell outside StatusIcon, then reselects
    ''' the row whose FormRef was remembered in m_strSelectRowID.
    ''' </summary>
    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete

        'Remove tool tips for all cells except those in the status icon column
        For Each row As DataGridViewRow In dgv.Rows
            For Each cell As DataGridViewCell In row.Cells
                If dgv.Columns(cell.ColumnIndex).Name <> "StatusIcon" Then
                    cell.ToolTipText = String.Empty
                End If
            Next
        Next

        'Select any rows previously selected
        'but will deselect if data source has changed
        If m_strSelectRowID <> "" Then
            ' The selection is cleared first, so if no row carries the remembered FormRef, nothing
            ' stays selected.
            dgv.ClearSelection()

            For Each row As DataGridViewRow In dgv.Rows
                If row.Cells("FormRef").Value.ToString = m_strSelectRowID Then
                    row.Selected = True
                End If
            Next
        End If
    End Sub

#Region "Sorting of grid"
    ''' <summary>
    ''' Setting these does not sort the grid; DoSort applies them, and Populate and InsertCAF call
    ''' DoSort.
    ''' </summary>
    Public Property SortColumn As Integer
        Get
            Return m_intSortColumn
        End Get
        Set(ByVal value As Integer)
            m_intSortColumn = value
        End Set
    End Property
    Public Property SortOrder As System.Windows.Forms.SortOrder
        Get
            Return m_intSortOrder
        End Get
        Set(ByVal value As System.Windows.Forms.SortOrder)
            m_intSortOrder = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Selects row 0 only when rows exist and none is selected, so an existing selection is kept.
    ''' </summary>
    Public Sub SelectFirstRow()
        If dgv.SelectedRows.Count = 0 AndAlso dgv.Rows.Count > 0 Then
            dgv.Rows(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' Reapplies the remembered sort. Column index 3 is sorted by the FormStatus text with the
    ''' glyph shown on the StatusIcon header, and None counts as ascending there. For any other
    ''' column, None leaves the order as it is. Icons are reassigned afterwards, and errors are
    ''' ignored.
    ''' </summary>
    Public Sub DoSort()
        Try
            If m_intSortColumn = 3 Then
                If m_intSortOrder = Windows.Forms.SortOrder.None Then
                    dgv.Sort(dgv.Columns("FormStatus"), System.ComponentModel.ListSortDirection.Ascending)
                    dgv.Columns("StatusIcon").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Ascending
                ElseIf m_intSortOrder = Windows.Forms.SortOrder.Ascending Then
                    dgv.Sort(dgv.Columns("FormStatus"), System.ComponentModel.ListSortDirection.Ascending)
                    dgv.Columns("StatusIcon").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Ascending
                ElseIf m_intSortOrder = Windows.Forms.SortOrder.Descending Then
                    dgv.Sort(dgv.Columns("FormStatus"), System.ComponentModel.ListSortDirection.Descending)
                    dgv.Columns("StatusIcon").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.Descending
                End If
            Else
                If m_intSortOrder = Windows.Forms.SortOrder.Ascending Then
                    dgv.Sort(dgv.Columns(m_intSortColumn), System.ComponentModel.ListSortDirection.Ascending)
                ElseIf m_intSortOrder = Windows.Forms.SortOrder.Descending Then
                    dgv.Sort(dgv.Columns(m_intSortColumn), System.ComponentModel.ListSortDirection.Descending)
                End If
                dgv.Columns("StatusIcon").HeaderCell.SortGlyphDirection = Windows.Forms.SortOrder.None
            End If

            LoadImages()

        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' A left press on a column header (row -1) snapshots the selected row's FormRef before the
    ''' header click sorts the grid, so DataBindingComplete can restore that selection.
    ''' </summary>
    Private Sub dgv_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDown
        If e.RowIndex = -1 And e.Button = Windows.Forms.MouseButtons.Left Then
            If dgv.SelectedRows.Count > 0 Then
                m_strSelectRowID = dgv.SelectedRows(0).Cells("FormRef").Value.ToString
            Else
                m_strSelectRowID = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cycles the remembered order. While the grid reports no sort, a click gives Ascending; after
    ''' that, each click flips between Ascending and Descending, even when a different column is
    ''' clicked. Example: Title gives ascending, Title again gives descending, then Number gives
    ''' ascending.
    ''' </summary>
    Private Sub dgv_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgv.ColumnHeaderMouseClick
        m_intSortColumn = e.ColumnIndex
        If dgv.SortOrder = Windows.Forms.SortOrder.None Then
            m_intSortOrder = Windows.Forms.SortOrder.Ascending
        ElseIf m_intSortOrder = Windows.Forms.SortOrder.Ascending Then
            m_intSortOrder = Windows.Forms.SortOrder.Descending
        ElseIf m_intSortOrder = Windows.Forms.SortOrder.Descending Then
            m_intSortOrder = Windows.Forms.SortOrder.Ascending
        End If

        DoSort()

    End Sub

    ''' <summary>
    ''' The Delete key removes only a draft row and needs a current row first. Enter opens the
    ''' selected form through the menu handler, which also marks it as the active form.
    ''' </summary>
    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Delete Then
            If Me.IsValidFormSelected AndAlso Me.IsSelectedFormDraft Then
                Me.mnuDelete_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            Me.mnuEdit_Click(sender, e)
        End If
    End Sub

End Class
