' Drives a statement-of-reimbursement editor. The constructor wraps the contract, form and project
' store in a clsCAFgenData, fills the mini header according to the form type, builds one
' ReimbursementRecord row per reimbursement detail and sizes the main panel to fit them. Rows are
' held both in pnlMiddle and in m_colAIItem, and their Dirty events are re-raised as this
' control's Dirty. SaveForm reads the row values back into the data object, and GetDirtyForm and
' IssueForm reuse it. m_clsData is the state every method reads, and GetDirtyForm briefly swaps it
' for a cloned copy.
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports SynoNia
Imports CAFProjectStore

Public Class frmEditorReimburseIFC

    '   Delegate to farm the DirtyEvent
    Public Event Dirty()

#Region "Private Fields"
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Every ReimbursementRecord built by FillItems, in the order they were added;
    ''' CalculateMainHeight and LoadTheme walk it.
    ''' </summary>
    Private m_colAIItem As Collection = New Collection
    Private m_objCP As ColourPalette
    ''' <summary>
    ''' Last record that raised Activated, set by SetItemActivated.
    ''' </summary>
    Private m_objCurrentActivatedItem As ReimbursementRecord
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    ''' <summary>
    ''' Overwritten by each record in FillItems, so it ends holding the flag of items(0), the last
    ''' one processed.
    ''' </summary>
    Private m_blnHasNullValues As Boolean
#End Region

#Region "Public Constructor"
    <CLSCompliant(False)>
    Public Sub New(ByVal form As StatementOfReimbursementType, _
                   ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                   ByVal contract As ContractType, _
                   ByVal ps As ProjectStore, _
                   ByVal objCP As ColourPalette)

        MyBase.New()

        Call InitializeComponent()

        m_objCP = objCP
        m_ProjectStore = ps
        m_enuFormType = formType

        ' The data object must exist before LoadTheme and SetData, since both read IsFormIssued
        ' and the form details from it.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form

        LoadTheme(m_objCP)

        ' SetData ends in FillItems, so the rows exist only after this call; at the LoadTheme call
        ' above m_colAIItem is still empty.
        Call SetData()

        ' Computed last because the height sums the records that SetData has just added.
        pnlMain.Height = CalculateMainHeight()

    End Sub

    Private WithEvents m_ProjectStore As ProjectStore
    ''' <summary>
    ''' When companies are modified in project properties we need the
    ''' editor to react.
    ''' </summary>
    ''' <param name="strCompanyID"></param>
    ''' <param name="company"></param>
    ''' <remarks></remarks>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Me.IsReadOnly Then Return
        UpdateCompaniesOnInterface()
    End Sub

#End Region

#Region "Public Properties"
    Public ReadOnly Property Title() As String
        Get
            ' Joins draft number and description, e.g. draft 3 gives "3. " followed by the
            ' description.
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

    Public ReadOnly Property TotalCumulativeReimbursement() As Decimal
        Get
            Return GetCumulativeReimbursement()
        End Get
    End Property

    Friend ReadOnly Property HasNullValues() As Boolean
        Get
            Return m_blnHasNullValues
        End Get
    End Property
#End Region

#Region "Private Methods"

    Private Sub SetData()
        Dim isIssued As Boolean = m_clsData.IsFormIssued
        Dim intFormVersion As Integer = m_clsData.FormVersion

        ' DB05, DB11 and DB16 forms name the contractor as issuer; all other types take the issuer
        ' from m_clsData(False) and the IssuedBy address.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementDB11 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementDB16 Then
            With UcMiniHeader1
                .lblHeadingTop.Visible = False
                .lblFormHeading.Text = "Statement of Reimbursement"
                .lblFormHeading.Size = New Size(260, MeasureString(.lblFormHeading, .lblFormHeading.Text))
                .lblFormHeading.Location = New Point(152, 6)
                .lblHeadingBottom.Text = "of advance payment"
                .lblHeadingBottom.Location = New Point(.lblFormHeading.Location.X, .lblHeadingBottom.Location.Y)
                .IsDB05 = (m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementDB11)
                .IsDB16 = (m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementDB16)
                .IssuerName = m_clsData.ContractorName
                .IssuerAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
                .JobReference = m_clsData.ContractReference
                .InstructionNo = m_clsData.InterimCertificateNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            End With

        Else
            With UcMiniHeader1
                .IssuerName = m_clsData(False)
                .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
                .JobReference = m_clsData.ContractReference
                .InstructionNo = m_clsData.InterimCertificateNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
            End With
        End If

        ' The IC, ICD and IFC variants also hide the certificate number, instruction number and
        ' issue date in the header and relabel the date column as "Issue date".
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementIC05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementIC11 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementICD05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementICD11 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementIFC Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementIC16 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementICD16 Then
            With UcMiniHeader1
                .lblFormHeading.Text = "Statement of Reimbursement"
                .lblFormHeading.Size = New Size(260, MeasureString(.lblFormHeading, .lblFormHeading.Text))
                .lblFormHeading.Location = New Point(152, 6)
                .lblHeadingBottom.Text = "of advance payment"
                .lblHeadingBottom.Location = New Point(.lblFormHeading.Location.X, .lblHeadingBottom.Location.Y)
                .lblHeadingTop.Visible = False
                .lblCertificateNumLabel.Visible = False

                .lblInstructionNo.Visible = False
                .txtIssueDate.Visible = False
                .lblIssueDate.Visible = False
            End With
            lblCertifiateDate.Text = "Issue date"
        End If

        ' The 16 variants split the heading over two lines and blank the top heading, applied
        ' after the blocks above so it overrides their heading text.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementIC16 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementICD16 Or m_enuFormType = CAFgenConsts.modPublicValues.FormType.ReimbursementDB16 Then
            UcMiniHeader1.lblFormHeading.Text = "Statement of" & vbCrLf & "Reimbursement"
            UcMiniHeader1.HeadingTop = ""
            UcMiniHeader1.lblHeadingBottom.Text = "of advance payment"
        End If

        FillItems()

    End Sub

    Private Sub FillItems()

        Dim i As Integer
        Dim arrControls() As Control = Nothing

        ' The controls already in the panel are set aside, the panel is emptied, and they are
        ' re-added after the records so they keep the highest indices.
        For i = 0 To pnlMiddle.Controls.Count - 1
            ReDim Preserve arrControls(i)
            arrControls(i) = pnlMiddle.Controls(i)
        Next
        pnlMiddle.Controls.Clear()

        Dim items() As sttRecordOfReimbursementType

        ' Details are fetched for the current instruction number; a Nothing result adds no
        ' records.
        items = m_clsData.GetRecordOfReimbursementDetails(CInt(m_clsData.InstructionNo))

        Dim objItem As ReimbursementRecord

        Dim isIssued As Boolean
        Dim strCertNumber As String
        Dim strCertDate As String
        Dim curAdvPay As Decimal
        Dim curPrevReimb As Decimal
        Dim curThisReimb As Decimal
        Dim curCumReimb As Decimal
        Dim curAmtOut As Decimal

        If items IsNot Nothing Then

            'add items for this certificate first (from bottom up so that reversing by docking "fixes it')
            For i = items.Length - 1 To 0 Step -1
                ' Added last-to-first because Top docking places the control with the highest
                ' index topmost, so items(0) ends up directly below the re-added original controls
                ' and the rows show in array order.
                With items(i)
                    isIssued = .IsIssued
                    strCertNumber = .CertificateNumber
                    strCertDate = .CertificateDate
                    curAdvPay = .AdvancePayment
                    curPrevReimb = .PreviousReimbursement
                    curThisReimb = .ThisReimbursement
                    curCumReimb = .CumulativeReimbursement
                    curAmtOut = .AmountOutstanding
                    m_blnHasNullValues = .HasNullValues
                End With

                objItem = New ReimbursementRecord(strCertNumber, strCertDate, curAdvPay, curPrevReimb, curThisReimb, curCumReimb, curAmtOut, isIssued, m_objCP)
                objItem.Dock = DockStyle.Top
                pnlMiddle.Controls.Add(objItem)

                AddToMemberCollection(objItem)

            Next

        End If

        ' Restoring the saved controls at the end gives them the highest indices, so they dock
        ' above all the records.
        For i = 0 To arrControls.Length - 1
            pnlMiddle.Controls.Add(arrControls(i))
        Next

    End Sub 'FillItems

    Public Function CalculateMainHeight() As Integer

        Dim intHeight As Integer = 0
        Dim item As ReimbursementRecord

        'Adding the Height of the TOP PANEL to the Total Height
        intHeight = intHeight + pnlTop.Height
        'Adding the Height of the Middle TOP PANEL to the Total Height
        intHeight = intHeight + pnlMiddleTop.Height

        For Each item In Me.m_colAIItem
            intHeight = intHeight + item.Height
        Next

        ' Fixed margin below the rows; e.g. panels of 100 and 30 plus three rows of 25 give
        ' 100+30+75+20 = 225.
        intHeight = intHeight + 20

        Return intHeight

    End Function

    Public Function SaveForm() As Boolean

        Dim i As Integer
        Dim item As ReimbursementRecord
        Dim sttItem As sttRecordOfReimbursementType

        ' Moves focus off any record being edited before its values are read.
        Me.UcMiniHeader1.Focus()

        ' Scans from the highest index down, so where several records are unissued the one at the
        ' lowest index is written last and is what gets saved; with none unissued, sttItem keeps
        ' its default values.
        For i = pnlMiddle.Controls.Count - 1 To 0 Step -1
            If TypeOf (pnlMiddle.Controls(i)) Is ReimbursementRecord Then
                item = CType(pnlMiddle.Controls(i), ReimbursementRecord)
                If Not item.IsIssued Then
                    sttItem.CertificateNumber = item.CertificateNumber
                    sttItem.CertificateDate = item.CertificateDate
                    sttItem.AdvancePayment = item.AdvancePayment
                    sttItem.PreviousReimbursement = item.PreviousReimbursement
                    sttItem.ThisReimbursement = item.ThisReimbursement
                    sttItem.CumulativeReimbursement = item.CumulativeReimbursement
                    sttItem.AmountOutstanding = item.AmountOutstanding
                End If
            End If
        Next

        m_clsData.SaveRecordOfReimbursementForm(sttItem)
        Return True

    End Function

    Private Sub AddToMemberCollection(ByVal objItem As ReimbursementRecord)
        Try
            If m_colAIItem Is Nothing Then
                m_colAIItem = New Collection
            End If
            ' Stored without a key, so the same record can be added twice.
            m_colAIItem.Add(objItem, Nothing, Nothing, Nothing)
            ' Wiring the events here is what lets row edits reach this control's Dirty event and
            ' the current-item tracking.
            AddHandler objItem.Dirty, AddressOf MakeDirty
            AddHandler objItem.Activated, AddressOf SetItemActivated
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    Public Sub IssueForm(Optional ByRef strIssueDate As String = "")

        ' An empty or missing date leaves the header's issue date unchanged; the same value,
        ' possibly empty, is still passed on to m_clsData.IssueForm.
        If Not String.IsNullOrEmpty(strIssueDate) Then Me.UcMiniHeader1.IssueDate = strIssueDate
        m_clsData.IssueForm(m_enuFormType, CInt(m_clsData.InstructionNo), Nothing, "", strIssueDate)
        ' Runs after the form is issued, so the row values are still written into the issued form.
        SaveForm()
        ' Re-theming after issuing makes IsFormIssued true, so every row is drawn as issued.
        LoadTheme(m_objCP)

    End Sub

    <CLSCompliant(False)>
    Public Function GetDirtyForm() As StatementOfReimbursementType

        ' Keeps the real data object so it can be restored once SaveForm has run against the copy.
        Dim clsTempData As clsCAFgenData = m_clsData 'save original
        Dim ctDirty As New System.Xml.XmlDocument
        Dim frmDirty As New System.Xml.XmlDocument
        ' Contract and form are round-tripped through their XML to build independent objects, so
        ' saving into them leaves the editor's own form untouched.
        Dim strContractXML As String = m_clsData.Contract.getDOMNode().OuterXml
        Call ctDirty.LoadXml(strContractXML)
        Dim ctDirtyChanged As New ContractType(ctDirty)
        Dim strFormXML As String = CType(m_clsData.Form.GetDOMNode(), System.Xml.XmlElement).OuterXml
        Call frmDirty.LoadXml(strFormXML)
        Dim frmDirtyChanged As New StatementOfReimbursementType(frmDirty)
        ' The copy has no project store and passes False where the constructor passes True.
        Dim clsDirty As New clsCAFgenData(ctDirtyChanged, Nothing, False)
        clsDirty.Form = frmDirtyChanged
        ' SaveForm always writes into m_clsData, so the swap redirects the current row values into
        ' the cloned form.
        m_clsData = clsDirty
        If Not (m_clsData.IsFormIssued) Then
            Call SaveForm()
        End If
        m_clsData = clsTempData ' put back original
        Return frmDirtyChanged

    End Function

    Private Sub SetItemActivated(ByVal reimbursementRecord As ReimbursementRecord)
        m_objCurrentActivatedItem = reimbursementRecord
    End Sub

    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)

        ' A missing palette falls back to a new default ColourPalette.
        If objCP Is Nothing Then objCP = New ColourPalette
        m_objCP = objCP

        Me.BackColor = Color.FromArgb(128, 128, 128)
        Dim boolIsIssued As Boolean = m_clsData.IsFormIssued
        Dim blnShowAsIssued As Boolean
        UcMiniHeader1.LoadTheme(boolIsIssued, m_objCP)

        If Not m_colAIItem Is Nothing Then
            For Each item As ReimbursementRecord In m_colAIItem
                ' An issued form forces every row to show as issued; otherwise each row follows
                ' its own IsIssued flag.
                If boolIsIssued = True Then
                    blnShowAsIssued = True
                Else
                    blnShowAsIssued = item.IsIssued
                End If
                item.LoadTheme(blnShowAsIssued, objCP)
            Next
        End If

    End Sub

    Private Function GetCumulativeReimbursement() As Decimal

        Dim i As Integer = pnlMiddle.Controls.Count - 1
        Dim objItem As ReimbursementRecord
        Dim curReimbursement As Decimal


        ' Only Controls(0) is read, which after FillItems is the record built from the last
        ' detail; it is recalculated first so the cumulative figure reflects current edits, and
        ' the result is 0 when that control is not a record.
        If TypeOf (pnlMiddle.Controls(0)) Is ReimbursementRecord Then
            objItem = CType(pnlMiddle.Controls(0), ReimbursementRecord)
            objItem.RecalculateSum()
            curReimbursement = objItem.CumulativeReimbursement
        End If

        Return curReimbursement

    End Function

    Public Sub UpdateCompaniesOnInterface()
        With UcMiniHeader1
            ' Uses the same issuer sources as the non-DB branch of SetData.
            .IssuerName = m_clsData(False)
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        End With
    End Sub

#End Region

End Class
