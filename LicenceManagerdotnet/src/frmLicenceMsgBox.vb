Imports System.Windows.Forms
Imports System.Drawing

''' <summary>
''' The licence manager's subscription message (expired, or about to expire): a heading, up to four
''' lines of text, a link to the renewal help, the question and Yes / No. ShowDialog returns Yes or
''' No. CheckBox1 ("don't show again") is shown only when asked for; the caller reads it.
''' </summary>
Public Class frmLicenceMsgBox
    Inherits Form

    ''' <summary>
    ''' Friend so the caller can read Checked after ShowDialog returns; it starts unchecked.
    ''' </summary>
    Friend WithEvents CheckBox1 As New CheckBox
    Friend WithEvents lnkMore As New LinkLabel

    Public Sub New(ByVal strTitle As String, ByVal strMsg1 As String, ByVal strMsg2 As String, ByVal strMsg3 As String,
                   ByVal strMsg4 As String, ByVal strLinkText As String, ByVal strBoxTitle As String,
                   ByVal bShowCheckBox As Boolean, ByVal strStatus As String)
        Text = STR_COMPONENT_NAME
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterScreen
        ' The form grows and shrinks to fit the panel, and the 420-pixel maximum width on the
        ' labels makes long text wrap instead of widening the dialog.
        AutoSize = True
        AutoSizeMode = AutoSizeMode.GrowAndShrink

        Dim pnl As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False, .Padding = New Padding(12)}
        Dim icon As New PictureBox With {.Size = New Size(32, 32), .SizeMode = PictureBoxSizeMode.StretchImage}
        ' The error icon is shown only when the status text equals the LicenceExpired name; any
        ' other status gets the warning icon.
        icon.Image = If(strStatus = LicenceStatus.LicenceExpired.ToString, SystemIcons.Error, SystemIcons.Warning).ToBitmap()
        pnl.Controls.Add(icon)
        Dim heading As New Label With {.Text = strTitle, .AutoSize = True, .MaximumSize = New Size(420, 0)}
        heading.Font = New Font(heading.Font, FontStyle.Bold)
        pnl.Controls.Add(heading)
        For Each s As String In New String() {strMsg1, strMsg2, strMsg3, strMsg4}
            ' Empty message lines are skipped, so fewer than four leave no gaps.
            If Not String.IsNullOrEmpty(s) Then pnl.Controls.Add(New Label With {.Text = s, .AutoSize = True, .MaximumSize = New Size(420, 0), .Margin = New Padding(3, 6, 3, 0)})
        Next
        ' The link is added only when link text is given.
        If Not String.IsNullOrEmpty(strLinkText) Then
            lnkMore.Text = strLinkText
            lnkMore.AutoSize = True
            pnl.Controls.Add(lnkMore)
        End If
        CheckBox1.Text = "Do not show this warning again"
        CheckBox1.AutoSize = True
        ' The check box is always added but shown only on request, so Checked can still be read
        ' and stays False when the box is hidden.
        CheckBox1.Visible = bShowCheckBox
        pnl.Controls.Add(CheckBox1)
        ' strBoxTitle is shown as the question just above the buttons.
        pnl.Controls.Add(New Label With {.Text = strBoxTitle, .AutoSize = True, .MaximumSize = New Size(420, 0), .Margin = New Padding(3, 10, 3, 6)})

        Dim buttons As New FlowLayoutPanel With {.AutoSize = True, .FlowDirection = FlowDirection.LeftToRight}
        ' Setting DialogResult on the buttons closes the dialog with that result, so no click
        ' handlers are needed.
        Dim btnYes As New Button With {.Text = "&Yes", .DialogResult = DialogResult.Yes}
        Dim btnNo As New Button With {.Text = "&No", .DialogResult = DialogResult.No}
        buttons.Controls.Add(btnYes)
        buttons.Controls.Add(btnNo)
        pnl.Controls.Add(buttons)
        Controls.Add(pnl)
        ' Enter answers Yes and Esc answers No.
        AcceptButton = btnYes
        CancelButton = btnNo
    End Sub

        Private Sub lnkMore_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkMore.LinkClicked
        Try
            ' The support page opens in the default browser; an error starting it is caught and
            ' ignored, so the dialog stays open.
            Process.Start("http://www.support.example/support/")
        Catch ex As Exception
        End Try
    End Sub
End Class
