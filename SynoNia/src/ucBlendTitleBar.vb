''' <summary>
''' Title bar control that writes its text and tooltip to two labels, with IsButton choosing which
''' label shows; a click on the button-mode label raises AddFormClicked unless the tooltip is empty.
''' </summary>
Public Class ucBlendTitleBar
    Public Event AddFormClicked()
    Private Sub ucBlendTitleBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub SetColours(ByVal col As Color)
        pnlMain.BackColor = col
        pnlTop.BackColor = col
        Me.BackColor = col

    End Sub
    Private m_blnIsButton As Boolean
    Public Property IsButton() As Boolean
        Get
            Return m_blnIsButton
        End Get
        Set(ByVal value As Boolean)
            m_blnIsButton = value
            ' Exactly one label is visible: lblTitle in button mode, lblTitle2 otherwise.
            lblTitle2.Visible = Not value
            lblTitle.Visible = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            ' Both labels get the text, so toggling IsButton never shows a stale title.
            lblTitle.Text = value
            lblTitle2.Text = value

        End Set
    End Property
    Public Property TitleToolTip() As String
        Get
            Return lblTitle.ToolTipText
        End Get
        Set(ByVal value As String)
            lblTitle.ToolTipText = value
            lblTitle2.ToolTipText = value

        End Set
    End Property

    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.Click
        ' An empty tooltip disables the click, so the event is raised only after a tooltip has
        ' been set.
        If TitleToolTip = "" Then Exit Sub
        RaiseEvent AddFormClicked()
    End Sub
    Public Sub ShowTopPanel()
        Me.Height = 24
        pnlTop.Visible = True

    End Sub
End Class
