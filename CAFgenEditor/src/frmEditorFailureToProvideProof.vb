Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports SynoNia
Imports CaltaDor

Public Class frmEditorFailureToProvideProof
    Public Event Dirty()
    ''' <summary>
    ''' Raised when a deleted sub-contractor was removed from the form data.
    ''' </summary>
    Public Event RemoveNSC()
    'form
    Private m_objContract As ContractType
    Private m_clsData As clsCAFgenData
    'user controls
    Private m_colDirection As Collection
    Private m_strIssuedByName, m_strIssuedByAdd, m_strEmployerName, m_strEmployerAdd, m_strContractorName, m_strContractorAdd, m_strWorksName, m_strWorksAdd As String
    Private m_strContractDate As String
    Private m_strOriginalText() As String
    ''' <summary>
    ''' True while the NSC list holds only the explanation lines.
    ''' </summary>
    Private m_EmptyNSCBox As Boolean
    ''' <summary>
    ''' True while the interim list holds only the explanation lines.
    ''' </summary>
    Private m_EmptyListBox As Boolean
    'NSC list
    Private m_NSCList As ListBox

    Private m_InterimList As ListBox

    'to store last activated clerk of works direction user control
    Private m_objCurrentActivatedDirection As ucClerkOfWorksDirection

    'form type
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    'colour pallete
    Private m_objCP As ColourPalette

    Private WithEvents m_ProjectStore As CAFProjectStore.ProjectStore

    <CLSCompliant(False)> Public Sub New(ByVal form As FailureToProvideProofOfPaymentToNSCType, ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal contract As ContractType, ByVal ps As CAFProjectStore.ProjectStore, ByVal objCP As ColourPalette)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'forms type
        m_enuFormType = formType
        'load data structure
        m_objCP = objCP

        m_ProjectStore = ps

        ' Set up the interface to access a contract
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        ' Store reference to original database for when the form is issued.
        m_objContract = contract

        ' This must come after m_clsData is created, because LoadTheme reads IsFormIssued from it.
        LoadTheme(m_objCP)

        'remove any references to an nsc that has been deleted
        RemoveNSCInForm()

        'set the form data
        SetData()

        ' The currency is applied again after SetData. SetData sets the same value earlier.
        SetCurrency()
    End Sub

    Public ReadOnly Property Title() As String
        Get
            ' For example, draft 3 of a form described as "Failure" gives "3. Failure".
            Title = m_clsData.DraftNo.ToString & ". " & m_clsData.FormDescription.ToString
        End Get
    End Property
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued
        End Get
    End Property
    Public ReadOnly Property Form() As Object
        Get
            Form = m_clsData.Form
        End Get
    End Property
    Private Sub SetData()
        'set the form data

        ' Sort out payment header
        With UcPaymentHeader1
            'heading
            .HeadingTop = "Certificate of"
            .Heading = "Failure to Provide Proof"
            .HeadingBottom = "of Payment to Nominated Sub-Contractor"
            .lblHeadingBottom.Size = New Size(New Point(130, 48))

            'address
            .IssuerName = m_clsData.Issuer(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)

            'text
            .WorksName = m_clsData.WorksName
            .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
            .ContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
            .lblIssueDateLabel.Text = ":Issue date"
            .JobReference = m_clsData.ContractReference
            .InstructionNo = m_clsData.InstructionNo
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        End With

        With UcFailProofBody1
            .CurrencyValue1 = m_clsData.GetCurrency 'KD #71
        End With

        'set interim cert stuff
        Dim strTempInterim As String = m_clsData.InterimCertificateNo
        With UcFailProofBody1
            .CertificateNo = strTempInterim
            ' The date starts as "-" and is only filled in by SetNSCDetails once a certificate
            ' number is known.
            .CertificateDate = "-"
        End With
        SetInterimList()

        'set nsc header
        Dim strTempNSC As String
        strTempNSC = m_clsData.NSCid
        UcNSCHeader1.NSCName = strTempNSC
        ' This runs last because it reads the certificate number and NSC header set just above.
        SetNSCDetails() 'moved here from above to match the monthly valuations

    End Sub
    Private Sub SetNSCDetails()
        Dim objNSCPaymentCert As StatementOfRetentionType
        Dim sttNSCDetails As sttContractorType
        Dim decTempPayment As Decimal
        Dim strTempNSCId As String
        objNSCPaymentCert = Nothing
        strTempNSCId = ""

        'add nsc id
        If UcNSCHeader1.NSCName <> "-" Then
            ' The header holds either the bare id or "id | name", so the first space-separated
            ' token is taken as the id in both cases. This assumes the id itself contains no
            ' space.
            strTempNSCId = Trim(Split(UcNSCHeader1.NSCName, " ")(0))
            sttNSCDetails = m_clsData.GetNominatedSubContractorDetails(strTempNSCId, False)
            UcNSCHeader1.NSCName = strTempNSCId & " | " & sttNSCDetails.ContractorName
            UcNSCWorks1.NSCWork = sttNSCDetails.ContractorWorks
        End If

        'add payment and nsc cert date
        With UcFailProofBody1
            If .CertificateNo <> "-" Then
                'get the ior
                objNSCPaymentCert = FindPaymentForm(m_objContract, CAFgenConsts.modPublicValues.FormType.Retention, CInt(.CertificateNo))
                'show the cert date
                .CertificateDate = m_clsData.GetNSCInterimCertDate(CInt(.CertificateNo), clsCAFgenData.DateType.LongDate)
                'add the nsc amount paid too if possible
                If Not objNSCPaymentCert Is Nothing And strTempNSCId <> "" Then
                    'get the payment made to this nsc in this ior
                    decTempPayment = m_clsData.GetNSCPayment(CInt(.CertificateNo), strTempNSCId)
                    .Payment = CDec(FormatValue(decTempPayment))
                End If
            End If
        End With

        'update the nsc list - either populate or filter inc nsc of choice removed
        If Not objNSCPaymentCert Is Nothing Then
            'we are filtering useing the ior
            SetNSCList(objNSCPaymentCert)
        Else
            'no interim has been chosen
            SetNSCList(Nothing)
        End If

    End Sub
    Private Sub frmEditorFailureToProvideProof_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'this routine disposes of objects created by classes outside the project
        m_objCP = Nothing
    End Sub
    'hosted on a tab the form gets no Closing, so the project store events are released when it is destroyed
    Private Sub frmEditorFailureToProvideProof_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        m_ProjectStore = Nothing
    End Sub
    Public Function SaveForm() As Boolean
        Dim strTempNSC As String = ""
        Dim intTempCert As Integer
        'sort out the nsc id
        If UcNSCHeader1.NSCName <> "-" Then
            ' By now the header reads "id | name", so the id is the text before the first bar,
            ' trimmed of the surrounding spaces.
            strTempNSC = Trim(Split(UcNSCHeader1.NSCName, "|")(0))
        End If

        'certificate no
        If UcFailProofBody1.CertificateNo <> "-" Then
            intTempCert = CInt(UcFailProofBody1.CertificateNo)
        End If
        'save conditionaly
        If strTempNSC <> "" And intTempCert <> 0 Then
            m_clsData.SaveFailureToProvideProof(strTempNSC, intTempCert)
            SaveForm = True
        Else
            MessageBox.Show("You have not chosen any Nominated Sub-Contractor or Interim Certificate yet.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            SaveForm = False
        End If
    End Function

    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        'create a blank colour pallete if nothing has been set
        If objCP Is Nothing Then objCP = New ColourPalette
        'save the colour palette information
        m_objCP = objCP

        ' default background must be set to something - we then add colour with
        ' painted form.
        Me.BackColor = Color.FromArgb(128, 128, 128)

        'form visibility flag - true if issued
        Dim bolIssued As Boolean = m_clsData.IsFormIssued

        'paint all the user controls and set their visibility flags
        With UcPaymentHeader1
            'certificate type can't be on this form
            'form title edtiable by user
            .LoadTheme(bolIssued, objCP)
            'make certain area invisible
            .dpFinalDate.Visible = False
            .lblSerialNumLabel.Visible = False
            .txtFinalDate.Visible = False
            .lblSerialNo.Visible = False
            .txtValuationDate.Visible = False
            .dpValuationDate.Visible = False
            .lblDraft.Visible = False

        End With

        ' add additional setting for nsc header
        UcNSCHeader1.LoadTheme(bolIssued, objCP, True, True)
        ' The third header label is blanked because it is not used on this form.
        UcNSCHeader1.lbl3.Text = ""

        UcNSCWorks1.LoadTheme(bolIssued, objCP)

        UcFailProofBody1.LoadTheme(bolIssued, objCP)
    End Sub
    Private Sub MakeDirty()
        'this sub called to notify mdi that form is dirty and must be saved
        RaiseEvent Dirty()
    End Sub
    Private Sub IssueForm()
        Dim strTempInstruct As String
        Dim intTempJobID As Integer
        strTempInstruct = ShowIssueReasonInputBox(m_objCP)
        intTempJobID = CInt(m_clsData.InstructionNo)
        ' The reason text comes from the user before issuing; the form is then saved so that
        ' issued data stays consistent with the screen.
        m_clsData.IssueForm(m_enuFormType, intTempJobID, Nothing, strTempInstruct, "")
        'save the form so that form is aready for subsequent editing
        SaveForm()
        'show the issue date
        UcPaymentHeader1.IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        'repaint controls
        UcNSCHeader1.LoadTheme(True, m_objCP, False, False)
        UcNSCWorks1.LoadTheme(True, m_objCP)

        UcPaymentHeader1.LoadTheme(True, m_objCP)

        UcFailProofBody1.LoadTheme(True, m_objCP)
    End Sub
    Public Function PrepareToIssue() As Boolean
        Dim strTempWarning As String = ""
        ' An extra warning is added when this would be the first issued form in the contract.
        If Not m_clsData.IsIssuedFormsExistInContract Then strTempWarning = WARNING_FIRST_ISSUED_FORM
        'popup
        If MessageBox.Show(WARNING_ISSUE & strTempWarning & vbNewLine & "Do you want to continue?", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
            IssueForm()
            ' If the user answers No, the function returns its default of False and nothing is
            ' issued.
            PrepareToIssue = True
        End If
    End Function
    <CLSCompliant(False)> Public Function GetDirtyForm() As FailureToProvideProofOfPaymentToNSCType
        'remove the distinctiveness of the form data clsData so that form can be edited without issuing
        Dim objTempData As clsCAFgenData
        Dim xml1 As New Xml.XmlDocument
        Dim xml2 As New Xml.XmlDocument
        'persist current form
        objTempData = m_clsData
        'create new copy of contract in clsData
        xml1.LoadXml(m_clsData.Contract.getDOMNode.OuterXml)
        'create a new temp voucher
        Dim objCont As New ContractType(xml1)
        xml2.LoadXml(m_clsData.Form.GetDOMNode.OuterXml)
        Dim objForm As New FailureToProvideProofOfPaymentToNSCType(xml2)
        'add new details to clsData
        m_clsData = New clsCAFgenData(objCont, Nothing, False)
        m_clsData.Form = objForm
        'save if not issued
        If Not m_clsData.IsFormIssued Then SaveForm()
        'return temp formw
        m_clsData = objTempData
        ' Always returns the copy, whether or not it was saved.
        GetDirtyForm = objForm
    End Function

    Private Sub UserControlDirty() Handles UcFailProofBody1.Dirty
        MakeDirty()
    End Sub

    Private Sub SetInterimList()
        'add claim preparation list
        m_InterimList = New ListBox
        'Add the filter list
        Dim items() As String = m_clsData.GetIssuedInterimCertificates
        'if no interims found the create a list stating so
        If items Is Nothing Then
            ' These explanation lines stand in for real items; m_EmptyListBox tells the picker not
            ' to treat them as selectable.
            ReDim items(2)
            items(0) = "The list is empty because"
            items(1) = "- there are no issued interim"
            items(2) = "- certificates in this job."
            m_EmptyListBox = True
        Else
            m_EmptyListBox = False
        End If
        m_InterimList.Items.Clear()
        If Not items Is Nothing Then
            m_InterimList.Items.AddRange(CType(items, Object()))
            'set default value if any
            If UcFailProofBody1.CertificateNo <> "-" Then
                Dim intCount As Integer
                For intCount = 0 To items.GetUpperBound(0)
                    ' Each issued interim entry begins with its certificate number followed by a
                    ' space. The entry matching the stored number is preselected.
                    If Trim(Split(items(intCount), " ")(0)) = m_clsData.InterimCertificateNo Then
                        m_InterimList.SelectedItem = items(intCount)
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub SetNSCList(ByVal objRetention As StatementOfRetentionType)
        Dim lngCounter, lngCounter2 As Integer
        Dim strTempFilter() As String = Nothing
        Dim items() As Object = Nothing
        Dim sttTempRetention() As sttRetentionType
        'add claim preparation list
        m_NSCList = New ListBox

        Try
            'add filter
            If Not objRetention Is Nothing Then
                'get data
                sttTempRetention = m_clsData.GetRetentionDetails(objRetention, False, False)
                'add the nscs that are in this cert
                If Not sttTempRetention Is Nothing Then
                    For lngCounter = 0 To sttTempRetention.Length - 1
                        With sttTempRetention(lngCounter)
                            ' Under Option Compare Text this match ignores case, so "MAIN" or
                            ' "main" is also excluded.
                            If .ContratorID <> "Main" Then
                                ' lngCounter2 only advances for kept rows, so skipping "Main"
                                ' leaves no empty slots in the filter array.
                                ReDim Preserve strTempFilter(lngCounter2)
                                strTempFilter(lngCounter2) = .ContratorID & " | " & .ContractorName & " | " & .ContractorWorks
                                lngCounter2 += 1
                            End If
                        End With
                    Next
                End If
            End If

            'if null then ensure that emty box is shown
            If strTempFilter Is Nothing Then
                ReDim strTempFilter(2)
                strTempFilter(0) = "The list is empty because"
                strTempFilter(1) = "- you have not selected an interim certificate, or"
                strTempFilter(2) = "- no NSC is associated with the interim certificate"
                ' When True, the list holds explanation lines only, and the picker is told its
                ' items cannot be chosen.
                m_EmptyNSCBox = True
            Else
                m_EmptyNSCBox = False
            End If
            items = CType(strTempFilter, Object())

            'reset
            m_NSCList.Items.Clear()

            If Not items Is Nothing Then
                m_NSCList.Items.AddRange(items)
            End If

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Private Sub ShowInterimList(ByVal button As CAFgen_Button) Handles UcFailProofBody1.ShowList
        Dim ptb As New Collection
        ptb.Add(0)
        Dim pl As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_InterimList, Not m_EmptyListBox)
        pl("|", ptb) = True
        pl.EmptyBox = m_EmptyListBox
        pl.AutoSizeHeight(10)
        If m_EmptyListBox Then pl.AutoSizeWidth(1) Else pl.AutoSizeWidth(0)
        pl.ShowPickList(Me.pnlMain, pl, button, ucPickerList.ButtonAnchor.TopLeft)
        ' Each time the picker opens it is a new instance, so handlers are attached to that
        ' instance only. Choosing an entry calls back into SetNSCDetails, which refreshes the
        ' payment, the date and the NSC list.
        AddHandler pl.SetNSCDetails, AddressOf Me.SetNSCDetails
        AddHandler pl.Dirty, AddressOf MakeDirty
    End Sub
    Private Sub ShowNSCList(ByVal button As CAFgen_Button) Handles UcNSCHeader1.ShowNSCList
        Dim ptb As New Collection
        ptb.Add(0)
        ptb.Add(1)
        'NSC list is dependent on selections on IOR list and that is the only way to pop up a relevent NSC list
        Dim pl As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_NSCList, Not m_EmptyNSCBox)
        pl("|", ptb) = True
        pl.EmptyBox = m_EmptyNSCBox
        pl.AutoSizeHeight(10)
        If m_EmptyNSCBox Then pl.AutoSizeWidth(1) Else pl.AutoSizeWidth(0)
        pl.ShowPickList(Me.pnlMain, pl, button, ucPickerList.ButtonAnchor.BottomLeft)
        AddHandler pl.SetNSCDetails, AddressOf Me.SetNSCDetails
        AddHandler pl.Dirty, AddressOf MakeDirty
    End Sub
    Friend Sub RemoveNSCInForm()
        ' An issued form is never altered. Only drafts are checked for sub-contractors that no
        ' longer exist.
        If m_clsData.IsFormIssued = False Then
            'this code will look to see if any form components contains an nsc that doens't exist in nsc list
            'if so it remove the nsc data from the form and alerts the mdi to close and re-open this same form so as to reload fresh nsc data
            Dim bolTemp As Boolean = m_clsData.RemoveNSCInForm
            If bolTemp = True Then
                ' This asks the host to close and reopen the form so it reloads the current NSC
                ' data.
                RaiseEvent RemoveNSC()
            End If
        End If
    End Sub

    Private Sub SetCurrency()
        UcFailProofBody1.CurrencyValue1 = m_clsData.GetCurrency
    End Sub

    ''' <summary>
    ''' Updates the various companies displayed on the interface with the new company info
    ''' </summary>
    ''' <remarks>
    ''' This is called by the m_ProjectStore_CompanyDetailsChanged method to ensure that any changes to 
    ''' the company information are updated on the GUI interface immediately.
    ''' </remarks>
    Public Sub UpdateCompaniesOnInterface()
        ' Update company addresses
        With UcPaymentHeader1
            .IssuerName = m_clsData.Issuer(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            .EmployerName = m_clsData.EmployerName
            .EmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
            .ContractorName = m_clsData.ContractorName
            .ContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        End With

        Dim strTempNSC As String
        Dim NSCDetails As sttContractorType
        ' NSC heading
        With UcNSCHeader1
            If .NSCName <> "-" Then
                strTempNSC = Trim(Split(.NSCName, "|")(0))
                NSCDetails = m_clsData.GetNominatedSubContractorDetails(strTempNSC, False)
                .NSCName = strTempNSC & " | " & NSCDetails.ContractorName
                .NSCAddress = NSCDetails.ContractorAddress
            End If
        End With
        ' Table rows have no address information - so that's it
    End Sub

    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As CaltaDor.ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with, so later edits are not
        ' shown on them.
        If IsReadOnly Then Exit Sub
        UpdateCompaniesOnInterface()
    End Sub
End Class
