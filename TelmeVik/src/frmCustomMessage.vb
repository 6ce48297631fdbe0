''' <summary>
''' A message with a heading, the message text and, for OkDetails, a Details button that shows or
''' hides the details text (for example an exception's messages and stack trace) below it.
''' </summary>
Public Class frmCustomMessage
    Inherits System.Windows.Forms.Form

    Public Enum CustomMessageType As Integer
        Ok = 0
        OkDetails = 1
    End Enum

    Private ReadOnly lblHeading As New Label
    Private ReadOnly lblMessage As New Label
    Private ReadOnly txtDetails As New TextBox
    Private ReadOnly btnOK As New Button
    Private ReadOnly btnDetails As New Button

    ''' <summary>
    ''' Controls are placed in code at fixed sizes. txtDetails starts at y=190, just below the
    ''' 190-high client area, so it stays out of view until the dialog grows.
    ''' </summary>
    Public Sub New(ByVal strHeading As String, ByVal strMessage As String, ByVal strDetails As String, ByVal enmType As CustomMessageType)
        Me.Text = CAFgenConsts.modPublicValues.ProductName
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(480, 190)
        lblHeading.SetBounds(12, 12, 456, 20)
        lblHeading.Font = New Font(Me.Font, FontStyle.Bold)
        lblHeading.Text = strHeading
        lblMessage.SetBounds(12, 40, 456, 110)
        lblMessage.Text = strMessage
        btnOK.SetBounds(384, 156, 84, 24) : btnOK.Text = "OK" : btnOK.DialogResult = DialogResult.OK
        btnDetails.SetBounds(292, 156, 84, 24) : btnDetails.Text = "&Details >>"
        ' With Ok, the Details button stays hidden, so strDetails is never shown.
        btnDetails.Visible = (enmType = CustomMessageType.OkDetails)
        txtDetails.SetBounds(12, 190, 456, 200)
        txtDetails.Multiline = True
        txtDetails.ReadOnly = True
        txtDetails.ScrollBars = ScrollBars.Both
        txtDetails.WordWrap = False
        txtDetails.Text = strDetails
        txtDetails.Visible = False
        Me.Controls.AddRange(New Control() {lblHeading, lblMessage, btnOK, btnDetails, txtDetails})
        Me.AcceptButton = btnOK
        ' Escape also triggers btnOK, so every way of closing the dialog returns DialogResult.OK.
        Me.CancelButton = btnOK
        AddHandler btnDetails.Click, AddressOf btnDetails_Click
    End Sub

    ''' <summary>
    ''' Each click flips the details box, the arrow direction in the caption and the height. 402 is
    ''' the box top 190 plus its height 200 plus a 12-pixel margin.
    ''' </summary>
    Private Sub btnDetails_Click(ByVal sender As Object, ByVal e As EventArgs)
        txtDetails.Visible = Not txtDetails.Visible
        btnDetails.Text = If(txtDetails.Visible, "&Details <<", "&Details >>")
        Me.ClientSize = New Size(480, If(txtDetails.Visible, 402, 190))
    End Sub
End Class
