' Builds a statement-of-retention report on an ActiveReports layout, with one detail row per
' retention entry: the entry whose ID is "Main" prints as the main contractor and every other
' entry as a sub-contractor row. The constructor creates a clsCAFgenData over the contract and
' project store, then relabels, moves and hides layout controls by form type, and the event
' handlers read that form type again later. DataInitialize registers the report fields and records
' the name box's left edge. FetchData loads every entry and the header on its first call, then
' hands out one entry per call until MoveToNextItem reports none left. Detail_Format and
' PageFooter_Format adjust rows and the footer as they print, and ReportEnd draws the column
' dividers on each finished page. Option Compare Text makes string tests here, such as the
' control-name checks and the "Main" test, ignore case.
Option Compare Text
Imports CAFgenConsts
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore
Imports DataDynamics


Public Class ActiveReportRetention

#Region "Variable Declaration"
    ''' <summary>
    ''' Kept from the constructor and read again by FetchData, ReportEnd and PageFooter_Format,
    ''' which use it to choose the issuer details, the set of column dividers and the footer layout.
    ''' </summary>
    Private m_formType As modPublicValues.FormType
    ''' <summary>
    ''' The source of every value the report shows. It is created in the constructor before
    ''' SetCustomLogo runs, because that method reads the logo and crest settings from it.
    ''' </summary>
    Private m_clsData As clsCAFgenData

    ''' <summary>
    ''' Set from the array length on the first FetchData call. It stays 0 when GetRetentionDetails
    ''' returns Nothing, so MoveToNextItem fails at once and no detail rows print.
    ''' </summary>
    Private m_intItemCount As Integer
    ''' <summary>
    ''' One-based count of entries handed out so far, so the current entry is
    ''' m_sttRetention(m_intItemIndex - 1). A value of 0 marks the first FetchData call, which loads
    ''' the data and the header.
    ''' </summary>
    Private m_intItemIndex As Integer
    ''' <summary>
    ''' Filled on the first FetchData call and may be Nothing when there are no retention entries.
    ''' </summary>
    Private m_sttRetention() As modPublicMethods.sttRetentionType
    ''' <summary>
    ''' The name box's left as laid out, taken in DataInitialize. Detail_Format moves the box for
    ''' the main contractor's row and puts it back here for the sub-contractors' rows.
    ''' </summary>
    Private m_sngContractorNameLeft As Single
#End Region

#Region "Initialise"
    ''' <summary>
    ''' Order matters here. InitializeReport must create the controls before any of them is touched,
    ''' and m_clsData must exist before SetCustomLogo and SetCurrency read it. The 2011-version and
    ''' DB05/DB11 adjustments run after the form-type branch, so they override the text and
    ''' positions that branch sets.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As modPublicValues.FormType, _
                            ByVal form As CaltaDor.StatementOfRetentionType, _
                            ByVal contract As CaltaDor.ContractType, ByVal ps As ProjectStore)
        MyBase.New()

        '---------------------------------------------------------------------------------------------------
        'Initialize the report.
        '---------------------------------------------------------------------------------------------------
        Me.InitializeReport()
        '---------------------------------------------------------------------------------------------------
        'Create new data class and set the form.
        '---------------------------------------------------------------------------------------------------
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        m_formType = formType

        'Set Custom Logo
        Call SetCustomLogo(False)

        ' Form RetentionJCT80 uses the 80-style footer controls. The second SetCustomLogo call hides
        ' picBRIROVIO and sets picBRIROVIO80, overriding the call made just above.
        If formType = modPublicValues.FormType.RetentionJCT80 Then

            txtBRIROVIO.Text = "© BRIROVIO Publications 1992"
            ' Only one control of each footer pair is shown, so for this form the 80-style VAT
            ' text and footer note replace txtVAT and txtFooterNote.
            txtVAT80.Visible = True
            txtVAT.Visible = False
            txtFooterNote80.Visible = True
            txtFooterNote.Visible = False
            SetCustomLogo(True)
        Else

            ' Only these forms get the narrowed layout below. Form StatementOfDeductionsOther is not matched by the inner
            ' checks, so it takes the "Statement of Deductions" branch.
            If formType = modPublicValues.FormType.RetentionSBC05 Or formType = modPublicValues.FormType.StatementOfDeductionsOther Or _
            formType = modPublicValues.FormType.RetentionSBCSCOT05 Or formType = modPublicValues.FormType.RetentionDB05 Or formType = modPublicValues.FormType.RetentionDB16 Or _
            formType = modPublicValues.FormType.RetentionSBC16 Or formType = modPublicValues.FormType.RetentionSBCSCOT16 Then

                If formType = modPublicValues.FormType.RetentionSBC05 Then

                    Me.txtFormHeading.Text = "Statement of Retention"
                    Me.txtFooterNote.Text = "F502A     for SBC 05"
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                ElseIf formType = modPublicValues.FormType.RetentionSBCSCOT05 Then

                    Me.txtFormHeading.Text = "Statement of Retention"
                    Me.txtFooterNote.Text = "F802A     for SBC/SCOT 05"
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

                ElseIf formType = modPublicValues.FormType.RetentionDB05 Then

                    ' The issuer box is labelled for the contractor here, which matches FetchData
                    ' filling it with the contractor's name and address for this form only.
                    Me.txtIssuedBy.Text = "From Contractor:"
                    Me.txtFormHeading.Text = "Statement of Retention"
                    Me.txtContractName.Visible = True
                    Me.txtCertNo.Text = "Relating to application no:"
                    Me.txtDateIssue.Text = "Date of issue:"
                    Me.txtFooterNote.Text = "              DB 05"
                    Me.txtFooterNote.Visible = True
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2009"

                ElseIf formType = modPublicValues.FormType.RetentionSBC16 Then  '2016

                    Me.txtFormHeading.Text = "Statement of Retention"
                    Me.txtFooterNote.Text = "for SBC 16"
                    Me.txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"

                ElseIf formType = modPublicValues.FormType.RetentionSBCSCOT16 Then

                    Me.txtFormHeading.Text = "Statement of Retention"
                    Me.txtFooterNote.Text = "for SBC/SCOT 16"
                    Me.txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"

                ElseIf formType = modPublicValues.FormType.RetentionDB16 Then

                    ' The issuer box is labelled for the employer and the contract name is hidden.
                    ' FetchData fills the box with employer details, because only RetentionDB05
                    ' uses the contractor.
                    Me.txtIssuedBy.Text = "From Employer:"
                    Me.txtFormHeading.Text = "Statement of Retention"
                    Me.txtContractName.Visible = False
                    Me.txtCertNo.Text = "Relating to application no:"
                    Me.txtDateIssue.Text = "Date of issue:"
                    Me.txtFooterNote.Text = "for DB 16"
                    Me.txtFooterNote.Visible = True
                    Me.txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"

                Else
                    '-----------------------------------------------------------------------------------------------'
                    ' For JCT80 retention is done a bit differently. If you refer to JSF G502A, to be completed by '
                    ' the employer. No certificate No etc. Just it's a statement.                                  '
                    '-----------------------------------------------------------------------------------------------'


                    Me.txtFormHeading.Text = "Statement of Deductions"
                    ' The footer note ends with the contract form's generic name. The same code
                    ' therefore labels a deductions statement for whichever contract it is built
                    ' from.
                    Me.txtFooterNote.Text = "G502A     for " + contract.GetContractForm.GetGenericContractName.ToString
                    Me.txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                End If

                '---------------------------------------------------------------------------------------------------
                'Layout report for more columns.
                '---------------------------------------------------------------------------------------------------
                Select Case formType
                    ' Forms RetentionDB05 and RetentionDB16 keep the layout's page setup and all columns. Every other
                    ' form in this branch goes portrait and loses the Net column.
                    Case modPublicValues.FormType.RetentionDB05, modPublicValues.FormType.RetentionDB11, modPublicValues.FormType.RetentionDB16
                    ' For the portrait forms the page header grows by half an inch; for example, a
                    ' 2.0 header becomes 2.5. ReportEnd then starts its dividers that much lower,
                    ' because it reads the header height.
                    Case Else
                        Me.PageHeader.Height = (Me.PageHeader.Height + 0.5)
                        'Change the page settings to portrait
                        PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Portrait
                        'Change the print width to fit 8.5" x 11" (Position from 0 to 7.2 inches)
                        PrintWidth = 7.2

                        ' These hide the gross and net column rules and the net column's heading,
                        ' currency sign, row value and total. ReportEnd leaves out the matching
                        ' vertical dividers for this same set of forms.
                        Me.Line35.Visible = False
                        Me.LineGross.Visible = False
                        Me.Line39.Visible = False
                        Me.LineNet.Visible = False
                        Me.TextBox13.Visible = False
                        Me.txtPoundHeader6.Visible = False
                        Me.txtFldNetValuation.Visible = False
                        Me.txtFldTotalNetValuation.Visible = False


                End Select

                ' The group header stays bound to ItemDescription in DataInitialize, so rows are
                ' still grouped by the "Main"/"NSC" text that FetchData writes, but the group
                ' heading does not print.
                Me.GroupHeaderType.Visible = False
                ' This is an absolute position. The footer loop below then moves txtBRIROVIO 3
                ' inches further left, to X 5.5, and form RetentionDB05 adds 2.2 more.
                Me.txtBRIROVIO.Location = New System.Drawing.PointF(8.5, 0.65)
                Me.txtFormHeading2.Visible = False
                Me.txtFooterRight.Visible = False

                '---------------------------------------------------------------------------------------------------
                'Set Other Deductions.
                '---------------------------------------------------------------------------------------------------
                Me.txtOtherValue.Text = m_clsData.GetOtherDeductionsAmount.ToString
                ' txtOtherValue, set just above, is read back as a number by Detail_Format to
                ' build the grand total. These controls become visible only in PageFooter_Format,
                ' and only for form StatementOfDeductionsOther.
                Me.txtOtherDeductionsAmount.Text = m_clsData.GetOtherDeductionsDescription


                '---------------------------------------------------------------------------------------------------
                'Hide fields
                '---------------------------------------------------------------------------------------------------
                Me.txtSubContractor.Visible = False
                ' FetchData later sets txtSubContractor and txtFldContractorId visible for each
                ' row, so those can still appear. The name and works boxes only get text there, so
                ' they stay hidden for these forms.
                Me.txtFldContractorId.Visible = False
                Me.txtFldContractorName.Visible = False
                Me.txtFldContractorWorks.Visible = False
                '---------------------------------------------------------------------------------------------------

                For Each ctr As ActiveReports.ARControl In Me.PageHeader.Controls

                    ' Label boxes in the first case keep both their place and width. The four
                    ' value boxes shrink but stay put, and every other header control slides left.
                    Select Case ctr.Name

                        '-----------------------------------------------------------------------------------------------------
                        ' Expand any titles etc with custom text.
                        '-----------------------------------------------------------------------------------------------------
                        Case "txtIssuedBy", "txtAddress", "txtWorks", "txtSituated"
                        Case "txtFldIssuedBy", "txtFldIssuedByAdd", "txtFldWorksName", "txtFldWorksAdd"
                            ' Value fields shrink by 2.5 inches. For form RetentionDB05 they later grow by
                            ' 1.5, so they end 1.0 inch narrower than the layout.
                            ctr.Width = ctr.Width - 2.5
                        Case Else
                            ' Everything not listed moves 2.5 inches left, including the headings.
                            ' For form RetentionDB05 the later 2.2 inch shift leaves a net move of 0.3
                            ' inches left.
                            ctr.Left = ctr.Left - 2.5
                            '-----------------------------------------------------------------------------------------------------
                    End Select
                Next ctr

                '---------------------------------------------------------------------------------------------------
                'Adjust the page width
                For Each ctr As ActiveReports.ARControl In Me.GroupHeader.Controls
                    ' Every group-header and detail control moves 1 inch left. Line controls are
                    ' shifted through Location so that their Y stays unchanged.
                    If TypeOf ctr Is ActiveReports.Line Then
                        ctr.Location = New System.Drawing.PointF(ctr.Location.X - 1, ctr.Location.Y)
                    Else
                        ctr.Left = ctr.Left - 1
                    End If
                Next
                ' DataInitialize runs after the constructor, so the name-box left it captures
                ' already includes this 1-inch shift. Detail_Format therefore restores
                ' sub-contractor rows to the shifted position and not to the layout's.
                For Each ctr As ActiveReports.ARControl In Me.Detail.Controls
                    ctr.Left = ctr.Left - 1
                Next
                ' Footer lines shift 1 inch and are hidden. txtTotal, txtVAT, picBRIROVIO and
                ' txtFooterNote keep their place, txtBRIROVIO and txtFooterRight move 3 inches
                ' left, and the rest move 1 inch left.
                For Each ctr As ActiveReports.ARControl In Me.PageFooter.Controls
                    If TypeOf ctr Is ActiveReports.Line Then
                        ctr.Location = New System.Drawing.PointF(ctr.Location.X - 1, ctr.Location.Y)
                        ' Every footer line is hidden here. Line43 is shown again after this
                        ' branch, and Line to Line5 are shown again for form StatementOfDeductionsOther in
                        ' PageFooter_Format.
                        ctr.Visible = False
                    Else
                        If ctr.Name = "txtTotal" Or _
                            ctr.Name = "txtVAT" Or _
                            ctr.Name = "picBRIROVIO" Or _
                            ctr.Name = "txtFooterNote" Then
                            'Ignore These
                        Else
                            If ctr.Name = "txtBRIROVIO" Or _
                              ctr.Name = "txtFooterRight" Then
                                ctr.Left = ctr.Left - 3
                            Else
                                ctr.Left = ctr.Left - 1
                            End If
                        End If
                    End If

                Next

                '---------------------------------------------------------------------------------------------------
                txtTotal.Visible = False
                ' The total boxes are hidden for these forms, although DataInitialize still binds
                ' them and FetchData still writes their Fields.
                txtFldTotalFullRetention.Visible = False
                txtFldTotalGross.Visible = False
                txtFldTotalHalfRetention.Visible = False
                txtFldTotalNilRetention.Visible = False
                txtFldTotalRetention.Visible = False
                txtFldTotalNetValuation.Visible = False
                txtFldTotalPreviousCertified.Visible = False
                txtFldTotalBalanceDue.Visible = False

            End If

        End If
        '---------------------------------------------------------------------------------------------------
        Me.Line43.Visible = True
        ' The draft marker is switched on only while the form is not issued. Otherwise txtDraft
        ' keeps the visibility the layout gave it.
        If m_clsData.IsFormIssued = False Then
            txtDraft.Visible = True
        End If

        ' Runs for every form type, so all eight currency headers get the symbol, including
        ' txtPoundHeader6, which may already be hidden.
        SetCurrency()

        If m_clsData.FormVersion = "2011" Then
            txtFooterNote.Text = String.Format("          for {0} ", m_clsData.FormOfContract.Replace("05", ""))
            txtContractName.Text = "DB"
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
        End If

        '---------------------------------------------------------------------------------------------------
        ' DB 80 has Note on page 1 of Retention Report. Shift the header to fit this note.
        '---------------------------------------------------------------------------------------------------
        If m_formType = modPublicValues.FormType.RetentionDB05 Or m_formType = modPublicValues.FormType.RetentionDB11 Then
            ' RetentionDB05 and RetentionDB11 shift the heading block and the page-number boxes
            ' 2.2 inches right. RetentionDB11 never enters the narrowed-layout branch, so its
            ' controls end a full 2.2 inches right of the layout.
            txtFormHeading.Left += 2.2
            txtFormHeading2.Left += 2.2
            txtContractName.Left += 2.2
            txtJobRef.Left += 2.2
            txtCertNo.Left += 2.2
            txtDateIssue.Left += 2.2
            txtSheet.Left += 2.2

            txtFldJobRef.Left += 2.2
            txtFldInstructionNo.Left += 2.2
            txtFldIssueDate.Left += 2.2

            txtFldPageX.Left += 2.2
            txtOf.Left += 2.2
            txtFldPageY.Left += 2.2
            txtBRIROVIO.Left += 2.2


            ' The value boxes widen by 1.5 inches. For RetentionDB11 they were never shrunk, so
            ' they end 1.5 inches wider than the layout.
            txtFldWorksName.Width += 1.5
            txtFldWorksAdd.Width += 1.5

            txtFldIssuedBy.Width += 1.5
            txtFldIssuedByAdd.Width += 1.5
        End If
        '---------------------------------------------------------------------------------------------------


    End Sub
#End Region


    ''' <summary>
    ''' Registers the nine fields that FetchData writes for each row, and binds the group header and
    ''' the total boxes to them. It runs once when the report starts, before the first FetchData
    ''' call.
    ''' </summary>
    Private Sub ActiveReportRetention_DataInitialize( _
                            ByVal sender As System.Object, _
                            ByVal e As System.EventArgs) Handles Me.DataInitialize

        '---------------------------------------------------------------------------------------------------
        ' Add data fields
        '---------------------------------------------------------------------------------------------------
        Me.Fields.Add("ItemDescription")
        Me.Fields.Add("GrossValuation")
        Me.Fields.Add("FullRetention")
        Me.Fields.Add("HalfRetention")
        Me.Fields.Add("NilRetention")
        Me.Fields.Add("Retention")
        Me.Fields.Add("Net")
        Me.Fields.Add("TotalPreviousInstructions")
        Me.Fields.Add("Balance")

        '---------------------------------------------------------------------------------------------------
        ' Set data fields
        '---------------------------------------------------------------------------------------------------
        Me.GroupHeaderType.DataField = "ItemDescription"
        Me.txtFldTotalGross.DataField = "GrossValuation"
        Me.txtFldTotalFullRetention.DataField = "FullRetention"
        Me.txtFldTotalHalfRetention.DataField = "HalfRetention"
        Me.txtFldTotalNilRetention.DataField = "NilRetention"
        Me.txtFldTotalRetention.DataField = "Retention"
        Me.txtFldTotalNetValuation.DataField = "Net"
        Me.txtFldTotalPreviousCertified.DataField = "TotalPreviousInstructions"
        Me.txtFldTotalBalanceDue.DataField = "Balance"

        m_sngContractorNameLeft = Me.txtFldContractorName.Left

    End Sub

#Region "Fetch Data"

    ''' <summary>
    ''' The report engine calls this repeatedly. Each call either fills the detail controls and
    ''' Fields for one entry or sets EOF to end the data.
    ''' </summary>
    Private Sub ActiveReportRetention_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        Dim strContractorID As String
        Dim strContractorName As String
        Dim strContractorWorks As String
        Dim decGrossValuation As Decimal
        Dim decFullRetention As Decimal
        Dim decHalfRetention As Decimal
        Dim decNilRetention As Decimal
        Dim decRetentionAmount As Decimal
        Dim decNetValuation As Decimal
        Dim decPreviouslyCertified As Decimal
        Dim decBalanceDue As Decimal
        Dim strTableText As String

        '---------------------------------------------------------------------------------------------------
        'Retrieve the header data.
        '---------------------------------------------------------------------------------------------------
        If m_intItemIndex = 0 Then
            ' The header and the entry list are read once, while the index is still 0, and later
            ' calls reuse the stored array.
            m_sttRetention = m_clsData.GetRetentionDetails(Nothing, False, False)
            ' When the result is Nothing, the count stays 0 and the first MoveToNextItem call
            ' returns False. The header fields are still filled, so a report with no rows still
            ' shows its heading data.
            If Not m_sttRetention Is Nothing Then
                m_intItemCount = m_sttRetention.Length
            End If


            ' Form RetentionDB05 is issued from the contractor (txtIssuedBy reads "From Contractor:"), so it
            ' shows contractor details. Every other form shows the employer.
            If m_formType = modPublicValues.FormType.RetentionDB05 Then
                Me.txtFldIssuedBy.Text = m_clsData.ContractorName
                Me.txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(modPublicValues.AddressType.Contractor, False)
            Else
                Me.txtFldIssuedBy.Text = m_clsData.EmployerName
                Me.txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(modPublicValues.AddressType.Employer, False)
            End If


            Me.txtFldWorksName.Text = m_clsData.WorksName
            Me.txtFldWorksAdd.Text = m_clsData.GetFormAddress(modPublicValues.AddressType.Works, False)

            Me.txtFldJobRef.Text = m_clsData.ContractReference
            Me.txtFldInstructionNo.Text = m_clsData.InterimCertificateNo
            Me.txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

            ' Both percentages are converted to Single before formatting. The same values appear
            ' on every page, since they are set once on the first call.
            Dim sngFullRetentionPercent As Single = _
                Convert.ToSingle(m_clsData.FullRetentionPercentage)
            Dim sngHalfRetentionPercent As Single = _
                Convert.ToSingle(m_clsData.HalfRetentionPercentage)

            Me.txtFldFullPercent.Text = FormatValue(sngFullRetentionPercent)
            Me.txtFldHalfPercent.Text = FormatValue(sngHalfRetentionPercent)

            If m_sttRetention Is Nothing Then
                'No groups. hide
                txtSubContractor.Visible = False
            End If
        End If

        '---------------------------------------------------------------------------------------------------
        'Process the datafields
        '---------------------------------------------------------------------------------------------------
        eArgs.EOF = Not MoveToNextItem()


        ' MoveToNextItem has already advanced the index, hence the -1. On the first row, for
        ' example, the index goes from 0 to 1 and element 0 is read.
        If Not eArgs.EOF Then

            With m_sttRetention(m_intItemIndex - 1)
                strContractorID = .ContratorID
                strContractorName = .ContractorName
                strContractorWorks = .ContractorWorks
                decGrossValuation = .GrossValuation
                decFullRetention = .FullRetention
                decHalfRetention = .HalfRetention
                decNilRetention = .NilRetention
                decRetentionAmount = .RetentionAmount
                decNetValuation = .NetValuation
                decPreviouslyCertified = .PreviouslyCertified
                decBalanceDue = .BalanceDue

            End With

            ' The "Main" entry prints as "Main Contractor" in bold, with no ID and no works text.
            ' Any other entry shows its ID, name and works text in a regular font, with the
            ' sub-contractor label visible.
            If m_sttRetention(m_intItemIndex - 1).ContratorID = "Main" Then
                strTableText = "Main"
                Me.txtSubContractor.Visible = False
                Me.txtFldContractorId.Visible = False
                Me.txtFldContractorName.Text = "Main Contractor"
                ' The detail controls are reused for every row, so the font, visibility and text
                ' must be set again on each row. Without that, the bold main-contractor styling
                ' would carry over to the sub-contractor rows.
                Me.txtFldContractorName.Font = New System.Drawing.Font(txtFldContractorName.Font, FontStyle.Bold)
                Me.txtFldContractorWorks.Text = ("")
            Else
                strTableText = "NSC"
                Me.txtSubContractor.Visible = True
                Me.txtFldContractorId.Visible = True
                Me.txtFldContractorId.Text = strContractorID
                Me.txtFldContractorName.Text = strContractorName
                Me.txtFldContractorName.Font = New System.Drawing.Font(txtFldContractorName.Font, FontStyle.Regular)
                Me.txtFldContractorWorks.Text = strContractorWorks
            End If

            Me.txtFldGrossValuation.Text = FormatValue(decGrossValuation)
            Me.txtFldFullRetention.Text = FormatValue(decFullRetention)
            Me.txtFldHalfRetention.Text = FormatValue(decHalfRetention)
            Me.txtFldNilRetention.Text = FormatValue(decNilRetention)
            Me.txtFldRetentionAmount.Text = FormatValue(decRetentionAmount)
            Me.txtFldNetValuation.Text = FormatValue(decNetValuation)
            Me.txtFldPreviousCertified.Text = FormatValue(decPreviouslyCertified)
            Me.txtFldBalanceDue.Text = FormatValue(decBalanceDue)
            '---------------------------------------------------------------------------------------------------
            'Save the data in the report cache for the group footer
            '---------------------------------------------------------------------------------------------------
            Me.Fields("ItemDescription").Value = strTableText
            ' These cached values feed the bound group and total boxes. A change of
            ' ItemDescription between "Main" and "NSC" starts a new group.
            Me.Fields("GrossValuation").Value = decGrossValuation
            Me.Fields("FullRetention").Value = decFullRetention
            Me.Fields("HalfRetention").Value = decHalfRetention
            Me.Fields("NilRetention").Value = decNilRetention
            Me.Fields("Retention").Value = decRetentionAmount
            Me.Fields("Net").Value = decNetValuation
            Me.Fields("TotalPreviousInstructions").Value = decPreviouslyCertified
            Me.Fields("Balance").Value = decBalanceDue

        End If

    End Sub

    ''' <summary>
    ''' Returns False once every entry has been handed out and does not advance any further. With a
    ''' count of 3, for example, three calls return True (index 1, 2, 3) and the fourth returns
    ''' False, leaving the index at 3.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean

        If m_intItemIndex >= m_intItemCount Then
            Return False
        End If

        m_intItemIndex += 1
        Return True

    End Function

#End Region

    ''' <summary>
    ''' Runs for each detail row after FetchData has filled it. It places the name box for the row
    ''' type and recomputes the grand total.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.Format

        ' This depends on the exact text FetchData writes for the "Main" entry. That row's name
        ' moves to X 0.188, and any other row returns to the left edge captured in DataInitialize.
        If Me.txtFldContractorName.Text = "Main Contractor" Then
            Me.txtFldContractorName.Location = New System.Drawing.PointF(0.188, txtFldContractorName.Location.Y)
        Else
            Me.txtFldContractorName.Location = New System.Drawing.PointF(m_sngContractorNameLeft, txtFldContractorName.Location.Y)
        End If

        Dim decTotalRetention As Decimal

        ' Reads the bound total's current text through an implicit conversion to Decimal. Text
        ' that is not numeric leaves the value at 0 and does not raise an error.
        If IsNumeric(Me.txtFldTotalRetention.Text) = True Then
            decTotalRetention = Me.txtFldTotalRetention.Text
        End If

        Dim decOtherDeduction As Decimal

        If IsNumeric(Me.txtOtherValue.Text) = True Then
            decOtherDeduction = Me.txtOtherValue.Text
        End If

        Dim decGrandTotal As Decimal
        ' For example, a retention total of "1200.50" and other deductions of "300" give a grand
        ' total of "1500.50". An empty other-deductions value adds 0.
        decGrandTotal = decTotalRetention + decOtherDeduction
        Me.txtGrandTotal.Text = decGrandTotal.ToString

    End Sub

    ''' <summary>
    ''' Runs once all pages are rendered and draws vertical column dividers directly on each page.
    ''' Each divider's X is its layout line's X1 plus the page's left margin. The dividers span from
    ''' below the page header and group header down to the top of the page footer.
    ''' </summary>
    Private Sub ActiveReportRetention_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd

        With Me.Document.Pages
            For intPage As Integer = 0 To .Count - 1
                Dim GrossValuation As Single = LineGross.X1 + .Item(intPage).Margins.Left
                Dim FullRetention As Single = LineFull.X1 + .Item(intPage).Margins.Left
                Dim HalfRetention As Single = LineHalf.X1 + .Item(intPage).Margins.Left
                Dim NilRetention As Single = LineNil.X1 + .Item(intPage).Margins.Left
                Dim AmtRetention As Single = LineAmtRetention.X1 + .Item(intPage).Margins.Left
                Dim NetValuation As Single = LineNet.X1 + .Item(intPage).Margins.Left
                Dim PrevCertified As Single = LinePrev.X1 + .Item(intPage).Margins.Left
                Dim BalanceDue As Single = LineBalance.X1 + .Item(intPage).Margins.Left
                ' For example, with a top margin of 0.5, a page header of 2.5 and a group header
                ' of 0.3, the dividers start at 3.3. Their bottom is the page height minus the
                ' footer height and the bottom margin.
                Dim VertLineTop As Single = PageHeader.Height + .Item(intPage).Margins.Top + _
                                            GroupHeader.Height
                Dim VertLineBottom As Single = (.Item(intPage).Height - (PageFooter.Height + _
                                                               .Item(intPage).Margins.Bottom))

                ' Sets the page's drawing colour before the DrawLine calls below, so that every
                ' divider is drawn in black.
                .Item(intPage).ForeColor = Color.Black



                ' The four retention dividers are drawn on every page, whatever the form type.
                .Item(intPage).DrawLine( _
                    FullRetention, VertLineTop, _
                    FullRetention, VertLineBottom)
                .Item(intPage).DrawLine( _
                    HalfRetention, VertLineTop, _
                    HalfRetention, VertLineBottom)
                .Item(intPage).DrawLine( _
                    NilRetention, VertLineTop, _
                    NilRetention, VertLineBottom)
                .Item(intPage).DrawLine( _
                    AmtRetention, VertLineTop, _
                    AmtRetention, VertLineBottom)

                ' Forms RetentionSBC05, RetentionSBCSCOT05, StatementOfDeductionsOther, RetentionSBC16 and RetentionSBCSCOT16 get only the four retention dividers. Every
                ' other form, RetentionDB05 included, also gets the gross, net, previous and balance
                ' dividers.
                If m_formType = modPublicValues.FormType.RetentionDB05 Or _
                   Not (m_formType = modPublicValues.FormType.RetentionSBC05 OrElse _
                        m_formType = modPublicValues.FormType.RetentionSBCSCOT05 OrElse _
                        m_formType = modPublicValues.FormType.StatementOfDeductionsOther OrElse _
                        m_formType = modPublicValues.FormType.RetentionSBC16 OrElse _
                        m_formType = modPublicValues.FormType.RetentionSBCSCOT16) Then
                    .Item(intPage).DrawLine( _
                      GrossValuation, VertLineTop, _
                      GrossValuation, VertLineBottom)
                    .Item(intPage).DrawLine( _
                      NetValuation, VertLineTop, _
                      NetValuation, VertLineBottom)

                    .Item(intPage).DrawLine( _
                                   PrevCertified, VertLineTop, _
                                   PrevCertified, VertLineBottom)
                    .Item(intPage).DrawLine( _
                            BalanceDue, VertLineTop, _
                            BalanceDue, VertLineBottom)
                End If

            Next
        End With

    End Sub

    ''' <summary>
    ''' Resets the vertical positions of the heading and page-number boxes each time the header
    ''' prints, in steps of about 0.19 inch from 0.813 to 1.375. Their left positions, set in the
    ''' constructor, are not touched.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint

        Me.txtFormHeading2.Top = 0.438
        Me.txtContractName.Top = 0.438
        Me.txtJobRef.Top = 0.813
        Me.txtCertNo.Top = 1
        Me.txtDateIssue.Top = 1.188
        Me.txtSheet.Top = 1.375
        Me.txtFldJobRef.Top = 0.813
        Me.txtFldInstructionNo.Top = 1
        Me.txtFldIssueDate.Top = 1.188
        Me.txtFldPageX.Top = 1.375
        Me.txtOf.Top = 1.375
        Me.txtFldPageY.Top = 1.375

    End Sub

#Region "Functions"

    ''' <summary>
    ''' Fills all eight currency headers with the same value, calling GetCurrency once for each
    ''' header.
    ''' </summary>
    Private Sub SetCurrency()

        txtPoundHeader1.Text = m_clsData.GetCurrency
        txtPoundHeader2.Text = m_clsData.GetCurrency
        txtPoundHeader3.Text = m_clsData.GetCurrency
        txtPoundHeader4.Text = m_clsData.GetCurrency
        txtPoundHeader5.Text = m_clsData.GetCurrency
        txtPoundHeader6.Text = m_clsData.GetCurrency
        txtPoundHeader7.Text = m_clsData.GetCurrency
        txtPoundHeader8.Text = m_clsData.GetCurrency

    End Sub


    ''' <summary>
    ''' Only form StatementOfDeductionsOther changes its footer. It becomes 1.688 inches tall, the footer text moves 0.5
    ''' inches down, and the other-deductions block moves 1 inch up and is shown.
    ''' </summary>
    Private Sub PageFooter_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter.Format

        '---------------------------------------------------------------------------------------------------
        'Change the page footer
        '---------------------------------------------------------------------------------------------------
        If m_formType = modPublicValues.FormType.StatementOfDeductionsOther Then
            Me.PageFooter.Height = 1.688
            Me.txtVAT80.Location = New PointF(Me.txtVAT80.Location.X, _
                                            Me.txtVAT80.Location.Y + 0.5)
            Me.txtFooterNote80.Location = New PointF(Me.txtFooterNote80.Location.X, _
                                            Me.txtFooterNote80.Location.Y + 0.5)
            Me.txtFooterNote.Location = New PointF(Me.txtFooterNote.Location.X, _
                                                Me.txtFooterNote.Location.Y + 0.5)
            Me.picBRIROVIO.Location = New PointF(Me.picBRIROVIO.Location.X, _
                                            Me.picBRIROVIO.Location.Y + 0.5)
            Me.txtFootNote80.Location = New PointF(Me.txtFootNote80.Location.X, _
                                            Me.txtFootNote80.Location.Y + 0.5)
            Me.txtVAT.Location = New PointF(Me.txtVAT.Location.X, _
                                            Me.txtVAT.Location.Y + 0.5)
            Me.picBRIROVIO80.Location = New PointF(Me.picBRIROVIO80.Location.X, _
                                            Me.picBRIROVIO80.Location.Y + 0.5)
            Me.txtFooterRight.Location = New PointF(Me.txtFooterRight.Location.X, _
                                            Me.txtFooterRight.Location.Y + 0.5)
            Me.txtBRIROVIO.Location = New PointF(Me.txtBRIROVIO.Location.X, _
                                            Me.txtBRIROVIO.Location.Y + 0.5)

            ' The constructor hid every footer line, and only these six are shown again, to frame
            ' the other-deductions block.
            Me.Line.Visible = True
            Me.Line1.Visible = True
            Me.Line2.Visible = True
            Me.Line3.Visible = True
            Me.Line4.Visible = True
            Me.Line5.Visible = True

            ' These show the description and the amount that the constructor set, together with
            ' the grand total that Detail_Format computes.
            Me.txtOtherAmounts.Visible = True
            Me.txtOtherDeductionsAmount.Visible = True
            Me.txtOtherValue.Visible = True
            Me.txtGrandTotal.Visible = True
            Me.txtGrandTotalLeft.Visible = True

            Me.Line.Location = New PointF(Me.Line.Location.X, _
                                        Me.Line.Location.Y - 1)
            Me.Line1.Location = New PointF(Me.Line1.Location.X, _
                                            Me.Line1.Location.Y - 1)
            Me.Line2.Location = New PointF(Me.Line2.Location.X, _
                                            Me.Line2.Location.Y - 1)
            Me.Line3.Location = New PointF(Me.Line3.Location.X, _
                                            Me.Line3.Location.Y - 1)
            Me.Line4.Location = New PointF(Me.Line4.Location.X, _
                                            Me.Line4.Location.Y - 1)
            Me.Line5.Location = New PointF(Me.Line5.Location.X, _
                                            Me.Line5.Location.Y - 1)

            Me.txtOtherAmounts.Location = New PointF(Me.txtOtherAmounts.Location.X, _
                                                    Me.txtOtherAmounts.Location.Y - 1)
            Me.txtOtherDeductionsAmount.Location = New PointF(Me.txtOtherDeductionsAmount.Location.X, _
                                                    Me.txtOtherDeductionsAmount.Location.Y - 1)
            Me.txtOtherValue.Location = New PointF(Me.txtOtherValue.Location.X, _
                                                  Me.txtOtherValue.Location.Y - 1)
            Me.txtGrandTotal.Location = New PointF(Me.txtGrandTotal.Location.X, _
                                                   Me.txtGrandTotal.Location.Y - 1)
            Me.txtGrandTotalLeft.Location = New PointF(Me.txtGrandTotalLeft.Location.X, _
                                                 Me.txtGrandTotalLeft.Location.Y - 1)
            ' This replaces the layout text of txtVAT for form StatementOfDeductionsOther only.
            Me.txtVAT.Text = "All amounts are exclusive of relevant sales tax"

        End If
    End Sub

#End Region

#Region "Custom Logo Code"

    ''' <summary>
    ''' A custom logo is stretched into the chosen picture; picBRIROVIO keeps the layout's
    ''' visibility and picBRIROVIO80 is shown. Without one, the crest setting decides visibility.
    ''' The other picture is always hidden.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)

        Dim imgcustLogo As Image = Nothing
        Dim strImageFileName As String = ""

        If blnIs80Contract = False Then
            ' When this returns True, imgcustLogo holds the logo image, which is then stretched to
            ' fill picBRIROVIO.
            If m_clsData.GetIsCustomLogo(imgcustLogo, strImageFileName) = True Then
                Me.picBRIROVIO.Image = imgcustLogo
                Me.picBRIROVIO.SizeMode = ActiveReports.SizeModes.Stretch
            Else
                If m_clsData.GetIsBRIROVIOCrestHidden = False Then
                    Me.picBRIROVIO.Visible = True
                Else
                    Me.picBRIROVIO.Visible = False
                End If
            End If
            ' The 80-style picture is always hidden on this path. The constructor may call this
            ' method again for RetentionJCT80, and that second call reverses the choice.
            Me.picBRIROVIO80.Visible = False
        Else
            'Hide the ribe 2b and set the 80 crest.
            strImageFileName = ""
            ' The same lookup as above, but the result goes into picBRIROVIO80. Here a custom logo
            ' also forces the picture visible.
            If m_clsData.GetIsCustomLogo(imgcustLogo, strImageFileName) = True Then
                Me.picBRIROVIO80.Image = imgcustLogo
                Me.picBRIROVIO80.SizeMode = ActiveReports.SizeModes.Stretch
                Me.picBRIROVIO80.Visible = True
            Else
                If m_clsData.GetIsBRIROVIOCrestHidden = False Then
                    Me.picBRIROVIO80.Visible = True
                Else
                    Me.picBRIROVIO80.Visible = False
                End If
            End If
            Me.picBRIROVIO.Visible = False

        End If

    End Sub

#End Region


End Class
