''' <summary>
''' Shows one contractor's reimbursement row and keeps its cumulative figure equal to previous plus
''' this reimbursement, capped by the advance payment. The constructor fills the text boxes, sets
''' ContractorId, applies LoadTheme and then runs RecalculateSum. Leaving an editable box runs
''' ValidateValue, then RecalculateSum, then raises LostFocusOnTextBox. ActivateItem and
''' DeactivateItem store border and read-only settings in fields and re-run LoadTheme with the saved
''' issued flag and palette. The Dirty, Activated and ShowSubContractorList events tell the
''' container about edits and clicks on the name label.
''' </summary>
Public Class ReimbursementItem
    
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' RecalculateSum runs last, so an over-limit row is corrected during construction. For
    ''' example, advance 1,000.00, previous 600.00 and this 500.00 shows a warning, sets this to
    ''' 0.00 and shows a cumulative of 600.00.
    ''' </summary>
    Public Sub New(ByVal contractorId As String, ByVal contractorName As String, ByVal contractorWorks As String, ByVal advancePayment As Decimal, ByVal prevReimbursement As Decimal, ByVal thisReimbursement As Decimal, ByVal isIssued As Boolean, ByVal objCP As ColourPalette, ByVal isInPrevious As Boolean)
        InitializeComponent()
        ' This must be set before LoadTheme, because LoadTheme branches on the "Total" and "Main"
        ' ids.
        Me.ContractorId = contractorId
        lblNSCname.Caption = contractorName
        lblNSCworks.Text = contractorWorks
        txtAdvancePayment.Text = FormatValue(advancePayment)
        txtPreviousReimburse.Text = FormatValue(prevReimbursement)
        txtThisReimburse.Text = FormatValue(thisReimbursement)
        Me.IsInPreviousStatement = isInPrevious
        If isIssued Then
            LoadTheme(True, objCP)
        Else
            LoadTheme(False, objCP)

        End If
        'if any theme (borderstyle and readonly settings) has been applied
        'to deactivated text boxes then apply it to tis particular item
        RecalculateSum()
    End Sub

    Public Event LostFocusOnTextBox()
    Public Event ShowSubContractorList(ByVal button As CAFgen_Button)
    Public Event Dirty()
    Public Event Activated(ByVal sender As ReimbursementItem)

    Private m_strContractorWorks As String
    Private m_blnIsInPreviousStatement As Boolean
    ''' <summary>
    ''' These two settings are applied to the this-reimbursement box only when the row is not
    ''' issued. The defaults make a new row editable until DeactivateItem is called.
    ''' </summary>
    Private m_ActivatedBorder As BorderStyle = BorderStyle.FixedSingle
    Private m_ActivatedReadonly As Boolean = False
    ''' <summary>
    ''' The issued flag and palette are kept so ActivateItem and DeactivateItem can reapply the same
    ''' theme.
    ''' </summary>
    Private m_blnIsIssued As Boolean = False
    Private m_objCP As New ColourPalette
    ''' <summary>
    ''' Both tooltips are created on the first LoadToolTip call and reused on each later theme
    ''' reload.
    ''' </summary>
    Private m_tlt As ToolTip
    Private m_tlt2 As ToolTip

    ''' <summary>
    ''' A missing palette is replaced by a default ColourPalette. An issued row always locks the
    ''' this-reimbursement box, whatever the activation state is.
    ''' </summary>
    Public Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If

        m_objCP = objCP
        m_blnIsIssued = isIssued

        ' A "Total" row always draws as issued. A "Main" row always has Issued set, but
        ' IsReallyIssued follows the flag. Other rows follow the flag for both.
        If ContractorId = "Total" Then
            lblNSCname.IsReallyIssued = True
            lblNSCname.Issued = True
        ElseIf ContractorId = "Main" Then
            lblNSCname.IsReallyIssued = isIssued
            lblNSCname.Issued = True
        Else
            lblNSCname.IsReallyIssued = isIssued
            lblNSCname.Issued = isIssued
        End If
        If isIssued Then
            txtThisReimburse.BorderStyle = BorderStyle.None
            txtThisReimburse.ReadOnly = True
        Else
            pnlContractor.BackColor = Color.White
            pnlAdvancePay.BackColor = Color.White
            pnlTotPrevReimb.BackColor = Color.White
            pnlCumReimb.BackColor = Color.White
            pnlAppReimb.BackColor = Color.White
            txtAdvancePayment.BackColor = Color.White
            txtThisReimburse.BackColor = Color.White
            txtPreviousReimburse.BackColor = Color.White
            txtCumulativeReimburse.BackColor = objCP.BlueBackground
            txtThisReimburse.BorderStyle = m_ActivatedBorder
            txtThisReimburse.ReadOnly = m_ActivatedReadonly
        End If
        ' This clears only the local parameter; m_objCP still holds the palette.
        objCP = Nothing
        LoadToolTip()
    End Sub

    Public Property AdvancePayment() As Decimal
        Get
            ' CDec accepts the thousands separators that FormatValue writes, so "1,234.50" reads
            ' back as 1234.5. Non-numeric text makes it throw.
            Return CDec(txtAdvancePayment.Text)
        End Get
        Set(ByVal value As Decimal)
            txtAdvancePayment.Text = FormatValue(value)
        End Set
    End Property

    Public Property PreviousReimbursement() As Decimal
        Get
            Return CDec(txtPreviousReimburse.Text)
        End Get
        Set(ByVal value As Decimal)
            txtPreviousReimburse.Text = FormatValue(value)
        End Set
    End Property

    Public Property ThisReimbursement() As Decimal
        Get
            ' When the text is not numeric, the getter falls through and returns the Decimal
            ' default of 0.
            If IsNumeric(txtThisReimburse.Text) Then
                Return CDec(txtThisReimburse.Text)
            End If
        End Get
        Set(ByVal value As Decimal)
            txtThisReimburse.Text = FormatValue(value)
        End Set
    End Property

    Public Property CumulativeReimbursement() As Decimal
        Get
            Return CDec(txtCumulativeReimburse.Text)
        End Get
        Set(ByVal value As Decimal)
            txtCumulativeReimburse.Text = FormatValue(value)
        End Set
    End Property

    Public Property ContractorId() As String
        Get
            Return lblNSCid.Text
        End Get
        Set(ByVal value As String)
            lblNSCid.Text = value
            'Dont show NSC id for main contractor and for total reimbursement
            If value = "Main" Or value = "Total" Then
                lblNSCid.Visible = False
            End If
        End Set
    End Property

    Public Property ContractorName() As String
        Get
            Return lblNSCname.Caption
        End Get
        Set(ByVal value As String)
            lblNSCname.Caption = value
        End Set
    End Property

    Public Property ContractorWorks() As String
        Get
            Return lblNSCworks.Text
        End Get
        Set(ByVal value As String)
            lblNSCworks.Text = value
        End Set
    End Property

    Public Property IsReallyIssued() As Boolean
        Get
            Return lblNSCname.IsReallyIssued
        End Get
        Set(ByVal value As Boolean)
            lblNSCname.IsReallyIssued = value
            lblNSCname.Refresh()
        End Set
    End Property

    Public Property DescriptionBold() As Boolean
        Get
            Return lblNSCname.IsForMainContractor
        End Get
        Set(ByVal value As Boolean)
            ' Only True is applied, so assigning False leaves the label's current setting in
            ' place.
            If value Then
                lblNSCname.IsForMainContractor = True
            End If
        End Set
    End Property

    Public Property IsInPreviousStatement() As Boolean
        Get
            Return m_blnIsInPreviousStatement
        End Get
        Set(ByVal value As Boolean)
            m_blnIsInPreviousStatement = value
        End Set
    End Property

    Private Sub LoadToolTip()
        If m_tlt Is Nothing Then m_tlt = New ToolTip
        m_tlt.SetToolTip(lblNSCname, "Click here to select a nominated sub-contractor")
        If m_tlt2 Is Nothing Then m_tlt2 = New ToolTip
        m_tlt2.SetToolTip(lblNSCid, "Click on the blue arrow to select a nominated sub-contractor")
    End Sub

    Private Function FormatValue(ByVal value As Decimal) As String
        ' For example, 1234.5 becomes "1,234.50": grouped thousands and always two decimals.
        Return Format(value, "#,##0.00")
    End Function

    'checks if the value in the textbox
    'is valid, numeric value
    Private Function ValidateValue(ByVal textbox As TextBox) As Boolean
        Try
            ' On invalid input the box is reset to "0.00" and focused, and False is returned so
            ' the caller skips recalculation. Any exception is caught and the function returns the
            ' Boolean default, False.
            If Not IsNumeric(textbox.Text) Then
                textbox.Text = "0.00"
                textbox.SelectAll()
                textbox.Focus()
                MessageBox.Show("Please enter a numeric value.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
            textbox.Text = FormatValue(CDec(textbox.Text))
            Return True
        Catch Ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' This also fires when code sets the text, such as the reformatting in ValidateValue or the
    ''' reset in RecalculateSum.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAdvancePayment.TextChanged, txtThisReimburse.TextChanged
        RaiseEvent Dirty()
    End Sub

    Private Sub lblNSCname_ButtonClicked(ByVal button As CAFgen_Button) Handles lblNSCname.ButtonClicked

        ' Activated is raised first, so the container learns which row is current before it
        ' handles the list request.
        RaiseEvent Activated(Me)
        RaiseEvent ShowSubContractorList(button)

    End Sub

    ''' <summary>
    ''' The sum reads the previous and this values through their properties. A non-numeric
    ''' this-reimbursement therefore counts as 0.
    ''' </summary>
    Public Sub RecalculateSum()
        Dim prevReimbursement As Decimal = Me.PreviousReimbursement
        Dim thisReimbursement As Decimal = Me.ThisReimbursement
        Dim sum As Decimal = prevReimbursement + thisReimbursement

        ' The check is strictly greater than, so a cumulative exactly equal to the advance is
        ' allowed.
        If sum > Me.AdvancePayment Then
            MessageBox.Show("The cumulative reimbursement amount cannot exceed amount of advance payment.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Me.ThisReimbursement = 0D
            sum = prevReimbursement
        End If

        txtCumulativeReimburse.Text = FormatValue(sum)
    End Sub

    Private Sub txtAdvancePayment_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdvancePayment.LostFocus
        ' Recalculation and the notification happen only after the text has passed validation and
        ' been reformatted.
        If ValidateValue(txtAdvancePayment) Then
            RecalculateSum()
            RaiseEvent LostFocusOnTextBox()
        End If
    End Sub

    Private Sub txtThisReimburse_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtThisReimburse.LostFocus
        If ValidateValue(txtThisReimburse) Then
            RecalculateSum()
            RaiseEvent LostFocusOnTextBox()
        End If
    End Sub

    ''' <summary>
    ''' The this-reimbursement box becomes borderless and read-only unless the row is already
    ''' issued, since the issued branch locks it anyway.
    ''' </summary>
    Public Sub DeactivateItem()
        m_ActivatedBorder = BorderStyle.None
        m_ActivatedReadonly = True
        LoadTheme(m_blnIsIssued, m_objCP)
    End Sub

    ''' <summary>
    ''' Editing is restored only for a row that is not issued; LoadTheme keeps issued rows locked.
    ''' </summary>
    Public Sub ActivateItem()
        m_ActivatedBorder = BorderStyle.FixedSingle
        m_ActivatedReadonly = False
        LoadTheme(m_blnIsIssued, m_objCP)
    End Sub

End Class
