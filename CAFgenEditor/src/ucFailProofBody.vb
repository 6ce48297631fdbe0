' A user control for a form body that exposes its certificate number, date and payment fields as
' properties and passes its child controls' activity up to the host as events. Typing in the
' payment box raises Dirty, and a button click on the certificate field raises ShowList. Payment
' is held as text: the setter formats the value and the getter parses it back in the current
' culture.
Imports SynoNia
Public Class ucFailProofBody

    Friend Event LostFocusOnTextBox(ByVal value As Decimal)

    Friend Event Dirty() 'Used to tell the control it needs to save
    Friend Event ShowList(ByVal button As CAFgen_Button)

    Friend Property CertificateNo() As String
        Get
            ' The certificate number is kept in the field's Caption, not its Text.
            Return txtFldCertificateNo.Caption
        End Get
        Set(ByVal Value As String)
            txtFldCertificateNo.Caption = Value
        End Set
    End Property

    Friend Property CertificateDate() As String
        Get
            Return lblFldDate.Text
        End Get
        Set(ByVal Value As String)
            lblFldDate.Text = Value
        End Set
    End Property

    Friend Property Payment() As Decimal
        Get
            ' Text that does not parse as a number returns zero.
            Dim result As Decimal
            ' NumberStyles.Any also accepts currency symbols, group separators and parentheses, so
            ' "(1,250.50)" in an en-GB culture reads as -1250.50.
            If Decimal.TryParse(txtFldPayment.Text, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.CurrentCulture, result) Then Return result
            Return 0D
        End Get
        Set(ByVal Value As Decimal)
            txtFldPayment.Text = CAFgenConsts.FormatValue(Value)
        End Set
    End Property

    Friend WriteOnly Property isFormIssued() As Boolean
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Friend WriteOnly Property CurrencyValue1() As String
        Set(ByVal Value As String)
            lblPoundPanel1.Text = Value
        End Set
    End Property


    Public Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal colPal As ColourPalette = Nothing)
        If colPal Is Nothing Then colPal = New ColourPalette
        ' The certificate field's Issued flag is the only child state set from isIssued.
        txtFldCertificateNo.Issued = isIssued
    End Sub

    Private Sub CertClicked(ByVal button As CAFgen_Button) Handles txtFldCertificateNo.ButtonClicked
        ' Passes the clicked button on, so the host chooses which list to show.
        RaiseEvent ShowList(button)
    End Sub

    Private Sub txtFldPayment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldPayment.LostFocus
        ValidateValue(sender)
    End Sub

    Private Sub AnyEditibleText_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFldPayment.TextChanged
        ' This also fires when the Payment setter writes formatted text, not only when the user
        ' types.
        RaiseEvent Dirty()
    End Sub
End Class
