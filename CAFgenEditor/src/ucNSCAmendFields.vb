' A user control that shows one NSC's reference and lets the user edit its advance payment amount,
' labelled with the contract's currency symbol. The constructor stores the contract, NSC and
' palette, fills the fields and sets the symbol. Load disables the field for MW80 and MW98
' contracts, enables the Dirty event and caches the NSC's total reimbursement. When the field
' loses focus, its text is checked, reformatted and raised to at least that total, and then Dirty
' is raised.
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports Altova.Types

Public Class ucNSCAmendFields

#Region "Interface"
    ''' <summary>
    ''' Raised only after Load has run, so the values written during construction never raise it.
    ''' </summary>
    Public Event Dirty()
#End Region

#Region "Module-level Variables"
    Private m_objOutlineDOM As CaltaDor.CaltaDorType
    Private m_objContract As CaltaDor.ContractType
    Private m_objNSC As CaltaDor.NSCType
    Private m_objCP As SynoNia.ColourPalette
    Private m_bPopulated As Boolean
    ''' <summary>
    ''' Set on Load from the NSC reference and used as the lowest allowed advance payment.
    ''' </summary>
    Private m_decTotReimbursementAdvPayment As Decimal
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because Populate and SetMonetarySymbols write to the
    ''' designer's controls.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal objContract As CaltaDor.ContractType, _
                   ByVal objNSC As CaltaDor.NSCType, _
                   ByVal objCP As SynoNia.ColourPalette)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        InitializeCustom(objContract, objNSC, objCP)
        SetMonetarySymbols()
    End Sub

#Region "Private procedures"
    Private Sub InitializeCustom(ByVal objContract As CaltaDor.ContractType, _
                                       ByVal objNSC As CaltaDor.NSCType, _
                                       ByVal objCP As SynoNia.ColourPalette)

        m_objContract = objContract
        m_objCP = objCP
        m_objNSC = objNSC

        Populate()

    End Sub

    Private Sub SetMonetarySymbols()
        If m_objContract.HasCurrency Then
            lblMonetarySymbol1.Text = GetCurrencySymbol(m_objContract.GetCurrency.Value)
        Else
            ' Without a contract currency, the pound sign is shown.
            lblMonetarySymbol1.Text = "£"
        End If
    End Sub

    Private Sub LoadTheme()
    End Sub

    Private Sub DoGreyOuts()

        ' Nothing re-enables the field, so for these contracts it stays disabled.
        If IsContractMW80(m_objContract) Or IsContractMW98(m_objContract) Then
            txtAdvancePayment.Enabled = False
        End If

    End Sub

    Private Sub MakeDirty()
        If (m_bPopulated) Then
            RaiseEvent Dirty()
        End If
    End Sub

    ''' <summary>
    ''' The amount defaults to a formatted zero and is replaced only when the NSC has an advance
    ''' payment with a numeric amount.
    ''' </summary>
    Private Sub Populate()
        Dim CAFData As New clsCAFgenData(m_objContract, Nothing, False)

        lblNSCRef.Text = (m_objNSC.GetReference).ToString

        'populate advance payment amount (default it to Zero before)
        txtAdvancePayment.Text = FormatValue(0)
        If (m_objNSC.HasNSCAdvancePayment AndAlso _
            m_objNSC.GetNSCAdvancePayment.HasAmount AndAlso _
           IsNumeric(m_objNSC.GetNSCAdvancePayment.GetAmount)) Then
            txtAdvancePayment.Text = FormatValue(CDec(m_objNSC.GetNSCAdvancePayment.GetAmount.ToString))
        End If


    End Sub
#End Region

#Region "Event procedures and functions"

    Private Sub ucNSCAmendFields_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTheme()
        DoGreyOuts()

        ' Set before any LostFocus can happen, so later edits reach the Dirty event.
        m_bPopulated = True

        Dim CAFdata As New clsCAFgenData(m_objContract, Nothing, False)
        m_decTotReimbursementAdvPayment = CDec(FormatValue(CAFdata.GetTotalReimbursementOfAdvancePaymentForJIP(m_objNSC.GetReference.ToString)))
        CAFdata = Nothing

    End Sub

    ''' <summary>
    ''' Reads sender late-bound, and is wired only to txtAdvancePayment.
    ''' </summary>
    Private Sub AllMonetaryTextBoxes_LostFocus(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) Handles txtAdvancePayment.LostFocus
        Dim decNewValue As Decimal

        ' Bad input is reset to zero and coloured as an error, and Dirty is not raised.
        If Not IsNumeric(sender.Text) Then
            MessageBox.Show("Please enter a numeric value", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
            sender.Text = FormatValue(CDec("0.00"))
            sender.backcolor = m_objCP.ValidationError
            Exit Sub
        End If

        decNewValue = CDec(sender.Text)
        sender.Text = FormatValue(decNewValue)

        'Change colour back, in case we'd been hunting for errors
        sender.backcolor = System.Drawing.Color.White

        'advance payment cannot be less than the reimbursement
        If sender Is txtAdvancePayment Then
            ' For example, with a cached total of 300, entering 250 warns and resets the field to
            ' 300, while entering 300 or 400 is kept.
            If IsNumeric(txtAdvancePayment.Text) Then
                ' An amount equal to the total reimbursed is allowed; only a lower amount is raised
                ' to the total reimbursed.
                If m_decTotReimbursementAdvPayment > CDec(txtAdvancePayment.Text) Then
                    MessageBox.Show("Reimbursement cannot be cannot be more than the Advance Payment.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    txtAdvancePayment.Text = FormatValue(m_decTotReimbursementAdvPayment)
                End If
            End If
        End If

        DoGreyOuts()
        ' Runs last, so listeners see the final, clamped value.
        MakeDirty()
    End Sub
#End Region


End Class
