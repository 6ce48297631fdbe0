' Edits one revision-to-completion-date notice, moving values between a clsCAFgenData wrapper and
' the form's controls. SetData fills the controls from the data, and SaveForm reads them back,
' checks them and writes them through SaveRevisionToCompletionDate. IssueForm and PrepareToIssue
' build on SaveForm to issue the notice, and GetDirtyForm runs the same save against an XML copy.
' The constructor must create m_clsData and the control groups before LoadTheme and SetData run,
' because the checked-changed handlers restyle those groups. Option Compare Text makes every
' string "=" here ignore case, including the "-" checks and the section-number match.
Option Compare Text

Imports CAFgenConsts  'BT701
Imports CAFProjectStore
Imports CaltaDor

Public Class frmEditorRevisionToCompletion

#Region " Private Variables "

    Public Event Dirty()
    ''' <summary>
    ''' The wrapper every property, save and issue call goes through; GetDirtyForm swaps it out only
    ''' while it saves a copy.
    ''' </summary>
    Private m_clsData As clsCAFgenData

    ''' <summary>
    ''' Chooses the headings and which works/section controls SetData shows, and whether the section
    ''' or plain form type is built in GetDirtyForm.
    ''' </summary>
    Private m_enuFormType As modPublicValues.FormType

    'This is my color scheme for the form...
    Private m_objCP As SynoNia.ColourPalette

    ''' <summary>
    ''' Each m_fs collection groups one option's button or checkbox with its labels and panels, so
    ''' FormatSection can style the whole group from that option's tick state.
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
    ''' Holds only the new-date picker, which LoadTheme always formats as ticked.
    ''' </summary>
    Private m_fsOnForm As New Collection

    ''' <summary>
    ''' Built by SetSectionsList only while the form is unissued, then handed to the picker in
    ''' ChooseNewSection.
    ''' </summary>
    Dim m_lbxSectionList As ListBox
    ''' <summary>
    ''' True when the contract has no sections, so the picker shows the two-line placeholder at a
    ''' narrow width.
    ''' </summary>
    Private m_blnEmptyList As Boolean

    WithEvents m_ProjectStore As ProjectStore

    ''' <summary>
    ''' Cached by LoadTheme so the checked-changed handlers style their groups for the issued or
    ''' editable state.
    ''' </summary>
    Private m_blnIsIssued As Boolean

#End Region

#Region " Constructor and Events "

    <CLSCompliant(False)> _
    Public Sub New(ByVal form As Object, ByVal formType As modPublicValues.FormType, ByVal contract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette, ByVal ps As CAFProjectStore.ProjectStore)

        ' InitializeComponent must run before anything below, since every step touches designer
        ' controls.
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType

        m_objCP = objCP
        m_ProjectStore = ps

        ' The True argument differs from GetDirtyForm, which builds its copy with False and no
        ' store.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        ' Groups must exist before LoadTheme, which formats each one, and before SetData, whose
        ' radio changes raise handlers that format them again.
        CreateFormatSections()
        ' LoadTheme also caches m_blnIsIssued, so the handlers fired by SetData style controls for
        ' the right issued state.
        LoadTheme(m_objCP)

        SetData()

        ' Both rich text boxes are registered with the spell checker; DoSpellCheck registers them
        ' again before checking.
        AxSpellicanCtrl1.AttachWindow(rtfInstructions.Handle.ToInt32)
        AxSpellicanCtrl1.AttachWindow(rtfRelevantEvents.Handle.ToInt32)

    End Sub

    ''' <summary>
    ''' Only unissued forms refresh company names and addresses, so an issued notice keeps the
    ''' details it was issued with.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If Not Me.IsReadOnly Then Me.UpdateCompaniesOnInterface()
    End Sub

#End Region

#Region " Properties and Wrapper methods "
    Private Property WorksTicked() As Boolean
        Get
            Return rdbWorks.Checked
        End Get
        Set(ByVal Value As Boolean)
            rdbWorks.Checked = Value
        End Set
    End Property

    Private Property SectionTicked() As Boolean
        Get
            Return rdbSection.Checked
        End Get
        Set(ByVal Value As Boolean)
            rdbSection.Checked = Value
        End Set
    End Property

    Private Property SectionNumber() As String
        Get
            Return cbSectionNum.Caption
        End Get
        Set(ByVal Value As String)
            cbSectionNum.Caption = Value
        End Set
    End Property

    Private WriteOnly Property DatePrevious() As String
        Set(ByVal Value As String)
            txtPreviousCompletionDate.Text = Value
        End Set
    End Property

    Private Property FixedLaterTicked() As Boolean
        Get
            Return rdbFixedLater.Checked
        End Get
        Set(ByVal Value As Boolean)
            rdbFixedLater.Checked = Value
        End Set
    End Property

    Private Property FixedEarlierTicked() As Boolean
        Get
            Return rdbFixedEarlier.Checked
        End Get
        Set(ByVal Value As Boolean)
            rdbFixedEarlier.Checked = Value
        End Set
    End Property

    Private Property ConfirmedTicked() As Boolean
        Get
            Return rdbHerebyConfirmed.Checked
        End Get
        Set(ByVal Value As Boolean)
            rdbHerebyConfirmed.Checked = Value
        End Set
    End Property

    Private Property DateNew() As String
        Get
            Return cbNewDate.Text
        End Get
        Set(ByVal Value As String)
            ' Setting "-" or an empty string blanks the picker: a one-space custom format hides
            ' the value, and Today only fills Value, which cannot be empty.
            If Value = "-" Or Value = "" Then
                cbNewDate.CustomFormat = " "
                cbNewDate.Value = Today
            Else
                ' A real date shows as a two-digit day, full month name and four-digit year; CDate
                ' throws if Value cannot be read as a date.
                cbNewDate.CustomFormat = "dd MMMM yyyy"
                cbNewDate.Value = CDate(Value)
            End If
        End Set
    End Property

    Private Property RelevantEventsTicked() As Boolean
        Get
            Return chkComplied.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkComplied.Checked = Value
        End Set
    End Property

    Private Property RelevantEvents() As String
        Get
            Return rtfRelevantEvents.Text
        End Get
        Set(ByVal Value As String)
            rtfRelevantEvents.Text = Value
        End Set
    End Property

    Private Property OmissionTicked() As Boolean
        Get
            Return chkInstructions.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkInstructions.Checked = Value
        End Set
    End Property

    Private Property Instructions() As String
        Get
            Return rtfInstructions.Text
        End Get
        Set(ByVal Value As String)
            rtfInstructions.Text = Value
        End Set
    End Property

    Private Property ReasonOfReviewTicked() As Boolean
        Get
            Return chkReview.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkReview.Checked = Value
        End Set
    End Property

    Public ReadOnly Property Title() As String
        Get
            ' Joins draft number and description, so draft 3 becomes "3. " followed by the form
            ' description.
            Return m_clsData.DraftNo.ToString + ". " + m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' This returns the current DOM object
    ''' </summary>
    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Fills each control group once; the order of controls inside a group has no effect on the
    ''' rules in this class.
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

        With m_fsRelEvents
            .Add(chkComplied)
            .Add(pnlRelevant)
            .Add(rtfRelevantEvents)
            .Add(Label11)
        End With

        With m_fsInstructions
            .Add(chkInstructions)
            .Add(Label10)
            .Add(rtfInstructions)
            .Add(pnlInstructions)
        End With

        With m_fsRevision
            .Add(chkReview)
            .Add(Label12)
        End With

        m_fsOnForm.Add(cbNewDate)

    End Sub

    ''' <summary>
    ''' Order matters here: works/section ticks and the section number must be set before
    ''' SetCompletionDate looks up the previous date, and the stored new date is written last.
    ''' </summary>
    Private Sub SetData()

        Dim p As ucPaymentHeader
        Dim strVersion As String

        strVersion = m_clsData.FormVersion

        p = UcPaymentHeader1

        p.IssuerName = m_clsData.IssuerName
        p.IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
        p.EmployerName = m_clsData.EmployerName
        p.EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
        p.ContractorName = m_clsData.ContractorName
        p.ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
        p.WorksName = m_clsData.WorksName
        p.WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
        p.ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        p.JobReference = m_clsData.ContractReference
        p.InstructionNo = m_clsData.InstructionNo
        p.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        ' Header fields for serial number, final date and valuation date have no use on this
        ' notice and are hidden.
        p.lblSerialNo.Visible = False
        p.lblIssueDateLabel.Text = ":Issue date"
        p.dpFinalDate.Visible = False
        p.lblSerialNumLabel.Visible = False
        p.txtFinalDate.Visible = False
        p.lblSerialNo.Visible = False
        p.txtValuationDate.Visible = False
        p.dpValuationDate.Visible = False

        ' The SBC form types only reword the header and body text; the works/section controls stay
        ' visible.
        If m_enuFormType = modPublicValues.FormType.CompletionDateSBC05 OrElse m_enuFormType = modPublicValues.FormType.CompletionDateSBC11 OrElse _
           m_enuFormType = modPublicValues.FormType.CompletionDateSBCSCOT05 OrElse m_enuFormType = modPublicValues.FormType.CompletionDateSBCSCOT11 Then
            UcPaymentHeader1.HeadingTop = "Notification of"
            UcPaymentHeader1.Heading = "Revision to Completion Date"
            UcPaymentHeader1.HeadingBottomVisible = False
            textbox5.Text = "Under the terms of the above-mentioned Contract,"
            TextBox2.Text = "this is notification that the Completion Date for"
            Label11.Text = "This revision has allowed extensions for Relevant Events as follows: "
            Label10.Text = "This revision has allowed reductions for Relevant Omissions as follows:"
        End If


        ' SectionNumber "-" means no section; SaveForm and IssueForm treat "-" with the section
        ' button ticked as missing input.
        If m_clsData.IsSection Then
            WorksTicked = False
            SectionTicked = True
            SectionNumber = m_clsData.SectionNo
        Else
            WorksTicked = True
            SectionTicked = False
            SectionNumber = "-"
        End If

        ' An issued form cannot change section, so the picker list is built only while editing.
        If Not m_clsData.IsFormIssued Then
            SetSectionsList()
        End If

        SetCompletionDate()

        ' Ticking one button raises the later/earlier/confirmed handler; if none of the three
        ' cases matches, the designer's default tick stays.
        Select Case m_clsData.GetIsLaterIsEarlierOrConfirmed()
            Case clsCAFgenData.enuIsLaterOrWhat.IsLater
                FixedLaterTicked = True
            Case clsCAFgenData.enuIsLaterOrWhat.IsEarlier
                FixedEarlierTicked = True
            Case clsCAFgenData.enuIsLaterOrWhat.IsConfirmed
                ConfirmedTicked = True
        End Select


        ' Both DB variants use the Employer's Agent wording; the whole-works variant hides every
        ' works/section control because the notice always covers the works.
        If m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateDB05 OrElse m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateDB11 Then

            With UcPaymentHeader1
                .HeadingTop = "Notification of a"
                .Heading = "Revision to Completion Date"
                .HeadingBottom = ""
                .HeadingBottomVisible = True
                .lblEmployerLabel.Text = "From Employer"
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Notification number"
                textbox5.Text = "Under the terms of the above-mentioned Contract,"
                TextBox2.Text = "notice is given that the Completion Date for"
                Label12.Text = "This decision is made following a review."
            End With

            rdbWorks.Visible = False
            rdbSection.Visible = False
            lblSectionNum.Visible = False
            cbSectionNum.Visible = False
            lblOfTheWorks.Visible = False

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
                textbox5.Text = "Under the terms of the above-mentioned Contract,"
                TextBox2.Text = "notice is given that the Completion Date for"
                Label12.Text = "This decision is made following a review."
            End With

            rdbWorks.Visible = False
            rdbSection.Visible = False
            lblTheWorks.Visible = False

        End If

        ' Runs after the confirmed handler may have copied the previous date into the picker, so
        ' the stored new date wins.
        DateNew = m_clsData.NewCompletionDate
        RelevantEventsTicked = m_clsData.IsRelevant
        RelevantEvents = m_clsData.RelevantEvents
        OmissionTicked = m_clsData.IsInstruction
        Instructions = m_clsData.InstructionDescription
        ReasonOfReviewTicked = m_clsData.IsReviewed

    End Sub

    ''' <summary>
    ''' Looks up the previous completion date for the whole works or for the chosen section and
    ''' shows it read-only; SaveForm compares against this text.
    ''' </summary>
    Private Sub SetCompletionDate()

        Try
            If Not m_clsData Is Nothing Then
                If WorksTicked() Then
                    Me.DatePrevious = m_clsData.GetPreviousCompletionDate(False, "")
                Else
                    Dim c As String = SectionNumber
                    Me.DatePrevious = m_clsData.GetPreviousCompletionDate(True, c)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmEditorRevisionToCompletion_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        m_objCP = Nothing

    End Sub

    ''' <summary>
    ''' The editor tab disposes its editors without closing them, so the store's company events are
    ''' released here.
    ''' </summary>
    Private Sub frmEditorRevisionToCompletion_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Reads every control first, then validates; every failure still saves the other fields, with
    ''' an empty new date, and returns False so IssueForm stops.
    ''' </summary>
    Public Function SaveForm() As Boolean

        Dim bolSectionTicked, blnDontCheckDates As Boolean
        Dim strSectionNo, strNewDateText, strPrevDate As String
        Dim enuState As clsCAFgenData.enuIsLaterOrWhat
        Dim blnNoDate As Boolean

        bolSectionTicked = SectionTicked
        strSectionNo = SectionNumber
        ' Confirmed is the fallback when neither later nor earlier is ticked.
        If FixedLaterTicked Then
            enuState = clsCAFgenData.enuIsLaterOrWhat.IsLater
        ElseIf FixedEarlierTicked Then
            enuState = clsCAFgenData.enuIsLaterOrWhat.IsEarlier
        Else
            enuState = clsCAFgenData.enuIsLaterOrWhat.IsConfirmed
        End If
        strNewDateText = cbNewDate.Text
        Dim bolRelEvents As Boolean = RelevantEventsTicked
        Dim strRelEvents As String = RelevantEvents
        Dim bolOmissions As Boolean = OmissionTicked
        Dim strOmissions As String = Instructions
        Dim bolReview As Boolean = ReasonOfReviewTicked

        If bolSectionTicked And strSectionNo = "-" Then
            MessageBox.Show("You have not chosen a section number.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            blnNoDate = True
        End If

        ' A blanked picker shows a single space as its text, so both " " and "" mean no date; a
        ' confirmed notice needs none because it reuses the previous date.
        If rdbHerebyConfirmed.Checked = False And _
        (strNewDateText = " " Or strNewDateText = "") Then
            MessageBox.Show("You have not chosen an extension date.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            blnNoDate = True
        End If

        strPrevDate = txtPreviousCompletionDate.Text
        ' Example: previous date the 10th and new date the 8th of the same month, with later
        ' ticked, gives 8th < 10th, so the message shows and the save drops the date.
        If rdbFixedLater.Checked Then
            If strNewDateText <> " " And strNewDateText <> "-" And strPrevDate <> "-" Then
                If CDate(strNewDateText) < CDate(strPrevDate) Then
                    MessageBox.Show("The revised completion date should not be earlier than" + Chr(13) + Chr(10) + _
                                    "the current completion date.", CAFgenConsts.modPublicValues.ProductName, _
                                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    blnNoDate = True
                End If
            End If
        End If

        If rdbFixedEarlier.Checked Then
            If strNewDateText <> " " And strNewDateText <> "-" And strPrevDate <> "-" Then
                If CDate(strNewDateText) > CDate(strPrevDate) Then
                    MessageBox.Show("The revised completion date should not be later than the current completion date.", _
                                    CAFgenConsts.modPublicValues.ProductName, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    blnNoDate = True
                End If
            End If
        End If

        ' Only the section DB variant asks SaveRevisionToCompletionDate to skip its date checks.
        If m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB05 OrElse m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB11 Then
            blnDontCheckDates = True
        End If

        If blnNoDate Then
            m_clsData.SaveRevisionToCompletionDate(bolSectionTicked, strSectionNo, enuState, "", bolRelEvents, strRelEvents, bolOmissions, strOmissions, bolReview, blnDontCheckDates)
            Return False
        End If

        m_clsData.SaveRevisionToCompletionDate(bolSectionTicked, strSectionNo, enuState, strNewDateText, bolRelEvents, strRelEvents, bolOmissions, strOmissions, bolReview, blnDontCheckDates)
        Return True

    End Function

    ''' <summary>
    ''' Checks instructions first and the relevant events only if the first check was not cancelled;
    ''' any exception returns False, leaving the text as it was then.
    ''' </summary>
    Public Function DoSpellCheck() As Boolean

        Try
            AxSpellicanCtrl1.AttachWindow(rtfInstructions.Handle.ToInt32)
            AxSpellicanCtrl1.AttachWindow(rtfRelevantEvents.Handle.ToInt32)
            AxSpellicanCtrl1.Initialize("")

            rtfInstructions.Text = AxSpellicanCtrl1.CheckSpelling(rtfInstructions.Text)

            If AxSpellicanCtrl1.WasCancelled = False Then
                rtfRelevantEvents.Text = AxSpellicanCtrl1.CheckSpelling(rtfRelevantEvents.Text)
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Can be called again after issue; it reads IsFormIssued afresh so every group switches to its
    ''' issued style.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)

        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette()

        m_objCP = objCP

        m_blnIsIssued = m_clsData.IsFormIssued

        FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued)
        FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True)

        FormatSection(rdbFixedLater.Checked, m_fsFixedLater, m_blnIsIssued)
        FormatSection(rdbFixedEarlier.Checked, m_fsFixedEarlier, m_blnIsIssued)
        FormatSection(rdbHerebyConfirmed.Checked, m_fsHerebyConfirmed, m_blnIsIssued)

        FormatSection(chkComplied.Checked, m_fsRelEvents, m_blnIsIssued)
        FormatSection(chkInstructions.Checked, m_fsInstructions, m_blnIsIssued)
        FormatSection(chkReview.Checked, m_fsRevision, m_blnIsIssued)

        FormatSection(True, m_fsOnForm, m_blnIsIssued, True)

        ' A confirmed notice shows the previous date as its new date and locks the picker;
        ' otherwise the picker is editable only before issue.
        If rdbHerebyConfirmed.Checked = True Then
            Me.DateNew = txtPreviousCompletionDate.Text
            cbNewDate.Enabled = False
        Else
            cbNewDate.Enabled = Not m_blnIsIssued
        End If
        UcPaymentHeader1.LoadTheme(m_clsData.IsFormIssued, m_objCP)
        ' Sets the form background to mid grey (128, 128, 128) whatever palette is passed.
        Me.BackColor = System.Drawing.Color.FromArgb(128, 128, 128)
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Checks the section before SaveForm so a missing section stops issuing without a save;
    ''' SaveForm repeats the check when called on its own.
    ''' </summary>
    Public Function IssueForm() As Boolean

        Dim bolSectionTicked As Boolean, strSectionNo As String
        bolSectionTicked = SectionTicked
        strSectionNo = SectionNumber
        If bolSectionTicked And strSectionNo = "-" Then
            MessageBox.Show("You have not chosen a section number.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return False
        End If

        ' Issuing goes ahead only after a save passes every check, so the dates recorded below
        ' match what was saved.
        If SaveForm() Then

            Dim reasonOfRevision As String = modPublicMethods.ShowIssueReasonInputBox(m_objCP)

            Dim instrNo As Integer = m_clsData.InstructionNo

            'BT1634 start
            Dim origCompDate As String = txtPreviousCompletionDate.Text()
            Dim compDate As String = cbNewDate.Text()
            Dim secNo As String = cbSectionNum.Caption
            ' Records the previous date as the original completion date, then the new date on the
            ' job or on the chosen section, according to the works button.
            m_clsData.SetExtensionOfTimeOriginalCompletionDate(origCompDate) 'BT1634
            If rdbWorks.Checked Then
                m_clsData.SetCompletionDateRevisedOfJob(compDate)
            Else
                m_clsData.SetCompletionDateRevisedOfSection(secNo, compDate)
            End If

            'BT1634 end

            m_clsData.IssueForm(m_enuFormType, instrNo, Nothing, reasonOfRevision, "")
            ' The issue date exists only after m_clsData.IssueForm, so the header is refreshed,
            ' then LoadTheme locks the controls for the issued state.
            Me.UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            Me.LoadTheme(m_objCP)
            Me.UcPaymentHeader1.LoadTheme(True, m_objCP)

            Return True

        End If

        Return False

    End Function


    Public Function PrepareToIssue() As Boolean

        Dim reissueText As String

        ' The extra first-issue warning is added only while no form in the contract has been
        ' issued yet.
        If Not m_clsData.IsIssuedFormsExistInContract Then
            reissueText = WARNING_FIRST_ISSUED_FORM
        Else
            reissueText = ""
        End If

        Dim answer As DialogResult = MessageBox.Show(WARNING_ISSUE + reissueText + Chr(13) + Chr(10) + "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

        If answer = Windows.Forms.DialogResult.Yes Then

            If IssueForm() Then
                Return True
            End If

        End If

        Return False

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' In order to obtain the latest form version from the Editor, this property should return
    ''' a copy of the current DOM object
    ''' </summary>
    <CLSCompliant(False)>
    Public Function GetDirtyForm() As Object

        'create a copy of the clsCAFgenData and sets it contract and form 
        'save the form
        'return the form

        Dim clsDummyData, clsCustomerFacingData As clsCAFgenData

        Dim contractStr As String, formStr As String

        Dim contractDoc As New Xml.XmlDocument
        Dim formDoc As New Xml.XmlDocument

        Dim form As Object

        'get the active clsCAFgenData
        clsCustomerFacingData = m_clsData

        'create a new clsCAFgenData
        'set the contract and form
        contractStr = CType(m_clsData.Contract.getDOMNode(), Xml.XmlElement).OuterXml
        ' Round-tripping through OuterXml gives the copy its own XmlDocument, so saving into it
        ' leaves the live contract and form untouched.
        contractDoc.LoadXml(contractStr)

        Dim contractTypeObj As New CaltaDor.ContractType(contractDoc)

        formStr = CType(m_clsData.Form.GetDOMNode, Xml.XmlElement).OuterXml
        formDoc.LoadXml(formStr)

        ' The copy must use the same form type as the live form, or the section fields would be
        ' dropped.
        If m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB05 OrElse m_enuFormType = modPublicValues.FormType.RevisionToCompletionDateSectionDB11 Then
            form = New CaltaDor.RevisionToCompletionDateSectionType(formDoc)
        Else
            form = New CaltaDor.RevisionToCompletionDateType(formDoc)
        End If

        ' The copy gets no project store, so it raises no company events.
        clsDummyData = New clsCAFgenData(contractTypeObj, Nothing, False)
        clsDummyData.Form = form

        'replace the active clsCAFgenData with the new clsCAFgenData
        m_clsData = clsDummyData

        'save the form if not issued
        'don't save if issued as customerfacing flag will not exist in contract
        If m_clsData.IsFormIssued = False Then
            ' SaveForm writes the current control values into the copy because m_clsData points at
            ' it here; the live wrapper is restored right after.
            SaveForm()
        End If

        'put the active clsCAFgenData back
        m_clsData = clsCustomerFacingData

        'ret
        Return form

    End Function

    ''' <summary>
    ''' Each list entry is split on "|" with index 0 in use, the same first field SetSectionsList
    ''' matches against the stored section number.
    ''' </summary>
    Private Sub ChooseNewSection(ByVal button As SynoNia.CAFgen_Button) Handles cbSectionNum.ButtonClicked

        Dim colIDXs As New Collection

        colIDXs.Add(0)

        Dim pl As ucPickerList = New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_lbxSectionList, False)

        pl.UsesSplitNSCString("|", colIDXs) = True

        pl.EmptyBox = m_blnEmptyList

        pl.AutoSizeHeight(10)

        If m_blnEmptyList Then
            pl.AutoSizeWidth(1)
        Else
            pl.SizeWidth(400)
        End If

        pl.ShowPickList(pnlMain, pl, button, ucPickerList.ButtonAnchor.BottomLeft)

        ' After a section is picked, SetCompletionDate reloads the previous date for that section,
        ' and Dirty is forwarded to this form's Dirty event.
        AddHandler pl.SetNSCDetails, AddressOf SetCompletionDate
        AddHandler pl.Dirty, AddressOf MakeDirty

    End Sub

    ''' <summary>
    ''' Opens a date picker anchored below the button's top-left and forwards its Dirty event.
    ''' </summary>
    Private Sub DatePicked(ByVal button As SynoNia.CAFgen_Button)

        Dim pl As ucPickerList = New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)

        pl.ShowPickList(pnlMain, pl, button, ucPickerList.ButtonAnchor.TopLeft)

        AddHandler pl.Dirty, AddressOf MakeDirty

    End Sub

    ''' <summary>
    ''' Handles both buttons, so one switch raises it twice, once for the button losing its tick and
    ''' once for the one gaining it; both runs give the same result.
    ''' </summary>
    Private Sub rdbWorksANDSection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSection.CheckedChanged, rdbWorks.CheckedChanged

        ' Choosing the whole works clears the section to "-", so a later switch back to section
        ' has to pick again.
        If WorksTicked = True Then
            SectionNumber = "-"
        End If

        FormatSection(rdbWorks.Checked, m_fsWorks, m_blnIsIssued)
        FormatSection(rdbSection.Checked, m_fsSection, m_blnIsIssued, True)

        SetCompletionDate()

        MakeDirty()

    End Sub

    Private Sub rdbFixedEarlier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFixedLater.CheckedChanged, rdbFixedEarlier.CheckedChanged, rdbHerebyConfirmed.CheckedChanged
        ' The designer ticks the later button before the form data exists; LoadTheme formats the
        ' sections once it does.
        If m_clsData Is Nothing Then Exit Sub

        FormatSection(rdbFixedLater.Checked, m_fsFixedLater, m_blnIsIssued)
        FormatSection(rdbFixedEarlier.Checked, m_fsFixedEarlier, m_blnIsIssued)
        FormatSection(rdbHerebyConfirmed.Checked, m_fsHerebyConfirmed, m_blnIsIssued)

        MakeDirty()

        If rdbHerebyConfirmed.Checked = True Then
            Me.DateNew = txtPreviousCompletionDate.Text
            cbNewDate.Enabled = False
        Else
            If m_clsData.IsFormIssued = False Then
                cbNewDate.Enabled = True
                cbNewDate.Parent.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each checkbox only restyles its own group and marks the form dirty; the text inside is kept
    ''' when unticked.
    ''' </summary>
    Private Sub chkComplied_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkComplied.CheckedChanged

        FormatSection(chkComplied.Checked, m_fsRelEvents, m_blnIsIssued)

        MakeDirty()

    End Sub

    Private Sub chkInstructions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInstructions.CheckedChanged

        FormatSection(chkInstructions.Checked, m_fsInstructions, m_blnIsIssued)

        MakeDirty()

    End Sub

    Private Sub chkReview_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReview.CheckedChanged

        FormatSection(chkReview.Checked, m_fsRevision, m_blnIsIssued)

        MakeDirty()

    End Sub


    ''' <summary>
    ''' Gets the contract sections as "|"-separated strings, shows a placeholder when there are
    ''' none, and preselects the entry whose first field, trimmed, equals the stored section number.
    ''' </summary>
    Private Sub SetSectionsList()

        m_lbxSectionList = New ListBox

        Try
            Dim lst() As String = m_clsData.GetContractSections

            ' A Nothing result means no sections; the two placeholder lines fill the list and
            ' m_blnEmptyList makes the picker narrow.
            If lst Is Nothing Then
                ReDim lst(1)
                lst(0) = "The list is empty because"
                lst(1) = "- there are no Contract Sections in this job."
                m_blnEmptyList = True
            Else
                m_blnEmptyList = False
            End If

            Dim o As Object() = lst

            With m_lbxSectionList
                .Items.Clear()
                If Not o Is Nothing Then
                    .Items.AddRange(o)
                    Dim secNum As String = m_clsData.SectionNo
                    ' Comparison ignores case under Option Compare Text; when nothing matches, no
                    ' entry is selected.
                    For i As Integer = 0 To lst.GetUpperBound(0)
                        Dim entry() As String = Split(lst(i), "|")
                        If Trim(entry(0)) = secNum Then
                            .SelectedItem = lst(i)
                            Exit For
                        End If
                    Next i
                End If
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor parts of the header; the works and dates
    ''' are left as SetData set them.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()

        With UcPaymentHeader1
            .IssuerName = m_clsData.IssuerName
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
        End With

    End Sub

    ''' <summary>
    ''' Picking a date replaces the one-space blank format, so the chosen date becomes visible and
    ''' SaveForm no longer sees a space.
    ''' </summary>
    Private Sub cbNewDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbNewDate.CloseUp
        cbNewDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    Private Sub rtfInstructions_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfInstructions.TextChanged
        MakeDirty()
    End Sub


    Private Sub rtfRelevantEvents_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfRelevantEvents.TextChanged
        MakeDirty()
    End Sub
End Class
