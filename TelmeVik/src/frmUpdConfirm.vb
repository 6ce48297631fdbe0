Imports Microsoft.Win32

Public Class frmUpdConfirm

    ''' <summary>
    ''' Opens the DontShowAgain key for writing and creates it if missing. It stores "False" under
    ''' Online Update Prompt when the box is ticked and "True" otherwise, so the checkbox means
    ''' "don't show again".
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim oRegistry As Microsoft.Win32.RegistryKey
        oRegistry = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", True)
        If oRegistry Is Nothing Then
            oRegistry = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain")
        End If
        If CheckBox1.Checked = True Then
            oRegistry.SetValue("Online Update Prompt", "False")
        Else
            oRegistry.SetValue("Online Update Prompt", "True")
        End If
        ' The key is closed before the dialog result is set, so the value is written whatever
        ' happens after the form closes.
        oRegistry.Close()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' WScript.Shell Run passes the address to the shell, which opens it in the default
        ' browser.
        CreateObject("WScript.Shell").Run("http://www.vendor.example/company/privacy.asp")
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Shows the query text with the version taken from Application.ProductVersion at run time;
        ' the product name is fixed at TelmeVik.
        MessageBox.Show("Your product name and product version are both sent to QUAVOVEX online." & vbCrLf & vbCrLf & _
                        "The data is:" & vbCrLf & vbCrLf & "?Product=TelmeVik&version=" & System.Windows.Forms.Application.ProductVersion, _
                        "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
