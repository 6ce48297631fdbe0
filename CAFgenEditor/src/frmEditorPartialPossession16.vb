Option Compare Text
Imports CAFgenConsts.modPublicValues

Public Class frmEditorPartialPossession16

    Dim m_clsData As clsCAFgenData
    Dim m_enuFormType As FormType
    Dim m_objCP As SynoNia.ColourPalette

    Dim m_isJCT As Boolean
    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore
    Event Dirty()


    ''' <summary>
    ''' Sets up editor form 
    ''' </summary>
    ''' <param name="form">Form DOM object </param>
    ''' <param name="formType">Type of form the object represents (Enumeration)</param>
    ''' <param name="contract">Contract this form belongs to</param>
    ''' <param name="ps">Project this form and contract belongs to</param>
    ''' <remarks></remarks>
    <CLSCompliant(False)>
    Public Sub New(
        ByVal form As CaltaDor.PartialPossessionByEmployerType,
        ByVal formType As FormType,
        ByVal contract As CaltaDor.ContractType,
        ByVal objCP As SynoNia.ColourPalette,
        ByVal isJCT As Boolean,
        ByVal ps As CAFProjectStore.ProjectStore)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_enuFormType = formType

        m_objCP = objCP

        Me.m_ProjectStore = ps
        ' This data object is tied to the project store, whereas the copy made in GetDirtyForm is
        ' not.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        m_isJCT = isJCT

        ' LoadTheme reads IsFormIssued from m_clsData, so m_clsData and its Form must be assigned
        ' before this call.
        LoadTheme(m_objCP)
        SetData()
    End Sub

    ''' <summary>
    ''' Updates the latest company details on the form
    ''' </summary>
    ''' <remarks>Should be called after save has taken place.</remarks>
    Public Sub UpdateCompaniesOnInterface()

        ' Only the three parties are refreshed here. The works name, works address and reference
        ' keep the values set by SetData.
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
    ''' Keeps track of any company change without saving. This helps updating any 
    ''' available forms in the project tree for company change.
    ''' </summary>
    ''' <param name="strCompanyID">GUID of the Company who's details have been changed</param>
    ''' <param name="company">Company that has been changed</param>
    ''' <remarks></remarks>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Once issued, the form keeps the party names and addresses it was issued with.
        If Not IsReadOnly Then UpdateCompaniesOnInterface()
    End Sub

    ''' <summary>
    ''' Title to display on the toolstripContainer
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Title() As String
        Get
            ' Return the draft no concatenated with the description - which is actually held as the form name
            Return m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property

    ''' <summary>
    ''' Checks whether the current form has been issued or not
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            ' A form is read-only exactly when it has been issued.
            Return m_clsData.IsFormIssued
        End Get
    End Property
    ''' <summary>
    ''' Returns Form object.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Used by Spell checker</remarks>
    Public ReadOnly Property Form() As Object
        Get
            ' Returned as Object so that the spell checker does not depend on the form's DOM type.
            Return m_clsData.Form
        End Get
    End Property

    Private Sub SetData()
        ' Only the 2016 Employer's Agent type takes its labels and its JCT flag from here. Every
        ' other type keeps the designer labels and works out JCT from the form type itself.
        If m_enuFormType = FormType.PartialPossessionDB16 Then
            With UcPaymentHeader1
                .HeadingTop = "Notice of "
                .Heading = "Partial Possession"
                .HeadingBottom = "by the Employer"
                .lblEmployerLabel.Text = "From Employer"
                .lblIssuerLabel.Text = "Employer's Agent"
                .lblContractorLabel.Text = "To Contractor"
                .lblCertificateNumberLabel.Text = ":Notice number"

                ' headings
                .IssuerName = m_clsData.IssuerName
                .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
                .EmployerName = m_clsData.EmployerName
                .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
                .ContractorName = m_clsData.ContractorName
                .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
                .JobReference = m_clsData.ContractReference

                ' Numbers and dates
                .InstructionNo = m_clsData.InstructionNo
                .IssueDate = m_clsData.GetIssueDate()

                ' hide not required fields
                .lblSerialNo.Visible = False
                .dpFinalDate.Visible = False
                .lblSerialNumLabel.Visible = False
                .txtFinalDate.Visible = False

                ' hide surveyor ash required fields
                .lblSerialNo.Visible = False
                .txtValuationDate.Visible = False
                .dpValuationDate.Visible = False
            End With

            With UcPartialPossession1
                ' Set info
                .PartOfWorks = m_clsData.PartOfWorks
                .PossessionDate = m_clsData.PossessionDate
                .ContractDate = m_clsData.GetContractDate()
                ' is2011Revision is set only in this branch. For other types it keeps whatever
                ' value the control already has.
                .is2011Revision = False
                .is2016Revision = (m_clsData.FormVersion = "2016")
                ' For this type the JCT flag comes from the caller's isJCT argument rather than
                ' from the form type.
                .isJCT(m_enuFormType) = m_isJCT
            End With
        Else
            With UcPaymentHeader1
                .HeadingTop = "Notice of "
                .lblCertificateNumberLabel.Text = ":Notice number"


                .HeadingBottom = "by the Employer"

                ' headings
                .IssuerName = m_clsData.IssuerName
                .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
                .EmployerName = m_clsData.EmployerName
                .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
                .ContractorName = m_clsData.ContractorName
                .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(AddressType.Works)
                .JobReference = m_clsData.ContractReference

                ' Numbers and dates
                .InstructionNo = m_clsData.InstructionNo
                .IssueDate = m_clsData.GetIssueDate()

                ' hide not required fields
                .lblSerialNo.Visible = False
                .dpFinalDate.Visible = False
                .lblSerialNumLabel.Visible = False
                .txtFinalDate.Visible = False

                ' hide surveyor ash required fields
                .lblSerialNo.Visible = False
                .txtValuationDate.Visible = False
                .dpValuationDate.Visible = False
            End With

            With UcPartialPossession1
                ' Set info
                .PartOfWorks = m_clsData.PartOfWorks
                .PossessionDate = m_clsData.PossessionDate
                .ContractDate = m_clsData.GetContractDate()
                .is2016Revision = (m_clsData.FormVersion = "2016")
                .ContractDate = m_clsData.GetContractDate()
                ' JCT is true only for the Employer's Agent and Contractor's Agent partial
                ' possession types.
                .isJCT(m_enuFormType) = (m_enuFormType = FormType.PartialPossessionSBC16 _
                    Or m_enuFormType = FormType.PartialPossessionSBCSCOT16)
            End With
        End If

    End Sub

    ''' <summary>
    ''' Cleanup colour palette object once form has been closed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmEditorPartialPossession16_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Once form has been closed clean up colour palette
        m_objCP = Nothing
    End Sub

    Private Sub frmEditorPartialPossession16_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' The host disposes the editor without closing it, so the shared project store is released here.
        m_ProjectStore = Nothing
    End Sub

#Region "JCT Form Stuff"

    ''' <summary>
    ''' Saves all form text data back to the formObject and XML
    ''' </summary>
    ''' <remarks></remarks>
    Public Function SaveForm() As Boolean
        ' save control data to sections
        With UcPartialPossession1
            ' Only the part of works and the possession date are saved. The header fields are
            ' display only and are never written back.
            m_clsData.SavePartialPossession(.PartOfWorks, .PossessionDate)
        End With

        ' Always True. Callers cannot use the result to tell whether the save did anything.
        Return True
    End Function


    Public Function DoSpellCheck() As Boolean
        Return UcPartialPossession1.DoSpellCheck
    End Function

    ''' <summary>
    ''' Loads theme from project store to current form
    ''' </summary>
    ''' <param name="objCP"></param>
    ''' <remarks></remarks>
    Public Sub LoadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        Dim booIsIssued As Boolean = m_clsData.IsFormIssued
        ' With no palette given, a default palette replaces any palette held before.
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette
        m_objCP = objCP
        UcPaymentHeader1.LoadTheme(booIsIssued, m_objCP)
        UcPartialPossession1.LoadTheme(booIsIssued)
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Issue the form by setting issue date/time in XML
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub IssueForm()

        Dim strIssueReason As String = ShowIssueReasonInputBox(m_objCP)

        ' The form is issued under its current instruction number. No new number is allocated
        ' here.
        Dim instrNextNumber As Integer = m_clsData.InstructionNo
        m_clsData.IssueForm(m_enuFormType, instrNextNumber, _
                                Nothing, strIssueReason)

        ' saves all text (ready for printing)
        SaveForm()

        ' refresh form with the issue date
        LoadTheme(m_objCP)
        ' The header and body are themed again as issued, then the header is given the issue date
        ' that IssueForm has just recorded.
        UcPaymentHeader1.LoadTheme(True, m_objCP)
        UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate()
        UcPartialPossession1.LoadTheme(True)
    End Sub

    ''' <summary>
    ''' Check if it is possible to do the issue
    ''' </summary>
    ''' <returns>Whether form closure was successful</returns>
    ''' <remarks></remarks>
    Public Function PrepareToIssue() As Boolean

        Dim buttonClicked As DialogResult
        Dim confirmationAdditionText As String = ""

        ' Determine whether to show warning about first issue
        If m_clsData.IsIssuedFormsExistInContract = False Then
            ' The extra warning is added only while the contract has no issued forms yet.
            confirmationAdditionText = WARNING_FIRST_ISSUED_FORM
        End If

        ' Show message box
        buttonClicked = MessageBox.Show( _
                WARNING_ISSUE & confirmationAdditionText & vbNewLine & "Do you want to continue?", _
                CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, _
                MessageBoxDefaultButton.Button1)

        ' If the user answers No, the function falls through and returns False, and nothing is
        ' issued.
        If buttonClicked = Windows.Forms.DialogResult.Yes Then
            IssueForm()

            Return True
        End If

    End Function
#End Region

#Region "Data Functionality"

    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As CaltaDor.PartialPossessionByEmployerType

        ' Declare a new XML doc and use it to instantiate a new copy of the contract
        Dim theXMLDoc As New Xml.XmlDocument
        Dim formXMLDoc As New Xml.XmlDocument

        ' Get copies of the contract and form data from the current project store
        Dim XMLContract As String = m_clsData.Contract.getDOMNode.OuterXml
        theXMLDoc.LoadXml(XMLContract)
        Dim dirtyContract As New CaltaDor.ContractType(theXMLDoc)
        Dim formXMLText As String = CType(m_clsData.Form, Object).GetDOMNode.OuterXml
        formXMLDoc.LoadXml(formXMLText)
        ' The contract and the form are rebuilt from their serialised XML so that edits made here
        ' cannot reach the live DOM objects.
        Dim dirtyForm As New CaltaDor.PartialPossessionByEmployerType(formXMLDoc)

        ' Make a new instance of the datastore for the dirty project
        Dim dirtyData As New clsCAFgenData(dirtyContract, Nothing, False)
        ' This data object is built without a project store, unlike the one in the constructor.
        dirtyData.Form = dirtyForm

        ' Create a checkpoint on the main store
        Dim cacheData As clsCAFgenData = m_clsData

        ' Make the dirty version of the datastore the active one
        m_clsData = dirtyData

        ' Force a SaveForm on the active (dirty) data store
        If m_clsData.IsFormIssued = False Then
            ' SaveForm writes through m_clsData, so with the copy swapped in, the control values
            ' land in the copy and the project store is left untouched. An issued form is returned
            ' as an unchanged copy.
            SaveForm()
        End If

        ' Restore the clean, chaste version of the data store
        m_clsData = cacheData

        ' Return the dirty form that we created
        Return dirtyForm

    End Function

    ''' <summary>
    ''' Edits in the body control are passed on to listeners of this form's Dirty event.
    ''' </summary>
    Private Sub anyDirtyUserControl() Handles UcPartialPossession1.Dirty
        MakeDirty()
    End Sub

#End Region
#Region "Events"
    Private Sub PossessionDate_Clicked(button As SynoNia.CAFgen_Button) Handles UcPartialPossession1.DateClicked
        Dim lst As New ucPickerList(m_objCP, button, ucPickerList.LType.DatePicker, False)
        lst.ShowPickList(Me.pnlMain, lst, button, ucPickerList.ButtonAnchor.TopLeft)
        ' The handler is attached to each new picker, so a date chosen in it marks the form dirty.
        AddHandler lst.Dirty, AddressOf Me.MakeDirty
    End Sub
#End Region


End Class
