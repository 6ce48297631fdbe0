Imports CAFgenConsts

''' <summary>
''' Row control for one contractor on the retention statement. Gross, full and half are the editable
''' amounts. Nil, total retention, net valuation and balance are derived from them by
''' RecalculateSum. Each editable box keeps its last accepted text in Tag.
''' </summary>
Public Class RetentionItem

#Region "Members"
    Public Event LostFocusOnTextBox()
    Public Event Dirty()
    Public Event Activated(ByVal sender As RetentionItem)
    Public Event ShowRetentionOptionsForm()
    Public Event ShowSubContractorList(ByVal button As CAFgen_Button)
    ''' <summary>
    ''' Percentages are whole numbers, so 5 means 5 per cent of the amount subject to full
    ''' retention.
    ''' </summary>
    Private m_decFullPercentage As Decimal
    Private m_decHalfPercentage As Decimal
    Private m_strContractorWorks As String
    Private m_blnIsInPreviousStatement As Boolean

    Private m_ActivatedBorder As BorderStyle = BorderStyle.FixedSingle
    Private m_ActivatedReadonly As Boolean = False
    Private m_blnIsIssued As Boolean
    Private m_objCP As New ColourPalette
    Private m_blnIsRetentionManual As Boolean
    Private m_OldGrossValuation As String
    Private m_OldFullRetention As String
    Private m_oldHalfRetention As String
#End Region

    Public Sub New(ByVal nscId As String, ByVal nscName As String, ByVal nscWorks As String, _
        ByVal prevGross As Decimal, ByVal prevFull As Decimal, ByVal prevHalf As Decimal, ByVal prevNil As Decimal, _
        ByVal prevRetention As Decimal, ByVal gross As Decimal, _
        ByVal fullAmount As Decimal, ByVal halfAmount As Decimal, ByVal NilRetention As Decimal, ByVal retentionAmount As Decimal, _
        ByVal netValue As Decimal, ByVal previous As Decimal, ByVal balance As Decimal, ByVal fullPercent As Single, _
        ByVal halfPercent As Single, ByVal isIssued As Boolean, ByVal objCP As ColourPalette, ByVal isInPrevious As Boolean, _
        ByVal retentionManual As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        IsInPreviousStatement = isInPrevious

        'overload constructor to set the contractors data as it is elicted from the database
        lblNSCid.Text = nscId
        lblNSCname.Caption = nscName
        lblNSCworks.Text = nscWorks

        txtPreviousGross.Text = FormatValue(prevGross)
        txtPreviousFull.Text = FormatValue(prevFull)
        txtPreviousHalf.Text = FormatValue(prevHalf)
        txtPreviousNil.Text = FormatValue(prevNil)
        txtPreviousTotal.Text = FormatValue(prevRetention)

        txtGrossValuation.Text = FormatValue(gross)
        txtFullRetention.Text = FormatValue(fullAmount)
        txtHalfRetention.Text = FormatValue(halfAmount)
        txtNilRetention.Text = FormatValue(NilRetention)
        txtTotalRetention.Caption = FormatValue(retentionAmount)
        txtNetValuation.Text = FormatValue(netValue)
        txtBalance.Text = FormatValue(balance)
        txtPrevious.Text = FormatValue(previous)

        'initialise tags for checking dirty flag and input validation...
        txtGrossValuation.Tag = txtGrossValuation.Text
        ' Each tag must hold the formatted text. LostFocus treats Text equal to Tag as unchanged,
        ' and the validators restore Text from Tag on rejection.
        txtFullRetention.Tag = txtFullRetention.Text
        txtHalfRetention.Tag = txtHalfRetention.Text

        ' LoadTheme branches on ContractorId, so lblNSCid must already be set.
        If isIssued Then
            LoadTheme(True, objCP)
        Else
            LoadTheme(False, objCP)
        End If

        ' RecalculateSum below uses these, so they must be set before it.
        m_decFullPercentage = fullPercent
        m_decHalfPercentage = halfPercent
        IsRetentionManual = retentionManual

        'so as not to raise dirty flag unnecessarilty...
        If Not IsReallyIssued Then
            RecalculateSum()
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        'initialise tags for checking dirty flag and input validation...
        Me.txtGrossValuation.Tag = "0.00"
        ' These match the designer's initial text, so an untouched box counts as unchanged.
        Me.txtFullRetention.Tag = "0.00"
        Me.txtHalfRetention.Tag = "0.00"
    End Sub

#Region "Properties"

    ''' <summary>
    ''' This only hides columns, and setting False does not show them again. It reads m_blnIsIssued,
    ''' so set it after LoadTheme.
    ''' </summary>
    Public WriteOnly Property IsSBC05() As Boolean
        Set(ByVal value As Boolean)
            'sets retentionItem to look like SBC05 doesn't use balanceDue, netValuation, previousCertified
            'handles specific SBC05 requirement for input and how related boxes automatically total

            'also make sure contractor pnl is white!!
            If m_blnIsIssued Then
                pnlContractor.BackColor = SystemColors.Control
            Else
                pnlContractor.BackColor = Color.White
            End If

            If value Then
                lblNSCname.Visible = False
                lblPrevious.Visible = False

                pnlNetValue.Visible = False
                pnlPrevious.Visible = False
                pnlBalanceDue.Visible = False

                pnlDividerContractor.Visible = False
                pnlDividerNetValue.Visible = False
                pnlDividerPrevious.Visible = False
                pnlDividerTotalRetention.Visible = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' "Main" and "Total" hide the id, and a later different value does not show it again.
    ''' LoadTheme also branches on these two values.
    ''' </summary>
    Public Property ContractorId() As String
        Get
            Return lblNSCid.Text
        End Get
        Set(ByVal Value As String)
            lblNSCid.Text = Value

            'handles hiding contractor id on main contractor and grand total lines
            If Value = "Main" Or Value = "Total" Then
                lblNSCid.Visible = False
            End If
        End Set
    End Property

    Public Property ContractorName() As String
        Get
            Return lblNSCname.Caption
        End Get
        Set(ByVal Value As String)
            ' An empty name only hides the label, and the previous caption stays.
            If Value = "" Then
                lblNSCname.Visible = False
            Else
                lblNSCname.Caption = Value
            End If
        End Set
    End Property

    Public Property ContractorWorks() As String
        Get
            Return lblNSCworks.Text
        End Get
        Set(ByVal Value As String)
            lblNSCworks.Text = Value
        End Set
    End Property


    Public Property IsReallyIssued() As Boolean
        'decides whether or not to show DSE in contractor name label
        Get
            Return lblNSCname.IsReallyIssued
        End Get
        Set(ByVal Value As Boolean)
            lblNSCname.IsReallyIssued = Value
            lblNSCname.Refresh()
        End Set
    End Property

    Public Property DescriptionBold() As Boolean
        'gets/sets intent property on lblNSCname (Contractor Name/Works label)
        Get
            Return lblNSCname.IsForMainContractor
        End Get
        Set(ByVal Value As Boolean)
            lblNSCname.IsForMainContractor = Value
        End Set
    End Property

    ''' <summary>
    ''' A non-numeric entry reads as 0 rather than throwing. FullRetention and HalfRetention do the
    ''' same.
    ''' </summary>
    Public Property GrossValuation() As Decimal
        Get
            'cast to decimal value (if invalid/non-numeric entry, will return 0)
            If IsNumeric(txtGrossValuation.Text) Then
                Return CType(txtGrossValuation.Text, Decimal)
            Else
                Return CType(0, Decimal)
            End If
        End Get
        Set(ByVal Value As Decimal)
            txtGrossValuation.Text = FormatValue(Value)
        End Set
    End Property

    Public Property FullRetention() As Decimal
        Get
            'cast to decimal value (if invalid/non-numeric entry, will return 0)
            If IsNumeric(txtFullRetention.Text) Then
                Return CType(txtFullRetention.Text, Decimal)
            Else
                Return CType(0, Decimal)
            End If
        End Get
        Set(ByVal Value As Decimal)
            txtFullRetention.Text = FormatValue(Value)
        End Set
    End Property

    Public Property HalfRetention() As Decimal
        Get
            'cast to decimal value (if invalid/non-numeric entry, will return 0)
            If IsNumeric(txtHalfRetention.Text) Then
                Return CType(txtHalfRetention.Text, Decimal)
            Else
                Return CType(0, Decimal)
            End If
        End Get
        Set(ByVal Value As Decimal)
            txtHalfRetention.Text = FormatValue(Value)
        End Set
    End Property

    Public Property NilRetention() As Decimal
        Get
            ' There is no numeric check here, unlike gross, full and half. This box is read-only
            ' and this class writes it only through FormatValue.
            Return CType(txtNilRetention.Text, Decimal)
        End Get
        Set(ByVal Value As Decimal)
            txtNilRetention.Text = FormatValue(Value)
        End Set
    End Property

    Public Property TotalRetention() As Decimal
        Get
            Return CType(txtTotalRetention.Caption, Decimal)
        End Get
        Set(ByVal Value As Decimal)
            txtTotalRetention.Caption = FormatValue(Value)
        End Set
    End Property

    Public Property NetValuation() As Decimal
        Get
            Return CType(txtNetValuation.Text, Decimal)
        End Get
        Set(ByVal Value As Decimal)
            txtNetValuation.Text = FormatValue(Value)
        End Set
    End Property

    Public Property PreviousCertified() As Decimal
        Get
            Return CType(txtPrevious.Text, Decimal)
        End Get
        Set(ByVal Value As Decimal)
            txtPrevious.Text = FormatValue(Value)
        End Set
    End Property

    Public Property BalanceDue() As Decimal
        Get
            Return CType(txtBalance.Text, Decimal)
        End Get
        Set(ByVal Value As Decimal)
            txtBalance.Text = FormatValue(Value)
        End Set
    End Property

    Public WriteOnly Property FullRetentionPercentage() As Decimal
        Set(ByVal Value As Decimal)
            m_decFullPercentage = Value
        End Set
    End Property

    Public WriteOnly Property HalfRetentionPercentage() As Decimal
        Set(ByVal Value As Decimal)
            m_decHalfPercentage = Value
        End Set
    End Property

    Public Property IsInPreviousStatement() As Boolean
        Get
            Return m_blnIsInPreviousStatement
        End Get
        Set(ByVal Value As Boolean)
            m_blnIsInPreviousStatement = Value
        End Set
    End Property

    Public WriteOnly Property PreviousGrossValuation() As Decimal
        Set(ByVal Value As Decimal)
            txtPreviousGross.Text = FormatValue(Value)
        End Set
    End Property

    Public WriteOnly Property PreviousFullRetention() As Decimal
        Set(ByVal Value As Decimal)
            txtPreviousFull.Text = FormatValue(Value)
        End Set
    End Property
    Public WriteOnly Property PreviousHalfRetention() As Decimal
        Set(ByVal Value As Decimal)
            txtPreviousHalf.Text = FormatValue(Value)
        End Set
    End Property

    Public WriteOnly Property PreviousNilRetention() As Decimal
        Set(ByVal Value As Decimal)
            txtPreviousNil.Text = FormatValue(Value)
        End Set
    End Property

    Public WriteOnly Property PreviousTotalRetention() As Decimal
        Set(ByVal Value As Decimal)
            txtPreviousTotal.Text = FormatValue(Value)
        End Set
    End Property

    Public Property IsRetentionManual() As Boolean
        Get
            Return m_blnIsRetentionManual
        End Get
        Set(ByVal Value As Boolean)
            m_blnIsRetentionManual = Value
        End Set
    End Property

#End Region

#Region "User Interface Methods"
    ''' <summary>
    ''' This stores isIssued and the palette so ActivateItem and DeactivateItem can reapply the
    ''' theme. The issued branch only locks the editable boxes. It does not undo colours or
    ''' visibility set by an earlier non-issued call.
    ''' </summary>
    Public Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)

        Dim FocusToolTip As New ToolTip

        m_blnIsIssued = isIssued
        If objCP Is Nothing Then objCP = New ColourPalette
        m_objCP = objCP

        'load type of button depending on which contractor object concerns (a real contractor, the main contractor or 
        'the grand total (ie Total))
        If ContractorId = "Total" Then
            lblNSCname.IsReallyIssued = True
            lblNSCname.Issued = True 'so if user clicks it, doesn't show DSE form
            txtTotalRetention.IsReallyIssued = True
            txtTotalRetention.Issued = True 'so if user clicks it, doesn't show DSE form
        ElseIf ContractorId = "Main" Then
            ' For the main contractor the name is always marked issued, but the retention amount
            ' follows isIssued.
            lblNSCname.IsReallyIssued = isIssued
            lblNSCname.Issued = True 'so if user clicks it, doesn't show DSE form
            txtTotalRetention.IsReallyIssued = isIssued
            txtTotalRetention.Issued = isIssued
        Else
            lblNSCname.IsReallyIssued = isIssued
            lblNSCname.Issued = isIssued
            txtTotalRetention.IsReallyIssued = isIssued
            txtTotalRetention.Issued = isIssued
        End If


        'set background colour and user editability according to whether the certificate has been issued
        If isIssued Then

            ' show disabled/frozen elements and locks the cell value for display, no interaction
            ' allowed with the cells.
            txtGrossValuation.BorderStyle = BorderStyle.None
            txtGrossValuation.ReadOnly = True
            txtFullRetention.BorderStyle = BorderStyle.None
            txtFullRetention.ReadOnly = True
            txtHalfRetention.BorderStyle = BorderStyle.None
            txtHalfRetention.ReadOnly = True
            lblPrevious.Text = ""

        Else
            'turn pnls white
            pnlContractor.BackColor = Color.White
            pnlGrossValuation.BackColor = Color.White
            pnlFullRetention.BackColor = Color.White
            pnlHalfRetention.BackColor = Color.White
            pnlNilRetention.BackColor = Color.White
            pnlTotalRetention.BackColor = Color.White
            pnlNetValue.BackColor = Color.White
            pnlPrevious.BackColor = Color.White
            pnlBalanceDue.BackColor = Color.White

            txtGrossValuation.BackColor = Color.White
            txtFullRetention.BackColor = Color.White
            txtHalfRetention.BackColor = Color.White

            txtPrevious.BackColor = Color.White
            txtBalance.BackColor = objCP.BlueBackground
            txtNilRetention.BackColor = objCP.BlueBackground
            txtNetValuation.BackColor = objCP.BlueBackground

            ' While not issued, editability follows the ActivateItem and DeactivateItem state.
            txtGrossValuation.BorderStyle = m_ActivatedBorder
            txtGrossValuation.ReadOnly = m_ActivatedReadonly
            txtFullRetention.BorderStyle = m_ActivatedBorder
            txtFullRetention.ReadOnly = m_ActivatedReadonly
            txtHalfRetention.BorderStyle = m_ActivatedBorder
            txtHalfRetention.ReadOnly = m_ActivatedReadonly

            txtPreviousGross.Visible = True
            txtPreviousFull.Visible = True
            txtPreviousHalf.Visible = True
            txtPreviousNil.Visible = True
            txtPreviousTotal.Visible = True

            txtPreviousGross.BackColor = Color.White
            txtPreviousFull.BackColor = Color.White
            txtPreviousHalf.BackColor = Color.White
            txtPreviousNil.BackColor = Color.White
            txtPreviousTotal.BackColor = Color.White

            lblPrevious.ForeColor = objCP.CAF_Dark
            txtPreviousGross.ForeColor = objCP.CAF_Dark
            txtPreviousFull.ForeColor = objCP.CAF_Dark
            txtPreviousHalf.ForeColor = objCP.CAF_Dark
            txtPreviousNil.ForeColor = objCP.CAF_Dark
            txtPreviousTotal.ForeColor = objCP.CAF_Dark

        End If


        ' This clears only the parameter, and m_objCP still holds the palette.
        objCP = Nothing
        FocusToolTip.Dispose()
    End Sub

    Private Sub LoadToolTip()

    End Sub
    Public Sub ShowArrow(ByVal isVisible As Boolean)

    End Sub
#End Region

#Region "Private methods"
    ''' <summary>
    ''' Example: 1234.5 gives "1,234.50" and -1000 gives "-1,000.00".
    ''' </summary>
    Private Function FormatValue(ByVal value As Decimal) As String
        'alters the display of a number to appear as a string formatted as a currency amount
        Return Format(value, "#,##0.00")
    End Function
    Private Function ValidateValue(ByVal txtBox As TextBox) As Boolean
        'checks that textbox entries are purely numeric
        Try
            ' This restores the last accepted text, keeps focus in the box and returns False, so
            ' the LostFocus handler stops before ValidateGross.
            If Not IsNumeric(txtBox.Text) Then
                'if not cast to a decimal 
                txtBox.Text = txtBox.Tag
                'assign the old value previously held in the tag property back to the box
                txtBox.SelectAll()
                txtBox.Focus()
                MessageBox.Show("Please enter a numeric value.", modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            Else
                'if value DOES contain a numeric entry, intended to now display in formatted style (##0.00)
                If txtBox.Text <> txtBox.Tag Then
                    'so as not to needlessly reset the amount - and cause the form to become dirty through a call to it's format method
                    txtBox.Text = FormatValue(CType(txtBox.Text, Decimal))
                End If
                ' Tag is not updated here. ValidateGross does that once the amount also passes the
                ' gross check. Reformatting a changed entry rewrites Text and so raises Dirty.
                Return True
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' txtBalance is included, so every RecalculateSum that changes the balance also raises Dirty.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtHalfRetention.TextChanged, txtGrossValuation.TextChanged, txtFullRetention.TextChanged, txtBalance.TextChanged
        RaiseEvent Dirty()
    End Sub
    ''' <summary>
    ''' The AndAlso order matters. Unchanged text skips everything, a non-numeric entry never
    ''' reaches ValidateGross, and Tag is updated only when both checks pass. Recalculation and
    ''' LostFocusOnTextBox happen only for an accepted change.
    ''' </summary>
    Private Sub txtGrossValuation_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtGrossValuation.LostFocus
        'confirm entry is just that - and that it is not greater than the gross valuation
        If txtGrossValuation.Text <> txtGrossValuation.Tag AndAlso ValidateValue(txtGrossValuation) _
                AndAlso ValidateGross(txtGrossValuation) Then
            RecalculateSum()

            'raise lost focus on text box event to parent(IssueRetention form);  caputred by issueretention form where consequently searches form for 'NA's
            RaiseEvent LostFocusOnTextBox()
        End If
    End Sub
    Private Sub txtFullRetention_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtFullRetention.LostFocus
        'confirm entry is just that - and that it is not greater than the gross valuation
        If txtFullRetention.Text <> txtFullRetention.Tag AndAlso ValidateValue(txtFullRetention) _
               AndAlso ValidateGross(txtFullRetention) Then
            RecalculateSum()

            'raise lost focus on text box event to parent(IssueRetention form);  caputred by issueretention form where consequently searches form for 'NA's
            RaiseEvent LostFocusOnTextBox()
        End If
    End Sub
    Private Sub txtHalfRetention_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtHalfRetention.LostFocus
        'confirm entry is just that - and that it is not greater than the gross valuation
        If txtHalfRetention.Text <> txtHalfRetention.Tag AndAlso ValidateValue(txtHalfRetention) _
                AndAlso ValidateGross(txtHalfRetention) Then
            RecalculateSum()

            'raise lost focus on text box event to parent(IssueRetention form);  caputred by issueretention form where consequently searches form for 'NA's
            RaiseEvent LostFocusOnTextBox()
        End If
    End Sub
    Public Sub RecalculateSum()

        ' Nil is the part of the gross not subject to full or half retention. ValidateGross keeps
        ' it from going negative for edits made in the boxes.
        Dim decNil As Decimal = GrossValuation - (FullRetention + HalfRetention)
        Dim decTotalRetention As Decimal
        If IsRetentionManual Then
            ' Manual retention keeps the amount already on the caption, so the percentages are
            ' ignored.
            decTotalRetention = CType(txtTotalRetention.Caption, Decimal)
        Else
            ' Example: full 6,000.00 at 5 and half 2,000.00 at 2.5 give 300 + 50 = 350.
            decTotalRetention = (FullRetention * m_decFullPercentage / 100) _
                                    + (HalfRetention * m_decHalfPercentage / 100)
        End If
        ' The retention is rounded to two places through FormatValue before it is subtracted, so
        ' net matches the shown figures. Example: a retention of 58.33325 shows as 58.33, so a
        ' gross of 10,000.00 gives a net of 9,941.67.
        Dim decNetValuation As Decimal = CType((GrossValuation) - (CType(FormatValue(decTotalRetention), Double)), Decimal)
        ' Example: a net of 9,650.00 less previous certified of 5,000.00 gives a balance of
        ' 4,650.00.
        Dim decBalance As Decimal = decNetValuation - PreviousCertified

        txtNilRetention.Text = FormatValue(decNil)
        txtTotalRetention.Caption = FormatValue(decTotalRetention)
        txtNetValuation.Text = FormatValue(decNetValuation)
        txtBalance.Text = FormatValue(decBalance)
    End Sub

    ''' <summary>
    ''' Only gross, full and half are compared, because nil is derived. Example: gross 10,000, full
    ''' 8,000 and a new half of 3,000 give -1,000, so the half entry goes back to its Tag. Lowering
    ''' gross below full plus half is rejected the same way.
    ''' </summary>
    Private Function ValidateGross(ByVal txtBox As TextBox) As Boolean
        'checks to verify that the totals of full, half and nil retentions does not exceed the amount of gross valuation
        If (GrossValuation - (FullRetention + HalfRetention)) < 0 Then

            txtNilRetention.Text = FormatValue(CType(txtBox.Tag, Decimal))
            MessageBox.Show _
                ("The total amounts subject to Full, Half and Nil retention cannot exceed the amount of Gross valuation.", _
                 modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtBox.Text = txtBox.Tag
            'assign the old value previously held in the tag property back to the box
            txtBox.SelectAll()
            txtBox.Focus()
            ' This recomputes nil and the totals from the restored values.
            RecalculateSum()
            Return False
        Else
            'if amount entered is less than gross valuation...
            'then set the box's tag property to the new value so that we check against this new value the
            '  next time we need to
            txtBox.Tag = txtBox.Text
            Return True
        End If
    End Function
    ''' <summary>
    ''' Activated is raised before ShowSubContractorList, so listeners learn which row is active
    ''' first.
    ''' </summary>
    Private Sub Button_Click(ByVal button As CAFgen_Button) Handles lblNSCname.ButtonClicked
        'raises an event to the messageLog.
        'This event then passes the event up to the main form that handles the above
        'event interception
        RaiseEvent Activated(Me)
        RaiseEvent ShowSubContractorList(button)
    End Sub

    ''' <summary>
    ''' This has a visible effect only while not issued, since issued rows stay read-only either
    ''' way.
    ''' </summary>
    Public Sub DeactivateItem()
        Me.m_ActivatedBorder = BorderStyle.None
        Me.m_ActivatedReadonly = True
        Me.LoadTheme(Me.m_blnIsIssued, Me.m_objCP)
    End Sub

    Public Sub ActivateItem()

        Me.m_ActivatedBorder = BorderStyle.FixedSingle
        Me.m_ActivatedReadonly = False
        Me.LoadTheme(Me.m_blnIsIssued, Me.m_objCP)
    End Sub

    ''' <summary>
    ''' This follows the same order as Button_Click: Activated first, then the options request.
    ''' </summary>
    Private Sub txtTotalRetention_ButtonClicked(ByVal sender As CAFgen_Button) Handles txtTotalRetention.ButtonClicked
        RaiseEvent Activated(Me)
        'show the reason for retention as a drop down
        RaiseEvent ShowRetentionOptionsForm()


    End Sub

#End Region

End Class
