''' <summary>
''' The recall confirmation (RecallLastIssuedFormConfirm): names the last issued form, says whether
''' it has a serial number, lists the data it shares and the forms issued with it, and the output
''' folder its files were written to; Yes recalls it, No leaves it issued.
''' </summary>
Public Class frmNBSMsgBox
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal strFormTitle As String, ByVal bHasSharedData As Boolean, ByVal bHasSerialNumber As Boolean, ByVal strTitle As String, _
                   ByVal arrDependents As String(), ByVal arrSharedData As String(), ByVal b7 As Boolean, ByVal b8 As Boolean, _
                   ByVal s9 As String, ByVal s10 As String, ByVal s11 As String, ByVal strOutputDirectory As String)
        Me.Text = strTitle
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ClientSize = New Size(460, 260)

        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Recall the last issued form " & strFormTitle & "?")
        If bHasSerialNumber Then sb.AppendLine().AppendLine("The form has a serial number.")
        If bHasSharedData AndAlso arrSharedData IsNot Nothing Then
            sb.AppendLine().AppendLine("Data it shares:")
            For Each s As String In arrSharedData
                sb.AppendLine("    " & s)
            Next
        End If
        If arrDependents IsNot Nothing Then
            sb.AppendLine().AppendLine("Forms issued with it:")
            For Each s As String In arrDependents
                sb.AppendLine("    " & s)
            Next
        End If
        If Not String.IsNullOrEmpty(strOutputDirectory) Then sb.AppendLine().AppendLine("Output folder: " & strOutputDirectory)

        Dim txtMessage As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Text = sb.ToString}
        txtMessage.SetBounds(12, 12, 436, 200)
        Dim btnYes As New Button With {.Text = "&Yes", .DialogResult = DialogResult.Yes}
        btnYes.SetBounds(272, 224, 84, 24)
        Dim btnNo As New Button With {.Text = "&No", .DialogResult = DialogResult.No}
        btnNo.SetBounds(364, 224, 84, 24)
        Me.Controls.AddRange(New Control() {txtMessage, btnYes, btnNo})
        Me.AcceptButton = btnYes
        Me.CancelButton = btnNo
    End Sub
End Class
