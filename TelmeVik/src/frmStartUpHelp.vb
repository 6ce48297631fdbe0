' Hosts a web browser that works in one of three modes, chosen before a page loads. In the default
' mode it shows the welcome page inside the compiled help file and gives each loaded page an inset
' border. In ReturnXML mode it reads library XML from the loaded page and closes. In
' LaunchOnlineCheck mode it fills and submits a form on the page with the values from
' SetOnlineVariables, then closes. Callers must set OnlineSetting and the online values before
' navigating through OnlineXMLPath, because DocumentCompleted reads them.
Option Compare Text
Option Explicit On
Public Class frmStartUpHelp
    'For online support
    Public Enum QUAVOVEXOnlineSetting
        None
        ReturnXML
        LaunchOnlineCheck
    End Enum
    Private m_bExit As Boolean = False
    Private m_boolFileNotFound As Boolean = False
    Private m_strGuidanceFilePath As String
    Private m_strQUAVOVEXPlusFilePath As String
    Private m_strHelpFilePath As String

    ''' <summary>
    ''' Read on every DocumentCompleted to pick which completion handler runs; None gives the
    ''' help-page behaviour.
    ''' </summary>
    Private m_enOnlineSetting As QUAVOVEXOnlineSetting = QUAVOVEXOnlineSetting.None
    Private m_strUserName As String
    Private m_strLicenceInfo As String
    Private m_strLibraryInfo As String
    Private m_strOnlineXML As String

    'Constructor
    Public Sub New()
        MyBase.new()
        Me.InitializeComponent()
        'Add any initialization after the InitializeComponents() call

        Me.InitialiseCustom()
    End Sub

    Friend Sub InitialiseCustom()
        Me.Icon = GetFormIcon()
    End Sub

    Friend WriteOnly Property GuidanceFilePath() As String
        Set(ByVal Value As String)
            m_strGuidanceFilePath = Value
        End Set
    End Property

    Friend WriteOnly Property QUAVOVEXPlusFilePath() As String
        Set(ByVal Value As String)
            m_strQUAVOVEXPlusFilePath = Value
        End Set
    End Property

    Friend WriteOnly Property HelpFilePath() As String
        Set(ByVal Value As String)
            m_strHelpFilePath = Value
        End Set
    End Property

    Friend WriteOnly Property OnlineSetting() As QUAVOVEXOnlineSetting
        Set(ByVal Value As QUAVOVEXOnlineSetting)
            m_enOnlineSetting = Value
        End Set
    End Property

    ''' <summary>
    ''' Navigation starts as soon as this is set, so OnlineSetting and SetOnlineVariables must
    ''' already be set.
    ''' </summary>
    Friend WriteOnly Property OnlineXMLPath() As String
        Set(ByVal value As String)
            Me.wbWebBrowser.Navigate(value)
        End Set
    End Property

    ''' <summary>
    ''' Filled only by DoReturnXMLComplete; it stays Nothing if the mode was not ReturnXML or the
    ''' element could not be read.
    ''' </summary>
    Friend ReadOnly Property OnlineXML() As String
        Get
            Return m_strOnlineXML
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes the checkbox directly, so the value is only meaningful while the form's
    ''' controls exist.
    ''' </summary>
    Public Property DontShowMe() As Boolean
        Get
            Return (Me.chkDoNotShowMeAgain.Checked)
        End Get
        Set(ByVal Value As Boolean)
            Me.chkDoNotShowMeAgain.Checked = Value
        End Set
    End Property

    Friend Sub SetOnlineVariables(ByVal username As String, ByVal licInfo As String, ByVal libInfo As String)
        m_strUserName = username
        m_strLicenceInfo = licInfo
        m_strLibraryInfo = libInfo

    End Sub

    Friend Sub LoadStartUpPage()
        Dim strHelpFilePath As String = System.IO.Path.Combine(CAFgenConsts.modPublicValues.GlobalResourcesPath, "CA_Help.chm")

        Me.Text = "Welcome to QUAVOVEX Contract Administrator"

        ' The check uses the global resources path, while the page is opened from the path built
        ' below.
        If System.IO.File.Exists(strHelpFilePath) = True Then
            Try
                Dim strHelpFilePathCA As String
                ' The assembly's file name is cut from its location to leave its folder. For
                ' example, "C:\Prog\App.exe" has its last "\" at index 7, so 3+4=7 characters are
                ' removed from index 8, leaving "C:\Prog\". The +4 covers a four-character
                ' extension such as ".exe".
                strHelpFilePathCA = System.Reflection.Assembly.GetExecutingAssembly().Location.Remove(System.Reflection.Assembly.GetExecutingAssembly().Location.LastIndexOf("\") + 1, System.Reflection.Assembly.GetExecutingAssembly().GetName.Name.Length + 4) & "Resources\CA_Help.chm"
                ' The mk:@MSITStore: scheme opens a page stored inside a .chm file.
                Me.wbWebBrowser.Navigate("mk:@MSITStore:" & strHelpFilePathCA & "::/welcome_none.htm")

            Catch ex As Exception

            End Try
        Else
            ' The Load handler reads this flag and closes the form, so this method must run before
            ' the form is shown.
            m_boolFileNotFound = True
        End If
    End Sub

#Region " Private Procedures "

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub wbWebBrowser_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbWebBrowser.DocumentCompleted

        Select Case m_enOnlineSetting
            Case QUAVOVEXOnlineSetting.ReturnXML
                DoReturnXMLComplete()
                Exit Sub
            Case QUAVOVEXOnlineSetting.LaunchOnlineCheck
                DoOnlineComplete()
                Exit Sub
            Case Else
                If m_bExit = False Then
                    With Me.wbWebBrowser
                        If Not .Document Is Nothing AndAlso .ReadyState = WebBrowserReadyState.Complete Then
                            ' The border is prepended when the body has no style, or when its
                            ' style does not begin with "BORDER-RIGHT:".
                            If .Document.Body.Style Is Nothing OrElse _
                                .Document.Body.Style.IndexOf("BORDER-RIGHT:") <> 0 Then

                                Me.wbWebBrowser.Document.Body.Style = _
                                    "border-style: inset; border-width: 2px; " & _
                                    Me.wbWebBrowser.Document.Body.Style
                            End If
                        End If
                    End With
                End If
        End Select

    End Sub

    Private Sub DoOnlineComplete()
        With Me.wbWebBrowser
            If Not .Document Is Nothing AndAlso .ReadyState = WebBrowserReadyState.Complete Then
                ' DomElement is used late-bound to set the input values directly.
                .Document.GetElementById("inpUserId2").DomElement.value = m_strUserName
                .Document.GetElementById("inpUniqueId2").DomElement.value = m_strLicenceInfo
                .Document.GetElementById("inpSubscribersXmlDetails2").DomElement.value = m_strLibraryInfo
                .Document.GetElementById("frmCheckFiles").DomElement.action = "https://www.vendor.example/support/update.asp"
                .Document.GetElementById("frmCheckFiles").DomElement.submit()

            End If
        End With
        ' The form closes straight after submitting, whether or not the document was ready.
        Me.Close()

    End Sub
    Private Sub DoReturnXMLComplete()
        With Me.wbWebBrowser
            If Not .Document Is Nothing AndAlso .ReadyState = WebBrowserReadyState.Complete Then
                Try
                    ' If the element is missing, the exception is swallowed and OnlineXML keeps
                    ' its previous value.
                    m_strOnlineXML = .Document.GetElementById("xmlQUAVOVEXLibraryData").DomElement.xml
                Catch ex As Exception

                End Try

            End If
        End With
        Me.Close()

    End Sub

    Public Sub cancelRunFix()
        MessageBox.Show(Me, "No changes have made to your registry files", "Registry not edited", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    Private Sub wbWebBrowser_TitleChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbWebBrowser.DocumentTitleChanged
        If e Is Nothing Then
            Exit Sub
        End If

        ' The title acts as a command. For example, "0||contract.htm" splits into
        ' {"0","contract.htm"} and opens that help topic. A title with no "||" gives one element
        ' and is ignored.
        Dim astrValues() As String = Split(wbWebBrowser.DocumentTitle, "||")

        If astrValues.Length = 1 Then
            Exit Sub
        End If

        If astrValues(0) = "0" Then
            If (astrValues.Length >= 2) Then
                Dim strDocName As String = astrValues(1)

                ShowHTMLHelp(strDocName)
            End If
        End If
    End Sub

    Private Sub ShowHTMLHelp(ByVal value As String)
        Try
            ' Any failure to open the help, such as a missing file, is reported to the user with
            ' the exception message instead of being thrown.
            Help.ShowHelp(Me, CAFgenConsts.modPublicValues.GlobalResourcesPath & "CA_Help.chm", _
                            value)

        Catch ex As Exception
            MsgBox("It was not possible to launch the help." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Information, "QUAVOVEX Contract Administrator")
        End Try
    End Sub

    Private Sub frmStartUpHelp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If m_boolFileNotFound = True Then
            Me.Close()
        End If
    End Sub

    Private Sub frmStartUpHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 always opens the general welcome topic, whatever page is currently shown.
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            Call ShowHTMLHelp("welcome.htm")
        End If
    End Sub

#End Region
End Class
