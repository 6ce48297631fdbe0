' A user control that shows pages from a compiled HTML help library, or a fallback blank page, in
' a WebBrowser, and keeps its own back/forward history instead of the browser's. DisplayGuidance
' builds an mk:@MSITStore URL and navigates to it. Each finished navigation then passes through
' DocumentCompleted, which records the URL in history unless the Back/Forward handlers flagged it
' as a history move. It also swaps in the blank page on DNS errors and refreshes the toolbar's
' enabled state. ResourcesPath and GuidanceLibName must be set before guidance or search is used,
' and ToolbarImageList must be assigned, or toolbar refreshes do nothing.
Imports System.Windows.Forms
Imports System.Collections.ObjectModel


<CLSCompliant(False)> _
Public Class ucGuidance
    Private m_strURL As String
    Private m_strGuidanceLibraryFileUrl As String
    Private m_strResourcesFilePath As String
    Private m_strGuidanceLibName As String
    Private m_strPageToShowID As String
    ''' <summary>
    ''' Visited URLs in a 1-based Collection, oldest first.
    ''' </summary>
    Private m_colHistory As New Collection
    ''' <summary>
    ''' 1-based index of the current entry in m_colHistory; it equals Count when the newest page is
    ''' shown.
    ''' </summary>
    Private m_intHistoryposition As Integer
    ''' <summary>
    ''' Only tested for Nothing in GreyOutToolbar, where it acts as a switch that enables toolbar
    ''' updates.
    ''' </summary>
    Private m_ilToolBar As ImageList
    Private m_enGuidanceType As GuidanceType
    Private mTTButton As ToolTip
    Private m_bEditorOpen As Boolean
    ''' <summary>
    ''' Set by Back/Forward so the next DocumentCompleted skips recording that URL.
    ''' </summary>
    Private m_bJustBrowsing As Boolean = False
    ''' <summary>
    ''' Set when a history move lands on a ".tmp" URL, so the following ordinary completion is not
    ''' recorded either.
    ''' </summary>
    Private m_bTempFileDoubleBrowse As Boolean = False
    ''' <summary>
    ''' True while the blank page is being loaded, so a DNS error from the blank page itself does
    ''' not start another blank-page load.
    ''' </summary>
    Private m_bDisplayingBlankPage As Boolean

    Private m_strBlankURL As String

    ''' <summary>
    ''' Compared against the browser's document title to decide whether Home is shown.
    ''' </summary>
    Public Const STR_GUIDANCE_HOME As String = "Home - Guidance and support - QUAVOVEX Contract Administrator"

    Public Event SynchWithEditor()
    Public Event ShowMeTheStartupPage()
    Public Event DocumentTitleChangeCommand(ByVal strNewTitle As String)

    Public Sub New()
        InitializeComponent()
        ' Images are fetched by key, so imgListToolbar must contain "back", "forward", "home" and
        ' "search".
        cmdBack.Image = Me.imgListToolbar.Images.Item("back")
        cmdForward.Image = Me.imgListToolbar.Images.Item("forward")
        cmdHome.Image = Me.imgListToolbar.Images.Item("home")
        cmdSearch.Image = Me.imgListToolbar.Images.Item("search")
        Call InitializeCustom()
    End Sub

    Public Property ToolbarImageList() As ImageList
        Get
            Return m_ilToolBar
        End Get
        Set(ByVal value As ImageList)
            m_ilToolBar = value
        End Set
    End Property


    Public Property EditorOpen() As Boolean
        Get
            Return m_bEditorOpen
        End Get
        Set(ByVal value As Boolean)
            m_bEditorOpen = value
            ' Refreshing here makes the Synch button follow the editor state at once.
            Call Me.GreyOutToolbar()
        End Set
    End Property

    Public Property GuidanceViewType() As GuidanceType
        Get
            Return m_enGuidanceType
        End Get
        Set(ByVal value As GuidanceType)
            m_enGuidanceType = value
        End Set
    End Property

    Public Property ResourcesPath() As String
        Get
            Return m_strResourcesFilePath
        End Get
        Set(ByVal value As String)
            m_strResourcesFilePath = value
        End Set
    End Property


    ''' <summary>
    ''' Sets the guidance library name used to display guidance
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property GuidanceLibName() As String
        Get
            Return m_strGuidanceLibName
        End Get
        Set(ByVal value As String)
            m_strGuidanceLibName = value
            GreyOutToolbar()
        End Set
    End Property

    Public Property BlankURL() As String
        Get
            Return m_strBlankURL
        End Get
        Set(ByVal value As String)
            ' A new blank URL has not been displayed yet, so the in-progress flag is reset.
            m_bDisplayingBlankPage = False
            m_strBlankURL = value
        End Set
    End Property

    Private Sub InitializeCustom()
        Call InitToolTips()
    End Sub

    ''' <summary>
    ''' Only "Guidance" and "Support" are recognised; any other value leaves the title panel
    ''' unchanged. The Load handler also sets pnlTitle.BackColor, so whichever runs later wins.
    ''' </summary>
    Public Sub setTitle(ByVal strValue As String)
        Select Case strValue
            Case "Guidance"
                pnlTitle.BackColor = Drawing.Color.FromArgb(CType(255, Byte), CType(89, Byte), CType(43, Byte), CType(95, Byte))
                pbTitle.Image = My.Resources.Resources.guidance_txt
            Case "Support"
                pnlTitle.BackColor = Drawing.Color.FromArgb(CType(255, Byte), CType(0, Byte), CType(185, Byte), CType(215, Byte))
                pbTitle.Image = My.Resources.Resources.support_txt
        End Select
    End Sub

    Private Sub InitToolTips()
        mTTButton = New ToolTip
        mTTButton.ShowAlways = True
    End Sub

    Public Sub DisplayBlankPage()
        m_bDisplayingBlankPage = True
        m_strURL = m_strBlankURL
        Call Me.NavigateTo(m_strURL)
    End Sub

    Public Sub DisplayGuidance(ByVal strPageToShowID As String)
        ' Path and library name are joined with no separator, so ResourcesPath must end in one.
        ' For example, "C:\Res\" and "guide.chm" with ID "intro" give
        ' "mk:@MSITStore:C:\Res\guide.chm::/intro.htm".
        m_strGuidanceLibraryFileUrl = "mk:@MSITStore:" & m_strResourcesFilePath & m_strGuidanceLibName
        m_strPageToShowID = strPageToShowID
        ' An empty page ID shows the blank page instead of a library page.
        If strPageToShowID = "" Then
            DisplayBlankPage()
        Else
            Call Me.NavigateTo(m_strGuidanceLibraryFileUrl & "::/" & m_strPageToShowID & ".htm")
        End If
    End Sub

    Sub NavigateTo(ByVal strURL As String)
        Me.WebBrowser1.Navigate(strURL)
    End Sub


    Private Sub ShowHomePage()
        RaiseEvent ShowMeTheStartupPage()
    End Sub

    Private Function DoesFileExist(ByVal filepath As String) As Boolean
        If System.IO.File.Exists(filepath) Then
            DoesFileExist = True
        Else
            DoesFileExist = False
        End If
    End Function

    Private Function IsLibSelected() As Boolean
        ' Uses the same path concatenation as DisplayGuidance, so it is true only when that exact
        ' file exists.
        If System.IO.File.Exists(m_strResourcesFilePath & m_strGuidanceLibName) = True Then
            IsLibSelected = True
        Else
            IsLibSelected = False
        End If
    End Function

    Private Function IsAtHome() As Boolean
        If WebBrowser1.DocumentTitle = STR_GUIDANCE_HOME Then
            IsAtHome = True
        Else
            IsAtHome = False
        End If
    End Function

    ''' <summary>
    ''' Appends a URL the way a browser does. If the position is behind the end after going Back,
    ''' the later entries are dropped first. For example, with history A,B,C at position 2, adding D
    ''' gives A,B,D at position 3. Any exception is swallowed, so history can silently stay
    ''' unchanged.
    ''' </summary>
    Private Sub AddToHistory(ByVal strURL As String)
        Dim colTemp As New Collection
        Dim intCount As Integer

        Try
            If m_colHistory Is Nothing Then
                m_colHistory = New Collection
            End If
            If m_intHistoryposition <> m_colHistory.Count Then
                ' Collection items are 1-based, so entries 1 to position are the ones kept.
                For intCount = 1 To m_intHistoryposition
                    colTemp.Add(m_colHistory.Item(intCount))
                Next intCount
                m_colHistory = colTemp
            End If
            m_colHistory.Add(strURL)
            m_intHistoryposition = m_colHistory.Count
        Catch ex As Exception
            'Ignore
        End Try
    End Sub

    Private Function HasHistory() As Boolean
        Try
            If m_colHistory.Count > 0 Then
                HasHistory = True
            Else
                HasHistory = False
            End If
        Catch ex As Exception
            HasHistory = False
        End Try
    End Function

    ''' <summary>
    ''' Back is possible only when there is an entry before the current one, that is, position 2 or
    ''' higher.
    ''' </summary>
    Private Function CanGoBackInHistory() As Boolean
        If m_colHistory Is Nothing Then
            CanGoBackInHistory = False
        ElseIf m_intHistoryposition <= 1 Then
            CanGoBackInHistory = False
        Else
            CanGoBackInHistory = True
        End If
    End Function

    Private Function CanGoForwardInHistory() As Boolean
        If m_colHistory Is Nothing Then
            CanGoForwardInHistory = False
        ElseIf m_intHistoryposition = m_colHistory.Count Then
            CanGoForwardInHistory = False
        Else
            CanGoForwardInHistory = True
        End If
    End Function

    ''' <summary>
    ''' Sets Search from whether the library file exists, Home from whether the home title is shown,
    ''' and Synch from EditorOpen. It exits early when no ImageList is assigned, and errors are
    ''' ignored.
    ''' </summary>
    Private Sub GreyOutToolbar()
        Try
            If m_ilToolBar Is Nothing Then
                Exit Sub
            End If
            If IsLibSelected() = True Then
                cmdSearch.Enabled = True
            Else
                cmdSearch.Enabled = False
            End If
            If IsAtHome() = True Then
                cmdHome.Enabled = False
            Else
                cmdHome.Enabled = True
            End If
            If m_bEditorOpen = True Then
                cmdSynch.Enabled = True
            Else
                cmdSynch.Enabled = False
            End If
        Catch ex As Exception
            ' Ignore
        End Try
    End Sub

    Private Sub ShowSearchHelp()
        If Me.IsLibSelected Then
            ' HelpNavigator.Find opens the help file's search view, so it runs only when the
            ' library file exists.
            System.Windows.Forms.Help.ShowHelp(Me, m_strResourcesFilePath & m_strGuidanceLibName, HelpNavigator.Find, "")
        End If
    End Sub


    ''' <summary>
    ''' True only when the cursor lies strictly inside the label's client bounds; otherwise the
    ''' function returns the Boolean default, False.
    ''' </summary>
    Private Function IsMouseOverButton(ByVal sender As System.Windows.Forms.LinkLabel) As Boolean
        With sender
            If sender.PointToClient(Cursor.Position).X > 0 And sender.PointToClient(Cursor.Position).X < sender.Width Then
                If sender.PointToClient(Cursor.Position).Y > 0 And sender.PointToClient(Cursor.Position).Y < sender.Height Then
                    IsMouseOverButton = True
                End If
            End If
        End With
    End Function

    Public Sub loadTheme(ByVal clrColorDark As System.Drawing.Color, ByVal clrColorLight As System.Drawing.Color, ByVal clrColorGray As System.Drawing.Color)

    End Sub

    Private Sub ucGuidance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The host is asked for the start page first. The panels then take the default ToolStrip
        ' renderer's gradient colour so they blend with the toolbar.
        ShowHomePage()
        Dim toolstrip As New ToolStrip
        Dim renderer As ToolStripProfessionalRenderer = CType(toolstrip.Renderer, ToolStripProfessionalRenderer)
        Me.pnlTop.BackColor = renderer.ColorTable.ToolStripGradientMiddle
        Me.pnlTitle.BackColor = renderer.ColorTable.ToolStripGradientMiddle
    End Sub

    Public Sub ShowTopPanel()
        ' The title panel is 24 high and the ToolStrip sits at y=24 just below it, with pnlTop
        ' tall enough to hold both.
        Me.pnlTop.Height = 49
        Me.pnlTitle.Height = 24
        Me.ToolStrip1.Location = New Point(0, 24)
    End Sub

    Public Sub ShowBottomSpace()
        Me.Panel1.Visible = True
    End Sub

#Region " WebBrowser "


    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Try
            Dim documentObj As HtmlDocument
            ' Set a reference to the active HTML document
            documentObj = CType(sender.document, HTMLDocument)
            If documentObj Is Nothing = False Then

                If documentObj.Url.ToString <> "" Then
                    ' InStr returning 1 means the URL starts with the system's DNS error resource
                    ' page, compared case-insensitively. If the blank page itself failed, the flag
                    ' is cleared and nothing more happens, which stops a retry loop. Otherwise the
                    ' blank page replaces the error. Exit Sub skips the toolbar refresh.
                    If InStr(documentObj.Url.ToString, "res://" & Environment.GetFolderPath(Environment.SpecialFolder.System) & "\shdoclc.dll/dnserror.htm", CompareMethod.Text) = 1 Then
                        If m_bDisplayingBlankPage = True Then
                            m_bDisplayingBlankPage = False
                        Else
                            Me.DisplayBlankPage()
                        End If
                        Exit Sub
                    Else
                        ' A Back/Forward load consumes its flag without touching history, because
                        ' the position was already moved by the click handler.
                        If m_bJustBrowsing = True Then
                            m_bJustBrowsing = False
                            If documentObj.Url.ToString.Substring(documentObj.Url.ToString.Length - 4) = ".tmp" Then
                                m_bTempFileDoubleBrowse = True
                            End If
                        Else
                            ' Pending window messages are processed before the URL is recorded.
                            Application.DoEvents()
                            ' After a ".tmp" history move, one ordinary completion is skipped and
                            ' the flag is cleared.
                            If m_bTempFileDoubleBrowse = False Then
                                AddToHistory(documentObj.Url.ToString)
                            Else
                                m_bTempFileDoubleBrowse = False
                            End If
                        End If
                    End If
                    GreyOutToolbar()
                End If
            End If
        Catch ex As Exception
            'Ignore
        End Try
    End Sub


    Private Sub WebBrowser1_DocumentTitleChanged(sender As Object, e As EventArgs) Handles WebBrowser1.DocumentTitleChanged
        Dim strTitle As String
        strTitle = Me.WebBrowser1.Document.Title
        ' An empty title is ignored, so the clear below, or any change event with no title, does
        ' not raise the event again.
        If strTitle = "" Then
            Exit Sub
        End If
        RaiseEvent DocumentTitleChangeCommand(strTitle)

        ' Clearing the title after forwarding means the host receives each new title once.
        Me.WebBrowser1.Document.Title = ""
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click

        If Not WebBrowser1.Document Is Nothing Then
            'Excludes error if WebBrowser does not have any 'document' data yet
            If CanGoBackInHistory() Then
                ' The flag must be set before navigating so DocumentCompleted does not add the
                ' revisited URL as a new entry. Decrementing first means position 3 loads entry 2.
                m_bJustBrowsing = True
                m_intHistoryposition = m_intHistoryposition - 1
                NavigateTo(CStr(m_colHistory.Item(m_intHistoryposition)))
            End If
        End If
    End Sub

    Private Sub cmdForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForward.Click

        If Not WebBrowser1.Document Is Nothing Then
            'Excludes error if WebBrowser does not have any 'document' data yet
            If CanGoForwardInHistory() Then
                ' As with Back, the flag is set before navigating. Position 2 of 3 moves to 3 and
                ' loads that entry.
                m_bJustBrowsing = True
                m_intHistoryposition = m_intHistoryposition + 1
                NavigateTo(CStr(m_colHistory.Item(m_intHistoryposition)))
            End If
        End If
    End Sub
#End Region

    Private Sub cmdHome_Click(sender As Object, e As EventArgs) Handles cmdHome.Click
        Call Me.ShowHomePage()
    End Sub

    Private Sub cmdSearch_Click(sender As Object, e As EventArgs) Handles cmdSearch.Click
        Me.ShowSearchHelp()
    End Sub

    Private Sub cmdSynch_Click(sender As Object, e As EventArgs) Handles cmdSynch.Click
        Try
            ' Exceptions thrown by the host's handler are swallowed so a failed sync does not
            ' propagate.
            RaiseEvent SynchWithEditor()
        Catch ex As Exception
            ' Ignore
        End Try
    End Sub


    Public Sub Highlight()

    End Sub
End Class
