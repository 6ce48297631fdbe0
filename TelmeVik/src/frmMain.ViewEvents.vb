' Handles the main form's user-interface events and carries out the commands they raise. Commands
' arrive from the startup browser page (through its document title), the guidance view, the
' splitters, the job explorer and the form toolbox, plus a splash-screen timer. Each command is
' passed on to a form method such as job creation, help display, guidance search or adding a form
' to the job. The recall routine checks for drafts, asks for confirmation, recalls the form, saves
' the project and then refreshes the editor, in that order. Option Compare Text makes every string
' test here, including the Select Case command matches, ignore case.
Option Compare Text

Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.ComponentModel
Imports MetadataMaker
Imports CAFgenConsts
Imports CaltaDor
Imports CAFgenEditor
Imports CAFgenNavigator
Imports CAFProjectStore
Imports System.IO.Path
Imports SynoNia

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "  Browser events "

    ''' <summary>
    ''' The startup page sends commands by setting its document title to a command name, so each
    ''' title change is read here as one command.
    ''' </summary>
    Private Sub wbStartup_TitleChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles wbStartup.DocumentTitleChanged

        Dim strQuery As String
        strQuery = wbStartup.Document.Title

        ' An empty title, including the blank one this handler writes below, is not a command and
        ' is ignored.
        If strQuery <> "" Then

            wbStartup.Document.Title = ""                       'If the user press back then page title must be blank

            ' Because Option Compare Text is on, a title of "CMDNEWJOB" matches "cmdNewJob" as
            ' well; a title that matches no case does nothing beyond being blanked.
            Select Case strQuery

                Case "cmdNewJob"
                    CreateNewJob(False, False)
                Case "cmdNewJobHelp"
                    CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_creatingNewJob.htm")

                Case "cmdShowChangeCurrencyHelp"
                    CAFgenConsts.modPublicValues.ShowHelp(Me, "cahelp_OptionsSetup.htm")

                Case "cmdShowRIBACrestHelp"
                    CAFgenConsts.modPublicValues.ShowHelp(Me, "cahelp_OptionsFormLogo.htm")

                Case "cmdNewContact"
                    CreateNewCompany()

                Case "cmdShowDemoJobsHelp"
                    CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_demojobs.htm")

                Case "cmdShowCostTrackingHelp"
                    CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_costtracking.htm")

                Case "cmdShowGuidance"
                    m_objGuidanceView.ShowGuidanceMax()

                Case "cmdShowHelp"
                    ShowHelp()

                ' Each contract family has a Topics entry and an Events entry, and each passes its
                ' own help file and start page to SearchGuidance.
                Case "cmdShowJCT98GuidanceTopics"
                    SearchGuidance("JCT98.chm", "Topics/JCTTopics.htm")
                Case "cmdShowJCT98GuidanceEvents"
                    SearchGuidance("JCT98.chm", "Events/JCTEvents.htm")

                Case "cmdShowIFC98GuidanceTopics"
                    SearchGuidance("IFC98.chm", "Topics/IFCTopics.htm")
                Case "cmdShowIFC98GuidanceEvents"
                    SearchGuidance("IFC98.chm", "Events/IFCEvents.htm")

                Case "cmdShowMW98GuidanceTopics"
                    SearchGuidance("MW98.chm", "Topics/MWTopics.htm")
                Case "cmdShowMW98GuidanceEvents"
                    SearchGuidance("MW98.chm", "Events/MWEvents.htm")

                Case "cmdShowSBC05GuidanceTopics"
                    SearchGuidance("SBC05.chm", "HelpHome.htm")
                Case "cmdShowSBC05GuidanceEvents"
                    SearchGuidance("SBC05.chm", "Events/SBCEvents.htm")

                Case "cmdShowIC05GuidanceTopics"
                    SearchGuidance("IC05.chm", "HelpHome.htm")
                Case "cmdShowIC05GuidanceEvents"
                    SearchGuidance("IC05.chm", "Events/ICEvents.htm")

                Case "cmdShowMW05GuidanceTopics"
                    SearchGuidance("MW05.chm", "Topics/MWTopics.htm")
                Case "cmdShowMW05GuidanceEvents"
                    SearchGuidance("MW05.chm", "Events/MWEvents.htm")

                Case "cmdShowGEN07GuidanceTopics"
                    SearchGuidance("GEN07.chm", "Topics/GENTopics.htm")
                Case "cmdShowGEN07GuidanceEvents"
                    SearchGuidance("GEN07.chm", "Events/GENEvents.htm")

                Case "cmdShowSBCSCOT05GuidanceTopics"
                    SearchGuidance("SBCSCOT05.chm", "HelpHome.htm")
                Case "cmdShowSBCSCOT05GuidanceEvents"
                    SearchGuidance("SBCSCOT05.chm", "Events/SBCSCOT05Events.htm")

                Case "cmdShowMWSCOT05GuidanceTopics"
                    SearchGuidance("MWSCOT05.chm", "HelpHome.htm")
                Case "cmdShowMWSCOT05GuidanceEvents"
                    SearchGuidance("MWSCOT05.chm", "Events/MWSCOT05Events.htm")

                Case "cmdLogOnToSubscribersWebsite"
                    LogOnToQUAVOVEXSubscribersWebsite()
            End Select

        End If

    End Sub

#End Region

#Region "  Guidance Events "

    Private Sub m_objGuidanceView_ShowHelp() Handles m_objGuidanceView.ShowHelp

        ShowHelp()

    End Sub

    ''' <summary>
    ''' Maps a guidance-view command to an external web page; an unknown command launches nothing.
    ''' </summary>
    Private Sub m_objGuidanceView_ShowWebsite(ByVal strCommand As String) Handles m_objGuidanceView.ShowWebsite

        Me.Cursor = Cursors.WaitCursor

        ' The wait cursor is shown while LaunchExternalApp runs and is put back to the default
        ' afterwards.
        Select Case strCommand
            Case "cmdShowTroubleshoot"
                LaunchExternalApp("http://www.vendor.example/support/softwareSupport/knowledgeBase/index.asp")

            Case "cmdShowContactUs"
                LaunchExternalApp("http://www.vendor.example/corporate/contact.asp")

            Case "cmdShowTraining"
                LaunchExternalApp("http://www.vendor.example/training/trainingCourses/index.asp")

            Case "cmdShowWhichContract"
                LaunchExternalApp("http://www.vendor.example/topics/ContractsLaw/articles/advisingClients.asp")

        End Select

        Me.Cursor = Cursors.Default

    End Sub


    ''--------------------------------------------------
    ''Event handler to sync guidance when editor form visibility changes
    ''--------------------------------------------------
    Private Sub m_objGuidanceView_SynchWithEditor() Handles m_objGuidanceView.SynchWithEditor


        ' Finds which form is open in the editor and shows the form and field guidance for it, or
        ' the job guidance when the job details page is open.
        Dim intSeqNumber As Int32
        Dim objFormObject As Object
        Dim enuFormType As CAFgenConsts.modPublicValues.FormType

        Try

            ' With no editor tab open, nothing is synchronised.
            If m_frmEditorTab IsNot Nothing Then

                If IsEditorJobDetails() Then
                    ' On the job details page, the guidance library is chosen from the contract
                    ' type currently selected there, not from the saved project.
                    m_objGuidanceView.setGuidanceLibraryName(m_frmEditorTab.JobDetails.SelectedFullContractType)
                    Me.ShowJobGuidance("")
                Else

                    ' For any other editor page, the library comes from the active project's
                    ' contract form type, and the form type enum comes from the opened form's
                    ' code.
                    m_objGuidanceView.setGuidanceLibraryName(m_objActiveProject.GetContract().GetContractForm().GetFormOfContractType.ToString) 'for the form recognition

                    enuFormType = GetFormType(m_frmEditorTab.OpenedForm.getform.getformcode.ToString())

                    'Check for hasdraftnumber =true and getdraftnumber is not 
                    'Call findaform
                    If (m_frmEditorTab.Form.hasdraftNumber = True) Then

                        If (m_frmEditorTab.Form.GetDraftNumber.value <> 0) Then

                            objFormObject = FindAForm(Me.m_objActiveProject.GetContract(), enuFormType, m_frmEditorTab.Form.GetDraftNumber.value)
                            intSeqNumber = m_frmEditorTab.Form.GetDraftNumber.value

                        Else

                            objFormObject = FindAForm(Me.m_objActiveProject.GetContract(), enuFormType, m_frmEditorTab.Form.GetSeqNumber.value)
                            intSeqNumber = m_frmEditorTab.Form.GetSeqNumber.value
                        End If

                    Else ' Call findaform

                        objFormObject = FindAForm(Me.m_objActiveProject.GetContract(), enuFormType, CInt(m_frmEditorTab.Form.GetSeqNumber.value))
                        intSeqNumber = m_frmEditorTab.Form.GetSeqNumber.value
                    End If

                    ' Form guidance and field guidance are both given the same form object, type
                    ' and number, so the two panes describe the same form.
                    ShowFormGuidance(m_objActiveProject.GetContract(), objFormObject, enuFormType, intSeqNumber)
                    ShowFieldGuidance(m_objActiveProject.GetContract(), objFormObject, enuFormType, intSeqNumber)

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub


#End Region

#Region "  Screen Sizer for Guidance View Panel "


    ''' <summary>
    ''' Saves the guidance panel width as a whole percentage of the main form width. For example,
    ''' 300 of 1200 pixels gives 25; CInt rounds 0.5 to the nearest even number.
    ''' </summary>
    Private Sub spltGuidanceViewSizer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles spltGuidanceViewSizer.SplitterMoved

        ' Sends an Escape keystroke to the focused control once the drag ends.
        SendKeys.Send("{ESC}")

        FormsRightPanelPercentage = CInt(pnlGuidanceView.Width / Me.Width * 100)

    End Sub

    ''' <summary>
    ''' Only starts the collapse timer; no panel is resized in this handler.
    ''' </summary>
    Private Sub spltGuidanceViewSizer_Collapse() Handles spltGuidanceViewSizer.Collapse
        tmrCollapseRight.Enabled = True
    End Sub

    Private Sub spltGuidanceViewSizer_Expand() Handles spltGuidanceViewSizer.Expand
        tmrExpandRight.Enabled = True
    End Sub

#End Region

#Region "  Screen Sizer for Job Explorer Panel "

    Private Sub spltBuilderViewSizer_Collapse() Handles spltBuilderViewSizer.Collapse
        tmrCollapseLeft.Enabled = True
    End Sub

    Private Sub spltBuilderViewSizer_Expand() Handles spltBuilderViewSizer.Expand
        tmrExpandLeft.Enabled = True
    End Sub

    ''' <summary>
    ''' Does the same for the left Job Explorer panel, for example 250 of 1000 pixels gives 25.
    ''' </summary>
    Private Sub spltBuilderViewSizer_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles spltBuilderViewSizer.SplitterMoved
        SendKeys.Send("{ESC}")
        FormsLeftPanelPercentage = CInt(pnlBuilderView.Width / Me.Width * 100)
    End Sub

    Private Sub spltBuilderViewTop_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        SendKeys.Send("{ESC}")
    End Sub

    Private Sub spltBuilderViewTopBottom_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)
        SendKeys.Send("{ESC}")
    End Sub


    Private Sub spltBuilderViewBottom_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs)

        SendKeys.Send("{ESC}")

    End Sub

#End Region


    Private Sub spltGuidanceSplitter_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles spltGuidanceSplitter.SplitterMoved

        SendKeys.Send("{ESC}")

    End Sub


#Region "  Job Explorer  Events "

    Private Sub UcJobExplorer1_ShowAllForms() Handles UcJobExplorer1.ShowAllForms
            ShowForms(True)
    End Sub


    ''' <summary>
    ''' Opens the job details editor for the team, but only when it is not already the page showing,
    ''' so that page is not reopened.
    ''' </summary>
    Public Sub ucJobExp1_TeamClick() Handles UcJobExplorer1.TeamClicked

        If Not IsEditorJobDetails() Then
            EditJobDetails(False, True)
        End If

    End Sub


#End Region

    Private Sub UcCAF1_ChangeAddFormButtonTitle(ByVal strTitle As String) Handles UcCAF1.ChangeAddFormButtonTitle

        ' An empty title clears the tooltip. Otherwise, a form title "X" with job "Y" gives "Add X
        ' to Y".
        If strTitle = "" Then
            ucbCAF.TitleToolTip = ""
        Else
            ucbCAF.TitleToolTip = "Add " & strTitle & " to " & UcJobExplorer1.SelectedJobTitle
        End If

    End Sub

    ''' <summary>
    ''' Hands the navigator item chosen in the toolbox to AddFormIntoJob.
    ''' </summary>
    Private Sub UcCAF1_ItemForInsert(ByVal objNavWrapper As CAFgenNavigator.clsNavWrapper) Handles UcCAF1.ItemForInsert

        AddFormIntoJob(objNavWrapper)

    End Sub

    ''' <summary>
    ''' Runs once, because the timer is turned off first. The main form is activated before the
    ''' splash screen closes, and the flag records that the splash is gone.
    ''' </summary>
    Private Sub tmSplash_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSplashScreen.Tick

        tmrSplashScreen.Enabled = False
        Activate()
        SplashScreenManager.Close()
        m_bIsSplashScreenHidden = True

    End Sub

    ''' <summary>
    ''' Keeps the recall menu item and the toolbar button in step, both enabled or disabled from
    ''' IsRecallable.
    ''' </summary>
    Private Sub DoGreyOutsForRecall()

        mnuJobRecallLastIssuedForm2.Enabled = IsRecallable
        mnuJobRecallLastIssuedForm2.Text = "Recall Last Issued Form"
        tsbRecall.Enabled = IsRecallable

    End Sub


    ''' <summary>
    ''' Recalls the last issued form. It is blocked while any draft of the same type exists, needs
    ''' the user's confirmation, and saves the project before the job is marked not recallable and
    ''' the editor is refreshed.
    ''' </summary>
    Private Sub RecallLastIssuedFormCheckDraftAndComplete(ByVal objLastIssuedForm As Object, ByVal enuFormType As CAFgenConsts.modPublicValues.FormType, Optional ByVal blnOpenFormAfterRecall As Boolean = True)

        Dim objRevisedCompletionDate As Object
        Dim blnSaveOK As Boolean
        Dim intNumDrafts As Integer

        Try

            ' The draft check comes first, because a recalled form cannot sit beside an existing
            ' draft of the same type.
            intNumDrafts = GetDraftsOfSameTypeExists(enuFormType)
            If intNumDrafts > 0 Then
                MessageBox.Show("There is already a draft copy of this form in your job." & vbNewLine & _
                                "You must delete that draft before you can recall the issued form.", _
                                "Recall last issued form", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub

            Else

            If RecallLastIssuedFormConfirm(objLastIssuedForm, enuFormType) Then

                ' The returned value is the revised completion date to carry forward; Nothing
                ' means nothing more is saved or refreshed below.
                objRevisedCompletionDate = RecallLastIssuedForm(m_objActiveProject.GetContract, enuFormType)

                'if the form type is a CC or SC then we want to make the revised completion date the same as the previous
                Select Case enuFormType
                    ' The ranges are inclusive and follow the FormType order, so CompletionDate To
                    ' CompletionDateSBCSCOT05 covers CompletionDateSBC05 too. A new form type that
                    ' needs the previous revised completion date must be added here.
                    Case CAFgenConsts.modPublicValues.FormType.CompletionDate To CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIFC To CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeICD05, _
      CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMW To CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWDSCOT05, CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateDB05, CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateSectionDB05 _
      , CAFgenConsts.modPublicValues.FormType.CompletionDateSBC16, CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateIC16 To CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMWDSCOT16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateDB16
                        ' For completion-date and time-extension types, the recalled revised
                        ' completion date is stored on the contract as the previous one, so the
                        ' next issue starts from it.
                        Dim objData As clsCAFgenData = New clsCAFgenData(m_objActiveProject.GetContract(), Nothing, False)
                        objData.SetPreviousRevisedCompletionDate(objRevisedCompletionDate)

                    Case Else
                        'any form other than CC/SC
                End Select

                ' The recallable flag is cleared and the editor refreshed only after a successful
                ' save, so a failed save leaves the job still recallable.
                If Not objRevisedCompletionDate Is Nothing Then
                    SaveProject(False, True, blnSaveOK, False)
                    If blnSaveOK = True Then
                        SetJobIsRecallable(False)
                        RefreshEditorAfterRecall(objRevisedCompletionDate, blnOpenFormAfterRecall)
                    End If
                End If

            End If
            End If

        Catch ex As Exception
            ' Any exception in the draft check, recall or save ends the recall and is shown to the
            ' user with its message.
            MessageBox.Show("The last issued form could not be recalled." & vbNewLine & ex.Message, _
                            "Recall last issued form", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

End Class
