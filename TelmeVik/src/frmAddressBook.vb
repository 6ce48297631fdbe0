' Shows the global address book in a grid and leaves the real add, edit and delete work to
' whatever handles its three events. The caller must set ProjectStore before the grid holds any
' data. That setter binds the grid and wires a double-click on each data cell to the edit handler.
' Edit and delete take the company ID from the current row, picking the column by the row's group.
' Delete then fetches the full company record before raising its event. Option Compare Text makes
' the string checks here ignore case.
Option Compare Text

Imports CAFProjectStore
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

Public Class frmAddressBook

    Public Event NewCompany()
    ''' <summary>
    ''' Edit listeners get only the ID, while delete listeners get the record that
    ''' cmdDeleteCompany_Click looks up in the store.
    ''' </summary>
    Public Event EditCompany(ByVal companyID As String)
    <CLSCompliant(False)> _
    Public Event DeleteCompany(ByVal company As CaltaDor.ContactType)

    ''' <summary>
    ''' Stays Nothing until ProjectStore is set, and the edit and delete handlers read from it.
    ''' </summary>
    Private m_ProjectStore As CAFProjectStore.ProjectStore

    Public Sub New()
        InitializeComponent()
        Me.Icon = modPublicMethods.GetFormIcon()
        Label1.Text = "This is your global address book. Changes made here will be applied to affected forms when they are next opened for editing." & vbCrLf & _
            "Use the buttons below the company list to:" & vbCrLf & _
            "    • add new companies;" & vbCrLf & _
            "    • edit the details of existing companies; and" & vbCrLf & _
            "    • delete companies."
    End Sub

    Public WriteOnly Property ProjectStore() As CAFProjectStore.ProjectStore
        Set(ByVal v_projectStore As CAFProjectStore.ProjectStore)
            m_ProjectStore = v_projectStore
            ' Binding and cell-template changes happen between BeginInit and EndInit so the grid
            ' applies them together.
            GridControl1.BeginInit()
            m_ProjectStore.UninitAddressBook()
            GridControl1.DataSource = m_ProjectStore.GetAddressBook
            For Each cell As Xceed.Grid.DataCell In GridControl1.DataRowTemplate.Cells
                ' A double-click on a cell runs the same path as the Edit button, acting on the
                ' current row.
                AddHandler cell.DoubleClick, AddressOf cmdEditCompany_Click
            Next
            GridControl1.EndInit()
            ' Column 1 fills the grid width less 35 pixels; a 400-wide grid gives a 365-wide
            ' column.
            GridControl1.Columns(1).Width = GridControl1.Width - 35
            GridControl1.Columns(1).SortDirection = CType(1, Xceed.Grid.SortDirection)
        End Set
    End Property

    Private Sub frmAddressBook_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LoadTheme()
    End Sub

    Private Sub LoadTheme()
        Me.BackColor = SynoNia.ColourPalette.GlobalPallette.CAF_Gray1

        cmdNewCompany.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        cmdEditCompany.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour
        cmdDeleteCompany.BackColor = SynoNia.ColourPalette.GlobalPallette.ButtonColour

        ' A new ToolTip is created each time the form loads.
        Dim tipProvider As New ToolTip
        tipProvider.SetToolTip(cmdNewCompany, "Add a new company to the address book")
        tipProvider.SetToolTip(cmdEditCompany, "Edit details of the selected company")
        tipProvider.SetToolTip(cmdDeleteCompany, "Delete the selected company")
    End Sub

    Private Sub cmdDeleteCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteCompany.Click
        Dim clickedRow As Xceed.Grid.DataRow = GridControl1.CurrentRow
        ' With no current row there is nothing to act on, so no event is raised.
        If clickedRow Is Nothing Then Exit Sub
        Dim companyID As String
        ' Rows in the detail grid keep the company in "CompanyID", and all other rows keep it in
        ' "ID".
        If clickedRow.ParentGroup.AccessibleName = "Detail grid" Then
            companyID = clickedRow.Cells("CompanyID").Value
        Else
            companyID = clickedRow.Cells("ID").Value
        End If

        Dim companyType As CaltaDor.ContactType = m_ProjectStore.GetCompany(companyID)
        RaiseEvent DeleteCompany(companyType)
    End Sub

    Private Sub cmdNewCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewCompany.Click
        RaiseEvent NewCompany()
    End Sub

    Private Sub cmdEditCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditCompany.Click
        Dim clickedRow As Xceed.Grid.DataRow = GridControl1.CurrentRow
        If clickedRow Is Nothing Then Exit Sub
        Dim companyID As String
        If clickedRow.ParentGroup.AccessibleName = "Detail grid" Then
            companyID = clickedRow.Cells("CompanyID").Value
        Else
            companyID = clickedRow.Cells("ID").Value
        End If
        ' The listener is expected to open the company for editing.
        RaiseEvent EditCompany(companyID)
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lnkAddressHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAddressHelp.LinkClicked
        ShowHelp(Me, "CAhelp_editContact.htm")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        ' Shows the default instance of frmOutlook that My.Forms provides.
        My.Forms.frmOutlook.Show()
    End Sub
End Class
