Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

''' <summary>
''' Derives from the ActiveReports report class; its section and control fields stay Nothing until
''' InitializeReport binds them from the embedded layout.
''' </summary>
Public Class ActiveReportInstruction

    Inherits DataDynamics.ActiveReports.ActiveReport

#Region " Designer generated code "
    ''' <summary>
    ''' The constructor takes three things. The form type drives every layout choice below. The
    ''' instruction form, contract and project store feed the data object. When the flag is True,
    ''' the report prints only the contract sum, shows the other footer figures as TBC, and leaves
    ''' item amounts blank.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As ArchitectsInstructionType, ByVal contract As ContractType, _
                                          ByVal ps As ProjectStore, Optional ByVal blnIsShowContractSumOnly As Boolean = False)
        ' Must run first: it loads the layout and assigns every control field, and each Text,
        ' Visible and Location assignment that follows would throw a NullReferenceException on a
        ' field that is still Nothing.
        InitializeReport()
        ' The data object is built from the contract and project store with a False third
        ' argument, then given the same form that m_objForm keeps. FetchData reads the item count
        ' from m_objForm, while the rows themselves come from the array the data object returns
        ' later in this constructor.
        Me.m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form
        m_objForm = form
        m_enuFormType = formType

        Select Case formType
            Case FormType.ArchitectsInstructionJCT
                txtFormHeading.Text = "Architect's Instruction"
                txtFooterNote.Text = "F809A     for JCT 98"
            Case FormType.ArchitectsInstructionSBC05, FormType.ArchitectsInstructionSBCSCOT05
                If formType = FormType.ArchitectsInstructionSBCSCOT05 Then
                    txtFooterNote.Text = "F809A     for SBC/SCOT 05"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
                Else
                    txtFooterNote.Text = "F509A     for SBC 05"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                End If
                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                ' The supervisor box moves into the space left by hiding the sub-contractors box
                ' on the line before; every case that hides that box also makes this move.
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2011
            Case FormType.ArchitectsInstructionSBC11, FormType.ArchitectsInstructionSBCSCOT11
                If formType = FormType.ArchitectsInstructionSBCSCOT11 Then
                    txtFooterNote.Text = "F809A     for SBC/SCOT 11"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
                Else
                    txtFooterNote.Text = "F509A     for SBC 11"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                End If
                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2013
            Case FormType.ArchitectsInstructionOther
                ' The footer here is built from the contract's generic contract name rather than a
                ' fixed string, and the heading drops the word Architect's; otherwise this case
                ' makes the same layout changes as the newer types.
                txtFooterNote.Text = "G509A     for " & contract.GetContractForm.GetGenericContractName.ToString
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.ArchitectsInstructionIFC
                txtFormHeading.Text = "Architect's Instruction"
                txtFooterNote.Text = "F809B     for IFC 98"
            Case FormType.ArchitectsInstructionMW
                txtFormHeading.Text = "Architect's Instruction"
                txtFooterNote.Text = "F809C     for MW 98"
            Case FormType.ArchitectsInstructionMW05
                txtFooterNote.Text = "F509C     for MW 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'start version 2011
            Case FormType.ArchitectsInstructionMW11
                txtFooterNote.Text = "F509C     for MW 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.ArchitectsInstructionMWD05
                txtFooterNote.Text = "F509C     for MWD 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2011
            Case FormType.ArchitectsInstructionMWD11
                txtFooterNote.Text = "F509C     for MWD 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.ArchitectsInstructionMWSCOT05
                txtFooterNote.Text = "F809C     for MW/SCOT 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2011
            Case FormType.ArchitectsInstructionMWSCOT11
                txtFooterNote.Text = "F809C     for MW/SCOT 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.ArchitectsInstructionMWDSCOT05
                txtFooterNote.Text = "F809C     for MWD/SCOT 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2011
            Case FormType.ArchitectsInstructionMWDSCOT11
                txtFooterNote.Text = "F809C     for MWD/SCOT 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.ArchitectsInstructionIC05
                txtFooterNote.Text = "F509B     for IC 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2011
            Case FormType.ArchitectsInstructionIC11
                txtFooterNote.Text = "F509B     for IC 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.ArchitectsInstructionICD05
                txtFooterNote.Text = "F509B     for ICD 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2011
            Case FormType.ArchitectsInstructionICD11
                txtFooterNote.Text = "F509B     for ICD 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtFormHeading.Text = "Architect's Instruction"
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionJCT
                txtFooterNote.Text = "F821A     for JCT 98"
            Case FormType.CAInstructionIFC
                txtFooterNote.Text = "F821B     for IFC 98"
            Case FormType.CAInstructionMW
                txtFooterNote.Text = "F821C     for MW 98"
            Case FormType.CAInstructionMW05
                txtFooterNote.Text = "F521C     for MW 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'start version 2011
            Case FormType.CAInstructionMW11
                txtFooterNote.Text = "F521C     for MW 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionMWD05
                txtFooterNote.Text = "F521C     for MWD 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'start version 2011
            Case FormType.CAInstructionMWD11
                txtFooterNote.Text = "F521C     for MWD 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionMWSCOT05
                txtFooterNote.Text = "8921C     for MW/SCOT 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionMWDSCOT05
                txtFooterNote.Text = "F821C     for MWD/SCOT 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'start version 2011
            Case FormType.CAInstructionMWSCOT11
                txtFooterNote.Text = "8921C     for MW/SCOT 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionMWDSCOT11
                txtFooterNote.Text = "F821C     for MWD/SCOT 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionIC11
                txtFooterNote.Text = "F521B     for IC 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionICD11
                txtFooterNote.Text = "F521B     for ICD 11"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionIC05
                txtFooterNote.Text = "F521B     for IC 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            Case FormType.CAInstructionICD05
                txtFooterNote.Text = "F521B     for ICD 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"

                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True
            Case FormType.CAInstructionSBC05, FormType.CAInstructionSBCSCOT05
                If formType = FormType.CAInstructionSBCSCOT05 Then
                    txtFooterNote.Text = "F821A     for SBC/SCOT 05"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
                Else
                    txtFooterNote.Text = "F521A     for SBC 05"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                End If
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

                'Start version 2011
            Case FormType.CAInstructionSBC11, FormType.CAInstructionSBCSCOT11
                If formType = FormType.CAInstructionSBCSCOT11 Then
                    txtFooterNote.Text = "F821A     for SBC/SCOT 11"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
                Else
                    txtFooterNote.Text = "F521A     for SBC 11"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                End If
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True

            ' Types not listed keep the layout's own heading, footer and distribution boxes.
            Case FormType.InstructionDB05, FormType.InstructionDB11
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "From Employer:"
                txtContractor.Text = "To Contractor:"
                txtFormHeading.Text = "Instruction"
                txtContractName.Visible = True
                txtAmtText.Text = "Amount of Contract Sum/Tender Price"
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188, 2.125)

                chkEmpty3.Visible = True
                ' - when issued
                txtIssueDate.Text = "Date of issue:"
                ' - when printing
                txtNotice.Text = "To be signed by or for the Employer"
                ' The note line is the clause wording the data object returns for this form type,
                ' followed by a fixed phrase.
                txtNote.Text = m_clsData.GetClauseWords(formType, False, "") & " the following instruction is issued:"

                ' Start footer

                ' Build footer note
                txtFooterNote.Text = "                 DB 05"
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2009"
                ' Distribution
                Line6.Visible = False
                ' The hiding here happens before SetDistributionList runs; that method still
                ' checks and relabels the boxes for sent entries, but they stay invisible on these
                ' forms.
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
        End Select

        'If not issued then set issue date as created date.
        SetCurrency()
        ' An unissued form prints as a draft: the date caption changes and the draft marker shows.
        ' This matches SetReportHeader, which prints a dash instead of the instruction number and
        ' uses the issue-or-creation date.
        If Not m_clsData.IsFormIssued Then
            txtIssueDate.Text = "Created date:"
            txtDraft.Visible = True
        End If

        ' Both calls run after the form-type Select, so the logo choice and distribution text are
        ' applied on top of the adjustments above; SetDistributionList also reads the checked
        ' state and text the layout left in each box.
        SetCustomLogo()
        SetDistributionList()

        ' The costing flag is read once here and then drives DataInitialize, FetchData,
        ' PageHeader_BeforePrint and Detail_Format, so it has to be set before the report starts
        ' running.
        m_blnHasCosting = m_clsData.HasCosting
        ' FetchData walks this item array. If it is Nothing or empty, MoveToNextInstructionItem
        ' returns False on the first call and the report gets no detail rows.
        m_objItems = m_clsData.SetInstructionItems()
        ' This gets the items as array from the form object

        m_blnIsShowContractSumOnly = blnIsShowContractSumOnly

        If m_clsData.FormVersion = "2011" Then
            txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
            Select Case m_enuFormType
                Case FormType.ArchitectsInstructionIFC, FormType.ArchitectsInstructionMW, FormType.ArchitectsInstructionOther, FormType.CAInstructionJCT, FormType.CAInstructionIFC, FormType.CAInstructionMW
                Case FormType.ArchitectsInstructionSBC05, FormType.CAInstructionSBC05
                    txtFooterNote.Text = "          for SBC   "
                Case FormType.ArchitectsInstructionMW05, FormType.CAInstructionMW05
                    txtFooterNote.Text = "          for MW   "
                Case FormType.ArchitectsInstructionMWD05, FormType.CAInstructionMWD05
                    txtFooterNote.Text = "          for MWD   "
                Case FormType.ArchitectsInstructionSBCSCOT05, FormType.CAInstructionSBCSCOT05
                    txtFooterNote.Text = "          for SBC/SCOT   "
                Case FormType.ArchitectsInstructionMWSCOT05, FormType.CAInstructionMWSCOT05
                    txtFooterNote.Text = "          for MW/SCOT   "
                Case FormType.ArchitectsInstructionMWDSCOT05, FormType.CAInstructionMWDSCOT05
                    txtFooterNote.Text = "          for MWD/SCOT   "
                Case FormType.ArchitectsInstructionIC05, FormType.CAInstructionIC05
                    txtFooterNote.Text = "          for IC   "
                Case FormType.ArchitectsInstructionICD05, FormType.CAInstructionICD05
                    txtFooterNote.Text = "          for ICD   "
                Case FormType.InstructionDB05, FormType.InstructionDB11
                    txtFooterNote.Text = "          for DB    "
                    ' The DB types also overwrite the contract-name box, which their first case
                    ' made visible.
                    txtContractName.Text = "DB"
            End Select
        End If

    End Sub

#Region " Report Controls Native Initialisation "
    ''' <summary>
    ''' WithEvents lets the Handles clauses on the Format and BeforePrint handlers attach when
    ''' InitializeReport assigns these fields; until then no section events are wired.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    ''' <summary>
    ''' Binds each control field by its position in its section's Controls collection after loading
    ''' the layout. The order of controls in the layout file therefore matters: inserting or
    ''' reordering a control there shifts the indices, so either the wrong control is bound or the
    ''' CType cast fails at run time.
    ''' </summary>
    Public Sub InitializeReport()
        ' The layout comes from a resource embedded in this assembly, found through this report's
        ' own type and the resource name given; renaming the resource or the namespace makes the
        ' load fail.
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportInstruction.rpx")
        ' Sections are looked up by name, so the layout's section names must stay PageHeader,
        ' Detail and PageFooter.
        Me.PageHeader = CType(Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.Detail = CType(Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.PageFooter = CType(Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

        ' Page header controls run from 0 to 42 in layout order. Each CType also checks the
        ' control kind, so a text box replaced by a label in the layout throws here.
        Me.txtFormHeading = CType(PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployerAdd = CType(PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtContractorAdd = CType(PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtWorksAdd = CType(PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtContractDate = CType(PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtInstructionNo = CType(PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtIssueDate = CType(PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtSheet = CType(PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtOf = CType(PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtPageX = CType(PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtPageY = CType(PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(PageHeader.Controls(18), DataDynamics.ActiveReports.Line)
        Me.LineOuter = CType(PageHeader.Controls(19), DataDynamics.ActiveReports.Line)
        Me.txtOmit = CType(PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtAdd = CType(PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.LineInner = CType(PageHeader.Controls(22), DataDynamics.ActiveReports.Line)
        Me.txtFldIssuedBy = CType(PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(PageHeader.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(PageHeader.Controls(31), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(PageHeader.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(PageHeader.Controls(33), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(PageHeader.Controls(34), DataDynamics.ActiveReports.TextBox)
        Me.txtBroughtForward = CType(PageHeader.Controls(35), DataDynamics.ActiveReports.TextBox)
        Me.txtFldOmitBF = CType(PageHeader.Controls(36), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAddBF = CType(PageHeader.Controls(37), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(PageHeader.Controls(38), DataDynamics.ActiveReports.TextBox)
        Me.txtDraftNo = CType(PageHeader.Controls(39), DataDynamics.ActiveReports.TextBox)
        Me.txtFldDraftNo = CType(PageHeader.Controls(40), DataDynamics.ActiveReports.TextBox)
        Me.txtOffice = CType(PageHeader.Controls(41), DataDynamics.ActiveReports.TextBox)
        Me.txtContractName = CType(PageHeader.Controls(42), DataDynamics.ActiveReports.TextBox)

        ' The four detail controls are rich text boxes because Detail_Format writes HTML into them
        ' rather than plain text.
        Me.txtFldItemDescription = CType(Detail.Controls(0), DataDynamics.ActiveReports.RichTextBox)
        Me.txtFldNumber = CType(Detail.Controls(1), DataDynamics.ActiveReports.RichTextBox)
        Me.txtFldOmit = CType(Detail.Controls(2), DataDynamics.ActiveReports.RichTextBox)
        Me.txtFldAdd = CType(Detail.Controls(3), DataDynamics.ActiveReports.RichTextBox)

        Me.txtNotice = CType(PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtSubtotal = CType(PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.LineTotalTop = CType(PageFooter.Controls(2), DataDynamics.ActiveReports.Line)
        Me.txtFldAdjustedSum = CType(PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtFldNet = CType(PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSubTotal = CType(PageFooter.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPrevInstructions = CType(PageFooter.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSum = CType(PageFooter.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalAdd = CType(PageFooter.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtFldTotalOmit = CType(PageFooter.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundFooter5 = CType(PageFooter.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtTotalText = CType(PageFooter.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.Line8 = CType(PageFooter.Controls(12), DataDynamics.ActiveReports.Line)
        Me.txtPoundFooter4 = CType(PageFooter.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtThisText = CType(PageFooter.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.Line7 = CType(PageFooter.Controls(15), DataDynamics.ActiveReports.Line)
        Me.txtPoundFooter3 = CType(PageFooter.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtSubText = CType(PageFooter.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundFooter2 = CType(PageFooter.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtPrevText = CType(PageFooter.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtPoundFooter1 = CType(PageFooter.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtAmtText = CType(PageFooter.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.Line5 = CType(PageFooter.Controls(22), DataDynamics.ActiveReports.Line)
        Me.Line4 = CType(PageFooter.Controls(23), DataDynamics.ActiveReports.Line)
        Me.txtSigned = CType(PageFooter.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.LineInnerFooter = CType(PageFooter.Controls(25), DataDynamics.ActiveReports.Line)
        Me.LineOuterFooter = CType(PageFooter.Controls(26), DataDynamics.ActiveReports.Line)
        Me.Line6 = CType(PageFooter.Controls(27), DataDynamics.ActiveReports.Line)
        Me.Line9 = CType(PageFooter.Controls(28), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(PageFooter.Controls(29), DataDynamics.ActiveReports.TextBox)
        Me.txtBRIROVIO = CType(PageFooter.Controls(30), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(PageFooter.Controls(31), DataDynamics.ActiveReports.Picture)
        Me.txtDistri = CType(PageFooter.Controls(32), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(PageFooter.Controls(33), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(PageFooter.Controls(34), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(PageFooter.Controls(35), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(PageFooter.Controls(36), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(PageFooter.Controls(37), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(PageFooter.Controls(38), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractors = CType(PageFooter.Controls(39), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(PageFooter.Controls(40), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty1 = CType(PageFooter.Controls(41), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(PageFooter.Controls(42), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty2 = CType(PageFooter.Controls(43), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(PageFooter.Controls(44), DataDynamics.ActiveReports.CheckBox)
        Me.Label2 = CType(PageFooter.Controls(45), DataDynamics.ActiveReports.Label)
        Me.txtFldPageTotal2 = CType(PageFooter.Controls(46), DataDynamics.ActiveReports.TextBox)
        Me.chkEmpty3 = CType(PageFooter.Controls(47), DataDynamics.ActiveReports.CheckBox)

    End Sub

    ''' <summary>
    ''' These control fields are assigned only by InitializeReport from the loaded layout; none is
    ''' created in code.
    ''' </summary>
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtEmployerAdd As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtContractorAdd As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtWorksAdd As DataDynamics.ActiveReports.TextBox
    Private txtContractDate As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtSheet As DataDynamics.ActiveReports.TextBox
    Private txtOf As DataDynamics.ActiveReports.TextBox
    Private txtPageX As DataDynamics.ActiveReports.TextBox
    Private txtPageY As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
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
    Private txtFldContractDate As DataDynamics.ActiveReports.TextBox
    Private txtFldJobRef As DataDynamics.ActiveReports.TextBox
    Private txtFldInstructionNo As DataDynamics.ActiveReports.TextBox
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtBroughtForward As DataDynamics.ActiveReports.TextBox
    Private txtFldOmitBF As DataDynamics.ActiveReports.TextBox
    Private txtFldAddBF As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtDraftNo As DataDynamics.ActiveReports.TextBox
    Private txtFldDraftNo As DataDynamics.ActiveReports.TextBox
    Private txtOffice As DataDynamics.ActiveReports.TextBox
    Private txtContractName As DataDynamics.ActiveReports.TextBox
    Private txtFldItemDescription As DataDynamics.ActiveReports.RichTextBox
    Private txtFldNumber As DataDynamics.ActiveReports.RichTextBox
    Private txtFldOmit As DataDynamics.ActiveReports.RichTextBox
    Private txtFldAdd As DataDynamics.ActiveReports.RichTextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSubtotal As DataDynamics.ActiveReports.TextBox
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
    Private Line4 As DataDynamics.ActiveReports.Line
    Private txtSigned As DataDynamics.ActiveReports.TextBox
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
#End Region

    ''' <summary>
    ''' The single source of form data for the report, created in the constructor and read by every
    ''' fill step.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' -1 means no row has been fetched yet. FetchData builds the header values only while the
    ''' index holds that value, and MoveToNextInstructionItem moves it to 0 before the first row is
    ''' read.
    ''' </summary>
    Private m_intItemIndex As Int32 = -1
    Private m_intItemCount As Int32
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ' Header variables
    Private m_strIssuedByName As String
    ''' <summary>
    ''' SetReportHeader reads the header values into these strings once. FetchData copies them into
    ''' the header text boxes on every call, so every page repeats the same values.
    ''' </summary>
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
    'Item variables
    Private m_decAddition As Decimal
    ''' <summary>
    ''' Amounts of the current item, set by FetchData and read by Detail_Format when that row is
    ''' laid out.
    ''' </summary>
    Private m_decOmission As Decimal
    'Footer variables
    Private m_decTotalAdditions As Decimal
    ''' <summary>
    ''' Footer figures read once by SetReportHeader; subtotal, net and adjusted sum are derived from
    ''' the others there.
    ''' </summary>
    Private m_decTotalOmissions As Decimal
    Private m_decContractSum As Decimal
    Private m_decTotalPreviousInstructions As Decimal
    Private m_decSubTotal As Decimal
    Private m_decNet As Decimal
    Private m_decAdjustedSum As Decimal
    ''' <summary>
    ''' When True, the footer shows the contract sum with TBC for previous instructions and net
    ''' change, and item amounts and brought-forward figures are left out.
    ''' </summary>
    Private m_blnIsShowContractSumOnly As Boolean
    Private m_intOldPage As Int32 = 1
    ''' <summary>
    ''' Running add and omit totals copied from the footer at the end of each page; the next page's
    ''' header prints them as brought forward.
    ''' </summary>
    Private m_decTotalAdditionsBF As Decimal
    Private m_decTotalOmissionsBF As Decimal
    ''' <summary>
    ''' Whether the form carries amounts at all; when False, no amounts are bound or printed.
    ''' </summary>
    Private m_blnHasCosting As Boolean

    ''' <summary>
    ''' One header height per page, with index 0 for page 1. PageHeader_BeforePrint fills it, and
    ''' ReportEnd reads it to decide where each page's vertical rules start.
    ''' </summary>
    Private m_sngPageHeaderHeightArray() As System.Single
    Private m_strItemNumber As String
    Private m_strItemTitle As String
    Private m_strItemDescription As String
    ''' <summary>
    ''' The form passed to the constructor; used only for its item count when the first row is
    ''' fetched.
    ''' </summary>
    Private m_objForm As ArchitectsInstructionType
    ''' <summary>
    ''' Items in print order; m_intItemIndex points into this array.
    ''' </summary>
    Private m_objItems() As AIItem


    ''' <summary>
    ''' Runs before any data is fetched. The two unbound fields must exist here because FetchData
    ''' assigns them by name on every row. With costing on and the full view chosen, the footer
    ''' total boxes are bound to those fields as grand totals running over every row so far. Each
    ''' page footer therefore shows the cumulative sum up to that page, not just that page's
    ''' amounts.
    ''' </summary>
    Private Sub ActiveReportInstruction_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                       Handles MyBase.DataInitialize
        'Works - add fields
        Fields.Add("ItemAddition")
        Fields.Add("ItemOmission")

        ' Without costing, or in contract-sum-only mode, the total boxes stay unbound and show
        ' only what the layout gives them.
        If m_blnHasCosting Then
            If Not m_blnIsShowContractSumOnly Then
                Me.txtFldTotalAdd.DataField = "ItemAddition"
                Me.txtFldTotalAdd.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
                Me.txtFldTotalAdd.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal

                Me.txtFldTotalOmit.DataField = "ItemOmission"
                Me.txtFldTotalOmit.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
                Me.txtFldTotalOmit.SummaryType = DataDynamics.ActiveReports.SummaryType.GrandTotal

            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads every header and footer value from the data object once. Example: contract sum
    ''' 100,000, previous instructions 5,000, additions 2,000 and omissions 500 give subtotal
    ''' 100,000 + 5,000 = 105,000, net 2,000 - 500 = 1,500, and adjusted sum 105,000 + 1,500 =
    ''' 106,500.
    ''' </summary>
    Private Sub SetReportHeader()

        ' Overwrites the count FetchData stored just before calling this method; the number of
        ' rows printed is still set by the item array's length, not by this count.
        m_intItemCount = m_clsData.GetAIItemCount()

        'Set the report header variables eg main heading variables
        m_strIssuedByName = m_clsData.GetFormIssuer(False)
        m_strIssuedByAdd = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        m_strEmployerName = m_clsData.EmployerName
        m_strEmployerAdd = m_clsData.GetFormAddress(AddressType.Employer, False)
        m_strContractorName = m_clsData.ContractorName
        m_strContractorAdd = m_clsData.GetFormAddress(AddressType.Contractor, False)
        m_strWorksName = m_clsData.WorksName
        m_strWorksAdd = m_clsData.GetFormAddress(AddressType.Works, False)
        m_strContractDate = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        m_strJobReference = m_clsData.ContractReference
        ' Until the form is issued it has no number to print, so the header shows a dash.
        If Not m_clsData.IsFormIssued Then
            m_strInstructionNo = "-"
        Else
            m_strInstructionNo = m_clsData.InstructionNo
        End If
        m_strDraftNo = m_clsData.DraftNo
        m_strIssueDate = m_clsData.GetIssueOrCreationDate(clsCAFgenData.DateType.LongDate)

        'Set the report footer variables eg contract summary variables
        m_decContractSum = m_clsData.ContractSum
        ' The previous-instructions total feeds both the subtotal and the adjusted sum below.
        m_decTotalPreviousInstructions = m_clsData.GetAITotalPreviousValue(Nothing)
        m_decTotalAdditions = m_clsData.GetTotalAdditionsInForm
        m_decTotalOmissions = m_clsData.GetTotalOmissionsInForm
        ' The subtotal is the contract sum plus earlier instructions, before this form's own
        ' change.
        m_decSubTotal = m_decContractSum + m_decTotalPreviousInstructions
        ' The net change of this form alone; it is negative when omissions exceed additions, so
        ' 500 added and 800 omitted gives -300.
        m_decNet = m_decTotalAdditions - m_decTotalOmissions
        ' Written out in full rather than as subtotal plus net, but it gives the same figure.
        m_decAdjustedSum = m_decContractSum + m_decTotalPreviousInstructions + m_decNet

    End Sub

    ''' <summary>
    ''' The report engine calls this once per record until EOF is set. It advances to the next item,
    ''' stores that item's values for Detail_Format, and refreshes the header boxes and footer
    ''' totals. It runs once more after the items run out, and that final call still reassigns the
    ''' header boxes.
    ''' </summary>
    Private Sub ActiveReportInstruction_FetchData(ByVal sender As Object, ByVal eArgs As ActiveReport.FetchEventArgs) Handles MyBase.FetchData

        ' Need to only create the report headers once
        If m_intItemIndex = -1 Then
            ' Reached on the first call only, while the index is still -1, so the header and
            ' footer values are loaded once and reused for every later row.
            m_intItemCount = m_objForm.GetItemsCount()
            SetReportHeader()
        End If

        ''Fetch Date
        ''get details of next item to print
        'Tell the report that the data source is empty when the MoveToNextItem returns false
        eArgs.EOF = Not MoveToNextInstructionItem()

        ' On the final call the item fields keep the last row's values; only EOF tells the engine
        ' to stop.
        If Not eArgs.EOF Then
            ''And set the fields
            With m_objItems(m_intItemIndex)
                'Item Details
                Me.m_strItemNumber = .Number
                Me.m_strItemTitle = .Title
                Me.m_strItemDescription = .Description
                Me.m_decAddition = .Addition
                Me.m_decOmission = .Omission
            End With

        End If

        ' The cached header values are reassigned on every call, including the final one after the
        ' last item.
        txtFldIssuedBy.Text = m_strIssuedByName
        txtFldIssuedByAdd.Text = m_strIssuedByAdd
        txtFldEmployerName.Text = m_strEmployerName
        txtFldEmployerAdd.Text = m_strEmployerAdd
        txtFldContractorName.Text = m_strContractorName
        txtFldContractorAdd.Text = m_strContractorAdd
        txtFldWorksName.Text = m_strWorksName
        txtFldWorksAdd.Text = m_strWorksAdd
        txtFldContractDate.Text = m_strContractDate
        txtFldJobRef.Text = m_strJobReference
        txtFldInstructionNo.Text = m_strInstructionNo
        txtFldDraftNo.Text = m_strDraftNo
        txtFldIssueDate.Text = m_strIssueDate

        ' Contract-sum-only mode puts the text TBC into two amount boxes and repeats the contract
        ' sum as both subtotal and adjusted sum, so the footer never shows a computed change.
        If m_blnIsShowContractSumOnly Then
            'Set report footer totals
            txtFldContractSum.Value = m_decContractSum
            txtFldPrevInstructions.Value = "TBC"
            txtFldSubTotal.Value = m_decContractSum
            txtFldNet.Value = "TBC"
            txtFldAdjustedSum.Value = m_decContractSum
        Else
            'Set the item summary cost column entries
            If m_blnHasCosting Then
                ' These values feed the running grand totals bound in DataInitialize; the other
                ' boxes get the same fixed figures on every row. Without costing, none of the
                ' footer boxes are touched here.
                Me.Fields("ItemAddition").Value = m_decAddition
                Me.Fields("ItemOmission").Value = m_decOmission
                txtFldContractSum.Value = m_decContractSum
                txtFldPrevInstructions.Value = m_decTotalPreviousInstructions
                txtFldSubTotal.Value = m_decSubTotal
                txtFldNet.Value = m_decNet
                txtFldAdjustedSum.Value = m_decAdjustedSum
            End If
        End If
    End Sub

    ''' <summary>
    ''' Advances m_intItemIndex and reports whether it now points at a valid item. Example with 3
    ''' items: the first three calls move -1 to 0, 1 and 2 and return True, and the fourth sees 2
    ''' &gt;= 3 - 1 and returns False. With an empty array the first call sees -1 &gt;= -1 and
    ''' returns False. A Nothing array returns False without touching the index.
    ''' </summary>
    Private Function MoveToNextInstructionItem() As Boolean
        'attempt to locate the next group of details
        If m_objItems IsNot Nothing Then
            If m_intItemIndex >= m_objItems.Length - 1 Then
                Return False

            Else
                m_intItemIndex += 1
                Return True

            End If

        End If

        Return False

    End Function

    ''' <summary>
    ''' Runs once after every page is rendered and draws two vertical rules per page straight onto
    ''' the page, from the bottom of that page's header to the top of its footer. It needs
    ''' m_sngPageHeaderHeightArray to hold an entry for every page index, or the lookup throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Sub ActiveReportInstruction_ReportEnd(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ReportEnd
        Dim sngX1 As Single
        Dim sngX2 As Single
        Dim sngY1 As Single
        Dim sngY2 As Single

        With Me.Document.Pages
            ' Pages are visited by zero-based index, so entry i of the height array must belong to
            ' page i + 1.
            For i As Int32 = 0 To .Count - 1
                'Set forecolor to black as it appears that on each page the forecolor is set back to white
                .Item(i).ForeColor = System.Drawing.Color.Black

                'Calculate where to put the lines

                sngX1 = LineOuter.X1 + .Item(i).Margins.Left
                ' The X positions are the start points of the layout's LineOuter and LineInner,
                ' shifted right by the page's left margin before drawing on the page.
                sngX2 = LineInner.X1 + .Item(i).Margins.Left
                sngY1 = m_sngPageHeaderHeightArray(i) + .Item(i).Margins.Top
                ' Worked example in inches: on a page 11.69 high with top and bottom margins of
                ' 0.5 and a footer 3 high, the lines end at 11.69 - 3.5 = 8.19. They start at that
                ' page's stored header height plus 0.5.
                sngY2 = .Item(i).Height - (PageFooter.Height + .Item(i).Margins.Bottom)

                ' Both rules share the same Y range, so they start and stop level with each other.
                .Item(i).DrawLine(sngX1, sngY1, sngX1, sngY2)
                .Item(i).DrawLine(sngX2, sngY1, sngX2, sngY2)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Runs as each page header is laid out. From page 2 on, it shows the brought-forward boxes,
    ''' changes the heading to the continuation text, hides the employer, contractor, works and
    ''' contract-date blocks, and swaps the footer note to continuation codes. Nothing here sets
    ''' these back, so they hold for every later page as well.
    ''' </summary>
    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.Format
        If Me.PageNumber > 1 Then
            Me.txtFldAddBF.Visible = True
            Me.txtFldOmitBF.Visible = True
            Me.txtBroughtForward.Visible = True
            txtFormHeading.Text = "Instruction continuation"
            txtEmployer.Visible = False
            txtFldEmployerName.Visible = False
            txtEmployerAdd.Visible = False
            txtFldEmployerAdd.Visible = False
            txtWorks.Visible = False
            txtFldWorksName.Visible = False
            txtWorksAdd.Visible = False
            txtFldWorksAdd.Visible = False
            txtContractor.Visible = False
            txtFldContractorName.Visible = False
            txtContractorAdd.Visible = False
            txtFldContractorAdd.Visible = False
            txtContractDate.Visible = False
            txtFldContractDate.Visible = False
            If m_clsData.FormVersion <> "2011" Then
                Select Case m_enuFormType
                    ' The empty case keeps the generic footer the constructor built for this type.
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionOther
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionJCT, CAFgenConsts.modPublicValues.FormType.CAInstructionJCT
                        txtFooterNote.Text = "F820A     for JCT 98"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIFC, CAFgenConsts.modPublicValues.FormType.CAInstructionIFC
                        txtFooterNote.Text = "F820B     for IFC 98"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW, CAFgenConsts.modPublicValues.FormType.CAInstructionMW
                        txtFooterNote.Text = "F820C     for MW 98"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW05, CAFgenConsts.modPublicValues.FormType.CAInstructionMW05
                        txtFooterNote.Text = "F520C     for MW 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWD05
                        txtFooterNote.Text = "F520C     for MWD 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC05, CAFgenConsts.modPublicValues.FormType.CAInstructionIC05
                        txtFooterNote.Text = "F520B     for IC 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD05, CAFgenConsts.modPublicValues.FormType.CAInstructionICD05
                        txtFooterNote.Text = "F520B     for ICD 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBC05
                        txtFooterNote.Text = "F520A     for SBC 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05
                        txtFooterNote.Text = "F520A     for SBC/SCOT 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT05
                        txtFooterNote.Text = "F520C     for MW/SCOT 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT05
                        txtFooterNote.Text = "F520C     for MWD/SCOT 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                End Select
            Else
                txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                Select Case m_enuFormType
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIFC, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionOther, CAFgenConsts.modPublicValues.FormType.CAInstructionJCT, CAFgenConsts.modPublicValues.FormType.CAInstructionIFC, CAFgenConsts.modPublicValues.FormType.CAInstructionMW
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW05, CAFgenConsts.modPublicValues.FormType.CAInstructionMW05
                        txtFooterNote.Text = "          for MW   "
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWD05
                        txtFooterNote.Text = "          for MWD   "
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC05, CAFgenConsts.modPublicValues.FormType.CAInstructionIC05
                        txtFooterNote.Text = "          for IC   "
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD05, CAFgenConsts.modPublicValues.FormType.CAInstructionICD05
                        txtFooterNote.Text = "          for ICD   "
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBC05
                        txtFooterNote.Text = "          for SBC   "
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05
                        txtFooterNote.Text = "          for SBC/SCOT   "
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT05
                        txtFooterNote.Text = "          for MW/SCOT   "
                    Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT05
                        txtFooterNote.Text = "          for MWD/SCOT   "
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs as each page footer is about to print. The footer total boxes hold the running sums up
    ''' to this page, so copying them here gives the values PageHeader_BeforePrint shows as brought
    ''' forward on the next page.
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        'set running totals for omit and add columns
        m_decTotalOmissionsBF = CType(Me.txtFldTotalOmit.Value, Decimal)
        m_decTotalAdditionsBF = CType(Me.txtFldTotalAdd.Value, Decimal)
        ' The summary block is made visible only on a page where txtPageX and txtFldPageTotal2
        ' hold the same text, and only when the global g_blnShowFinancial flag is set; on other
        ' pages those boxes keep their layout visibility.
        If txtPageX.Text = txtFldPageTotal2.Text Then
            ' This line causes a flicker on display. It should stay invisible when preview is set false.
            'STS REF b000450
            If g_blnShowFinancial Then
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
        End If
    End Sub

    ''' <summary>
    ''' Runs as each page header is about to print. For costed forms in the full view, pages after
    ''' the first show the add and omit totals captured by the previous page's footer; page 1 is
    ''' skipped.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        'set undercondition for costing additions
        If m_blnHasCosting Then
            If Not m_blnIsShowContractSumOnly Then
                If Me.PageNumber > 1 Then

                    Me.txtFldAddBF.Value = m_decTotalAdditionsBF
                    Me.txtFldOmitBF.Value = m_decTotalOmissionsBF

                End If
            End If
        End If

        ' For new jct discision
        txtJobRef.Top = 1.063
        ' Fixed tops on a 0.25 step from 1.063 to 2.063, reapplied on every page header. Each
        ' caption and its value box share a top so they line up, and the sheet row also carries
        ' txtPageX, txtOf and txtPageY.
        txtInstructionNo.Top = 1.313
        txtDraftNo.Top = 1.563
        txtIssueDate.Top = 1.813
        txtSheet.Top = 2.063
        txtFldJobRef.Top = 1.063
        txtFldInstructionNo.Top = 1.313
        txtFldDraftNo.Top = 1.563
        txtFldIssueDate.Top = 1.813
        txtPageX.Top = 2.063
        txtOf.Top = 2.063
        txtPageY.Top = 2.063

        ' Grows the array to PageNumber entries while keeping earlier heights; on page 3 it has
        ' indices 0 to 2.
        ReDim Preserve m_sngPageHeaderHeightArray(Me.PageNumber - 1)
        ' Static keeps the write position across calls. It advances by one for each header
        ' printed, so in page order it writes index 0 on page 1, index 1 on page 2 and so on,
        ' which is the index ReportEnd reads for that page.
        Static i As Integer = 0
        m_sngPageHeaderHeightArray(i) = Me.PageHeader.Height
        i += 1
        If i = Me.PageNumber - 1 Then
            i = 0
        End If
    End Sub
    ''' <summary>
    ''' Checks and labels one footer box for every distribution entry marked as sent, writing the
    ''' text as role name, copies and a trailing bar. Roles without their own box all go to the
    ''' others box. An entry that lands on an already checked box adds its copies to the count the
    ''' box already shows.
    ''' </summary>
    Private Sub SetDistributionList()
        ' - get distribution data
        Dim sttDistriList() As STTDistribution = m_clsData.GetDistributionList()
        ' - loop through distribution list array
        If sttDistriList IsNot Nothing Then
            ' GetUpperBound(0) on an array of n entries is n - 1, so every entry is visited once.
            For intCount As Int32 = 0 To sttDistriList.GetUpperBound(0)

                ' - check for send
                If sttDistriList(intCount).IsSend Then
                    ' - check role
                    Dim objControl As DataDynamics.ActiveReports.CheckBox

                    ' Option Compare Text at the top of the file makes this string Select Case,
                    ' and the role comparisons below, ignore case.
                    Select Case sttDistriList(intCount).Role
                        Case STR_ROLENAME_ISSUER
                            objControl = Me.chkFile
                        Case STR_ROLENAME_CONTRACTOR
                            objControl = Me.chkContractor
                        Case STR_ROLENAME_EMPLOYER
                            objControl = Me.chkEmployer
                        Case STR_ROLENAME_SUBCONTRACTOR
                            objControl = Me.chkSubContractors
                        Case STR_ROLENAME_CLERKOFWORKS
                            objControl = Me.chkClerk
                        Case STR_ROLENAME_MECONSULTANT
                            objControl = Me.chkConsultant
                        Case STR_ROLENAME_PLANNING_SUPERVISOR
                            objControl = Me.chkSupervisor
                        Case STR_ROLENAME_STRUCTURAL_ENGINEER
                            objControl = Me.chkEngineer
                        Case STR_ROLENAME_QUANTITY_SURVEYOR
                            objControl = Me.chkSurveyor
                        ' Case Else sends every other role to the others box, so objControl is
                        ' always assigned by the time of the check below.
                        Case Else
                            objControl = Me.chkOthers
                    End Select
                    ' - set distribution control
                    If objControl IsNot Nothing Then
                        Dim intHowMany As Int32
                        If objControl.Checked Then
                            ' Reads the count back out of the box text. Example: the box already
                            ' reads "X | 2 | " for some role name X. Split on the bar gives "X ",
                            ' " 2 " and " ", element 1 trims to 2, and an entry with 3 copies
                            ' makes 5. A box the layout leaves checked must therefore already hold
                            ' text in that form.
                            intHowMany = (CInt(Split(objControl.Text, "|")(1).Trim) + sttDistriList(intCount).HowMany)
                        Else
                            intHowMany = sttDistriList(intCount).HowMany
                        End If

                        objControl.Checked = True
                        Dim strRoleName As String = sttDistriList(intCount).Role
                        ' The issuer and sub-contractor roles print under the report names in
                        ' STR_REPORT_FILE and STR_REPORT_NSC instead of their role names.
                        If strRoleName = STR_ROLENAME_ISSUER Then
                            strRoleName = STR_REPORT_FILE
                        ElseIf strRoleName = STR_ROLENAME_SUBCONTRACTOR Then
                            strRoleName = STR_REPORT_NSC
                        End If
                        ' Anything sent to the others box prints the single name in
                        ' STR_REPORT_OTHER, so several unmatched roles share one line and one
                        ' combined count.
                        If objControl Is chkOthers Then
                            strRoleName = STR_REPORT_OTHER
                        End If
                        ' The trailing " | " keeps the three-part shape that the count parse above
                        ' relies on when a later entry lands on this box.
                        objControl.Text = strRoleName & " | " & intHowMany & " | "
                    End If ' Check object returned
                End If ' Check if its send
            Next ' Increment sttDistriList index
        End If ' Check sttDistriList is set to something
    End Sub

    ''' <summary>
    ''' Puts the data object's currency text on all five footer symbol boxes and in front of the add
    ''' and omit column heads; if it returns "EUR", the heads read "EUR add" and "EUR omit".
    ''' GetCurrency is called once for each use.
    ''' </summary>
    Private Sub SetCurrency()
        'Set Currency Symbol
        Me.txtPoundFooter1.Text = m_clsData.GetCurrency
        Me.txtPoundFooter2.Text = m_clsData.GetCurrency
        Me.txtPoundFooter3.Text = m_clsData.GetCurrency
        Me.txtPoundFooter4.Text = m_clsData.GetCurrency
        Me.txtPoundFooter5.Text = m_clsData.GetCurrency

        'Set heading for additon and omission column
        txtAdd.Text = m_clsData.GetCurrency & " " & "add"
        txtOmit.Text = m_clsData.GetCurrency & " " & "omit"

    End Sub

    ''' <summary>
    ''' Lays out the current row from the values FetchData stored: the item number, the item title
    ''' and description as HTML from the data object, and the add and omit amounts. Any exception is
    ''' shown in a message box, and the row prints with whatever was set before the failure.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        Try
            ' Note: a richtext control is used to anble the text to be justified

            'Set item number and title
            If m_strItemNumber <> "" Then
                ' A blank item number clears the box; otherwise the trimmed number is wrapped in
                ' Arial 9pt HTML.
                txtFldNumber.Html = "<BODY><FONT face=Arial style='font-size:9pt;'>" & m_strItemNumber.Trim() & "</BODY>"
            Else
                txtFldNumber.Html = ""
            End If

            'set item description
            txtFldItemDescription.Html = m_clsData.FormatHTMLForActiveReport(Me.m_strItemTitle, Me.m_strItemDescription)
            'set add cost column of item's summary side
            'set Omission cost of item's summary side
            Dim strCost As String = ""
            ' Both strings stay empty unless the branch below fills them, and empty means the
            ' placeholder HTML is used.
            Dim strOmisson As String = ""
            ' Amounts print only for costed forms in the full view; in every other case both
            ' strings stay empty.
            If m_blnHasCosting Then
                If Not m_blnIsShowContractSumOnly Then
                    ' The pattern gives thousands separators and two decimals: 1234.5 becomes
                    ' 1,234.50 and 0 becomes 0.00.
                    strCost = Format(m_decAddition, "#,##0.00")
                    strOmisson = Format(m_decOmission, "#,##0.00")
                Else
                    strCost = ""
                    strOmisson = ""
                End If
            Else
                strCost = ""
                strOmisson = ""
            End If

            If strCost <> "" Then
                txtFldAdd.Html = "<BODY><FONT face=Arial style='font-size:9pt; text-align:right;'>" & strCost & "</BODY>"
            Else
                ' With no amount the box still gets content: the word tba in white, right-aligned
                ' at the same font size, so it does not show on white paper.
                txtFldAdd.Html = "<BODY><FONT face=Arial color='White' style='font-size:9pt; text-align:right;'>tba</BODY>"
            End If

            If strOmisson <> "" Then
                txtFldOmit.Html = "<BODY><FONT face=Arial style='font-size:9pt; text-align:right;'>" & strOmisson & "</BODY>"
            Else
                txtFldOmit.Html = "<BODY><FONT face=Arial color='White' style='font-size:9pt; text-align:right;'>tba</BODY>"
            End If
        Catch ex As Exception
            ' The message box opens during report processing, and the exception is not rethrown.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#Region " Format text "

    ''' <summary>
    ''' Wraps HTML text in Arial 9pt font tags paragraph by paragraph. Splitting on the closing
    ''' paragraph tag and rejoining wraps any piece not opened by &lt;P&gt;, and the Replace calls
    ''' then add font tags inside every paragraph and list item. Example:
    ''' "abc&lt;/P&gt;&lt;P&gt;def&lt;/P&gt;" splits into "abc", "&lt;P&gt;def" and "". These rejoin
    ''' as "&lt;FONT ...&gt;abc&lt;/P&gt;&lt;P&gt;def&lt;/P&gt;" and end as "&lt;FONT
    ''' ...&gt;abc&lt;/FONT&gt;&lt;/P&gt;&lt;P&gt;&lt;FONT ...&gt;def&lt;/FONT&gt;&lt;/P&gt;".
    ''' </summary>
    Private Function SetFont(ByVal strHTML As String, Optional ByVal blnIsReport As Boolean = False) As String

        Dim strDescription As String = ""
        Dim strLines() As String = Nothing
        strLines = Split(strHTML, "</P>", , CompareMethod.Text)
        If strLines IsNot Nothing Then
            For i As Int32 = 0 To strLines.Length - 1
                ' Both the split and this test ignore case, so <p> and </p> are treated like their
                ' upper-case forms.
                If strLines(i) <> "" AndAlso Not strLines(i).ToUpper.StartsWith("<P>") Then
                    If i = 0 Then
                        strLines(i) = strLines(i).Replace(strLines(i), "<FONT face=Arial style='font-size:9pt;'>" & strLines(i) & "</P>")
                    Else
                        strLines(i) = strLines(i).Replace(strLines(i), "<FONT face=Arial style='font-size:9pt;'>" & strLines(i) & "</P></FONT>")
                    End If
                ElseIf i <> strLines.Length - 1 Then
                    ' Split dropped the closing tag, so it goes back on every piece except the
                    ' last, which holds only what followed the final </P>.
                    strLines(i) &= "</P>"
                End If
                strDescription &= strLines(i)
            Next
            strHTML = strDescription
        End If

        strHTML = strHTML.Replace("<P>", "<P><FONT face=Arial style='font-size:9pt;'>")
        strHTML = strHTML.Replace("</P>", "</FONT></P>")

        strHTML = strHTML.Replace("<LI>", "<LI><FONT face=Arial style='font-size:9pt;'>")
        strHTML = strHTML.Replace("</LI>", "</FONT></LI>")

        SetFont = strHTML

    End Function

    ''' <summary>
    ''' Removes a leading &lt;P&gt; and only the first &lt;/P&gt;. The lookbehind rejects any
    ''' &lt;/P&gt; that has an earlier &lt;/P&gt; before it. IgnoreCase also matches lower-case
    ''' tags, and Singleline lets the lookbehind span line breaks. Example:
    ''' "&lt;P&gt;a&lt;/P&gt;&lt;P&gt;b&lt;/P&gt;" becomes "a&lt;P&gt;b&lt;/P&gt;".
    ''' </summary>
    Private Function RemoveFirstParagraph(ByVal strHTML As String) As String
        strHTML = System.Text.RegularExpressions.Regex.Replace(strHTML, "^<P>|(?<!(</P>(.*?)))</P>", "", _
                                                        System.Text.RegularExpressions.RegexOptions.IgnoreCase Or
                                                        System.Text.RegularExpressions.RegexOptions.Singleline Or
                                                        System.Text.RegularExpressions.RegexOptions.IgnorePatternWhitespace)

        Return strHTML

    End Function

    Private Sub CleanHTML(ByRef strHTML As String)

        ' Trimming first means only inner spaces are converted, and a string of spaces alone ends
        ' up empty.
        strHTML = strHTML.Trim
        ' Every remaining space becomes &nbsp;, so " a b " becomes "a&nbsp;b". The caller's string
        ' is replaced because the parameter is ByRef.
        strHTML = System.Text.RegularExpressions.Regex.Replace(strHTML, " ", "&nbsp;")

    End Sub

#End Region

    ''' <summary>
    ''' Chooses the footer picture. If the data object supplies a custom logo, it is stretched to
    ''' the picture box. Otherwise the layout's image is shown or hidden according to the data
    ''' object's crest-hidden check.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim img As System.Drawing.Image = Nothing

        ' img starts as Nothing and is put in the picture box only when this call returns True.
        If m_clsData.GetIsCustomLogo(img, "") Then
            picBRIROVIO.Image = img
            'Get rid of borders but the image
            picBRIROVIO.SizeMode = SizeModes.Stretch
        Else
            ' whe application is not full version the image is prevented
            If Not m_clsData.GetIsBRIROVIOCrestHidden Then
                picBRIROVIO.Visible = True
            Else
                picBRIROVIO.Visible = False
            End If
        End If
    End Sub

#End Region

End Class
