Option Compare Text

Public Class ucPaymentHeader

    'Cert states 7 and 8 (Section 83(4)(a) and (b) Housing Grants, Construction
    '           and Regeneration Act 1996) stipulate that 'The Final Date for Payment' can
    '           either be customised (State 7) or shown as '..28 days after the due date' (state 8).
    '           (Pre 'CDM Regulations' builds, states 1-6 were ammended for reworded default
    '           payment periods)
    '           This now results in changing 'The Payment Period' dateTimePicker to a
    '           read only text field which is populated with the contract default where
    '           contract default is 28 days after the due date.  In the case where the contract
    '           default is 3 days after the due date then 'The Payment Period' dateTimePicker is
    '           shown and used for input of this value.  If '..due date' is not specified then the
    '           payment period edit and text fields can be used

#Region " Declarations "

    Private m_fsValuationDate As New Collection
    Private m_strOriginalText() As String
    Private m_blnDataComplete As Boolean

    Public Event Dirty()
    Public Event PaymentPeriodDirty(ByVal vStrPaymentPeriod As String)
    Public Event IssueDateChanged()

#End Region
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Initialise any custom elements for this user control
        InitialiseCustom()

        ' This collection is what LoadTheme passes to FormatSection for the valuation date
        ' section.
        m_fsValuationDate.Add(dpValuationDate)

    End Sub

#Region " Init components "
    Private Sub InitialiseCustom()
        Dim objCP As New SynoNia.ColourPalette
        Me.BackColor = objCP.CAF_Gray1
    End Sub

#End Region

#Region " Public properties "

    <System.ComponentModel.Description("Controls text which appears in top heading"), _
    System.ComponentModel.Category("Misc"), _
    System.ComponentModel.DefaultValue("")> _
    Public Property HeadingTop() As String
        Get
            Return lblHeadingTop.Text
        End Get
        Set(ByVal Value As String)
            lblHeadingTop.Text = Value
        End Set
    End Property
    <System.ComponentModel.Description("Controls top heading visibility"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property HeadingTopVisible() As Boolean
        Get
            Return lblHeadingTop.Visible
        End Get
        Set(ByVal Value As Boolean)
            lblHeadingTop.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Is this Certificate a Revision to Completion Date
    ''' </summary>
    Dim mbln_is2011Revision As Boolean = False
    ''' <summary>
    ''' Read by LoadTheme and by the payment period click, which decide whether the final payment
    ''' note and the date pickers are shown and editable.
    ''' </summary>
    WriteOnly Property is2011Revision() As Boolean
        Set(ByVal Value As Boolean)
            mbln_is2011Revision = Value
        End Set
    End Property

    Dim m_IsMW As Boolean
    ''' <summary>
    ''' Passed on to the payment period dialog.
    ''' </summary>
    WriteOnly Property IsMW As Boolean
        Set(ByVal Value As Boolean)
            m_IsMW = Value
        End Set
    End Property

    <System.ComponentModel.Description("Controls text which appears in main heading"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property Heading() As String
        Get
            Return lblFormHeading.Text
        End Get
        Set(ByVal Value As String)
            lblFormHeading.Text = Value
        End Set
    End Property
    <System.ComponentModel.Description("Controls main heading visibility"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property HeadingVisible() As Boolean
        Get
            Return lblFormHeading.Visible
        End Get
        Set(ByVal Value As Boolean)
            lblFormHeading.Visible = Value
        End Set
    End Property

    Friend WriteOnly Property IssueDateMinValue() As DateTime
        Set(ByVal Value As DateTime)
            ' Gives a minimum of the day after Value, at midnight. For example, 3 May 14:30 gives
            ' 4 May 00:00. Taking the Date part drops the time part.
            Dim maxAllowedAsDateTime As DateTime = DateAdd(DateInterval.Day, 1, Value).Date
            ' MinDate can only move later. A smaller value later on leaves the earlier limit in
            ' place, and a picker whose date falls below the new limit is moved up to it.
            If maxAllowedAsDateTime > dpIssueDate.MinDate Then
                dpIssueDate.MinDate = maxAllowedAsDateTime
            End If
        End Set
    End Property

    <System.ComponentModel.Description("Controls text which appears in the lower heading"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property HeadingBottom() As String
        Get
            Return lblHeadingBottom.Text
        End Get
        Set(ByVal Value As String)
            lblHeadingBottom.Text = Value

            ' Code to ensure that font is fixed according to revision 2 cert
            ' Sets font for 'and Direction' back to Times If it was set to Times New Roman Bold
            ' because the heading was ='and Direction for Payment',
            ' Existing ammendments amended the Font to let it fit on one line and removed word 'Final'
            ' from a draft of the same heading
            lblHeadingBottom.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold)
        End Set
    End Property
    <System.ComponentModel.Description("Controls lower heading visibility"), _
    System.ComponentModel.Category("Misc"), _
    System.ComponentModel.DefaultValue("")> _
    Public Property HeadingBottomVisible() As Boolean
        Get
            Return lblHeadingBottom.Visible
        End Get
        Set(ByVal Value As Boolean)
            lblHeadingBottom.Visible = Value
        End Set
    End Property

    ' This control will be shared between the interim, final and one-off payments
    ' hence the need for a way of specifying the appropriate label
    Public Property CertificateText() As String
        Get
            Return lblCertificateNumberLabel.Text
        End Get
        Set(ByVal Value As String)
            lblCertificateNumberLabel.Text = Value
        End Set
    End Property
    Friend WriteOnly Property IssuerName() As String
        Set(ByVal Value As String)
            lblIssuedBy.Text = Value
        End Set
    End Property
    Friend WriteOnly Property IssuerAdd() As String
        Set(ByVal Value As String)
            lblIssuedByAdd.Text = Value
        End Set
    End Property
    Friend WriteOnly Property EmployerName() As String
        Set(ByVal Value As String)
            lblEmployer.Text = Value
        End Set
    End Property
    Friend WriteOnly Property EmployerAdd() As String
        Set(ByVal Value As String)
            lblEmployerAdd.Text = Value
        End Set
    End Property
    Friend WriteOnly Property ContractorName() As String
        Set(ByVal Value As String)
            lblContractor.Text = Value
        End Set
    End Property
    Friend WriteOnly Property ContractorAdd() As String
        Set(ByVal Value As String)
            lblContractorAdd.Text = Value
        End Set
    End Property
    Friend WriteOnly Property WorksName() As String
        Set(ByVal Value As String)
            lblWorks.Text = Value
        End Set
    End Property
    Friend WriteOnly Property WorksAdd() As String
        Set(ByVal Value As String)
            lblWorksAdd.Text = Value
        End Set
    End Property
    Friend WriteOnly Property ContractDate() As String
        Set(ByVal Value As String)
            lblContractDate.Text = Value
            ' Marks the contractor block as filled, so the next resize takes a new copy of the
            ' original texts.
            m_blnDataComplete = True
        End Set
    End Property
    Friend WriteOnly Property SerialNo() As String
        Set(ByVal Value As String)
            lblSerialNo.Text = Value
        End Set
    End Property
    Friend WriteOnly Property JobReference() As String
        Set(ByVal Value As String)
            lblJobRef.Text = Value
        End Set
    End Property
    Friend WriteOnly Property InstructionNo() As String
        Set(ByVal Value As String)
            lblInstructionNo.Text = Value
        End Set
    End Property

    Friend Property IssueDate() As String
        Get
            Return dpIssueDate.Text
        End Get
        Set(ByVal Value As String)
            ' A null, blank or "-" value shows an empty picker. The single-space format hides the
            ' date, and Value is still set to today because a picker always holds a date.
            If Value Is Nothing OrElse Value.Trim = "-" OrElse Value.Trim = "" Then
                dpIssueDate.CustomFormat = " "
                dpIssueDate.Value = Today
            Else
                dpIssueDate.CustomFormat = "dd MMMM yyyy"
                dpIssueDate.Value = CDate(Value)
            End If
        End Set
    End Property
    Friend WriteOnly Property FinalDate() As String
        Set(ByVal Value As String)
            If Value Is Nothing OrElse Value.Trim = "-" OrElse Value.Trim = "" Then
                dpFinalDate.CustomFormat = " "
                dpFinalDate.Value = Today
            Else
                dpFinalDate.CustomFormat = "dd MMMM yyyy"
                dpFinalDate.Value = CDate(Value)
            End If
        End Set
    End Property
    Friend Property ValuationDate() As String

        Get
            Return dpValuationDate.Text
        End Get
        Set(ByVal Value As String)
            If Value Is Nothing OrElse Value.Trim = "-" OrElse Value.Trim = "" Then
                dpValuationDate.CustomFormat = " "
                dpValuationDate.Value = Today
            Else
                dpValuationDate.CustomFormat = "dd MMMM yyyy"
                dpValuationDate.Value = CDate(Value)
            End If
        End Set
    End Property

#End Region

#Region " Autosize/padding/ellipsing details "

    Private Sub pnlTopCentre_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlTopCentre.Resize
        ' When new details are set for the contractor block set the properties of the fields
        ' such that the full name will fit

        ' Padding done elsewhere
        Dim fs() As Label = {lblContractDate, lblWorksAdd, lblWorks, lblContractorAdd, lblContractor, _
                             lblEmployerAdd, lblEmployer, lblIssuedByAdd, lblIssuedBy}
        ' Copies the texts as they are now, so the originals stay available for later passes.
        Dim strTemp() As String = {New String(CType(lblContractDate.Text, Char())), _
                                   New String(CType(lblWorksAdd.Text, Char())), _
                                   New String(CType(lblWorks.Text, Char())), _
                                   New String(CType(lblContractorAdd.Text, Char())), _
                                   New String(CType(lblContractor.Text, Char())), _
                                   New String(CType(lblEmployerAdd.Text, Char())), _
                                   New String(CType(lblEmployer.Text, Char())), _
                                   New String(CType(lblIssuedByAdd.Text, Char())), _
                                   New String(CType(lblIssuedBy.Text, Char()))}


        ' Original strings are not set until text is set
        If m_blnDataComplete Then
            ' Later resizes reuse this stored copy rather than the labels' current text, until
            ' ContractDate is assigned again.
            m_strOriginalText = strTemp
            m_blnDataComplete = False
        End If

        ' Ellipses done elsewhere
        If Not m_strOriginalText Is Nothing Then MeasureString(fs, m_strOriginalText)
    End Sub
    Public Sub SetEllipses()
        ' Calls the resize handler directly, so the ellipsis pass can run without a resize. The
        ' handler does not read sender or e.
        pnlTopCentre_Resize(Nothing, Nothing)
    End Sub

#End Region

#Region " Setup "

    Friend Sub LoadTheme(ByVal isIssued As Boolean, _
                Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        ' Ensure palette preferences set
        If objCP Is Nothing Then objCP = New SynoNia.ColourPalette

        ' Only display valuation date when not an 'issue for payment'
        ' Force all fields to be disabled until initial issue
        FormatSection(True, m_fsValuationDate, isIssued, True, False)

        If Not isIssued Then
            lblDraft.Visible = True
            lblDraft.ForeColor = objCP.CAF_Gray4

            ' While a draft, the issue and final date pickers and the payment note appear only for
            ' a 2011 revision.
            dpIssueDate.Visible = mbln_is2011Revision
            dpFinalDate.Visible = mbln_is2011Revision
            lblFinalPayment2011.Visible = mbln_is2011Revision
        Else
            lblIssueDateLabel.Text = ":Issue date"
            lblDraft.Visible = False
            dpIssueDate.Visible = True
            dpFinalDate.Visible = True

            ' Override initial setting for pre 2014 cert revisions - must always show final date for payment
            lblFinalPayment2011.Visible = mbln_is2011Revision
        End If

        ' Covering a mode change - allow the date fields to be disabled / enabled
        ' according to issue state
        dpValuationDate.Enabled = Not isIssued
        dpFinalDate.Enabled = Not isIssued
        dpIssueDate.Enabled = Not isIssued
    End Sub

    Friend Sub IncreaseHeaderSize()
        lblFormHeading.Size = New System.Drawing.Size(136, 72)
    End Sub

#End Region

    ''' <summary>
    ''' Handles CloseUp, not ValueChanged, so Dirty is raised when the drop-down closes, even if the
    ''' date is unchanged. A date typed with the keyboard raises nothing. Setting the format here
    ''' makes a blank picker show its date once picked.
    ''' </summary>
    Private Sub dpValuationDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpValuationDate.CloseUp
        dpValuationDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    Private Sub TextBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Click

    End Sub


    Private Sub dpIssueDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpIssueDate.CloseUp
        dpIssueDate.CustomFormat = "dd MMMM yyyy"
        ' IssueDateChanged is raised before Dirty, so listeners of Dirty see any follow-up from
        ' the issue date change.
        RaiseEvent IssueDateChanged()
        RaiseEvent Dirty()
    End Sub

    Private Sub dpFinalDate_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dpFinalDate.CloseUp
        ' Same pattern as the valuation date: show the date and mark dirty when the drop-down
        ' closes.
        dpFinalDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    Private Sub lblFinalPayment2011_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblFinalPayment2011.Click

        ' Only a draft of a 2011 revision can change its payment period; for issued certificates,
        ' or other kinds, a click does nothing.
        If lblDraft.Visible AndAlso mbln_is2011Revision Then
            ' Get payment period variables
            Dim charCurrent() As Char = lblFinalPayment2011.Text.ToCharArray
            Dim strPayment As String = String.Empty
            For Each cItem As Char In charCurrent

                ' Every digit in the label is joined into one number, so "...is 28 days after the
                ' due date." gives "28". A second number anywhere in the text would be glued onto
                ' it.
                If Char.IsDigit(cItem) Then strPayment = strPayment & cItem

            Next

            ' The dialog is disposed when the block ends, whatever the result.
            Using frmChoose As New frmEditorPaymentPeriodOptions
                frmChoose.IsMW = m_IsMW
                frmChoose.CertificateType = Me.lblFormHeading.Text
                frmChoose.FinalPaymentAmount = strPayment

                If frmChoose.ShowDialog = Windows.Forms.DialogResult.OK Then

                    ' Events are raised only when the dialog returns a different period. Pressing
                    ' OK with the same period does not mark the certificate dirty.
                    If strPayment <> frmChoose.FinalPaymentAmount Then

                        ' If period is different then - change label (client will revert this label upon saving (grabs string regardless of revision), text bos will be hidden also)
                        lblFinalPayment2011.Text = lblFinalPayment2011.Text.Replace(strPayment, frmChoose.FinalPaymentAmount)

                        ' The event carries the whole sentence, not just the number of days.
                        RaiseEvent PaymentPeriodDirty(lblFinalPayment2011.Text)
                        RaiseEvent Dirty()

                    End If

                End If

            End Using

        End If


    End Sub

End Class
