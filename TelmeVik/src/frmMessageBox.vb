Imports System.ComponentModel.Container
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Dialog built from caller-supplied texts and a size; the Visible button's designer DialogResult
''' is what ShowDialog returns.
''' </summary>
Public Class frmMessageBox
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeCustom lays out buttons for Ok, OkOnly, OkCancel, YesNo and RetryCancel.
    ''' </summary>
    Public Enum CustomMessageType As Integer
        '*********************************************************
        '   Enumeration Member   																   '
        '*********************************************************
        '	 Ok:			The dialog box message shows the ok button only.
        '	 OkCancel:  	The dialog box message shows the ok and cancel button.
        '	 OkOnly:		The dialog box message shows the ok button only.
        '	 YesNo:			The dialog box message shows the yes and no button.

        Ok = 0
        OkCancel = 1
        OkOnly = 2
        YesNo = 3
        RetryCancel = 4
    End Enum

    ''' <summary>
    ''' Any value without a matching case in InitializeCustom, NoneIcon included, leaves all four
    ''' icons hidden as the designer set them.
    ''' </summary>
    Public Enum CustomIconType As Integer
        '*********************************************************
        '   Enumeration Member   																   ' 
        '*********************************************************
        '	 NoneIcon:		The dialog box has no icon.
        '	 ErrorIcon:		The dialog box has error icon.
        '	 InformationIcon:	The dialog box has information icon.
        '	 QuestionIcon:		The dialog box has question mark icon.
        '	 WarningIcon:		The dialog box has warning icon.

        NoneIcon = 0
        ErrorIcon = 1
        InformationIcon = 2
        QuestionIcon = 3
        WarningIcon = 4
    End Enum

    Private m_enmButtonType As CustomMessageType
    Private m_strTitle As String
    Private m_strCaption As String
    Private m_strMessage As String
    Private m_msgIcon As CustomIconType
    Private m_strHelpURL As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    '******************************************************************
    '*  Pre          :   Takes following arguements:
    '*                          strCaption  : text to be displayed on the caption bar
    '*                          strTitle    : text, describing the title of the message
    '*                          strMessage  : the message to be displayed (can be a sentence or two)
    '*                          strQuestion : question to the user - what to do n check ; rather what to expect from the user.
    '*                          strHelpText : link to help
    '*                      enmBtnType  : Type of buttons to be displayed like Ok, Ok-Cancel etc.
    '*                          enmIconType : Icon to be displayed specifying the type of message
    '*                          formWidth   : width of the form
    '*                          formHeight  : height of the form
    '*                          
    '*  Description   :   calls initialize custom
    '******************************************************************
    Public Sub New(ByVal strCaption As String, ByVal strTitle As String, ByVal strMessage As String, ByVal strQuestion As String, ByVal strHelpText As String, _
                    ByVal strHelpURL As String, ByVal enmBtnType As frmMessageBox.CustomMessageType, ByVal enmIconType As frmMessageBox.CustomIconType, _
                        ByVal formWidth As Integer, ByVal formHeight As Integer)
        ' InitializeComponent must run before InitializeCustom, which resizes and moves the
        ' designer's controls.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        InitializeCustom(strCaption, strTitle, strMessage, strQuestion, strHelpText, strHelpURL, enmBtnType, enmIconType, formWidth, formHeight)
    End Sub

#End Region

#Region " Event Handlers "

    '******************************************************************
    '*  Description   :   Sets windows form property to user specified value
    '******************************************************************
    Private Sub InitializeCustom(ByVal strCaption As String, ByVal strTitle As String, ByVal strMessage As String, ByVal strQuestion As String, ByVal strHelpText As String, _
                                ByVal strHelpURL As String, ByVal enmBtnType As frmMessageBox.CustomMessageType, ByVal enmIconType As frmMessageBox.CustomIconType, _
                                ByVal formWidth As Integer, ByVal formHeight As Integer)

        Dim intLeft As Integer
        Dim intTop As Integer

        'initialse global variables
        m_strCaption = strCaption
        m_strTitle = strTitle
        m_strMessage = strMessage
        m_enmButtonType = enmBtnType
        m_msgIcon = enmIconType
        ' The question goes straight to its label; caption, title and message are held in fields
        ' and applied in Load.
        lblQues.Text = strQuestion
        m_strHelpURL = strHelpURL

        '   ----- Resize Form ------
        ClientSize = New System.Drawing.Size(formWidth, formHeight)
        '   ----- Resize Labels -----
        lblTitle.Size = New System.Drawing.Size(formWidth - 66, 16)

        '   ----- Initialize Message Label--------
        Dim intMessageHeight As Integer

        ' This leaves formHeight - 122 for the message, with btnOk at its designer height of 24.
        ' For example, a height of 196 gives 74. A form shorter than 122 gives zero or a negative
        ' height.
        intMessageHeight = formHeight - 18 - 20 - 20 - 28 - 28 - btnOk.Height - 18 + 34
        lblMessage.Size = New System.Drawing.Size((formWidth - 66), intMessageHeight)
        lblMessage.Location = New System.Drawing.Point(66, 35)
        ' The question sits directly under the message, at 35 + 74 = 109 for a height of 196.
        lblQues.Location = New System.Drawing.Point(66, (35 + intMessageHeight))
        lblQues.Size = New System.Drawing.Size(formWidth - 66, 16)


        '    -----Initialize Help Link -----
        lnkHelp.Location = New System.Drawing.Point(86, ((35 + intMessageHeight) + 20))
        ' The link starts 20 to the right of the 16-wide help icon at 66, so its width is
        ' formWidth - 86. For example, a width of 528 gives 442.
        lnkHelp.Size = New System.Drawing.Size(((formWidth - 66) - 14 - 6), 16)
        pbxHelp.Location = New System.Drawing.Point(66, (35 + intMessageHeight) + 20)
        lnkHelp.Text = strHelpText

        '*****************************************************************
        '   Position the user specified buttons on the message box      **
        '****************************************************************

        Select Case m_enmButtonType
            Case frmMessageBox.CustomMessageType.OkCancel
                btnOk.Visible = True
                btnCancel.Visible = True
                ' Me.Width is the outer width including borders, unlike formWidth, which sets
                ' ClientSize. The 4 is the gap between the two buttons. The "/" yields a Double,
                ' which is rounded to even on assignment to Integer. For example, an outer width
                ' of 534 gives (534 - 164 - 3) / 2 = 183.5, stored as 184.
                intLeft = ((Me.Width - (btnOk.Width + btnCancel.Width + 4)) - 3) / 2
                ' The button top is taken from the outer height, so it shifts with the border and
                ' caption height rather than with formHeight alone.
                intTop = Me.Height - btnOk.Height - 34 - 18
                btnOk.Location = New System.Drawing.Point(intLeft, intTop)
                btnCancel.Location = New System.Drawing.Point(intLeft + btnOk.Width + 4, intTop)

            Case frmMessageBox.CustomMessageType.RetryCancel
                btnRetry.Visible = True
                btnCancel.Visible = True
                ' Same centring as OkCancel, using the Retry button's width.
                intLeft = ((Me.Width - (btnRetry.Width + btnCancel.Width + 4)) - 3) / 2
                intTop = Me.Height - btnRetry.Height - 34 - 18
                btnRetry.Location = New System.Drawing.Point(intLeft, intTop)
                btnCancel.Location = New System.Drawing.Point(intLeft + btnRetry.Width + 4, intTop)

            Case frmMessageBox.CustomMessageType.YesNo
                btnYes.Visible = True
                btnNo.Visible = True
                ' Same centring as OkCancel, using the Yes button's width.
                intLeft = ((Me.Width - (btnYes.Width + btnNo.Width + 4)) - 3) / 2
                intTop = Me.Height - btnYes.Height - 34 - 18
                btnYes.Location = New System.Drawing.Point(intLeft, intTop)
                btnNo.Location = New System.Drawing.Point(intLeft + btnYes.Width + 4, intTop)

            Case frmMessageBox.CustomMessageType.Ok, frmMessageBox.CustomMessageType.OkOnly
                btnOk.Visible = True
                ' A single button is centred with no gap term.
                intLeft = (Me.Width - btnOk.Width - 3) / 2
                intTop = Me.Height - btnOk.Height - 34 - 18
                btnOk.Location = New System.Drawing.Point(intLeft, intTop)

        End Select

        'show specified icon 
        Select Case m_msgIcon
            Case frmMessageBox.CustomIconType.ErrorIcon
                pbxError.Visible = True

            Case frmMessageBox.CustomIconType.InformationIcon
                pbxInformation.Visible = True

            Case frmMessageBox.CustomIconType.QuestionIcon
                pbxQues.Visible = True

            Case frmMessageBox.CustomIconType.WarningIcon
                pbxWarning.Visible = True
        End Select

    End Sub

    '******************************************************************
    '*  Description  :   Sets the title n the message.
    '******************************************************************
    Private Sub frmMessageBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Until Load runs, the labels and caption still show the designer placeholder text.
        lblMessage.Text = m_strMessage
        lblTitle.Text = m_strTitle
        Text = m_strCaption
    End Sub

    '******************************************************************
    '*  Description  :   Returns Ok value when the OK button is clicked
    '******************************************************************
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    '******************************************************************
    '*  Description  : Returns Cancel value when the Cancel button is clicked 
    '******************************************************************
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    '******************************************************************
    '* Description  :       Returns Yes value when the Yes button is clicked
    '******************************************************************
    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Close()
    End Sub

    '******************************************************************
    '* Description   :       Returns No value when the No button is clicked
    '******************************************************************
    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
        Close()
    End Sub

    Private Sub lnkHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkHelp.LinkClicked
        ShowHelp(Me, m_strHelpURL)
    End Sub

    Private Sub btnRetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRetry.Click
        ' Setting DialogResult also ends a modal ShowDialog with Retry.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
        Close()
    End Sub
#End Region

End Class
