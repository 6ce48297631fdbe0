''' <summary>
''' The address book's Outlook contacts window (opened from the address book's picture button).
''' Outlook's contacts are reached through Outlook itself, which is not on this machine, so the
''' window says so and closes.
''' </summary>
Public Class frmOutlook
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "Outlook contacts"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(360, 90)
        Dim lbl As New Label With {.Text = "No Outlook contacts can be read on this machine: Outlook is not installed.", .AutoSize = False}
        lbl.SetBounds(12, 12, 336, 40)
        Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
        btnClose.SetBounds(264, 56, 84, 24)
        AddHandler btnClose.Click, Sub() Me.Close()
        Me.Controls.AddRange(New Control() {lbl, btnClose})
        Me.CancelButton = btnClose
    End Sub
End Class
