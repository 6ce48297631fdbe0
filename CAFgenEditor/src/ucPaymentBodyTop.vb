' A user control for the top of a payment body that holds a reimbursement amount, two sub-total
' rows, a previously certified total and payment notices, exposes their text as string properties
' and passes focus and text changes to its host as events. Which control backs Reimbursement
' depends on stage-payment mode, which WeAreStagePayment switches on for good. So that call should
' come before Reimbursement is read or written. The is2011Revision and is2016 setters adjust
' visibility and layout. LoadTheme sets colours and editability from the issued state.
Imports CAFgenConsts

Public Class ucPaymentBodyTop
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

#Region "Events"
    ''' <summary>
    ''' LostFocusOnTextBox comes from the normal reimbursement field, while ReimbursementLostFocus
    ''' passes the stage-payment amount box itself to the handler.
    ''' </summary>
    Friend Event LostFocusOnTextBox()
    Friend Event ValueChanged()
    Friend Event OpenReimburseForm(ByVal button As SynoNia.CAFgen_Button)
    Friend Event ReimbursementLostFocus(ByVal txtbox As System.Windows.Forms.TextBox)
#End Region

#Region "Variables"
    ''' <summary>
    ''' Chooses which control backs Reimbursement; only WeAreStagePayment sets it, and nothing here
    ''' clears it.
    ''' </summary>
    Private m_blnIsStagePayment As Boolean
    Private mbln_is2011Revision As Boolean = False
#End Region


#Region "Properties"
    Public WriteOnly Property is2011Revision() As Boolean
        Set(ByVal Value As Boolean)
            mbln_is2011Revision = Value
            ' The payment-notice box, its two labels and its currency label are shown or hidden
            ' together.
            txtFldPaymentNotices.Visible = mbln_is2011Revision
            lblPaymentNotices1.Visible = mbln_is2011Revision
            lblPaymentNotices2.Visible = mbln_is2011Revision
            lblPoundBodyTop4.Visible = mbln_is2011Revision
        End Set
    End Property
    Public WriteOnly Property is2016() As Boolean
        Set(ByVal Value As Boolean)
            lblLess1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblLess2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblPaymentNotices1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblPaymentNotices2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblReimbursement.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblSubTotal.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblTotalPrevCertified.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            lblSubTotal2.Visible = True
            lblFldSubTotal2.Visible = True
            lblPoundBodyTop5.Visible = True
            lblPaymentNotices1.Location = New System.Drawing.Point(32, 104)
            lblPaymentNotices2.Location = New System.Drawing.Point(64, 103)
            lblPoundBodyTop4.Location = New System.Drawing.Point(0, 101)
            txtFldPaymentNotices.Location = New System.Drawing.Point(15, 99)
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

    Friend Property Reimbursement() As String
        Get
            ' In normal mode the value is the caption of txtFldReimbursement; in stage mode it is
            ' the text of txtMyAmount.
            If Not m_blnIsStagePayment Then
                Return txtFldReimbursement.Caption
            Else
                If ValidateValue(txtMyAmount) Then
                    Return txtMyAmount.Text
                Else
                    ' When ValidateValue rejects the stage amount, callers get "0.00" instead of
                    ' the raw text.
                    Return "0.00"
                End If
            End If
        End Get
        Set(ByVal Value As String)
            ' A value set before WeAreStagePayment goes to txtFldReimbursement, which the getter
            ' stops reading once stage mode is on.
            If Not m_blnIsStagePayment Then
                txtFldReimbursement.Caption = Value
            Else
                txtMyAmount.Text = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SubTotal2 is backed by the first sub-total field, and SubTotal3 by the second sub-total row
    ''' that is2016 makes visible.
    ''' </summary>
    Friend Property SubTotal2() As String
        Get
            Return txtFldSubTotal.Text
        End Get
        Set(ByVal Value As String)
            txtFldSubTotal.Text = Value
        End Set
    End Property

    Friend Property SubTotal3() As String
        Get
            Return lblFldSubTotal2.Text
        End Get
        Set(ByVal Value As String)
            lblFldSubTotal2.Text = Value
        End Set
    End Property

    Friend Property PreviousCertified() As String
        Get
            Return txtFldPreviousCertified.Text
        End Get
        Set(ByVal Value As String)
            txtFldPreviousCertified.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' One symbol is written to all five currency labels, so every amount row shows the same
    ''' currency.
    ''' </summary>
    Friend WriteOnly Property CurrencyValue1() As String
        Set(ByVal Value As String)
            lblPoundBodyTop1.Text = Value
            lblPoundBodyTop2.Text = Value
            lblPoundBodyTop4.Text = Value 'payment notices
            lblPoundBodyTop3.Text = Value 'previous certified
            lblPoundBodyTop5.Text = Value 'sub-total
        End Set
    End Property
#End Region

#Region "Procedures"
    Private Sub txtFldReimbursement_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldReimbursement.LostFocus

        RaiseEvent LostFocusOnTextBox()

    End Sub

    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        ' With no palette passed in, a new default ColourPalette supplies the blue background.
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette

        If Not isIssued Then
            txtFldSubTotal.BackColor = objCP.BlueBackground
            txtFldPreviousCertified.BackColor = objCP.BlueBackground
            lblFldSubTotal2.BackColor = objCP.BlueBackground
        Else
            txtFldSubTotal.BackColor = System.Drawing.Color.White
            lblFldSubTotal2.BackColor = System.Drawing.Color.White
            txtFldPreviousCertified.BackColor = System.Drawing.Color.White
            ' When issued, the notices box also loses its border so it reads like a label.
            txtFldPaymentNotices.BorderStyle = System.Windows.Forms.BorderStyle.None
            txtFldPaymentNotices.ReadOnly = True
        End If
        txtFldReimbursement.Issued = isIssued
        ' This runs after both branches, so a box that was made read-only by an earlier issued
        ' theme becomes editable again when isIssued is False.
        txtFldPaymentNotices.ReadOnly = isIssued
    End Sub

    Private Sub OpenReimburseClicked(ByVal button As SynoNia.CAFgen_Button) Handles txtFldReimbursement.ButtonClicked
        RaiseEvent OpenReimburseForm(button)
    End Sub

    Public Sub WeAreStagePayment()
        m_blnIsStagePayment = True
        ' The plain amount box replaces the reimbursement field on screen, matching the switch in
        ' the Reimbursement property.
        txtMyAmount.Visible = True
        txtFldReimbursement.Visible = False
    End Sub

    Private Sub txtMyAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMyAmount.LostFocus
        RaiseEvent ReimbursementLostFocus(CType(sender, System.Windows.Forms.TextBox))
    End Sub
    Private Sub txtMyAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMyAmount.TextChanged
        ' Fires on every keystroke without validation, unlike the payment-notices box, which
        ' raises ValueChanged only on losing focus and only if ValidateValue accepts it.
        RaiseEvent ValueChanged()
    End Sub
    Private Sub txtFldPaymentNotices_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFldPaymentNotices.LostFocus
        If ValidateValue(txtFldPaymentNotices) Then
            RaiseEvent ValueChanged()
        End If
    End Sub

    Public Sub DisableGenAmount()
        ' Only the stage-payment amount box is disabled; the normal reimbursement field is
        ' unaffected.
        txtMyAmount.Enabled = False
    End Sub
    Private Sub ucPaymentBodyTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' Right-aligns both sub-total labels to the right edge of pnlLeft on every paint, e.g.
        ' panel width 200 and label width 80 give Left 120, so labels resized by the is2016 font
        ' change stay flush.
        lblSubTotal.Left = pnlLeft.Width - lblSubTotal.Width
        lblSubTotal2.Left = pnlLeft.Width - lblSubTotal2.Width
    End Sub
#End Region

End Class
