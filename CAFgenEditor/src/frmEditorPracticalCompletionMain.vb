' Edits a practical completion or section completion certificate, or a design and build completion
' statement. The constructor wraps the contract and form in a clsCAFgenData object and applies the
' theme, and SetData then fills the header and body user controls and relabels or hides controls
' for the form type. Edits in the body control or in a picker run through MakeDirty, which
' recalculates the defects date and raises Dirty to the host. SaveForm copies control values back
' into the data object, and PrepareToIssue validates, asks the user to confirm and then issues and
' locks the form. Option Compare Text makes the string comparisons below case-insensitive.
Option Compare Text
Option Explicit On

Imports SynoNia
Imports CaltaDor
Imports CAFgenConsts
Imports CAFProjectStore.ProjectStore

''' <summary>
''' The host works with this editor through SaveForm, PrepareToIssue, GetDirtyForm, DoSpellCheck,
''' the read-only interface properties and the Dirty event.
''' </summary>
Public Class frmEditorPracticalCompletionMain

    ' Form Level Variables
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Chooses the heading wording and the visible controls in SetData, the draft form class in
    ''' GetDirtyForm, and the form type passed when issuing.
    ''' </summary>
    Private m_enuFormType As modPublicValues.FormType
    ''' <summary>
    ''' Set by LoadTheme and passed to every picker and to the issue reason box. It is cleared when
    ''' the form closes.
    ''' </summary>
    Private m_objCP As ColourPalette
    ''' <summary>
    ''' Decides the panel height and is passed on to the body control's isJCT property.
    ''' </summary>
    Private m_isJCT As Boolean

    ' List of contract sections
    Private m_ListSection As ListBox
    ''' <summary>
    ''' True when the contract has no sections and the list holds only the two explanatory lines.
    ''' The section picker then shows an empty box of automatic width.
    ''' </summary>
    Private m_EmptyList As Boolean

#Region "Properties"
    ''' <summary>
    ''' Declared WithEvents so that company detail changes in the shared store can refresh the
    ''' header.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    ''' <summary>
    ''' The order of the steps matters. InitializeComponent must create the controls before they are
    ''' used, and m_clsData must exist before LoadTheme reads IsFormIssued. SetData runs last so the
    ''' controls are filled after the theme is set.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal form As Object, _
                   ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                   ByVal contract As ContractType, _
                   ByVal objCP As ColourPalette, _
                   ByVal isJCT As Boolean, _
                   ByVal ps As CAFProjectStore.ProjectStore)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType
        m_objCP = objCP
        m_isJCT = isJCT
        m_ProjectStore = ps
        ' The live data object keeps the project store and passes True. The clone built in
        ' GetDirtyForm passes Nothing and False instead.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        ' LoadTheme depends on m_clsData, because issued forms are themed read-only.
        LoadTheme(m_objCP)

        ' The JCT layout is 30 pixels taller: 792 against 762.
        If isJCT Then
            pnlMain.Height = 792
        Else
            pnlMain.Height = 762
        End If

        SetData()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Fills the controls in stages, and each later stage overrides the earlier ones. First come
    ''' the shared header and the section list, then the body values from stored data, then a Select
    ''' Case for the JCT, SBC and IC families, and last the design and build statements. A form type
    ''' matched by neither stage keeps the defaults set first.
    ''' </summary>
    Private Sub SetData()
        ' set fix heading
        Dim sectionString As String = "-"
        With UcPaymentHeader1
            .HeadingTop = "Certificate of"
            .Heading = "Practical Completion"
            .HeadingBottom = ""
            .IssuerName = m_clsData.GetIssuerName(False)
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Works, False)
            .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            ' The serial number and the valuation and final date fields of the header are not part
            ' of this certificate.
            .lblSerialNo.Visible = False
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False
        End With

        ' Load section list, if applicable
        SetSectionsList()

        With UcPracticalCompletionBodyMain1
            ' isJCT is a parameterised property: the form type and the clause words are its
            ' indexes, and the flag is its value.
            .isJCT(m_enuFormType, m_clsData.GetClauseWords(m_enuFormType, False, "")) = m_isJCT
            ' The radio buttons mirror whether the stored certificate is for a section. The
            ' defects date is then looked up for that section number, or for an empty string
            ' meaning the whole works.
            If (m_clsData.IsSection) Then
                .rdbWorks.Checked = False
                .rdbSection.Checked = True
                sectionString = m_clsData.SectionNo
                .SectionNumber = sectionString
                .DateDefects = m_clsData.DefectsLiabilityDate(sectionString)
            Else
                sectionString = ""
                .SectionNumber = sectionString
                .rdbWorks.Checked = True
                .rdbSection.Checked = False
                .DateDefects = m_clsData.DefectsLiabilityDate("")
            End If

            ' Contractor Supplied Information
            If (m_clsData.IsSupplied) Then
                .ContractorSuppliedChecked = True
            Else
                .ContractorSuppliedChecked = False
            End If

            ' DatePicker
            .DateAchieved = m_clsData.PracticalCompletionDate

            ' List View of outstanding items
            .OutstandingItems = m_clsData.PracticalCompletionItem
        End With

        ' Practical completion types can only certify the whole works, so the Section option is
        ' disabled. The defects field is replaced by the rectification period for the works, and
        ' outstanding items are hidden.
        Select Case m_enuFormType
            Case modPublicValues.FormType.PracticalCompletionJCT, modPublicValues.FormType.PracticalCompletionJCT80, modPublicValues.FormType.PracticalCompletionIFC, modPublicValues.FormType.PracticalCompletionSBC05, modPublicValues.FormType.PracticalCompletionSBCSCOT05, modPublicValues.FormType.PracticalCompletionIC05, modPublicValues.FormType.PracticalCompletionICD05, modPublicValues.FormType.PracticalCompletionSBC11, modPublicValues.FormType.PracticalCompletionSBCSCOT11, modPublicValues.FormType.PracticalCompletionIC11, modPublicValues.FormType.PracticalCompletionICD11, modPublicValues.FormType.PracticalCompletionCon, modPublicValues.FormType.PracticalCompletionConJCT80
                UcPaymentHeader1.lblFormHeading.Text = "Practical Completion Certificate"
                UcPaymentHeader1.lblHeadingTop.Visible = False
                UcPaymentHeader1.lblHeadingBottom.Visible = False
                UcPaymentHeader1.lblFormHeading.Height = 60
                UcPracticalCompletionBodyMain1.lblDefectsClause.Text = "The Rectification Period in respect of the Works"
                UcPracticalCompletionBodyMain1.DateDefects = m_clsData.DefectsLiabilityPeriod("")
                UcPracticalCompletionBodyMain1.lblOn.Text = "is"
                UcPracticalCompletionBodyMain1.rdbSection.Enabled = False
                UcPracticalCompletionBodyMain1.rdbWorks.Enabled = True

                UcPracticalCompletionBodyMain1.lblOutstanding.Visible = False
                UcPracticalCompletionBodyMain1.pnlOutstandingItems.Visible = False
            ' Section completion types are the reverse: only Section can be chosen, the contractor
            ' supplied controls are hidden, and the period is looked up for the section.
            Case modPublicValues.FormType.SectionCompletionSBC05, modPublicValues.FormType.SectionCompletionSBCSCOT05, modPublicValues.FormType.SectionCompletionIC05, modPublicValues.FormType.SectionCompletionICD05, modPublicValues.FormType.SectionCompletionSBC11, modPublicValues.FormType.SectionCompletionSBCSCOT11, modPublicValues.FormType.SectionCompletionIC11, modPublicValues.FormType.SectionCompletionICD11
                UcPaymentHeader1.lblFormHeading.Text = "Section Completion Certificate"
                UcPaymentHeader1.lblHeadingTop.Visible = False
                UcPaymentHeader1.lblHeadingBottom.Visible = False
                UcPaymentHeader1.lblFormHeading.Height = 60
                UcPracticalCompletionBodyMain1.lblDefectsClause.Text = "The Rectification Period in respect of the Section"
                ' sectionString comes from the stored data above, so this is the works-wide period
                ' when the stored certificate is not a section one.
                UcPracticalCompletionBodyMain1.DateDefects = m_clsData.DefectsLiabilityPeriod(sectionString)
                UcPracticalCompletionBodyMain1.chkSupplied.Visible = False
                UcPracticalCompletionBodyMain1.lblSupplied1.Visible = False
                UcPracticalCompletionBodyMain1.lblSupplied2.Visible = False
                UcPracticalCompletionBodyMain1.lblOn.Text = "is"
                UcPracticalCompletionBodyMain1.rdbSection.Enabled = True
                UcPracticalCompletionBodyMain1.rdbWorks.Enabled = False

                UcPracticalCompletionBodyMain1.lblOutstanding.Visible = False
                UcPracticalCompletionBodyMain1.pnlOutstandingItems.Visible = False
        End Select

        ' Design and build statements relabel the header parties and hide both radio buttons, so
        ' the user cannot switch between works and section.
        If m_enuFormType = modPublicValues.FormType.PracticalCompletionDB05 OrElse m_enuFormType = modPublicValues.FormType.PracticalCompletionDB11 Then
            With UcPaymentHeader1
                .HeadingTop = "Statement of"
                .Heading = "Practical completion"
                .HeadingBottom = ""
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblEmployerLabel.Text = "From Employer"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Statement number"
                .lblCertificateNumberLabel.Visible = True
                .lblInstructionNo.Visible = False
            End With

            With UcPracticalCompletionBodyMain1
                .DateDefects = m_clsData.DefectsLiabilityPeriod("")
                .lblOn.Text = "is"
                .lblClauseLine2.Visible = False
                .chkSupplied.Visible = False
                .lblContractorRequirements.Visible = False
                .lblSafetyClauseLine.Visible = False

                .pnlOutstandingItems.Visible = False
                .lblOutstanding.Visible = False

                .lblClauseLine2a.Text = " achieved Practical Completion."
                .lblClauseLine2a.Visible = True
                .lblDefectsClause.Text = "The Rectification Period in respect of the Works"
                .lblComplied1.Visible = False
                .lblComplied2.Visible = False
                .lblSectionNum.Visible = False

                .lblClauseLine2b.Visible = False
                .lblClauseLine2c.Visible = True
                .lblClauseLine2d.Visible = False
                .txtFldSectionNum.Visible = False
                .lblSafetyClauseLine.Visible = False

                .lblSupplied1.Visible = False
                .lblSupplied2.Visible = False
                .rdbSection.Visible = False
                .rdbWorks.Visible = False
                .lblContractorRequirements.Visible = False
            End With

        ElseIf m_enuFormType = modPublicValues.FormType.SectionCompletionDB05 OrElse m_enuFormType = modPublicValues.FormType.SectionCompletionDB11 Then

            With UcPaymentHeader1
                .HeadingTop = "Statement of"
                .Heading = "Section completion"
                .HeadingBottom = ""
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblEmployerLabel.Text = "From Employer"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Statement number"
                .lblCertificateNumberLabel.Visible = True
            End With

            With UcPracticalCompletionBodyMain1
                .DateDefects = m_clsData.DefectsLiabilityPeriod(sectionString)
                .lblOn.Text = "is"
                .lblClauseLine2.Visible = False
                .chkSupplied.Visible = False
                .lblComplied1.Visible = False
                .lblComplied2.Visible = False

                .lblContractorRequirements.Visible = False
                .lblSafetyClauseLine.Visible = False

                .pnlOutstandingItems.Visible = False
                .lblOutstanding.Visible = False

                .lblClauseLine2d.Text = " of the Works "
                .lblClauseLine2d.Visible = True

                .lblClauseLine2a.Text = "achieved Practical Completion"
                .lblClauseLine2a.Visible = True
                .lblDefectsClause.Text = "The Rectification Period in respect of the Section"
                .lblSafetyClauseLine.Visible = False
                .lblContractorRequirements.Visible = False

                .lblSupplied1.Visible = False
                .lblSupplied2.Visible = False
                .lblClauseLine2b.Visible = False
                .rdbWorks.Visible = False
                .rdbSection.Visible = False
                ' The hidden Section option is forced on, so SaveForm and IssueForm treat this as
                ' a section statement and require a section number.
                .rdbSection.Checked = True
                .lblSectionNum.Visible = True
                .txtFldSectionNum.Enabled = True
                .lblClauseLine2c.Visible = False
                .txtFldSectionNum.Visible = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Only the palette reference is dropped here. The project store is released in the Disposed
    ''' handler.
    ''' </summary>
    Private Sub frmEditorPracticalCompletionMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        m_objCP = Nothing
    End Sub

    ''' <summary>
    ''' Returns False without saving when Section is ticked but no number is chosen. Otherwise it
    ''' collects section, supplied flag, completion date and outstanding items from the body
    ''' control, passes them to SavePracticalCompletion and returns True. IssueForm and GetDirtyForm
    ''' both depend on this result.
    ''' </summary>
    Public Function SaveForm() As Boolean
        ' Check if user has chosen Section Number
        If UcPracticalCompletionBodyMain1.SectionChecked _
            AndAlso (Not UcPracticalCompletionBodyMain1.IsSectionNumberChosen) Then
            MessageBox.Show("You have not chosen a section number.", _
                            modPublicValues.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1)

            Return False
        End If

        ' Main Certificate Details
        Dim blnIsSection As Boolean
        ' An empty string marks a certificate for the whole works.
        Dim strSection As String
        If UcPracticalCompletionBodyMain1.SectionChecked Then
            blnIsSection = True
            strSection = UcPracticalCompletionBodyMain1.SectionNumber
        Else
            blnIsSection = False
            strSection = ""
        End If

        ' Contractor Suplied Workds or 
        Dim blnIsSupplied As Boolean
        If UcPracticalCompletionBodyMain1.ContractorSuppliedChecked Then
            blnIsSupplied = True
        Else
            blnIsSupplied = False
        End If

        ' Date Achieved 
        Dim strDateAchieved As String = UcPracticalCompletionBodyMain1.DateAchieved

        ' Outstanding items
        Dim strOutstanding As String = UcPracticalCompletionBodyMain1.OutstandingItems

        ' Save to data object
        m_clsData.SavePracticalCompletion(blnIsSection, _
                                          strSection, _
                                          blnIsSupplied, _
                                          strDateAchieved, _
                                          strOutstanding)

        Return True
    End Function
#End Region

#Region "Theme Stuff"
    ''' <summary>
    ''' With no palette given, a new default ColourPalette is used. The read-only flag comes from
    ''' IsFormIssued, so an issued form is shown locked. The grey background, RGB 128,128,128, does
    ''' not depend on the palette.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If
        m_objCP = objCP

        Dim blnReadOnly As Boolean = m_clsData.IsFormIssued

        UcPracticalCompletionBodyMain1.LoadTheme(blnReadOnly)
        UcPaymentHeader1.LoadTheme(blnReadOnly, objCP)

        ' Fixed mid grey, set after the child controls are themed.
        Me.BackColor = Color.FromArgb(128, 128, 128)
    End Sub
#End Region

#Region "Events"
    Public Event Dirty()
    ''' <summary>
    ''' Called on any edit from the body control or a picker. It recalculates the defects date for
    ''' the chosen section, or for an empty string when none is chosen, and then tells the host the
    ''' form has changed. It always uses DefectsLiabilityDate, even for form types whose SetData
    ''' filled the field from DefectsLiabilityPeriod.
    ''' </summary>
    Private Sub MakeDirty()
        With UcPracticalCompletionBodyMain1
            If .IsSectionNumberChosen Then
                .DateDefects = m_clsData.DefectsLiabilityDate(UcPracticalCompletionBodyMain1.SectionNumber)
            Else
                .DateDefects = m_clsData.DefectsLiabilityDate("")
            End If
        End With


        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Runs only after PrepareToIssue has confirmed. It checks the section number, then the
    ''' completion date, which is rejected if it is empty or not parseable by IsDate. It then saves,
    ''' asks for an issue reason, records the issue, and refreshes the header issue date and the
    ''' defects date before locking both controls.
    ''' </summary>
    Private Function IssueForm() As Boolean
        Dim strSection As String = ""
        Dim strIssueReason As String = ""

        ' Check if user has chosen Section Number
        If UcPracticalCompletionBodyMain1.SectionChecked _
            AndAlso (Not UcPracticalCompletionBodyMain1.IsSectionNumberChosen) Then
            MessageBox.Show("You have not chosen a section number.", _
                            modPublicValues.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1)

            Return False
        End If

        If String.IsNullOrEmpty(UcPracticalCompletionBodyMain1.DateAchieved) _
            OrElse Not IsDate(UcPracticalCompletionBodyMain1.DateAchieved) Then

            MessageBox.Show("You have not chosen a completion date.", _
                            modPublicValues.ProductName, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button1)

            Return False
        End If

        If SaveForm() = True Then

            ' The reason the user enters is stored with the issue record.
            strIssueReason = ShowIssueReasonInputBox(m_objCP)
            ' CInt converts the instruction number, and a value it cannot convert raises an
            ' exception here.
            m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), Nothing, strIssueReason, "")

            UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            ' A section number of "-" is left out, so the defects date is then looked up for the
            ' whole works.
            If UcPracticalCompletionBodyMain1.SectionChecked AndAlso UcPracticalCompletionBodyMain1.SectionNumber <> "-" Then
                strSection = UcPracticalCompletionBodyMain1.SectionNumber
            End If
            UcPracticalCompletionBodyMain1.DateDefects = m_clsData.DefectsLiabilityDate(strSection)

            ' Both controls are locked directly with True rather than by re-reading IsFormIssued.
            UcPaymentHeader1.LoadTheme(True, m_objCP)

            UcPracticalCompletionBodyMain1.LoadTheme(True)
            Return True

        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' An Error result stops with a message box. For OK or Warning, a confirmation is built from
    ''' WARNING_ISSUE, the first-issued-form warning when the contract has no issued forms yet, and
    ''' the warning text when present. For example, a Warning on the first form gives WARNING_ISSUE,
    ''' then WARNING_FIRST_ISSUED_FORM, a new line, the warning, a new line and the question. Only a
    ''' Yes answer goes on to IssueForm.
    ''' </summary>
    Public Function PrepareToIssue() As Boolean
        Dim strValidationResult As String = String.Empty
        Dim strIssueQuestion As String = ""
        Dim enuValidation As modPublicMethods.enuFormValidationResult = ValidateForm(strValidationResult)

        Select Case enuValidation
            Case modPublicMethods.enuFormValidationResult.Error
                MessageBox.Show(strValidationResult, _
                                modPublicValues.ProductName, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
                Return False

            Case Else
                If Not m_clsData.IsIssuedFormsExistInContract() Then
                    ' This is the first issued form in the contract.
                    strIssueQuestion &= WARNING_FIRST_ISSUED_FORM
                End If

                ' Warning Case doesn't block issuing
                If enuValidation = modPublicMethods.enuFormValidationResult.Warning Then
                    ' Warnings are appended to the question, and the user may still go ahead.
                    strIssueQuestion &= vbNewLine & strValidationResult
                End If
        End Select

        If MessageBox.Show(WARNING_ISSUE & strIssueQuestion & vbNewLine & "Do you want to continue?", _
                           modPublicValues.ProductName, _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button1) <> Windows.Forms.DialogResult.Yes Then

            Return False
        End If

        Return IssueForm()
    End Function

    ''' <summary>
    ''' An unparseable completion date returns Error at once, so the version check is skipped.
    ''' Version "2011" with a draft payment certificate gives Warning. strMessage is left as passed
    ''' in when the result is OK.
    ''' </summary>
    Private Function ValidateForm(ByRef strMessage As String) As modPublicMethods.enuFormValidationResult
        Dim enuResult As modPublicMethods.enuFormValidationResult = modPublicMethods.enuFormValidationResult.OK

        ' the date achieved must exist
        If Not IsDate(UcPracticalCompletionBodyMain1.DateAchieved) Then
            enuResult = modPublicMethods.enuFormValidationResult.Error
            strMessage = modPublicMethods.WARNING_PRACT_COMP_COMP_DATE
            Return enuResult
        End If

        ' When the issuing a new version form after an existing one in Draft,
        ' warn the user when issuing Certificate of Practical Completion if the existing one is not updated to a new version.
        If m_clsData.FormVersion = "2011" AndAlso m_clsData.HasDraftPaymentCertificate Then
            enuResult = modPublicMethods.enuFormValidationResult.Warning
            strMessage = modPublicMethods.WARNING_PRACT_COMP_2011
        End If

        Return enuResult
    End Function

    ''' <summary>
    ''' Builds a detached copy holding the current edits. Contract and form are cloned by writing
    ''' their DOM nodes to XML text and loading it into new objects. The clone is swapped into
    ''' m_clsData so SaveForm writes into it, and the original is then restored. Returns Nothing
    ''' when SaveForm fails. An issued form is returned as an unchanged copy.
    ''' </summary>
    Public Function GetDirtyForm() As Object
        Dim xmlContract As New Xml.XmlDocument
        Dim xmlData As New Xml.XmlDocument

        Dim clsData As clsCAFgenData
        Dim clsDraft As clsCAFgenData
        Dim frmDraft As Object
        Dim strContract As String
        Dim strData As String

        clsData = m_clsData

        ' Clone Data Object
        strContract = CType(m_clsData.Contract.getDOMNode(), Xml.XmlElement).OuterXml
        xmlContract.LoadXml(strContract)
        Dim contractDraft As New ContractType(xmlContract)

        strData = CType(m_clsData.Form.GetDOMNode(), Xml.XmlElement).OuterXml
        xmlData.LoadXml(strData)

        ' Contractor types use the NSC works form class, and every other type uses the certificate
        ' form class.
        Select Case m_enuFormType
            Case modPublicValues.FormType.PracticalCompletionCon, modPublicValues.FormType.PracticalCompletionConJCT80
                frmDraft = New PracticalCompletionNSCWorksType(xmlData)
            Case Else
                frmDraft = New CertificateOfPracticalCompletionType(xmlData)
        End Select

        ' The clone has no project store, so it stays apart from the shared store.
        clsDraft = New clsCAFgenData(contractDraft, Nothing, False)

        clsDraft.Form = frmDraft

        m_clsData = clsDraft

        If Not m_clsData.IsFormIssued() Then
            If SaveForm() = False Then
                ' The live data object must be restored before returning, or later saves would go
                ' into the discarded clone.
                m_clsData = clsData
                Return Nothing
            End If
        End If

        m_clsData = clsData
        Return frmDraft
    End Function

    ''' <summary>
    ''' Builds the source list for the section picker and selects the entry matching the stored
    ''' SectionNo. Any exception is caught and ignored, which can leave the list partly filled and
    ''' nothing selected.
    ''' </summary>
    Private Sub SetSectionsList()
        m_ListSection = New ListBox

        Try
            Dim TheList As String() = m_clsData.GetContractSections()
            If TheList Is Nothing Then
                '   show that list is empty
                ReDim TheList(1)
                ' These placeholder lines are shown as the list items when the contract has no
                ' sections.
                TheList(0) = "The list is empty because"
                TheList(1) = "- there are no Contract Sections in this job."
                m_EmptyList = True
            Else
                m_EmptyList = False
            End If

            ' A String array can be cast to an Object array because arrays of reference types are
            ' covariant, and AddRange needs Object().
            Dim TheSubList As Object() = CType(TheList, Object())

            m_ListSection.Items.Clear()
            If Not TheSubList Is Nothing Then
                m_ListSection.Items.AddRange(TheSubList)

                ' The selected Section based on scd.SectionNo
                Dim mSubRange As Integer
                mSubRange = TheList.GetUpperBound(0)
                For I As Integer = 0 To mSubRange
                    ' The matching key is the trimmed text before the first "|". For example, the
                    ' entry "2 | Phase two" gives "2", which matches a SectionNo of "2". The
                    ' search stops at the first match.
                    If Trim(Split(TheList(I), "|")(0)) = m_clsData.SectionNo Then
                        ' This is the required one
                        m_ListSection.SelectedItem = TheList(I)
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Edits in the body control reach the host through MakeDirty.
    ''' </summary>
    Private Sub UcPracticalCompletionBodyMain1_Dirty() Handles UcPracticalCompletionBodyMain1.Dirty
        MakeDirty()
    End Sub

    Public Function DoSpellCheck() As Boolean
        Return UcPracticalCompletionBodyMain1.DoSpellCheck()
    End Function


    ''' <summary>
    ''' Refreshes only the party names and addresses in the header. Dates and references are left
    ''' unchanged.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.GetIssuerName(False)
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
        End With
    End Sub

#Region "Project Store Delegates"
    ''' <summary>
    ''' This runs on disposal because the host does not close the editor first.
    ''' </summary>
    Private Sub frmEditorPracticalCompletionMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' An issued form keeps the company details it was issued with.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(strCompanyID As String, company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If Not Me.IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If
    End Sub
#End Region
#End Region

#Region "Interface Properties"

    ''' <summary>
    ''' For example, draft number 3 gives "3. " followed by the form description.
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

#End Region

#Region "User Controls Pickers"

    ''' <summary>
    ''' Opens a date picker over pnlMain, anchored top-left at the clicked button. Its Dirty event
    ''' is wired to MakeDirty, so choosing a date updates the defects date and notifies the host.
    ''' </summary>
    Private Sub datePickerClicked(ByVal button As SynoNia.CAFgen_Button) Handles UcPracticalCompletionBodyMain1.DateClicked
        Dim objPickList As ucPickerList

        objPickList = New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)
        objPickList.ShowPickList(pnlMain, objPickList, button, ucPickerList.ButtonAnchor.TopLeft)
        AddHandler objPickList.Dirty, AddressOf MakeDirty
    End Sub

    ''' <summary>
    ''' Opens a list picker over pnlMain, anchored bottom-left, with m_ListSection as its source.
    ''' The indexed property is set with the "|" separator and a selection collection holding 0. An
    ''' empty list gets an automatic width of 1, and a filled list a fixed width of 400. The
    ''' picker's Dirty event runs MakeDirty, so choosing a section updates the defects date.
    ''' </summary>
    Public Sub sectionClicked(ByVal button As SynoNia.CAFgen_Button) Handles UcPracticalCompletionBodyMain1.SectionClicked
        Dim objPickList As ucPickerList
        Dim objSelection As Collection

        objSelection = New Collection
        objSelection.Add(0)

        objPickList = New ucPickerList(m_objCP, _
                                       button, _
                                       ucPickerList.LType.ListPicker, False, _
                                       m_ListSection, False)

        objPickList("|", objSelection) = True
        objPickList.EmptyBox = m_EmptyList

        objPickList.AutoSizeHeight(10)
        If m_EmptyList Then
            objPickList.AutoSizeWidth(1)
        Else
            objPickList.SizeWidth(400)
        End If
        objPickList.ShowPickList(pnlMain, objPickList, button, ucPickerList.ButtonAnchor.BottomLeft)
        AddHandler objPickList.Dirty, AddressOf MakeDirty
    End Sub
#End Region

End Class
