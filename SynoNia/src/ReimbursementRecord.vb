' A user control that shows one reimbursement certificate as a row of text boxes: certificate
' number, date, advance payment, previous total, this reimbursement, cumulative total and
' outstanding amount. The Decimal properties parse and format that text. When the
' this-reimbursement box loses focus, its entry is validated, RecalculateSum derives the
' cumulative and outstanding amounts, and LostFocusOnTextBox is raised. Any text change in that
' box raises Dirty. LoadTheme sets colours and editability from the issued flag.
Option Explicit On 

Public Class ReimbursementRecord
    Inherits System.Windows.Forms.UserControl

    Public Event LostFocusOnTextBox()
    Public Event Activated(ByVal sender As ReimbursementRecord)
    Public Event Dirty()

    Private m_blnIsIssued As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Because the date is set last, a date CDate cannot read leaves every other field already
    ''' filled.
    ''' </summary>
    Public Sub New(ByVal certificateID As String, ByVal certificateDate As String, _
                    ByVal advancePayment As Decimal, ByVal previousReimb As Decimal, _
                    ByVal appReimbursement As Decimal, ByVal cumReimbursement As Decimal, _
                    ByVal amountOutstanding As Decimal, _
                     ByVal isIssued As Boolean, ByVal objCP As ColourPalette)
        MyBase.New()

        Me.InitializeComponent()
        Try
            Me.txtCertificateNum.Text = certificateID

            Me.txtAdvancePayment.Text = FormatValue(advancePayment)

            Me.txtTotPreviousReimb.Text = FormatValue(previousReimb)
            Me.txtAppReimbursement.Text = FormatValue(appReimbursement)
            Me.txtCumulativeReimb.Text = FormatValue(cumReimbursement)
            Me.txtOutstanding.Text = FormatValue(amountOutstanding)

            ' If the date cannot be converted, the date field keeps its designer
            ' default. LoadTheme still runs below.
            Me.txtCertificateDate.Text = FormatDateTime(CDate(certificateDate), DateFormat.ShortDate)

        Catch ex As Exception
            ' do nothing
        End Try

        ' LoadTheme runs outside the Try, so colours and the issued flag are applied even when
        ' filling the fields fails; LoadTheme also stores the flag itself.
        LoadTheme(isIssued, objCP)
        Me.m_blnIsIssued = isIssued
    End Sub

    ''' <summary>
    ''' Text that IsNumeric rejects reads as 0, so "abc" gives 0 instead of an exception; the other
    ''' Decimal getters call CDec directly and throw on such text.
    ''' </summary>
    Public Property ThisReimbursement() As Decimal
        Get

            Dim decThisReimbursement As Decimal
            If IsNumeric(Me.txtAppReimbursement.Text) Then
                decThisReimbursement = CDec(Me.txtAppReimbursement.Text)
            Else
                decThisReimbursement = 0
            End If
            Return decThisReimbursement

        End Get

        Set(ByVal value As Decimal)
            ' The setter formats through FormatValue, so 1234.5 shows as "1,234.50" and raises
            ' Dirty through TextChanged.
            Me.txtAppReimbursement.Text = Me.FormatValue(value)
        End Set
    End Property

    Public Property CertificateNumber() As String
        Get
            CertificateNumber = Me.txtCertificateNum.Text
        End Get

        Set(ByVal Value As String)
            ' The value is shown as given.
            Me.txtCertificateNum.Text = Value
        End Set
    End Property

    Public Property CertificateDate() As String
        Get
            CertificateDate = Me.txtCertificateDate.Text
        End Get

        Set(ByVal Value As String)
            Me.txtCertificateDate.Text = Value
        End Set
    End Property

    Public Property AdvancePayment() As Decimal
        Get
            ' CDec throws when the box holds non-numeric text.
            AdvancePayment = CDec(txtAdvancePayment.Text)
        End Get

        Set(ByVal Value As Decimal)
            Me.txtAdvancePayment.Text = FormatValue(Value)
        End Set
    End Property

    Public Property PreviousReimbursement() As Decimal
        Get
            PreviousReimbursement = CDec(txtTotPreviousReimb.Text)
        End Get

        Set(ByVal Value As Decimal)
            Me.txtTotPreviousReimb.Text = FormatValue(Value)
        End Set
    End Property

    Public Property CumulativeReimbursement() As Decimal
        Get
            CumulativeReimbursement = CDec(Me.txtCumulativeReimb.Text)
        End Get
        Set(ByVal value As Decimal)
            Me.txtCumulativeReimb.Text = FormatValue(value)
        End Set
    End Property

    Public Property AmountOutstanding() As Decimal
        Get
            AmountOutstanding = CDec(Me.txtOutstanding.Text)
        End Get
        Set(ByVal value As Decimal)
            Me.txtOutstanding.Text = FormatValue(value)
        End Set
    End Property

    Public Property IsIssued() As Boolean
        Get
            ' this will tell us whether the reimbursement records
            ' are currently issued or not.
            Return m_blnIsIssued
        End Get
        Set(ByVal value As Boolean)
            m_blnIsIssued = value
        End Set
    End Property

    ''' <summary>
    ''' When issued, every panel and box turns grey and the reimbursement box becomes borderless and
    ''' read-only. Otherwise everything is white except the cumulative and outstanding boxes, which
    ''' use the palette's blue, and the reimbursement box becomes writable.
    ''' </summary>
    Public Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)
        ' modify form appearance depending on document status
        Me.m_blnIsIssued = isIssued

        ' Without a palette, a new default ColourPalette supplies the colours.
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If

        If isIssued = True Then
            ' use grey
            Me.pnlAdvancePayment.BackColor = objCP.CAF_Gray2

            Me.pnlAppReimbursement.BackColor = objCP.CAF_Gray2
            Me.pnlCertificateDate.BackColor = objCP.CAF_Gray2
            Me.pnlCertificateNum.BackColor = objCP.CAF_Gray2
            Me.pnlCumulativeReimb.BackColor = objCP.CAF_Gray2
            Me.pnlOutstanding.BackColor = objCP.CAF_Gray2

            Me.pnlTotPreviousReimb.BackColor = objCP.CAF_Gray2

            Me.txtAdvancePayment.BackColor = objCP.CAF_Gray2
            Me.txtAppReimbursement.BackColor = objCP.CAF_Gray2
            Me.txtCertificateDate.BackColor = objCP.CAF_Gray2
            Me.txtCertificateNum.BackColor = objCP.CAF_Gray2
            Me.txtCumulativeReimb.BackColor = objCP.CAF_Gray2
            Me.txtOutstanding.BackColor = objCP.CAF_Gray2
            Me.txtTotPreviousReimb.BackColor = objCP.CAF_Gray2

            Me.txtAppReimbursement.BorderStyle = BorderStyle.None
            Me.txtAppReimbursement.ReadOnly = True
        Else
            ' nicer raw white  
            With System.Drawing.Color.White

                Me.pnlAdvancePayment.BackColor = .White

                Me.pnlAppReimbursement.BackColor = .White
                Me.pnlCertificateDate.BackColor = .White
                Me.pnlCertificateNum.BackColor = .White
                Me.pnlCumulativeReimb.BackColor = .White
                Me.pnlOutstanding.BackColor = .White

                Me.pnlTotPreviousReimb.BackColor = .White

                Me.txtCertificateDate.BackColor = .White
                Me.txtCertificateNum.BackColor = .White
                Me.txtTotPreviousReimb.BackColor = .White

                Me.txtAdvancePayment.BackColor = .White
                Me.txtCumulativeReimb.BackColor = objCP.BlueBackground
                Me.txtOutstanding.BackColor = objCP.BlueBackground
                Me.txtAppReimbursement.BackColor = .White

            End With

            Me.txtAppReimbursement.ReadOnly = False
        End If

        objCP = Nothing

    End Sub

    ''' <summary>
    ''' This fires on programmatic changes too: the constructor, the ThisReimbursement setter and
    ''' the reset to 0 in RecalculateSum. During construction no caller can have subscribed yet.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAppReimbursement.TextChanged
        RaiseEvent Dirty()
    End Sub

    Private Function FormatValue(ByVal value As Decimal) As String
        ' Rounds to two decimals with thousands grouping: 1500 gives "1,500.00" and -2.5 gives
        ' "-2.50".
        Return Format(value, "#,##0.00")
    End Function

    ''' <summary>
    ''' Non-numeric text is replaced by "0.00", selected, focused and reported, and the function
    ''' returns False. Numeric text is rewritten in standard format, so "1500" becomes "1,500.00",
    ''' and it returns True. If an exception is caught, the function returns its default, False.
    ''' </summary>
    Private Function ValidateValue(ByVal textbox As TextBox) As Boolean
        Try
            If Not IsNumeric(textbox.Text) Then
                textbox.Text = "0.00"
                textbox.SelectAll()
                textbox.Focus()
                MessageBox.Show("Please enter a numeric value.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            Else
                textbox.Text = FormatValue(CDec(textbox.Text))
                Return True
            End If
        Catch Ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Derives the cumulative total as previous plus entered, then outstanding as advance minus
    ''' cumulative. With an advance of 10,000 and 6,000 previous, entering 3,000 gives 9,000
    ''' cumulative and 1,000 outstanding. A cumulative total equal to the advance is allowed.
    ''' </summary>
    Public Sub RecalculateSum()
        Dim decCumulativeSum As Decimal
        Dim decEnteredSum As Decimal
        Dim decPreviousReimbursement As Decimal
        Dim decAdvancePayment As Decimal
        Dim decAmountOutstanding As Decimal

        decEnteredSum = Me.ThisReimbursement
        decPreviousReimbursement = Me.PreviousReimbursement
        decAdvancePayment = Me.AdvancePayment

        decCumulativeSum = decPreviousReimbursement + decEnteredSum

        ' Entering 5,000 in that example gives 11,000, which exceeds 10,000. The user is warned,
        ' the entry is reset to 0, cumulative falls back to 6,000 and outstanding becomes 4,000.
        If decCumulativeSum > Me.AdvancePayment Then
            MessageBox.Show("The cumulative reimbursement amount cannot exceed amount of advance payment.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)

            Me.ThisReimbursement = 0
            decCumulativeSum = decPreviousReimbursement
        End If

        decAmountOutstanding = decAdvancePayment - decCumulativeSum
        Me.txtCumulativeReimb.Text = FormatValue(decCumulativeSum)
        Me.txtOutstanding.Text = FormatValue(decAmountOutstanding)
    End Sub

    ''' <summary>
    ''' Recalculation and the event happen only for a valid entry; an invalid one is left as "0.00"
    ''' with the old totals and no event.
    ''' </summary>
    Private Sub txtAppReimbursement_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAppReimbursement.LostFocus
        'VALIDATE FIGURE FOR AN OBJECT BEFORE PROCESSING

        If Me.ValidateValue(Me.txtAppReimbursement) Then
            RecalculateSum()
            RaiseEvent LostFocusOnTextBox()
        End If

    End Sub
End Class
