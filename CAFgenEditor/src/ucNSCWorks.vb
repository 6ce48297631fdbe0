''' <summary>
''' Shows a works text in a label plus a draft marker, which LoadTheme hides when issued or shows in
''' palette gray otherwise.
''' </summary>
Public Class ucNSCWorks

    '''<summary>loads theme</summary>
    Public Sub LoadTheme(isIssued As Boolean, ByVal objCP As SynoNia.ColourPalette)

        If isIssued Then
            lblDraft.Visible = False
        Else
            lblDraft.ForeColor = objCP.CAF_Gray4
            lblDraft.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Write-only: callers set the shown text but cannot read it back.
    ''' </summary>
    Friend WriteOnly Property NSCWork As String
        Set(value As String)
            lblFldNSCWorks.Text = value
        End Set
    End Property
End Class
