' A WinForms user control that shows the header of a payment certificate: headings, party names
' and addresses, and issue, final and valuation date pickers. The host fills the labels through
' write-only properties and calls LoadTheme to switch between draft and issued modes. Setting
' ContractDate flags the data as complete, so the next panel resize, or a SetEllipses call,
' snapshots the party labels' texts and fits them with MeasureString. User edits to the dates or
' the final payment label are reported back through the Dirty, IssueDateChanged and
' PaymentPeriodDirty events. Option Compare Text makes the file's = and <> string tests
' case-insensitive.
Option Compare Text

Imports CAFgenConsts.Constants
Imports SynoNia
Imports CAFgenConsts


Public Class ucPaymentHeader16

    ''' <summary>
    ''' Holds only the valuation date picker, so that LoadTheme can pass it to
    ''' modUIMethods.FormatSection as a collection.
    ''' </summary>
    Private m_fsValuationDate As New Collection

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitialiseCustom()

        ' Must follow InitializeComponent, because dpValuationDate does not exist until the
        ' designer code has created it.
        m_fsValuationDate.Add(dpValuationDate)

    End Sub

    ''' <summary>
    ''' Snapshot of the party label texts, in the same order as the label array in
    ''' pnlTopCentre_Resize, so the two are paired by index; it stays Nothing until the first
    ''' snapshot, and until then resizing does nothing.
    ''' </summary>
    Private m_strOriginalText() As String
    ''' <summary>
    ''' Set by the ContractDate setter and cleared by the next resize, so each full load of header
    ''' data is snapshotted exactly once.
    ''' </summary>
    Private m_blnDataComplete As Boolean

    Public Event Dirty()
    ''' <summary>
    ''' Carries the whole new text of the final payment label, not just the changed digits.
    ''' </summary>
    Public Event PaymentPeriodDirty(ByVal vStrPaymentPeriod As String)
    Public Event IssueDateChanged()

    '2011 stuff
    Private mbln_is2011Revision As Boolean = True
    ''' <summary>
    ''' Both flags default to True; is2011Revision gates the final payment dialog and IsMW is handed
    ''' on to that dialog.
    ''' </summary>
    Private m_IsMW As Boolean = True

    Private Sub InitialiseCustom()
        Dim objCAFTheme As New SynoNia.ColourPalette
        Me.BackColor = objCAFTheme.CAF_Gray1
    End Sub

    <System.ComponentModel.Description("Controls text which appears in top heading"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property HeadingTop() As String
        Get
            Return lblHeadingTop.Text
        End Get
        Set(ByVal vStrText As String)
            lblHeadingTop.Text = vStrText
        End Set
    End Property

    <System.ComponentModel.Description("Controls top heading visibility"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property HeadingTopVisible() As Boolean
        Get
            Return lblHeadingTop.Visible
        End Get
        Set(ByVal vBln As Boolean)
            lblHeadingTop.Visible = vBln
        End Set
    End Property

    Public WriteOnly Property is2011Revision() As Boolean
        Set(value As Boolean)
            mbln_is2011Revision = value
        End Set
    End Property

    Public WriteOnly Property IsMW() As Boolean
        Set(value As Boolean)
            m_IsMW = value
        End Set
    End Property

    <System.ComponentModel.Description("Controls text which appears in main heading"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property Heading() As String
        Get
            Return lblFormHeading.Text
        End Get
        Set(ByVal vStrText As String)
            lblFormHeading.Text = vStrText
        End Set
    End Property

    <System.ComponentModel.Description("Controls main heading visibility"), _
     System.ComponentModel.Category("Misc"), _
     System.ComponentModel.DefaultValue("")> _
    Public Property HeadingVisible() As Boolean
        Get
            Return lblFormHeading.Visible
        End Get
        Set(ByVal vBln As Boolean)
            lblFormHeading.Visible = vBln
        End Set
    End Property

    ''' <summary>
    ''' The minimum becomes the day after the given date with its time dropped, and it only ever
    ''' moves later: 5 March 14:30 gives 6 March 00:00, which is applied only if the current MinDate
    ''' is earlier than that.
    ''' </summary>
    Friend WriteOnly Property IssueDateMinValue() As Date
        Set(ByVal vDtmValue As Date)
            Dim lDtmDate As Date = DateAdd(DateInterval.Day, 1, vDtmValue).Date
            If lDtmDate > dpIssueDate.MinDate Then
                dpIssueDate.MinDate = lDtmDate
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
        Set(ByVal vStrText As String)
            lblHeadingBottom.Text = vStrText
            ' Every assignment also forces the font to Arial 9 regular, overriding whatever font
            ' the designer gave this label.
            lblHeadingBottom.Font = New Font("Arial", 9, FontStyle.Regular)
        End Set
    End Property

    <System.ComponentModel.Description("Controls lower heading visibility"), _
    System.ComponentModel.Category("Misc"), _
    System.ComponentModel.DefaultValue("")> _
    Public Property HeadingBottomVisible() As Boolean
        Get
            Return lblHeadingBottom.Visible
        End Get
        Set(ByVal vBln As Boolean)
            lblHeadingBottom.Visible = vBln
        End Set
    End Property

    Public Property CertificateText() As String
        Get
            Return lblCertificateNumberLabel.Text
        End Get
        Set(ByVal vStrValue As String)
            lblCertificateNumberLabel.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property IssuerName() As String
        Set(ByVal vStrValue As String)
            lblIssuedBy.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property IssuerAdd() As String
        Set(ByVal vStrValue As String)
            lblIssuedByAdd.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property EmployerName() As String
        Set(ByVal vStrValue As String)
            lblEmployer.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property EmployerAdd() As String
        Set(ByVal vStrValue As String)
            lblEmployerAdd.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property ContractorName() As String
        Set(ByVal vStrValue As String)
            lblContractor.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property ContractorAdd() As String
        Set(ByVal vStrValue As String)
            lblContractorAdd.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property WorksName() As String
        Set(ByVal vStrValue As String)
            lblWorks.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property WorksAdd() As String
        Set(ByVal vStrValue As String)
            lblWorksAdd.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property ContractDate() As String
        Set(ByVal vStrValue As String)
            lblContractDate.Text = vStrValue
            ' Call this after the other party setters and before any resize or SetEllipses, or the
            ' snapshot will hold stale texts.
            m_blnDataComplete = True 'last piece in the puzzle, thus set to true
        End Set
    End Property

    Friend WriteOnly Property SerialNo() As String
        Set(ByVal vStrValue As String)
            lblSerialNo.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property JobReference() As String
        Set(ByVal vStrValue As String)
            lblJobRef.Text = vStrValue
        End Set
    End Property

    Friend WriteOnly Property InstructionNo() As String
        Set(ByVal vStrValue As String)
            lblInstructionNo.Text = vStrValue
        End Set
    End Property

    ''' <summary>
    ''' When the picker is blanked its Text is the single space of the custom format, not a date, so
    ''' callers reading it back must allow for that.
    ''' </summary>
    Friend Property IssueDate() As String
        Get
            Return dpIssueDate.Text
        End Get
        Set(ByVal vStrValue As String)
            ' Nothing, "-" or whitespace blanks the display and parks the value at Today; any
            ' other text goes through CDate, which throws InvalidCastException if it cannot be
            ' parsed, and is then shown as, for example, "07 March 2012".
            If vStrValue Is Nothing OrElse vStrValue.Trim() = "-" OrElse vStrValue.Trim() = String.Empty Then
                dpIssueDate.CustomFormat = " "
                dpIssueDate.Value = Today
            Else
                dpIssueDate.CustomFormat = "dd MMMM yyyy"
                dpIssueDate.Value = CDate(vStrValue)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same blank-or-parse rule as IssueDate, applied to the final date picker, with no getter.
    ''' </summary>
    Friend WriteOnly Property FinalDate() As String
        Set(ByVal vStrValue As String)
            If vStrValue Is Nothing OrElse vStrValue.Trim() = "-" OrElse vStrValue.Trim() = String.Empty Then
                dpFinalDate.CustomFormat = " "
                dpFinalDate.Value = Today
            Else
                dpFinalDate.CustomFormat = "dd MMMM yyyy"
                dpFinalDate.Value = CDate(vStrValue)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same blank-or-parse rule as IssueDate; the getter likewise returns a single space when the
    ''' date is blank.
    ''' </summary>
    Friend Property ValuationDate() As String
        Get
            Return dpValuationDate.Text
        End Get
        Set(ByVal vStrValue As String)
            If vStrValue Is Nothing OrElse vStrValue.Trim() = "-" OrElse vStrValue.Trim() = String.Empty Then
                dpValuationDate.CustomFormat = " "
                dpValuationDate.Value = Today
            Else
                dpValuationDate.CustomFormat = "dd MMMM yyyy"
                dpValuationDate.Value = CDate(vStrValue)
            End If
        End Set
    End Property

    Private Sub pnlTopCentre_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlTopCentre.Resize
        'the user has resized the panel and therefore matters might be bigger/smaller
        'need to restore all the original data back to the label captions so appropriate
        'ellipses can be added in if necessary
        Dim lLblLabels() As Label = New Label() _
            {lblContractDate, _
             lblWorksAdd, _
             lblWorks, _
             lblContractorAdd, _
             lblContractor, _
             lblEmployerAdd, _
             lblEmployer, _
             lblIssuedByAdd, _
             lblIssuedBy}

        ' Copies of the current texts, taken in the same order as lLblLabels so that each entry
        ' matches its label.
        Dim lStrTempArray() As String = New String() _
            {New String(CType(lblContractDate.Text, Char())), _
             New String(CType(lblWorksAdd.Text, Char())), _
             New String(CType(lblWorks.Text, Char())), _
             New String(CType(lblContractorAdd.Text, Char())), _
             New String(CType(lblContractor.Text, Char())), _
             New String(CType(lblEmployerAdd.Text, Char())), _
             New String(CType(lblEmployer.Text, Char())), _
             New String(CType(lblIssuedByAdd.Text, Char())), _
             New String(CType(lblIssuedBy.Text, Char()))}

        ' The snapshot is taken only on the first resize after data is loaded; later resizes reuse
        ' it because by then the label texts may already have been shortened.
        If m_blnDataComplete Then
            m_strOriginalText = lStrTempArray
            m_blnDataComplete = False
        End If

        If Not m_strOriginalText Is Nothing Then
            MeasureString(lLblLabels, m_strOriginalText)
        End If

    End Sub

    Public Sub SetEllipses()
        ' Runs the resize logic directly; the handler ignores its arguments, so Nothing is
        ' acceptable for both.
        pnlTopCentre_Resize(Nothing, Nothing)
    End Sub

    Friend Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As SynoNia.ColourPalette = Nothing)

        ' Falls back to a default palette when the caller passes none.
        If objCP Is Nothing Then
            objCP = New ColourPalette
        End If

        'these first few lines set up the default stuff
        modUIMethods.FormatSection(True, m_fsValuationDate, isIssued, True, False)

        ' The final payment label is hidden in both modes here, and its click handler does nothing
        ' unless it is visible to be clicked.
        lblFinalPayment2011.Visible = False

        ' In draft mode the draft marker is shown in grey, the issue date picker is shown and the
        ' final date picker hidden; in issued mode only the label text and the draft marker
        ' change, so picker visibility stays as it was.
        If Not isIssued Then
            lblDraft.Visible = True
            lblDraft.ForeColor = objCP.CAF_Gray4

            'only have an issue date if the certificate has been issued
            dpIssueDate.Visible = True
            dpFinalDate.Visible = False
            lblIssueDateLabel.Visible = True

        Else
            lblIssueDateLabel.Text = ":Issue date"
            lblDraft.Visible = False
        End If

        ' All three pickers can be edited only while the certificate is a draft.
        dpValuationDate.Enabled = Not isIssued
        dpFinalDate.Enabled = Not isIssued
        dpIssueDate.Enabled = Not isIssued
    End Sub

    Friend Sub IncreaseHeaderSize()
        ' Fixed size of 136 by 72 pixels, overriding the designer size.
        lblFormHeading.Size = New Size(136, 72)
    End Sub


    Private Sub dpValuationDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpValuationDate.CloseUp
        ' Closing the calendar switches a blanked picker back to the full date format, so the
        ' chosen date becomes visible before the host is told of the change.
        dpValuationDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    Private Sub TextBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Click

    End Sub

    Private Sub dpIssueDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpIssueDate.CloseUp
        dpIssueDate.CustomFormat = "dd MMMM yyyy"

        ' IssueDateChanged is raised before Dirty, so a handler for the date change runs before
        ' the general change notice.
        RaiseEvent IssueDateChanged()
        RaiseEvent Dirty()
    End Sub

    Private Sub dpFinalDate_CloseUp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dpFinalDate.CloseUp
        dpFinalDate.CustomFormat = "dd MMMM yyyy"
        RaiseEvent Dirty()
    End Sub

    Private Sub lblFinalPayment2011_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFinalPayment2011.Click
        ' Works only on a draft certificate under the 2011 revision; otherwise the click is
        ' ignored.
        If lblDraft.Visible AndAlso mbln_is2011Revision Then
            Dim larrFinalPaymentAfter As Char() = lblFinalPayment2011.Text.ToCharArray()
            Dim lstrNewPayment As String = String.Empty

            ' Keeps the label's digits in order and joins them, so "within 28 days" yields "28",
            ' which is then offered to the dialog as the current amount.
            For Each larrChar As Char In larrFinalPaymentAfter
                If Char.IsDigit(larrChar) Then
                    lstrNewPayment &= larrChar
                End If
            Next

            ' Using disposes the dialog once it has closed, whatever result it returns.
            Using lobjPeriodOptions As New frmEditorPaymentPeriodOptions
                lobjPeriodOptions.IsMW = m_IsMW

                lobjPeriodOptions.CertificateType = lblFormHeading.Text
                lobjPeriodOptions.FinalPaymentAmount = lstrNewPayment

                If lobjPeriodOptions.ShowDialog = DialogResult.OK Then
                    ' Nothing is raised if the user confirms without changing the amount; on a
                    ' change, every occurrence of the old digits is replaced, turning "within 28
                    ' days" into "within 56 days" when 56 is entered.
                    If lstrNewPayment <> lobjPeriodOptions.FinalPaymentAmount Then
                        lblFinalPayment2011.Text = lblFinalPayment2011.Text.Replace(lstrNewPayment, lobjPeriodOptions.FinalPaymentAmount)
                        RaiseEvent PaymentPeriodDirty(lblFinalPayment2011.Text)
                        RaiseEvent Dirty()
                    End If

                End If
            End Using
        End If
    End Sub
End Class
