Option Compare Text

Imports CaltaDor
Imports SynoNia
Imports CAFgenConsts
Imports System.ComponentModel
Imports CAFProjectStore

''' <summary>
''' Editor where statement of retention can be created.
''' </summary>
''' <remarks></remarks>

Public Class frmEditorRetention

#Region "Class internal declarations"
    Public Event Dirty()
    Public Event RemoveNSC()
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Every item whose events are wired, ucRetentionMain included, but not ucRetentionTotal.
    ''' </summary>
    Private m_colItem As Collection
    ''' <summary>
    ''' Set by each item's Activated event. The list, picker and retention option handlers all act
    ''' on this item.
    ''' </summary>
    Private m_objCurrentActivatedItem As RetentionItem
    Private m_enuFormType As modPublicValues.FormType
    ''' <summary>
    ''' Ids currently assigned to items, used to refuse a sub-contractor that is already listed.
    ''' </summary>
    Private m_strExistingNSC() As String
    Private m_objCP As ColourPalette
    Private m_pnlMainHeight As Integer
    Private m_blnHasNullValues As Boolean
    Private m_objContract As ContractType
    Private m_lbxList As ListBox
    Private m_blnIsEmptyList As Boolean
    Private m_strContractorName() As String
    Private WithEvents m_ProjectStore As ProjectStore
#End Region

#Region "Constructors"
    <CLSCompliant(False)> _
    Public Sub New(ByVal form As StatementOfRetentionType, _
                    ByVal formType As modPublicValues.FormType, _
                    ByVal contract As ContractType, _
                    ByVal ps As ProjectStore, _
                    ByVal objCP As ColourPalette)

        MyBase.New()

        Call Me.InitializeComponent()
        m_enuFormType = formType
        m_objCP = objCP
        m_ProjectStore = ps
        m_objContract = contract
        ' m_clsData must exist before LoadTheme, which reads IsFormIssued from it. At that point
        ' m_colItem is still Nothing, so only the header and ucRetentionMain are themed.
        m_clsData = New clsCAFgenData(contract, ps, True)
        m_clsData.Form = form
        Me.LoadTheme(m_objCP)


        'Remove NSCs in form (if any) stored in non-issued forms.
        Me.RemoveNSCInForm()
        ' Runs after RemoveNSCInForm so that removed NSCs are not loaded into items. FillItems,
        ' called from here, sets m_pnlMainHeight, which the next step uses.
        Call Me.SetData()
        'Calculate height here so the main panel can be resized.
        Me.pnlMain.Height = m_pnlMainHeight
        'SBC05 Changes
        If formType = modPublicValues.FormType.RetentionSBC05 Or formType = modPublicValues.FormType.RetentionSBCSCOT05 Or formType = modPublicValues.FormType.RetentionSBC16 Or formType = modPublicValues.FormType.RetentionDB16 Then
            ' Form types RetentionSBC05, RetentionSBCSCOT05, RetentionSBC16 and RetentionDB16 get the narrow 393-pixel layout. Only the valuation
            ' and retention columns stay visible, and the totals row is hidden.
            ucRetentionMain.IsSBC05 = True
            UcMiniHeader1.IsSBC05 = True
            Me.pnlMain.Width = 393
            Me.Label12.Visible = False
            Me.lblDivider1.Visible = False
            Me.Label18.Visible = False
            Me.lblDividerNetValuation.Visible = False
            Me.lblItemDescription.Visible = False
            Me.lblNetValuation.Visible = False
            Me.lblPrevious.Visible = False
            Me.lblBalance.Visible = False
            Me.lblItemDescription.Visible = False
            ucRetentionTotal.Visible = False
        End If
        'SBC05 Changes

        'Makes all necessary changes in interface to display a Statement Of Deductions SBC08 Changes
        '-Statement Other Deductions
        If formType = modPublicValues.FormType.StatementOfDeductionsOther Then
            ucRetentionMain.IsSBC05 = True
            UcMiniHeader1.IsSBC05 = True
            Me.pnlMain.Width = 393
            Me.Label12.Visible = False
            Me.lblDivider1.Visible = False
            Me.Label18.Visible = False
            Me.lblDividerNetValuation.Visible = False
            Me.lblItemDescription.Visible = False
            Me.lblNetValuation.Visible = False
            Me.lblPrevious.Visible = False
            Me.lblBalance.Visible = False
            Me.lblItemDescription.Visible = False
            ucRetentionTotal.Visible = False
            ' Type StatementOfDeductionsOther is the only type that shows the other deductions panel. The designer leaves
            ' it hidden.
            Me.pnlOtherDeductions.Visible = True

        End If
        'SBC08 Changes

    End Sub

#End Region

#Region "Properties"
    ''' <summary>
    ''' GetTitle iss used to get the title to populate on ubLogo on a mdi child.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Title() As String
        Get
            ' For example, draft 3 with the description "Statement of Retention" gives "3.
            ' Statement of Retention".
            Return m_clsData.DraftNo.ToString + ". " + m_clsData.FormDescription.ToString
        End Get
    End Property

    ''' <summary>
    ''' Is form issued.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_clsData.IsFormIssued()
        End Get
    End Property

    ''' <summary>
    ''' Returns the form in this editor.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Form() As Object
        Get
            Return m_clsData.Form
        End Get
    End Property

    ''' <summary>
    ''' Returns the total amount of retention held to date inclusive of NSCs, 
    ''' omissions and additions
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TotalRetention() As Decimal
        Get
            Try
                ' For example, a total retention of 1000.00 and an amount of "50.00" gives
                ' 1050.00. If the amount box holds text that CDec cannot convert, the other
                ' deductions are left out.
                Return ucRetentionTotal.TotalRetention + CDec(Me.txtOtherDeductionsAmount.Text)
            Catch ex As Exception
                Return ucRetentionTotal.TotalRetention
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns the total gross valuation on this form.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property TotalGrossValuation() As Decimal
        Get
            Return ucRetentionTotal.GrossValuation
        End Get
    End Property

    Public ReadOnly Property HasNullValues() As Boolean
        Get
            'Returns true if any of the values in this statement is null to invite user to save
            'even if there are no changes.
            'This is a safety measure to ensure that no null values appear in the statement and
            'is an alternative to having to modify existing data.
            'Calculate here as all retention items has been activated and the values has been set.
            Return m_blnHasNullValues
        End Get
    End Property
#End Region

#Region "Public methods"
    ''' <summary>
    ''' Change color scheme of editor.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadTheme(Optional ByVal objCP As ColourPalette = Nothing)
        ' Called without a palette, a default ColourPalette is created and kept as the editor's
        ' palette.
        If objCP Is Nothing Then
            objCP = New ColourPalette()
        End If
        m_objCP = objCP
        Me.BackColor = Color.FromArgb(128, 128, 128)
        Dim blnIsIssued As Boolean = m_clsData.IsFormIssued
        ' Issued forms have their items and deduction boxes disabled here, but nothing re-enables
        ' them for a form that is not issued.
        If m_clsData.IsFormIssued = True Then
            Call DisableRetentionItems()
            txtOtherDeductionDescription.Enabled = False
            txtOtherDeductionsAmount.Enabled = False
        End If

        With Me.UcMiniHeader1
            .LoadTheme(blnIsIssued, m_objCP)
            .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        End With
        If Not m_colItem Is Nothing Then
            For Each ucItem As RetentionItem In m_colItem
                ucItem.LoadTheme(blnIsIssued, m_objCP)
            Next ucItem
        End If
    End Sub

    ''' <summary>
    ''' Stores the data entered in the editor to the form
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveForm() As Boolean

        Dim aretData() As sttRetentionType = Nothing
        Dim objItem As RetentionItem
        Dim i As Integer
        Dim j As Integer
        Dim objDeductions As Deductions

        ' Moving focus to the header makes the box being edited lose focus, so its LostFocus
        ' handling runs before the values are read.
        UcMiniHeader1.Focus()

        'Spin thru form and adjust data for each NSC valuation
        For j = pnlMiddle.Controls.Count - 1 To 0 Step -1
            ' Going from the last control down to the first visits the panel from top to bottom,
            ' so the array starts with the main contractor and then follows the on-screen order of
            ' the sub-contractor items. Unassigned items are included too; nothing here skips
            ' them.
            If TypeOf pnlMiddle.Controls.Item(j) Is RetentionItem Then
                'Set bound as label always holds current NSC item count
                'Add extra ones
                ReDim Preserve aretData(i)
                'Get valuation data ofa NSC and store it in the array
                objItem = CType(pnlMiddle.Controls.Item(j), RetentionItem)
                With aretData(i)
                    .ContratorID = objItem.ContractorId
                    .ContractorName = objItem.ContractorName
                    .ContractorWorks = objItem.ContractorWorks
                    .GrossValuation = objItem.GrossValuation
                    .FullRetention = objItem.FullRetention
                    .HalfRetention = objItem.HalfRetention
                    .NilRetention = objItem.NilRetention
                    .RetentionAmount = objItem.TotalRetention
                    .NetValuation = objItem.NetValuation
                    .PreviouslyCertified = objItem.PreviousCertified
                    .BalanceDue = objItem.BalanceDue
                    .IsRetentionManual = objItem.IsRetentionManual
                End With

                'Count count of NSCs here so that when cert value changes, 
                'the calculated certified can be updated
                i += 1
            End If
        Next j

        'sbc08  
        'Statement Of Other Deductions
        If txtOtherDeductionDescription.Text <> "" Or _
            txtOtherDeductionsAmount.Text <> "" Then

            ' With the default "0.00" in the amount box this block runs on every save unless both
            ' boxes are cleared. It also runs when the deductions panel is hidden. A description
            ' with an empty or non-numeric amount stops the whole save, and nothing is written.
            If Not IsNumeric(txtOtherDeductionsAmount.Text) Or txtOtherDeductionsAmount.Text = "" Then
                MessageBox.Show("You must enter a valid numeric value for the other deductions amount")
                Return False
            End If

            objDeductions = New Deductions
            objDeductions.AddDescription(New Altova.Types.SchemaString(CStr(txtOtherDeductionDescription.Text)))

            Dim monvalAmount As MonetaryValueType
            monvalAmount = New MonetaryValueType()

            monvalAmount.AddAmount(New Altova.Types.SchemaDecimal(txtOtherDeductionsAmount.Text))
            objDeductions.AddAmount(monvalAmount)

        End If
        'sbc08
        If Not objDeductions Is Nothing Then
            m_clsData.SaveRetentionForm(aretData, objDeductions)
        Else
            m_clsData.SaveRetentionForm(aretData, Nothing)

        End If
        Return True
    End Function

    ''' <summary>
    ''' Calculates the height of the main panel from its header, columns and items.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CalculateMainHeight() As Integer
        Dim intHeight As Integer = 0
        intHeight += UcMiniHeader1.Height
        intHeight += pnlMiddleTop.Height
        intHeight += lblSub.Height
        intHeight += ucRetentionMain.Height
        intHeight += pnlBottom.Height
        For Each objItem As RetentionItem In m_colItem
            ' ucRetentionMain's height is already added above, so the main item is skipped here
            ' even though it is in m_colItem. The total row lives in pnlBottom, which is counted
            ' separately.
            If objItem.ContractorId <> "Main" And objItem.ContractorId <> "Total" Then
                intHeight += objItem.Height
            End If
        Next objItem
        ' Adds 20 pixels on top of the summed heights.
        Return intHeight + 20
    End Function
#End Region

#Region "Class private methods"
    ''' <summary>
    ''' Fills the header, other deductions and retention items with the data of the form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetData()
        Dim varFormVersion = m_clsData.FormVersion
        Dim floFullRetention As Single
        Dim floHalfRetention As Single

        ' Types RetentionDB05 and RetentionDB16 take the issuer address from the employer. All other types take it
        ' from the contractor.
        If m_enuFormType = modPublicValues.FormType.RetentionDB05 Or m_enuFormType = modPublicValues.FormType.RetentionDB16 Then
            With Me.UcMiniHeader1
                .lblHeadingTop.Visible = False
                .lblFormHeading.Text = "Statement of Retention"
                .lblFormHeading.Size = New System.Drawing.Size(260, MeasureString(.lblFormHeading, .lblFormHeading.Text))
                .lblFormHeading.Location = New System.Drawing.Point(152, 6)
                .lblHeadingBottom.Text = ""
                .IsDB05 = (m_enuFormType = modPublicValues.FormType.RetentionDB05)
                .IsDB16 = (m_enuFormType = modPublicValues.FormType.RetentionDB16)
                .IssuerName = m_clsData.ContractorName
                .IssuerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
                .JobReference = m_clsData.ContractReference
                .InstructionNo = m_clsData.InterimCertificateNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                ucRetentionMain.ContractorName = ""
            End With
        Else
            With Me.UcMiniHeader1
                .IssuerName = m_clsData(False)
                .IssuerAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
                .WorksName = m_clsData.WorksName
                .WorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
                .JobReference = m_clsData.ContractReference
                .InstructionNo = m_clsData.InterimCertificateNo
                .IssueDate = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
                .LoadTheme(m_clsData.IsFormIssued, m_objCP)
                If m_enuFormType = modPublicValues.FormType.StatementOfDeductionsOther Then
                    .Heading = "Statement of Deductions"
                End If
                .lblHeadingBottom.Location = New System.Drawing.Point(.lblFormHeading.Location.X, .lblHeadingBottom.Location.Y)
            End With
        End If

        txtOtherDeductionDescription.Text = m_clsData.GetOtherDeductionsDescription()
        txtOtherDeductionsAmount.Text = FormatValue(m_clsData.GetOtherDeductionsAmount())

        floFullRetention = CSng(m_clsData.FullRetentionPercentage)
        floHalfRetention = CSng(m_clsData.HalfRetentionPercentage)
        txtFullRetention.Text = "Full retention of " & FormatValue(CDec(floFullRetention)) & " %"
        txtHalfRetention.Text = "Half retention of " & FormatValue(CDec(floHalfRetention)) & " %"

        Call FillItems()
        Call RecalculateSum()
        ' Must be loaded before any item can open the sub-contractor list, which reads it.
        m_strContractorName = m_clsData.GetSubContractors()
    End Sub

    ''' <summary>
    ''' Creates the retention items of the main contractor and the sub contractors.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillItems()
        Dim i As Integer
        Dim strContractorId As String
        Dim strContractorName As String
        Dim strContractorWorks As String
        Dim decPrevGrossValuation As Decimal
        Dim decPrevFullRetention As Decimal
        Dim decPrevHalfRetention As Decimal
        Dim decPrevNilRetention As Decimal
        Dim decPrevRetentionAmount As Decimal
        Dim decGrossValuation As Decimal
        Dim decFullRetention As Decimal
        Dim decHalfRetention As Decimal
        Dim decNilRetention As Decimal
        Dim decRetentionAmount As Decimal
        Dim decNetValuation As Decimal
        Dim decPreviouslyCertified As Decimal
        Dim decBalanceDue As Decimal
        Dim ctlExisting() As Control = Nothing
        Dim objItem As RetentionItem
        Dim aretData() As sttRetentionType
        Dim intNSCCount As Integer
        Dim floFullRetention As Single
        Dim floHalfRetention As Single
        Dim blnIsIssued As Boolean
        Dim blnIsInPreviousStatement As Boolean
        Dim blnIsRetentionManual As Boolean

        'Keep the existing controls so they can be added after the items
        For i = 0 To pnlMiddle.Controls.Count - 1
            ReDim Preserve ctlExisting(i)
            ctlExisting(i) = pnlMiddle.Controls.Item(i)
        Next i
        ' The saved controls (pnlMiddleTop, ucRetentionMain and lblSub) are taken out and re-added
        ' after the items so that they keep the higher indexes and stay docked above every
        ' retention item.
        pnlMiddle.Controls.Clear()

        floFullRetention = CSng(m_clsData.FullRetentionPercentage)
        floHalfRetention = CSng(m_clsData.HalfRetentionPercentage)
        blnIsIssued = m_clsData.IsFormIssued
        aretData = m_clsData.GetRetentionDetails(Nothing, True, False)

        If aretData Is Nothing Then
            With ucRetentionMain
                .ContractorId = "Main"
                .ContractorName = "Main Contractor"
                .DescriptionBold = True
                .FullRetentionPercentage = CDec(floFullRetention)
                .HalfRetentionPercentage = CDec(floHalfRetention)
                .PreviousCertified = m_clsData.GetRetentionPreviousCertifiedAmount("Main", 0)
                .BalanceDue = 0
                .IsInPreviousStatement = False
                .LoadTheme(blnIsIssued, m_objCP)
            End With
            AddToMemberCollection(ucRetentionMain)
            intNSCCount = m_clsData.GetNSCCount()
        Else
            ' The saved details hold the main contractor as well, hence the +1. For example, 4
            ' NSCs and saved data of Main plus 2 NSCs (length 3) gives 4 + 1 - 3 = 2 empty items.
            ' A count of zero or less adds none.
            intNSCCount = m_clsData.GetNSCCount() + 1 - aretData.Length
        End If

        'Add empty items for the sub contractors not yet in the statement
        If Not blnIsIssued And intNSCCount > 0 Then
            lblSub.Visible = True
            ' Empty items are added only while the form is not issued, so an issued statement
            ' shows just the saved entries.
            For i = 0 To intNSCCount - 1
                objItem = New RetentionItem
                objItem.LoadTheme(False, m_objCP)
                objItem.Dock = DockStyle.Top
                objItem.FullRetentionPercentage = CDec(floFullRetention)
                objItem.HalfRetentionPercentage = CDec(floHalfRetention)
                pnlMiddle.Controls.Add(objItem)
                AddToMemberCollection(objItem)
                objItem.DeactivateItem()
            Next i
        End If

        If Not aretData Is Nothing Then
            For i = 0 To aretData.GetUpperBound(0)
                ' The list is rebuilt from index 0 and holds every saved id, "Main" included. The
                ' duplicate check in UpdateSubContractorDetails therefore also rejects "Main".
                ReDim Preserve m_strExistingNSC(i)
                m_strExistingNSC(i) = aretData(i).ContratorID
            Next i

            ' Walked backwards because a control added later to a top-docked panel sits higher, so
            ' aretData(0) ends up nearest the top and the last entry ends up lowest.
            For i = aretData.Length - 1 To 0 Step -1
                With aretData(i)
                    strContractorId = .ContratorID
                    strContractorName = .ContractorName
                    strContractorWorks = .ContractorWorks
                    decPrevGrossValuation = .PrevGrossValuation
                    decPrevFullRetention = .PrevFullRetention
                    decPrevHalfRetention = .PrevHalfRetention
                    decPrevNilRetention = .PrevNilRetention
                    decPrevRetentionAmount = .PrevRetentionAmount
                    decGrossValuation = .GrossValuation
                    decFullRetention = .FullRetention
                    decHalfRetention = .HalfRetention
                    decNilRetention = .NilRetention
                    decRetentionAmount = .RetentionAmount
                    decNetValuation = .NetValuation
                    decPreviouslyCertified = .PreviouslyCertified
                    decBalanceDue = .BalanceDue
                    blnIsInPreviousStatement = .IsInPreviousStatement
                    blnIsRetentionManual = .IsRetentionManual
                    m_blnHasNullValues = .HasNullValues
                End With

                If aretData(i).ContratorID = "Main" Then
                    With ucRetentionMain
                        .FullRetentionPercentage = CDec(floFullRetention)
                        .HalfRetentionPercentage = CDec(floHalfRetention)
                        .ContractorId = strContractorId
                        .ContractorName = "Main Contractor"
                        .DescriptionBold = True
                        .PreviousGrossValuation = decPrevGrossValuation
                        .PreviousFullRetention = decPrevFullRetention
                        .PreviousHalfRetention = decPrevHalfRetention
                        .PreviousNilRetention = decPrevNilRetention
                        .PreviousTotalRetention = decPrevRetentionAmount
                        .GrossValuation = decGrossValuation
                        .FullRetention = decFullRetention
                        .HalfRetention = decHalfRetention
                        .NilRetention = decNilRetention
                        .TotalRetention = decRetentionAmount
                        .NetValuation = decNetValuation
                        .PreviousCertified = decPreviouslyCertified
                        .BalanceDue = decBalanceDue
                        .IsRetentionManual = blnIsRetentionManual
                        .LoadTheme(blnIsIssued, m_objCP)
                    End With
                    AddToMemberCollection(ucRetentionMain)
                Else
                    ' Any saved sub-contractor makes the sub-contractor heading visible, even on
                    ' an issued form.
                    lblSub.Visible = True
                    objItem = New RetentionItem(strContractorId, strContractorName, strContractorWorks, _
                                                decPrevGrossValuation, decPrevFullRetention, decPrevHalfRetention, _
                                                decPrevNilRetention, decPrevRetentionAmount, decGrossValuation, _
                                                decFullRetention, decHalfRetention, decNilRetention, _
                                                decRetentionAmount, decNetValuation, decPreviouslyCertified, _
                                                decBalanceDue, floFullRetention, floHalfRetention, _
                                                blnIsIssued, m_objCP, blnIsInPreviousStatement, blnIsRetentionManual)
                    objItem.Dock = DockStyle.Top
                    pnlMiddle.Controls.Add(objItem)
                    AddToMemberCollection(objItem)
                    ' Saved NSCs are activated, while the empty items added above are deactivated
                    ' until a sub-contractor is picked for them.
                    objItem.ActivateItem()
                End If
            Next i
        End If

        'Put the existing controls back
        For i = 0 To ctlExisting.Length - 1
            pnlMiddle.Controls.Add(ctlExisting(i))
        Next i

        With ucRetentionTotal
            .ContractorId = "Total"
            .ContractorName = "Total"
            .DescriptionBold = True
            .FullRetentionPercentage = CDec(floFullRetention)
            .HalfRetentionPercentage = CDec(floHalfRetention)
            ' The total row is always themed as issued, whatever the state of the form.
            .LoadTheme(True, Nothing)
        End With

        m_pnlMainHeight = CalculateMainHeight()
    End Sub

    Private Sub LostFocusOnAdd()
        'puts text on textbox to sum column
        Me.RecalculateSum()
    End Sub

    Private Sub LostFocusOnOmit()
        'puts text on textbox to sum column
        Me.RecalculateSum()
    End Sub

    Private Sub AddToMemberCollection(ByVal objItem As RetentionItem)
        Try
            ' Any exception while adding or wiring an item is swallowed, and the item is then left
            ' without handlers.
            If m_colItem Is Nothing Then
                m_colItem = New Collection
            End If
            m_colItem.Add(objItem)
            objItem.TabIndex = 0
            ' Every item reports edits, picker requests, activation and option requests through
            ' these handlers. An item that bypasses this method gets none of them.
            AddHandler objItem.LostFocusOnTextBox, AddressOf RecalculateSum
            AddHandler objItem.ShowSubContractorList, AddressOf ShowSubContractorList
            AddHandler objItem.Dirty, AddressOf MakeDirty
            AddHandler objItem.Activated, AddressOf SetItemActivated
            AddHandler objItem.ShowRetentionOptionsForm, AddressOf ShowRetentionOptionsForm
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' raiseDirty event.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MakeDirty()
        RaiseEvent Dirty()
    End Sub

    ''' <summary>
    ''' Recalculate figures in the form.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RecalculateSum()
        Dim i As Integer
        Dim decGrossValuation As Decimal
        Dim decFullRetention As Decimal
        Dim decHalfRetention As Decimal
        Dim decNilRetention As Decimal
        Dim decTotalRetention As Decimal
        Dim decNetValuation As Decimal
        Dim decPreviousCertified As Decimal
        Dim decBalance As Decimal

        ' ucRetentionMain is in pnlMiddle and is summed with the NSC items. ucRetentionTotal sits
        ' in pnlBottom, so it never adds to itself.
        For i = pnlMiddle.Controls.Count - 1 To 0 Step -1
            If TypeOf pnlMiddle.Controls.Item(i) Is RetentionItem Then
                With CType(pnlMiddle.Controls.Item(i), RetentionItem)
                    decGrossValuation += .GrossValuation
                    decFullRetention += .FullRetention
                    decHalfRetention += .HalfRetention
                    decNilRetention += .NilRetention
                    decTotalRetention += .TotalRetention
                    decNetValuation += .NetValuation
                    decPreviousCertified += .PreviousCertified
                    decBalance += .BalanceDue
                End With
            End If
        Next i
        With ucRetentionTotal
            .GrossValuation = decGrossValuation
            .FullRetention = decFullRetention
            .HalfRetention = decHalfRetention
            .NilRetention = decNilRetention
            .TotalRetention = decTotalRetention
            .NetValuation = decNetValuation
            .PreviousCertified = decPreviousCertified
            .BalanceDue = decBalance
        End With

        Try
            ' The overall retention held in ucRetentionTotal, sub-contractors included, is added
            ' here. An empty or non-numeric amount makes CDec throw, and the fallback shows the
            ' overall retention alone.
            Me.lblTotal.Text = ucRetentionTotal.TotalRetention + CDec(Me.txtOtherDeductionsAmount.Text)
        Catch ex As Exception
            Me.lblTotal.Text = ucRetentionTotal.TotalRetention
        End Try

    End Sub

    ''' <summary>
    ''' Stores the data entered in the editor to the form.
    '''  return true if form is saved.
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub IssueForm(Optional ByRef strIssueDate As String = "")

        If Not Me.SaveForm() Then Exit Sub
        Me.UcMiniHeader1.IssueDate = strIssueDate
        ' Issuing comes before saving so that the save is made against the issue date, as the
        ' comment below says. LoadTheme then reads IsFormIssued again, which disables the items
        ' and the deduction boxes.
        m_clsData.IssueForm(m_enuFormType, CType(m_clsData.InstructionNo, Integer), Nothing, "", strIssueDate)
        'save form on issue date
        Me.SaveForm()
        LoadTheme(m_objCP)
    End Sub

    ''' <summary>
    ''' Disable all the controls of the editor when form is issued.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DisableRetentionItems()
        Dim i As Integer
        For i = 0 To Me.pnlMiddle.Controls.Count - 1
            If TypeOf Me.pnlMiddle.Controls.Item(i) Is RetentionItem Then
                CType(Me.pnlMiddle.Controls.Item(i), RetentionItem).LoadTheme(True)
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Show sub contractors in retentionitem.
    ''' </summary>
    ''' <param name="button"></param>
    ''' <remarks></remarks>
    Private Sub ShowSubContractorList(ByVal button As CAFgen_Button)
        SetSubContractorList(button) 'fill listbox with a collection of subcontractors
        Dim arrValue As New Collection
        arrValue.Add(1)

        ' m_lbxList and m_blnIsEmptyList are set by the call above, so that call must come first.
        Dim objPickList As New ucPickerList(m_objCP, button, ucPickerList.LType.ListPicker, False, m_lbxList, Not m_blnIsEmptyList)
        objPickList.UsesSplitNSCString("|", arrValue) = True
        objPickList.EmptyBox = m_blnIsEmptyList
        objPickList.NeedValidation = True
        objPickList.AutoSizeHeight(10)
        objPickList.AutoSizeWidth(1)
        objPickList.ShowPickList(Me.pnlMain, objPickList, button, ucPickerList.ButtonAnchor.TopLeft)
        ' A picked entry is handled by UpdateSubContractorDetails against
        ' m_objCurrentActivatedItem, which the item's Activated event sets.
        AddHandler objPickList.ValidateItem, AddressOf UpdateSubContractorDetails
        AddHandler objPickList.Dirty, AddressOf MakeDirty
    End Sub

    ''' <summary>
    ''' Populate the listbox with the subcontractors
    ''' </summary>
    ''' <param name="button"></param>
    ''' <remarks></remarks>
    Private Sub SetSubContractorList(ByVal button As CAFgen_Button)

        Dim strSubContractorArray() As String
        Dim strSubContractors() As String = Nothing

        strSubContractorArray = Me.m_strContractorName

        'Create the object first
        m_lbxList = New ListBox

        Dim j As Integer

        'check if the item in the panel is already calculated in other
        'statement or not if not then add the <clear this item>
        'Option on list.
        If Not m_objCurrentActivatedItem.IsInPreviousStatement Then
            ' The clear option and the sub-contractor entries are only offered for an item that
            ' has not appeared in a previous statement. Otherwise the array stays Nothing and the
            ' three message lines below are shown instead.
            ReDim Preserve strSubContractors(j)
            strSubContractors(j) = "<clear this item>"
            j += 1
        End If

        For i As Integer = 0 To strSubContractorArray.GetUpperBound(0)

            'check if the item in the panel is already calculated in other
            'statement or not if not then add the item from  NSCInfoList.
            'Option on list.
            If Not m_objCurrentActivatedItem.IsInPreviousStatement Then
                ReDim Preserve strSubContractors(j)
                strSubContractors(j) = strSubContractorArray(i)
            End If
            ' j advances even when nothing is added. That does not matter, because the condition
            ' above is the same for every pass.
            j = j + 1
        Next i

        If strSubContractors Is Nothing Then
            ReDim strSubContractors(2)
            strSubContractors(0) = "This item cannot be deleted or moved"
            strSubContractors(1) = "because it has appeared in previous"
            strSubContractors(2) = "statements."
            m_blnIsEmptyList = True
        Else
            m_blnIsEmptyList = False
        End If

        'Now add an array of objects to it that represents all the choices
        Dim obs() As Object = strSubContractors
        m_lbxList.Items.Clear()
        m_lbxList.Items.AddRange(obs)

        ' This selects an entry only when the list holds the text "id | name | works" exactly.
        ' UpdateSubContractorDetails splits the picked text on "|" the same way.
        m_lbxList.SelectedItem = m_objCurrentActivatedItem.ContractorId _
                                    & " | " & m_objCurrentActivatedItem.ContractorName _
                                    & " | " & m_objCurrentActivatedItem.ContractorWorks

    End Sub

    ''' <summary>
    ''' Returns a form representing the current state of the editor.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' This function has to first save the current form before returning. Otherwise
    ''' the returned form will always be a previously-saved form.
    ''' </remarks>
    <CLSCompliant(False)> _
    Public Function GetDirtyForm() As StatementOfRetentionType
        'create a local clas data
        Dim clsDataCopy As clsCAFgenData
        Dim strContractDOM As String
        Dim xmlcontractDoc As System.Xml.XmlDocument
        Dim xmlstatementDoc As System.Xml.XmlDocument
        Dim strStatementDOM As String
        Dim Retentionform As StatementOfRetentionType
        Dim clsLocalData As clsCAFgenData
        'first save the existing data
        clsDataCopy = m_clsData
        xmlcontractDoc = New System.Xml.XmlDocument()
        xmlstatementDoc = New System.Xml.XmlDocument()

        ' The contract and the form are rebuilt from their XML so that SaveForm writes into a
        ' separate copy. The form held by the editor is left unchanged.
        strContractDOM = CType(m_clsData.Contract.getDOMNode, System.Xml.XmlElement).OuterXml
        xmlcontractDoc.LoadXml(strContractDOM)
        Dim objLocalContract As CaltaDor.ContractType = New CaltaDor.ContractType(xmlcontractDoc)

        strStatementDOM = CType(m_clsData.Form.GetDOMNode, System.Xml.XmlElement).OuterXml
        xmlstatementDoc.LoadXml(strStatementDOM)
        Retentionform = New StatementOfRetentionType(xmlstatementDoc)
        clsLocalData = New clsCAFgenData(objLocalContract, Nothing, False)
        clsLocalData.Form = Retentionform
        ' SaveForm always writes through m_clsData, so the copy is swapped in for the save and the
        ' original is put back below.
        m_clsData = clsLocalData
        ' An issued form is returned as a copy of its stored state, without the editor's current
        ' values.
        If m_clsData.IsFormIssued = False Then
            SaveForm()
        End If
        m_clsData = clsDataCopy

        Return Retentionform
    End Function

    Private Sub SetItemActivated(ByVal retentionItem As RetentionItem)
        m_objCurrentActivatedItem = retentionItem
    End Sub

    Private Sub InsertRemoveSubContractors(ByVal insert As Boolean, _
                                            ByVal contractorToInsertOrRemove As String)
        Dim index As Integer
        Dim i As Integer
        Dim strModifiedNSC() As String = Nothing
        'means it is inserted
        If insert Then
            If Not m_strExistingNSC Is Nothing Then
                index = m_strExistingNSC.GetUpperBound(0) + 1
            End If
            ' When the array is Nothing, index stays 0 and a one-element array is created.
            ReDim Preserve m_strExistingNSC(index)
            m_strExistingNSC(index) = contractorToInsertOrRemove
            'means it is removed
        Else
            ' Removal rebuilds the array without every entry equal to the id. If no entry is left,
            ' the array becomes Nothing, which the Nothing checks elsewhere expect.
            For i = 0 To m_strExistingNSC.GetUpperBound(0)
                If m_strExistingNSC(i) <> contractorToInsertOrRemove Then
                    ReDim Preserve strModifiedNSC(index)
                    strModifiedNSC(index) = m_strExistingNSC(i)
                    index = index + 1
                End If
            Next i
            m_strExistingNSC = strModifiedNSC
        End If
    End Sub

    ''' <summary>
    ''' Reset values if <clear this item> option is selected else update sub contractors
    ''' information.
    ''' </summary>
    ''' <param name="strSelectedItem"></param>
    ''' <remarks></remarks>
    Private Sub UpdateSubContractorDetails(ByVal strSelectedItem As String)

        ' m_objCurrentActivatedItem must be set before the picker can call this method.
        Dim _strPreviousContractorId As String = m_objCurrentActivatedItem.ContractorId
        Dim strContractorId As String
        Dim strContractorName As String
        Dim strContractorWorks As String
        Dim i As Integer
        Dim blnIsClearThisItemSelected As Boolean

        'reset the data if <clear this item> is selected and update the PreviousContractorId
        'and remove it from the list of sub contractors
        If strSelectedItem = "<clear this item>" Then
            With m_objCurrentActivatedItem
                .ContractorId = ""
                .ContractorName = ""
                .ContractorWorks = ""
                .GrossValuation = 0
                .FullRetention = 0
                .HalfRetention = 0
                .NilRetention = 0
                .TotalRetention = 0
                .NetValuation = 0
                .PreviousCertified = 0
                .BalanceDue = 0
            End With
            ' An item that never had a sub-contractor has nothing in the list to remove.
            If Not _strPreviousContractorId = "" Then
                InsertRemoveSubContractors(False, _strPreviousContractorId)
            End If
            RecalculateSum()
            m_objCurrentActivatedItem.DeactivateItem()

            'Update sub contractors information
        Else

            ' The picked text must have at least three "|"-separated parts, or the indexing below
            ' fails.
            Dim strSubcontractorinformation() As String = Split(strSelectedItem, "|")
            strContractorId = Trim(strSubcontractorinformation(0))
            strContractorName = Trim(strSubcontractorinformation(1))
            strContractorWorks = Trim(strSubcontractorinformation(2))

            'Check whether the item in the panel is already the calculated
            'and do nothing in that case
            If strContractorId <> _strPreviousContractorId Then
                'Check for duplicate NSCs
                If Not m_strExistingNSC Is Nothing Then
                    For i = 0 To m_strExistingNSC.GetUpperBound(0)
                        ' Option Compare Text makes this and every other string comparison in this
                        ' file case-insensitive, including the checks against "Main", "Total" and
                        ' "<clear this item>".
                        If m_strExistingNSC(i) = strContractorId Then
                            Dim s1 As String = "This sub-contractor " & strContractorId & " is already listed on the editor."
                            Dim s2 As String = "Please choose the '<clear this item>' option to remove that sub-contractor item first."
                            MessageBox.Show(s1 & ControlChars.NewLine & s2, modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If
                    Next i
                End If
                If blnIsClearThisItemSelected = False Then
                    With m_objCurrentActivatedItem
                        .ContractorId = strContractorId
                        .ContractorName = strContractorName
                        .ContractorWorks = strContractorWorks
                        .GrossValuation = 0
                        .FullRetention = 0
                        .HalfRetention = 0
                        .NilRetention = 0
                        .TotalRetention = 0
                        .NetValuation = 0
                        ' A newly picked sub-contractor starts with zero valuations, but its
                        ' previously certified amount is looked up, so its balance can be worked
                        ' out from earlier statements.
                        .PreviousCertified = m_clsData.GetRetentionPreviousCertifiedAmount(strContractorId, 0)
                        .BalanceDue = 0
                    End With

                    If Not _strPreviousContractorId = "" Then
                        InsertRemoveSubContractors(False, _strPreviousContractorId)
                    End If
                    ' The old id is removed before the new one is added, so m_strExistingNSC keeps
                    ' one entry per assigned item.
                    InsertRemoveSubContractors(True, strContractorId)
                    RecalculateSum()
                    m_objCurrentActivatedItem.ActivateItem()
                End If
            End If
        End If
        Dim objpickList As New ucPickerList
        objpickList.DisposeAll()
        objpickList.InstanceCheckerDispose()

    End Sub

    ''' <summary>
    ''' Make all global variables to default value. 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmEditorRetention_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'make global variables to default value.
        m_clsData = Nothing
        ' After closing, the properties and methods that use these fields fail, so none should be
        ' called on a closed editor.
        m_colItem = Nothing
        m_objCurrentActivatedItem = Nothing
        m_enuFormType = Nothing
        m_strExistingNSC = Nothing
        m_objCP = Nothing

    End Sub

    ''' <summary>
    ''' Removes NSC information in form field but keeps form in editor for adding later on.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub RemoveNSCInForm()
        'call call class method to remove the nsc but keep the form in edtior
        If Not m_clsData.IsFormIssued Then
            If m_clsData.RemoveNSCInForm() Then
                ' When this runs from the constructor, no caller can have attached a handler yet,
                ' so RemoveNSC only reaches listeners on later calls.
                RaiseEvent RemoveNSC()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows retentionoptions form
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowRetentionOptionsForm()

        Dim floFullRetention As Single = CType(Me.m_clsData.FullRetentionPercentage, Single)
        Dim floHalfRetention As Single = CType(Me.m_clsData.HalfRetentionPercentage, Single)

        Dim blnIsFormIssued As Boolean
        With Me.m_objCurrentActivatedItem
            blnIsFormIssued = Me.m_clsData.IsFormIssued
            Dim objRetentionOptionsForm As New frmEditorRetentionOptions(Me.m_objContract, _
                                                                         blnIsFormIssued, .IsRetentionManual, .TotalRetention, .FullRetention, .HalfRetention, _
                                                                         CDec(floFullRetention), _
                                                                         CDec(floHalfRetention))
            ' The dialog reports back through this event while ShowDialog is running, so the
            ' active item is changed before the dialog returns.
            AddHandler objRetentionOptionsForm.SetRetentionAmount, AddressOf SetRetentionAmount
            objRetentionOptionsForm.LoadTheme(Me.IsReadOnly)
            objRetentionOptionsForm.ShowDialog()
            objRetentionOptionsForm.Dispose()
        End With
    End Sub
    ''' <summary>
    ''' sets the retention amount from Retentionoptions handler.
    ''' </summary>
    ''' <param name="isManual"></param>
    ''' <param name="retentionAmount"></param>
    ''' <remarks></remarks>
    Private Sub SetRetentionAmount(ByVal isManual As Boolean, ByVal retentionAmount As Decimal)
        If Not Me.m_objCurrentActivatedItem Is Nothing Then
            With Me.m_objCurrentActivatedItem
                .IsRetentionManual = isManual
                .TotalRetention = retentionAmount
            End With
        End If
        'To fix the calculation when user change from manual retention to normal calculation
        m_objCurrentActivatedItem.RecalculateSum()
        ' The item must recalculate its own figures first, because the editor totals read them.
        Me.RecalculateSum()
    End Sub


    ''' <summary>
    ''' Update company info on interface.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UpdateCompaniesOnInterface()
        With Me.UcMiniHeader1
            .IssuerName = m_clsData.ContractorName()
            .IssuerAdd = m_clsData.GetFormAddress(AddressType.Contractor)
        End With
    End Sub

    ''' <summary>
    ''' Update mini header if company details changed.
    ''' </summary>
    ''' <param name="strCompanyID"></param>
    ''' <param name="company"></param>
    ''' <remarks></remarks>
    Private Sub m_ProjectStore_CompanyDetailsChanged(ByVal strCompanyID As String, ByVal company As ContactType) Handles m_ProjectStore.CompanyDetailsChanged
        ' Issued forms keep the company details they were issued with.
        If Not Me.IsReadOnly Then
            UpdateCompaniesOnInterface()
        End If

    End Sub

    ''' <summary>
    ''' The editor tab disposes its editors without closing them, so the store's company events are
    ''' released here.
    ''' </summary>
    Private Sub frmEditorRetention_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        m_ProjectStore = Nothing
    End Sub

    ''' <summary>
    ''' Validates Omission and Addition amount when it losts focus.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtOtherDeductionsAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherDeductionsAmount.LostFocus
        ' The form is marked dirty on every focus loss, even without a change. Totals are
        ' recalculated only when ValidateValue accepts the amount.
        MakeDirty()
        If ValidateValue(txtOtherDeductionsAmount) Then
            Me.RecalculateSum()
        End If
    End Sub

    ''' <summary>
    ''' Raise event if amount is changed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtOtherDeductionsAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherDeductionsAmount.TextChanged, txtOtherDeductionDescription.TextChanged

        ' This also fires when SetData fills the boxes in the constructor, before anyone can
        ' handle Dirty.
        MakeDirty()

    End Sub
#End Region


End Class
