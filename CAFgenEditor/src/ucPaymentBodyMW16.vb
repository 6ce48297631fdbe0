' A user control that displays and edits the body of an interim payment document. Its properties
' read and write the text of its fields and labels. The host fills those properties, sets the
' currency symbol and the revision flag, and calls LoadTheme to choose an editable or an issued
' look. Edits flow back through events: Dirty on every text change in three fields,
' LostFocusOnTextBox with the parsed amount when either of two fields loses focus, and
' ShowRetentionOptionsForm when the amount-payable button is clicked.
Imports SynoNia

Public Class ucPaymentBodyMW16

    Friend Event LostFocusOnTextBox(ByVal value As Decimal)
    Friend Event Dirty()
    Friend Event ShowRetentionOptionsForm()

    ''' <summary>
    ''' Starts True; the is2011Revision setter copies it to the visibility of the payment-notices
    ''' controls.
    ''' </summary>
    Private mbln_is2011Revision As Boolean = True

    ''' <summary>
    ''' Only formType picks the wording: Undefined gives the application wording, and any other type
    ''' gives the certificate wording. The assigned Boolean is not read, and Label6 is shown in both
    ''' cases.
    ''' </summary>
    Friend WriteOnly Property isPenultimate(ByVal formType As CAFgenConsts.modPublicValues.FormType) As Boolean
        Set(ByVal value As Boolean)
            If formType = CAFgenConsts.modPublicValues.FormType.Undefined Then
                txtCertificate.Text = "This application for Interim Payment for"
                Label6.Visible = True
            Else
                txtCertificate.Text = "This interim certificate of progress payment is issued under the terms of the"
                Label6.Visible = True
            End If
        End Set
    End Property


    Friend Property GrossValuation() As String
        Get
            Return txtFldGrossValuation.Text
        End Get
        Set(ByVal Value As String)
            txtFldGrossValuation.Text = Value
        End Set
    End Property
    Friend WriteOnly Property ContractType() As String
        Set(ByVal Value As String)
            ' The contract type passes through FixedWidth with a width of 10 before it is shown.
            FormOfContract.Text = FixedWidth(Value, 10)
        End Set
    End Property
    Friend WriteOnly Property ContractDated() As String
        Set(ByVal Value As String)
            contractDate.Text = Value

        End Set
    End Property

    Friend Property RetentionPercentage() As String
        Get
            Return txtFldRetentionPercentage.Text
        End Get
        Set(ByVal Value As String)
            txtFldRetentionPercentage.Text = Value
        End Set
    End Property
    Friend Property AmountPayable() As String
        Get
            ' Backed by the button control's Caption rather than a Text property.
            Return txtFldAmountPayable.Caption
        End Get
        Set(ByVal Value As String)
            txtFldAmountPayable.Caption = Value
        End Set
    End Property
    Friend Property SubTotal() As String
        Get
            Return fieldSubTotal.Text
        End Get
        Set(ByVal Value As String)
            fieldSubTotal.Text = Value
        End Set
    End Property
    Friend WriteOnly Property PreviousCertified() As String
        Set(ByVal Value As String)
            txtFldPreviousCertified.Text = Value
        End Set
    End Property
    Friend Property NetAmount() As String
        Get
            Return txtFldNetAmount.Text
        End Get
        Set(ByVal value As String)
            txtFldNetAmount.Text = value
        End Set
    End Property
    Friend Property PaymentNotices() As String
        Get
            Return txtFldPaymentNotices.Text
        End Get
        Set(ByVal Value As String)
            txtFldPaymentNotices.Text = Value
        End Set
    End Property
    Friend WriteOnly Property AmountInWords() As String
        Set(ByVal value As String)
            txtNetAmountInWords.Text = value
        End Set
    End Property

    ''' <summary>
    ''' One flag drives five controls, including the fifth currency label, so False hides the whole
    ''' payment-notices line along with its symbol.
    ''' </summary>
    WriteOnly Property is2011Revision() As Boolean
        Set(ByVal value As Boolean)
            mbln_is2011Revision = value
            txtFldPaymentNotices.Visible = mbln_is2011Revision
            lblPaymentNotices1.Visible = mbln_is2011Revision
            lblPaymentNotices2.Visible = mbln_is2011Revision
            lblPoundBodyMW5.Visible = mbln_is2011Revision
            lblCalculation.Visible = mbln_is2011Revision
        End Set
    End Property
    ''' <summary>
    ''' Copies the same symbol into all six currency labels, so they never disagree.
    ''' </summary>
    Friend WriteOnly Property CurrencyValue1 As String
        Set(ByVal value As String)
            lblPoundBodyMW1.Text = value
            lblPoundBodyMW2.Text = value
            lblPoundBodyMW3.Text = value
            lblPoundBodyMW4.Text = value
            lblPoundBodyMW5.Text = value
            lblPoundBodyMW6.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The text is converted only after ValidateValue returns True; this ordering keeps CType from
    ''' seeing text that failed that check.
    ''' </summary>
    Private Sub txtFldGrossValuation_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFldGrossValuation.LostFocus
        If ValidateValue(txtFldGrossValuation) Then
            RaiseEvent LostFocusOnTextBox(CType(txtFldGrossValuation.Text, Decimal))
        End If
    End Sub

    ''' <summary>
    ''' Raises the same event as the gross valuation, so a handler receives only the value and
    ''' cannot tell which field it came from.
    ''' </summary>
    Private Sub txtFldPaymentNotices_LostFocus(sender As Object, e As EventArgs) Handles txtFldPaymentNotices.LostFocus
        If ValidateValue(txtFldPaymentNotices) Then
            RaiseEvent LostFocusOnTextBox(CType(txtFldPaymentNotices.Text, Decimal))
        End If
    End Sub

    ''' <summary>
    ''' TextChanged also fires when code assigns these properties, so loading values raises Dirty
    ''' too. RetentionPercentage and SubTotal are not wired to this handler.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFldGrossValuation.TextChanged, txtFldPaymentNotices.TextChanged, txtFldNetAmount.TextChanged
        RaiseEvent Dirty()
    End Sub

    Private Sub SetFontStyle(ByVal txtBox As System.Windows.Forms.Label, ByVal Style As System.Drawing.FontStyle)

        txtBox.Font = New Font("Arial", 10, Style, Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub
    ''' <summary>
    ''' The False branch never resets ReadOnly or BorderStyle, so once a True call has locked the
    ''' fields, a later False call leaves them locked.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)

        ' Falls back to a new default palette when the caller passes none.
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If

        If isIssued = False Then
            txtFldGrossValuation.BackColor = Color.White

            ' Both branches clear both issued flags on the amount-payable button, so it behaves
            ' the same in either theme.
            txtFldAmountPayable.IsReallyIssued = False
            txtFldAmountPayable.Issued = False

            txtFldNetAmount.BackColor = objCP.BlueBackground
            txtNetAmountInWords.BackColor = objCP.BlueBackground
            txtNetAmountInWords.Font = New Font("Arial", 10, FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))

        Else
            txtFldGrossValuation.BackColor = Color.White
            txtFldGrossValuation.BorderStyle = BorderStyle.None
            txtFldGrossValuation.ReadOnly = True

            txtFldAmountPayable.IsReallyIssued = False
            txtFldAmountPayable.Issued = False

            txtFldPaymentNotices.BorderStyle = BorderStyle.None
            ' Inside this branch isIssued is True, so the notices box always ends up read-only
            ' here.
            txtFldPaymentNotices.ReadOnly = isIssued


            txtFldNetAmount.BackColor = Color.White

            txtNetAmountInWords.BackColor = Color.White
            txtNetAmountInWords.Font = New Font("Arial", 10, FontStyle.Underline, Drawing.GraphicsUnit.Point, CType(0, Byte))
        End If

    End Sub

    ''' <summary>
    ''' Forwards the button click to the host, which owns the retention options form.
    ''' </summary>
    Private Sub txtFldAmountPayable_ButtonClicked(sender As CAFgen_Button) Handles txtFldAmountPayable.ButtonClicked
        RaiseEvent ShowRetentionOptionsForm()
    End Sub


End Class
