' Shows the upper block of a payment body: payment notices, reimbursement, subtotals, the
' previously certified amount and a set of currency labels. String properties read and write the
' text of these controls directly. Reimbursement is backed by either the reimbursement field's
' caption or the txtMyAmount text box, depending on whether WeAreStagePayment has been called, so
' that call should come before Reimbursement is used. Focus loss, edits and the reimbursement
' button click are passed on to the host as events, and LoadTheme sets colours and read-only state
' from the issued flag.
Imports System.ComponentModel
Imports SynoNia

Partial Public Class ucPaymentBodyTopDB16

    Friend Event LostFocusOnTextBox()
    Friend Event ValueChanged()
    Friend Event OpenReimburseForm(ByVal button As CAFgen_Button)
    Friend Event ReimbursementLostFocus(ByVal txtbox As TextBox)

    ''' <summary>
    ''' Stays False until WeAreStagePayment runs, and picks which control backs Reimbursement.
    ''' </summary>
    Dim m_blnIsStagePayment As Boolean

    Private mbln_is2011Revision As Boolean = False

    ''' <summary>
    ''' Shows or hides the whole payment notices row, including its currency label lblPoundBodyTop4.
    ''' </summary>
    Public WriteOnly Property is2011Revision() As Boolean
        Set(ByVal NewValue As Boolean)
            mbln_is2011Revision = NewValue
            txtFldPaymentNotices.Visible = NewValue
            lblPaymentNotices1.Visible = NewValue
            lblPaymentNotices2.Visible = NewValue
            lblPoundBodyTop4.Visible = NewValue
        End Set
    End Property

    ''' <summary>
    ''' Any assignment, True or False, applies these fonts and shows the second subtotal row.
    ''' Because lblPoundBodyTop4 is also toggled by is2011Revision, whichever property is set last
    ''' decides whether it is visible.
    ''' </summary>
    Public WriteOnly Property is2016 As Boolean
        Set(ByVal NewValue As Boolean)
            lblLess1.Font = New Font("Arial", 9, FontStyle.Italic)
            lblLess2.Font = New Font("Arial", 9, FontStyle.Italic)
            lblPaymentNotices1.Font = New Font("Arial", 9, FontStyle.Italic)
            lblPaymentNotices2.Font = New Font("Arial", 9, FontStyle.Regular)
            lblReimbursement.Font = New Font("Arial", 9, FontStyle.Regular)
            lblSubTotal.Font = New Font("Arial", 9, FontStyle.Regular)
            lblTotalPrevCertified.Font = New Font("Arial", 9, FontStyle.Regular)
            lblSubTotal2.Visible = True
            lblFldSubTotal2.Visible = True
            lblPoundBodyTop4.Visible = True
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

    ''' <summary>
    ''' In non-stage mode the caption is returned as is. In stage mode, text that ValidateValue
    ''' rejects comes back as "0.00".
    ''' </summary>
    Friend Property Reimbursement() As String
        Get
            If Not m_blnIsStagePayment Then
                Return txtFldReimbursement.Caption
            Else
                If ValidateValue(txtMyAmount) Then
                    Return txtMyAmount.Text
                Else
                    Return "0.00"
                End If
            End If
        End Get
        Set(ByVal value As String)
            ' Only the active control is written, so the hidden one keeps its earlier value.
            If Not m_blnIsStagePayment Then
                txtFldReimbursement.Caption = value
            Else
                txtMyAmount.Text = value
            End If
        End Set
    End Property

    Friend Property SubTotal2() As String
        Get
            Return txtFldSubTotal.Text
        End Get
        Set(ByVal value As String)
            txtFldSubTotal.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by lblFldSubTotal2, which is only made visible by setting is2016.
    ''' </summary>
    Friend Property SubTotal3() As String
        Get
            Return lblFldSubTotal2.Text
        End Get
        Set(ByVal value As String)
            lblFldSubTotal2.Text = value
        End Set
    End Property

    Friend Property PreviousCertified() As String
        Get
            Return txtFldPreviousCertified.Text
        End Get
        Set(ByVal value As String)
            txtFldPreviousCertified.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The same currency text is copied to all five currency labels.
    ''' </summary>
    Friend WriteOnly Property CurrencyValue1() As String
        Set(ByVal value As String)
            lblPoundBodyTop1.Text = value
            lblPoundBodyTop2.Text = value
            lblPoundBodyTop4.Text = value
            lblPoundBodyTop3.Text = value
            lblPoundBodyTop5.Text = value
        End Set
    End Property
   
    Private Sub txtFldReimbursement_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFldReimbursement.LostFocus
        RaiseEvent LostFocusOnTextBox()
    End Sub

    ''' <summary>
    ''' With no palette passed, a new default ColourPalette is used. In both branches the notices
    ''' box ends up read-only exactly when isIssued is True, because of the assignment after the If
    ''' block.
    ''' </summary>
    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then objCP = New ColourPalette
        If Not isIssued Then
            txtFldSubTotal.BackColor = objCP.BlueBackground
            txtFldPreviousCertified.BackColor = objCP.BlueBackground
            lblFldSubTotal2.BackColor = objCP.BlueBackground

        Else
            txtFldSubTotal.BackColor = Color.White
            lblFldSubTotal2.BackColor = Color.White
            txtFldPreviousCertified.BackColor = Color.White
            txtFldPaymentNotices.BorderStyle = BorderStyle.None
            txtFldPaymentNotices.ReadOnly = True

        End If
        ' Passes the issued state on to the reimbursement field.
        txtFldReimbursement.Issued = isIssued
        txtFldPaymentNotices.ReadOnly = isIssued
    End Sub

    Private Sub OpenReimburseClicked(ByVal button As CAFgen_Button) Handles txtFldReimbursement.ButtonClicked
        RaiseEvent OpenReimburseForm(button)
    End Sub

    ''' <summary>
    ''' A one-way switch: nothing in this class sets the flag back or restores the reimbursement
    ''' field.
    ''' </summary>
    Public Sub WeAreStagePayment()
        m_blnIsStagePayment = True
        txtMyAmount.Visible = True
        txtFldReimbursement.Visible = False
    End Sub

    Private Sub txtMyAmount_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMyAmount.LostFocus
        ' The sender is txtMyAmount, so the cast to TextBox holds.
        RaiseEvent ReimbursementLostFocus(CType(sender, System.Windows.Forms.TextBox))
    End Sub

    ''' <summary>
    ''' Raised on every keystroke, without validation, unlike the notices box.
    ''' </summary>
    Private Sub txtMyAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMyAmount.TextChanged
        RaiseEvent ValueChanged()
    End Sub

    Private Sub txtFldPaymentNotices_LostFocus(sender As Object, e As EventArgs) Handles txtFldPaymentNotices.LostFocus
        ' ValueChanged is raised only when ValidateValue accepts the notices text.
        If ValidateValue(txtFldPaymentNotices) Then
            RaiseEvent ValueChanged()
        End If
    End Sub

    Public Sub DisableGenAmount()
        txtMyAmount.Enabled = False
    End Sub

    ''' <summary>
    ''' Right-aligns both subtotal labels to pnlLeft's right edge on every paint, so they follow
    ''' resizing. For example, a panel 200 wide and a label 80 wide gives Left = 120.
    ''' </summary>
    Private Sub ucPaymentBodyTopDB16_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        lblSubTotal.Left = pnlLeft.Width - lblSubTotal.Width
        lblSubTotal2.Left = pnlLeft.Width - lblSubTotal2.Width
    End Sub
End Class
