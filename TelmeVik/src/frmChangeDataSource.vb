' Lets the user view and edit a data source path and an address book location, both held only in
' text boxes that the two properties read and write directly. The data source browse button passes
' the current path to BrowseToDataSourceFile and replaces the text only when that call returns
' True. Clicking OK stores the data source path in the current user's registry under REGLOC_PATHS
' as "Datasource".
Option Strict Off
Option Explicit On
Imports CAFgenConsts.modPublicValues
Imports SynoNia
Imports Microsoft.Win32
Imports System.Windows.Forms

Public Class frmChangeDataSource
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because it maps straight to the text box, a value set before the form is shown appears in
    ''' the box, and later edits are read back unchanged.
    ''' </summary>
    Friend Property NBSAddressBookLocation As String
        Get
            Return txtNBSAddressBookLocation.Text
        End Get
        Set(ByVal value As String)
            txtNBSAddressBookLocation.Text = value
        End Set
    End Property
    Friend Property DataSourceLocation As String
        Get
            Return txtDatasourceLocation.Text
        End Get
        Set(ByVal value As String)
            txtDatasourceLocation.Text = value
        End Set
    End Property

    Private Sub loadTheme()
        'Set background colours and artwork
        Me.BackColor = System.Drawing.Color.White
        Me.cmdNBSAddressBookLocationBrowse.BackColor = ColourPalette.GlobalPallette.ButtonColour
    End Sub

    Private Sub cmdDataSourcelocationBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDataSourcelocationBrowse.Click
        Dim result As String = ""
        ' result stays empty unless the call returns True, so a cancelled browse leaves the
        ' existing path untouched.
        If BrowseToDataSourceFile(result, False,
                                  txtDatasourceLocation.Text) Then
            txtDatasourceLocation.Text = result
        End If
    End Sub
    Private Sub cmdNBSAddressBookLocationBrowse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNBSAddressBookLocationBrowse.Click
        MsgBox("Call AddressBook Dll wizard in here") '*****Temporary functionality
    End Sub

    Private Sub frmChangeDataSource_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Text = "Change Data Store..."
    End Sub

    Private Sub lnkDatastoreHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDatastoreHelp.LinkClicked
        Call ShowHelp(Me, "CAhelp_tooldatabase.htm")
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' Only the data source path is saved here; the address book text is not persisted by
            ' this form.
            WriteRegistry(Registry.CurrentUser, REGLOC_PATHS, "Datasource", Me.txtDatasourceLocation.Text)
        Catch ex As Exception

        End Try
    End Sub
End Class
