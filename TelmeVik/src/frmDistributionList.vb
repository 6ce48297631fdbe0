''' <summary>
''' Lets the user pick a role form and set, per contract type tab, how many copies of each of its
''' forms are distributed. On load, Populate binds the role forms from the project store and selects
''' the first one. Each selection loads that RoleFormType, caches it on the item's Tag, and spreads
''' its forms across ten list views by form code. Label clicks bring the matching panel forward, and
''' editing an item's label writes a checked copy count back to the form object and sets Dirty.
''' EditedRoleForms and Dirty expose the loaded role forms and whether any count changed.
''' </summary>
Public Class frmDistributionList
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    ''' <summary>
    ''' InitializeComponent must run before InitializeCustom, because InitializeCustom assigns
    ''' sorters to the list views that the designer code creates.
    ''' </summary>
    Public Sub New(ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeCustom(ps)
    End Sub

#End Region

    Private m_ProjectStore As CAFProjectStore.ProjectStore
    ''' <summary>
    ''' Holds each RoleFormType that has been fetched from the project store.
    ''' lvRoles_SelectedIndexChanged adds one the first time its list item is selected, and the Tag
    ''' cache stops the same item from adding it again.
    ''' </summary>
    Private m_RoleForms As New Collection
    ''' <summary>
    ''' One sorter is shared by all ten form list views. Sortlist resets its column and order before
    ''' every sort, so the sharing holds no state between lists.
    ''' </summary>
    Private m_lvColumnSorter As CAFgenConsts.clsLVColumnSorter
    ''' <summary>
    ''' Set to True only by FormList_AfterLabelEdit when a valid count is stored on a form. The
    ''' public setter lets outside code clear it.
    ''' </summary>
    Private m_bDirty As Boolean = False
    ''' <summary>
    ''' Returns the field itself rather than a copy, so forms fetched after a caller reads this
    ''' property still show up in it.
    ''' </summary>
    Public ReadOnly Property EditedRoleForms() As Collection
        Get
            EditedRoleForms = m_RoleForms
        End Get
    End Property

#Region "Properties"

    Public Property Dirty() As Boolean
        Get
            Return m_bDirty
        End Get
        Set(ByVal Value As Boolean)
            m_bDirty = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Keeps the project store for the lookups done by Populate and lvRoles_SelectedIndexChanged,
    ''' and attaches the shared sorter to every form list.
    ''' </summary>
    Private Sub InitializeCustom(ByVal ps As CAFProjectStore.ProjectStore)
        m_ProjectStore = ps
        m_lvColumnSorter = New CAFgenConsts.clsLVColumnSorter()
        Me.lvFormsIC05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsICD05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsMW05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsMWSCOT05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsMWD05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsMWDSCOT05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsOther.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsSBC05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsSBCSCOT05.ListViewItemSorter = m_lvColumnSorter
        Me.lvFormsDB2005.ListViewItemSorter = m_lvColumnSorter
    End Sub

    ''' <summary>
    ''' Makes every tab panel white on a gray form. The tab labels are coloured separately by
    ''' SetupColourOnPanel, which runs after this on load.
    ''' </summary>
    Private Sub loadTheme()
        Me.BackColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray1
        pnlIC05.BackColor = Color.White
        pnlICD05.BackColor = Color.White
        pnlMW05.BackColor = Color.White
        pnlMWD05.BackColor = Color.White
        pnlOther.BackColor = Color.White
        pnlSBC05.BackColor = Color.White
        pnlSBCSCOT05.BackColor = Color.White
        pnlMWSCOT05.BackColor = Color.White
        pnlMWDSCOT05.BackColor = Color.White
        pnlDB2005.BackColor = Color.White

        cmdOK.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        cmdCancel.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
    End Sub

    ''' <summary>
    ''' Only the ten values that have a case below are valid here. MW98, IFC98 and JCT98 leave pnl
    ''' and lbl as Nothing, so BringToFront would then fail.
    ''' </summary>
    Private Sub SetupColourOnPanel(ByVal contractType As ContractTypeTab)
        'set the tabs to unselected and the render the selected
        Dim pnl As Panel = Nothing
        Dim lbl As Label = Nothing

        Select Case contractType
            Case ContractTypeTab.DB05
                pnl = Me.pnlDB2005
                lbl = Me.lblDB2005
            Case ContractTypeTab.IC05
                pnl = Me.pnlIC05
                lbl = Me.lblIC05
            Case ContractTypeTab.ICD05
                pnl = Me.pnlICD05
                lbl = Me.lblICD05
            Case ContractTypeTab.MW05
                pnl = Me.pnlMW05
                lbl = Me.lblMW05
            Case ContractTypeTab.MWSCOT05
                pnl = Me.pnlMWSCOT05
                lbl = Me.lblMWSCOT05
            Case ContractTypeTab.MWD05
                pnl = Me.pnlMWD05
                lbl = Me.lblMWD05
            Case ContractTypeTab.MWDSCOT05
                pnl = Me.pnlMWDSCOT05
                lbl = Me.lblMWDSCOT05
            Case ContractTypeTab.Other
                pnl = Me.pnlOther
                lbl = Me.lblOther
            Case ContractTypeTab.SBC05
                pnl = Me.pnlSBC05
                lbl = Me.lblSBC05
            Case ContractTypeTab.SBCSCOT05
                pnl = Me.pnlSBCSCOT05
                lbl = Me.lblSBCSCOT05
        End Select

        ' Every label is reset to the button colour first, so exactly one label, the selected one,
        ' ends up white to match its white panel.
        Me.lblIC05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblICD05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblMW05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblMWD05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblOther.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblSBC05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblSBCSCOT05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblMWSCOT05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblMWDSCOT05.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        Me.lblDB2005.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour

        ' Raises the chosen panel above its sibling controls in z-order, which makes it the
        ' visible tab.
        pnl.BringToFront()

        lbl.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Binds the role forms from the project store and adds a single "ID" column. The ID text is
    ''' later used as the lookup key in lvRoles_SelectedIndexChanged.
    ''' </summary>
    Private Sub Populate()
        'lvRoles = Data List View
        lvRoles.DataSource = Me.m_ProjectStore.GetRoleForms(False)
        lvRoles.Columns.Add("ID")
        ' The column fills the control less 15 pixels.
        lvRoles.Columns(0).Width = lvRoles.Width - 15
        ' Selecting the first item fires lvRoles_SelectedIndexChanged, which fills the form lists
        ' for that role. An empty store leaves them empty.
        If lvRoles.Items.Count <> 0 Then lvRoles.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Rebuilds all ten lists from one role form. Each form becomes an item whose text is its copy
    ''' count (the part the user edits), whose subitem is its title, and whose Tag is the form
    ''' object that FormList_AfterLabelEdit updates.
    ''' </summary>
    Private Sub PopulateFormLists(ByVal rFrm As CaltaDor.RoleFormType)
        Me.lvFormsIC05.Items.Clear()
        Me.lvFormsICD05.Items.Clear()
        Me.lvFormsMW05.Items.Clear()
        Me.lvFormsMWSCOT05.Items.Clear()
        Me.lvFormsMWD05.Items.Clear()
        Me.lvFormsMWDSCOT05.Items.Clear()
        Me.lvFormsOther.Items.Clear()
        Me.lvFormsSBC05.Items.Clear()
        Me.lvFormsSBCSCOT05.Items.Clear()
        Me.lvFormsDB2005.Items.Clear()

        Dim i As Integer
        Dim sFormCode As String
        Dim sFormTitle As String
        Dim lvItem As ListViewItem
        ' The tests run in a fixed order and the first match wins. A form is checked as IC, ICD,
        ' MW, MWD, Other, SBC, SBCSCOT, MWSCOT, MWDSCOT and then DB, and each family accepts both
        ' its 05 and its 16 codes.
        For i = 0 To rFrm.GetFormCount() - 1
            sFormCode = rFrm.GetFormAt(i).GetFormCode().ToString
            sFormTitle = rFrm.GetFormAt(i).GetFormTitle().ToString
            lvItem = New ListViewItem(rFrm.GetFormAt(i).GetHowMany().ToString)
            lvItem.SubItems.Add(sFormTitle)
            lvItem.Tag = rFrm.GetFormAt(i)
            'if there is no other form in the list box with the same title and it is an IC form then add it there
            If IsNothing(Me.lvFormsIC05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormIC05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormIC16(sFormCode)) Then
                Me.lvFormsIC05.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsICD05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormICD05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormICD16(sFormCode)) Then
                Me.lvFormsICD05.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsMW05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormMW05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormMW16(sFormCode)) Then
                Me.lvFormsMW05.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsMWD05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormMWD05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormMWD16(sFormCode)) Then
                Me.lvFormsMWD05.Items.Add(lvItem)
            ElseIf (CAFgenConsts.modPublicValues.IsFormOther(sFormCode)) Then
                Me.lvFormsOther.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsSBC05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormSBC05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormSBC16(sFormCode)) Then
                Me.lvFormsSBC05.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsSBCSCOT05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormSBCSCOT05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormSBCSCOT16(sFormCode)) Then
                Me.lvFormsSBCSCOT05.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsMWSCOT05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormMWSCOT05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormMWSCOT16(sFormCode)) Then
                Me.lvFormsMWSCOT05.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsMWDSCOT05.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormMWDSCOT05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormMWDSCOT16(sFormCode)) Then
                Me.lvFormsMWDSCOT05.Items.Add(lvItem)
            ElseIf IsNothing(Me.lvFormsDB2005.FindItemWithText(sFormTitle)) AndAlso (CAFgenConsts.modPublicValues.IsFormDB05(sFormCode) Or CAFgenConsts.modPublicValues.IsFormDB16(sFormCode)) Then
                Me.lvFormsDB2005.Items.Add(lvItem)
            End If
        Next

        ' Every list is sorted once after filling, by title.
        Me.Sortlist(Me.lvFormsIC05)
        Me.Sortlist(Me.lvFormsICD05)
        Me.Sortlist(Me.lvFormsMW05)
        Me.Sortlist(Me.lvFormsSBC05)
        Me.Sortlist(Me.lvFormsOther)
        Me.Sortlist(Me.lvFormsMWD05)
        Me.Sortlist(Me.lvFormsMWDSCOT05)
        Me.Sortlist(Me.lvFormsMWSCOT05)
        Me.Sortlist(Me.lvFormsSBCSCOT05)
        Me.Sortlist(Me.lvFormsDB2005)

    End Sub

    ''' <summary>
    ''' Column 1 is the title subitem. Sorting is always ascending.
    ''' </summary>
    Private Sub Sortlist(ByVal lvListView As ListView)
        m_lvColumnSorter.SortColumn = 1
        m_lvColumnSorter.Order = SortOrder.Ascending
        lvListView.Sort()
    End Sub

    ''' <summary>
    ''' Populate runs first, so the role list and the form lists exist before theming. The MW05 tab
    ''' is shown by default.
    ''' </summary>
    Private Sub frmDistributionList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Populate()
        Me.loadTheme()
        SetupColourOnPanel(ContractTypeTab.MW05)
        Me.Text = "Distribution List"
    End Sub

    ''' <summary>
    ''' Each label click handler only switches the visible tab. It does not reload the lists.
    ''' </summary>
    Private Sub lblMW05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMW05.Click
        SetupColourOnPanel(ContractTypeTab.MW05)
    End Sub
    Private Sub lblMWSCOT05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMWSCOT05.Click
        SetupColourOnPanel(ContractTypeTab.MWSCOT05)
    End Sub
    Private Sub lblMWD05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMWD05.Click
        SetupColourOnPanel(ContractTypeTab.MWD05)
    End Sub
    Private Sub lblMWDSCOT05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMWDSCOT05.Click
        SetupColourOnPanel(ContractTypeTab.MWDSCOT05)
    End Sub
    Private Sub lblIC05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblIC05.Click
        SetupColourOnPanel(ContractTypeTab.IC05)
    End Sub
    Private Sub lblICD05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblICD05.Click
        SetupColourOnPanel(ContractTypeTab.ICD05)
    End Sub
    Private Sub lblSBC05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSBC05.Click
        SetupColourOnPanel(ContractTypeTab.SBC05)
    End Sub
    Private Sub lblSBCSCOT05_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSBCSCOT05.Click
        SetupColourOnPanel(ContractTypeTab.SBCSCOT05)
    End Sub
    Private Sub lblOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOther.Click
        SetupColourOnPanel(ContractTypeTab.Other)
    End Sub
    Private Sub lblDB2005_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDB2005.Click
        SetupColourOnPanel(ContractTypeTab.DB05)
    End Sub
    ''' <summary>
    ''' Each Paint handler passes its panel and the matching label to CreateTabEffect so they are
    ''' drawn as one tab.
    ''' </summary>
    Private Sub pnlIC05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlIC05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlIC05, lblIC05)
    End Sub
    Private Sub pnlICD05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlICD05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlICD05, lblICD05)
    End Sub
    Private Sub pnlMW05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMW05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlMW05, lblMW05)
    End Sub
    Private Sub pnlMWSCOT05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMWSCOT05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlMWSCOT05, lblMWSCOT05)
    End Sub
    Private Sub pnlMWD05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMWD05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlMWD05, lblMWD05)
    End Sub
    Private Sub pnlMWDSCOT05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMWDSCOT05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlMWDSCOT05, lblMWDSCOT05)
    End Sub
    Private Sub pnlOther_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlOther.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlOther, lblOther)
    End Sub
    Private Sub pnlSBC05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSBC05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlSBC05, lblSBC05)
    End Sub
    Private Sub pnlSBCSCOT05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSBCSCOT05.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlSBCSCOT05, lblSBCSCOT05)
    End Sub
    Private Sub pnlDB2005_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDB2005.Paint
        CAFgenConsts.modPublicValues.CreateTabEffect(pnlDB2005, lblDB2005)
    End Sub

    ''' <summary>
    ''' Role forms are fetched lazily. The first selection of an item looks the role up by its ID
    ''' text, stores it on the Tag and records it in m_RoleForms. Later selections reuse the Tag, so
    ''' earlier count edits are kept across switches.
    ''' </summary>
    Private Sub lvRoles_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvRoles.SelectedIndexChanged
        Dim lvItem As ListViewItem

        If lvRoles.SelectedItems.Count > 0 Then
            lvItem = lvRoles.SelectedItems.Item(0)
            Dim RFType As CaltaDor.RoleFormType
            ' The Tag is empty for items that came from the data binding in Populate.
            If lvItem.Tag Is Nothing Then
                RFType = Me.m_ProjectStore.GetRoleForm(lvItem.SubItems(0).Text)
                lvItem.Tag = RFType
                Me.m_RoleForms.Add(RFType)
            Else
                RFType = CType(lvItem.Tag, CaltaDor.RoleFormType)
            End If

            Me.PopulateFormLists(RFType)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all ten form lists. It checks the edited copy count and, if the count is
    ''' accepted, writes it to the form object held in the edited item's Tag.
    ''' </summary>
    Private Sub FormList_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvFormsMW05.AfterLabelEdit, lvFormsMWD05.AfterLabelEdit, lvFormsIC05.AfterLabelEdit, lvFormsICD05.AfterLabelEdit, lvFormsSBC05.AfterLabelEdit, lvFormsOther.AfterLabelEdit, lvFormsSBCSCOT05.AfterLabelEdit, lvFormsMWDSCOT05.AfterLabelEdit, lvFormsMWSCOT05.AfterLabelEdit, lvFormsDB2005.AfterLabelEdit
        'To check the validation of value for how many copies.
        If e.Label IsNot Nothing Then
            Dim counter As Integer

            ' Text that CInt cannot convert, such as "abc", cancels the edit silently, with no
            ' message.
            Try
                counter = CInt(e.Label)
            Catch ex As Exception
                e.CancelEdit = True
                Exit Sub
            End Try

            ' The accepted range is 0 to 100. Exponent forms are refused even though they convert:
            ' "1E2" gives a counter of 100, but it contains "E". A value of "150" passes CInt but
            ' fails the range test and falls through to the message.
            If IsNumeric(e.Label) AndAlso counter >= 0 AndAlso counter <= 100 AndAlso Not e.Label.ToUpper().Contains("E") Then 'an incomplete save might mess this up.
                ' The Tag is accessed late-bound and is the form object set in PopulateFormLists.
                ' Any existing count is removed before the new one is added. For example, typing
                ' "7" replaces the old count with 7 and marks the form dirty.
                If sender.Items(e.Item).Tag.HasHowMany = True Then
                    sender.Items(e.Item).Tag.RemoveHowMany()
                End If
                sender.Items(e.Item).Tag.AddHowMany(New Altova.Types.SchemaLong(e.Label))
                Me.m_bDirty = True
                ' Leaving without cancelling keeps the new text shown as the item's label.
                Exit Sub
            End If

            MessageBox.Show("Enter a number between 1 and 99", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            e.CancelEdit = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the help page for the distribution list screen.
    ''' </summary>
    Private Sub lnkDistributionHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDistributionHelp.LinkClicked
        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_globaldistributionlists.htm")
    End Sub

    ''' <summary>
    ''' Identifies a contract type tab. Only the values with a panel are passed by the Load and
    ''' label click handlers.
    ''' </summary>
    Friend Enum ContractTypeTab
        MW98
        MW05
        MWSCOT05
        MWD05
        MWDSCOT05
        IFC98
        IC05
        ICD05
        JCT98
        SBC05
        SBCSCOT05
        DB05
        Other
    End Enum

End Class
