' Shows one NSC record of a contract: its reference, the reimbursement of advance payment to date
' and the amount certified to date, with figures fetched through clsCAFgenData. The constructor
' stores the contract, NSC and palette, then Populate fills the text boxes and currency labels
' before the control loads. The Load handler applies the theme and sets m_bPopulated, so later
' edits that pass the LostFocus checks raise Dirty.
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Public Class ucNSCInProgress

    Private m_objContract As ContractType
    Private m_objNSC As NSCType
    Private m_objCP As SynoNia.ColourPalette
    ''' <summary>
    ''' Stays False until the Load event, so MakeDirty stays silent while Populate fills the boxes.
    ''' </summary>
    Private m_bPopulated As Boolean


    <CLSCompliant(False)> _
    Public Sub New(ByVal objContract As ContractType, ByVal objNSC As NSCType, ByVal objCP As SynoNia.ColourPalette)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Fields are set and controls filled here, so all three arguments must be usable before
        ' the control is shown.
        InitializeCustom(objContract, objNSC, objCP)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Event Dirty()

    Private Sub InitializeCustom(ByVal objContract As ContractType, ByVal objNSC As NSCType, ByVal objCP As SynoNia.ColourPalette)
        m_objContract = objContract
        m_objCP = objCP
        m_objNSC = objNSC
        Populate()
    End Sub

    Private Sub SetMonetarySymbols()
        If m_objContract.HasCurrency Then
            Me.lblMonetarySymbol1.Text = GetCurrencySymbol(m_objContract.GetCurrency.Value)
            Me.lblMonetarySymbol5.Text = GetCurrencySymbol(m_objContract.GetCurrency.Value)
        Else
            ' Without a contract currency, both symbol labels fall back to pounds.
            Me.lblMonetarySymbol1.Text = "£"
            Me.lblMonetarySymbol5.Text = "£"
        End If
    End Sub

    Private Sub LoadTheme()
        Me.Panel1.BackColor = m_objCP.CAF_Gray1
    End Sub

    Private Sub DoGreyOuts()

    End Sub

    Private Sub MakeDirty()
        ' Edits only count after Load has run.
        If m_bPopulated Then
            RaiseEvent Dirty()
        End If
    End Sub

    Private Sub Populate()
        Dim objCD As New CAFgenEditor.clsCAFgenData(m_objContract, Nothing, False)
        Me.lblNSCRef.Text = m_objNSC.GetReference.ToString

        ' both:
        ' reimbursement of sub-contractor advance payment to date
        Me.txtTotReimbursementAdvPayment.Text = FormatValue(objCD.GetTotalReimbursementOfAdvancePaymentForJIP(m_objNSC.GetReference.ToString))

        ' amount certified to date
        Me.txtAmountCertToDate.Text = FormatValue(objCD.GetPreviousCertifiedAmountJIP(m_objNSC.GetReference.ToString))

        SetMonetarySymbols()
    End Sub

    Private Sub ucNSCInProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTheme()
        m_bPopulated = True
    End Sub
    Private Sub AllMonetaryTextBoxes_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmountCertToDate.LostFocus, txtTotReimbursementAdvPayment.LostFocus
        ' Non-numeric text is reset to a formatted zero and coloured with the palette's error
        ' colour, and the handler exits before MakeDirty, so no Dirty event follows.
        If Not IsNumeric(sender.Text) Then
            MessageBox.Show("Please enter a numeric value", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK)
            sender.Text = FormatValue("0.00")
            sender.backcolor = m_objCP.ValidationError
            Exit Sub
        End If

        Dim decCurrency As Decimal
        Dim decPrice As Decimal
        decPrice = sender.Text
        sender.Text = FormatValue(decPrice)
        sender.backcolor = Color.White

        ' Get the advance payment
        If m_objNSC.HasNSCAdvancePayment AndAlso m_objNSC.GetNSCAdvancePayment.HasAmount Then
            ' When the NSC has no advance payment amount, decCurrency stays 0, so any positive
            ' reimbursement then fails the check below.
            decCurrency = m_objNSC.GetNSCAdvancePayment.GetAmount.Value.ToString
        End If

        ' if entering reimbursement of advance payment value
        If sender Is txtTotReimbursementAdvPayment Then

            ' if the text is a valid price
            If IsNumeric(txtTotReimbursementAdvPayment.Text) Then

                ' if the reimbursement is greater than the advance payment
                If CDec(txtTotReimbursementAdvPayment.Text) > decCurrency Then
                    ' For example, with an advance of 1000, entering 1200 is reset to 0.00, while
                    ' 1000 is accepted because the comparison is strict; Dirty is still raised
                    ' afterwards.
                    MessageBox.Show("Reimbursement cannot be more than the Advance Payment.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    txtTotReimbursementAdvPayment.Text = FormatValue("0.00")
                End If
            End If
        End If

        DoGreyOuts()
        MakeDirty()

    End Sub
End Class
