' Edits one certificate of making good defects for a contract. The constructor wraps the contract,
' form and project store in a clsCAFgenData, applies the theme, then fills the header and date
' picker from that data. SaveForm writes the picked date back into the form. PrepareToIssue asks
' the user to confirm, then IssueForm saves, issues and locks the form. GetDirtyForm saves into an
' XML copy of the form by briefly swapping m_clsData. Company changes raised by the shared project
' store refresh the header while the form is unissued.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFgenEditor.modPublicMethods
Imports SynoNia
Imports CAFProjectStore
Imports WinHTMLEditorControl
Imports System.Xml
Imports Altova.Altova_Types


Public Class frmEditorMakingGoodDefectsMW16

    ''' <summary>
    ''' Raised through MakeDirty when the user picks a date, either from the picker's CloseUp or
    ''' from a picker list's Dirty event.
    ''' </summary>
    Event Dirty()

        ''' <summary>
        ''' Every property and method reads this. GetDirtyForm briefly swaps it for a clsCAFgenData
        ''' built over copies, then puts the original back.
        ''' </summary>
        Private m_clsData As clsCAFgenData

    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    Private m_objCP As ColourPalette

    Private m_isJCT As Boolean

        ''' <summary>
        ''' WithEvents lets m_ProjectStore_CompanyDetailsChanged handle this store's events. Setting
        ''' it to Nothing stops those events reaching the form.
        ''' </summary>
        Private WithEvents m_ProjectStore As ProjectStore

        <CLSCompliantAttribute(False)>
        Public Sub New(ByVal form As CertificateOfCompletionOfMakingGoodDefectsType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As ColourPalette, ByVal ps As ProjectStore)


            '
            'Created Date ' 08/02/2011
            '
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            m_enuFormType = formType

            m_objCP = objCP

            m_ProjectStore = ps

            ' This must be set before LoadTheme, because LoadTheme reads IsFormIssued from it.
            m_clsData = New clsCAFgenData(contract, ps, True)

            'set the object's form to access to the data stored in the class
            m_clsData.Form = form

            LoadTheme(m_objCP)

            ' Add any initialization after the InitializeComponent() call.
            SetData()


        End Sub

#Region "Properties"

        Public ReadOnly Property Title() As String
        Get
            ' Joins the draft number and the description, e.g. draft 3 and "Making Good" give "3.
            ' Making Good".
            Return m_clsData.DraftNo.ToString + ". " + m_clsData.FormDescription.ToString
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property

    Private Property MakingGoodDate() As String
        Get
            ' SaveForm compares this text with " " and "-". It relies on the blank custom format
            ' set below making the picker show a single space.
            Return dpMakingGoodDate.Text
        End Get
        Set(ByVal Value As String)
            ' Nothing, "-" or whitespace means no date is stored. The picker is blanked rather
            ' than set to a default date.
            If (Value Is Nothing) OrElse Value.Trim = "-" OrElse Value.Trim = "" Then
                dpMakingGoodDate.CustomFormat = " "
            Else
                dpMakingGoodDate.CustomFormat = "dd MMMM yyyy"
                ' CDate throws InvalidCastException if Value is not a date string it can parse.
                dpMakingGoodDate.Value = CDate(Value)
            End If

        End Set
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

#End Region

#Region "Public Functions"

    Private Sub SetData()

        With UcPaymentHeader1
            .IssuerName = m_clsData.ContactName(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            ' These header fields are hidden because this certificate has no final date, serial
            ' number or valuation date.
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False


        End With

        ' The clause text is built for this form type, with the contract date in long format.
        txtCertificate.Text = m_clsData.GetClauseWords(m_enuFormType, False, m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate))
        UcPaymentHeader1.HeadingTop = "Certificate of"
        UcPaymentHeader1.Heading = "Making Good"

        txtCertificate3.Text = "the Contractor's obligation to make good any defects, shrinkages or other faults which have appeared within the Rectification Period and have been notified to the Contractor"

        ' The stored details string goes straight through the MakingGoodDate setter, so "-" or
        ' blank leaves the picker empty.
        Dim strMakingGoodDefectsDetails As String = m_clsData.GetMakingGoodDefectsDetailsMW
        MakingGoodDate = strMakingGoodDefectsDetails

    End Sub

#End Region

#Region "Form Events"

    ' form is about to close, so clear references
    Private Sub frmEditorMakingGoodDefectsMW16_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        m_objCP = Nothing
    End Sub

    ' form is disposed by its host (it is not closed), so stop listening to the shared project store
    Private Sub frmEditorMakingGoodDefectsMW16_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        m_ProjectStore = Nothing
    End Sub

#End Region

#Region "Save Data"

    Public Function SaveForm() As Boolean
        ' This blocks saving while the picker still shows the blank format, so no empty date
        ' reaches SaveMakingGoodDefectsMWForm.
        If (MakingGoodDate = " ") OrElse (MakingGoodDate = "-") Then
            MessageBox.Show("You have not chosen a date of discharge.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return False
        End If

        ' The date is written into whatever data m_clsData holds at the time. During GetDirtyForm,
        ' that is the copy.
        m_clsData.SaveMakingGoodDefectsMWForm(MakingGoodDate)

        Return True

    End Function
#End Region

#Region "Load Theme"

    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        ' An issued form is shown read-only. The date picker is disabled and the header is themed
        ' as locked.
        Dim bIsReadOnly As Boolean = m_clsData.IsFormIssued

        If objCP Is Nothing Then
            ' When no palette is given, a default ColourPalette is used, so the header always
            ' receives a palette.
            objCP = New SynoNia.ColourPalette()
        End If
        
        m_objCP = objCP

        dpMakingGoodDate.Enabled = Not bIsReadOnly
        
        UcPaymentHeader1.LoadTheme(bIsReadOnly, objCP)

    End Sub

#End Region

#Region "Make Dirty"

    Private Sub MakeDirty()
        RaiseEvent Dirty()

    End Sub

#End Region

#Region "Issue Form"

    ' Reversed IF statement and added to beginning of IssueReasonInputBox method call.
    Private Function IssueForm() As Boolean
        ' The form is saved first, so a missing date stops the issue before the reason prompt
        ' appears. If the save fails, the function returns False by default.
        If SaveForm() Then

            Dim sIssueReason As String = ShowIssueReasonInputBox(m_objCP)

            ' The form is issued under its current instruction number, with the reason the user
            ' entered.
            m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, Nothing, sIssueReason, "")

            With UcPaymentHeader1
                'UCPaymentHeader is populated with issue date
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                ' After issuing, the header shows the new issue date and is locked directly,
                ' without re-reading IsFormIssued.
                .LoadTheme(True, m_objCP)
                Me.dpMakingGoodDate.Enabled = False
            End With
            Return True

        End If
    End Function

    Public Function PrepareToIssue() As Boolean

        'TFS12620
        'Adding extra text to clarify the fact that the very first issued form stipulates the Appointment date.
        'See CheckForIssueForms() for restriction logic.
        Dim sIssueFormConstraint As String = ""
        ' On the contract's first issued form, an extra warning is added to the confirmation text.
        If Not (m_clsData.IsIssuedFormsExistInContract()) Then
            sIssueFormConstraint = WARNING_FIRST_ISSUED_FORM
        End If

        ' The result is True only when the user answers Yes and IssueForm succeeds. Otherwise the
        ' function returns False by default.
        If MessageBox.Show(WARNING_ISSUE & sIssueFormConstraint & vbCrLf & "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

            If IssueForm() Then
                Return True
            End If
        End If
    End Function

#End Region

#Region "Get Form"

    <CLSCompliantAttribute(False)>
    Public Function GetDirtyForm() As CertificateOfCompletionOfMakingGoodDefectsType

        Dim clsCurrentData As clsCAFgenData
        Dim clsTempData As clsCAFgenData
        Dim xmlDoc As New XmlDocument
        Dim xmlDoc1 As New XmlDocument

        'store current data
        clsCurrentData = m_clsData

        ' create a copy to make data amendments on..
        xmlDoc.LoadXml(CType(m_clsData.Contract.getDOMNode(), XmlElement).OuterXml)
        ' The contract and the form are rebuilt from their OuterXml, so edits made to the copies
        ' do not touch the live objects.
        Dim contract As New CaltaDor.ContractType(xmlDoc)

        xmlDoc1.LoadXml(CType(m_clsData.Form.GetDOMNode, XmlElement).OuterXml)
        Dim newForm As New CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType(xmlDoc1)

        'TFS33021
        'This code needs to be resilient to recalculate, recreating the class causes the
        'Setup class events to be un-referenced.
        clsTempData = New clsCAFgenData(contract, Nothing, False)
        clsTempData.Form = newForm

        m_clsData = clsTempData

        If Not m_clsData.IsFormIssued Then
            ' An issued form is returned as copied, without saving. If SaveForm rejects a blank
            ' date, the copy also keeps its old date.
            SaveForm()
        End If

        'reset data
        m_clsData = clsCurrentData

        'pass back form
        Return newForm

    End Function
#End Region

    ''' <summary>
    ''' Only the issuer, employer and contractor are refreshed here. The works details and dates
    ''' stay as SetData left them.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.ContactName(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        End With

    End Sub

#Region "Address Generation methods"

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        'Making sure that the data in the UI are synchronized with changes made during the project
        If Not IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If

    End Sub

#End Region

    Private Sub datePickerClicked(ByVal button As CAFgen_Button)
        ' The picker list is anchored to the clicked button, at its top-left, inside pnlMain.
        Dim pckList As ucPickerList = New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)

        pckList.ShowPickList(Me.pnlMain, pckList, button, ucPickerList.ButtonAnchor.TopLeft)
        ' A date chosen in the picker list marks this form dirty.
        AddHandler pckList.Dirty, New ucPickerList.DirtyEventHandler(AddressOf MakeDirty)

    End Sub
    Private Sub dpMakingGoodDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpMakingGoodDate.CloseUp
        ' The date format is restored so the chosen date shows instead of the blank placeholder.
        dpMakingGoodDate.CustomFormat = "dd MMMM yyyy"
        Me.MakeDirty()
    End Sub
End Class
