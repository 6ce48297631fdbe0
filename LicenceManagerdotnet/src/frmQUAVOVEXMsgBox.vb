''' <summary>
''' Shows a modal message dialog built from MsgBox-style arguments. The constructor runs the
''' designer setup and keeps the button-order flag. InitializeCustom then fills in the caption,
''' message, icon and optional extra text, and presets the result to Cancel. The button handlers
''' record the user's choice in m_DialogResult and then set the form's own DialogResult to OK, which
''' closes a form shown with ShowDialog. Callers therefore read the choice from
''' QUAVOVEXDialogResult, not from what ShowDialog returns. Help opens m_strHelpLink through the
''' shell and reports a failure in a plain MsgBox.
''' </summary>
Public Class frmQUAVOVEXMsgBox

#Region " Constructors "
    Public Sub New(ByVal strStandardMessage As String, _
        Optional ByVal nMsgBoxStyle As MsgBoxStyle = MsgBoxStyle.OkOnly, _
        Optional ByVal strTitle As String = "", _
        Optional ByVal strExtraMessage As String = "", _
        Optional ByVal arrLinkInfo As Object = Nothing, _
        Optional ByVal bDontShowMe As Boolean = False, _
        Optional ByRef bShowHelp As Boolean = False, _
        Optional ByVal strHelpLink As String = "", _
        Optional ByVal strCustomYesText As String = "", _
        Optional ByVal strCustomNoText As String = "", _
        Optional ByVal bCenterInScreen As Boolean = False, _
        Optional ByVal bIsQuavovexPerspective As Boolean = False, _
        Optional ByVal switchButtonOrder As Boolean = False)

        InitializeComponent()
        ' Stored before InitializeCustom runs; it is not passed on to it.
        _switchButtonOrder = switchButtonOrder
        InitializeCustom(strStandardMessage, nMsgBoxStyle, strTitle, strExtraMessage, arrLinkInfo, bDontShowMe, bShowHelp, strHelpLink, strCustomYesText, strCustomNoText, bCenterInScreen, bIsQuavovexPerspective)

    End Sub
#End Region

#Region " Private & Class Level Variables "
    Dim m_DialogResult As DialogResult
    Dim m_strHelpLink As String
    Dim m_strCustomYesText As String = ""
    Dim m_strCustomNoText As String = ""
    Dim m_objButtonType As MsgBoxStyle
#End Region

#Region " Custom Initialize "
    Private Sub InitializeCustom(ByVal strStandardMessage As String, _
        Optional ByVal nMsgBoxStyle As MsgBoxStyle = MsgBoxStyle.OkOnly, _
        Optional ByVal strTitle As String = "", _
        Optional ByVal strExtraMessage As String = "", _
        Optional ByVal arrLinkInfo() As sttLinkInfo = Nothing, _
        Optional ByVal bDontShowMe As Boolean = False, _
        Optional ByRef bShowHelp As Boolean = False, _
        Optional ByVal strHelpLink As String = "", _
        Optional ByVal strCustomYesText As String = "", _
        Optional ByVal strCustomNoText As String = "", _
        Optional ByVal bCenterInScreen As Boolean = False, _
        Optional ByVal bIsQuavovexPerspective As Boolean = False)

        Me.Text = strTitle
        Me.txtMessage.Text = strStandardMessage
        ' Tag works as a flag here: it starts False, and SetExtraMessage sets it to True only when
        ' extra text is given.
        Me.txtExtraMessage.Tag = False
        Me.LinkLabel1.Tag = Nothing

        m_strHelpLink = strHelpLink
        m_strCustomYesText = strCustomYesText
        m_strCustomNoText = strCustomNoText

        btnNoCancel.Text = strCustomYesText

        SetIconStyle(nMsgBoxStyle)
        SetExtraMessage(strExtraMessage)

        If bCenterInScreen Then Me.StartPosition = FormStartPosition.CenterScreen

        ' Preset so that a dialog closed without going through any button handler, such as from
        ' the title bar, still reports Cancel through QUAVOVEXDialogResult.
        m_DialogResult = DialogResult.Cancel

    End Sub
#End Region

#Region " Public Properties "
    Public Property QUAVOVEXDialogResult() As DialogResult
        Get
            Return m_DialogResult
        End Get
        Set(ByVal value As DialogResult)
            m_DialogResult = value
        End Set
    End Property
#End Region

#Region " SetIconStyle "
    Private Sub SetIconStyle(ByVal nMsgBoxStyle As MsgBoxStyle)

        Dim nStyleVal As MsgBoxStyle

        ' nStyleVal is the style with m_objButtonType taken off; the tests below look only at its
        ' icon bits.
        nStyleVal = nMsgBoxStyle - m_objButtonType

        ' This default image stays when none of the icon tests below match, as for OkOnly (0).
        picIcon.Image = SystemIcons.Information.ToBitmap

        ' Order matters: Exclamation (48) holds both the Question (32) and Critical (16) bits, so
        ' it must be tested before them. Traced: 48 fails the Information test (48 And 64 = 0) and
        ' passes the Exclamation test. Question Or YesNo = 36 gives 36 And 48 = 32, which fails
        ' Exclamation; then 36 And 32 = 32 picks the question icon.
        If (nStyleVal And MsgBoxStyle.Information) = MsgBoxStyle.Information Then

            picIcon.Image = SystemIcons.Information.ToBitmap

        ElseIf (nStyleVal And MsgBoxStyle.Exclamation) = MsgBoxStyle.Exclamation Then

            picIcon.Image = SystemIcons.Exclamation.ToBitmap

        ElseIf (nStyleVal And MsgBoxStyle.Question) = MsgBoxStyle.Question Then

            picIcon.Image = SystemIcons.Question.ToBitmap

        ElseIf (nStyleVal And MsgBoxStyle.Critical) = MsgBoxStyle.Critical Then

            picIcon.Image = SystemIcons.Error.ToBitmap

        End If

    End Sub
#End Region

#Region " SetExtraMessage "
    Private Sub SetExtraMessage(ByVal strExtraMessage As String)

        Dim intHeight As Integer

        intHeight = txtExtraMessage.Height

        ' An empty string hides both the extra text box and its label, and Tag stays False.
        If strExtraMessage = "" Then
            txtExtraMessage.Visible = False
            lblMoreInfo.Visible = False
        Else
            txtExtraMessage.Visible = True
            lblMoreInfo.Visible = True

            txtExtraMessage.Tag = True
            txtExtraMessage.Text = strExtraMessage
        End If

    End Sub
#End Region

#Region " SetLinksInfo "
    Private Sub SetLinksInfo()

        Dim intCounter As Integer = 1

        ' Any exception while the link is being set up is caught and dropped, so the dialog can
        ' still be shown without the link.
        Try
            LinkLabel1.Visible = True
            pbLink1.Visible = True
            LinkLabel1.Text = "More about the Windows 10 UTF-8 option"
            LinkLabel1.Links(0).LinkData = "https://support.example/utf8-option"
            LinkLabel1.Links.Add(0, CInt(LinkLabel1.Text), "https://support.example/utf8-option")

            intCounter = intCounter + 1

        Catch ex As Exception

        End Try
        Exit Sub

    End Sub
#End Region

#Region " LinkLabel_LinkClicked "
    Private Sub LinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' The AppStarting cursor shows while the shell launches the address. The click opens the
        ' same fixed address whatever LinkData the clicked link carries.
        Me.Cursor = Cursors.AppStarting
        Process.Start("https://support.example/licence-store-access")
        Me.Cursor = Cursors.Default

        Exit Sub

    End Sub
#End Region

#Region " Button Handlers "
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowHelp(m_strHelpLink)
    End Sub

    Private Sub ShowHelp(ByVal strHelpLink As String)
        Try
            Process.Start(strHelpLink)
        Catch ex As Exception
            ' The failure's message is shown under the dialog's own caption, and the dialog stays
            ' open.
            MsgBox("It was not possible to launch the help." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information, Me.Text)
        End Try
    End Sub

    Private _switchButtonOrder As Boolean

    Private Sub btnNoCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNoCancel.Click
        ' The result depends on the caption: exactly "Cancel" (case-sensitive) gives Cancel, and
        ' any other text, custom captions included, gives No.
        If btnNoCancel.Text = "Cancel" Then
            m_DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            m_DialogResult = System.Windows.Forms.DialogResult.No
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Records the same result as the No/Cancel button does when its caption is "Cancel".
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.DialogResult = DialogResult.OK
    End Sub

#End Region

End Class
