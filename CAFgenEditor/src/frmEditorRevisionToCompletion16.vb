' Edits one completion-date notice: a revision or adjustment to the completion date, or a
' non-completion certificate or notice. The constructor wraps the contract and form in
' clsCAFgenData, groups each radio button with its captions, themes the controls, then lays them
' out by form type. SetData also sets m_IsNonCompletion, which decides whether SetCompletionDate
' reads the current or the previous completion date and whether SaveForm and IssueForm take the
' revision or the non-completion path. SaveForm checks the user's choices and writes them through
' m_clsData, and IssueForm saves before it issues. GetDirtyForm swaps m_clsData for an XML copy so
' that SaveForm writes into the copy. Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports SynoNia
Imports CAFgenConsts
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore

''' -----------------------------------------------------------------------------
''' Project	 : Editor
''' Class	 : Form_Editors.frmEditorRevisionToCompletion16
''' 
''' -----------------------------------------------------------------------------

Public Class frmEditorRevisionToCompletion16
    ''' <summary>
    ''' Raised by MakeDirty, by the date picker closing and by the picker lists. Any raise during
    ''' the constructor reaches no handler, because no caller can subscribe before New returns.
    ''' </summary>
    Public Event Dirty()
    ''' <summary>
    ''' Holds the contract and form being edited. GetDirtyForm replaces it with a copy for the
    ''' length of one SaveForm call, and then puts the original back.
    ''' </summary>
    Private m_clsData As clsCAFgenData

    ''' <summary>
    ''' Chooses the layout and captions in SetData and the revision type that GetDirtyForm builds.
    ''' </summary>
    Private m_enuFormType As modPublicValues.FormType
    ''' <summary>
    ''' Replaced with a default palette by LoadTheme when Nothing is passed, and handed on to the
    ''' header, the pickers and the issue-reason box.
    ''' </summary>
    Private m_objCP As ColourPalette

    ''' <summary>
    ''' Control groups that FormatSection styles as one unit. Each group that CreateFormatSections
    ''' fills holds its radio button first, followed by that button's captions.
    ''' </summary>
    Private m_fsWorks As New Collection
    Private m_fsSection As New Collection
    Private m_fsFixedLater As New Collection
    Private m_fsFixedEarlier As New Collection
    Private m_fsRelEvents As New Collection
    Private m_fsInstructions As New Collection
    Private m_fsRevision As New Collection
    Private m_fsHerebyConfirmed As New Collection

    ''' <summary>
    ''' Holds only the new-date picker, and LoadTheme always formats it as active.
    ''' </summary>
    Private m_fsOnForm As New Collection

    ''' <summary>
    ''' Built by SetSectionsList only while the form is unissued. It is the list that the section
    ''' picker shows.
    ''' </summary>
    Private m_lbxSectionList As ListBox
    ''' <summary>
    ''' True when the contract has no sections. The list then holds two explanation lines, and the
    ''' picker is sized to fit them.
    ''' </summary>
    Private m_blnEmptyList As Boolean

    ''' <summary>
    ''' Declared WithEvents so that company detail changes reach this editor. Setting it to Nothing
    ''' detaches that handler.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    ''' <summary>
    ''' Cached by LoadTheme and passed to FormatSection by the radio-button handlers. Each call to
    ''' LoadTheme refreshes it, including the call made after issuing.
    ''' </summary>
    Private m_blnIsIssued As Boolean

    ''' <summary>
    ''' Order matters here: m_clsData must exist before LoadTheme and SetData read it. LoadTheme
    ''' runs before SetData, so m_blnIsIssued is already set when SetData ticks radio buttons and
    ''' their CheckedChanged handlers reformat the groups.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(form As Object, formType As modPublicValues.FormType, contract As ContractType, objCP As ColourPalette, ps As CAFProjectStore.ProjectStore)
        MyBase.New()

        InitializeComponent()

        m_enuFormType = formType
        m_objCP = objCP
        m_ProjectStore = ps


        ' The working copy made in GetDirtyForm passes Nothing and False instead of the store and
        ' True.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        ' The groups must be filled before LoadTheme passes them to FormatSection.
        CreateFormatSections()

        LoadTheme(m_objCP)
        SetData()

    End Sub

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Public, read-only property. Not browsable, not visible.
    ''' Gets the title for the editor form.
    ''' </summary>
    ''' <remarks>Used for setting the caption of the form.</remarks>
    ''' ----------------------------------------------------------------------------------------------------
    Public ReadOnly Property Title() As String
        Get
            ' For example, a draft number of 3 and a description of "X" give the caption "3. X".
            Return m_clsData.DraftNo.ToString & ". " & _
                    m_clsData.FormDescription.ToString
        End Get
    End Property

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Public, read-only property. Not browsable, not visible.
    ''' Gets whether the form is read-only.
    ''' </summary>
    ''' <remarks>Returns True if the form is issued, else returns False.</remarks>
    ''' ----------------------------------------------------------------------------------------------------
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property

    ''' ----------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Public, read-only property. Not browsable, not visible.
    ''' Gets the CaltaDor.Form object within the current FormEditor.
    ''' </summary>
    ''' ----------------------------------------------------------------------------------------------------
    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

    ''' <summary>
    ''' Pairs each radio button with the labels, and for the section choice also the section picker,
    ''' that take its enabled or selected look.
    ''' </summary>
    Private Sub CreateFormatSections()
        With m_fsWorks
            .Add(rdbWorks)
            .Add(lblTheWorks)
        End With
        With m_fsSection
            .Add(rdbSection)
            .Add(lblSectionNum)
            .Add(cbSectionNum)
            .Add(lblOfTheWorks)
        End With

        With m_fsFixedLater
            .Add(rdbFixedLater)
            .Add(Label5)
        End With
        With m_fsFixedEarlier
            .Add(rdbFixedEarlier)
            .Add(Label7)
        End With
        With m_fsHerebyConfirmed
            .Add(rdbHerebyConfirmed)
            .Add(Label6)
        End With

        With m_fsOnForm
            .Add(cbNewDate)
        End With
    End Sub

    ''' <summary>
    ''' Fills the header and then the works or section choice. Next it adjusts the captions and date
    ''' controls for the form type. SetCompletionDate runs last because it depends on WorksTicked,
    ''' SectionNumber and m_IsNonCompletion, which are all set above.
    ''' </summary>
    Private Sub SetData()
        Dim strVersion As String = m_clsData.FormVersion
        Dim enuIsLaterOrWhat As clsCAFgenData.enuIsLaterOrWhat

        ' Gets the clause wording for this form type, built with the contract date in long format.
        Dim strClauseWords As String = m_clsData.GetClauseWords(m_enuFormType, False, m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate))

        With UcPaymentHeader1
            .is2011Revision = True
            .HeadingTop = "Notification of"
            .Heading = "Adjustment of Completion Date"
            .HeadingBottomVisible = False

            .IssuerName = m_clsData.Issuer
            .IssuerAdd = m_clsData.Issuer_Address
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.Employer_Address
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.Contractor_Address
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.Works_Address
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .CertificateText = ":Notification no"
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False
            .lblFinalPayment2011.Visible = False
            .lblIssueDateLabel.Visible = False
        End With

        lblClause.Text = strClauseWords

        ' Setting the ticks fires rdbWorksANDSection_CheckedChanged. The section number is
        ' assigned after the ticks, so a reset to "-" in that handler cannot overwrite it. "-"
        ' means no section is chosen.
        If m_clsData.IsSection = True Then
            WorksTicked = False
            SectionTicked = True
            SectionNumber = m_clsData.SectionNo
        Else
            WorksTicked = True
            SectionTicked = False
            SectionNumber = "-"
        End If

        ' For issued forms the section list is never built, so m_lbxSectionList stays Nothing.
        If m_clsData.IsFormIssued = False Then SetSectionsList()

        ' IC16 and ICD16 adjustments hide Panel2. They move the "so as to expire on" caption into
        ' its place, put the date picker 20 pixels below that caption, and always use the later
        ' choice.
        If m_enuFormType = modPublicValues.FormType.AdjustmentToCompletionDateIC16 OrElse m_enuFormType = modPublicValues.FormType.AdjustmentToCompletionDateICD16 Then
            Panel2.Visible = False
            Label2.Text = "is extended beyond the Completion Date of"
            Label9.Text = "so as to expire on"
            Label9.Top = Panel2.Top
            cbNewDate.Top = Label9.Top + 20
            FixedLaterTicked = True
            DateNew = m_clsData.NewCompletionDate
        ElseIf m_enuFormType = modPublicValues.FormType.NonCompletionSBC16 OrElse _
            m_enuFormType = modPublicValues.FormType.NonCompletionSBCSCOT16 OrElse _
            m_enuFormType = modPublicValues.FormType.NonCompletionIC16 OrElse _
            m_enuFormType = modPublicValues.FormType.NonCompletionICD16 Then
            ' The non-completion types hide the new-date controls, because only the current
            ' completion date is shown. m_IsNonCompletion then routes the date lookup and the save
            ' to their non-completion versions.
            With UcPaymentHeader1
                .lblHeadingTop.Visible = False
                .lblFormHeading.Text = "Non-Completion Certificate"
                .lblFormHeading.Height = 60
                .lblHeadingBottom.Visible = False
            End With
            Panel2.Visible = False
            cbNewDate.Visible = False
            Label9.Visible = False
            TextBox2.Text = "I/We hereby certify that the Contractor has failed to complete"
            Label2.Text = "by the relevant Completion Date, namely"
            m_IsNonCompletion = True
        ElseIf m_enuFormType = modPublicValues.FormType.NonCompletionDB16 Then
            With UcPaymentHeader1
                .lblHeadingTop.Visible = False
                .lblFormHeading.Text = "Non-Completion Notice"
                .lblFormHeading.Height = 60
                .lblHeadingBottom.Visible = False
                .lblEmployerLabel.Text = "From Employer"
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Notification no"
            End With
            Panel2.Visible = False
            cbNewDate.Visible = False
            Label9.Visible = False
            TextBox2.Text = "I/We hereby certify that the Contractor has failed to complete"
            Label2.Text = "by the relevant Completion Date, namely"
            m_IsNonCompletion = True
        Else
            ' For SBC16 and SBCSCOT16, the stored direction ticks one of the three buttons. If the
            ' value matches none of them, no button is set here.
            If m_enuFormType = modPublicValues.FormType.CompletionDateSBC16 OrElse m_enuFormType = modPublicValues.FormType.CompletionDateSBCSCOT16 Then
                DateNew = m_clsData.NewCompletionDate

                enuIsLaterOrWhat = m_clsData.GetIsLaterIsEarlierOrConfirmed

                If enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsLater Then
                    FixedLaterTicked = True
                ElseIf enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsEarlier Then
                    FixedEarlierTicked = True
                ElseIf enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsConfirmed Then
                    ConfirmedTicked = True
                End If
            End If
        End If

        ' This check is separate from the chain above. AdjustmentToCompletionDateDB16 falls
        ' through that chain's Else without matching anything, and it gets its header, date and
        ' direction only here.
        If m_enuFormType = modPublicValues.FormType.AdjustmentToCompletionDateDB16 Then
            With UcPaymentHeader1
                .HeadingTop = "Notification of"
                .Heading = "Adjustment of Completion Date"
                .HeadingBottom = ""
                .HeadingBottomVisible = True
                .lblEmployerLabel.Text = "From Employer"
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Notification number"
            End With

            DateNew = m_clsData.NewCompletionDate

            enuIsLaterOrWhat = m_clsData.GetIsLaterIsEarlierOrConfirmed

            If enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsLater Then
                FixedLaterTicked = True
            ElseIf enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsEarlier Then
                FixedEarlierTicked = True
            ElseIf enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsConfirmed Then
                ConfirmedTicked = True
            End If
        ElseIf m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB05 OrElse m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB11 Then
            With UcPaymentHeader1
                .HeadingTop = "Notification of a"
                .Heading = "Revision to Completion Date"
                .HeadingBottom = ""
                .HeadingBottomVisible = True
                .lblEmployerLabel.Text = "From Employer"
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Notification number"
            End With
            With TextBox2
                .Text = "notice is given that the Completion Date for"
            End With
            rdbWorks.Visible = False
            rdbSection.Visible = False
            lblTheWorks.Visible = False
        End If
        SetCompletionDate()
    End Sub

    ''' <summary>
    ''' Writes the completion date for the chosen works or section into the previous-date box.
    ''' Non-completion forms show the current completion date, while the other forms show the date
    ''' before this revision. It runs from SetData, from the works and section handler, and from the
    ''' section picker. When m_clsData is Nothing it changes nothing, and any exception leaves the
    ''' box as it was.
    ''' </summary>
    Private Sub SetCompletionDate()
        Try
            If m_IsNonCompletion Then
                If m_clsData IsNot Nothing Then
                    If WorksTicked Then
                        DatePrevious = m_clsData.GetCompletionDate(False, "")
                    Else
                        ' If the section button is ticked but no section is chosen, this passes
                        ' "-" as the section number.
                        Dim SectionNo As String = Me.SectionNumber
                        DatePrevious = m_clsData.GetCompletionDate(True, SectionNo)
                    End If
                End If
            Else
                If m_clsData IsNot Nothing Then
                    If WorksTicked Then
                        DatePrevious = m_clsData.GetPreviousCompletionDate(False, "")
                    Else
                        Dim SectionNo As String = Me.SectionNumber
                        DatePrevious = m_clsData.GetPreviousCompletionDate(True, SectionNo)
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the user closing the form.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub frmEditorRevisionToCompletion16_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' LoadTheme falls back to a new default palette if it runs after this point.
        m_objCP = Nothing
    End Sub

    ''' <summary>
    ''' The editor tab disposes its editors without closing them, so the store's company events are
    ''' released here.
    ''' </summary>
    Private Sub frmEditorRevisionToCompletion16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Works out the direction from the radio buttons and then runs every check, so several
    ''' messages can appear in turn. A failed check still saves, but with an empty date, and returns
    ''' False so that IssueForm stops. The extension-of-time flags and dates passed to the save keep
    ''' their default values of False and Nothing.
    ''' </summary>
    Public Function SaveForm() As Boolean
        Dim blnIsSection As Boolean = Me.SectionTicked
        Dim strSectionNo As String = Me.SectionNumber
        Dim enuIsLaterOrWhat As clsCAFgenData.enuIsLaterOrWhat
        Dim blnEOTSpecificDatesProvided As Boolean
        Dim strPreviousFixedDate As String
        Dim blnCompletionDateAltered As Boolean

        Dim strRecalculatedCompletionDate As String

        Dim blnNIECFormOQSExtensionOfTime As Boolean
        Dim blnShowDateInResults As Boolean
        Dim blnRevisionToCompletionDateOK As Boolean

        Dim strInputDate As String
        Dim strOldCompletionDate As String

        If m_IsNonCompletion = False Then
            If rdbFixedLater.Checked = True Then
                enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsLater
            ElseIf rdbFixedEarlier.Checked = True Then
                enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsEarlier
            Else
                enuIsLaterOrWhat = clsCAFgenData.enuIsLaterOrWhat.IsConfirmed
            End If

            ' When DateNew has blanked the picker, its Text is a single space. The checks below
            ' treat that space as no date.
            strInputDate = cbNewDate.Text

            If blnIsSection = True AndAlso strSectionNo = "-" Then
                MessageBox.Show("You have not chosen a section number.", modPublicValues.ProductName, MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                ' This flag is set True whenever a check fails. The save below then drops the
                ' input date and the method returns False.
                blnRevisionToCompletionDateOK = True
            End If

            ' The confirmed choice needs no date of its own, because its new date is copied from
            ' the previous completion date.
            If rdbHerebyConfirmed.Checked = False AndAlso (strInputDate = " "c Or strInputDate = "") Then
                MessageBox.Show("You have not chosen an extension date.", modPublicValues.ProductName, MessageBoxButtons.OK, _
                        MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                blnRevisionToCompletionDateOK = True
            End If

            ' "-" in either date skips the comparisons below.
            strOldCompletionDate = txtPreviousCompletionDate.Text

            If rdbFixedLater.Checked = True Then
                ' For example, a new date of "01 March 2020" against a current date of "15 March
                ' 2020" is earlier, so the later choice fails this check.
                If strInputDate <> " "c AndAlso strInputDate <> "-"c And strOldCompletionDate <> "-" Then
                    If CDate(strInputDate) < CDate(strOldCompletionDate) Then
                        MessageBox.Show("The revised completion date should not be earlier than" & vbNewLine & _
                                "the current completion date.", modPublicValues.ProductName, MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        blnRevisionToCompletionDateOK = True
                    End If
                End If
            End If

            If rdbFixedEarlier.Checked = True Then
                If strInputDate <> " "c AndAlso strInputDate <> "-"c And strOldCompletionDate <> "-" Then
                    If CDate(strInputDate) > CDate(strOldCompletionDate) Then
                        MessageBox.Show("The revised completion date should not be later than the current completion date.", modPublicValues.ProductName, MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        blnRevisionToCompletionDateOK = True
                    End If
                End If
            End If

            ' Only the DB05 and DB11 section revisions ask for the date to appear in the results.
            If m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB05 OrElse m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB11 Then
                blnShowDateInResults = True
            End If

            If blnRevisionToCompletionDateOK = True Then
                m_clsData.SaveRevisionToCompletionDate(blnIsSection, strSectionNo, enuIsLaterOrWhat, "" _
                        , blnEOTSpecificDatesProvided, strPreviousFixedDate, blnCompletionDateAltered, strRecalculatedCompletionDate _
                        , blnNIECFormOQSExtensionOfTime, blnShowDateInResults)
                Return False
            Else
                m_clsData.SaveRevisionToCompletionDate(blnIsSection, strSectionNo, enuIsLaterOrWhat, strInputDate _
                        , blnEOTSpecificDatesProvided, strPreviousFixedDate, blnCompletionDateAltered, strRecalculatedCompletionDate _
                        , blnNIECFormOQSExtensionOfTime, blnShowDateInResults)
                Return True
            End If
        Else
            ' The non-completion path saves only the works or section choice, without any checks,
            ' and always returns True.
            m_clsData.SaveNonCompletion(blnIsSection, strSectionNo)
            Return True
        End If
    End Function

    Public Function DoSpellCheck() As Boolean
    End Function

    ''' <summary>
    ''' Reapplies the look of every control group using the issued state read from m_clsData. It
    ''' runs once during construction and again after issuing, so an issued form's controls take on
    ''' their read-only state.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then
            objCP = New ColourPalette()
        End If
        m_objCP = objCP
        m_blnIsIssued = m_clsData.IsFormIssued

        Call FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued, False, False)
        Call FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True, False)

        Call FormatSection(rdbFixedLater.Checked, m_fsFixedLater, m_blnIsIssued, False, False)
        Call FormatSection(rdbFixedEarlier.Checked, m_fsFixedEarlier, m_blnIsIssued, False, False)
        Call FormatSection(rdbHerebyConfirmed.Checked, m_fsHerebyConfirmed, m_blnIsIssued, False, False)

        ' The on-form group is formatted as active whatever the radio buttons show.
        Call FormatSection(True, m_fsOnForm, m_blnIsIssued, True, False)

        If rdbHerebyConfirmed.Checked = True Then
            ' This copies the previous completion date so that the confirmed date equals it. If
            ' that date is "-" or empty, the picker shows blank.
            DateNew = txtPreviousCompletionDate.Text
            cbNewDate.Enabled = False
        Else
            cbNewDate.Enabled = Not m_blnIsIssued
        End If

        UcPaymentHeader1.LoadTheme(m_clsData.IsFormIssued, m_objCP)
        ' The form background is always a fixed mid grey, whatever the palette.
        Me.BackColor = Color.FromArgb(128, 128, 128)
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Rejects a section choice with no section number before anything is saved. It then saves, and
    ''' stops if the save fails. Next it asks for an issue reason, records the original and revised
    ''' completion dates, or the non-completion date, and issues with the instruction number as the
    ''' serial number. Finally it refreshes the header and re-themes the form.
    ''' </summary>
    Public Function IssueForm() As Boolean
        Dim blnIsSection As Boolean = SectionTicked
        Dim strSectionNo As String = SectionNumber

        If blnIsSection = True AndAlso strSectionNo = "-" Then
            MessageBox.Show("You have not chosen a section number.", modPublicValues.ProductName, MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return False
        Else
            If SaveForm() Then
                Dim strIssueReason As String = ShowIssueReasonInputBox(m_objCP)

                ' The instruction number is converted with CInt, so "12", for example, becomes 12.
                Dim intSerialNo As Integer = CInt(m_clsData.InstructionNo)

                ' The previous-date box provides the original completion date for a revision, or
                ' the date recorded as the non-completion date.
                Dim strOQSRevisedCompletionDate As String = txtPreviousCompletionDate.Text
                Dim strInputDate As String = cbNewDate.Text
                ' This reads the same caption that SectionNumber returns.
                Dim strSectionNo2 As String = cbSectionNum.Caption
                If m_IsNonCompletion = False Then
                    m_clsData.SetExtensionOfTimeOriginalCompletionDate(strOQSRevisedCompletionDate)

                    If rdbWorks.Checked Then
                        m_clsData.SetCompletionDateRevisedOfJob(strInputDate)
                    Else
                        m_clsData.SetCompletionDateRevisedOfSection(strSectionNo2, strInputDate)
                    End If

                    m_clsData.IssueForm(m_enuFormType, intSerialNo, Nothing, strIssueReason, "")
                Else
                    m_clsData.SetNonCompletionDate(strOQSRevisedCompletionDate)
                    m_clsData.IssueForm(m_enuFormType, intSerialNo, Nothing, strIssueReason, "")
                End If
                ' These steps run after the issue so that the header shows the new issue date, and
                ' LoadTheme sees IsFormIssued as True.
                UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                LoadTheme(m_objCP)
                UcPaymentHeader1.LoadTheme(True, m_objCP)
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds the first-issue warning when the contract has no issued forms yet. It returns True only
    ''' when the user answers Yes and IssueForm succeeds; in every other case it falls through to
    ''' the default value, False.
    ''' </summary>
    Public Function PrepareToIssue() As Boolean
        Dim strAddMessage As String = ""
        If m_clsData.IsIssuedFormsExistInContract = False Then
            strAddMessage = WARNING_FIRST_ISSUED_FORM
        End If
        If MessageBox.Show(WARNING_ISSUE & strAddMessage & vbNewLine & _
                "Do you want to continue?" _
                , modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            If Not Me.IssueForm = False Then
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Set only by SetData, for the non-completion form types.
    ''' </summary>
    Private m_IsNonCompletion As Boolean = False
    ''' <summary>
    ''' Copies the contract and form through their XML so that the live data is left unchanged. It
    ''' points m_clsData at the copy while SaveForm writes the current controls into it, which
    ''' happens only for unissued forms, and then restores the original. Any message box that
    ''' SaveForm shows appears during this call as well.
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetDirtyForm() As Object
        Dim OriginaltempclsData, tempclsData As clsCAFgenData
        Dim strContract, strForm As String
        Dim xmlContract As New Xml.XmlDocument
        Dim xmlForm As New Xml.XmlDocument

        OriginaltempclsData = m_clsData
        strContract = CType(m_clsData.Contract.getDOMNode(), Xml.XmlElement).OuterXml
        xmlContract.LoadXml(strContract)

        Dim tempContract As New ContractType(xmlContract)

        'now the form
        strForm = CType(m_clsData.Form.GetDOMNode(), Xml.XmlElement).OuterXml
        xmlForm.LoadXml(strForm)

        Dim tempForm_Revision As Object
        ' The section revision type is used only for DB05 and DB11. Every other form type,
        ' including the non-completion types, is copied as RevisionToCompletionDateType.
        If m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB05 OrElse m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB11 Then
            tempForm_Revision = New RevisionToCompletionDateSectionType(xmlForm)
        Else
            tempForm_Revision = New RevisionToCompletionDateType(xmlForm)
        End If

        tempclsData = New clsCAFgenData(tempContract, Nothing, False)

        tempclsData.Form = tempForm_Revision
        m_clsData = tempclsData

        If m_clsData.IsFormIssued = False Then
            SaveForm()
        End If

        m_clsData = OriginaltempclsData

        Return tempForm_Revision
    End Function

    ''' <summary>
    ''' Opens the section list under the section button. It is 400 pixels wide when sections exist,
    ''' and auto-sized when only the empty-list explanation is shown. After a pick, SetNSCDetails
    ''' re-reads the previous completion date for the new section, and Dirty marks the editor
    ''' changed.
    ''' </summary>
    Private Sub ChooseNewSection(ByVal button As CAFgen_Button) Handles cbSectionNum.ButtonClicked
        Dim fsSubSecNum As New Microsoft.VisualBasic.Collection
        fsSubSecNum.Add(0)

        Dim objPickerList As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_lbxSectionList, False)

        'Select the first item in that section.
        With objPickerList
            objPickerList("|", fsSubSecNum) = True

            .EmptyBox = m_blnEmptyList
            .AutoSizeHeight(10)

            If m_blnEmptyList Then
                .AutoSizeWidth(1)
            Else
                .SizeWidth(400)
            End If


            .ShowPickList(pnlMain, objPickerList, button, ucPickerList.ButtonAnchor.BottomLeft)
            AddHandler objPickerList.SetNSCDetails, AddressOf SetCompletionDate

            AddHandler objPickerList.Dirty, AddressOf MakeDirty
        End With
    End Sub

    ''' <summary>
    ''' Opens a date picker anchored at the top left of the button, and passes its Dirty event on.
    ''' </summary>
    Private Sub DatePicked(ByVal button As CAFgen_Button)
        Dim objDatePicker As New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)

        With objDatePicker
            .ShowPickList(pnlMain, objDatePicker, button, ucPickerList.ButtonAnchor.TopLeft)
            AddHandler objDatePicker.Dirty, AddressOf MakeDirty
        End With
    End Sub

    ''' <summary>
    ''' Handles both buttons, so one switch between them can run this once for each button whose
    ''' state changes. Choosing works resets the section to "-". Each run restyles both groups,
    ''' re-reads the previous completion date and marks the form dirty.
    ''' </summary>
    Private Sub rdbWorksANDSection_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbSection.CheckedChanged, rdbWorks.CheckedChanged

        If rdbWorks.Checked = True Then
            SectionNumber = "-"
        End If
        Call FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued, False, False)
        Call FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True, False)

        SetCompletionDate()

        MakeDirty()
    End Sub
    ''' <summary>
    ''' Handles a change to any of the three later, earlier and confirmed buttons.
    ''' </summary>
    Private Sub rdbFixedEarlier_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdbFixedLater.CheckedChanged, rdbFixedEarlier.CheckedChanged, rdbHerebyConfirmed.CheckedChanged
        ' The designer ticks the later button before the form data exists; LoadTheme formats the
        ' sections once it does.
        If m_clsData Is Nothing Then Exit Sub
        Call FormatSection(rdbFixedLater.Checked, m_fsFixedLater, m_blnIsIssued, False, False)
        Call FormatSection(rdbFixedEarlier.Checked, m_fsFixedEarlier, m_blnIsIssued, False, False)
        Call FormatSection(rdbHerebyConfirmed.Checked, m_fsHerebyConfirmed, m_blnIsIssued, False, False)

        MakeDirty()

        ' The confirmed choice copies the previous completion date into the new date and locks the
        ' picker. The other two choices unlock the picker only while the form is unissued, and the
        ' parent is repainted to show the change.
        If rdbHerebyConfirmed.Checked Then
            DateNew = txtPreviousCompletionDate.Text
            cbNewDate.Enabled = False
        Else
            If m_clsData.IsFormIssued = False Then
                cbNewDate.Enabled = True
                cbNewDate.Parent.Refresh()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Fills the section list from the contract. Each item's text before the first "|" is trimmed
    ''' and compared with the stored section number to preselect a row; for example, "2 | Phase two"
    ''' matches section "2". Lines that contain no "|" are compared whole. Any exception leaves the
    ''' list as far as it had been filled.
    ''' </summary>
    Private Sub SetSectionsList()
        m_lbxSectionList = New ListBox
        Try
            Dim intSectionListIndex As Integer
            Dim strSections() As String = m_clsData.GetContractSections()
            If strSections Is Nothing Then
                ' ReDim to an upper bound of 1 gives the two explanation lines.
                ReDim strSections(1)
                strSections(0) = "The list is empty because"
                strSections(1) = "- there are no Contract Sections in this job."
                m_blnEmptyList = True
            Else
                m_blnEmptyList = False
            End If
            ' A String array converts to an Object array here, which lets AddRange take it
            ' directly.
            Dim objSections() As Object = strSections  'set array to array so they can be added to list.

            With m_lbxSectionList
                .Items.Clear()
                If Not objSections Is Nothing Then
                    .Items.AddRange(objSections)

                    Dim strItem As String = m_clsData.SectionNo
                    For intSectionListIndex = 0 To strSections.GetUpperBound(0)
                        If Trim(Split(strSections(intSectionListIndex), "|")(0)) = strItem Then
                            .SelectedItem = strSections(intSectionListIndex)
                            Exit For
                        End If
                    Next
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor names and addresses. The works details
    ''' are left as they are.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            'Issuer
            .IssuerName = m_clsData.Issuer
            .IssuerAdd = m_clsData.Issuer_Address
            'Employer
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.Employer_Address
            'Contractor
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.Contractor_Address
        End With
    End Sub
    ''' <summary>
    ''' Both arguments are ignored, and every company is refreshed. Issued forms are skipped, so
    ''' they keep the details they were issued with.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If IsReadOnly = False Then
            UpdateCompaniesOnInterface()
        End If
    End Sub


    Private Sub cbNewDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbNewDate.CloseUp
        ' Changing from the blank " " format to a real format makes the chosen date visible.
        cbNewDate.CustomFormat = "dd MMMM yyyy"

        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' No event is wired to this handler in this class. It only marks the form dirty.
    ''' </summary>
    Private Sub rtfInstructions_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakeDirty()
    End Sub

    Private Sub rtfRelevantEvents_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        MakeDirty()
    End Sub


    ''' <summary>
    ''' Gets or sets whether the User Control's works seciton radio button is checked.
    ''' </summary>
    ''' <remarks>Setting this property changes the appearance of the User Control's works and section chocies.</remarks>
    Private Property WorksTicked() As Boolean
        Get
            ' Setting this fires rdbWorksANDSection_CheckedChanged whenever the checked state
            ' actually changes.
            Return rdbWorks.Checked
        End Get
        Set(ByVal blnValue As Boolean)
            rdbWorks.Checked = blnValue
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the User Control's section radio button is checked.
    ''' </summary>
    ''' <remarks>Setting this property changes the appearance of the User Control's works and section chocies.</remarks>
    Private Property SectionTicked() As Boolean
        Get
            Return rdbSection.Checked
        End Get
        Set(ByVal blnValue As Boolean)
            rdbSection.Checked = blnValue
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the section number.
    ''' </summary>
    Private Property SectionNumber() As String
        Get
            ' "-" means no section is chosen. SaveForm and IssueForm reject that value when the
            ' section button is ticked.
            Return cbSectionNum.Caption
        End Get
        Set(ByVal strValue As String)
            cbSectionNum.Caption = strValue
        End Set
    End Property

    ''' <summary>
    ''' Fills the box that SaveForm, LoadTheme and IssueForm read as the current completion date.
    ''' </summary>
    Private WriteOnly Property DatePrevious() As String
        Set(ByVal strValue As String)
            txtPreviousCompletionDate.Text = strValue
        End Set
    End Property

    ''' <summary>
    ''' Setting any of these three ticks fires rdbFixedEarlier_CheckedChanged, which restyles the
    ''' groups and marks the form dirty.
    ''' </summary>
    Private Property FixedLaterTicked() As Boolean
        Get
            Return rdbFixedLater.Checked
        End Get
        Set(ByVal blnValue As Boolean)
            rdbFixedLater.Checked = blnValue
        End Set
    End Property
    Private Property FixedEarlierTicked() As Boolean
        Get
            Return rdbFixedEarlier.Checked
        End Get
        Set(ByVal blnValue As Boolean)
            rdbFixedEarlier.Checked = blnValue
        End Set
    End Property
    Private Property ConfirmedTicked() As Boolean
        Get
            Return rdbHerebyConfirmed.Checked
        End Get
        Set(ByVal blnValue As Boolean)
            rdbHerebyConfirmed.Checked = blnValue
        End Set
    End Property

    ''' <summary>
    ''' An empty value or "-" blanks the picker with a format of a single space, and parks its value
    ''' on today. Text then reads " ", which SaveForm treats as no date. Any other value must parse
    ''' with CDate; for example, "15 March 2020" is shown as "15 March 2020".
    ''' </summary>
    Private Property DateNew() As String
        Get
            Return cbNewDate.Text
        End Get
        Set(ByVal strValue As String)
            If strValue = "-" Or strValue = "" Then
                cbNewDate.CustomFormat = " "
                cbNewDate.Value = Today
            Else
                cbNewDate.CustomFormat = "dd MMMM yyyy"
                cbNewDate.Value = CDate(strValue)
            End If
        End Set
    End Property
End Class
