' Shows the address book from a project store in a grid and tracks one selected company and
' whether a contract is active. Toolbar buttons and context menu items are enabled or relabelled
' from that shared state. Setting ProjectStore binds the grid, and each change of current row
' builds a company wrapper and refreshes the toolbar. Toolbar and menu clicks raise events for the
' host to act on.
Option Compare Text

Imports Xceed.Grid
Imports Xceed.Grid.Editors

Public Class ucAddressBook

    Inherits SynoNia.ExpandingPanel

    Private m_objCaltaDor As CaltaDor.CaltaDorType
    Private m_strContractTitle As String
    Private m_strContractForm As String
    ''' <summary>
    ''' Set by SetActiveJobTitle and cleared by SelectNoContract; together with m_objSelectedCompany
    ''' it picks the toolbar case and whether the Add menu item is enabled.
    ''' </summary>
    Private m_bActiveContract As Boolean = False
    ''' <summary>
    ''' Filled from the grid's current row or a list item's Tag and cleared by Clear; while it is
    ''' Nothing, Open, Delete and Insert stay disabled and FireDeleteRequest raises nothing.
    ''' </summary>
    Private m_objSelectedCompany As clsNavWrapper
    Private m_strSelectedCompanyID As String
    Private m_strSelectedCompanyName As String
    Private m_tbToolbar As SynoNia.TB_AddressBookTools
    Private m_ProjectStore As CAFProjectStore.ProjectStore
    Private WithEvents m_tmrLastItemPaint As New Timer
    Private m_dteLastItemPaint As Date
    ''' <summary>
    ''' Each event passes the clsNavWrapper of the company concerned, so handlers get its ID, name
    ''' and role without reading the grid.
    ''' </summary>
    Public Event ItemSelected(ByVal objNavWrapper As clsNavWrapper)
    Public Event ItemActivated(ByVal objNavWrapper As clsNavWrapper)
    Public Event ItemForInsert(ByVal objNavWrapper As clsNavWrapper)
    Public Event ItemCopied(ByVal objNavWrapper As clsNavWrapper)
    Public Event ItemDelete(ByVal objNavWrapper As clsNavWrapper)
    Public Event CreateNewCompany()

    Public Sub New()

        InitializeComponent()
        InitializeCustom()

    End Sub

    ''' <summary>
    ''' The grid shows no rows until this is set, since binding happens only here.
    ''' </summary>
    WriteOnly Property ProjectStore() As CAFProjectStore.ProjectStore
        Set(ByVal ProjectStore As CAFProjectStore.ProjectStore)

            m_ProjectStore = ProjectStore

            AddressBookGrid.DataSource = m_ProjectStore.GetAddressBook

        End Set
    End Property

    ReadOnly Property SelectedCompanyID As String
        Get
            SelectedCompanyID = m_strSelectedCompanyID

        End Get
    End Property

    ReadOnly Property SelectedCompanyName As String
        Get
            SelectedCompanyName = m_strSelectedCompanyName

        End Get
    End Property

    Private Sub InitializeCustom()

        m_tbToolbar = TB_AddressBookTools1

    End Sub

    ''' <summary>
    ''' Three cases are handled. With a company selected and a contract active, the first flag is
    ''' True and the tooltips name the contract. With a company selected but no contract,
    ''' SetEnabled(False, True, True, True) runs and the contract tooltip is blank. With no company
    ''' selected, only the third flag stays True.
    ''' </summary>
    Public Sub DoToolBarGreyouts()
        Dim bEnableInsertItem As Boolean
        Dim bEnableOpenItem As Boolean


        If (Not m_objSelectedCompany Is Nothing) And m_bActiveContract = True Then
            TB_AddressBookTools1.UpdateToolTips(m_strContractTitle, m_objSelectedCompany.CompanyName, m_objSelectedCompany.CompanyRole)
            bEnableInsertItem = True
            bEnableOpenItem = True
            TB_AddressBookTools1.SetEnabled(True, bEnableInsertItem, True, bEnableOpenItem)

        ElseIf Not m_objSelectedCompany Is Nothing Then
            TB_AddressBookTools1.UpdateToolTips("", m_objSelectedCompany.CompanyName.ToString, m_objSelectedCompany.CompanyRole)
            bEnableInsertItem = True
            bEnableOpenItem = True

            TB_AddressBookTools1.SetEnabled(False, bEnableInsertItem, True, bEnableOpenItem)

        Else 'no form selected and no contract open - disable Insert button and context menu item
            bEnableInsertItem = False
            bEnableOpenItem = False
            TB_AddressBookTools1.SetEnabled(False, bEnableInsertItem, True, bEnableOpenItem)
        End If

    End Sub

    ''' <summary>
    ''' A blank name marks no active contract; the toolbar is refreshed at once so it matches the
    ''' new state.
    ''' </summary>
    Public Sub SetActiveJobTitle(ByVal strContractName As String)

        If strContractName <> "" Then
            m_bActiveContract = True
        Else
            m_bActiveContract = False
        End If

        m_strContractTitle = strContractName

        DoToolBarGreyouts()
    End Sub

    ''' <summary>
    ''' The toolbar is not refreshed here, so the buttons keep their last state until
    ''' DoToolBarGreyouts runs again.
    ''' </summary>
    Public Sub SelectNoContract()

        m_strContractTitle = ""
        m_strContractForm = ""
        m_bActiveContract = False
    End Sub

    Private Sub UIWait()
        Me.Cursor = Cursors.WaitCursor
    End Sub

    Private Sub UIResume()
        ' Pending window messages are processed before the normal cursor is restored.
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub

    Public Sub Clear()
        m_objSelectedCompany = Nothing
    End Sub

    ''' <summary>
    ''' Title and CompanyName both take the contact's company name, and the role text fills
    ''' CompanyRole for tooltips and the Add menu text.
    ''' </summary>
    Private Function BuildCompanyRoleTag(ByVal objContact As CaltaDor.ContactType, ByVal objRole As CaltaDor.Role) As clsNavWrapper

        Dim objcNavWrapper As New clsNavWrapper

        objcNavWrapper.Title = objContact.GetCompanyName.ToString
        objcNavWrapper.CompanyID = objContact.GetGlobalID.ToString
        objcNavWrapper.CompanyName = objContact.GetCompanyName.ToString
        objcNavWrapper.CompanyRole = objRole.ToString
        objcNavWrapper.enNavItemType = clsNavWrapper.NavItemType.Company


        Return objcNavWrapper

    End Function

    Public Function GetSelectedItem() As clsNavWrapper
        If Not m_objSelectedCompany Is Nothing Then
            GetSelectedItem = m_objSelectedCompany
        Else
            GetSelectedItem = Nothing
        End If
    End Function

    Public Sub FireNewCompanyRequest()
        RaiseEvent CreateNewCompany()

    End Sub

    Public Sub FireDeleteRequest()
        If Not m_objSelectedCompany Is Nothing Then
            RaiseEvent ItemDelete(m_objSelectedCompany)

        End If

    End Sub

    ''' <summary>
    ''' The item's Tag is stored before the refresh so the toolbar reflects the new company, and the
    ''' event is raised afterwards.
    ''' </summary>
    Public Sub CompanyListItemSelected(ByVal lvItem As System.Windows.Forms.ListViewItem)

        m_objSelectedCompany = lvItem.Tag
        DoToolBarGreyouts()
        RaiseEvent ItemSelected(lvItem.Tag)


    End Sub

    ''' <summary>
    ''' Menu text is rebuilt on every popup from the current state. For example, a company titled X
    ''' with role R, under active contract C, gives "Add X to C as R" and enables Add.
    ''' </summary>
    Private Sub GreyOutContextMenu()

        mnuNew.Text = "New Contact"
        mnuNew.Enabled = True

        If Not m_objSelectedCompany Is Nothing Then
            mnuEdit.Text = "Open " & m_objSelectedCompany.Title

            mnuEdit.Enabled = True
            mnuDelete.Text = "Delete " & m_objSelectedCompany.Title
            mnuDelete.Enabled = True
            If m_bActiveContract = True Then
                mnuAdd.Text = "Add " & m_objSelectedCompany.Title & " to " & m_strContractTitle & " as " & m_objSelectedCompany.CompanyRole
                mnuAdd.Enabled = True
            Else
                mnuAdd.Text = "Add " & m_objSelectedCompany.Title
                mnuAdd.Enabled = False
            End If
        Else
            mnuEdit.Text = "Open"
            mnuEdit.Enabled = False
            mnuDelete.Text = "Delete"
            mnuDelete.Enabled = False
            mnuAdd.Text = "Add"
            mnuAdd.Enabled = False
        End If

    End Sub

    Private Sub ucContacts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DoToolBarGreyouts()

    End Sub

    Private Sub ucContacts_ThemeChanged(objCP As SynoNia.ColourPalette) Handles MyBase.ThemeChanged
        m_tbToolbar.loadTheme(objCP)

    End Sub

    Private Sub ucAddressBook_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DoToolBarGreyouts()

    End Sub


    Private Sub CAFFormItemSelected( _
                                ByVal sender As SynoNia.FormItem, _
                                ByVal bRaiseSelectedEvent As Boolean)

    End Sub


    Private Sub TB_AddressBookTools1_NewClicked() Handles TB_AddressBookTools1.NewClicked

        Me.FireNewCompanyRequest()

    End Sub

    Private Sub TB_AddressBookTools1_DeleteClicked() Handles TB_AddressBookTools1.DeleteClicked
        Me.FireDeleteRequest()
    End Sub

    Private Sub lvCompanies_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button() = MouseButtons.Right Then
            ' Cursor.Position is in screen coordinates, so it is converted to the sender's client
            ' coordinates to place the menu under the pointer.
            Me.ContextMenu1.Show(sender, sender.PointToClient(Cursor.Position))
        End If

    End Sub

    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        FireDeleteRequest()
    End Sub

    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        FireNewCompanyRequest()

    End Sub

    Private Sub ContextMenu1_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu1.Popup
        GreyOutContextMenu()

    End Sub

    Private Sub lvCompanies_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs)
        ' Only the first selected item is used: ItemCopied is raised with its Tag, and then a copy
        ' drag starts with the same object as data.
        RaiseEvent ItemCopied(sender.selectedItems(0).Tag)
        Me.DoDragDrop(sender.selectedItems(0).Tag, DragDropEffects.Copy)

    End Sub

    Private Sub AddressBookGrid_CurrentRowChanged(sender As Object, e As EventArgs) Handles AddressBookGrid.CurrentRowChanged
        Dim x As Xceed.Grid.DataRow

        ' When the current row is not a DataRow, TryCast returns Nothing and the handler exits,
        ' leaving the previous selection unchanged.
        x = TryCast(AddressBookGrid.CurrentRow, Xceed.Grid.DataRow)
        If x Is Nothing Then Exit Sub

        ' The grid row sets the ID and name fields and the selected company wrapper, which the
        ' toolbar and context menu states depend on.
        m_strSelectedCompanyID = x.Cells("ID").Value
        m_strSelectedCompanyName = x.Cells("CompanyName").Value

        ' CompanyRole is not set here, unlike in BuildCompanyRoleTag, so the role shown in
        ' tooltips and the Add text comes from the wrapper as it is constructed.
        Dim objcNavWrapper As New clsNavWrapper
        objcNavWrapper.Title = m_strSelectedCompanyName
        objcNavWrapper.CompanyID = m_strSelectedCompanyID
        objcNavWrapper.CompanyName = m_strSelectedCompanyName
        objcNavWrapper.enNavItemType = clsNavWrapper.NavItemType.Company
        m_objSelectedCompany = objcNavWrapper
        DoToolBarGreyouts()

    End Sub
End Class
