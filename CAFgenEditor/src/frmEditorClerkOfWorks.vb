' Edits a clerk-of-works directions form. The constructor wraps the contract and form in a
' clsCAFgenData, themes the header and fills it, then builds one ucClerkOfWorksDirection row per
' stored item inside pnlItems. Each row is held both as a child of pnlItems and in m_colDirection,
' and its events mark the form dirty, record the activated row and resize the panel. SaveForm
' reads the rows back out of pnlItems, using dock style to separate loaded rows from ones added by
' AddDirection. PrepareToIssue confirms, issues, saves and rethemes so the form turns read-only,
' while GetDirtyForm returns an updated copy without changing the live data.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CAFgenEditor.modPublicMethods
Imports CaltaDor
Imports SynoNia
Imports CAFProjectStore

Public Class frmEditorClerkOfWorks

    Public Event Dirty()

    ''' <summary>
    ''' Declared WithEvents so CompanyDetailsChanged reaches the handler at the end of the class;
    ''' setting it to Nothing on Disposed unhooks that handler.
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore

    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' One-based VB Collection of the direction rows. Its order is kept in step with
    ''' pnlItems.Controls, which DeleteDirection relies on when it removes by position.
    ''' </summary>
    Private m_colDirection As Collection
    ''' <summary>
    ''' Set only through each row's Activated event.
    ''' </summary>
    Private m_objCurrentActivatedDirection As ucClerkOfWorksDirection
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As ColourPalette

#Region "Form Level Methods"
    <CLSCompliant(False)> _
    Public Sub New(ByVal form As CaltaDor.ClerkOfWorksDirectionType,
                   ByVal formType As modPublicValues.FormType, ByVal contract As CaltaDor.ContractType, ByVal objCP As ColourPalette, ByVal ps As ProjectStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType
        m_objCP = objCP
        m_ProjectStore = ps

        ' The third argument is True here but False for the throwaway copy built in GetDirtyForm.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        ' Add any initialization after the InitializeComponent() call.
        LoadTheme(m_objCP)
        ' SetData runs after LoadTheme, so pnlItems is still empty when LoadTheme checks the
        ' issued state. Rows built by SetData get their own theme in AddToMemberCollection
        ' instead.
        SetData()
    End Sub

    ''' <summary>
    ''' Fills the shared payment header with parties, addresses, dates and references from
    ''' m_clsData, relabels it for a direction, then builds the rows.
    ''' </summary>
    Private Sub SetData()

        With UcPaymentHeader1
            .lblIssuerLabel.Text = ":Architect/CA"
            .IssuerName = m_clsData.Value(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            .lblCertificateNumberLabel.Text = ":.Direction No"
            .lblSerialNo.Visible = False
            .lblIssueDateLabel.Text = ":Issue date"

        End With

        FillItems()
    End Sub
#End Region

#Region "Form Level Properties"
    Public ReadOnly Property Title() As String
        Get
            ' Gives a title such as "3. Description" from the draft number and form description.
            Return m_clsData.DraftNo.ToString + ". " + m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property
#End Region

#Region "Form Level Private Methods"
    ''' <summary>
    ''' Sums the heights of every tracked row into the panel height. For example, three rows 40
    ''' pixels high give a pnlItems height of 120. With no rows ever tracked, the height is left as
    ''' it is. This also handles each row's ResizeItemsPanel event.
    ''' </summary>
    Private Sub CalculateNewPanelHeight()
        Dim intItemsHeight As Integer
        Dim intPanelItemsHeight As Integer
        Dim clsDirection As New ucClerkOfWorksDirection

        If m_colDirection Is Nothing _
        Then
        Else
            Dim iEndLoop As Integer = m_colDirection.Count
            intPanelItemsHeight = 0
            For intItemsHeight = 1 To iEndLoop
                clsDirection = m_colDirection.Item(intItemsHeight)
                With clsDirection
                    intPanelItemsHeight = intPanelItemsHeight + clsDirection.Height
                End With
            Next intItemsHeight
            pnlItems.Height = intPanelItemsHeight
        End If
    End Sub

    ''' <summary>
    ''' Builds the rows from the stored items, walking them from the last index down to 0 and
    ''' docking each at Top.
    ''' </summary>
    Private Sub FillItems()
        Dim intCount As Integer
        Dim clsDirection As ucClerkOfWorksDirection
        Dim arrItems() As sttItemType = m_clsData.GetClerkOfWorksDetails
        Dim strDirectionNumber, strDirectionText As String

        If arrItems Is Nothing _
        Then
        Else
            ' With items A and B, B is added first at control index 0 and A second at index 1.
            ' SaveForm reads pnlItems from the highest index down, so A comes back before B and
            ' the stored order survives a save.
            For intCount = arrItems.GetUpperBound(0) To 0 Step -1
                strDirectionNumber = arrItems(intCount).Number
                strDirectionText = arrItems(intCount).Description
                ' Rows are created locked when the form is already issued.
                clsDirection = New ucClerkOfWorksDirection(strDirectionNumber, strDirectionText, m_clsData.IsFormIssued, m_objCP)
                clsDirection.Dock = DockStyle.Top
                pnlItems.Controls.Add(clsDirection)
                AddToMemberCollection(clsDirection)
            Next intCount

            CalculateNewPanelHeight()
        End If
    End Sub

    Private Sub pnlSubAddDelete_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSubAddDelete.Paint
        ' DrawRectangle covers width plus one pixel, so subtracting 1 keeps the one-pixel border
        ' inside the panel.
        Using penBorder As New Pen(m_objCP.CAF_Gray4, 1)
            With e.Graphics
                .DrawRectangle(penBorder, 0, 0, pnlSubAddDelete.Width - 1, pnlSubAddDelete.Height - 1)
            End With
        End Using
    End Sub

    Private Sub frmEditorClerkOfWorks_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        m_objCP = Nothing
    End Sub

    ' Hosted on a tab the form gets no Closing, so the project store events are released when it
    ' is destroyed.
    Private Sub frmEditorClerkOfWorks_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Gathers every row's number and text into one array and saves it. Loaded rows come first in
    ''' their stored order, followed by added rows in the order they were added. The function
    ''' returns True whenever it completes.
    ''' </summary>
    Public Function SaveForm() As Boolean
        Dim intDirectionCount As Integer
        Dim intActiveCount As Integer = 0
        Dim intDeActiveCount As Integer = 0
        Dim intAllCount As Integer = 0
        Dim clsDirection As ucClerkOfWorksDirection
        Dim arrActiveItems() As sttItemType = Nothing
        Dim arrDeActiveItems() As sttItemType = Nothing
        Dim arrAllItems() As sttItemType = Nothing

        'Loads the direction number and text retated to that direction into
        'two arrays seperating them into ones that are deleted and new/active
        'ones.
        For intDirectionCount = pnlItems.Controls.Count - 1 To 0 Step -1
            ' Top-docked rows are those built by FillItems. Bottom-docked rows come from
            ' AddDirection, so dock style is the only thing that tells the two kinds apart here.
            If TypeOf (pnlItems.Controls(intDirectionCount)) Is ucClerkOfWorksDirection And pnlItems.Controls(intDirectionCount).Dock = DockStyle.Top _
            Then
                ' ReDim Preserve grows the array by one element per match, keeping the entries
                ' already copied.
                ReDim Preserve arrActiveItems(intActiveCount)
                clsDirection = pnlItems.Controls(intDirectionCount)
                With arrActiveItems(intActiveCount)
                    .Number = clsDirection.Number
                    .Description = clsDirection.Direction
                End With
                intActiveCount = intActiveCount + 1
            ElseIf TypeOf (pnlItems.Controls(intDirectionCount)) Is ucClerkOfWorksDirection And pnlItems.Controls(intDirectionCount).Dock = DockStyle.Bottom _
            Then
                ReDim Preserve arrDeActiveItems(intDeActiveCount)
                clsDirection = pnlItems.Controls(intDirectionCount)
                With arrDeActiveItems(intDeActiveCount)
                    .Number = clsDirection.Number
                    .Description = clsDirection.Direction
                End With
                intDeActiveCount = intDeActiveCount + 1
            End If
        Next intDirectionCount

        'Checking all active items
        If arrActiveItems Is Nothing _
        Then
        Else
            For intDirectionCount = 0 To arrActiveItems.Length - 1 Step 1
                ReDim Preserve arrAllItems(intAllCount)
                With arrAllItems(intAllCount)
                    .Number = arrActiveItems(intDirectionCount).Number
                    .Description = arrActiveItems(intDirectionCount).Description
                End With
                intAllCount = intAllCount + 1
            Next intDirectionCount
        End If

        'Checking all deleted items
        If arrDeActiveItems Is Nothing _
        Then
        Else
            ' The added rows were gathered newest first, so this loop reverses them. With loaded
            ' A, B and added C then D, the controls are B, A, C, D. The first loop gives active A,
            ' B and inactive D, C, and the combined array becomes A, B, C, D.
            For intDirectionCount = arrDeActiveItems.Length - 1 To 0 Step -1
                ReDim Preserve arrAllItems(intAllCount)
                With arrAllItems(intAllCount)
                    .Number = arrDeActiveItems(intDirectionCount).Number
                    .Description = arrDeActiveItems(intDirectionCount).Description
                End With
                intAllCount = intAllCount + 1
            Next intDirectionCount
        End If

        'This call saves whole form where array holds number and description of the 
        'whole module.
        'if value of form number and value (description) is nothing is means that
        'that whole row was deleted.
        m_clsData.SaveClerkOfWorksForm(arrAllItems)
        Return True
    End Function

    ''' <summary>
    ''' Runs each row's spell check in collection order and returns False at the first row that
    ''' reports False. Only after the last row passes does it return True.
    ''' </summary>
    Public Function DoSpellCheck() As Boolean

        If m_colDirection Is Nothing _
        Then
        Else
            Dim i As Integer
            Dim iEndLoop As Integer
            iEndLoop = m_colDirection.Count
            For i = 1 To iEndLoop
                If m_colDirection.Item(i).doSpellCheck = False _
                Then
                    Return False
                End If
                If i = m_colDirection.Count _
                Then
                    Return True
                End If
            Next i
        End If
    End Function

#End Region

#Region "Code regarding the directions box"

    ''' <summary>
    ''' New rows dock at Bottom, which is what SaveForm uses to list them after the loaded rows. The
    ''' panel is resized before SetInput is called on the new row.
    ''' </summary>
    Private Sub AddDirection()

        Dim clsDirection As New ucClerkOfWorksDirection

        clsDirection.Dock = DockStyle.Bottom
        pnlItems.Controls.Add(clsDirection)
        AddToMemberCollection(clsDirection)

        CalculateNewPanelHeight()
        With clsDirection
            .SetInput()
        End With

    End Sub

    ''' <summary>
    ''' Removes and disposes every row whose box is ticked, taking the matching entry out of
    ''' m_colDirection at the same position plus one, since the Collection starts at 1.
    ''' </summary>
    Private Sub DeleteDirection()
        Dim intDirectionCount As Integer
        Dim iEndLoop As Integer = pnlItems.Controls.Count

        ' A VB For loop fixes its end value on entry, so the shrinking count is tracked in
        ' iEndLoop and the loop is left by the explicit check below.
        For intDirectionCount = 0 To iEndLoop - 1 Step 1
            If TypeOf (pnlItems.Controls(intDirectionCount)) Is ucClerkOfWorksDirection _
                    AndAlso CType(pnlItems.Controls(intDirectionCount), ucClerkOfWorksDirection).isBoxTicked _
            Then
                Dim ctlRemoved As Control = pnlItems.Controls(intDirectionCount)
                pnlItems.Controls.Remove(ctlRemoved)
                ctlRemoved.Dispose()
                m_colDirection.Remove(intDirectionCount + 1)
                ' Stepping back one makes the loop look again at the index the next control has
                ' just moved into.
                intDirectionCount -= 1

                iEndLoop = pnlItems.Controls.Count

            End If
            ' Stops after the last remaining control. For example, with three rows where only the
            ' last is ticked, the index falls from 2 to 1 and the count to 2, so the loop exits.
            If intDirectionCount = iEndLoop - 1 _
            Then
                Exit For
            End If
        Next intDirectionCount

        CalculateNewPanelHeight()
    End Sub

    ''' <summary>
    ''' Creates the Collection on first use, then appends the row. It wires the row's Dirty,
    ''' Activated and ResizeItemsPanel events here and themes the row to match the issued state.
    ''' </summary>
    Private Sub AddToMemberCollection(ByVal objDirection As ucClerkOfWorksDirection)

        Try
            If m_colDirection Is Nothing _
            Then
                m_colDirection = New Collection
            End If

            Call m_colDirection.Add(objDirection)
            AddHandler objDirection.Dirty, AddressOf MakeDirty
            AddHandler objDirection.Activated, AddressOf SetItemActivated
            AddHandler objDirection.ResizeItemsPanel, AddressOf CalculateNewPanelHeight
            objDirection.LoadTheme(m_clsData.IsFormIssued, m_objCP)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SetItemActivated(ByVal activatedDirection As ucClerkOfWorksDirection)

        m_objCurrentActivatedDirection = activatedDirection

    End Sub

#End Region

#Region " Support Routines "
    ''' <summary>
    ''' A missing palette is replaced with a new ColourPalette. The header fields a direction does
    ''' not use are hidden, and once the form is issued the add/delete panel is hidden and every row
    ''' is locked.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        If objCP Is Nothing _
        Then
            objCP = New ColourPalette
        End If
        m_objCP = objCP

        With UcPaymentHeader1
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .dpValuationDate.Visible = False
        End With

        If m_clsData.IsFormIssued Then
            pnlAddDelete.Visible = False
            DisableAllDirections()

        Else
            pnlAddDelete.Visible = True
        End If

        UcPaymentHeader1.LoadTheme(m_clsData.IsFormIssued, m_objCP)
        Me.BackColor() = Color.FromArgb(128, 128, 128)

    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' The order matters here: the form is issued first, then saved, then rethemed. By the time
    ''' LoadTheme runs, IsFormIssued reports the new state, so the editing controls get hidden.
    ''' </summary>
    Private Sub IssueForm()
        Dim intInstructionNo As Integer
        Dim strReason As String

        ' The reason typed in the input box is passed through to IssueForm unchanged.
        strReason = ShowIssueReasonInputBox(m_objCP)
        intInstructionNo = m_clsData.InstructionNo
        Call m_clsData.IssueForm(m_enuFormType, intInstructionNo, Nothing, strReason, "")
        Call SaveForm()
        Me.LoadTheme(m_objCP)
        UcPaymentHeader1.LoadTheme(True, m_objCP)
    End Sub

    ''' <summary>
    ''' Relies on each row's LoadTheme with True putting it in the locked state.
    ''' </summary>
    Private Sub DisableAllDirections()
        Dim intControlCount As Integer
        Dim intEndLoop As Integer = pnlItems.Controls.Count - 1

        For intControlCount = 0 To intEndLoop Step 1
            If TypeOf (pnlItems.Controls(intControlCount)) Is ucClerkOfWorksDirection Then
                CType(pnlItems.Controls(intControlCount), ucClerkOfWorksDirection).LoadTheme(True, m_objCP)
            End If

        Next intControlCount
    End Sub

#End Region

#Region " Event Handlers "
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        AddDirection()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        DeleteDirection()
        ' Marks the form dirty even when no row was ticked.
        MakeDirty()
    End Sub
#End Region

    ''' <summary>
    ''' Adds the first-issue warning when the contract has no issued forms yet. It returns True only
    ''' after the user answers Yes and the form is issued; otherwise it falls through with the
    ''' Boolean default of False.
    ''' </summary>
    Public Function PrepareToIssue() As Boolean

        Dim strWarning As String = ""
        If Not m_clsData.IsIssuedFormsExistInContract() Then
            strWarning = WARNING_FIRST_ISSUED_FORM
        End If
        If System.Windows.Forms.MessageBox.Show(WARNING_ISSUE & strWarning & vbNewLine & "Do you want to continue?", modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            IssueForm()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds a detached copy of the contract and form by reloading their OuterXml into new
    ''' XmlDocuments. SaveForm is then pointed at the copy by swapping m_clsData for a clsCAFgenData
    ''' built on it with no project store. The original m_clsData is put back afterwards, so the
    ''' edits reach only the returned copy.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As ClerkOfWorksDirectionType
        Dim xDOM As New Xml.XmlDocument
        Dim xDOMForm As New Xml.XmlDocument
        Dim clsDataForSaving As clsCAFgenData

        Dim clsData As clsCAFgenData = m_clsData

        Dim strXml As String = CType(m_clsData.Contract.getDOMNode(), Xml.XmlElement).OuterXml

        xDOM.LoadXml(strXml)

        Dim mdomContract As New ContractType(xDOM)

        Dim strXMLForm As String = CType(m_clsData.Form.GetDOMNode, Xml.XmlElement).OuterXml
        xDOMForm.LoadXml(strXMLForm)

        Dim ClerkOfWorksForm = New ClerkOfWorksDirectionType(xDOMForm)

        clsDataForSaving = New clsCAFgenData(mdomContract, Nothing, False)
        clsDataForSaving.Form = ClerkOfWorksForm

        m_clsData = clsDataForSaving

        ' An issued copy is returned as cloned, since its rows are not written back.
        If Not m_clsData.IsFormIssued Then
            SaveForm()
        End If
        m_clsData = clsData

        Return ClerkOfWorksForm
    End Function

    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.Value(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        End With
    End Sub

    ''' <summary>
    ''' Refreshes the header's party names and addresses only while the form is still editable, so
    ''' an issued form keeps the details it was issued with.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If Not IsReadOnly() Then
            UpdateCompaniesOnInterface()
        End If
    End Sub

End Class
