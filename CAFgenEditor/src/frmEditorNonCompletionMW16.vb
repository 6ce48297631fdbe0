Imports CaltaDor, CAFgenConsts, SynoNia
Public Class frmEditorNonCompletionMW16

#Region "Events"
#Region "Events - Declarations"
    Public Event Dirty()
#End Region
#End Region

#Region "Fields"
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As modPublicValues.FormType
    Private m_objCP As SynoNia.ColourPalette
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore
#End Region

#Region "Constructors"
    <System.CLSCompliant(False)>
    Public Sub New(ByVal form As CaltaDor.CertificateOfNonCompletionType, ByVal formType As modPublicValues.FormType,
                   ByVal contract As CaltaDor.ContractType, ByVal objCP As SynoNia.ColourPalette, ByVal ps As CAFProjectStore.ProjectStore)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        'set the form type
        m_enuFormType = formType
        'Set the colour palette
        m_objCP = objCP
        'Set the project store
        m_ProjectStore = ps

        ' m_clsData must be set before LoadTheme and SetData, because both read it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        'Load the theme which creates the header control.
        LoadTheme(m_objCP)

        'populate all the data on the form
        SetData()

    End Sub
#End Region

#Region "Properties"
    Public ReadOnly Property Title() As String
        Get
            ' For example, draft 3 gives "3. " followed by the form description.
            Return m_clsData.DraftNo.ToString + ". " + m_clsData.FormDescription.ToString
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

#Region "Methods"
    Private Sub SetData()
        With UcPaymentHeader1
            .HeadingTop = ""
            .Heading = "Non-Completion Notice"
            .HeadingBottom = ""

            .IssuerName = m_clsData.Issuer
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor)
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Works)
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            ' The header control's designer defaults are for a payment certificate. The headings
            ' are replaced above and the payment-only fields are hidden.
            .lblSerialNo.Visible = False
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False
            .lblFinalPayment2011.Visible = False
            .lblIssueDateLabel.Visible = False
        End With

        lblClauseLine1.Text = m_clsData.GetClauseWords(m_enuFormType, False, m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate))

        ' Once issued, the stored non-completion date is shown. Before that, it is worked out from
        ' the contract.
        If m_clsData.IsFormIssued = True Then
            txtDate.Text = m_clsData.NonCompletionDate
        Else
            txtDate.Text = m_clsData.GetCompletionDate(False, "")
        End If
    End Sub

    Public Function SaveForm() As Boolean
        Return True
    End Function
    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)

        ' A missing palette falls back to a new default one. It is stored so that IssueForm reuses
        ' it.
        If objCP Is Nothing Then
            objCP = New SynoNia.ColourPalette
        End If
        m_objCP = objCP

        Dim bIsIssued As Boolean = m_clsData.IsFormIssued

        'create and load the header control
        UcPaymentHeader1.LoadTheme(bIsIssued, objCP)
    End Sub
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub
    Private Sub IssueForm()
        Dim strReason As String
        'show the input dialog allowing the user to type the reason for issuing

        strReason = ShowIssueReasonInputBox(m_objCP)

        ' Issuing must come first. The issue date read below only exists after this call. CInt
        ' fails if InstructionNo is not numeric.
        m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), Nothing, strReason, "")

        'save the contents of the form to the property bag of each control 
        'before saving 
        SaveForm()

        'set the non completion certificate into the Dom so it prints properly
        m_clsData.SetNonCompletionDate(txtDate.Text)

        'set the issue date on the header control after issueing
        UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        'tell the header control it has been issued so it locks lists
        'and enables the controls
        UcPaymentHeader1.LoadTheme(True, m_objCP)

    End Sub

    Public Function PrepareToIssue() As Boolean
        Dim bOK As Boolean
        Dim strPrepend As String = ""

        ' On the first issued form in the contract, an extra warning is added to the message.
        If Not m_clsData.IsIssuedFormsExistInContract Then
            strPrepend = WARNING_FIRST_ISSUED_FORM
        End If

        Dim dr As DialogResult = MessageBox.Show(WARNING_ISSUE + strPrepend + vbNewLine + "Do you want to continue?", _
                                                 modPublicValues.ProductName, MessageBoxButtons.YesNo, _
                                                 MessageBoxIcon.Exclamation, _
                                                 MessageBoxDefaultButton.Button1)
        If dr = Windows.Forms.DialogResult.Yes Then
            IssueForm()
            bOK = True
        End If
        ' This is True only when the user chose Yes and the form was issued. No means nothing was
        ' changed.
        Return bOK
    End Function

    <System.CLSCompliant(False)>
    Public Function GetDirtyForm() As CertificateOfNonCompletionType


        'make a form 
        Dim dummyOldData As New Xml.XmlDocument
        Dim dummyNewData As New Xml.XmlDocument

        'put the contract into the form
        Dim theOuterXML As String = DirectCast(m_clsData.Contract.getDOMNode, Xml.XmlElement).OuterXml
        ' The contract is loaded into its own XmlDocument, so the returned form shares no nodes
        ' with the live contract.
        dummyOldData.LoadXml(theOuterXML)
        Dim new_contract As New ContractType(dummyOldData)

        'put the form into the form - Get the form and put it in the dummy form
        Dim formOuterXML As String = DirectCast(m_clsData.Form.GetDOMNode(), Xml.XmlElement).OuterXml
        dummyNewData.LoadXml(formOuterXML)
        Dim new_form As New CertificateOfNonCompletionType(dummyNewData)

        'create a new clsData
        Dim new_Data As clsCAFgenData
        ' The copy has no project store, so it raises no company-change events.
        new_Data = New clsCAFgenData(new_contract, Nothing, False)
        new_Data.Form = new_form

        'put form in the original (so that save works properly)
        Dim old_Data As clsCAFgenData
        old_Data = m_clsData
        m_clsData = new_Data

        ' Issued forms are not saved. An unissued copy goes through SaveForm while it stands in
        ' for m_clsData.
        If m_clsData.IsFormIssued = False Then
            SaveForm()
        End If

        m_clsData = old_Data

        'return the new_form
        Return new_form


    End Function

    Private Sub frmEditorNonCompletionMW16_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        m_clsData = Nothing
        m_enuFormType = Nothing
        m_objCP = Nothing
        ' Clearing the WithEvents field detaches the CompanyDetailsChanged handler, so a closed
        ' form stops receiving updates.
        m_ProjectStore = Nothing

    End Sub
    ''' <summary>
    ''' Only issuer, employer and contractor are refreshed. The works details are not.
    ''' </summary>
    Public Sub UpdateCompaniesOnInterface()
        'update labels on form from m_clsData

        With UcPaymentHeader1
            'set the issuer details
            .IssuerName = m_clsData.Issuer
            .IssuerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.IssuedBy)

            'set the addressee details
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer)

            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor)
        End With

    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        'update the details on the form if this company is in this contract 

        If Me.IsReadOnly = False Then UpdateCompaniesOnInterface()

    End Sub
#End Region

End Class
