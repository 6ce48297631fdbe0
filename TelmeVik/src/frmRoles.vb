Imports CAFgenConsts.modPublicValues
Imports SynoNia

''' <summary>
''' Tools > Roles: the store's roles (ProjectStore.GetRoleForms). A role typed in is added with
''' AddRoleForm; a role the user added (IsCustom) can be deleted with DeleteRoleForm. The changes
''' stay pending in the store's table: the caller saves them with UpdateRoleForms(True) on OK and
''' discards them with UpdateRoleForms(False) otherwise.
''' </summary>
Public Class frmRoles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The store whose role table backs this window; the list refresh and the custom-role check
    ''' both re-read it through GetRoleForms(False).
    ''' </summary>
    Private ReadOnly m_PS As CAFProjectStore.ProjectStore
    Private ReadOnly lstRoles As New ListBox
    Private ReadOnly txtRole As New TextBox
    Private ReadOnly cmdAdd As New Button
    Private ReadOnly cmdDelete As New Button
    Private ReadOnly btnOK As New Button
    Private ReadOnly btnCancel As New Button

    Public Sub New(ByVal objProjectStore As CAFProjectStore.ProjectStore)
        m_PS = objProjectStore
        Me.Text = "Roles"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 300)
        lstRoles.SetBounds(12, 12, 240, 240)
        txtRole.SetBounds(12, 262, 240, 20)
        cmdAdd.SetBounds(264, 260, 84, 24) : cmdAdd.Text = "&Add"
        cmdDelete.SetBounds(264, 12, 84, 24) : cmdDelete.Text = "&Delete"
        btnOK.SetBounds(264, 190, 84, 24) : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK
        btnCancel.SetBounds(264, 220, 84, 24) : btnCancel.Text = "Cancel" : btnCancel.DialogResult = DialogResult.Cancel
        Me.Controls.AddRange(New Control() {lstRoles, txtRole, cmdAdd, cmdDelete, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
        ' Buttons are recoloured only when a global palette exists; otherwise they keep the
        ' default colour.
        If ColourPalette.GlobalPallette IsNot Nothing Then
            For Each b As Button In New Button() {cmdAdd, cmdDelete, btnOK, btnCancel}
                b.BackColor = ColourPalette.GlobalPallette.ButtonColour
            Next
        End If
        AddHandler cmdAdd.Click, AddressOf cmdAdd_Click
        AddHandler cmdDelete.Click, AddressOf cmdDelete_Click
        AddHandler lstRoles.SelectedIndexChanged, AddressOf lstRoles_SelectedIndexChanged
        ' The list is filled last, and FillRoles ends by re-evaluating the Delete button, so the
        ' window opens with nothing selected and Delete disabled.
        FillRoles()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the store's table each time, because adds and deletes change that
    ''' table rather than the list. Clearing the list drops the selection, so the Delete button
    ''' state is recomputed at the end.
    ''' </summary>
    Private Sub FillRoles()
        lstRoles.Items.Clear()
        For Each dr As DataRow In m_PS.GetRoleForms(False).Rows
            ' Rows marked Deleted stay in the table until the changes are saved; reading a field
            ' of a deleted DataRow throws, so they are skipped.
            If dr.RowState <> DataRowState.Deleted Then lstRoles.Items.Add(CStr(dr(CAFProjectStore.ProjectStore.STR_DBFIELDNAME_ID)))
        Next
        lstRoles_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Finds the first non-deleted row whose ID equals strRole exactly (case-sensitive). An
    ''' IsCustom value of 1 gives True, while 0 or DBNull gives False, and no matching row also
    ''' gives False.
    ''' </summary>
    Private Function IsCustomRole(ByVal strRole As String) As Boolean
        For Each dr As DataRow In m_PS.GetRoleForms(False).Rows
            If dr.RowState <> DataRowState.Deleted AndAlso CStr(dr(CAFProjectStore.ProjectStore.STR_DBFIELDNAME_ID)) = strRole Then
                Return Not IsDBNull(dr(CAFProjectStore.ProjectStore.STR_DBISCUSTOM)) AndAlso CInt(dr(CAFProjectStore.ProjectStore.STR_DBISCUSTOM)) <> 0
            End If
        Next
        Return False
    End Function

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim strRole As String = txtRole.Text.Trim
        ' Input is trimmed first, so a role of only spaces is ignored.
        If strRole = "" Then Exit Sub
        For Each strItem As String In lstRoles.Items
            ' The comparison ignores case, so typing "Admin" is rejected while "admin" is listed.
            If String.Compare(strItem, strRole, True) = 0 Then
                MessageBox.Show("This role already exists.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        m_PS.AddRoleForm(strRole)
        txtRole.Text = ""
        ' Refilling the list makes the new role appear.
        FillRoles()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Delete is only enabled for a selected custom role, so the selection here is not Nothing.
        Dim strRole As String = CStr(lstRoles.SelectedItem)
        If MessageBox.Show("Are you sure you want to delete the role '" & strRole & "'?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            m_PS.DeleteRoleForm(strRole)
            FillRoles()
        End If
    End Sub

    Private Sub lstRoles_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Delete is disabled when nothing is selected and for roles not marked custom.
        cmdDelete.Enabled = lstRoles.SelectedItem IsNot Nothing AndAlso IsCustomRole(CStr(lstRoles.SelectedItem))
    End Sub
End Class
