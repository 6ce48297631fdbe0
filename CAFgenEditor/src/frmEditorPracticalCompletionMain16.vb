' Runs an editor for practical-completion and section-completion certificates and statements. The
' constructor wraps the contract and form in a clsCAFgenData model, applies the theme, and then
' calls SetData, which fills the header and body user controls and reshapes them for the form
' type. SaveForm writes the body's section, supplied flag and completion date back to that model.
' PrepareToIssue validates, warns and asks for confirmation before IssueForm saves, records the
' issue and switches the controls to read-only. GetDirtyForm briefly swaps m_clsData for a model
' built from XML copies of the contract and form, so that SaveForm fills the copy instead of the
' live data. Edits in the body control and pickers surface as the Dirty event, and company changes
' in the project store refresh the header while the form is unissued.
Option Compare Text
Option Explicit On

Imports System.Xml
Imports CAFgenConsts
Imports SynoNia
''' <summary>
''' Hosts two designer controls: UcPaymentHeader1 for the parties and dates, and
''' UcPracticalCompletionBodyMain1 for the section, supplied and completion-date fields.
''' </summary>
Public Class frmEditorPracticalCompletionMain16

#Region "Constructor"
    <CLSCompliant(False)> Public Sub New(ByVal form As Object, ByVal formType As FormType, ByVal contract As CaltaDor.ContractType, ByVal objCP As ColourPalette, ByVal isJCT As Boolean, ByVal ps As CAFProjectStore.ProjectStore)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Everything is stored before the data model is built, and the model is built before
        ' LoadTheme, because LoadTheme reads m_clsData.IsFormIssued to decide read-only styling.
        m_enuFormType = formType
        m_objCP = objCP
        m_isJCT = isJCT
        m_ProjectStore = ps

        ' The form object is attached to the model after construction; the header, body and save
        ' calls all read and write it through m_clsData.Form.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        LoadTheme(m_objCP)
        ' JCT layouts get a panel 30 pixels taller (792 against 762).
        If isJCT Then
            pnlMain.Height = 792
        Else
            pnlMain.Height = 762
        End If
        ' SetData runs last so that the controls it fills already carry the theme and read-only
        ' state set by LoadTheme.
        SetData()
    End Sub
#End Region

#Region "Variables"
    ''' <summary>
    ''' WithEvents lets m_ProjectStore_CompanyDetailsChanged receive company updates from the shared
    ''' store.
    ''' </summary>
    Dim WithEvents m_ProjectStore As CAFProjectStore.ProjectStore
    ''' <summary>
    ''' The live data model; GetDirtyForm temporarily replaces it and then restores this reference.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As ColourPalette
    Private m_isJCT As Boolean
    ''' <summary>
    ''' Raised only through MakeDirty, which is reached from the body control's Dirty event and from
    ''' any picker opened by this form.
    ''' </summary>
    Public Event Dirty()


#Region "Properties"
    ''' <summary>
    ''' Joins the draft number and the form description; for example, draft 3 with description
    ''' "Certificate" gives "3. Certificate".
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            Return m_clsData.DraftNo.ToString + ". " + m_clsData.FormDescription.ToString
        End Get
    End Property
    ''' <summary>
    ''' An issued form is treated as read-only here and in LoadTheme, and company updates are
    ''' ignored for it.
    ''' </summary>
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return (m_clsData.IsFormIssued)
        End Get
    End Property
    ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property
#End Region
#End Region

#Region "Subs / Methods"

    'set values to the fields
    Private Sub SetData()
        ' A section-level form stores its section number, while a works-level form shows "-";
        ' IssueForm treats "-" the same as no section.
        Const NO_SECTION As String = "-"

        With UcPaymentHeader1
            .HeadingTop = ""
            .Heading = m_clsData.GetFormHeading()
            .IssuerName = m_clsData.Issuer
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Works, False)
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate()
            .lblSerialNo.Visible = False
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False
            .lblFinalPayment2011.Visible = False
            ' The issue-date label is shown only once the form has been issued.
            If Not m_clsData.IsFormIssued Then
                UcPaymentHeader1.lblIssueDateLabel.Visible = False
            End If
        End With

        ' The section list is built before the body is filled, so the section picker already has
        ' its items and the match for the stored SectionNo selected.
        SetSectionsList()

        With UcPracticalCompletionBodyMain1
            ' Passes the form type and the clause wording for the contract date to the body
            ' through its indexed isJCT property, along with the JCT flag.
            .isJCT(m_enuFormType, m_clsData.GetClauseWords(m_enuFormType, False, m_clsData.GetContractDate())) = m_isJCT

            ' The radio buttons are set as a pair so that exactly one of works level or section
            ' level is checked when the form loads.
            If m_clsData.IsSection Then
                .rdbWorks.Checked = False
                .rdbSection.Checked = True
                Dim strSectionNumber As String = m_clsData.SectionNo
                .SectionNumber = strSectionNumber
            Else
                Dim strSectionNumber As String = NO_SECTION
                .SectionNumber = strSectionNumber

                .rdbWorks.Checked = True
                .rdbSection.Checked = False
            End If
            If m_clsData.IsSupplied Then
                .ContractorSuppliedChecked = True
            Else
                .ContractorSuppliedChecked = False
            End If
            .DateAchieved = m_clsData.PracticalCompletionDate
        End With

        'set the form name
        Select Case m_enuFormType
            ' Whole-works certificates keep the Works option and disable the Section option.
            Case FormType.PracticalCompletionSBC16, FormType.PracticalCompletionSBCSCOT16, _
                  FormType.PracticalCompletionIC16, FormType.PracticalCompletionICD16
                UcPaymentHeader1.lblFormHeading.Text = "Practical Completion Certificate"
                UcPaymentHeader1.lblHeadingTop.Visible = False
                UcPaymentHeader1.lblHeadingBottom.Visible = False
                UcPaymentHeader1.lblFormHeading.Height = 70
                UcPracticalCompletionBodyMain1.lblComplied1.Visible = False
                UcPracticalCompletionBodyMain1.lblComplied2.Visible = False
                UcPracticalCompletionBodyMain1.lblContractorRequirements.Visible = False
                UcPracticalCompletionBodyMain1.lblSafetyClauseLine.Visible = False
                UcPracticalCompletionBodyMain1.rdbSection.Enabled = False
                UcPracticalCompletionBodyMain1.rdbWorks.Enabled = True
            ' Minor Works variants have no section choice, so the radio buttons and section fields
            ' are hidden and the clause reads as a single sentence.
            Case FormType.PracticalCompletionMW16, FormType.PracticalCompletionMWSCOT16, _
                 FormType.PracticalCompletionMWD16, FormType.PracticalCompletionMWDSCOT16
                UcPaymentHeader1.lblFormHeading.Text = "Practical Completion Certificate"
                UcPaymentHeader1.lblHeadingTop.Visible = False
                UcPaymentHeader1.lblHeadingBottom.Visible = False
                UcPaymentHeader1.lblFormHeading.Height = 70
                UcPracticalCompletionBodyMain1.lblClauseLine2b.Text = "practical completion of the Works has been achieved"
                UcPracticalCompletionBodyMain1.rdbSection.Visible = False
                UcPracticalCompletionBodyMain1.rdbWorks.Visible = False
                UcPracticalCompletionBodyMain1.lblComplied1.Visible = False
                UcPracticalCompletionBodyMain1.lblComplied2.Visible = False
                UcPracticalCompletionBodyMain1.lblContractorRequirements.Visible = False
                UcPracticalCompletionBodyMain1.lblSafetyClauseLine.Visible = False
                UcPracticalCompletionBodyMain1.lblClauseLine2a.Visible = False
                UcPracticalCompletionBodyMain1.lblClauseLine2c.Visible = False
                UcPracticalCompletionBodyMain1.lblSectionNum.Visible = False
                UcPracticalCompletionBodyMain1.txtFldSectionNum.Visible = False
                UcPracticalCompletionBodyMain1.lblClauseLine2d.Visible = False
            ' Section certificates force section level by disabling Works, and they hide the
            ' contractor-supplied option.
            Case FormType.SectionCompletionSBC16, FormType.SectionCompletionSBCSCOT16, _
                 FormType.SectionCompletionIC16, FormType.SectionCompletionICD16
                UcPaymentHeader1.lblFormHeading.Text = "Section Completion Certificate"
                UcPaymentHeader1.lblHeadingTop.Visible = False
                UcPaymentHeader1.lblHeadingBottom.Visible = False
                UcPaymentHeader1.lblFormHeading.Height = 70
                UcPracticalCompletionBodyMain1.lblComplied1.Visible = False
                UcPracticalCompletionBodyMain1.lblComplied2.Visible = False
                UcPracticalCompletionBodyMain1.lblContractorRequirements.Visible = False
                UcPracticalCompletionBodyMain1.lblSafetyClauseLine.Visible = False
                UcPracticalCompletionBodyMain1.chkSupplied.Visible = False
                UcPracticalCompletionBodyMain1.lblSupplied1.Visible = False
                UcPracticalCompletionBodyMain1.lblSupplied2.Visible = False
                UcPracticalCompletionBodyMain1.rdbSection.Enabled = True
                UcPracticalCompletionBodyMain1.rdbWorks.Enabled = False
        End Select

        ' The Design and Build statement relabels the header parties and shows a statement number
        ' instead of an instruction number; the body is reduced to one fixed sentence with no
        ' section or supplied choice.
        If m_enuFormType = FormType.PracticalCompletionDB16 Then
            With UcPaymentHeader1
                UcPaymentHeader1.lblFormHeading.Text = "Practical Completion Statement"
                UcPaymentHeader1.lblHeadingTop.Visible = False
                UcPaymentHeader1.lblHeadingBottom.Visible = False
                UcPaymentHeader1.lblFormHeading.Height = 72
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblEmployerLabel.Text = "From Employer"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Statement number"
                .lblCertificateNumberLabel.Visible = True
                .lblInstructionNo.Visible = False
            End With
            UcPracticalCompletionBodyMain1.rdbSection.Enabled = False
            UcPracticalCompletionBodyMain1.rdbWorks.Enabled = False
            With UcPracticalCompletionBodyMain1
                .lblClauseLine2.Visible = True
                .lblClauseLine2.Text = "I/We hereby state that in my/our opinion"
                .chkSupplied.Visible = False
                .lblClauseLine2a.Text = "Practical Completion of the Works has been achieved"
                .lblClauseLine2a.Visible = True
                .lblContractorRequirements.Visible = False
                .lblSafetyClauseLine.Visible = False
                .lblComplied1.Visible = False
                .lblComplied2.Visible = False
                .lblSectionNum.Visible = False
                .lblClauseLine2b.Visible = False
                .lblClauseLine2c.Visible = False
                .lblClauseLine2d.Visible = False
                .txtFldSectionNum.Visible = False
                .lblSupplied1.Visible = False
                .lblSupplied2.Visible = False
                .rdbSection.Visible = False
                .rdbWorks.Visible = False
            End With
        End If
        ' The Design and Build section statement builds its sentence from lblClauseLine2b, the
        ' section number field, lblClauseLine2d and lblClauseLine2a, and it checks the hidden
        ' Section option so that SaveForm and IssueForm treat the form as section level.
        If m_enuFormType = FormType.SectionCompletionDB16 Then
            With UcPaymentHeader1
                UcPaymentHeader1.lblFormHeading.Text = "Section Completion Statement"
                UcPaymentHeader1.lblHeadingTop.Visible = False
                UcPaymentHeader1.lblHeadingBottom.Visible = False
                UcPaymentHeader1.lblFormHeading.Height = 72
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblEmployerLabel.Text = "From Employer"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Statement number"
                .lblCertificateNumberLabel.Visible = True
            End With
            UcPracticalCompletionBodyMain1.rdbSection.Enabled = True
            UcPracticalCompletionBodyMain1.rdbWorks.Enabled = False
            With UcPracticalCompletionBodyMain1
                .lblClauseLine2.Visible = True
                .lblClauseLine2.Text = "I/We hereby state that in my/our opinion"
                .chkSupplied.Visible = False
                .lblContractorRequirements.Visible = False
                .lblSafetyClauseLine.Visible = False
                .lblComplied1.Visible = False
                .lblComplied2.Visible = False
                .lblContractorRequirements.Visible = False
                .lblSafetyClauseLine.Visible = False
                .lblClauseLine2d.Text = " of the Works "
                .lblClauseLine2d.Visible = True
                .lblClauseLine2b.Text = "practical completion of"
                .lblClauseLine2b.Visible = True
                .lblClauseLine2c.Visible = False
                .lblClauseLine2a.Text = "has been achieved"
                .lblClauseLine2a.Visible = True
                .lblSupplied1.Visible = False
                .lblSupplied2.Visible = False
                .lblClauseLine2b.Visible = True
                .rdbWorks.Visible = False
                .rdbSection.Visible = False
                .rdbSection.Checked = True
            End With
            UcPracticalCompletionBodyMain1.lblSectionNum.Visible = True
            UcPracticalCompletionBodyMain1.txtFldSectionNum.Enabled = True
            UcPracticalCompletionBodyMain1.lblClauseLine2d.Visible = True
            UcPracticalCompletionBodyMain1.txtFldSectionNum.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Drops the palette reference when the window closes; LoadTheme creates a new palette if it is
    ''' later called with none.
    ''' </summary>
    Private Sub frmEditorPracticalCompletionMain16_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'clean up (keeps memory free for other things)
        m_objCP = Nothing
    End Sub

    Private Sub frmEditorPracticalCompletionMain16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Returns False without writing anything when section level is chosen but no number has been
    ''' picked; otherwise it stores the body's values through the model and returns True.
    ''' </summary>
    Public Function SaveForm() As Boolean
        ' Save Form to the data model.

        'check a section number has been assigned if section level is selected.
        If UcPracticalCompletionBodyMain1.SectionChecked AndAlso Not UcPracticalCompletionBodyMain1.IsSectionNumberChosen Then
            MessageBox.Show("You have not chosen a section number.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return False
        End If

        ' A works-level save stores an empty section number, not the "-" placeholder that SetData
        ' displays.
        Dim strSectionNumber As String
        Dim blnSectionLevel As Boolean
        If UcPracticalCompletionBodyMain1.SectionChecked Then
            blnSectionLevel = True
            strSectionNumber = UcPracticalCompletionBodyMain1.SectionNumber
        Else
            blnSectionLevel = False
            strSectionNumber = ""
        End If

        Dim blnIsSupplied As Boolean
        If UcPracticalCompletionBodyMain1.ContractorSuppliedChecked Then
            blnIsSupplied = True
        Else
            blnIsSupplied = False
        End If

        ' The completion date is passed on as the text held by the body control; only IssueForm
        ' and ValidateForm check that it parses as a date.
        Dim strDateAchieved As String = UcPracticalCompletionBodyMain1.DateAchieved
        Dim strLongDateAchieved As String
        ' strLongDateAchieved is handed over without a value being assigned in this method.
        m_clsData.SavePracticalCompletion(blnSectionLevel, strSectionNumber, blnIsSupplied, strDateAchieved, strLongDateAchieved)
        Return True

    End Function

    'handle a change in theme
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        'save the colour palette object for use within this form
        If objCP Is Nothing Then objCP = New ColourPalette()
        m_objCP = objCP

        ' Read-only state comes from the model's issued flag, so this method relies on m_clsData
        ' having been set first.
        Dim blnIsReadOnly As Boolean = m_clsData.IsFormIssued
        'pass red only status of this form
        UcPracticalCompletionBodyMain1.LoadTheme(blnIsReadOnly)

        'pass to header user control
        UcPaymentHeader1.LoadTheme(blnIsReadOnly, objCP)
        'handle the background
        Me.BackColor = Drawing.Color.FromArgb(128, 128, 128)
    End Sub

    ''' <summary>
    ''' Funnels every edit notification from child controls into the form's single Dirty event.
    ''' </summary>
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
    ''' <summary>
    ''' The checks run in this order: section number, then completion date, then SaveForm, so
    ''' nothing is issued until the current values have been stored.
    ''' </summary>
    Private Function IssueForm() As Boolean
        'ask for reason in issue form dialog
        Dim strReasonForIssue As String = ""

        'check a section number has been assigned if section level is selected.
        If UcPracticalCompletionBodyMain1.SectionChecked AndAlso Not UcPracticalCompletionBodyMain1.IsSectionNumberChosen Then
            MessageBox.Show("You have not chosen a section number.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return False

        ElseIf String.IsNullOrEmpty(UcPracticalCompletionBodyMain1.DateAchieved) OrElse Not IsDate(UcPracticalCompletionBodyMain1.DateAchieved) Then
            MessageBox.Show("You have not chosen a completion date.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return False
        Else
            'save data first
            If Not SaveForm() Then
                Return False
            End If

            ' The reason entered in the input box is recorded with the issue; the instruction
            ' number must convert to Integer through CInt.
            strReasonForIssue = modPublicMethods.ShowIssueReasonInputBox(m_objCP)
            '
            ' set the issue date to the time now
            ' record form as issued and save linked text as issued (structure and persist issued copy)
            m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), Nothing, strReasonForIssue, "")

            ' Shows the long-date form of the issue date that the model has just recorded.
            UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            Dim strSectionNumber As String
            If Not UcPracticalCompletionBodyMain1.SectionChecked OrElse UcPracticalCompletionBodyMain1.SectionNumber = "-" Then
                strSectionNumber = ""
            Else
                strSectionNumber = UcPracticalCompletionBodyMain1.SectionNumber
            End If
            '
            'reload interface to take account of status
            UcPaymentHeader1.LoadTheme(True, m_objCP)
            UcPracticalCompletionBodyMain1.LoadTheme(True)

            ' returning true means we proceed to piece of work editor
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns False on a validation error or when the user answers No; in the No case the function
    ''' falls through to the Boolean default of False.
    ''' </summary>
    Public Function PrepareToIssue() As Boolean
        ' Prepare the form to be issued.

        Dim sMessage As String = String.Empty

        ' Run form validation.
        Dim result = ValidateForm(sMessage)

        ' Only an Error result blocks issuing; a Warning result is appended to the confirmation
        ' message.
        If result = enuFormValidationResult.Error Then
            ' Prevent the form from saving.
            MessageBox.Show(sMessage, modPublicValues.ProductName, _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else

            'Check for first issue form
            Dim IFFMsg As String = ""
            ' Adds a first-issue warning when no form in the contract has been issued yet.
            If (Not m_clsData.IsIssuedFormsExistInContract()) Then
                IFFMsg = WARNING_FIRST_ISSUED_FORM
            End If

            If result = enuFormValidationResult.Warning Then
                IFFMsg = IFFMsg & vbNewLine & sMessage
            End If

            ' The confirmation text is built from WARNING_ISSUE, the optional first-issue notice,
            ' any validation warning and a closing question.
            If MessageBox.Show(WARNING_ISSUE & IFFMsg & vbNewLine & "Do you want to continue?", modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Return Me.IssueForm()
            End If
        End If
    End Function

    ''' <summary>
    ''' strMessage is written only for Error or Warning results, so callers should start it empty.
    ''' </summary>
    Private Function ValidateForm(ByRef strMessage As String) As enuFormValidationResult
        Dim enuResult As enuFormValidationResult = enuFormValidationResult.OK

        'PC date must be present and valid for issuing 
        If Not IsDate(UcPracticalCompletionBodyMain1.DateAchieved) Then
            enuResult = enuFormValidationResult.Error
            strMessage = WARNING_PRACT_COMP_COMP_DATE
            Return enuResult
        End If

        'is a draft Payment Certificate or Advice present in any branch of the contract?
        'N.B. This should only warn when Practical Completion is chosen or on the first certificate after the Date of Completion, otherwise this message will be pointless
        If m_clsData.HasDraftPaymentCertificate Then
            enuResult = enuFormValidationResult.Warning
            strMessage = WARNING_PRACT_COMP_2011
        End If

        Return enuResult
    End Function

    Public Function GetDirtyForm() As Object
        'Set the datamodel to hold the recently edited contract and form
        'validate the datamodel by saving it. If it does not save then return nothing

        'This method is used to populate a copy of original data model with a form
        'that is being edited, for the purpose running validation against with CS in Contract class

        Dim oXmlContractDocument As New XmlDocument
        Dim oXmlFormDocument As New XmlDocument
        ' Holds the live model reference so it can be put back on both the failure path and the
        ' success path.
        Dim oClonedDataModel As clsCAFgenData = m_clsData
        ' The contract is copied by serialising its DOM node to XML and parsing it into a new
        ' ContractType, so edits to the copy do not reach the live contract.
        Dim s As String = CType(m_clsData.Contract.getDOMNode(), XmlElement).OuterXml
        oXmlContractDocument.LoadXml(s)
        Dim oClonedContract As New CaltaDor.ContractType(oXmlContractDocument)

        Dim sFrm As String = CType(m_clsData.Form.GetDOMNode(), XmlElement).OuterXml
        oXmlFormDocument.LoadXml(sFrm)
        Dim oClonedForm As Object
        ' The two contractor form types are rebuilt as PracticalCompletionNSCWorksType; every
        ' other type is rebuilt as CertificateOfPracticalCompletionType.
        If m_enuFormType = FormType.PracticalCompletionCon OrElse m_enuFormType = FormType.PracticalCompletionConJCT80 Then
            oClonedForm = New CaltaDor.PracticalCompletionNSCWorksType(oXmlFormDocument)
        Else
            oClonedForm = New CaltaDor.CertificateOfPracticalCompletionType(oXmlFormDocument)
        End If

        ' link cloned form to cloned contract ()
        Dim oDirtyDataModel As New clsCAFgenData(oClonedContract, Nothing, False)

        ' link cloned form to data model
        oDirtyDataModel.Form = oClonedForm
        ' set class data model to the one with the dirty form
        m_clsData = oDirtyDataModel

        'if form is not issued then it must be saved before we try to get the DOM for validation
        'we can only get away with this as the validation only pays attention to the form just edited
        'but may need to consider also the state of the contract in the validation - will this still be ok?

        If Not m_clsData.IsFormIssued AndAlso Not SaveForm() Then
            m_clsData = oClonedDataModel
            Return Nothing
        End If

        ' now set class data model back to the real one
        m_clsData = oClonedDataModel

        Return oClonedForm

    End Function

    ''' <summary>
    ''' Rebuilds the hidden ListBox that sectionClicked hands to the picker; m_EmptyList records
    ''' whether the list holds only the placeholder text.
    ''' </summary>
    Private Sub SetSectionsList()
        m_ListSection = New ListBox

        Try
            Dim sections As String() = m_clsData.GetContractSections()
            ' With no contract sections, the list shows two explanatory lines and m_EmptyList
            ' tells the picker to treat it as empty.
            If sections Is Nothing Then
                ReDim sections(1)
                sections(0) = "The list is empty because"
                sections(1) = "- there are no Contract Sections in this job."
                m_EmptyList = True
            Else
                m_EmptyList = False
            End If

            Dim slist As Object() = CType(sections, Object())

            m_ListSection.Items.Clear()

            ' Each entry is split on "|" and its trimmed first field is compared with SectionNo;
            ' under Option Compare Text the match ignores case, so "2 | Stage two" selects section
            ' "2".
            If Not slist Is Nothing Then
                m_ListSection.Items.AddRange(slist)
                Dim s As Integer
                For s = 0 To sections.GetUpperBound(0)
                    If Trim$(Split(sections(s), "|")(0)) = m_clsData.SectionNo Then
                        m_ListSection.SelectedItem = sections(s)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub UcPracticalCompletionBodyMain1_Dirty() Handles UcPracticalCompletionBodyMain1.Dirty
        MakeDirty()
    End Sub
    ''' <summary>
    ''' Re-reads the issuer, employer and contractor names and addresses from the model into the
    ''' header, so it reflects the latest company details.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()

        With UcPaymentHeader1
            .IssuerName = m_clsData(False)
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
        End With
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Me.IsReadOnly = False Then
            UpdateCompaniesOnInterface()
        End If
    End Sub

    Private Sub datePickerClicked(ByVal button As SynoNia.CAFgen_Button) Handles UcPracticalCompletionBodyMain1.DateClicked


        'get list loaded into pick list
        Dim pickList As New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)

        pickList.ShowPickList(pnlMain, pickList, button, ucPickerList.ButtonAnchor.TopLeft)
        AddHandler pickList.Dirty, AddressOf MakeDirty
    End Sub

    Dim m_ListSection As ListBox
    Dim m_EmptyList As Boolean

    ''' <summary>
    ''' Opens the section picker over pnlMain, anchored at the button's bottom left, using the list
    ''' prepared by SetSectionsList.
    ''' </summary>
    Public Sub sectionClicked(ByVal button As SynoNia.CAFgen_Button) Handles UcPracticalCompletionBodyMain1.SectionClicked

        'NOTE - that 07 JCT forms MUST be handled as well - they only use sections.
        Dim indexes As New Collection
        ' The index collection holds 0 and is passed to the picker together with the "|" separator
        ' used for section entries.
        indexes.Add(0)

        'get list loaded into pick list
        Dim pickList As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_ListSection)
        pickList("|", indexes) = True
        ' An empty list is sized to fit its placeholder text; a real list is sized to a fixed
        ' width of 400.
        pickList.EmptyBox = m_EmptyList
        pickList.AutoSizeHeight(10)
        If m_EmptyList Then
            pickList.AutoSizeWidth(1)
        Else
            pickList.SizeWidth(400)
        End If

        'show the pick list and make dirty
        pickList.ShowPickList(pnlMain, pickList, button, ucPickerList.ButtonAnchor.BottomLeft)
        AddHandler pickList.Dirty, AddressOf MakeDirty
    End Sub

#End Region

End Class
