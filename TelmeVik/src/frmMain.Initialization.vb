' Builds and starts the main form. The constructor stops the program if the short date pattern is
' yyyy-MM-dd, shows a splash screen and makes sure a Licences folder exists beside the executable.
' It then wires the global exception handlers, seeds the jobs grid with two fixed rows and loads
' the middle grid from the active project's contract conditions. InitializeCustom does the
' licensed startup: service level, globals, database, views and theme, then it shows the form and
' hides the splash. SetViewSizes applies the stored panel sizes before the form is shown, and
' SetWindowSize applies the stored window bounds after it.
Option Compare Text
Option Strict On
Option Explicit On
Imports SynoNia
Imports CaltaDor

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Constructor"
    Public Sub New()

        ' Option Compare Text makes this equality ignore case, so any casing of the pattern
        ' matches. End then stops the process at once, without normal form shutdown.
        If System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern = "yyyy-MM-dd" Then
            MessageBox.Show("You have an unsupported short date format selected in your windows regional settings." & vbNewLine & vbNewLine & "Please change your short date format and restart QUAVOVEX Contract Administrator.", "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End
        End If

        ' On the licensed path, InitializeCustom hides this splash screen once the form has been
        ' shown.
        ShowSplashScreen()

        Try
            ' Any failure to create the folder is swallowed, so startup goes on without it.
            Dim sLicenceFolder As String = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\Licences"
            If Not IO.Directory.Exists(sLicenceFolder) Then
                IO.Directory.CreateDirectory(sLicenceFolder)
            End If
        Catch ex As Exception
        End Try

        ' This call is required by the Windows Form Designer.
        Application.EnableVisualStyles()
        InitializeComponent()

        ' These handlers are added after InitializeComponent, so exceptions raised before this
        ' line do not reach them.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf UnhandledExceptionHandler
        AddHandler Application.ThreadException, AddressOf ThreadExceptionHandler

        Arrow = My.Resources.RightArrow1
        NoArrow = My.Resources.NoArrow

        'ADD A ROW
        Me.dgvJobs.Rows.Add()
        ''GET LAST ROW
        Dim RowNumber As Integer = Me.dgvJobs.Rows.Count - 1
        ' Row 0 is always "All jobs" and row 1 is "Create job". Each row holds an image, a caption
        ' and an arrow cell, and both arrow cells start as NoArrow.
        Me.dgvJobs.Rows(RowNumber).Cells(0).Value = Me.imlJobs.Images(0)
        Me.dgvJobs.Rows(RowNumber).Cells(1).Value = "All jobs"
        Me.dgvJobs.Rows(RowNumber).Cells(2).Value = NoArrow

        ''''Now add create job
        ''ADD A ROW
        Me.dgvJobs.Rows.Add()
        ''GET LAST ROW
        RowNumber = Me.dgvJobs.Rows.Count - 1
        Me.dgvJobs.Rows(RowNumber).Cells(0).Value = Me.imlJobs.Images(1)
        Me.dgvJobs.Rows(RowNumber).Cells(1).Value = "Create job"
        Me.dgvJobs.Rows(RowNumber).Cells(2).Value = NoArrow

        ' Clears the selection on the first row so that neither entry looks chosen at startup.
        Me.dgvJobs.Rows(0).Selected = False
        Me.dgvJobs.Columns(1).Resizable = DataGridViewTriState.[False]

        'initialise the active project
        Me.UcActiveJobExplorer1.ProjectID = Me.UcJobExplorer1.SelectedJobID


        ' Both flags start False, so with no active project the middle grid loads with neither
        ' option.
        Dim bHasNominatedSubContractors As Boolean = False
        Dim bHasSectionalCompletion As Boolean = False
        Try
            If Not IsNothing(m_objActiveProject) Then
                ' A job with no contract or conditions, or a condition with no value, throws
                ' here. The catch then leaves the flags as far as they got.
                If m_objActiveProject.GetContract().GetContractConditions().GetNominatedSubContractorsAllowed.Value Then
                    bHasNominatedSubContractors = True
                End If
                If m_objActiveProject.GetContract().GetContractConditions().GetSectionalCompletionAllowed.Value Then
                    bHasSectionalCompletion = True
                End If
            End If
        Catch ex As Exception
            ' The message is only kept in a local variable; nothing is shown to the user.
            Dim s As String = ex.Message
        End Try

        ' Sectional completion is passed first, which is the reverse of the order the flags are
        ' declared in.
        Me.UcActiveJobExplorer1.LoadMiddleGrid(bHasSectionalCompletion, bHasNominatedSubContractors)

        Me.HideBottomPanel()
        Me.DoGreyOuts()
        ' Registry values are read after DoGreyOuts and before the start-up screen is drawn.
        Call ReadValuesFromRegistry()
        Me.DrawStartUpScreen()

    End Sub
#End Region

#Region "Private"

#Region "Variables/Properties"

    Private m_blnLoading As Boolean = True

    Private m_strAIProgressBarTitle As String = "Retrieving instruction item:"

    Private m_strJobToOpen As String = ""

#End Region

#Region "Subroutines"
    'Final Overhauled Complete
    ''' <summary>
    ''' Gives the user a warning if the company has been converted from CAFgen.
    ''' Returns FALSE if the user cancels.
    ''' </summary>
    ''' <param name="company">The company to be check for conversion from CAFgen</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>

    Private Function ShowConvertedContactWarning(ByVal company As ContactType) As Boolean


        ' Returns True for Nothing, for a company without an old ID, or when the user presses OK;
        ' only Cancel gives False.
        If Not company Is Nothing Then
            If company.HasOldCAFgenID = True Then
                If MessageBox.Show("The company: '" & company.GetCompanyName.ToString & "' was converted from CAFgen." & Chr(13) & Chr(10) &
                             "Editing the details of this company will update any draft form referring to this " & Chr(13) & Chr(10) &
                             "company in jobs subsequently converted from CAFgen.", CAFgenConsts.modPublicValues.ProductName,
                             MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
            End If
        End If
        Return True

    End Function

    'Final Overhauled Complete
#Region "Initialization Procedures"


    ''' <summary>
    ''' Perform initialisation
    ''' </summary>
    ''' <returns>True if initialised correctly</returns>
    ''' <remarks></remarks>
    Private Function InitializeCustom() As Boolean

        ROOT_NAME_SPACE = Reflection.Assembly.GetExecutingAssembly.GetName.Name.ToString

        ' When unlicensed, this returns True with m_bLicensed False. The caller then sees success
        ' although the database, views and Show are all skipped and the splash is not hidden here.
        If IsLicensed() = True Then
            m_bLicensed = True
        Else
            m_bLicensed = False
            Return True
        End If

        SetServiceLevel()

        InitializeGlobalValues()


        ' The update check runs as a background task that is not awaited, so its exceptions are
        ' not observed here.
        Task.Factory.StartNew(AddressOf CheckForUpdates)

        Try

            ' A False result aborts startup with False. An exception instead shows the upgrade
            ' failure dialog, and execution still connects ProjectStore to the same location.
            If SetDatabase(CAFgenConsts.modPublicValues.DataSourceLocation, True) = False Then
                Return False
            End If

        Catch ex As Exception
            ShowDatasourceUpgradeFailureDialog(ex)
        End Try

        Call ProjectStore.Connect(CAFgenConsts.modPublicValues.DataSourceLocation)

        Call InitializeBuilderView()
        InitializeGuidanceView()

        ' Nothing in this method sets the wait cursor back.
        Application.UseWaitCursor = True
        Cursor = Cursors.WaitCursor

        Call loadTheme(ColourPalette.GlobalPallette)

        Call SetViewSizes()

        Call WriteLicenceText()
        Call InitToolTips()

        Call DoGreyOuts()

        ' The form is shown before SetWindowSize, so the stored bounds are applied to a visible
        ' window.
        Me.Show()

        SetWindowSize()
        LoadPanelSizes()
        ShowAllJobs()

        HideSplashScreen()

        Return True

    End Function

#End Region

    Private Sub SetWindowSize()


        Me.WindowState = CType(g_intWindowState, FormWindowState)
        Me.Text = CAFgenConsts.modPublicValues.ProductName

        ' The stored position and size are only applied when the saved state is not maximized.
        If g_intWindowState <> FormWindowState.Maximized Then
            Me.Left = g_intWindowLeft
            Me.Top = g_intWindowTop
            Me.Width = g_intWindowWidth
            Me.Height = g_intWindowHeight
        End If

        Me.stbMain2.Visible = g_bIsStatusBarVisible

        Me.MinimumSize = New Size(g_intWindowMinWidth, g_intWindowMinHeight)

    End Sub


    Private Sub SetViewSizes()
        Me.pnlBuilderView.Width = g_intBuilderWidth
        Me.pnlBuilderViewBottom.Height = g_intCafPanelHeight

        Me.pnlGuidanceView.Width = g_intGuidanceWidth
        ' Keeps the widths just applied as the starting widths of both side panels.
        Me.RightOldWidth = Me.pnlGuidanceView.Width
        Me.LeftOldWidth = Me.pnlBuilderView.Width

        ' A stored height of zero or less leaves the guidance control at its designer height.
        If g_intGuidanceTopHeight > 0 Then
            Me.UcGuidance1.Height = g_intGuidanceTopHeight

        End If

    End Sub

#End Region

#End Region



End Class
