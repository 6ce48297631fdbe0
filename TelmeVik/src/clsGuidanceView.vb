' Coordinates two guidance browser controls, an upper form-guidance pane and a lower field-support
' pane, and routes the contract type of the current job to the compiled help library both panes
' read from. The host passes in the panel and both controls, and the constructor configures them
' and opens each pane's startup page. Link commands raised by the panes either come back here to
' pick a contract's library and topic, or are re-raised as SynchWithEditor, ShowHelp or
' ShowWebsite for the host to handle. Text comparison is in force, so every Select Case on
' contract names or commands below ignores case, and "jct 98" selects the same branch as "JCT 98".
Option Compare Text

Imports SynoNia
Imports CAFgenConsts.modPublicValues
Imports ZentaLio
Imports ZentaLio.modPublicValues

Public Class clsGuidanceView
    ''' <summary>
    ''' Upper pane; its DocumentTitleChangeCommand and ShowMeTheStartupPage events arrive through
    ''' the WithEvents handlers at the end of the class.
    ''' </summary>
    Private WithEvents m_ucGuidanceForm As ucGuidance
    ''' <summary>
    ''' Lower pane; its commands are handled separately from the upper pane's, and only help and
    ''' website commands are acted on.
    ''' </summary>
    Private WithEvents m_ucGuidanceField As ucGuidance
    Private WithEvents m_pnlGuidanceView As Panel
    Private m_pnlGuidanceViewTopSlug As Panel
    Private WithEvents m_lblGuidanceTitle As Label
    Private m_strTitleOriginal As String
    Private m_strStartPageLocation As String
    ''' <summary>
    ''' Set while the upper pane shows its startup page and cleared once a guidance key is displayed
    ''' there.
    ''' </summary>
    Private m_bShowingFormStartup As Boolean = False
    ''' <summary>
    ''' Same meaning as the flag above, for the lower pane.
    ''' </summary>
    Private m_bShowingFieldStartup As Boolean = False
    Private m_pnlMainSlug As Panel
    Private m_ilImageList As ImageList
    Private m_ttToolTip As New ToolTip

    ''' <summary>
    ''' Raised when either pane raises its own SynchWithEditor, so the host needs only one handler
    ''' for both.
    ''' </summary>
    Friend Event SynchWithEditor()
    Friend Event ShowHelp()
    ''' <summary>
    ''' Carries the pane's command string unchanged, so the host decides which web page to open from
    ''' names such as "cmdShowContactUs".
    ''' </summary>
    Friend Event ShowWebsite(strCommand As String)

    ' -- CONSTRUCTOR

    <CLSCompliant(False)>
    Public Sub New(pnlGView As Panel,
                   ByRef objGuidA As ucGuidance,
                   ByRef objGuidB As ucGuidance,
                   objImageList As ImageList,
                   objImageListToolbar As ImageList)

        ' Both controls are handed in by the caller, so this class configures them but does not
        ' create them.
        m_pnlGuidanceView = pnlGView

        ' Setup form guidance
        m_ucGuidanceForm = objGuidA
        m_ucGuidanceForm.ToolbarImageList = objImageListToolbar
        m_ucGuidanceForm.ResourcesPath = CAFgenConsts.modPublicValues.GlobalResourcesPath
        m_ucGuidanceForm.GuidanceViewType = ZentaLio.modPublicValues.GuidanceType.gtForm
        m_ucGuidanceForm.setTitle("Guidance")

        ' Setup field guidance
        m_ucGuidanceField = objGuidB
        m_ucGuidanceField.ToolbarImageList = objImageListToolbar
        m_ucGuidanceField.ResourcesPath = CAFgenConsts.modPublicValues.GlobalResourcesPath
        m_ucGuidanceField.GuidanceViewType = ZentaLio.modPublicValues.GuidanceType.gtField
        m_ucGuidanceField.setTitle("Support")

        m_ilImageList = objImageList

        m_strStartPageLocation = modPublicMethods.GetResTempPath("StartGuidance.htm")

        ' Both panes show their startup pages as soon as the object exists, before any contract
        ' library has been chosen.
        ShowFormStartupPage()
        ShowFieldStartupPage()

    End Sub

    ''' <summary>
    ''' Both panes always get the same open state, so they agree on whether an editor is available.
    ''' </summary>
    Friend Sub EditorOpened()
        m_ucGuidanceForm.EditorOpen = True
        m_ucGuidanceField.EditorOpen = True
    End Sub

    Friend Sub EditorClosed()
        m_ucGuidanceForm.EditorOpen = False
        m_ucGuidanceField.EditorOpen = False
    End Sub

    Friend Sub ShowGuidanceMax()
        ' -- show the guidance view at a minimum width when asked to show text
        If m_pnlGuidanceView.Width < 250 Then
            m_pnlGuidanceView.Width = 250
        End If
    End Sub

    ''' <summary>
    ''' Maps a contract form name to the help library file and gives both panes the same file.
    ''' Drafting variants share the base form's library, so "ICD 05" and "IC 05" both give IC05.chm.
    ''' A name that no branch matches sets an empty library name.
    ''' </summary>
    Friend Sub setGuidanceLibraryName(ByVal strContractForm As String)

        Select Case strContractForm
            Case "JCT 98"
                m_ucGuidanceForm.GuidanceLibName = "JCT98.chm"
                m_ucGuidanceField.GuidanceLibName = "JCT98.chm"
            Case "SBC 05"
                m_ucGuidanceForm.GuidanceLibName = "SBC05.chm"
                m_ucGuidanceField.GuidanceLibName = "SBC05.chm"
            Case "IFC 98"
                m_ucGuidanceForm.GuidanceLibName = "IFC98.chm"
                m_ucGuidanceField.GuidanceLibName = "IFC98.chm"
            Case "IC 05", "ICD 05"
                m_ucGuidanceForm.GuidanceLibName = "IC05.chm"
                m_ucGuidanceField.GuidanceLibName = "IC05.chm"
            Case "MW 98"
                m_ucGuidanceForm.GuidanceLibName = "MW98.chm"
                m_ucGuidanceField.GuidanceLibName = "MW98.chm"
            Case "MW 05", "MWD 05"
                m_ucGuidanceForm.GuidanceLibName = "MW05.chm"
                m_ucGuidanceField.GuidanceLibName = "MW05.chm"
            Case "OTHER"
                m_ucGuidanceForm.GuidanceLibName = "GEN07.chm"
                m_ucGuidanceField.GuidanceLibName = "GEN07.chm"
            Case "MW/SCOT 05", "MWD/SCOT 05"
                m_ucGuidanceForm.GuidanceLibName = "MWSCOT05.chm"
                m_ucGuidanceField.GuidanceLibName = "MWSCOT05.chm"
            Case "SBC/SCOT 05"
                m_ucGuidanceForm.GuidanceLibName = "SBCSCOT05.chm"
                m_ucGuidanceField.GuidanceLibName = "SBCSCOT05.chm"
            Case "DB 05"
                m_ucGuidanceForm.GuidanceLibName = "DB05.chm"
                m_ucGuidanceField.GuidanceLibName = "DB05.chm"
            Case "IC 11", "ICD 11"
                m_ucGuidanceForm.GuidanceLibName = "IC11.chm"
                m_ucGuidanceField.GuidanceLibName = "IC11.chm"
            Case "SBC 11"
                m_ucGuidanceForm.GuidanceLibName = "SBC11.chm"
                m_ucGuidanceField.GuidanceLibName = "SBC11.chm"
            Case "MW 11", "MWD 11"
                m_ucGuidanceForm.GuidanceLibName = "MW11.chm"
                m_ucGuidanceField.GuidanceLibName = "MW11.chm"
            Case "MW/SCOT 11", "MWD/SCOT 11"
                m_ucGuidanceForm.GuidanceLibName = "MWSCOT11.chm"
                m_ucGuidanceField.GuidanceLibName = "MWSCOT11.chm"
            Case "SBC/SCOT 11"
                m_ucGuidanceForm.GuidanceLibName = "SBCSCOT11.chm"
                m_ucGuidanceField.GuidanceLibName = "SBCSCOT11.chm"
            Case "DB 11"
                m_ucGuidanceForm.GuidanceLibName = "DB11.chm"
                m_ucGuidanceField.GuidanceLibName = "DB11.chm"
            Case "IC 16", "ICD 16"
                m_ucGuidanceForm.GuidanceLibName = "IC16.chm"
                m_ucGuidanceField.GuidanceLibName = "IC16.chm"
            Case "SBC 16"
                m_ucGuidanceForm.GuidanceLibName = "SBC16.chm"
                m_ucGuidanceField.GuidanceLibName = "SBC16.chm"
            Case "MW 16", "MWD 16"
                m_ucGuidanceForm.GuidanceLibName = "MW16.chm"
                m_ucGuidanceField.GuidanceLibName = "MW16.chm"
            Case "MW/SCOT 16", "MWD/SCOT 16"
                m_ucGuidanceForm.GuidanceLibName = "MWSCOT16.chm"
                m_ucGuidanceField.GuidanceLibName = "MWSCOT16.chm"
            Case "SBC/SCOT 16"
                m_ucGuidanceForm.GuidanceLibName = "SBCSCOT16.chm"
                m_ucGuidanceField.GuidanceLibName = "SBCSCOT16.chm"
            Case "DB 16"
                m_ucGuidanceForm.GuidanceLibName = "DB16.chm"
                m_ucGuidanceField.GuidanceLibName = "DB16.chm"
            Case Else
                ' Clears any previously chosen library, so an unknown form does not leave the last
                ' contract's file in place.
                m_ucGuidanceForm.GuidanceLibName = ""
                m_ucGuidanceField.GuidanceLibName = ""
        End Select

        ' Built the same way whatever library was chosen: the mk:@MSITStore prefix addresses a
        ' page inside a compiled help file, here blank.htm within IFC98.chm in the global
        ' resources folder.
        Dim strBlankURL = "mk:@MSITStore:" & CAFgenConsts.modPublicValues.GlobalResourcesPath & "IFC98.chm::/blank.htm"
        m_ucGuidanceForm.BlankURL = strBlankURL
        m_ucGuidanceField.BlankURL = strBlankURL

    End Sub

    ''' <summary>
    ''' Shows a topic key in the upper pane and marks that pane as no longer showing its startup
    ''' page.
    ''' </summary>
    Public Sub DisplayFormGuidance(strTitle As String, strKey As String)

        m_ucGuidanceForm.DisplayGuidance(strKey)
        m_bShowingFormStartup = False

    End Sub

    Public Sub DisplayFieldGuidance(strTitle As String, strKey As String)

        m_ucGuidanceField.DisplayGuidance(strKey)
        m_bShowingFieldStartup = False

    End Sub

    Friend Sub ShowFormStartupPage()

        ' The flag is set before navigating, so it stays true even when the navigation below
        ' throws and is suppressed.
        m_bShowingFormStartup = True

        Try
            m_ucGuidanceForm.NavigateTo(CAFgenConsts.modPublicValues.GlobalResourcesPath & "StartGuidanceTop.htm")
        Catch Exc As Exception
            ' -- supressing, as this is just extra 
        End Try

    End Sub

    Friend Sub ShowFieldStartupPage()

        ' As in ShowFormStartupPage, the flag is set first and a failed navigation is ignored.
        m_bShowingFieldStartup = True

        Try
            m_ucGuidanceField.NavigateTo(CAFgenConsts.modPublicValues.GlobalResourcesPath & "StartGuidanceEditorial.htm")
        Catch Exc As Exception
            ' -- supressing, as this is just extra 
        End Try

    End Sub

    ''' <summary>
    ''' Applies the palette's dark colour to both slug panels and passes dark, white and the blue
    ''' background to each pane's own theming.
    ''' </summary>
    Friend Sub loadTheme(objCP As SynoNia.ColourPalette)

        m_pnlMainSlug.BackColor = objCP.CAF_Dark
        m_pnlGuidanceViewTopSlug.BackColor = objCP.CAF_Dark
        m_ucGuidanceForm.loadTheme(objCP.CAF_Dark, Color.White, objCP.BlueBackground)
        m_ucGuidanceField.loadTheme(objCP.CAF_Dark, Color.White, objCP.BlueBackground)

    End Sub

    Private Sub m_ucGuidanceForm_SynchWithEditor() Handles m_ucGuidanceForm.SynchWithEditor
        RaiseEvent SynchWithEditor()
    End Sub

    Private Sub m_ucGuidanceField_SynchWithEditor() Handles m_ucGuidanceField.SynchWithEditor
        RaiseEvent SynchWithEditor()
    End Sub

    ''' <summary>
    ''' Records the upper pane's height in a shared global so other code can read the last layout.
    ''' </summary>
    Private Sub m_ucGuidanceForm_Resize(sender As Object, e As EventArgs) Handles m_ucGuidanceForm.Resize

        ' A zero height is not stored. If the pane goes from 320 to 0, the global keeps 320, so
        ' the last visible height is not lost.
        If m_ucGuidanceForm.Height > 0 Then
            modPublicValues.g_intGuidanceTopHeight = m_ucGuidanceForm.Height
        End If

    End Sub

    ''' <summary>
    ''' The startup pages are reachable both from the constructor and from each pane asking for them
    ''' through this event.
    ''' </summary>
    Private Sub m_ucGuidanceForm_ShowMeTheStartupPage() Handles m_ucGuidanceForm.ShowMeTheStartupPage
        ShowFormStartupPage()
    End Sub

    Private Sub m_ucGuidanceField_ShowMeTheStartupPage() Handles m_ucGuidanceField.ShowMeTheStartupPage
        ShowFieldStartupPage()
    End Sub

    ''' <summary>
    ''' "cmdShowWhichContract" is the only upper-pane command passed to the host; every other
    ''' command string is treated as a contract name or topic command and resolved in this class.
    ''' </summary>
    Private Sub m_ucGuidanceForm_DocumentTitleChangeCommand(strCommand As String) Handles m_ucGuidanceForm.DocumentTitleChangeCommand
        If strCommand = "cmdShowWhichContract" Then
            RaiseEvent ShowWebsite(strCommand)
            Return
        End If
        ShowFormStartupPageForJob(strCommand)
    End Sub

    ''' <summary>
    ''' Accepts either a contract name taken from a job or a "cmdShow...GuidanceTopics" link
    ''' command, and each branch maps both to the same contract. Each branch sets the library before
    ''' displaying the key, so both panes name that contract's file when the topic is requested. The
    ''' 98 forms open a "Topics/..." key while later forms open "HelpHome". A string no branch
    ''' matches does nothing: no navigation occurs, the library is left unchanged and the startup
    ''' flag stays as it was.
    ''' </summary>
    Public Sub ShowFormStartupPageForJob(ByVal strContractTypeOrCommand As String)

        Select Case strContractTypeOrCommand
            Case "cmdShowGuidanceMain"
                ' The only branch that navigates to a plain page in the resources folder instead
                ' of a key inside a library, so the library name is left as it was.
                m_ucGuidanceForm.NavigateTo(CAFgenConsts.modPublicValues.GlobalResourcesPath & "StartGuidanceMain.htm")
            Case "JCT 98", "cmdShowJCT98GuidanceTopics"
                setGuidanceLibraryName("JCT 98")
                DisplayFormGuidance("JCT 98", "Topics/JCTTopics")
            Case "SBC 05", "cmdShowSBC05GuidanceTopics"
                setGuidanceLibraryName("SBC 05")
                DisplayFormGuidance("SBC 05", "HelpHome")
            Case "SBC 11", "cmdShowSBC11GuidanceTopics"
                setGuidanceLibraryName("SBC 11")
                DisplayFormGuidance("SBC 11", "HelpHome")
            Case "SBC 16", "cmdShowSBC16GuidanceTopics"
                setGuidanceLibraryName("SBC 16")
                DisplayFormGuidance("SBC 16", "HelpHome")
            Case "MW 98", "cmdShowMW98GuidanceTopics"
                setGuidanceLibraryName("MW 98")
                DisplayFormGuidance("MW 98", "Topics/MWTopics")
            Case "MW 05", "MWD 05", "cmdShowMW05GuidanceTopics"
                setGuidanceLibraryName("MW 05")
                DisplayFormGuidance("MW 05 / MWD 05", "HelpHome")
            Case "MW 11", "MWD 11", "cmdShowMW11GuidanceTopics"
                setGuidanceLibraryName("MW 11")
                DisplayFormGuidance("MW 11 / MWD 11", "HelpHome")
            Case "MW 16", "MWD 16", "cmdShowMW16GuidanceTopics"
                setGuidanceLibraryName("MW 16")
                DisplayFormGuidance("MW 16 / MWD 16", "HelpHome")
            Case "IFC 98", "cmdShowIFC98GuidanceTopics"
                setGuidanceLibraryName("IFC 98")
                DisplayFormGuidance("IFC 98", "Topics/IFCTopics")
            Case "IC 05", "ICD 05", "cmdShowIC05GuidanceTopics"
                setGuidanceLibraryName("IC 05")
                DisplayFormGuidance("IC 05 / ICD 05", "HelpHome")
            Case "IC 11", "ICD 11", "cmdShowIC11GuidanceTopics"
                setGuidanceLibraryName("IC 11")
                DisplayFormGuidance("IC 11 / ICD 11", "HelpHome")
            Case "IC 16", "ICD 16", "cmdShowIC16GuidanceTopics"
                setGuidanceLibraryName("IC 16")
                DisplayFormGuidance("IC 16 / ICD 16", "HelpHome")
            Case "OTHER", "cmdShowGEN07GuidanceTopics"
                setGuidanceLibraryName("OTHER")
                DisplayFormGuidance("Generic contract type", "Topics/GENTopics")
            ' Select Case takes the first matching branch, so "OTHER" is always handled by the
            ' case above and this branch is reached only by "cmdShowGEN05GuidanceTopics". Both
            ' branches load the same library and topic.
            Case "OTHER", "cmdShowGEN05GuidanceTopics"
                setGuidanceLibraryName("OTHER")
                DisplayFormGuidance("Generic contract type", "Topics/GENTopics")
            Case "SBC/SCOT 05", "cmdShowSBCSCOT05GuidanceTopics"
                setGuidanceLibraryName("SBC/SCOT 05")
                DisplayFormGuidance("SBC/SCOT 05 contract type", "HelpHome")
            Case "MW/SCOT 05", "MWD/SCOT 05", "cmdShowMWSCOT05GuidanceTopics"
                setGuidanceLibraryName("MW/SCOT 05")
                DisplayFormGuidance("MW/SCOT 05, MWD/SCOT 05 contract type", "HelpHome")
            Case "MW/SCOT 16", "MWD/SCOT 16", "cmdShowMWSCOT16GuidanceTopics"
                setGuidanceLibraryName("MW/SCOT 16")
                DisplayFormGuidance("MW/SCOT 16, MWD/SCOT 16 contract type", "HelpHome")
            Case "DB 05", "cmdShowDB05GuidanceTopics"
                setGuidanceLibraryName("DB 05")
                DisplayFormGuidance("DB 05 contract type", "HelpHome")
            Case "SBC/SCOT 11", "cmdShowSBCSCOT11GuidanceTopics"
                setGuidanceLibraryName("SBC/SCOT 11")
                DisplayFormGuidance("SBC/SCOT 11 contract type", "HelpHome")
            Case "MW/SCOT 11", "MWD/SCOT 11", "cmdShowMWSCOT11GuidanceTopics"
                setGuidanceLibraryName("MW/SCOT 11")
                DisplayFormGuidance("MW/SCOT 11, MWD/SCOT 11 contract type", "HelpHome")
            Case "DB 11", "cmdShowDB11GuidanceTopics"
                setGuidanceLibraryName("DB 11")
                DisplayFormGuidance("DB 11 contract type", "HelpHome")
            Case "DB 16", "cmdShowDB16GuidanceTopics"
                setGuidanceLibraryName("DB 16")
                DisplayFormGuidance("DB 16 contract type", "HelpHome")
            Case "SBC/SCOT 16", "cmdShowSBCSCOT16GuidanceTopics"
                setGuidanceLibraryName("SBC/SCOT 16")
                DisplayFormGuidance("SBC/SCOT 16 contract type", "HelpHome")
        End Select

    End Sub

    ''' <summary>
    ''' Commands from the lower pane are only forwarded to the host; anything other than the four
    ''' names listed is ignored, and none of them changes the library or the page shown.
    ''' </summary>
    Private Sub m_ucGuidanceField_DocumentTitleChangeCommand(strCommand As String) Handles m_ucGuidanceField.DocumentTitleChangeCommand
        Select Case strCommand
            Case "cmdShowHelp"
                RaiseEvent ShowHelp()
            Case "cmdShowTroubleshoot", "cmdShowContactUs", "cmdShowTraining"
                RaiseEvent ShowWebsite(strCommand)
        End Select
    End Sub

    ''' <summary>
    ''' Unlike the upper pane, only the three 98 forms get a topic here, an events page. Every other
    ''' known contract shows the lower pane's startup page, and unknown names do nothing.
    ''' </summary>
    Public Sub ShowFieldStartupPageForJob(ByVal strContractType As String)

        Select Case strContractType
            Case "JCT 98"
                setGuidanceLibraryName("JCT 98")
                DisplayFieldGuidance("JCT 98", "Events/JCTEvents")
            Case "MW 98"
                setGuidanceLibraryName("MW 98")
                DisplayFieldGuidance("MW 98", "Events/MWEvents")
            Case "IFC 98"
                setGuidanceLibraryName("IFC 98")
                DisplayFieldGuidance("IFC 98", "Events/IFCEvents")
            Case "OTHER"
                ' Sets GEN07.chm as the library before showing the startup page, so later topic
                ' links from either pane resolve in it.
                setGuidanceLibraryName("OTHER")
                ShowFieldStartupPage()
            Case "SBC/SCOT 05"
                ' This sets SBC05.chm for both panes, not an SBC/SCOT file.
                setGuidanceLibraryName("SBC 05") ' -- "SBC/SCOT 05" not yet marked up
                ShowFieldStartupPage()
            Case "MW/SCOT 05", "MWD/SCOT 05"
                setGuidanceLibraryName("MW/SCOT 05")
                ShowFieldStartupPage()
            ' Only these 05 forms reach this branch without setting a library, so the panes keep
            ' whatever library was chosen earlier. "SBC/SCOT 05", "MW/SCOT 05" and "MWD/SCOT 05"
            ' are always caught by the earlier cases first.
            Case "DB 05", "SBC 05", "IC 05", "ICD 05", "MW 05", "MWD 05", "SBC/SCOT 05", "MW/SCOT 05", "MWD/SCOT 05"
                ShowFieldStartupPage()
            ' As with the 05 branch, the library is not changed here; the upper pane's contract
            ' selection decides which file is in use.
            Case "DB 11", "SBC 11", "IC 11", "ICD 11", "MW 11", "MWD 11", "SBC/SCOT 11", "MW/SCOT 11", "MWD/SCOT 11"
                ShowFieldStartupPage()
            ' Same rule for the 16 forms: only the startup page is shown, with the current library
            ' kept.
            Case "MW 16", "MWD 16", "SBC 16", "MW/SCOT 16", "MWD/SCOT 16", "SBC/SCOT 16", "IC 16", "ICD 16", "DB 16"
                ShowFieldStartupPage()
        End Select

    End Sub

End Class
