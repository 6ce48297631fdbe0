' Handles the main window's menu commands, its startup sequence and the sizing of its side and
' bottom panels. On load it runs custom initialisation and the licence check, starts the
' project-locker timer, and then turns the command-line arguments into job-explorer selections or
' an editor to open. Panel sizes and sort settings are restored from the shared g_int* module
' values, and closing writes the sort settings back to them. The resize handlers, the expand and
' collapse timers and the slug panels keep each sizer arrow and its View menu check in step with
' its panel's width. Option Compare Text makes every '=' string comparison here case-insensitive.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    'these are private to Main and should not be accessible throughout the entire thing

#Region "Code For Licencing"

#End Region

    '' Gets/Sets the instance of frmEditorTab that is currently open.

    Private Sub mnuJobATM_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Makes sure the job-details editor is open before a team member is added, because
        ' m_frmEditorTab is the target of the call that follows.
        If IsEditorJobDetails() = False Then
            EditJobDetails(False, True)
        End If
        ''19/05/2009
        ''revise as issue with '&' in text
        't10418 - 08 July 2009 - had to revise the revision to use &&.  This gets the & to show on the menu.
        ' while this replace does not conflict with the caption on the title bar.
        m_frmEditorTab.AddTeamMemberFromMainMenu(Replace(sender.Text.ToString, "&&", "&"))

    End Sub

    Private Sub mnuJobInsertCAF_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            ' The wrapper is filled from the matching menu item's Tag and then handed to
            ' AddFormIntoJob; the Tag is late-bound, so its members are only resolved at run time.
            Dim clsCAF As New CAFgenNavigator.clsNavWrapper

            Dim objTagCAF As Object
            Dim i As Integer

            ' Looks for the drop-down item whose Tag title equals the clicked item's text; under
            ' Option Compare Text the match ignores case, and the first match wins.
            For i = 0 To mnuJobAddForm2.DropDownItems.Count - 1

                objTagCAF = mnuJobAddForm2.DropDownItems(i).Tag

                If sender.text = objTagCAF.formTitle Then

                    clsCAF.FormOfContractType = objTagCAF.FormOfContractType
                    clsCAF.FormCode = objTagCAF.FormCode
                    clsCAF.FormTitle = objTagCAF.FormTitle
                    clsCAF.FormRef = objTagCAF.FormRef
                    clsCAF.ContractRev = objTagCAF.ContractRev
                    Exit For
                End If
            Next

            ' This runs even when no item matched, in which case the wrapper keeps its default
            ' form fields and only its item type is set.
            clsCAF.enNavItemType = CAFgenNavigator.clsNavWrapper.NavItemType.Form

            AddFormIntoJob(clsCAF)

        Catch ex As Exception

            '28/06/2013
            UndoCheckoutProject(False)

            ' Any failure while adding the form undoes the project checkout first, so the project
            ' is not left checked out, and only then reports the error.
            ShowExceptionMessageBox(ex)

        End Try

    End Sub

    Private Sub mnuAddressBookNewCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CreateNewCompany()

    End Sub

    Private Sub mnuAddressBookEditCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuWindows_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DoGreyOuts()

    End Sub

    Private Sub mnuWindowsTileHorizontally_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnuWindowsTileVertically_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub mnuWindowsCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub mnuWindowsCloseAllDocuments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CloseEditor(False, False, False)
    End Sub

    Private Sub mnuTools_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DoGreyOuts()

    End Sub

    Private Sub mnuToolsSpellCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Spell checking runs only when an editor is open and it is either the job-details editor,
        ' or an editor that needs a spell check and is not read-only.
        Dim bContinue As Boolean = True

        '280606 bug3786
        If IsEditorOpen() = True Then       'the editor is open

            If IsEditorJobDetails() = True Then

                bContinue = True

            Else

                If m_frmEditorTab.IsSpellCheckNeeded = True Then        'only act if spell check is needed

                    If m_frmEditorTab.IsReadOnly = True Then        'not allowed to spell check if readonly

                        bContinue = False

                    Else

                        bContinue = True


                    End If

                Else
                    bContinue = False
                End If

            End If

        Else
            bContinue = False
        End If

        If bContinue = True Then
            m_frmEditorTab.DoSpellCheck()
        End If

    End Sub

    Private Sub mnuToolsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowOptionsDialog()

    End Sub

    Private Sub mnuToolsAddressBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The job-details editor's list box is closed before a modal dialog opens over it; the
        ' same step comes before the issuer dialog.
        If IsEditorJobDetails() = True Then
            CloseListBoxOnJobDetailsEditor()
        End If

        ShowAddressBookDialog()

    End Sub

    Private Sub mnuToolsDistributionList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowDistributionListDialog()

    End Sub

    Private Sub mnuToolsInstructionTypes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowInstructionItemTypesDialog()

    End Sub

    Private Sub mnuToolsRoles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowRolesDialog()
    End Sub

    Private Sub mnuToolsEditIssuerDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If IsEditorJobDetails() = True Then
            CloseListBoxOnJobDetailsEditor()
        End If

        ShowIssuerDialog()

    End Sub

    Private Sub mnuToolsChangeDatasource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowChangeDataSourceLocationDialog()

    End Sub

    Private Sub mnuToolsLicenceStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ShowLicenceViewer()

    End Sub

    Private Sub mnuUpdateCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        GoToUpdatePage()
    End Sub

    Private Sub mnuCheckUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckUpdates.Click

        GoToUpdatePage()

    End Sub

    Private Sub mnuToolsDeliberateCrash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim objColl As New Collection

        objColl.Add("Should Crash Here")

    End Sub

    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Sort column and order of both explorers are copied into the shared values before
        ' cleanup, so they are stored even if the close is then cancelled; LoadPanelSizes reads
        ' them back.
        modPublicValues.g_intJobExplorerSortType = UcJobExplorer1.SortColumn
        modPublicValues.g_intJobExplorerSortOrder = UcJobExplorer1.SortOrder

        modPublicValues.g_intActiveJobExplorerSortType = UcActiveJob1.SortColumn
        modPublicValues.g_intActiveJobExplorerSortOrder = UcActiveJob1.SortOrder

        ' A failed cleanup cancels the close and keeps the window open.
        If DoAppCleanUp() = False Then
            e.Cancel = True
        End If

    End Sub

    Private Sub frmMain_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load

        Try

            ' Startup stops here unless initialisation succeeds and the licence is valid; End ends
            ' the process at once, right after cleanup.
            If InitializeCustom() = True Then

                If m_bLicensed = True Then

                    With tmrProjectLocker
                        ' 60000 ms, so the project-locker timer fires once a minute.
                        .Interval = 60000
                        .Enabled = True
                    End With

                Else
                    DoAppCleanUp()
                    End

                End If

            Else

                DoAppCleanUp()
                End

            End If

            ' If a file was used in the launch command line. If two then NCA was launched from the UI, if 0 then launched from the desktop icon
            If My.Application.CommandLineArgs.Count > 0 Then

                ' Argument counts route startup: one argument is a job name, two recall a form,
                ' and three open a specific form editor; any other count does nothing here.
                If My.Application.CommandLineArgs.Count = 1 Then

                    ' If the command line parameter contains a directory separator character then it is not a safe job name and evidently intended to be a drag and drop of an XML file or something similar.
                    If My.Application.CommandLineArgs(0).IndexOf("\") <> -1 Then
                        ' Do nothing with the parameters
                        Exit Sub
                    Else
                        ' The job name goes through row change, next-job selection and grid
                        ' selection in that order. It is then stored in m_strJobToOpen before
                        ' UcJobExplorer1_EditJobDetails is called.
                        UcJobExplorer1.RowChangedCommandLine(My.Application.CommandLineArgs(0))

                        '23/03/2007 bug 3002
                        UcJobExplorer1.SelectNextJob(My.Application.CommandLineArgs(0))

                        ' Stores the job name in m_strJobToOpen and calls the explorer's edit-job
                        ' handler, so the job-details editor opens for that job.
                        UcJobExplorer1.SelectJobInGrid(My.Application.CommandLineArgs(0))

                        m_strJobToOpen = My.Application.CommandLineArgs(0)

                        UcJobExplorer1_EditJobDetails()
                    End If
                ElseIf My.Application.CommandLineArgs.Count = 3 Then
                    UcJobExplorer1.RowChangedCommandLine(My.Application.CommandLineArgs(0))

                    '23/03/2007 bug 3002
                    UcJobExplorer1.SelectNextJob(My.Application.CommandLineArgs(0))

                    UcJobExplorer1.SelectJobInGrid(My.Application.CommandLineArgs(0))

                    ' The second argument encodes spaces as '^' (for example "A^B" becomes "A B")
                    ' before GetFormType resolves it to a form type.
                    Dim s As String = My.Application.CommandLineArgs(1).Replace("^", " ")

                    ' CInt on the third argument throws if it is not numeric, and the Catch below
                    ' then reports the error and ends the application.
                    OpenFormEditor(My.Application.CommandLineArgs(0), GetFormType(s), CInt(My.Application.CommandLineArgs(2)))
                ElseIf My.Application.CommandLineArgs.Count = 2 Then
                    UcJobExplorer1.RowChangedCommandLine(My.Application.CommandLineArgs(0))

                    '23/03/2007 bug 3002
                    UcJobExplorer1.SelectNextJob(My.Application.CommandLineArgs(0))

                    UcJobExplorer1.SelectJobInGrid(My.Application.CommandLineArgs(0))

                    ' With two arguments only the first one, the job, is used here, before
                    ' RecallForm is called.
                    RecallForm(True)
                End If

            End If

            'If no project was edited the last time NCA was used then show an empty job/CAF
            If UcJobExplorer1.HasProjects = False Then
                ' When the explorer has no projects, the active-job and form panels are filled
                ' with the literal "666" and empty filters.
                UcActiveJob1.Populate("666", m_objActiveProject, "")
                ' The filter's IsCA value comes from the active project's issuer when there is a
                ' project and its issuer has one; otherwise the global issuer's value is used.
                If Not m_objActiveProject Is Nothing AndAlso m_objActiveProject.GetContract().GetIssuer().HasIsCA() Then
                    UcCAF1.Filter("666", m_objActiveProject.GetContract().GetIssuer().GetIsCA().Value, "", "")
                Else
                    UcCAF1.Filter("666", ProjectStore.GlobalIssuer.GetIsCA.Value, "", "")
                End If

            End If

        Catch ex As Exception

            ' Every startup exception is wrapped with a database hint, shown, and then ends the
            ' process.
            ShowExceptionMessageBox(New Exception("An error has occurred.  This could be due to QUAVOVEX Contract Administrator attempting to open an invalid database.", ex))
            End

        Finally

            Application.UseWaitCursor = False
            Me.Cursor = Cursors.Default

        End Try

        ' m_blnLoading is cleared only when the load runs through to the end.
        m_blnLoading = False

    End Sub

    Private Sub DrawStartUpScreen()

        ''storing the width til later
        LeftOldWidth = pnlBuilderView.Width

        ' Each slug is painted as a gradient bitmap sized to its panel at this moment.
        Me.PaintLeftSlug()
        Me.PaintRightSlug()
        Me.PaintBottomSlug()
        Me.PaintPnlTitle()

        ucCAF1.BackColor = Color.White
        pnlToolBar.Visible = False

        '180108 - Bug 3352 - Trac 155. slug appears in JE on startup
        AddHandler SplitContainer1.Expand, AddressOf BottomExpand

        AddHandler SplitContainer1.Collapse, AddressOf BottomCollapse

        'the value of this number is not important, but we're storing it so later for 
        'collapseexpand, that's why it's here
        BottomOldHeight = Me.Height - 1
        UcJobExplorer1.SortDateMod()
        'this means that the first row in the job explorer, will not have the
        'arrow on startup

        dgvJobs.Rows(0).Selected = False

        Dim objRow As DataGridViewRow
        ' Column 2 of each row holds the row arrow; NoArrow clears it, so no row looks current at
        ' startup.
        For Each objRow In dgvJobs.Rows
            objRow.Cells(2).Value = NoArrow
        Next

        ' The three job modes each set the panel titles, check one of the three View menu items
        ' and set the window title; only Archive hides the create-job entry by passing an empty
        ' caption and False.
        Select Case g_intShowingJobsType

            Case CAFgenConsts.modPublicValues.ShowingJobsType.Real

                UpdateTopPanelTitle("Jobs")
                UpdateAllJobsRow("All jobs")
                UpdateCreateJobTitle("Create a new job", True)
                UpdateJobsTitle("Jobs")

                mnuViewShowRealJobs2.Checked = True
                mnuViewShowDemoJobs2.Checked = False
                mnuViewShowArchivedJobs2.Checked = False

                UpdateTitle("Jobs - QUAVOVEX Contract Administrator")

            Case CAFgenConsts.modPublicValues.ShowingJobsType.Demo

                UpdateTopPanelTitle("Demos")
                UpdateAllJobsRow("All demos")
                UpdateCreateJobTitle("Create a new demo", True)
                UpdateJobsTitle("Demos")

                mnuViewShowRealJobs2.Checked = False
                mnuViewShowDemoJobs2.Checked = True
                mnuViewShowArchivedJobs2.Checked = False

                UpdateTitle("Demos - QUAVOVEX Contract Administrator")

            Case CAFgenConsts.modPublicValues.ShowingJobsType.Archive

                UpdateTopPanelTitle("Archive")
                UpdateAllJobsRow("Whole archive")
                UpdateCreateJobTitle("", False)
                UpdateJobsTitle("Archive")

                mnuViewShowRealJobs2.Checked = False
                mnuViewShowDemoJobs2.Checked = False
                mnuViewShowArchivedJobs2.Checked = True

                UpdateTitle("Archive - QUAVOVEX Contract Administrator")

        End Select

        ' The explorer is told the same mode so its contents match the titles just set.
        UcJobExplorer1.ShowingJobType = g_intShowingJobsType

        DoUCBColours()

    End Sub

    Private Sub DoUCBColours()

        ' Alpha 255, so the colour is opaque; it fills the splitters and the tools panel and is
        ' passed to the three caption bars.
        Dim gradBegin As Color = Drawing.Color.FromArgb(255, 243, 245, 244) 'lavender - very light
        Dim gradEnd As Color = System.Windows.Forms.ProfessionalColors.ToolStripGradientBegin

        Splitter1.BackColor = gradBegin
        spltGuidanceSplitter.BackColor = gradBegin
        Me.ucbActiveJobExplorer.SetColours(gradBegin)
        Me.ucbCAF.SetColours(gradBegin)
        Me.ucbJobAction.SetColours(gradBegin)
        Me.PnlTools.BackColor = gradBegin

        ''setting these to come in at the start, I'm forcing them
        ucbActiveJobExplorer.ShowTopPanel()
        ucbJobAction.ShowTopPanel()

        UcGuidance1.ShowTopPanel()
        UcGuidance1.ShowBottomSpace()
    End Sub

    Private Sub AdjustLowerPanelHeight()

        ' Example: Height 800 and a bottom percentage of 25 give 800 - 200 = 600, and the second
        ' line gives 800 - 600 = 200, so the splitter ends at that percentage of the height.
        SplitContainer1.SplitterDistance = Me.Height - ((FormsBottomPanelPercentage / 100) * Me.Height)

        SplitContainer1.SplitterDistance = Me.Height - SplitContainer1.SplitterDistance

    End Sub

    Private Sub LoadPanelSizes()

        Try

            ' Restores the window and panel sizes from the shared values; if any assignment
            ' throws, the Catch uses 200 for the splitter and the three main panels.
            Me.Width = g_intWindowWidth
            Me.Height = g_intWindowHeight
            SplitContainer1.SplitterDistance = g_intSplitterDistance

            ' spec 348 - Load size, load width, load ratio, save size, save width, save ratio 29/08/06 v4.5 - the save width and save ratio is now in the exit method
            pnlBuilderView.Width = g_intBuilderWidth
            pnlGuidanceView.Width = g_intGuidanceWidth
            pnlBuilderViewTop.Height = g_intGuidanceTopHeight
            pnlBuilderViewBottom.Height = g_intCafPanelHeight

        Catch ex As Exception

            SplitContainer1.SplitterDistance = 200

            pnlBuilderView.Width = 200
            pnlGuidanceView.Width = 200
            pnlBuilderViewBottom.Height = 200

        End Try

        ' Each size is stored as a percentage of the window: for example a splitter of 200 in a
        ' height of 800 gives 25; the guidance percentage uses the height less 64.
        FormsBottomPanelPercentage = (SplitContainer1.SplitterDistance / Me.Height) * 100
        FormsLeftPanelPercentage = (pnlBuilderView.Width / Me.Width) * 100
        FormsRightPanelPercentage = (pnlGuidanceView.Width / Me.Width) * 100
        FormsCAFPanelPercentage = (pnlBuilderViewBottom.Height / Me.Height) * 100
        FormsGuidancePercentage = (UcGuidance1.Height / (Me.Height - 64)) * 100

        ' A zero builder width means the panel was saved collapsed, so its slug is shown, the
        ' arrow is set to "rn" and LeftOldWidth is given 200.
        If pnlBuilderView.Width = 0 Then
            Me.pnlLeftSlug.Visible = True
            spltBuilderViewSizer.Arrow = "rn"
            LeftOldWidth = 200
        Else
            Me.pnlLeftSlug.Visible = False
            spltBuilderViewSizer.Arrow = "ln"
        End If

        ' The same rule applies to the guidance panel, with the arrows reversed and RightOldWidth
        ' given 200.
        If pnlGuidanceView.Width = 0 Then
            Me.pnlRightSlug.Visible = True
            spltGuidanceViewSizer.Arrow = "ln"
            RightOldWidth = 200
        Else
            Me.pnlRightSlug.Visible = False
            spltGuidanceViewSizer.Arrow = "rn"
        End If

        UcGuidance1.Highlight()

        ' The stored integers are cast back to SortOrder and handed to both explorers.
        UcJobExplorer1.SortOrder = CType(g_intJobExplorerSortOrder, SortOrder)
        UcJobExplorer1.SortColumn = g_intJobExplorerSortType

        UcActiveJob1.SortOrder = CType(g_intActiveJobExplorerSortOrder, SortOrder)
        UcActiveJob1.SortColumn = g_intActiveJobExplorerSortType

    End Sub

    ''' <summary>
    ''' Paints the left slug with the gradient blue
    ''' </summary>
    Private Sub PaintLeftSlug()

        ' Middle-to-begin toolstrip colours blended horizontally across the panel width.
        Dim gradBegin As Color = System.Windows.Forms.ProfessionalColors.ToolStripGradientMiddle
        Dim gradEnd As Color = System.Windows.Forms.ProfessionalColors.ToolStripGradientBegin

        'draws a horizontal blend
        Dim fillBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New System.Drawing.Point(0, 0), _
            New System.Drawing.Point(pnlLeftSlug.Width, 0), _
            gradBegin, gradEnd)

        ' Create a bitmap the size of the rectangle to fill.
        Dim backbm As New Bitmap(pnlLeftSlug.Width, pnlLeftSlug.Height)
        ' The gradient is drawn once into a bitmap the panel's size, which then becomes its
        ' stretched background image, so nothing is repainted on each paint event.
        Dim g As Graphics = Graphics.FromImage(backbm)
        g.FillRectangle(fillBrush, New Rectangle(0, 0, pnlLeftSlug.Width, pnlLeftSlug.Height))

        With pnlLeftSlug
            .BackgroundImage = backbm
            .BackgroundImageLayout = ImageLayout.Stretch
        End With

    End Sub

    Private Sub PaintRightSlug()

        Dim gradBegin As Color = System.Windows.Forms.ProfessionalColors.ToolStripGradientMiddle
        Dim gradEnd As Color = System.Windows.Forms.ProfessionalColors.ToolStripGradientBegin

        'draws a horizontal blend
        Dim fillBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New System.Drawing.Point(0, 0), _
            New System.Drawing.Point(pnlRightSlug.Width, 0), _
            gradBegin, gradEnd)

        ' Create a bitmap the size of the rectangle to fill.
        Dim backbm As New Bitmap(pnlRightSlug.Width, pnlRightSlug.Height)
        ' Same bitmap approach as the left slug, sized to the right slug panel.
        Dim g As Graphics = Graphics.FromImage(backbm)
        g.FillRectangle(fillBrush, New Rectangle(0, 0, pnlRightSlug.Width, pnlRightSlug.Height))

        With pnlRightSlug
            .BackgroundImage = backbm
            .BackgroundImageLayout = ImageLayout.Stretch
        End With

    End Sub

    Private Sub PaintBottomSlug()

        Dim gradBegin As Color = System.Windows.Forms.ProfessionalColors.ToolStripGradientMiddle
        Dim gradEnd As Color = System.Windows.Forms.ProfessionalColors.ToolStripGradientBegin

        'draws a horizontal blend
        Dim fillBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New System.Drawing.Point(0, 0), _
            New System.Drawing.Point(pnlBottomSlug.Width, 0), _
            gradBegin, gradEnd)

        ' Create a bitmap the size of the rectangle to fill.
        Dim backbm As New Bitmap(pnlBottomSlug.Width, pnlBottomSlug.Height)
        ' The bitmap is drawn as a horizontal blend like the others, then rotated 90 degrees below
        ' so the blend runs top to bottom in the bottom slug.
        Dim g As Graphics = Graphics.FromImage(backbm)
        g.FillRectangle(fillBrush, New Rectangle(0, 0, pnlBottomSlug.Width, pnlBottomSlug.Height))

        With pnlBottomSlug
            .BackgroundImage = backbm
            ' Rotating swaps the bitmap's width and height; Stretch then fits it back to the
            ' panel.
            .BackgroundImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
            .BackgroundImageLayout = ImageLayout.Stretch
        End With

    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' As in FormClosing, a failed cleanup cancels the close.
        If DoAppCleanUp() = False Then
            e.Cancel = True
        End If

    End Sub

    ''' <summary>
    ''' This method allows us to save if the window is maximised
    ''' </summary>
    ''' <param name="fws"></param>
    ''' <remarks>Leftover code from v4.4, windows state is not used by v4.5</remarks>
    Private Sub WindowStateChangedHandler(ByVal fws As FormWindowState)

        'v4.4 09/07/07
        '1) The allows us to save if the window is maximised

        g_intEditorWindowState = fws

    End Sub

    Private Sub mnuViewGuidanceQUAVOVEXGuidance2_Click(sender As Object, e As EventArgs) Handles mnuViewGuidanceNBSGuidance2.Click

        ' A zero width means the guidance panel is collapsed, so the menu item expands it; any
        ' other width starts the collapse timer.
        If pnlGuidanceView.Width = 0 Then
            tmrExpandRight.Enabled = True
        Else
            tmrCollapseRight.Enabled = True
        End If

    End Sub

    Private Sub pnlGuidanceView_Resize(sender As Object, e As EventArgs) Handles pnlGuidanceView.Resize

        ' Size changes while minimised are ignored, so minimising neither collapses the panel nor
        ' overwrites its stored width.
        If Not (Me.WindowState = FormWindowState.Minimized) Then

            ' Below 35 pixels, and unless an expand animation is running, the panel is collapsed
            ' fully and its menu check is cleared.
            If tmrExpandRight.Enabled = False AndAlso pnlGuidanceView.Width < 35 Then
                tmrCollapseRight.Enabled = True
                spltGuidanceViewSizer.Arrow = "ln"
                spltGuidanceViewSizer.Refresh()
                mnuViewGuidanceNBSGuidance2.Checked = False
            Else
                If Me.pnlGuidanceView.Width = 0 Then
                    Me.pnlRightSlug.Visible = True
                    spltGuidanceViewSizer.Arrow = "ln"
                    spltGuidanceViewSizer.Refresh()
                    mnuViewGuidanceNBSGuidance2.Checked = False
                Else
                    '26/05/2009 bug 4666
                    If pnlGuidanceView.Width >= 35 Then
                        g_intGuidanceWidth = Me.pnlGuidanceView.Width
                        RightOldWidth = Me.pnlGuidanceView.Width
                        Me.pnlRightSlug.Visible = False
                        spltGuidanceViewSizer.Arrow = "rn"
                        spltGuidanceViewSizer.Refresh()
                        mnuViewGuidanceNBSGuidance2.Checked = True
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub pnlBuilderView_Resize(sender As Object, e As EventArgs) Handles pnlBuilderView.Resize

        If Not (Me.WindowState = FormWindowState.Minimized) Then

            ' Same rule as the guidance panel: below 35 pixels, and unless the expand timer is
            ' running, the builder panel collapses and the navigator menu check is cleared.
            If tmrExpandLeft.Enabled = False AndAlso pnlBuilderView.Width < 35 Then
                tmrCollapseLeft.Enabled = True
                spltBuilderViewSizer.Arrow = "rn"
                spltBuilderViewSizer.Refresh()
                mnuViewNavigator2.Checked = False
            Else
                If Me.pnlBuilderView.Width = 0 Then
                    Me.pnlLeftSlug.Visible = True
                    spltBuilderViewSizer.Arrow = "rn"
                    spltBuilderViewSizer.Refresh()
                    mnuViewNavigator2.Checked = False
                Else
                    '26/05/2009 bug 4666
                    g_intBuilderWidth = Me.pnlBuilderView.Width
                    Me.pnlLeftSlug.Visible = False
                    spltBuilderViewSizer.Arrow = "ln"
                    spltBuilderViewSizer.Refresh()
                    mnuViewNavigator2.Checked = True
                End If
            End If

        End If

    End Sub

    Private Sub wbStartUp_DocumentComplete(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles wbStartup.DocumentCompleted

        ' The start page is filled only once its document has finished loading, because its
        ' elements do not exist before then.
        wbStartup.Document.Body.Style = "none"

        '  draws the startup screen with the 'most recent documents, favourite documents etc
        PopulateStartupPage()

        ''this prodcues the licence information on the start page
        Dim strLicenceinfo As String = "QUAVOVEX Contract Administrator" & "<br>" & m_objLicMan.GetLicenceInfoForStartup(m_strLicTokenName)
        ' The page must contain an element with id "spnLicenceInfo" for this assignment to work.
        wbStartup.Document.GetElementById("spnLicenceInfo").InnerHtml = strLicenceinfo

    End Sub

End Class
