' Edits a certificate of making good defects, keeping its contract and form data in a
' clsCAFgenData object that every method reads or writes through. The constructor builds that
' object, applies the theme and then fills the header and certificate text from it. The date
' picker holds the making-good date, and a single-space custom format stands for "no date". Saving
' passes the picker text to the data object, and issuing confirms, saves, records a reason and
' locks the inputs. GetDirtyForm briefly swaps in an XML copy of the data so the same save path
' writes into the copy.
Option Compare Text
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports SynoNia
Imports CaltaDor
Imports System.Xml
Imports System.Data.OleDb
Imports CAFProjectStore

Public Class frmEditorMakingGoodDefectsMW
    ''' <summary>
    ''' Raised when the date picker closes or a picker list reports a change, so the host can track
    ''' unsaved edits.
    ''' </summary>
    Public Event Dirty()
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As SynoNia.ColourPalette
    Private m_isJCT As Boolean

    ''' <summary>
    ''' Declared WithEvents so CompanyDetailsChanged reaches the handler below; the Disposed handler
    ''' clears it.
    ''' </summary>
    Private WithEvents m_ProjectStore As ProjectStore

    <CLSCompliant(False)> _
    Public Sub New(ByVal form As CaltaDor.CertificateOfCompletionOfMakingGoodDefectsType, _
                   ByVal formType As modPublicValues.FormType, _
                   ByVal contract As CaltaDor.ContractType, _
                   ByVal objCP As ColourPalette, ps As ProjectStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_enuFormType = formType
        m_objCP = objCP
        m_ProjectStore = ps

        ' The copy built in GetDirtyForm passes Nothing and False here instead.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        ' LoadTheme reads IsFormIssued, so it must run after m_clsData has its form.
        LoadTheme(m_objCP)
        SetData()
    End Sub

    Public ReadOnly Property Title() As String
        Get
            ' With DraftNo 3 and description "Certificate", the title is "3. Certificate".
            Return m_clsData.DraftNo.ToString() + ". " + m_clsData.FormDescription.ToString()
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property


    ''' <summary>
    ''' The getter returns the picker's displayed text, which is " " while the blank format is set.
    ''' The setter treats Nothing, "-" or whitespace as no date, and CDate throws on any other text
    ''' it cannot parse.
    ''' </summary>
    Private Property MakingGoodDate() As String
        Get
            Return dpMakingGoodDate.Text
        End Get
        Set(ByVal value As String)
            If value Is Nothing OrElse value.Trim = "-" OrElse value.Trim = "" Then
                dpMakingGoodDate.CustomFormat = " "
            Else
                dpMakingGoodDate.CustomFormat = "dd MMMM yyyy"
                dpMakingGoodDate.Value = CDate(value)
            End If
        End Set
    End Property

    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

    Private Sub SetData()
        With UcPaymentHeader1
            .IssuerName = m_clsData.IssuerName
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
            .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False

        End With

        ' Clause wording is chosen by the form type given to the constructor.
        Me.txtCertificate.Text = Me.m_clsData.GetClauseWords(Me.m_enuFormType, False)

        ' MW, MWD and their SCOT variants get the same heading and wording. Any other type changes
        ' only HeadingTop, so Heading and txtCertificate3 keep their designer values.
        If Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMW05 OrElse Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMW11 Or Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMWD05 OrElse Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMWD11 Then
            Me.UcPaymentHeader1.HeadingTop = "Certificate of"
            Me.UcPaymentHeader1.Heading = "Making Good"
            Me.txtCertificate3.Text = "the Contractor's obligation to make good any defects, shrinkages or other faults which have appeared within the Rectification Period and have been notified to the Contractor"
        ElseIf Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMWSCOT05 OrElse Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMWSCOT11 Or Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMWDSCOT05 OrElse Me.m_enuFormType = modPublicValues.FormType.MakingGoodDefectMWDSCOT11 Then
            Me.UcPaymentHeader1.HeadingTop = "Certificate of"
            Me.UcPaymentHeader1.Heading = "Making Good"
            Me.txtCertificate3.Text = "the Contractor's obligation to make good any defects, shrinkages or other faults which have appeared within the Rectification Period and have been notified to the Contractor"
        Else
            Me.UcPaymentHeader1.HeadingTop = "Certificate of Completion of"
        End If



        ' The stored date goes through the MakingGoodDate setter, so a stored "-" or empty value
        ' leaves the picker blank.
        Dim strDate As String = Me.m_clsData.GetMakingGoodDefectsDetailsMW
        Me.MakingGoodDate = strDate
    End Sub

    Private Sub frmEditorMakingGoodDefectsMW_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Only the palette reference is dropped on close; the project store is released on
        ' Disposed.
        m_objCP = Nothing
    End Sub

    Private Sub frmEditorMakingGoodDefectsMW_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

    Public Function SaveForm() As Boolean
        ' " " is the picker text under the blank format. Returning False here also stops IssueForm
        ' before anything is issued.
        If Me.MakingGoodDate = " " OrElse Me.MakingGoodDate = "-" Then
            MessageBox.Show("You have not chosen a date of discharge.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return False
        Else
            ' The date is saved as the displayed long-date text, for example "05 March 2021".
            Me.m_clsData.SaveMakingGoodDefectsMWForm(Me.MakingGoodDate)

            Return True
        End If
    End Function

    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        ' Read once so the picker and the header lock together when the form is already issued.
        Dim alreadyIssued As Boolean = m_clsData.IsFormIssued

        ' A missing palette falls back to a new default one, which is kept for later pickers and
        ' prompts.
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette
        m_objCP = objCP

        ' disable the text fields if read-only, else enable for input
        With Me
            .dpMakingGoodDate.Enabled = Not alreadyIssued
        End With
        Me.UcPaymentHeader1.LoadTheme(alreadyIssued, objCP)
    End Sub
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    Private Function IssueForm() As Boolean
        If SaveForm() Then
            ' The reason is asked for only after a successful save, so a blank date never reaches
            ' this prompt.
            Dim reasonIssue As String = modPublicMethods.ShowIssueReasonInputBox(Me.m_objCP)
            ' CInt throws if InstructionNo is not numeric, and in that case nothing below runs.
            Me.m_clsData.IssueForm(Me.m_enuFormType, CInt(Me.m_clsData.InstructionNo), Nothing, reasonIssue)
            ' Refreshes the shown issue date and locks the header and picker without reloading the
            ' form.
            Me.UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            Me.UcPaymentHeader1.LoadTheme(True, Me.m_objCP)
            dpMakingGoodDate.Enabled = False
            Return True
        End If
        Return False
    End Function

    Public Function PrepareToIssue() As Boolean
        Dim issuemoreinfo As String = ""
        ' The warning gains an extra note when the contract has no issued forms yet.
        If Not m_clsData.IsIssuedFormsExistInContract Then
            issuemoreinfo = modPublicMethods.WARNING_FIRST_ISSUED_FORM
        End If

        ' Only Yes goes on to issue; No, or a failed save inside IssueForm, returns False.
        If MessageBox.Show(modPublicMethods.WARNING_ISSUE + issuemoreinfo + vbCrLf & "Do you want to continue?", modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            If IssueForm() Then
                Return True
            End If
        End If
        Return False
    End Function

    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As CertificateOfCompletionOfMakingGoodDefectsType
        Dim objCurrent As clsCAFgenData = Me.m_clsData
        Dim objDirty As clsCAFgenData
        Dim strXMLContract As String
        Dim strXML As String
        Dim objXMLDocContract As New XmlDocument
        Dim objXMLDoc As New XmlDocument

        ' Serialising to OuterXml and loading a new XmlDocument gives the copy its own nodes, so
        ' saving into it leaves the live contract unchanged.
        strXMLContract = DirectCast(m_clsData.Contract.getDOMNode, System.Xml.XmlElement).OuterXml
        objXMLDocContract.LoadXml(strXMLContract)
        Dim contractObject As ContractType = New ContractType(objXMLDocContract)

        strXML = DirectCast(m_clsData.Form.GetDOMNode, System.Xml.XmlElement).OuterXml
        objXMLDoc.LoadXml(strXML)
        Dim formObject As CertificateOfCompletionOfMakingGoodDefectsType = New CertificateOfCompletionOfMakingGoodDefectsType(objXMLDoc)

        ' The copy has no project store.
        objDirty = New clsCAFgenData(contractObject, Nothing, False)
        objDirty.Form = formObject
        ' SaveForm writes through m_clsData, so this swap sends the save into the copy until
        ' objCurrent is put back below. A blank date leaves the copy unsaved, but it is still
        ' returned.
        m_clsData = objDirty

        If Not m_clsData.IsFormIssued Then
            SaveForm()
        End If
        m_clsData = objCurrent

        Return formObject
    End Function

    Public Sub UpdateCompaniesOnInterface()
        With Me.UcPaymentHeader1
            .IssuerName = m_clsData.IssuerName
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
        End With
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued, read-only forms keep the company details they already show.
        If Not Me.IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If
    End Sub
    Private Sub datePickerClicked(ByVal button As SynoNia.CAFgen_Button)
        ' The Dirty handler is attached after the list is shown, so a later change in the list
        ' marks the editor dirty.
        Dim pickerList As New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False, Nothing, True)

        pickerList.ShowPickList(pnlMain, pickerList, button, ucPickerList.ButtonAnchor.TopLeft)
        AddHandler pickerList.Dirty, AddressOf MakeDirty
    End Sub

    Private Sub dpMakingGoodDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpMakingGoodDate.CloseUp
        ' Switching from the blank format shows the chosen date. Every close-up raises Dirty, even
        ' one that leaves the value unchanged.
        Me.dpMakingGoodDate.CustomFormat = "dd MMMM yyyy"
        Me.MakeDirty()
    End Sub
End Class
