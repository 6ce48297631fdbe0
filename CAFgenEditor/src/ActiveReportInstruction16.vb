' Builds a printable instruction form on the ActiveReports engine from a CaltaDor instruction, its
' contract and the project store. The constructor loads the .rpx layout, binds its controls by
' position, adapts labels to the form type, and fills in the currency, the distribution ticks and
' the logo. The engine then raises DataInitialize, calls FetchData once per instruction item, and
' raises the section Format and BeforePrint events. FetchData loads the shared header values on
' its first call and copies each item into member fields, which Detail_Format renders. Running add
' and omit totals pass from each page footer into the next page header as brought-forward figures,
' and ReportEnd draws the column lines using the header heights stored per page.
Option Compare Text

Imports System.Text.RegularExpressions

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Imports CAFgenConsts.modPublicValues


''' <summary>
''' Implements the instruction form for SBC/SCOT/IC/ICD/MW/MWD/MW-SCOT/MWD-SCOT.
''' </summary>
Public Class ActiveReportInstruction16
	Inherits DataDynamics.ActiveReports.ActiveReport

#Region "Constructor"
       ''' <summary>
       ''' Initializes the ActiveReportInstruction object.
       ''' </summary>
       ''' <param name="form">The form to print.</param>
       ''' <param name="ps">The project store.</param>
   <CLSCompliant(False)> _
   Public Sub New(ByVal formType As FormType, ByVal form As CaltaDor.ArchitectsInstructionType, ByVal contract As CaltaDor.ContractType, ByVal ps As CAFProjectStore.ProjectStore, Optional ByVal blnIsShowContractSumOnly As Boolean = False)
           MyBase.New()
           ' InitializeReport must run first. Until it binds the control fields from the loaded
           ' layout, every one of them is Nothing, and each assignment below would throw a
           ' NullReferenceException.
           InitializeReport()
           ' The data helper answers every later query: names, addresses, dates, sums, items,
           ' distribution, currency and logo. It is given the instruction so that those queries
           ' refer to this form.
           m_clsData = New clsCAFgenData(contract, ps, False)
           m_clsData.Form = form
           ' Kept separately because FetchData asks it for the item count when the report starts.
           m_objForm = form
           m_enuFormType = formType
           ' The contract name box is hidden for every form type, whatever the layout sets.
           txtContractName.Visible = False

           txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"
           txtFormHeading.Text = "Architect's / Contract Administrator's Instruction"

       'Rename cover page according to form type (SBC/SBC/Scot, IC, ICD, MW, MWD)
       If formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionSBC16 Then
           ' Each recognised form type sets the footer note and the contract label shown in the
           ' header. A type that matches no branch leaves both with the text from the layout.
           txtFooterNote.Text = "for SBC 16"
           formOfContract.Text = "SBC"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionSBCSCOT16 Then
           txtFooterNote.Text = "for SBC/SCOT 16"
           formOfContract.Text = "SBC/SCOT"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionIC16 Then
           txtFooterNote.Text = "for IC 16"
           formOfContract.Text = "IC"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionICD16 Then
           txtFooterNote.Text = "for ICD 16"
           formOfContract.Text = "ICD"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionMW16 Then
           txtFooterNote.Text = "for MW 16"
           formOfContract.Text = "MW"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionMWD16 Then
           txtFooterNote.Text = "for MWD 16"
           formOfContract.Text = "MWD"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionMWSCOT16 Then
           txtFooterNote.Text = "for MW/SCOT 16"
           formOfContract.Text = "MW/SCOT"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.ACAInstructionMWDSCOT16 Then
           txtFooterNote.Text = "for MWD/SCOT 16"
           formOfContract.Text = "MWD/SCOT"
       ElseIf formType = CAFgenConsts.modPublicValues.FormType.InstructionDB16 Then
           ' The DB type also relabels the heading and the parties, hides Line6, the distribution
           ' heading and every distribution check box, and moves the notice. SetDistributionList
           ' may still tick these boxes later, but they stay hidden.
           txtFooterNote.Text = "for DB 16"
           formOfContract.Text = "DB"
               'Renamed headings
               txtFormHeading.Text = "Instruction"
               txtIssuedBy.Text = "Employer's Agent:"
               txtEmployer.Text = "From Employer:"
               txtContractor.Text = "To Contractor:"
               Line6.Visible = False

               'Hide file section on distribution list
               txtDistri.Visible = False

               chkClerk.Visible = False
               chkConsultant.Visible = False
               chkContractor.Visible = False
               chkEmployer.Visible = False
               chkEngineer.Visible = False
               chkFile.Visible = False
               chkOthers.Visible = False
               chkSupervisor.Visible = False
               chkSurveyor.Visible = False

               chkEmpty1.Visible = False
               chkEmpty2.Visible = False
               chkEmpty3.Visible = False

               'Shift down Notice section
               txtNotice.Top -= 0.05
       End If

       ' Set after the branch, so this label is the same for every form type.
       txtAmtText.Text = "Amount of Contract Sum/Tender Price"

           'Hide Subcontractors
           Me.chkSubContractors.Visible = False

           'Shift checkbox right (after subcontractors removed)
           chkSupervisor.Location = New PointF(1.188, 2.125)


           ' Runs here, not per page, because the currency symbol is the same on every page.
           SetCurrency()

           'Show draft makers if form is not issued
           If m_clsData.IsFormIssued = False Then
               ' For an unissued form a draft marker replaces the issue date in the footer. The
               ' instruction number also becomes "-" in SetReportHeader.
               Me.txtDraft.Visible = True
               Me.txtFldIssueDate.Visible = False
           End If

           'Set custom logo if one exists
           SetCustomLogo()

           'References to any dynamically created controls must be set here after InitializeComponent call.
           SetDistributionList()

           ' These three values are first read when the report runs (in DataInitialize, FetchData,
           ' Detail_Format and the section events), so setting them at the end of the constructor
           ' still comes before any use. The length of m_objItems, not any count, decides how many
           ' detail rows are produced.
           m_blnHasCosting = m_clsData.HasCosting
           m_objItems = m_clsData.SetInstructionItems
           m_blnIsShowContractSumOnly = blnIsShowContractSumOnly
       End Sub

#End Region

#Region "Variable declarations"
       ''' <summary>
       ''' Declared WithEvents so that the Handles clauses on the Format and BeforePrint handlers
       ''' attach to the section objects InitializeReport assigns.
       ''' </summary>
       Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
       Private WithEvents Detail As DataDynamics.ActiveReports.Detail
       Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter

       Private txtFormHeading As DataDynamics.ActiveReports.TextBox
       Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
       Private txtAddress As DataDynamics.ActiveReports.TextBox
       Private txtEmployer As DataDynamics.ActiveReports.TextBox
       Private txtEmployerAdd As DataDynamics.ActiveReports.TextBox
       Private txtContractor As DataDynamics.ActiveReports.TextBox
       Private txtContractorAdd As DataDynamics.ActiveReports.TextBox
       Private txtWorks As DataDynamics.ActiveReports.TextBox
       Private txtWorksAdd As DataDynamics.ActiveReports.TextBox
       Private txtJobRef As DataDynamics.ActiveReports.TextBox
       Private txtInstructionNo As DataDynamics.ActiveReports.TextBox
       Private txtSheet As DataDynamics.ActiveReports.TextBox
       Private txtOf As DataDynamics.ActiveReports.TextBox
       Private txtPageX As DataDynamics.ActiveReports.TextBox
       Private txtPageY As DataDynamics.ActiveReports.TextBox
       Private Line1 As DataDynamics.ActiveReports.Line
       Private LineOuter As DataDynamics.ActiveReports.Line
       Private txtOmit As DataDynamics.ActiveReports.TextBox
       Private txtAdd As DataDynamics.ActiveReports.TextBox
       Private LineInner As DataDynamics.ActiveReports.Line
       Private txtFldIssuedBy As DataDynamics.ActiveReports.TextBox
       Private txtFldIssuedByAdd As DataDynamics.ActiveReports.TextBox
       Private txtFldEmployerName As DataDynamics.ActiveReports.TextBox
       Private txtFldEmployerAdd As DataDynamics.ActiveReports.TextBox
       Private txtFldContractorName As DataDynamics.ActiveReports.TextBox
       Private txtFldContractorAdd As DataDynamics.ActiveReports.TextBox
       Private txtFldWorksName As DataDynamics.ActiveReports.TextBox
       Private txtFldWorksAdd As DataDynamics.ActiveReports.TextBox
       Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
       Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox

       Private txtBroughtForward As DataDynamics.ActiveReports.TextBox
       Private txtFldOmitBF As DataDynamics.ActiveReports.TextBox
       Private txtFldAddBF As DataDynamics.ActiveReports.TextBox

       Private txtDraft As DataDynamics.ActiveReports.TextBox
       Private txtDraftNo As DataDynamics.ActiveReports.TextBox
       Private txtFldDraftNo As DataDynamics.ActiveReports.TextBox
       Private txtOffice As DataDynamics.ActiveReports.TextBox
       Private txtContractName As DataDynamics.ActiveReports.TextBox
       Private txtNote As DataDynamics.ActiveReports.TextBox
       Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
       Private Line3 As DataDynamics.ActiveReports.Line
       Private Line As DataDynamics.ActiveReports.Line
       Private TextBox1 As DataDynamics.ActiveReports.TextBox
       Private formOfContract As DataDynamics.ActiveReports.TextBox

       Private txtFldItemDescription As DataDynamics.ActiveReports.RichTextBox
       Private txtFldNumber As DataDynamics.ActiveReports.RichTextBox
       Private txtFldOmit As DataDynamics.ActiveReports.RichTextBox
       Private txtFldAdd As DataDynamics.ActiveReports.RichTextBox
       Private LineTotalTop As DataDynamics.ActiveReports.Line
       Private txtFldAdjustedSum As DataDynamics.ActiveReports.TextBox
       Private txtFldNet As DataDynamics.ActiveReports.TextBox
       Private txtFldSubTotal As DataDynamics.ActiveReports.TextBox
       Private txtFldPrevInstructions As DataDynamics.ActiveReports.TextBox
       Private txtFldContractSum As DataDynamics.ActiveReports.TextBox

       Private txtFldTotalAdd As DataDynamics.ActiveReports.TextBox
       Private txtFldTotalOmit As DataDynamics.ActiveReports.TextBox
       Private txtPoundFooter5 As DataDynamics.ActiveReports.TextBox
       Private txtTotalText As DataDynamics.ActiveReports.TextBox
       Private Line8 As DataDynamics.ActiveReports.Line
       Private txtPoundFooter4 As DataDynamics.ActiveReports.TextBox
       Private txtThisText As DataDynamics.ActiveReports.TextBox
       Private Line7 As DataDynamics.ActiveReports.Line
       Private txtPoundFooter3 As DataDynamics.ActiveReports.TextBox
       Private txtSubText As DataDynamics.ActiveReports.TextBox
       Private txtPoundFooter2 As DataDynamics.ActiveReports.TextBox
       Private txtPrevText As DataDynamics.ActiveReports.TextBox
       Private txtPoundFooter1 As DataDynamics.ActiveReports.TextBox
       Private txtAmtText As DataDynamics.ActiveReports.TextBox
       Private Line5 As DataDynamics.ActiveReports.Line
       Private LineInnerFooter As DataDynamics.ActiveReports.Line
       Private LineOuterFooter As DataDynamics.ActiveReports.Line
       Private Line6 As DataDynamics.ActiveReports.Line
       Private Line9 As DataDynamics.ActiveReports.Line
       Private txtFooterNote As DataDynamics.ActiveReports.TextBox
       Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
       Private picBRIROVIO As DataDynamics.ActiveReports.Picture
       Private txtDistri As DataDynamics.ActiveReports.TextBox
       Private chkContractor As DataDynamics.ActiveReports.CheckBox
       Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
       Private chkClerk As DataDynamics.ActiveReports.CheckBox
       Private chkOthers As DataDynamics.ActiveReports.CheckBox
       Private chkSupervisor As DataDynamics.ActiveReports.CheckBox
       Private chkEmployer As DataDynamics.ActiveReports.CheckBox
       Private chkSubContractors As DataDynamics.ActiveReports.CheckBox
       Private chkConsultant As DataDynamics.ActiveReports.CheckBox
       Private chkEmpty1 As DataDynamics.ActiveReports.CheckBox
       Private chkFile As DataDynamics.ActiveReports.CheckBox
       Private chkEmpty2 As DataDynamics.ActiveReports.CheckBox
       Private chkEngineer As DataDynamics.ActiveReports.CheckBox
       Private Label2 As DataDynamics.ActiveReports.Label
       Private txtFldPageTotal2 As DataDynamics.ActiveReports.TextBox
       Private chkEmpty3 As DataDynamics.ActiveReports.CheckBox
       Private txtNotice As DataDynamics.ActiveReports.TextBox
       Private txtSigned As DataDynamics.ActiveReports.TextBox
       Private Line12 As DataDynamics.ActiveReports.Line
       Private txtDateIssue As DataDynamics.ActiveReports.TextBox
       Private Line13 As DataDynamics.ActiveReports.Line
       Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
       Private TextBox As DataDynamics.ActiveReports.TextBox

	''' <summary>
	''' Single source of all form, contract and project data used by the report.
	''' </summary>
	Private m_clsData As clsCAFgenData

	''' <summary>
	''' -1 means that no item has been fetched yet. FetchData uses it to load the header values
	''' once, and MoveToNextInstructionItem increments before each read, so the first item read is
	''' index 0.
	''' </summary>
	Private m_intItemIndex As Integer = -1
	Private m_intItemCount As Integer
	Private m_enuFormType As FormType
	Private m_strIssuedByName As String
	Private m_strIssuedByAdd As String
	Private m_strEmployerName As String
	Private m_strEmployerAdd As String
	Private m_strContractorName As String
	Private m_strContractorAdd As String
	Private m_strWorksName As String
	Private m_strWorksAdd As String
	Private m_strContractDate As String
	Private m_strJobReference As String
	Private m_strInstructionNo As String
       Private m_strDraftNo As String
       Private m_strIssueDate As String
       ''' <summary>
       ''' The amounts of the item being printed. FetchData copies them in and Detail_Format formats
       ''' them.
       ''' </summary>
       Private m_decAddition As Decimal
       Private m_decOmission As Decimal
	''' <summary>
	''' Whole-form figures calculated once in SetReportHeader and written to the last-page summary
	''' boxes in FetchData.
	''' </summary>
	Private m_decTotalAdditions As Decimal
	Private m_decTotalOmissions As Decimal
	Private m_decContractSum As Decimal
	Private m_decTotalPreviousInstructions As Decimal
	Private m_decSubTotal As Decimal
	Private m_decNet As Decimal
	Private m_decAdjustedSum As Decimal
	''' <summary>
	''' When True, the footer shows only the contract sum with "TBC" placeholders, and per-item
	''' amounts and running totals are left out.
	''' </summary>
	Private m_blnIsShowContractSumOnly As Boolean

	Private m_intOldPage As Integer = 1
	''' <summary>
	''' Running totals read in each page footer and written into the next page header as
	''' brought-forward amounts.
	''' </summary>
	Private m_decTotalAdditionsBF As Decimal
	Private m_decTotalOmissionsBF As Decimal
       ''' <summary>
       ''' Taken from the data helper in the constructor. It decides whether amounts are printed and
       ''' whether the total boxes are bound to running sums.
       ''' </summary>
       Private m_blnHasCosting As Boolean
       ''' <summary>
       ''' One header height per rendered page, indexed by page number minus one.
       ''' PageHeader_BeforePrint fills it and ReportEnd reads it.
       ''' </summary>
       Private m_sngPageHeaderHeightArray() As Single

       Private m_strItemNumber As String
       Private m_strItemTitle As String
       Private m_strItemDescription As String
       Private m_objForm As CaltaDor.ArchitectsInstructionType
       Private m_objItems() As modPublicMethods.AIItem

#End Region

#Region "ActiveReport initialization."
       ''' <summary>
       ''' Sets the report layout from the .rpx file and initializes the data fields.
       ''' </summary>
       Public Sub InitializeReport()
           ' Loads the layout from an embedded resource in the assembly that defines this type.
           ' The resource name has to match the embedded .rpx file exactly.
           Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInstruction16.rpx")
           'Obtain references to any field control objects. This allows manipulation of rpx controls after layout load.		
           PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
           Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
           PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

           ' Controls are bound by their position in each section's Controls collection. Adding,
           ' removing or reordering a control in the .rpx shifts these indices, which either
           ' throws an InvalidCastException in CType or quietly binds the wrong control.
           txtFormHeading = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(0), DataDynamics.ActiveReports.TextBox)
           txtIssuedBy = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(1), DataDynamics.ActiveReports.TextBox)
           txtAddress = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(2), DataDynamics.ActiveReports.TextBox)
           txtEmployer = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(3), DataDynamics.ActiveReports.TextBox)
           txtEmployerAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(4), DataDynamics.ActiveReports.TextBox)
           txtContractor = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(5), DataDynamics.ActiveReports.TextBox)
           txtContractorAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(6), DataDynamics.ActiveReports.TextBox)
           txtWorks = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(7), DataDynamics.ActiveReports.TextBox)
           txtWorksAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(8), DataDynamics.ActiveReports.TextBox)
           txtJobRef = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(9), DataDynamics.ActiveReports.TextBox)
           txtInstructionNo = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(10), DataDynamics.ActiveReports.TextBox)
           txtSheet = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(11), DataDynamics.ActiveReports.TextBox)
           txtOf = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(12), DataDynamics.ActiveReports.TextBox)
           txtPageX = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(13), DataDynamics.ActiveReports.TextBox)
           txtPageY = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(14), DataDynamics.ActiveReports.TextBox)
           Line1 = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(15), DataDynamics.ActiveReports.Line)
           LineOuter = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(16), DataDynamics.ActiveReports.Line)
           txtOmit = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(17), DataDynamics.ActiveReports.TextBox)
           txtAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(18), DataDynamics.ActiveReports.TextBox)
           LineInner = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(19), DataDynamics.ActiveReports.Line)
           txtFldIssuedBy = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(20), DataDynamics.ActiveReports.TextBox)
           txtFldIssuedByAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(21), DataDynamics.ActiveReports.TextBox)
           txtFldEmployerName = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(22), DataDynamics.ActiveReports.TextBox)
           txtFldEmployerAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(23), DataDynamics.ActiveReports.TextBox)
           txtFldContractorName = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(24), DataDynamics.ActiveReports.TextBox)
           txtFldContractorAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(25), DataDynamics.ActiveReports.TextBox)
           txtFldWorksName = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(26), DataDynamics.ActiveReports.TextBox)
           txtFldWorksAdd = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(27), DataDynamics.ActiveReports.TextBox)
           txtFldJobRef = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(28), DataDynamics.ActiveReports.TextBox)
           txtFldInstructionNo = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(29), DataDynamics.ActiveReports.TextBox)
           txtBroughtForward = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(30), DataDynamics.ActiveReports.TextBox)
           txtFldOmitBF = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(31), DataDynamics.ActiveReports.TextBox)
           txtFldAddBF = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(32), DataDynamics.ActiveReports.TextBox)
           txtDraft = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(33), DataDynamics.ActiveReports.TextBox)
           txtDraftNo = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(34), DataDynamics.ActiveReports.TextBox)
           txtFldDraftNo = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(35), DataDynamics.ActiveReports.TextBox)
           txtOffice = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(36), DataDynamics.ActiveReports.TextBox)
           txtContractName = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(37), DataDynamics.ActiveReports.TextBox)
           txtNote = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(38), DataDynamics.ActiveReports.TextBox)
           txtFldContractDate = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(39), DataDynamics.ActiveReports.TextBox)
           Line3 = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(40), DataDynamics.ActiveReports.Line)
           Line = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(41), DataDynamics.ActiveReports.Line)
           TextBox1 = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(42), DataDynamics.ActiveReports.TextBox)
           formOfContract = CType(CType(PageHeader, DataDynamics.ActiveReports.Section).Controls(43), DataDynamics.ActiveReports.TextBox)

           ' The Detail controls are RichTextBox so that Detail_Format can set HTML content on
           ' them.
           txtFldItemDescription = CType(CType(Detail, DataDynamics.ActiveReports.Section).Controls(0), DataDynamics.ActiveReports.RichTextBox)
           txtFldNumber = CType(CType(Detail, DataDynamics.ActiveReports.Section).Controls(1), DataDynamics.ActiveReports.RichTextBox)
           txtFldOmit = CType(CType(Detail, DataDynamics.ActiveReports.Section).Controls(2), DataDynamics.ActiveReports.RichTextBox)
           txtFldAdd = CType(CType(Detail, DataDynamics.ActiveReports.Section).Controls(3), DataDynamics.ActiveReports.RichTextBox)

           ' Footer indices follow the same rule as the header: they must follow the control order
           ' in the layout.
           LineTotalTop = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(0), DataDynamics.ActiveReports.Line)
           txtFldAdjustedSum = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(1), DataDynamics.ActiveReports.TextBox)
           txtFldNet = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(2), DataDynamics.ActiveReports.TextBox)
           txtFldSubTotal = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(3), DataDynamics.ActiveReports.TextBox)
           txtFldPrevInstructions = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(4), DataDynamics.ActiveReports.TextBox)
           txtFldContractSum = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(5), DataDynamics.ActiveReports.TextBox)

           txtFldTotalAdd = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(6), DataDynamics.ActiveReports.TextBox)
           txtFldTotalOmit = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(7), DataDynamics.ActiveReports.TextBox)
           txtPoundFooter5 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(8), DataDynamics.ActiveReports.TextBox)
           txtTotalText = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(9), DataDynamics.ActiveReports.TextBox)
           Line8 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(10), DataDynamics.ActiveReports.Line)
           txtPoundFooter4 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(11), DataDynamics.ActiveReports.TextBox)
           txtThisText = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(12), DataDynamics.ActiveReports.TextBox)
           Line7 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(13), DataDynamics.ActiveReports.Line)
           txtPoundFooter3 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(14), DataDynamics.ActiveReports.TextBox)
           txtSubText = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(15), DataDynamics.ActiveReports.TextBox)
           txtPoundFooter2 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(16), DataDynamics.ActiveReports.TextBox)
           txtPrevText = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(17), DataDynamics.ActiveReports.TextBox)
           txtPoundFooter1 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(18), DataDynamics.ActiveReports.TextBox)
           txtAmtText = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(19), DataDynamics.ActiveReports.TextBox)
           Line5 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(20), DataDynamics.ActiveReports.Line)
           LineInnerFooter = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(21), DataDynamics.ActiveReports.Line)
           LineOuterFooter = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(22), DataDynamics.ActiveReports.Line)
           Line6 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(23), DataDynamics.ActiveReports.Line)
           Line9 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(24), DataDynamics.ActiveReports.Line)
           txtFooterNote = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(25), DataDynamics.ActiveReports.TextBox)
           txtBRIROVIO = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(26), DataDynamics.ActiveReports.TextBox)
           picBRIROVIO = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(27), DataDynamics.ActiveReports.Picture)
           txtDistri = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(28), DataDynamics.ActiveReports.TextBox)

           ' These check boxes are the ones SetDistributionList ticks and labels. The DB branch of
           ' the constructor hides them.
           chkContractor = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(29), DataDynamics.ActiveReports.CheckBox)
           chkSurveyor = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(30), DataDynamics.ActiveReports.CheckBox)
           chkClerk = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(31), DataDynamics.ActiveReports.CheckBox)
           chkOthers = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(32), DataDynamics.ActiveReports.CheckBox)
           chkSupervisor = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(33), DataDynamics.ActiveReports.CheckBox)
           chkEmployer = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(34), DataDynamics.ActiveReports.CheckBox)
           chkSubContractors = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(35), DataDynamics.ActiveReports.CheckBox)
           chkConsultant = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(36), DataDynamics.ActiveReports.CheckBox)
           chkEmpty1 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(37), DataDynamics.ActiveReports.CheckBox)
           chkFile = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(38), DataDynamics.ActiveReports.CheckBox)
           chkEmpty2 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(39), DataDynamics.ActiveReports.CheckBox)
           chkEngineer = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(40), DataDynamics.ActiveReports.CheckBox)
           Label2 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(41), DataDynamics.ActiveReports.Label)
           txtFldPageTotal2 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(42), DataDynamics.ActiveReports.TextBox)
           chkEmpty3 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(43), DataDynamics.ActiveReports.CheckBox)
           txtNotice = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(44), DataDynamics.ActiveReports.TextBox)
           txtSigned = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(45), DataDynamics.ActiveReports.TextBox)
           Line12 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(46), DataDynamics.ActiveReports.Line)
           txtDateIssue = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(47), DataDynamics.ActiveReports.TextBox)
           Line13 = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(48), DataDynamics.ActiveReports.Line)
           txtFldIssueDate = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(49), DataDynamics.ActiveReports.TextBox)
           TextBox = CType(CType(PageFooter, DataDynamics.ActiveReports.Section).Controls(50), DataDynamics.ActiveReports.TextBox)
       End Sub

       ''' <summary>
       ''' Runs once before the first FetchData. The two fields added here are unbound, and
       ''' FetchData sets their values for each record.
       ''' </summary>
       Private Sub ActiveReportInstruction_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DataInitialize
           Me.Fields.Add("ItemAddition")
           Me.Fields.Add("ItemOmission")

           ' The total boxes are bound only in costing mode and not in contract-sum-only mode.
           ' Otherwise they keep no data field, and PageFooter_BeforePrint reads whatever value
           ' they hold.
           If m_blnHasCosting AndAlso Me.m_blnIsShowContractSumOnly = False Then
               'Set script field to show that total of Agreed costs to EV.
               Me.txtFldTotalAdd.DataField() = "ItemAddition"
               ' Running over the whole report with a grand total means each footer shows the sum
               ' up to and including its page. For example, items adding 100 and 250 on page 1 and
               ' 40 on page 2 give 350 in the first footer and 390 in the second.
               txtFldTotalAdd.SummaryRunning = SummaryRunning.All
               txtFldTotalAdd.SummaryType = SummaryType.GrandTotal

               Me.txtFldTotalOmit.DataField() = "ItemOmission"
               txtFldTotalOmit.SummaryRunning = SummaryRunning.All
               txtFldTotalOmit.SummaryType = SummaryType.GrandTotal
           End If
       End Sub

#End Region

       ''' <summary>
       ''' Sets version variables required in Active report header fields
       ''' </summary>
       Private Sub SetReportHeader()
           ' Called only from the first FetchData call, so every value below is read once and
           ' reused for all records and pages.
           m_intItemCount = m_clsData.GetAIItemCount

           m_strIssuedByName = m_clsData.IssuedByName
           m_strIssuedByAdd = m_clsData.GetFormAddress(AddressType.IssuedBy)
           m_strEmployerName = m_clsData.EmployerName
           m_strEmployerAdd = m_clsData.GetFormAddress(AddressType.Employer)
           m_strContractorName = m_clsData.ContractorName
           m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor)
           m_strWorksName = m_clsData.WorksName
           m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works)
           m_strContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
           m_strJobReference = m_clsData.ContractReference

           'Use dashes for Instruction No if issue date is absent.
           If m_clsData.IsFormIssued = False Then
               ' Until the form is issued it has no real instruction number, so a dash is printed
               ' in its place.
               m_strInstructionNo = "-"
           Else
               m_strInstructionNo = m_clsData.InstructionNo
           End If

           m_strDraftNo = m_clsData.DraftNo
           ' Depending on the helper, this is the issue date or, for an unissued form, the
           ' creation date. It is hidden in the footer for drafts.
           m_strIssueDate = m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.LongDate)

           m_decContractSum = m_clsData.ContractSum
           m_decTotalPreviousInstructions = m_clsData.GetAITotalPreviousValue()
           m_decTotalAdditions = m_clsData.GetTotalAdditionsInForm
           m_decTotalOmissions = m_clsData.GetTotalOmissionsInForm
           ' Worked example: a contract sum of 100,000, previous instructions of 5,000, additions
           ' of 2,000 and omissions of 500 give a subtotal of 105,000, a net of 1,500 and an
           ' adjusted sum of 106,500.
           m_decSubTotal = m_decContractSum + m_decTotalPreviousInstructions
           m_decNet = m_decTotalAdditions - m_decTotalOmissions
           m_decAdjustedSum = m_decContractSum + m_decTotalPreviousInstructions + m_decNet
       End Sub

#Region "ActiveReport report layout and data bind methods."

       ''' <summary>
       ''' The engine calls this until EOF is set. Each call that leaves EOF False produces one
       ''' Detail row, which Detail_Format then renders.
       ''' </summary>
       Private Sub ActiveReportInstruction_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
           ' An index of -1 marks the first call, so the header data is loaded before any item is
           ' read.
           If m_intItemIndex = -1 Then
               m_intItemCount = m_objForm.GetItemsCount()
               SetReportHeader()
           End If

           ' With a Nothing or empty items array the first call already sets EOF, so the report
           ' prints its header and footer with no detail rows.
           eArgs.EOF = Not Me.MoveToNextInstructionItem
           If eArgs.EOF = False Then
               ' The item is copied into member fields because Detail_Format, which runs after
               ' this call, has no access to the fetch arguments.
               With m_objItems(m_intItemIndex)
                   m_strItemNumber = .Number
                   m_strItemTitle = .Title
                   m_strItemDescription = .Description
                   m_decAddition = .Addition
                   m_decOmission = .Omission
               End With
           End If

           ' The header and footer text is rewritten on every call, including the final EOF call.
           ' The values are the same each time.
           Me.txtFldIssuedBy.Text = m_strIssuedByName
           Me.txtFldIssuedByAdd.Text = m_strIssuedByAdd
           Me.txtFldEmployerName.Text = m_strEmployerName
           Me.txtFldEmployerAdd.Text = m_strEmployerAdd
           Me.txtFldContractorName.Text = m_strContractorName
           Me.txtFldContractorAdd.Text = m_strContractorAdd
           Me.txtFldWorksName.Text = m_strWorksName
           Me.txtFldWorksAdd.Text = m_strWorksAdd
           Me.txtFldContractDate.Text = m_strContractDate
           Me.txtFldJobRef.Text = m_strJobReference
           Me.txtFldInstructionNo.Text = m_strInstructionNo
           Me.txtFldDraftNo.Text = m_strDraftNo
           Me.txtFldIssueDate.Text = m_strIssueDate
           ' Contract-sum-only mode prints fixed "TBC" strings for previous instructions and net,
           ' and repeats the contract sum as the subtotal and the adjusted sum. The per-item
           ' fields are never set in this mode.
           If m_blnIsShowContractSumOnly Then
               Me.txtFldContractSum.Value = m_decContractSum
               Me.txtFldPrevInstructions.Value = "TBC"
               Me.txtFldSubTotal.Value = m_decContractSum
               Me.txtFldNet.Value = "TBC"
               Me.txtFldAdjustedSum.Value = m_decContractSum
           Else
               ' Setting the field values on each record feeds the running summaries bound in
               ' DataInitialize. Without costing, none of the footer amount boxes are assigned
               ' here.
               If m_blnHasCosting Then
                   Me.Fields.Item("ItemAddition").Value = m_decAddition
                   Me.Fields.Item("ItemOmission").Value = m_decOmission
                   Me.txtFldContractSum.Value = m_decContractSum
                   Me.txtFldPrevInstructions.Value = m_decTotalPreviousInstructions
                   Me.txtFldSubTotal.Value = m_decSubTotal
                   Me.txtFldNet.Value = m_decNet
                   Me.txtFldAdjustedSum.Value = m_decAdjustedSum
               End If
           End If
       End Sub

#Region "Report generation procedures."

       ''' <summary>
       ''' Advances only while another item exists. With 3 items the index goes from -1 to 0, 1 and
       ''' 2, returning True each time, and at index 2 the check 2 &gt;= 2 returns False. With an
       ''' empty array, -1 &gt;= -1 returns False at once. A Nothing array falls through to the
       ''' default False.
       ''' </summary>
       Private Function MoveToNextInstructionItem() As Boolean
           If Not m_objItems Is Nothing Then
               If m_intItemIndex >= m_objItems.Length - 1 Then
                   Return False
               Else
                   m_intItemIndex += 1
                   Return True
               End If
           End If
       End Function

#End Region
	
       ''' <summary>
       ''' Runs after every page has been rendered, so Document.Pages is complete and each page's
       ''' header height has already been stored.
       ''' </summary>
       Private Sub ActiveReportInstruction_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
           Dim sngOuterLineX As Single
           Dim sngInnerLineX As Single
           Dim i As Integer

           'Redraw lines as these are not visible when the Interactive Report Viewer is active
           With Document.Pages
               ' Needs one stored header height per page. A page whose header BeforePrint did not
               ' run would make the array lookup go out of range.
               For i = 0 To .Count - 1
                   ' The page ForeColor is the colour used for the lines drawn on that page below.
                   .Item(i).ForeColor = Color.Black
                   ' The line controls give X relative to the section, so the page's left margin
                   ' is added to get the absolute page position.
                   sngOuterLineX = LineOuter.X1 + .Item(i).Margins.Left
                   sngInnerLineX = LineInner.X1 + .Item(i).Margins.Left
                   ' Page drawing uses absolute page coordinates, so the section-relative heights
                   ' get the margins added. Example: header height 2.5, top and bottom margins
                   ' 0.5, page height 11.69 and footer height 3.0 give a line from 3.0 down to 8.19.
                   .Item(i).DrawLine(sngOuterLineX, m_sngPageHeaderHeightArray(i) + .Item(i).Margins.Top, sngOuterLineX, .Item(i).Height - (PageFooter.Height + .Item(i).Margins.Bottom))
                   .Item(i).DrawLine(sngInnerLineX, m_sngPageHeaderHeightArray(i) + .Item(i).Margins.Top, sngInnerLineX, .Item(i).Height - (PageFooter.Height + .Item(i).Margins.Bottom))
               Next i
           End With
       End Sub

#Region "Header and footer layout and data bind methods."

       ''' <summary>
       ''' Format runs before the header is laid out, so its visibility and text changes apply to
       ''' the page being formatted. Page numbers only grow during a run, so nothing undoes these
       ''' changes.
       ''' </summary>
       Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.Format
           'Show fields only if this is the second instruction report page or higher.
           If Me.PageNumber > 1 Then
               Me.txtFldAddBF.Visible = True
               Me.txtFldOmitBF.Visible = True
               Me.txtBroughtForward.Visible = True
               ' On continuation pages this replaces the heading set in the constructor, including
               ' the DB type's "Instruction".
               Me.txtFormHeading.Text = "Instruction continuation"

               'Hide the issued by/employer/contractor/clerk of works fields
               Me.txtEmployer.Visible = False
               Me.txtFldEmployerName.Visible = False
               Me.txtEmployerAdd.Visible = False
               Me.txtFldEmployerAdd.Visible = False
               Me.txtWorks.Visible = False
               Me.txtFldWorksName.Visible = False
               Me.txtWorksAdd.Visible = False
               Me.txtFldWorksAdd.Visible = False
               Me.txtContractor.Visible = False
               Me.txtFldContractorName.Visible = False
               Me.txtContractorAdd.Visible = False
               Me.txtFldContractorAdd.Visible = False
               Me.txtFldContractDate.Visible = False
           End If
       End Sub

       ''' <summary>
       ''' Runs for each page before the next page header's BeforePrint, which is the order the
       ''' brought-forward figures rely on.
       ''' </summary>
       Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint

           'Save the old totals' values for when they are put in the next page's header
           m_decTotalOmissionsBF = Me.txtFldTotalOmit.Value
           m_decTotalAdditionsBF = Me.txtFldTotalAdd.Value

           ' Under Option Compare Text this string comparison ignores case. The financial summary
           ' rows are made visible only when both texts match and g_blnShowFinancial is set.
           ' Otherwise they keep the visibility given by the layout.
           If txtPageX.Text = txtFldPageTotal2.Text AndAlso g_blnShowFinancial Then
               Me.txtAmtText.Visible = True
               Me.txtPoundFooter1.Visible = True
               Me.txtFldContractSum.Visible = True
               Me.txtPrevText.Visible = True
               Me.txtPoundFooter2.Visible = True
               Me.txtFldPrevInstructions.Visible = True
               Me.txtSubText.Visible = True
               Me.txtPoundFooter3.Visible = True
               Me.txtFldSubTotal.Visible = True
               Me.txtThisText.Visible = True
               Me.txtPoundFooter4.Visible = True
               Me.txtFldNet.Visible = True
               Me.txtTotalText.Visible = True
               Me.txtPoundFooter5.Visible = True
               Me.txtFldAdjustedSum.Visible = True
               Me.Line7.Visible = True
               Me.Line8.Visible = True
               Me.Line9.Visible = True
           End If
       End Sub

       ''' <summary>
       ''' BeforePrint runs after the header is formatted, and its height is final at this point,
       ''' which is why the height is stored here.
       ''' </summary>
       Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
           ' The saved values come from the previous page's footer. Page 1 has no previous footer,
           ' so it is skipped.
           If m_blnHasCosting AndAlso Me.m_blnIsShowContractSumOnly = False AndAlso Me.PageNumber > 1 Then
               Me.txtFldAddBF.Value = m_decTotalAdditionsBF
               Me.txtFldOmitBF.Value = m_decTotalOmissionsBF
           End If

           'push down some text boxes
           txtJobRef.Top = 1.063
           txtInstructionNo.Top = 1.313
           txtDraftNo.Top = 1.563
           txtSheet.Top = 2.063
           txtFldJobRef.Top = 1.063
           txtFldInstructionNo.Top = 1.313
           txtFldDraftNo.Top = 1.563
           txtFldIssueDate.Top = 1.813
           txtPageX.Top = 2.063
           txtOf.Top = 2.063
           txtPageY.Top = 2.063

           'Must resize the array within the report header call-back function so that
           'the page number is correct (it is not derived from Me.Document.Pages.Count
           'or Me.Pages.Count until all pages are rendered).
           'Store the header height for this page in an array as it varies from page to page.
           ReDim Preserve m_sngPageHeaderHeightArray(Me.PageNumber - 1)
           ' Static keeps i between calls for this report instance. In a single run it starts at 0
           ' and gains 1 per page, so page 1 writes index 0, page 2 writes index 1, and so on.
           Static i As Integer = 0
           m_sngPageHeaderHeightArray(i) = PageHeader.Height
           i += 1
           ' The counter goes back to 0 only when, after being incremented, it equals PageNumber
           ' minus one.
           If i = PageNumber - 1 Then
               i = 0
           End If
       End Sub

#End Region

       ''' <summary>
       ''' Called from the constructor, so the ticks and labels are fixed before printing and are
       ''' the same on every page.
       ''' </summary>
       Private Sub SetDistributionList()
           Dim i As Integer
           Dim chk As DataDynamics.ActiveReports.CheckBox
           Dim strRole As String
           Dim intHowMany As Integer

           'Place a tick in a check box if a form has been circulated to it.
           Dim arr() As sttDistribution = m_clsData.GetDistributionList
           ' A Nothing list leaves every check box as the layout defines it.
           If arr Is Nothing Then
               Exit Sub
           End If
           For i = 0 To arr.GetUpperBound(0)
               ' Only recipients marked as sent get a tick. Entries that were not sent are ignored
               ' completely.
               If arr(i).IsSend = True Then
                   ' Option Compare Text makes these role comparisons ignore case. Case Else sends
                   ' any role not listed to chkOthers, so several roles can add up in that one
                   ' box.
                   Select Case arr(i).Role
                       Case STR_ROLENAME_ISSUER
                           chk = chkFile
                       Case STR_ROLENAME_CONTRACTOR
                           chk = chkContractor
                       Case STR_ROLENAME_EMPLOYER
                           chk = chkEmployer
                       Case STR_ROLENAME_SUBCONTRACTOR
                           chk = chkSubContractors
                       Case STR_ROLENAME_CLERKOFWORKS
                           chk = chkClerk
                       Case STR_ROLENAME_MECONSULTANT
                           chk = chkConsultant
                       Case STR_ROLENAME_PRINCIPAL_DESIGNER
                           chk = chkSupervisor
                       Case STR_ROLENAME_STRUCTURAL_ENGINEER
                           chk = chkEngineer
                       Case STR_ROLENAME_QUANTITY_SURVEYOR
                           chk = chkSurveyor
                       Case Else
                           chk = chkOthers
                   End Select
                   If Not chk Is Nothing Then
                       'Add 1 to the number of copies already distributed.
                       If chk.Checked Then
                           ' The running count is read back from the text written below. For
                           ' example, a first unlisted role with HowMany 2 writes "Other | 2 | ",
                           ' and a second with HowMany 3 splits out " 2 " and stores 5. This works
                           ' only on text in that "label | n | " form.
                           intHowMany = CInt(Split(chk.Text, "|")(1).Trim) + arr(i).HowMany
                       Else
                           intHowMany = arr(i).HowMany
                       End If
                       chk.Checked = True
                       'Make the label display the same text as the role unless it is Subcontractor, etc
                       Select Case arr(i).Role
                           Case STR_ROLENAME_ISSUER
                               strRole = CAFgenConsts.modPublicValues.STR_REPORT_FILE
                           Case STR_ROLENAME_SUBCONTRACTOR
                               strRole = CAFgenConsts.modPublicValues.STR_REPORT_NSC
                           Case Else
                               strRole = arr(i).Role
                       End Select
                       ' Any entry that falls into chkOthers is relabelled with the single "other"
                       ' label, whatever its role.
                       If chk Is chkOthers Then
                           strRole = CAFgenConsts.modPublicValues.STR_REPORT_OTHER
                       End If
                       ' This "label | count | " layout is the format the Split at the
                       ' accumulation step depends on.
                       chk.Text = strRole & " | " & intHowMany & " | "
                   End If
               End If
           Next
       End Sub

       Private Sub SetCurrency()

           ' One currency string from the data helper labels the five summary rows and the two
           ' column headings. For example, "£" gives "£ add" and "£ omit".
           Me.txtPoundFooter1.Text = m_clsData.GetCurrency()
           Me.txtPoundFooter2.Text = m_clsData.GetCurrency()
           Me.txtPoundFooter3.Text = m_clsData.GetCurrency()
           Me.txtPoundFooter4.Text = m_clsData.GetCurrency()
           Me.txtPoundFooter5.Text = m_clsData.GetCurrency()
           Me.txtAdd.Text = m_clsData.GetCurrency() & " add"
           Me.txtOmit.Text = m_clsData.GetCurrency() & " omit"

       End Sub

#End Region

       ''' <summary>
       ''' Runs for each Detail row after FetchData has copied the current item into the member
       ''' fields.
       ''' </summary>
       Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
           Try
               ' In Visual Basic string comparison Nothing equals "", so a missing item number
               ' also gives empty Html.
               If m_strItemNumber <> "" Then
                   Me.txtFldNumber.Html = "<BODY><FONT face=Arial style='font-size:9pt;'>" & m_strItemNumber.Trim & "</BODY>"
               Else
                   Me.txtFldNumber.Html() = ""
               End If

               ' The data helper builds the title and description HTML in the form the rich text
               ' box accepts.
               Me.txtFldItemDescription.Html = m_clsData.FormatHTMLForActiveReport(m_strItemTitle, m_strItemDescription)

               Dim strAddValue As String = ""
               Dim strOmitValue As String = ""
               ' Amounts are shown only in costing mode and not in contract-sum-only mode.
               ' "#,##0.00" turns 1234.5 into "1,234.50" and zero into "0.00", so a costed item
               ' with no addition still shows 0.00.
               If m_blnHasCosting AndAlso Me.m_blnIsShowContractSumOnly = False Then
                   strAddValue = Format(m_decAddition, "#,##0.00")
                   strOmitValue = Format(m_decOmission, "#,##0.00")
               Else
                   strAddValue = ""
                   strOmitValue = ""
               End If
               If strAddValue <> "" Then
                   Me.txtFldAdd.Html = "<BODY><FONT face=Arial style='font-size:9pt; text-align:right;'>" & strAddValue & "</BODY>"
               Else
                   ' With no amount to show, a placeholder is written in white, so nothing is
                   ' visible on a white page while the box still holds text.
                   Me.txtFldAdd.Html = "<BODY><FONT face=Arial color='White' style='font-size:9pt; text-align:right;'>tba</BODY>"
               End If
               If strOmitValue <> "" Then
                   Me.txtFldOmit.Html = "<BODY><FONT face=Arial style='font-size:9pt; text-align:right;'>" & strOmitValue & "</BODY>"
               Else
                   Me.txtFldOmit.Html = "<BODY><FONT face=Arial color='White' style='font-size:9pt; text-align:right;'>tba</BODY>"
               End If

           Catch X As Exception
               ' Any error is shown in a message box and absorbed so that rendering continues. The
               ' row keeps whatever content was assigned before the failure.
               MessageBox.Show(X.Message)
           End Try

       End Sub

       ''' <summary>
       ''' Splits on "&lt;/P&gt;", wraps each non-empty chunk that does not start with &lt;P&gt; in
       ''' an Arial 9pt FONT tag, restores "&lt;/P&gt;" on the other chunks except the last, and
       ''' then inserts FONT tags inside &lt;P&gt; and &lt;LI&gt;. For example,
       ''' "Intro&lt;/P&gt;&lt;P&gt;Next&lt;/P&gt;" becomes the Intro text wrapped in FONT, closed
       ''' with &lt;/FONT&gt;&lt;/P&gt;, followed by &lt;P&gt;&lt;FONT
       ''' ...&gt;Next&lt;/FONT&gt;&lt;/P&gt;.
       ''' </summary>
       Private Function SetFont(ByVal strHTML As String, Optional ByVal blnIsReport As Boolean = False) As String

           'Purpose : Many calls to replace font were conflicting, so have unified them into one call
           'This sub loops through the html inserting all paragraphs with font face and font size

           'Split paragraph to insert html elements
           Dim strSplitPara() As String = Nothing
           Dim strInsert As String = ""

           strSplitPara = Split(strHTML, "</P>")
           If Not strSplitPara Is Nothing Then
               For i As Integer = 0 To strSplitPara.Length - 1
                   ' The prefix check uppercases the chunk, so "<p>" and "<P>" both count as an
                   ' opening paragraph.
                   If strSplitPara(i) <> "" AndAlso Not strSplitPara(i).ToUpper.StartsWith("<P>") Then
                       If i = 0 Then
                           strSplitPara(i) = strSplitPara(i).Replace(strSplitPara(i), "<FONT face=Arial style='font-size:9pt;'>" & strSplitPara(i) & "</P>")
                       Else
                           strSplitPara(i) = strSplitPara(i).Replace(strSplitPara(i), "<FONT face=Arial style='font-size:9pt;'>" & strSplitPara(i) & "</P></FONT>")
                       End If
                   ElseIf i <> strSplitPara.Length - 1 Then
                       strSplitPara(i) = strSplitPara(i) & "</P>"
                   End If
                   strInsert += strSplitPara(i)
               Next
               strHTML = strInsert
           End If

           ' These String.Replace calls are case-sensitive, so only upper-case <P> and <LI> tags
           ' get the font wrapper.
           strHTML = strHTML.Replace("<P>", "<P><FONT face=Arial style='font-size:9pt;'>")
           strHTML = strHTML.Replace("</P>", "</FONT></P>")
           strHTML = strHTML.Replace("<LI>", "<LI><FONT face=Arial style='font-size:9pt;'>")
           strHTML = strHTML.Replace("</LI>", "</FONT></LI>")

           Return strHTML

       End Function


       ''' <summary>
       ''' The pattern removes a leading &lt;P&gt; and the first &lt;/P&gt;, meaning a &lt;/P&gt;
       ''' with no earlier &lt;/P&gt; before it. The lookbehind is checked against the original
       ''' string. IgnoreCase also matches lower-case tags, and Singleline lets ".*?" span line
       ''' breaks. For example, "&lt;P&gt;One&lt;/P&gt;&lt;P&gt;Two&lt;/P&gt;" becomes
       ''' "One&lt;P&gt;Two&lt;/P&gt;".
       ''' </summary>
       Private Function RemoveFirstParagraph(ByVal strHTML As String) As String

           'Purpose : Remove the initial paragraph section prefixed with <P>
           'Only the first <P> is removed here.

           'The regex replace breaks here as we have a down carat and not hyphen 
           strHTML = Regex.Replace(strHTML, "^<P>|(?<!(</P>(.*?)))</P>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.IgnorePatternWhitespace)

           Return strHTML

       End Function

       ''' <summary>
       ''' Changes the caller's string in place through ByRef.
       ''' </summary>
       Private Sub CleanHTML(ByRef strHTML As String)
           ' Trimming comes first so that leading and trailing spaces are dropped, not turned into
           ' entities.
           strHTML = strHTML.Trim
           ' Every remaining space becomes "&nbsp;". For example, " a b " becomes "a&nbsp;b". The
           ' pattern is a plain space, so tabs and line breaks stay as they are.
           strHTML = Regex.Replace(strHTML, " ", "&nbsp;")
       End Sub

#Region "Header logo layout"

       ''' <summary>
       ''' Called from the constructor. It uses the picture control in the footer for either a
       ''' custom logo or the default image.
       ''' </summary>
       Private Sub SetCustomLogo()
           Dim objLogo As Drawing.Image = Nothing
           With m_clsData
               Dim strLogoPath As String = ""
               ' When a custom logo exists, the helper passes the image back through objLogo.
               ' Stretch sizes it to the layout's picture box, and its visibility stays as the
               ' layout sets it.
               If .GetIsCustomLogo(objLogo, strLogoPath) Then
                   picBRIROVIO.Image = objLogo
                   picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
               Else
                   ' Without a custom logo, the default picture is shown unless the data helper
                   ' reports it as hidden.
                   If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                       picBRIROVIO.Visible = True
                   Else
                       picBRIROVIO.Visible = False
                   End If
               End If
           End With
       End Sub

#End Region

   End Class
