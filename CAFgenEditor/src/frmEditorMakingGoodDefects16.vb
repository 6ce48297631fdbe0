' Provides the editor for a certificate or notice of completion of making good defects, built
' around one clsCAFgenData wrapper that holds the contract and the form. The constructor creates
' that wrapper, applies the theme and calls SetData, which fills the header and body controls and,
' for unissued forms only, builds four hidden ListBoxes with matching empty flags. The click
' handlers hand those lists to ucPickerList popups, and the chosen "|"-separated row comes back to
' a validate handler that writes a number and a date into the body control. SaveForm reads the
' body back into a details structure and persists it, and issuing always saves first. GetDirtyForm
' briefly swaps m_clsData for a copy built from cloned XML, so the same SaveForm writes into the
' copy instead of the live form.
Option Compare Text

Imports CAFgenConsts
Imports SynoNia
Imports CAFProjectStore

Public Class frmEditorMakingGoodDefects16

#Region "EVENT DECLARATIONS"

    ''' <summary>
    ''' Raised only through MakeDirty, which runs when UcMakingGoodDefects1 reports a change or when
    ''' any picker opened by this form raises its own Dirty event.
    ''' </summary>
    Public Event Dirty()

#End Region

#Region "DECLARATIONS"

    ''' <summary>
    ''' Every read and save goes through this field. GetDirtyForm points it at a temporary copy for
    ''' the length of one SaveForm call and then restores it.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Selects the header wording for DB16 and which query fills the section certificate list in
    ''' SetPracticalCompletionForSectionList.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As ColourPalette
    Private m_isJCT As Boolean

    ''' <summary>
    ''' These ListBoxes are never placed on the form; they only supply items to ucPickerList. Each
    ''' has an empty flag, and the matching Set...List method sets both.
    ''' </summary>
    Private m_lbxTopWorksNum As ListBox
    ''' <summary>
    ''' True when the list holds explanation lines instead of certificates. It drives EmptyBox and
    ''' the picker width in the click handlers.
    ''' </summary>
    Private m_blnIsTopWorksEmpty As Boolean

    Private m_lbxSection As ListBox
    Private m_blnSectionEmpty As Boolean

    ''' <summary>
    ''' Depends on the section currently chosen, so it is rebuilt each time the section picker
    ''' raises SetNSCDetails.
    ''' </summary>
    Private m_lbxMiddleWorksList As ListBox
    Private m_blnMiddleWorksEmpty As Boolean

    Private m_lbxPartial As ListBox
    Private m_blnPartialEmpty As Boolean
#End Region

#Region "CONSTRUCTOR"
    ''' <summary>
    ''' The order of steps matters: m_clsData and its Form must exist before LoadTheme, which reads
    ''' IsFormIssued, and before SetData. Assigning m_ProjectStore also hooks the WithEvents handler
    ''' for company changes.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal form As CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType, _
                   ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                   ByVal contract As CaltaDor.ContractType, _
                   ByVal objCP As ColourPalette, _
                   ByVal isJCT As Boolean, _
                   ByVal ps As ProjectStore)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_enuFormType = formType
        m_objCP = objCP
        m_isJCT = isJCT
        m_ProjectStore = ps

        m_clsData = New clsCAFgenData(contract, ps, True)

        ' Attached before LoadTheme and SetData, because both query m_clsData for the form's
        ' status and details.
        m_clsData.Form = form

        LoadTheme(m_objCP)

        'If the form is validated in SetData does not need to be initialised here 
        pnlMain.Height = 800

        SetData()
    End Sub
#End Region

#Region "PUBLIC PROPERTIES"

    ''' <summary>
    ''' Declared WithEvents, so the assignment in the constructor is what connects
    ''' m_ProjectStore_CompanyDetailsChanged.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore


    ''' <summary>
    ''' Joins the draft number and the description. For example, draft 3 with description "X" gives
    ''' "3. X".
    ''' </summary>
    Public ReadOnly Property Title() As String
        Get
            Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    ''' <summary>
    ''' True once the form is issued. The company-change handler also uses it so that issued forms
    ''' are not refreshed.
    ''' </summary>
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property


    ''' <summary>
    ''' Returns the form held by the live m_clsData; GetDirtyForm returns a separate clone instead.
    ''' </summary>
    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

#End Region

#Region "CHILD CONTROLS EVENTS"
#End Region

#Region "SETUP FORM"

#Region "LOAD DATA ON INTERFACE"

    ''' <summary>
    ''' The issued status is read once at the start and gates list building at the end, so an issued
    ''' form shows its stored values without picker sources.
    ''' </summary>
    Private Sub SetData()

        'cache form's status
        Dim isFormIssued As Boolean = m_clsData.IsFormIssued

        ' These defaults suit the certificate variants; the DB16 branch below overwrites the
        ' heading and labels.
        With UcPaymentHeader1
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            'Certificate text and title
            .HeadingTop = "Certificate of"
            .Heading = "Making Good"

            '''''''''''''''''''''''''''''''''''''''''''''''''
            '-- Retrieve and insert header's details --
            ''''''''''''''''''''''''''''''''''''''''''''''''''
            'Location of certificate
            .IssuerName = m_clsData.IssuerName(False)
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)

            'Location of the client
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)

            'Location of contractor
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)

            'Location of works
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Works, False)

            'Job reference
            .JobReference = m_clsData.ContractReference

            'Instruction Number
            Dim intInstructionNumber As Integer = m_clsData.InstructionNo
            ' The same InstructionNo is read again from m_clsData when the form is issued.
            .InstructionNo = intInstructionNumber
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            'issue date
            .lblIssueDateLabel.Text = ":Issue date"

            'Hide from this view
            'final payment certificate date
            .lblFinalPayment2011.Visible = False
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False

            'hide serial number
            .lblSerialNo.Visible = False

            'custom clause
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False

            ' DB16 is presented as a notice from the Employer, so the heading and four labels are
            ' replaced. HeadingBottom is cleared explicitly.
            If (m_enuFormType = FormType.MakingGoodDefectDB16) Then
                'Making good default edits for DB05
                With UcPaymentHeader1
                    .HeadingTop = "Notice of Completion of"
                    .Heading = "Making Good"
                    .HeadingBottom = ""

                    .lblCertificateNumberLabel.Text = ":Notice no"
                    .lblContractorLabel.Text = ":To Contractor"
                    .lblEmployerLabel.Text = ":From Employer"
                    .lblIssuerLabel.Text = ":Employer's Agent"
                End With
            End If

        End With

        '----- INSERT THE DATA FOR THE REST OF THE FORM -----
        Dim stcMGD As modPublicMethods.sttMakingGoodDefects = m_clsData.GetMakingGoodDefectsDetails

        With UcMakingGoodDefects1
            .FullWorksChecked = stcMGD.IsWorks
            ' A stored "0" means no certificate has been picked and is shown as "-". SaveForm maps
            ' "-" back to 0, so the value round-trips: "0" shows as "-", while "4" stays "4".
            .FullWorksNumber = IIf(stcMGD.WorksCertNo = "0", "-", stcMGD.WorksCertNo)
            .FullWorksDate = stcMGD.WorksDate
            .SectionWorksChecked = stcMGD.IsSection
            .SectionNumber = stcMGD.SectionNo
            .SectionWorksNumber = IIf(stcMGD.PCSectionCertNo = "0", "-", stcMGD.PCSectionCertNo)
            .SectionWorksDate = stcMGD.PCSectionDate
            .PartialWorksDate = stcMGD.PartialDate
            .PartialWorksChecked = stcMGD.IsPartial
            .PartialWorksNumber = IIf(stcMGD.PartialNo = "0", "-", stcMGD.PartialNo)
            .CompletionDate = stcMGD.CompletionDate

            ' The clause text uses the long contract date. The isJCT property takes the form type
            ' and the clause as arguments and receives m_isJCT as its value.
            Dim strClause As String = m_clsData.GetClauseWords(m_enuFormType, False, m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate))

            'Populate CompletionClauseDetails and PossessionTitleText 
            .isJCT(m_enuFormType, strClause) = m_isJCT

        End With

        ' This must run after the body is filled, because the section certificate list is built
        ' from the SectionNumber written to the control above.
        If isFormIssued = False Then
            'populate lists
            SetPracticalCompletionList()
            SetSectionsList()
            SetPracticalCompletionForSectionList(UcMakingGoodDefects1.SectionNumber)
            SetPartialPossessionList()
        End If


    End Sub

#End Region

#Region "SET LISTS"
    ''' <summary>
    ''' Fills m_lbxTopWorksNum with issued practical completion rows. Each row is split at "|" by
    ''' the picker, and TopWorksValidate reads its first two fields as number and date.
    ''' </summary>
    Private Sub SetPracticalCompletionList()
        m_lbxTopWorksNum = New ListBox

        Try
            'THE COLLECTION REFERS TO COLUMN 0 , 1 and 2 with title set to True
            Dim strList() As String = m_clsData.GetIssuedPracticalCompletionWorks
            'collect all issued practical completions   

            If strList Is Nothing Then
                ' ReDim with bound 2 gives three slots, one for each explanation line shown when
                ' nothing has been issued.
                ReDim strList(2)
                strList(0) = "The list is empty because"
                strList(1) = "- there are no issued Practical Completion"
                strList(2) = "  certificates in this job."

                m_blnIsTopWorksEmpty = True
            Else
                m_blnIsTopWorksEmpty = False
            End If


            ' A String array converts to Object() by array covariance, which is the type AddRange
            ' needs.
            Dim objLevel As Object() = strList
            m_lbxTopWorksNum.Items.Clear()

            If objLevel IsNot Nothing Then
                m_lbxTopWorksNum.Items.AddRange(objLevel)
            End If


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds m_lbxMiddleWorksList for the given section. The five listed form types query
    ''' section completion certificates, and every other type queries practical completion
    ''' certificates for the section.
    ''' </summary>
    Private Sub SetPracticalCompletionForSectionList(ByVal sectionID As String)

        m_lbxMiddleWorksList = New ListBox

        Try

            Dim strMiddleWorksList() As String
            'THE COLLECTION REFERS TO COLUMN 0 , 1 and 2 with title set to True
            If m_enuFormType = FormType.MakingGoodDefectSBC16 Or _
               m_enuFormType = FormType.MakingGoodDefectSBCSCOT16 Or _
               m_enuFormType = FormType.MakingGoodDefectICD16 Or _
               m_enuFormType = FormType.MakingGoodDefectIC16 Or _
               m_enuFormType = FormType.MakingGoodDefectDB16 Then

                strMiddleWorksList = m_clsData.GetIssuedSectionCompletion(sectionID)

                'collect all issued practical completions   
                If strMiddleWorksList Is Nothing Then
                    ReDim strMiddleWorksList(2)
                    strMiddleWorksList(0) = "The list is empty because"
                    strMiddleWorksList(1) = "- this section is not included in any"
                    strMiddleWorksList(2) = "  issued Section Completion certificate."

                    m_blnMiddleWorksEmpty = True

                    ' Only this branch resets the body's section-of-works number and date to "-",
                    ' so the fields show no certificate for a section that has none.
                    UcMakingGoodDefects1.ucSectionOfWorks.Number = "-"
                    UcMakingGoodDefects1.ucSectionOfWorks.Dated = "-"
                Else
                    m_blnMiddleWorksEmpty = False
                End If

            Else
                ' In this branch an empty result only sets the flag and message; the body's
                ' section number and date are left unchanged.
                strMiddleWorksList = m_clsData.GetIssuedPracticalCompletionSection(sectionID)

                'collect all issued practical completions   
                If strMiddleWorksList Is Nothing Then
                    ReDim strMiddleWorksList(2)
                    strMiddleWorksList(0) = "The list is empty because"
                    strMiddleWorksList(1) = "- this section is not included in any"
                    strMiddleWorksList(2) = "  issued Practical Completion certificate."

                    m_blnMiddleWorksEmpty = True
                Else
                    m_blnMiddleWorksEmpty = False
                End If
            End If

            Dim obj As Object() = strMiddleWorksList
            m_lbxMiddleWorksList.Items.Clear()
            If obj IsNot Nothing Then
                m_lbxMiddleWorksList.Items.AddRange(obj)
            End If


        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Fills m_lbxSection from the contract's sections. sectionClicked displays only column 0 of
    ''' each row.
    ''' </summary>
    Private Sub SetSectionsList()
        m_lbxSection = New ListBox

        Try
            'THE COLLECTION REFERS TO COLUMN 0 and 1 with title set to True
            Dim strSection() As String = m_clsData.GetContractSections
            'collect contract sections  

            If strSection Is Nothing Then
                ' Bound 1 gives the two explanation lines used when the contract has no sections.
                ReDim strSection(1)
                strSection(0) = "The list is empty because"
                strSection(1) = "- there are no Contract Sections in this job."

                m_blnSectionEmpty = True
            Else
                m_blnSectionEmpty = False
            End If

            Dim objLevel As Object() = strSection
            m_lbxSection.Items.Clear()
            If objLevel IsNot Nothing Then
                m_lbxSection.Items.AddRange(objLevel)
            End If


        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fills m_lbxPartial with issued partial possession rows, and PartialPossessionPopulate reads
    ''' the number and date from each row.
    ''' </summary>
    Private Sub SetPartialPossessionList()
        m_lbxPartial = New ListBox

        Try
            'THE COLLECTION REFERS TO COLUMN 0 , 1 and 2 with title set to True
            Dim strPartial() As String = m_clsData.GetIssuedPartialPossession
            'collect all issued practical completions   

            If strPartial Is Nothing Then
                ReDim strPartial(2)
                strPartial(0) = "The list is empty because"
                strPartial(1) = "- there are no issued Partial Possession"
                strPartial(2) = "  certificates in this job."

                m_blnPartialEmpty = True

            Else
                m_blnPartialEmpty = False
            End If

            Dim objLevel As Object() = strPartial
            m_lbxPartial.Items.Clear()
            If objLevel IsNot Nothing Then
                m_lbxPartial.Items.AddRange(objLevel)
            End If


        Catch ex As Exception
        End Try

    End Sub
#End Region

#End Region

#Region "FORM METHODS"

    ''' <summary>
    ''' Drops this form's reference to the palette when the form closes.
    ''' </summary>
    Private Sub frmEditorMakingGoodDefects16_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        m_objCP = Nothing
    End Sub
    ''' <summary>
    ''' Returns False without saving when the section box is ticked but no section number has been
    ''' chosen yet ("-"). Otherwise it builds the details from the body and saves them through
    ''' whichever m_clsData is current.
    ''' </summary>
    Public Function SaveForm() As Boolean

        If UcMakingGoodDefects1.SectionWorksChecked = True AndAlso UcMakingGoodDefects1.SectionNumber = "-" Then
            MessageBox.Show("You have not chosen a section number.", _
                       CAFgenConsts.modPublicValues.ProductName, _
                        MessageBoxButtons.OK, MessageBoxIcon.Warning, _
                        MessageBoxDefaultButton.Button1)
            Return False
        Else
            ' Each unticked group writes the sentinels "0" for the number and "-" for the date,
            ' which SetData turns back into "-" on the next load.
            Dim stcMGD As modPublicMethods.sttMakingGoodDefects
            With UcMakingGoodDefects1
                'Retrieve data
                If .FullWorksChecked = True Then
                    stcMGD.IsWorks = True
                    ' "-" means no certificate was picked, so it is stored as 0. A real number
                    ' such as "4" passes through unchanged.
                    stcMGD.WorksCertNo = IIf(.FullWorksNumber = "-", 0, .FullWorksNumber)
                    stcMGD.WorksDate = .FullWorksDate
                Else
                    stcMGD.IsWorks = False
                    stcMGD.WorksCertNo = "0"
                    stcMGD.WorksDate = "-"
                End If
                If .SectionWorksChecked = True Then
                    stcMGD.IsSection = True
                    stcMGD.SectionNo = .SectionNumber
                    stcMGD.PCSectionCertNo = IIf(.SectionWorksNumber = "-", 0, .SectionWorksNumber)
                    stcMGD.PCSectionDate = .SectionWorksDate
                Else
                    stcMGD.IsSection = False
                    stcMGD.SectionNo = "-"
                    stcMGD.PCSectionCertNo = "0"
                    stcMGD.PCSectionDate = "-"
                End If
                If .PartialWorksChecked = True Then
                    stcMGD.IsPartial = True
                    stcMGD.PartialNo = IIf(.PartialWorksNumber = "-", 0, .PartialWorksNumber)
                    stcMGD.PartialDate = .PartialWorksDate
                Else
                    stcMGD.IsPartial = False
                    stcMGD.PartialNo = "0"
                    stcMGD.PartialDate = "-"
                End If
                stcMGD.CompletionDate = .CompletionDate
            End With

            ' During GetDirtyForm this writes into the temporary cloned form, not the live one.
            m_clsData.SaveMakingGoodDefectsForm(stcMGD)

            Return True
        End If


    End Function

    ''' <summary>
    ''' A missing palette is replaced with a new default ColourPalette. Both controls receive the
    ''' current issued status so they can style themselves for it.
    ''' </summary>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        Dim isFormIssued As Boolean = m_clsData.IsFormIssued

        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If

        m_objCP = objCP

        UcMakingGoodDefects1.LoadTheme(isFormIssued)
        UcPaymentHeader1.LoadTheme(isFormIssued, objCP)

    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Saving comes first; if SaveForm refuses, for example because no section was chosen, nothing
    ''' is issued. After issuing, the header shows the new issue date and both controls are
    ''' re-themed as issued.
    ''' </summary>
    Private Function IssueForm() As Boolean
        If Me.SaveForm Then
            Dim reason As String = modPublicMethods.ShowIssueReasonInputBox(m_objCP)
            ' Passes the form type, the stored instruction number and the reason typed by the
            ' user, with Nothing and an empty string for the remaining arguments.
            m_clsData.IssueForm(Me.m_enuFormType, m_clsData.InstructionNo, Nothing, reason, "")

            UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            UcPaymentHeader1.LoadTheme(True, m_objCP)
            UcMakingGoodDefects1.LoadTheme(True)

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Asks for confirmation and adds the first-issue warning when the contract has no issued forms
    ''' yet. Only a Yes answer leads on to IssueForm.
    ''' </summary>
    Public Function PrepareToIssue() As Boolean

        Dim strIssuedFormsWarning As String = ""
        If m_clsData.IsIssuedFormsExistInContract() = False Then
            strIssuedFormsWarning = modPublicMethods.WARNING_FIRST_ISSUED_FORM
        End If

        If MessageBox.Show(modPublicMethods.WARNING_ISSUE + strIssuedFormsWarning + vbCrLf + "Do you want to continue?", _
                           CAFgenConsts.modPublicValues.ProductName, _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
                           MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

            If IssueForm() Then
                Return True
            Else
                'something went wrong and the cert is not issued
                Return False
            End If
        Else
            'Nope....carry on editing the form
            Return False
        End If

    End Function

    ''' <summary>
    ''' Clones the contract and the form by reloading their OuterXml into new XmlDocuments, so
    ''' saving the current edits never touches the live DOM. It then points m_clsData at a data
    ''' object built from the clones, with no ProjectStore, runs SaveForm, and restores the
    ''' original. The returned clone holds the unsaved edits, or the stored values if SaveForm
    ''' refused.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType

        'Save a dirty but valid dom doc this also acts as a cancel (is called when 
        'we navigate off the form with a valid return)

        'Creat a tempory  document
        Dim xmlNewDomDoc As New System.Xml.XmlDocument
        'Parse outr XML
        xmlNewDomDoc.LoadXml(CType(m_clsData.Contract.getDOMNode(), System.Xml.XmlElement).OuterXml)
        Dim newDomCon As New CaltaDor.ContractType(xmlNewDomDoc)

        'Creat a tempory  document
        Dim xmlNewDomDoc2 As New System.Xml.XmlDocument
        'Parse outr XML

        'Must use the sub class or the type will not match
        xmlNewDomDoc2.LoadXml(CType(m_clsData.Form.GetDOMNode, System.Xml.XmlElement).OuterXml)
        Dim newDomClientsRequirements As New CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType(xmlNewDomDoc2)

        'Save our data class
        Dim clsSavedata As clsCAFgenData

        'Save our current data 
        clsSavedata = Me.m_clsData

        'Set a new one based on the create dom 
        Dim tempCLSData As New clsCAFgenData(newDomCon, Nothing, False) ' no need to version PS

        tempCLSData.Form = newDomClientsRequirements

        m_clsData = tempCLSData

        ' An issued clone is returned as it was copied, without writing the editor's values into
        ' it.
        If m_clsData.IsFormIssued = False Then
            Me.SaveForm()
        End If

        'Re-set our date class
        m_clsData = clsSavedata

        Return newDomClientsRequirements
    End Function


#End Region

#Region "MESSAGES RECEIVED FROM CHILD CONTROLS"

    ''' <summary>
    ''' Forwards the body control's change notice as this form's Dirty event.
    ''' </summary>
    Private Sub DirtyBody() Handles UcMakingGoodDefects1.Dirty
        MakeDirty()
    End Sub

    ''' <summary>
    ''' Re-reads the same company names and addresses that SetData loads into the header.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()

        With UcPaymentHeader1
            .IssuerName = m_clsData.IssuerName(False)
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
        End With

    End Sub
    ''' <summary>
    ''' Refreshes companies only while the form is unissued, so an issued form keeps the details it
    ''' already shows.
    ''' </summary>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        If Me.IsReadOnly = False Then
            UpdateCompaniesOnInterface()
        End If
    End Sub


#End Region

#Region "MESSAGES RECEIVED FROM CONTROLS"

    ''' <summary>
    ''' Opens the section picker over m_lbxSection and shows only column 0. An empty list uses
    ''' AutoSizeWidth(1); otherwise the width is fixed at 400.
    ''' </summary>
    Public Sub sectionClicked(ByVal button As CAFgen_Button) Handles UcMakingGoodDefects1.SectionNumberClicked

        Dim coll As New Collection
        coll.Add(0) 'Section number/title


        Dim objpicker As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_lbxSection, False)

        objpicker.UsesSplitNSCString("|", coll) = True
        objpicker.EmptyBox = m_blnSectionEmpty

        'size picklist
        objpicker.AutoSizeHeight(10)
        If m_blnSectionEmpty Then
            objpicker.AutoSizeWidth(1)
        Else
            objpicker.SizeWidth(400)
        End If

        objpicker.ShowPickList(pnlMain, objpicker, button, ucPickerList.ButtonAnchor.BottomLeft)

        ' When the picker reports a chosen section, the section certificate list is rebuilt for
        ' that section.
        AddHandler objpicker.SetNSCDetails, AddressOf CallSetPracticalCompletionForSectionList
        AddHandler objpicker.Dirty, AddressOf MakeDirty


    End Sub
    ''' <summary>
    ''' Adapts the parameterless SetNSCDetails event to the list builder by passing the section
    ''' number currently held in the body control.
    ''' </summary>
    Private Sub CallSetPracticalCompletionForSectionList()
        Call SetPracticalCompletionForSectionList(UcMakingGoodDefects1.SectionNumber)
    End Sub
    ''' <summary>
    ''' Shows columns 0 and 1 of each row. NeedValidation makes the picker send the chosen row
    ''' string to TopWorksValidate through ValidateItem.
    ''' </summary>
    Public Sub TopWorksCertNumClicked(ByVal button As CAFgen_Button) Handles UcMakingGoodDefects1.TopWorksNumberClicked

        Dim coll As New Collection
        coll.Add(0)
        coll.Add(1)

        Dim objpicker As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_lbxTopWorksNum, Not (m_blnIsTopWorksEmpty))

        objpicker.UsesSplitNSCString("|", coll) = True
        objpicker.EmptyBox = m_blnIsTopWorksEmpty

        'size picklist
        objpicker.AutoSizeHeight(10)
        objpicker.NeedValidation = True
        If m_blnIsTopWorksEmpty Then
            objpicker.AutoSizeWidth(1)
        Else
            objpicker.AutoSizeWidth(0)
        End If

        objpicker.ShowPickList(pnlMain, objpicker, button, ucPickerList.ButtonAnchor.BottomLeft)
        AddHandler objpicker.ValidateItem, AddressOf TopWorksValidate
        AddHandler objpicker.Dirty, AddressOf MakeDirty
    End Sub
    ''' <summary>
    ''' Expects at least one "|" in the row; the first two fields are trimmed into number and date.
    ''' For example, "3 | D" gives "3" and "D".
    ''' </summary>
    Private Sub TopWorksValidate(ByVal strItem As String)
        Dim astrList As String() = Split(strItem, "|")
        Dim strNumber As String = Trim(astrList(0))
        Dim strDate As String = Trim(astrList(1))
        With UcMakingGoodDefects1
            .FullWorksNumber = strNumber
            .FullWorksDate = strDate
        End With
        Dim litem As New ucPickerList
        litem.DisposeAll()
        litem.InstanceCheckerDispose()
    End Sub
    ''' <summary>
    ''' Works like the top works picker but uses the section certificate list, is anchored TopLeft,
    ''' and uses AutoSizeWidth(2) when the list is empty.
    ''' </summary>
    Private Sub MiddleWorksCertNumClicked(ByVal button As CAFgen_Button) Handles UcMakingGoodDefects1.MiddleWorksNumberClicked

        Dim coll As New Collection
        coll.Add(0)
        coll.Add(1)

        Dim objpicker As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_lbxMiddleWorksList, Not (m_blnMiddleWorksEmpty))

        objpicker.UsesSplitNSCString("|", coll) = True
        objpicker.EmptyBox = m_blnMiddleWorksEmpty

        'size picklist
        objpicker.AutoSizeHeight(10)
        objpicker.NeedValidation = True
        If m_blnMiddleWorksEmpty Then
            objpicker.AutoSizeWidth(2)
        Else
            objpicker.AutoSizeWidth(0)
        End If

        objpicker.ShowPickList(pnlMain, objpicker, button, ucPickerList.ButtonAnchor.TopLeft)
        AddHandler objpicker.ValidateItem, AddressOf MiddleWorksValidate
        AddHandler objpicker.Dirty, AddressOf MakeDirty

    End Sub

    ''' <summary>
    ''' Splits the chosen section certificate row at "|" and writes the trimmed number and date into
    ''' the body's section fields.
    ''' </summary>
    Private Sub MiddleWorksValidate(ByVal strItem As String)
        Dim astrList As String() = Split(strItem, "|")
        Dim strNumber As String = Trim(astrList(0))
        Dim strDate As String = Trim(astrList(1))
        With UcMakingGoodDefects1
            .SectionWorksNumber = strNumber
            .SectionWorksDate = strDate
        End With
        Dim litem As New ucPickerList
        litem.DisposeAll()
        litem.InstanceCheckerDispose()
    End Sub

    ''' <summary>
    ''' Works like the top works picker over the partial possession list, anchored TopLeft.
    ''' </summary>
    Private Sub BottomWOrksNumber_Clicked(ByVal button As CAFgen_Button) Handles UcMakingGoodDefects1.BottomWorksNumberClicked


        Dim coll As New Collection
        coll.Add(0)
        coll.Add(1)

        Dim objpicker As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_lbxPartial, Not (m_blnPartialEmpty))

        objpicker.UsesSplitNSCString("|", coll) = True
        objpicker.EmptyBox = m_blnPartialEmpty

        'size picklist
        objpicker.AutoSizeHeight(10)
        objpicker.NeedValidation = True
        If m_blnPartialEmpty Then
            objpicker.AutoSizeWidth(1)
        Else
            objpicker.AutoSizeWidth(0)
        End If

        objpicker.ShowPickList(pnlMain, objpicker, button, ucPickerList.ButtonAnchor.TopLeft)
        AddHandler objpicker.ValidateItem, AddressOf PartialPossessionPopulate
        AddHandler objpicker.Dirty, AddressOf MakeDirty

    End Sub

    ''' <summary>
    ''' Same splitting as TopWorksValidate, but the number and date go into the partial possession
    ''' fields.
    ''' </summary>
    Private Sub PartialPossessionPopulate(ByVal strItem As String)
        Dim astrList As String() = Split(strItem, "|")

        Dim strNumber As String = Trim(astrList(0))
        Dim strDate As String = Trim(astrList(1))

        With UcMakingGoodDefects1
            .PartialWorksNumber = strNumber
            .PartialWorksDate = strDate
        End With

        Dim litem As New ucPickerList
        litem.DisposeAll()
        litem.InstanceCheckerDispose()
    End Sub
    ''' <summary>
    ''' Opens a date picker with no list source, and forwards its Dirty event to MakeDirty.
    ''' </summary>
    Private Sub datePickerClicked(ByVal button As CAFgen_Button) Handles UcMakingGoodDefects1.dpClicked
        Dim c As New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)
        c.ShowPickList(pnlMain, c, button, ucPickerList.ButtonAnchor.TopLeft)
        AddHandler c.Dirty, AddressOf MakeDirty
    End Sub

#End Region

End Class
