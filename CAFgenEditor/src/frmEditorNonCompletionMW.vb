' A Windows Forms editor shows a contract's certificate of non-completion. The constructor wraps
' the certificate and contract in a clsCAFgenData object, applies the colour theme, and then fills
' the payment header control and the date box. Issuing goes through PrepareToIssue, which asks the
' user to confirm before IssueForm records the issue, stores the date and re-themes the header as
' read-only. GetDirtyForm builds detached XML copies of the contract and form, briefly swapping
' m_clsData to do so. Company detail changes raised by the project store refresh the header names
' and addresses unless the form has been issued.
Imports ActiveReports.Export.Pdf
Imports ActiveReports
Imports CAFgenEditor.modPublicMethods
Imports CAFgenConsts.modPublicValues
Imports System.Drawing.Printing
Imports SynoNia
Imports CaltaDor
Imports Altova

Public Class frmEditorNonCompletionMW
    Event Dirty()
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As ColourPalette
    ''' <summary>
    ''' Declared WithEvents so that m_ProjectStore_CompanyDetailsChanged can handle its
    ''' CompanyDetailsChanged event.
    ''' </summary>
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    ''' <summary>
    ''' 'Loads the form and adds the other controls
    ''' </summary>
    ''' <param name="form">The certificate of non-completion object</param>
    ''' <param name="formType">The formtype of the forms.  required so that the title on the form can be derived</param>
    ''' <param name="objCP">The colourpalette to be used in loading the form theme</param>
    <CLSCompliant(False)> Public Sub New(ByVal form As CertificateOfNonCompletionType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As ContractType, ByVal objCP As ColourPalette, ByVal ps As CAFProjectStore.ProjectStore)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_enuFormType = formType
        m_objCP = objCP
        m_ProjectStore = ps
        ' m_clsData has to exist before LoadTheme and SetData run, because both read IsFormIssued
        ' and other values from it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        LoadTheme(m_objCP)

        Call SetData()
    End Sub

    Public ReadOnly Property Title() As String
        Get
            ' Joins the draft number and the description with a dot, so draft 3 gives "3. "
            ' followed by the description.
            Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' Becomes true once the form is issued; the company-change handler uses it to leave
            ' issued forms untouched.
            Return m_clsData.IsFormIssued
        End Get
    End Property
    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

    ''' <summary>
    ''' Populates the form
    ''' </summary>
    Private Sub SetData()


        With UcPaymentHeader1
            .HeadingTop = "Certificate of"
            .Heading = "Non-Completion"
            .HeadingBottom = ""
            .IssuerName = m_clsData.IssuerCompanyName(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .JobReference = m_clsData.AgreementText
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            ' Hides the serial number, final date and valuation date fields of the shared header,
            ' because this certificate does not use them.
            .lblSerialNo.Visible = False
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False

            ' An issued form shows the date stored at issue; a draft shows the value from
            ' GetCompletionDate instead.
            If (m_clsData.IsFormIssued = True) Then
                txtDate.Text = m_clsData.NonCompletionDate
            Else
                txtDate.Text = m_clsData.GetCompletionDate()
            End If



        End With
        ' For any of the eight MW, MWD and Scottish variants, the three-part heading becomes a
        ' single-line title and the note labels get the certificate wording.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMW05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMW11 Or
          m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMWD05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMWD11 Or
          m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT11 Or
          m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT11 Then
            With Me.UcPaymentHeader1

                .lblHeadingTop.Visible = False
                .lblFormHeading.Text = "Non-Completion Certificate"
                .lblFormHeading.Height = 60
                .lblHeadingBottom.Visible = False
            End With

            lblNote1.Text = "I/We hereby certify that the Works have not been completed by"
            lblNote2.Text = ""
            lblNote3.Text = "the Date for Completion, namely"

        End If

    End Sub

    ''' <summary>
    ''' Does no work and always returns True; IssueForm and GetDirtyForm call it.
    ''' </summary>
    Public Function SaveForm() As Boolean
        Return True


    End Function

    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        ' If no palette is passed, a new default ColourPalette is used and stored for later calls
        ' such as IssueForm.
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette
        m_objCP = objCP

        ' Issued forms are themed as read-only.
        Dim ReadOnly_ As Boolean = m_clsData.IsFormIssued
        UcPaymentHeader1.LoadTheme(ReadOnly_, objCP)


    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
    Private Sub IssueForm()
        ' The reason the user enters is passed to IssueForm along with the current instruction
        ' number; the other two arguments are left as Nothing and an empty string.
        Dim reason As String = ShowIssueReasonInputBox(m_objCP)
        m_clsData.IssueForm(m_enuFormType, m_clsData.InstructionNo, Nothing, reason, "")
        Me.SaveForm()
        ' The date typed in txtDate is stored only after the issue is recorded; the header then
        ' shows the new issue date and switches to the read-only theme.
        m_clsData.SetNonCompletionDate((txtDate.Text))
        UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        UcPaymentHeader1.LoadTheme(True, m_objCP)
    End Sub

    Public Function PrepareToIssue() As Boolean
        Dim warning As String = ""
        ' When the contract has no issued forms yet, an extra first-issue warning is added to the
        ' message.
        If Not m_clsData.IsIssuedFormsExistInContract() Then warning = WARNING_FIRST_ISSUED_FORM
        If MessageBox.Show(WARNING_ISSUE & warning & vbNewLine & "Do you want to continue?",
                           CAFgenConsts.modPublicValues.ProductName,
                           MessageBoxButtons.YesNo,
                           MessageBoxIcon.Warning,
                           MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            ' If the user answers No, no issue takes place and the function returns the default
            ' False.
            IssueForm()
            Return True
        End If
    End Function

    <CLSCompliant(False)> Public Function GetDirtyForm() As CertificateOfNonCompletionType



        ' Keeps the live data so it can be restored at the end of the method.
        Dim CurrentData As clsCAFgenData
        CurrentData = m_clsData

        'make a copy of the contract node for this form for compare using the original state of this contract
        Dim DirtyData As clsCAFgenData
        Dim contract As ContractType
        Dim cXMLd As System.Xml.XmlDocument = New System.Xml.XmlDocument
        ' Serialising to OuterXml and reloading into a new XmlDocument gives a contract copy
        ' detached from the live one, so work on the copy leaves the open form unchanged.
        Dim sContractXML As String = CType(m_clsData.Contract.getDOMNode(), System.Xml.XmlElement).OuterXml
        cXMLd.LoadXml(sContractXML)
        contract = New ContractType(cXMLd)


        'make a copy
        Dim oForm As CertificateOfNonCompletionType

        '1. Here we have the form XML
        Dim strXML As String = CType(m_clsData.Form.GetDOMNode(), System.Xml.XmlElement).OuterXml

        'make a DOM document to load XML
        Dim xmlDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument
        xmlDoc.LoadXml(strXML)

        'Here we create an instance of CertificateOfNonCompletionType using our xmlDocument.
        oForm = New CertificateOfNonCompletionType(xmlDoc)
        'make the copy of the form AND contract to use with NTierProjectStoreUpdate

        DirtyData = New clsCAFgenData(contract, Nothing, False)
        DirtyData.Form = oForm
        m_clsData = DirtyData

        ' m_clsData points at the copy here, so SaveForm runs only on the copied data, and only
        ' for a form that has not been issued.
        If Not m_clsData.IsFormIssued() Then SaveForm()

        ' Restores the live data so the editor keeps working on the real form.
        m_clsData = CurrentData

        Return oForm
    End Function


    ''' <summary>
    ''' Clears the references when the window closes; the form type is set to Undefined.
    ''' </summary>
    Private Sub frmEditorNonCompletionMW_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        m_clsData = Nothing
        m_enuFormType = CAFgenConsts.modPublicValues.FormType.Undefined
        m_objCP = Nothing
    End Sub
    ''' <summary>
    ''' Refreshes only the issuer, employer and contractor details; the works name, address and
    ''' dates stay as they are.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        With UcPaymentHeader1
            .IssuerName = m_clsData.IssuerCompanyName(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)

        End With
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Me.IsReadOnly Then Exit Sub
        UpdateCompaniesOnInterface()
    End Sub
End Class
