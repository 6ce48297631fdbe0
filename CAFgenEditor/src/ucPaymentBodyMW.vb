' A WinForms user control shows the payment section of a certificate. It exposes the money fields
' as string properties and picks the certificate wording from the form type and the revision flag.
' It reports edits to the host through three events: a validated decimal when a field loses focus,
' Dirty on text changes, and a request for the retention options form. is2011Revision must be set
' before isPenultimate, because the wording reads the stored flag. LoadTheme switches the fields
' between the editable look and the issued, read-only look.
Imports System.Windows.Forms
Imports System.Drawing
Imports CAFgenEditor.modPublicMethods
Imports CAFgenConsts.modPublicValues
Imports SynoNia


Public Class ucPaymentBodyMW

    Friend Event LostFocusOnTextBox(ByVal value As Decimal)
    Friend Event Dirty()
    Friend Event ShowRetentionOptionsForm()

    ''' <summary>
    ''' Set only through is2011Revision, which also toggles the payment-notice and calculation
    ''' controls.
    ''' </summary>
    Private mbln_is2011Revision As Boolean = False

    ' added for the 2011 revision
    Friend WriteOnly Property isPenultimate(ByVal formType As FormType, ByVal clauseWords As String) As Boolean
        Set(value As Boolean)
            Dim str As String

            ' The penultimate wording is used only before the 2011 revision. With the 2011 flag
            ' set, a True value falls through to the interim wording below.
            If value = True And mbln_is2011Revision = False Then
                txtCertificate.Text = "This penultimate certificate"
                ' Every path sets txtClause to clauseWords. The form type only decides whether
                ' Label6 is shown. Label6 is never hidden here, so once shown it stays visible.
                If formType = FormType.InterimMW05 OrElse formType = FormType.InterimMWD05 OrElse formType = FormType.InterimMW11 OrElse formType = FormType.InterimMWD11 Or
                    formType = FormType.InterimMWSCOT05 OrElse formType = FormType.InterimMWDSCOT05 OrElse formType = FormType.InterimMWSCOT11 OrElse formType = FormType.InterimMWDSCOT11 Then

                    txtClause.Text = clauseWords
                    Label6.Visible = True

                Else
                    txtClause.Text = clauseWords
                End If

            Else

                ' DB forms get their own application wording and leave early, so the
                ' revision-based wording below never applies to them.
                If formType = FormType.InterimDB05 OrElse formType = FormType.InterimDB11 Then
                    txtCertificate.Text = "This application for Interim Payment for"
                    txtClause.Text = clauseWords
                    Label6.Visible = True
                    Exit Property
                End If

                ' For example, with the flag True and FormType.InterimMW11, the text becomes the
                ' interim certificate wording. MW11 is in the list below, so Label6 is also shown.
                If mbln_is2011Revision = True Then
                    str = "This interim certificate of progress payment"
                Else
                    str = "This certificate of progress payment"
                End If

                txtCertificate.Text = str

                ' The DB types in this list cannot reach here, since they exit above. In practice
                ' only the MW types decide Label6 on this path.
                If formType = FormType.InterimMW05 OrElse formType = FormType.InterimMWD05 OrElse formType = FormType.InterimMW11 OrElse formType = FormType.InterimMWD11 Or _
                    formType = FormType.InterimMWSCOT05 OrElse formType = FormType.InterimMWDSCOT05 OrElse formType = FormType.InterimMWSCOT11 OrElse formType = FormType.InterimMWDSCOT11 Or _
                    formType = FormType.InterimDB05 OrElse formType = FormType.InterimDB11 Then

                    txtClause.Text = clauseWords
                    Label6.Visible = True

                Else
                    txtClause.Text = clauseWords
                End If
            End If
        End Set
    End Property

    Friend Property GrossValuation() As String
        Get
            Return txtFldGrossValuation.Text
        End Get
        Set(ByVal value As String)
            txtFldGrossValuation.Text = value
        End Set
    End Property

    Friend Property RetentionPercentage() As String
        Get
            Return txtFldRetentionPercentage.Text
        End Get
        Set(ByVal value As String)
            txtFldRetentionPercentage.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the caption of the CAFgen_Button control rather than a text box. Edits
    ''' there do not raise Dirty.
    ''' </summary>
    Friend Property AmountPayable() As String
        Get
            Return txtFldAmountPayable.Caption
        End Get
        Set(ByVal value As String)
            txtFldAmountPayable.Caption = value
        End Set
    End Property

    Friend WriteOnly Property PreviousCertified() As String
        Set(ByVal value As String)
            txtFldPreviousCertified.Text = value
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
        Set(ByVal value As String)
            txtFldPaymentNotices.Text = value
        End Set
    End Property

    Friend WriteOnly Property AmountInWords() As String
        Set(ByVal value As String)
            txtNetAmountInWords.Text = value
        End Set
    End Property

#Region "Revision 2011"
    Public WriteOnly Property is2011Revision() As Boolean
        Set(ByVal value As Boolean)

            ' The flag is stored before the visibility changes. The payment-notice field, its
            ' labels and the fifth currency label appear only for the 2011 revision.
            mbln_is2011Revision = value

            Me.txtFldPaymentNotices.Visible = mbln_is2011Revision
            Me.lblPaymentNotices1.Visible = mbln_is2011Revision
            Me.lblPaymentNotices2.Visible = mbln_is2011Revision
            Me.lblPoundBodyMW5.Visible = mbln_is2011Revision

            Me.lblCalculation.Visible = mbln_is2011Revision

        End Set
    End Property
#End Region

    Friend WriteOnly Property CurrencyValue1() As String
        Set(ByVal value As String)
            ' The same currency text goes to all five currency labels, so they always match.
            Me.lblPoundBodyMW1.Text = value
            Me.lblPoundBodyMW2.Text = value
            Me.lblPoundBodyMW3.Text = value
            Me.lblPoundBodyMW4.Text = value
            Me.lblPoundBodyMW5.Text = value
        End Set
    End Property

    Private Sub txtFldGrossValuation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldGrossValuation.LostFocus

        ' CDec runs only after ValidateValue accepts the field. The event carries the parsed
        ' amount, not the raw text.
        If modPublicMethods.ValidateValue(txtFldGrossValuation) Then
            RaiseEvent LostFocusOnTextBox(CDec(txtFldGrossValuation.Text))
        End If

    End Sub

    Private Sub txtFldPaymentNotices_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldPaymentNotices.LostFocus

        If modPublicMethods.ValidateValue(txtFldPaymentNotices) Then
            RaiseEvent LostFocusOnTextBox(CDec(txtFldPaymentNotices.Text))
        End If

    End Sub

    ''' <summary>
    ''' One handler covers the net amount, gross valuation and payment-notice fields. Any change to
    ''' them, including one made through the property setters, raises Dirty.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFldNetAmount.TextChanged, txtFldGrossValuation.TextChanged, txtFldPaymentNotices.TextChanged
        RaiseEvent Dirty()
    End Sub

    Private Sub SetFontStyle(ByVal txtBox As Label, ByVal Style As FontStyle)
        ' Replaces the label's font with a new 10-point Times New Roman in the given style.
        txtBox.Font = New Font("Times New Roman", 10, Style, GraphicsUnit.Point, 0)
    End Sub

    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)

        ' Without a supplied palette, a default ColourPalette gives the blue background.
        If IsNothing(objCP) Then objCP = New ColourPalette

        ' Not issued: fields keep their borders and stay editable, and the net amount is shown on
        ' the palette blue.
        If isIssued = False Then

            txtFldGrossValuation.BackColor = Color.White

            txtFldAmountPayable.IsReallyIssued = False
            txtFldAmountPayable.Issued = False

            txtFldNetAmount.BackColor = objCP.BlueBackground

            txtNetAmountInWords.BackColor = objCP.BlueBackground
            txtNetAmountInWords.Font = New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point, 0)

        Else

            txtFldGrossValuation.BackColor = Color.White
            txtFldGrossValuation.BorderStyle = Windows.Forms.BorderStyle.None
            txtFldGrossValuation.ReadOnly = True

            txtFldAmountPayable.IsReallyIssued = False
            txtFldAmountPayable.Issued = False

            txtFldPaymentNotices.BorderStyle = Windows.Forms.BorderStyle.None
            ' This branch runs only when isIssued is True, so the field is always made read-only
            ' here.
            txtFldPaymentNotices.ReadOnly = isIssued

            txtFldNetAmount.BackColor = Color.White
            txtNetAmountInWords.BackColor = Color.White
            ' Issued output shows the amount in words underlined on white instead of plain on
            ' blue.
            txtNetAmountInWords.Font = New Font("Arial", 10, FontStyle.Underline, GraphicsUnit.Point, 0)
        End If

    End Sub
    ''' <summary>
    ''' The button on the amount-payable control does not act itself. It asks the host, through this
    ''' event, to show the retention options form.
    ''' </summary>
    Private Sub txtFldAmountPayable_ButtonClicked(ByVal sender As CAFgen_Button) Handles txtFldAmountPayable.ButtonClicked
        RaiseEvent ShowRetentionOptionsForm()
    End Sub
End Class
