''' <summary>
''' Hands a message to the user's own mail program to send (the crash report's Send): recipients,
''' attachments, subject and body. The mail program is opened with xdg-email, which takes the
''' attachments; where that can't be started, a mailto: address (recipients, subject and body) is
''' opened instead. A failure to open either throws to the caller.
''' </summary>
Public Class clsEmail

    Private ReadOnly m_colTo As New List(Of String)
    Private ReadOnly m_colAttachments As New List(Of String)

    Public Sub AddRecipientTo(ByVal strAddress As String)
        m_colTo.Add(strAddress)
    End Sub

    Public Sub AddAttachment(ByVal strFile As String)
        m_colAttachments.Add(strFile)
    End Sub

    Public Sub SendMailPopup(ByVal strSubject As String, ByVal strBody As String)
        Dim sb As New System.Text.StringBuilder("--utf8")
        sb.Append(" --subject ").Append(Quote(strSubject)).Append(" --body ").Append(Quote(strBody))
        For Each strFile As String In m_colAttachments
            sb.Append(" --attach ").Append(Quote(strFile))
        Next
        For Each strTo As String In m_colTo
            sb.Append(" ").Append(Quote(strTo))
        Next
        Try
            Process.Start(New ProcessStartInfo("xdg-email", sb.ToString) With {.UseShellExecute = False})
        Catch ex As System.ComponentModel.Win32Exception
            Process.Start("mailto:" & String.Join(",", m_colTo) & "?subject=" & Uri.EscapeDataString(strSubject) & "&body=" & Uri.EscapeDataString(strBody))
        End Try
    End Sub

    Private Shared Function Quote(ByVal s As String) As String
        Return """" & s.Replace("\", "\\").Replace("""", "\""") & """"
    End Function
End Class
