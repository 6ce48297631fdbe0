' Fills a statement of reimbursement from an ActiveReports layout embedded as a resource. The
' constructor loads that layout, builds the clsCAFgenData model and sets the currency headings,
' the draft watermark and the logo. The report engine then calls FetchData once per record. The
' first call loads the reimbursement rows and fills the page header. Every call steps
' m_intItemIndex through MoveToNextItem and writes one row into the shared detail controls and the
' data fields that drive grouping. Detail_Format shifts the name box for each row, and ReportEnd
' draws the column rules on every rendered page.
Option Compare Text
Option Explicit On
Option Strict On

Imports CAFgen
Imports CAFgenBusinessLogic

Imports System.Windows.Forms
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts.modMessage
Imports CAFgenConsts.modConstants
Imports CAFgenConsts.modProcesses
Imports modProjectStoreUtils = CAFProjectStore.modProjectStoreUtils
Imports SynoNia.My.Resources
Imports CAFgenEditor.modPublicMethods
Imports System.Drawing
Imports System.Drawing.Drawing2D

''' <summary>
''' The layout sections and controls are not created in code. InitializeReport pulls them out of the
''' loaded layout, so every field below is Nothing until it has run.
''' </summary>
Public Class ActiveReportReimburse
        Inherits DataDynamics.ActiveReports.ActiveReport


        ' purpose: The active report for the reimbursement
        ' these are module level variables to the form

        Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
        ''' <summary>
        ''' These are declared WithEvents so that Detail_Format and PageHeader_BeforePrint can
        ''' handle their events. InitializeReport assigns them by section name, and a name missing
        ''' from the layout leaves the field Nothing.
        ''' </summary>
        Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
        Private WithEvents GroupHeaderType As DataDynamics.ActiveReports.GroupHeader
        Private WithEvents Detail As DataDynamics.ActiveReports.Detail
        Private WithEvents GroupFooterType As DataDynamics.ActiveReports.GroupFooter
        Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
        Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter

        ''' <summary>
        ''' Each control field is taken from its section by position, not by name, so its meaning
        ''' depends on the order of controls in the layout file.
        ''' </summary>
        Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
        Private txtFormHeading As DataDynamics.ActiveReports.TextBox
        Private txtDraft As DataDynamics.ActiveReports.TextBox
        Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
        Private txtAddress As DataDynamics.ActiveReports.TextBox
        Private txtWorks As DataDynamics.ActiveReports.TextBox
        Private txtSituated As DataDynamics.ActiveReports.TextBox
        Private txtJobRef As DataDynamics.ActiveReports.TextBox
        Private txtCertNo As DataDynamics.ActiveReports.TextBox
        Private txtDateIssue As DataDynamics.ActiveReports.TextBox
        Private txtFldIssuedBy As DataDynamics.ActiveReports.TextBox
        Private txtFldIssuedByAdd As DataDynamics.ActiveReports.TextBox
        Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
        Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
        Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
        Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
        Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
        Private TextBox26 As DataDynamics.ActiveReports.TextBox
        Private txtFldPageY As DataDynamics.ActiveReports.TextBox
        Private Line1 As DataDynamics.ActiveReports.Line
        Private Line13 As DataDynamics.ActiveReports.Line
        Private txtAmt As DataDynamics.ActiveReports.TextBox
        Private txtPrev As DataDynamics.ActiveReports.TextBox
        Private txtReimburse As DataDynamics.ActiveReports.TextBox
        Private txtCumulative As DataDynamics.ActiveReports.TextBox
        Private txtPoundHeader1 As DataDynamics.ActiveReports.TextBox
        Private txtPoundHeader2 As DataDynamics.ActiveReports.TextBox
        Private Line14 As DataDynamics.ActiveReports.Line
        Private txtPoundHeader3 As DataDynamics.ActiveReports.TextBox
        Private txtPoundHeader4 As DataDynamics.ActiveReports.TextBox
        Private txtSubContractor As DataDynamics.ActiveReports.TextBox
        Private txtFldContractorId As DataDynamics.ActiveReports.TextBox
        Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
        Private txtFldContractorWorks As DataDynamics.ActiveReports.TextBox
        Private txtFldAdvancePayment As DataDynamics.ActiveReports.TextBox
        Private txtFldPreviousReimburse As DataDynamics.ActiveReports.TextBox
        Private txtFldThisReimburse As DataDynamics.ActiveReports.TextBox
        Private txtFldCumulativeReimburse As DataDynamics.ActiveReports.TextBox
        Private txtTotal As DataDynamics.ActiveReports.TextBox
        Private Line9 As DataDynamics.ActiveReports.Line
        Private Line10 As DataDynamics.ActiveReports.Line
        Private Line11 As DataDynamics.ActiveReports.Line
        Private Line12 As DataDynamics.ActiveReports.Line
        Private txtNotice As DataDynamics.ActiveReports.TextBox
        Private picRIBA As DataDynamics.ActiveReports.Picture
        Private txtRIBA As DataDynamics.ActiveReports.TextBox
        Private txtFooterNote As DataDynamics.ActiveReports.TextBox
        Private Line15 As DataDynamics.ActiveReports.Line
        Private Line16 As DataDynamics.ActiveReports.Line
        Private txtFldTotalAdvancePayment As DataDynamics.ActiveReports.TextBox
        Private txtFldTotalPrevious As DataDynamics.ActiveReports.TextBox
        Private txtFldTotalThisReimbursement As DataDynamics.ActiveReports.TextBox
        Private txtFldTotalCumulative As DataDynamics.ActiveReports.TextBox

        Private m_formType As CAFgenConsts.modPublicValues.FormType
        ''' <summary>
        ''' The data model behind the whole report. It supplies header text, currency, logo
        ''' settings, the per-contractor rows and the total advance payment.
        ''' </summary>
        Private m_clsData As clsCAFgenData

        ''' <summary>
        ''' This is the number of rows to print. It stays 0 when GetReimburseDetails returns
        ''' Nothing, so the first MoveToNextItem returns False and no detail rows are produced.
        ''' </summary>
        Private m_intItemCount As Integer
        ''' <summary>
        ''' This is the 1-based position of the row being printed. It is 0 only before the first
        ''' fetch, which is how FetchData knows to load its data. Nothing in this class resets it.
        ''' </summary>
        Private m_intItemIndex As Integer

        ''' <summary>
        ''' These are the rows returned by GetReimburseDetails, read as
        ''' m_sttReimbursement(m_intItemIndex - 1) once MoveToNextItem has advanced the index.
        ''' </summary>
        Private m_sttReimbursement As sttReimbursementType()
        ''' <summary>
        ''' The name box's left as laid out, taken in DataInitialize. Detail_Format moves the box for
        ''' the main contractor's row and puts it back here for the sub-contractors' rows.
        ''' </summary>
        Private m_sngContractorNameLeft As Single

        ''' <summary>
        ''' InitializeReport must run first because SetCurrency, the txtDraft line and SetCustomLogo
        ''' all use control fields that it assigns. The model is built and given its Form before any
        ''' of them query it.
        ''' </summary>
        <CLSCompliant(False)> _
        Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As CaltaDor.StatementOfReimbursementType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore)

            ' Do this as we are not initializing the report the way it is supposed to be initialized
            ' the PageHeader/Footer, Detail sections are overwritten by other behaviors
            InitializeReport()


            ' Create our Data Model
            m_clsData = New clsCAFgenData(contract, ps, False)
            ' The form is set on the model before IsFormIssued, GetCurrency, the logo calls and
            ' any fetch read from it.
            m_clsData.Form = form

            ' Add the information on the Report
            m_formType = formType

            ' Set the Currency Values
            SetCurrency()

            'Ticket #964 - Draft watermark not present if there's no instructions in the interim certificate
            If Not m_clsData.IsFormIssued Then
                ' The watermark is only ever switched on here. When the form is issued, its
                ' visibility is whatever the layout gives it.
                txtDraft.Visible = True
            End If

            ' Set the Custom logo
            SetCustomLogo()
        End Sub

        ''' <summary>
        ''' Loads the layout resource named relative to this type, then casts sections by name and
        ''' controls by index. If controls are added, removed or reordered in the designer, these
        ''' indexes must be changed too. Otherwise a cast fails at run time or, where types match, a
        ''' field silently points at the wrong control.
        ''' </summary>
        Public Sub InitializeReport()
            Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportReimburse.rpx")
            Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
            Me.GroupHeader1 = CType(Me.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
            Me.GroupHeaderType = CType(Me.Sections("GroupHeaderType"), DataDynamics.ActiveReports.GroupHeader)
            Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
            Me.GroupFooterType = CType(Me.Sections("GroupFooterType"), DataDynamics.ActiveReports.GroupFooter)
            Me.GroupFooter1 = CType(Me.Sections("GroupFooter1"), DataDynamics.ActiveReports.GroupFooter)
            Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
            ' The page header controls occupy indexes 0 to 18 in the layout order.
            Me.txtFormHeading2 = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
            Me.txtFormHeading = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
            Me.txtDraft = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
            Me.txtIssuedBy = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
            Me.txtAddress = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
            Me.txtWorks = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
            Me.txtSituated = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
            Me.txtJobRef = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
            Me.txtCertNo = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
            Me.txtDateIssue = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
            Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
            Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
            Me.txtFldWorksName = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
            Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
            Me.txtFldJobRef = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
            Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
            Me.txtFldIssueDate = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
            Me.TextBox26 = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
            Me.txtFldPageY = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
            ' The column headings and the currency symbol boxes live in GroupHeader1, at indexes 0
            ' to 10.
            Me.Line1 = CType(Me.GroupHeader1.Controls(0), DataDynamics.ActiveReports.Line)
            Me.Line13 = CType(Me.GroupHeader1.Controls(1), DataDynamics.ActiveReports.Line)
            Me.txtAmt = CType(Me.GroupHeader1.Controls(2), DataDynamics.ActiveReports.TextBox)
            Me.txtPrev = CType(Me.GroupHeader1.Controls(3), DataDynamics.ActiveReports.TextBox)
            Me.txtReimburse = CType(Me.GroupHeader1.Controls(4), DataDynamics.ActiveReports.TextBox)
            Me.txtCumulative = CType(Me.GroupHeader1.Controls(5), DataDynamics.ActiveReports.TextBox)
            Me.txtPoundHeader1 = CType(Me.GroupHeader1.Controls(6), DataDynamics.ActiveReports.TextBox)
            Me.txtPoundHeader2 = CType(Me.GroupHeader1.Controls(7), DataDynamics.ActiveReports.TextBox)
            Me.Line14 = CType(Me.GroupHeader1.Controls(8), DataDynamics.ActiveReports.Line)
            Me.txtPoundHeader3 = CType(Me.GroupHeader1.Controls(9), DataDynamics.ActiveReports.TextBox)
            Me.txtPoundHeader4 = CType(Me.GroupHeader1.Controls(10), DataDynamics.ActiveReports.TextBox)
            ' GroupHeaderType holds only the sub-contractor heading. FetchData shows or hides it
            ' per row.
            Me.txtSubContractor = CType(Me.GroupHeaderType.Controls(0), DataDynamics.ActiveReports.TextBox)
            ' The seven detail controls are overwritten by FetchData for every record, because the
            ' report has no bound data source.
            Me.txtFldContractorId = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
            Me.txtFldContractorName = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
            Me.txtFldContractorWorks = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
            Me.txtFldAdvancePayment = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
            Me.txtFldPreviousReimburse = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
            Me.txtFldThisReimburse = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.TextBox)
            Me.txtFldCumulativeReimburse = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
            ' The page footer holds the notice, the logo picture, the lines and the four total
            ' boxes, at indexes 0 to 14.
            Me.txtTotal = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
            Me.Line9 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Line)
            Me.Line10 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Line)
            Me.Line11 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Line)
            Me.Line12 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.Line)
            Me.txtNotice = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.TextBox)
            Me.picRIBA = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.Picture)
            Me.txtRIBA = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.TextBox)
            Me.txtFooterNote = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.TextBox)
            Me.Line15 = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.Line)
            Me.Line16 = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.Line)
            Me.txtFldTotalAdvancePayment = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.TextBox)
            Me.txtFldTotalPrevious = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.TextBox)
            Me.txtFldTotalThisReimbursement = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.TextBox)
            Me.txtFldTotalCumulative = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.TextBox)
        End Sub

        ''' <summary>
        ''' Runs before the first FetchData. It declares the unbound fields that FetchData fills per
        ''' row and binds the group header and three footer totals to them.
        ''' </summary>
        Private Sub ActiveReportReimburse_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize

            ' Initialize the Columns for the Fields to bind the data for the Group
            Me.Fields.Add("ItemDescription")
            Me.Fields.Add("TotalAdvancePayment")
            Me.Fields.Add("TotalPreviousInstructions")
            Me.Fields.Add("ThisReimbursement")
            Me.Fields.Add("CumulativeReimbursement")

            ' The Detail Data has to be bound to the appropriate columns and the Amounts have to be formatted to be 2 digits
            Me.GroupHeaderType.DataField = "ItemDescription"
            ' These footer boxes take their values from the fields FetchData sets on each row. The
            ' advance-payment total is instead written directly as text.
            Me.txtFldTotalPrevious.DataField = "TotalPreviousInstructions"
            Me.txtFldTotalThisReimbursement.DataField = "ThisReimbursement"
            Me.txtFldTotalCumulative.DataField = "CumulativeReimbursement"

            ' Captured after the layout is loaded and before any Detail_Format has moved the box,
            ' so it holds the designed position.
            m_sngContractorNameLeft = txtFldContractorName.Left

        End Sub

        ''' <summary>
        ''' Called repeatedly by the engine. Each call either sets EOF or leaves one row's values in
        ''' the controls and fields for the engine to print.
        ''' </summary>
        Private Sub ActiveReportReimburse_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

            ' Get the form information, the project reference, interim certificate number and the form date first
            If m_intItemIndex = 0 Then

                ' Get the Reimbursement information for the series of instructions
                m_sttReimbursement = m_clsData.GetReimburseDetails(Nothing)

                ' If the Count is valid the Fetchdata
                If Not m_sttReimbursement Is Nothing Then m_intItemCount = m_sttReimbursement.Length

                ' Update the Field now
                ''S004
                txtFldIssuedBy.Text = m_clsData(False)
                ' The header boxes are filled once, on the first fetch. Their text then stays for
                ' every page the header prints on.
                txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
                txtFldWorksName.Text = m_clsData.WorksName
                txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
                txtFldJobRef.Text = m_clsData.ContractReference
                txtFldInstructionNo.Text = m_clsData.InterimCertificateNo
                ' TA#965
                txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

                ' Tick #726
                If m_sttReimbursement Is Nothing Then
                    ' With no rows at all, the sub-contractor heading would otherwise show above
                    ' an empty table.
                    txtSubContractor.Visible = False
                End If

            End If

            ' Check if we are at the EOF and then move 
            eArgs.EOF = Not MoveToNextItem()

            ' Just return if we are at the End of File
            If eArgs.EOF = True Then Return

            ' Use a with block here to avoid a lot of extra typing.
            With m_sttReimbursement(m_intItemIndex - 1)

                ' Get the display data here
                Dim strContractID As String = .ContratorID
                ' For example, with 3 rows the calls read elements 0, 1 and 2 as the index becomes
                ' 1, 2 and 3. The fourth call gets False and ends the report.
                Dim strContractName As String = .ContractorName
                Dim strContractWorks As String = .ContractorWorks
                Dim curAdvancePayment As Decimal = .AdvancePayment
                Dim curPreviouslyReimbursed As Decimal = .PreviousReimbursement
                Dim curThisReimbursement As Decimal = .ThisReimbursement
                ' The cumulative figure excludes the advance payment. For example, 1,200.00
                ' previously plus 300.00 now gives 1,500.00.
                Dim curTotalReimbursement As Decimal = curPreviouslyReimbursed + curThisReimbursement
                Dim strDetailRecord As String

                ' Tick #721
                ' if it is the main contract, the fields should be null
                If (.ContratorID = "Main") Then
                    strDetailRecord = "Main"
                    ' The same controls are reused for every row. Each branch must therefore set
                    ' Visible, Text and Font itself, or the previous row's settings would carry
                    ' over.
                    txtSubContractor.Visible = False
                    txtFldContractorId.Visible = False
                    txtFldContractorName.Text = "Main Contractor"
                    ' A new Font is built from the current one with only its style changed, so
                    ' family and size stay as designed.
                    txtFldContractorName.Font = New Drawing.Font(txtFldContractorName.Font, Drawing.FontStyle.Bold)
                    txtFldContractorWorks.Text = ""

                Else
                    strDetailRecord = "NSC"
                    txtSubContractor.Visible = True
                    txtFldContractorId.Visible = True
                    txtFldContractorId.Text = strContractID
                    txtFldContractorName.Text = strContractName
                    txtFldContractorName.Font = New Drawing.Font(txtFldContractorName.Font, Drawing.FontStyle.Regular)
                    txtFldContractorWorks.Text = strContractWorks
                End If

                ' Set the Amount fields now
                txtFldAdvancePayment.Text = FormatValue(curAdvancePayment)
                txtFldPreviousReimburse.Text = FormatValue(curPreviouslyReimbursed)
                txtFldThisReimburse.Text = FormatValue(curThisReimbursement)
                txtFldCumulativeReimburse.Text = FormatValue(curTotalReimbursement)

                ' Set the Total Fields
                txtFldTotalAdvancePayment.Text = FormatValue(m_clsData.AdvancePayment)

                ' Put the data into the Fields for the GroupFooter
                Me.Fields.Item("ItemDescription").Value = strDetailRecord
                Me.Fields.Item("TotalPreviousInstructions").Value = curPreviouslyReimbursed
                Me.Fields.Item("ThisReimbursement").Value = curThisReimbursement
                Me.Fields.Item("CumulativeReimbursement").Value = curTotalReimbursement

            End With

        End Sub

        ''' <summary>
        ''' Returns False without incrementing once the index reaches the count. Calls after the
        ''' end, or with a count of 0, therefore keep returning False.
        ''' </summary>
        Private Function MoveToNextItem() As Boolean

            ' Just check if the Count matched the index, and if it did then return false.
            If m_intItemIndex >= m_intItemCount Then Return False

            ' Increment the Counter and return
            m_intItemIndex += 1

            Return True
        End Function

        ''' <summary>
        ''' Runs after every page has been rendered and draws four vertical column rules directly
        ''' onto each page, from below the page header to above the page footer.
        ''' </summary>
        Private Sub ActiveReportReimburse_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd

            ' Draw Lines on the page after the Report has been genrated
            Dim sngXDist As Single = 2.125
            Dim sngYStart As Single
            Dim sngYEnd As Single

            Dim objPages As DataDynamics.ActiveReports.Document.PagesCollection = Me.Document.Pages
            Dim i As Integer
            Dim j As Integer

            ' Every rendered page is visited. A report of N pages gets 4 × N lines.
            For i = 0 To objPages.Count - 1

                ' Set the color to be not Red here, it gets set to Red on collapsing groups which are hidden
                objPages(i).ForeColor = Color.Black

                ' Calculate the Column Width for the Item Number and Description
                sngXDist = 2.125F + objPages(i).Margins.Left

                ' Draw the Lines for the report
                For j = 0 To 3

                    ' Increment the value by 1 everytime
                    sngXDist += 1

                    ' Calculate the Y values for the Line here
                    sngYStart = PageHeader.Height + objPages(i).Margins.Top
                    ' These use the designed section heights. Each page's lines therefore span the
                    ' same band, whatever that page's sections actually printed.
                    sngYEnd = objPages(i).Height - (PageFooter.Height + objPages(i).Margins.Bottom)

                    ' Draw the Line here
                    objPages(i).DrawLine(sngXDist, sngYStart, sngXDist, sngYEnd)

                Next

            Next

            objPages = Nothing

        End Sub

        ''' <summary>
        ''' Runs for each detail row after FetchData has filled the controls. It chooses the
        ''' position from the name text FetchData wrote, not from the contractor ID.
        ''' </summary>
        Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format

            ' Tick #721
            ' If is is main contractor name, text is TAB indented
            If (txtFldContractorName.Text = "Main Contractor") Then
                ' The main contractor's name is pulled out to a fixed left of 0.188 while keeping
                ' its vertical position.
                txtFldContractorName.Location = New Drawing.PointF(0.188, txtFldContractorName.Location.Y)
            Else
                ' The box must be moved back for every sub-contractor row, because the main row's
                ' move would otherwise persist to the rows after it.
                txtFldContractorName.Location = New Drawing.PointF(m_sngContractorNameLeft, txtFldContractorName.Location.Y)
            End If


            ' Nothing much needs to be done here
            Exit Sub

        End Sub

        ''' <summary>
        ''' Each time the header prints, these boxes are pinned to fixed tops, overriding whatever
        ''' positions they had before printing.
        ''' </summary>
        Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint

            ' Set all the Top values here for the Labels/Fields
            Me.txtFormHeading2.Top = 0.625
            Me.txtJobRef.Top = 0.938
            Me.txtCertNo.Top = 1.125
            Me.txtDateIssue.Top = 1.313
            Me.txtFldJobRef.Top = 0.938
            Me.txtFldInstructionNo.Top = 1.125
            Me.txtFldIssueDate.Top = 1.313

            Exit Sub

        End Sub

        ''' <summary>
        ''' All four amount columns get the same currency text from the model. This runs from the
        ''' constructor after the layout is loaded.
        ''' </summary>
        Private Sub SetCurrency()

            ' Get the Currency data from the resource file and update all the column headers
            Me.txtPoundHeader1.Text = m_clsData.GetCurrency
            Me.txtPoundHeader2.Text = m_clsData.GetCurrency
            Me.txtPoundHeader3.Text = m_clsData.GetCurrency
            Me.txtPoundHeader4.Text = m_clsData.GetCurrency

            Exit Sub

        End Sub

        ''' <summary>
        ''' A custom logo takes precedence. Only without one does the crest setting decide whether
        ''' the footer picture shows at all.
        ''' </summary>
        Private Sub SetCustomLogo()

            ' Try to get the Logo from the Project Settings
            Dim imgImage As Image = Nothing
            Dim strLogoPath As String = ""
            ' S004
            If m_clsData.GetIsCustomLogo(imgImage, strLogoPath) Then
                Me.picRIBA.Image = imgImage
                ' Stretch fills the picture box exactly, so a logo with a different aspect ratio
                ' is distorted to the box's shape.
                Me.picRIBA.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                ' In this branch the picture keeps the image from the layout and only its
                ' visibility changes.
                If m_clsData.GetIsRIBACrestHidden = False Then ' S003
                    ' Apply the RIBA logo to the PictureBox control.
                    Me.picRIBA.Visible = True
                Else
                    ' ticket #508: when hidden, let user manually add logo.
                    Me.picRIBA.Visible = False
                End If
            End If

            Exit Sub
        End Sub

End Class
