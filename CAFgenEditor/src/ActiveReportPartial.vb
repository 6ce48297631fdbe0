Option Compare Text
Option Explicit On
Option Strict On
Imports CAFgenConsts
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore
Imports DataDynamics.ActiveReports

''' <summary>
''' The controls come from the .rpx resource loaded in InitializeReport, not from code in this
''' class; the FetchData and section BeforePrint events come from the ActiveReport base class.
''' </summary>
Public Class ActiveReportPartial
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Sections are WithEvents so that PageHeader_BeforePrint can handle PageHeader. They stay
    ''' Nothing until InitializeReport looks them up by name, so nothing may use them before that
    ''' call.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeaderJCT80 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterJCT80 As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing

    ''' <summary>
    ''' Control fields are filled by index in InitializeReport. Each field name only matches its
    ''' control while the layout file keeps its controls in the same order.
    ''' </summary>
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtCertNo As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading3 As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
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
    Private txtDraft As DataDynamics.ActiveReports.TextBox
    Private txtContractName As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private Line27 As DataDynamics.ActiveReports.Line
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private Line28 As DataDynamics.ActiveReports.Line
    Private txtFldPartOfWorks As DataDynamics.ActiveReports.TextBox
    Private txtFldPossessionDate As DataDynamics.ActiveReports.TextBox
    Private txtFldDefectsEndDate As DataDynamics.ActiveReports.TextBox
    Private Line11 As DataDynamics.ActiveReports.Line
    Private TextBox1 As DataDynamics.ActiveReports.TextBox
    Private TextBox2 As DataDynamics.ActiveReports.TextBox
    Private Picture1 As DataDynamics.ActiveReports.Picture
    Private TextBox3 As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' Distribution boxes in the JCT80 group footer. SetDistributionList uses them only when the
    ''' form type is PartialPossessionJCT80.
    ''' </summary>
    Private chkContractor80 As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor80 As DataDynamics.ActiveReports.CheckBox
    Private chkClerk80 As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer80 As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractor80 As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant80 As DataDynamics.ActiveReports.CheckBox
    Private chkFile80 As DataDynamics.ActiveReports.CheckBox
    Private txtDistriOrigin As DataDynamics.ActiveReports.TextBox
    Private txtDistiCopy As DataDynamics.ActiveReports.TextBox
    Private TextBox4 As DataDynamics.ActiveReports.TextBox
    Private TextBox5 As DataDynamics.ActiveReports.TextBox
    Private Line12 As DataDynamics.ActiveReports.Line
    Private Line13 As DataDynamics.ActiveReports.Line
    Private TextBox6 As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private txtSigned As DataDynamics.ActiveReports.TextBox
    Private Line6 As DataDynamics.ActiveReports.Line
    Private txtFooterNote As DataDynamics.ActiveReports.TextBox
    Private txtBRIROVIO As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO As DataDynamics.ActiveReports.Picture
    Private Line10 As DataDynamics.ActiveReports.Line
    ''' <summary>
    ''' Page-footer distribution boxes used for every other form type. chkEmpty3, chkEmpty4 and
    ''' chkBlank are never ticked by SetDistributionList.
    ''' </summary>
    Private txtDistri As DataDynamics.ActiveReports.TextBox
    Private chkContractor As DataDynamics.ActiveReports.CheckBox
    Private chkClerk As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty3 As DataDynamics.ActiveReports.CheckBox
    Private chkSupervisor As DataDynamics.ActiveReports.CheckBox
    Private chkEmployer As DataDynamics.ActiveReports.CheckBox
    Private chkSubContractors As DataDynamics.ActiveReports.CheckBox
    Private chkConsultant As DataDynamics.ActiveReports.CheckBox
    Private chkFile As DataDynamics.ActiveReports.CheckBox
    Private chkEmpty4 As DataDynamics.ActiveReports.CheckBox
    Private chkEngineer As DataDynamics.ActiveReports.CheckBox
    Private chkOthers As DataDynamics.ActiveReports.CheckBox
    Private chkSurveyor As DataDynamics.ActiveReports.CheckBox
    Private Line14 As DataDynamics.ActiveReports.Line
    Private chkBlank As DataDynamics.ActiveReports.CheckBox

    ''' <summary>
    ''' Shared by the constructor, FetchData, SetDistributionList and SetCustomLogo, so it must be
    ''' created before any of them run.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Stored for FetchData and SetDistributionList, which both branch on the form type.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType

    ''' <summary>
    ''' Order matters here. InitializeReport must bind the controls before any are touched,
    ''' m_clsData must exist before SetCustomLogo runs, and m_enuFormType must be assigned before
    ''' SetDistributionList reads it. The third argument to clsCAFgenData is False for every form
    ''' type.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(formType As CAFgenConsts.modPublicValues.FormType, form As PartialPossessionByEmployerType, contract As ContractType, ps As ProjectStore)
        MyBase.New()
        InitializeReport()

        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is attached before IsFormIssued and FormVersion are read. An unissued form
        ' shows the draft marker in the page header.
        m_clsData.Form = form
        If Not m_clsData.IsFormIssued Then
            txtDraft.Visible = True
        End If
        ' The logo is first set up in the page footer for all form types. The JCT80 case calls
        ' SetCustomLogo(True) again, which hides picBRIROVIO and makes the choice on Picture1
        ' instead.
        SetCustomLogo(False)

        ' Under Option Compare Text, the comparisons with "2011" below are case-insensitive. Any
        ' value other than "2011" takes the older-edition wording.
        Dim strFormVersion As String = m_clsData.FormVersion
        m_enuFormType = formType

        Select Case formType

            ' JCT80 prints its distribution list and logo in the group footer, so the page footer
            ' with the general boxes is hidden.
            Case FormType.PartialPossessionJCT80
                Me.GroupFooterJCT80.Visible = True
                Me.PageFooter.Visible = False
                SetCustomLogo(True)
            Case FormType.PartialPossessionJCT
                txtNote.Text = "Under clause 18.1 of the above-mentioned Contract,"
                txtFooterNote.Text = "F812A     for JCT 98"
            Case FormType.PartialPossessionSBC05, FormType.PartialPossessionSBCSCOT05
                ' These are case-insensitive replacements on the layout's note text. For example,
                ' "... Defects Liability Period will therefore end on" becomes "... Rectification
                ' Period is". Text that lacks either phrase is left unchanged.
                txtNote4.Text = Replace(txtNote4.Text, "Defects Liability Period", "Rectification Period", Compare:=CompareMethod.Text)
                txtNote4.Text = Replace(txtNote4.Text, " will therefore end on", " is", Compare:=CompareMethod.Text)
                If strFormVersion <> "2011" Then
                    If formType = FormType.PartialPossessionSBCSCOT05 Then  'issue #157
                        txtFooterNote.Text = "F812A     for SBC/SCOT 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2007"
                    Else
                        txtFooterNote.Text = "F512A     for SBC 05"
                        txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                    End If
                    txtNote.Text = "Under the terms of the above-mentioned Contract,"
                Else
                    ' The 2011 edition recaptions the heading and the number label as a notice. It
                    ' pads the footer note with spaces where the older branch has a form code.
                    txtFormHeading2.Text = "Notice of"
                    txtCertNo.Text = "Notice number:"
                    If formType = FormType.PartialPossessionSBCSCOT05 Then  'issue #157
                        txtFooterNote.Text = "          for SBC/SCOT   "
                    Else
                        txtFooterNote.Text = "          for SBC   "
                    End If
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                    txtNote.Text = "Under the terms of the above-mentioned Contract,"
                End If
                ' SBC forms hide the subcontractor box, move chkSupervisor within the page footer
                ' (report units, relative to the section) and show chkBlank. SetDistributionList
                ' can still tick the hidden chkSubContractors, but a hidden control does not
                ' print.
                chkSubContractors.Visible = False
                chkSupervisor.Location = New PointF(1.188F, 1.25F)
                chkBlank.Visible = True
            Case FormType.PartialPossessionIFC
                txtNote.Text = "Under clause 2.11 of the above-mentioned Contract,"
                txtFooterNote.Text = "F812B     for IFC 98"
            Case FormType.PartialPossessionIC05
                ' This is the same wording change as in the SBC case. These four types also take
                ' their defects date from a different member in FetchData.
                txtNote4.Text = Replace(txtNote4.Text, "Defects Liability Period", "Rectification Period", Compare:=CompareMethod.Text)
                txtNote4.Text = Replace(txtNote4.Text, " will therefore end on", " is", Compare:=CompareMethod.Text)
                If strFormVersion <> "2011" Then
                    txtNote.Text = "Under clause 2.25 of the above-mentioned Contract,"
                    txtFooterNote.Text = "F512B     for IC 05"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    txtFormHeading2.Text = "Notice of"
                    txtCertNo.Text = "Notice number:"
                    txtNote.Text = "Under the terms of the above-mentioned Contract,"
                    txtFooterNote.Text = "          for IC   "
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                End If

            Case FormType.PartialPossessionICD05
                txtNote4.Text = Replace(txtNote4.Text, "Defects Liability Period", "Rectification Period", Compare:=CompareMethod.Text)
                txtNote4.Text = Replace(txtNote4.Text, " will therefore end on", " is", Compare:=CompareMethod.Text)
                If strFormVersion <> "2011" Then
                    txtNote.Text = "Under clause 2.25 of the above-mentioned Contract,"
                    txtFooterNote.Text = "F512B     for ICD 05"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2006"
                Else
                    txtFormHeading2.Text = "Notice of"
                    txtCertNo.Text = "Notice number:"
                    txtNote.Text = "Under the terms of the above-mentioned Contract,"
                    txtFooterNote.Text = "          for ICD   "
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                End If

            ' DB05 rewords the header as a contractor's notice and shows txtContractName. It also
            ' hides the defects note, its date and the whole page-footer distribution area.
            Case FormType.PartialPossessionDB05
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "To Employer:"
                txtContractor.Text = "From Contractor:"
                txtFormHeading2.Text = "Notice of"
                txtFormHeading.Text = "Partial Possession"
                txtContractName.Visible = True
                txtCertNo.Text = "Notice number:"
                txtDateIssue.Text = "Date of issue:"
                txtNotice.Text = "To be signed by or for the Contractor"
                txtNote.Text = "Under the terms of the above mentioned Contract, notice is given that the part of the Works,"
                If strFormVersion <> "2011" Then
                    txtFooterNote.Text = "              DB 05"
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2009"
                Else
                    txtFooterNote.Text = "              DB   "
                    txtBRIROVIO.Text = "© BRIROVIO Enterprises Ltd 2011"
                    ' Only the 2011 edition overwrites the contract name text. The older branch
                    ' keeps whatever text the layout gives it.
                    txtContractName.Text = "DB"
                End If

                txtFooterNote.Visible = True 'this way text will not go behind SetDistributionList

                ' The defects note, its date and the related lines are hidden for DB05. FetchData
                ' still fills txtFldDefectsEndDate, but the box does not print.
                txtNote2.Visible = False
                txtNote4.Visible = False
                txtFldDefectsEndDate.Visible = False
                Line12.Visible = False
                Line10.Visible = False
                Line28.Visible = False
                txtDistri.Visible = False

                ' All page-footer boxes are hidden. SetDistributionList still runs afterwards and
                ' may set their Checked and Text properties, which has no printed effect while
                ' they are hidden.
                chkClerk.Visible = False
                chkConsultant.Visible = False
                chkContractor.Visible = False
                chkEmployer.Visible = False
                chkEngineer.Visible = False
                chkFile.Visible = False
                chkOthers.Visible = False
                chkSupervisor.Visible = False
                chkSurveyor.Visible = False
                chkEmpty4.Visible = False
                chkBlank.Visible = False
                chkEmpty3.Visible = False
                chkSubContractors.Visible = False

        End Select

        ' This runs last so that it sees m_enuFormType and works on boxes whose visibility and
        ' position the cases above have already settled.
        SetDistributionList()
    End Sub

    ''' <summary>
    ''' Loads the layout from the "CAFgenEditor.ActiveReportPartial.rpx" resource in this type's
    ''' assembly. It then binds sections by name and controls by zero-based index within each
    ''' section. Adding, removing or reordering controls in the layout shifts these indexes. A CType
    ''' then either fails at runtime with an invalid cast or binds a field to a different control of
    ''' the same type. This must run before any other member touches a control field.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "CAFgenEditor.ActiveReportPartial.rpx")
        Me.PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeaderJCT80 = CType(Me.Sections("GroupHeaderJCT80"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(Me.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterJCT80 = CType(Me.Sections("GroupFooterJCT80"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Page header controls 0 to 28 hold the captions, the field boxes, the draft marker and
        ' the contract name.
        Me.txtDateIssue = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtCertNo = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading3 = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading2 = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedBy = CType(Me.PageHeader.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssuedByAdd = CType(Me.PageHeader.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerName = CType(Me.PageHeader.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtFldEmployerAdd = CType(Me.PageHeader.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorName = CType(Me.PageHeader.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractorAdd = CType(Me.PageHeader.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksName = CType(Me.PageHeader.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldWorksAdd = CType(Me.PageHeader.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractDate = CType(Me.PageHeader.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtFldJobRef = CType(Me.PageHeader.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtFldInstructionNo = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtContractName = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        ' Detail controls 0 to 8 hold the note texts, rule lines, and the part-of-works,
        ' possession and defects fields.
        Me.txtNote = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Line27 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.Line)
        Me.txtNote4 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line28 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtFldPartOfWorks = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtFldPossessionDate = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtFldDefectsEndDate = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        ' JCT80 group footer controls 0 to 18 include the seven JCT80 distribution boxes at
        ' indexes 5 to 11.
        Me.Line11 = CType(Me.GroupFooterJCT80.Controls(0), DataDynamics.ActiveReports.Line)
        Me.TextBox1 = CType(Me.GroupFooterJCT80.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.TextBox2 = CType(Me.GroupFooterJCT80.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.Picture1 = CType(Me.GroupFooterJCT80.Controls(3), DataDynamics.ActiveReports.Picture)
        Me.TextBox3 = CType(Me.GroupFooterJCT80.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor80 = CType(Me.GroupFooterJCT80.Controls(5), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor80 = CType(Me.GroupFooterJCT80.Controls(6), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk80 = CType(Me.GroupFooterJCT80.Controls(7), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer80 = CType(Me.GroupFooterJCT80.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractor80 = CType(Me.GroupFooterJCT80.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant80 = CType(Me.GroupFooterJCT80.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile80 = CType(Me.GroupFooterJCT80.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.txtDistriOrigin = CType(Me.GroupFooterJCT80.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtDistiCopy = CType(Me.GroupFooterJCT80.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.TextBox4 = CType(Me.GroupFooterJCT80.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.TextBox5 = CType(Me.GroupFooterJCT80.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.Line12 = CType(Me.GroupFooterJCT80.Controls(16), DataDynamics.ActiveReports.Line)
        Me.Line13 = CType(Me.GroupFooterJCT80.Controls(17), DataDynamics.ActiveReports.Line)
        Me.TextBox6 = CType(Me.GroupFooterJCT80.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtNotice = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtSigned = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line6 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtBRIROVIO = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO = CType(Me.PageFooter.Controls(5), DataDynamics.ActiveReports.Picture)
        Me.Line10 = CType(Me.PageFooter.Controls(6), DataDynamics.ActiveReports.Line)
        Me.txtDistri = CType(Me.PageFooter.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.chkContractor = CType(Me.PageFooter.Controls(8), DataDynamics.ActiveReports.CheckBox)
        Me.chkClerk = CType(Me.PageFooter.Controls(9), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty3 = CType(Me.PageFooter.Controls(10), DataDynamics.ActiveReports.CheckBox)
        Me.chkSupervisor = CType(Me.PageFooter.Controls(11), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmployer = CType(Me.PageFooter.Controls(12), DataDynamics.ActiveReports.CheckBox)
        Me.chkSubContractors = CType(Me.PageFooter.Controls(13), DataDynamics.ActiveReports.CheckBox)
        Me.chkConsultant = CType(Me.PageFooter.Controls(14), DataDynamics.ActiveReports.CheckBox)
        Me.chkFile = CType(Me.PageFooter.Controls(15), DataDynamics.ActiveReports.CheckBox)
        Me.chkEmpty4 = CType(Me.PageFooter.Controls(16), DataDynamics.ActiveReports.CheckBox)
        Me.chkEngineer = CType(Me.PageFooter.Controls(17), DataDynamics.ActiveReports.CheckBox)
        Me.chkOthers = CType(Me.PageFooter.Controls(18), DataDynamics.ActiveReports.CheckBox)
        Me.chkSurveyor = CType(Me.PageFooter.Controls(19), DataDynamics.ActiveReports.CheckBox)
        Me.Line14 = CType(Me.PageFooter.Controls(20), DataDynamics.ActiveReports.Line)
        Me.chkBlank = CType(Me.PageFooter.Controls(21), DataDynamics.ActiveReports.CheckBox)
    End Sub

    ''' <summary>
    ''' Raised by the report engine when it fetches data. It copies values from m_clsData into the
    ''' field boxes, calling GetFormAddress with the matching AddressType for each of the four
    ''' address blocks. Contract and issue dates are requested in long format.
    ''' </summary>
    Private Sub ActiveReportPartial_FetchData(sender As Object, eArgs As FetchEventArgs) Handles Me.FetchData

        txtFldIssuedBy.Text = m_clsData.IssuedBy(False)
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        ' Part of works and possession date are copied as the text the data object returns, with
        ' no formatting applied here.
        txtFldPartOfWorks.Text = m_clsData.PartOfWorks
        txtFldPossessionDate.Text = m_clsData.PossessionDate

        ' These are the same four types whose constructor case changes txtNote4 to a rectification
        ' period. They read DefectsLiabilityPeriod(""), while every other type uses
        ' PartialDefectsLiabilityDate. The two lists are kept matching so that the date agrees
        ' with the wording above it.
        If (m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT05 OrElse
            m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionIC05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionICD05) Then
            txtFldDefectsEndDate.Text = m_clsData.DefectsLiabilityPeriod("")
        Else
            txtFldDefectsEndDate.Text = m_clsData.PartialDefectsLiabilityDate
        End If

    End Sub

    ''' <summary>
    ''' Ticks one box for each distribution row marked IsSend and writes a "&lt;label&gt; |
    ''' &lt;count&gt; | " caption on it. Rows whose roles map to the same box add their counts
    ''' together: the earlier count is parsed back out of the text between the first and second "|".
    ''' For example, two contractor rows with HowMany 2 and 3 give "&lt;label&gt; | 2 | " after the
    ''' first row and "&lt;label&gt; | 5 | " after the second. Role matching is case-insensitive
    ''' under Option Compare Text.
    ''' </summary>
    Private Sub SetDistributionList()

        Dim rows() As sttDistribution = m_clsData.GetDistributionList()
        Dim i As Integer
        Dim objChk As DataDynamics.ActiveReports.CheckBox

        ' If there is no list, no box changes. An empty array also leaves every box alone, because
        ' its upper bound is -1 and the loop body never runs.
        If rows Is Nothing Then Exit Sub

        For i = 0 To rows.GetUpperBound(0)

            If rows(i).IsSend Then
                ' JCT80 has only seven boxes. Roles outside them map to Nothing and are skipped.
                ' The page-footer mapping below has no such gap, because any unmatched role falls
                ' to chkOthers.
                If m_enuFormType = CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT80 Then
                    Select Case rows(i).Role
                        Case STR_ROLENAME_ISSUER
                            objChk = Me.chkFile80
                        Case STR_ROLENAME_CONTRACTOR
                            objChk = Me.chkContractor80
                        Case STR_ROLENAME_EMPLOYER
                            objChk = Me.chkEmployer80
                        Case STR_ROLENAME_QUANTITY_SURVEYOR
                            objChk = Me.chkSurveyor80
                        Case STR_ROLENAME_CLERKOFWORKS
                            objChk = Me.chkClerk80
                        Case STR_ROLENAME_MECONSULTANT
                            objChk = Me.chkConsultant80
                        Case STR_ROLENAME_SUBCONTRACTOR
                            objChk = Me.chkSubContractor80
                        Case Else
                            objChk = Nothing
                    End Select
                Else
                    Select Case rows(i).Role
                        Case STR_ROLENAME_ISSUER
                            objChk = Me.chkFile
                        Case STR_ROLENAME_CONTRACTOR
                            objChk = Me.chkContractor
                        Case STR_ROLENAME_EMPLOYER
                            objChk = Me.chkEmployer
                        Case STR_ROLENAME_SUBCONTRACTOR
                            objChk = Me.chkSubContractors
                        Case STR_ROLENAME_CLERKOFWORKS
                            objChk = Me.chkClerk
                        Case STR_ROLENAME_MECONSULTANT
                            objChk = Me.chkConsultant
                        Case STR_ROLENAME_PLANNING_SUPERVISOR
                            objChk = Me.chkSupervisor
                        Case STR_ROLENAME_STRUCTURAL_ENGINEER
                            objChk = Me.chkEngineer
                        Case STR_ROLENAME_QUANTITY_SURVEYOR
                            objChk = Me.chkSurveyor
                        Case Else
                            objChk = Me.chkOthers
                    End Select
                End If

                ' iCount is assigned on both paths before it is used, so a value left from an
                ' earlier iteration never carries over.
                Dim iCount As Integer
                If Not objChk Is Nothing Then

                    ' A box reaches this point Checked only after an earlier row wrote its
                    ' caption, so the second "|"-separated part holds the running count.
                    If objChk.Checked Then
                        iCount = CInt(Trim(Split(objChk.Text, "|")(1))) + rows(i).HowMany
                    Else
                        iCount = rows(i).HowMany
                    End If

                    objChk.Checked = True
                    Dim strRole As String = rows(i).Role
                    ' The issuer and subcontractor roles are captioned with report labels rather
                    ' than role names. Under JCT80 the issuer still becomes STR_REPORT_FILE on
                    ' chkFile80.
                    If strRole = STR_ROLENAME_ISSUER Then
                        strRole = STR_REPORT_FILE
                    ElseIf strRole = STR_ROLENAME_SUBCONTRACTOR Then
                        strRole = STR_REPORT_NSC
                    End If

                    ' Every role that falls into chkOthers gets the one "other" label, so
                    ' different unmatched roles add up to a single count.
                    If objChk Is chkOthers Then strRole = STR_REPORT_OTHER
                    objChk.Text = strRole & " | " & CStr(iCount) & " | "

                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Runs before the page header prints. The title and reference rows get fixed tops in report
    ''' units, relative to the section. The address area is then laid out as a chain: each caption
    ''' starts at the Top plus Height of the value box above it, and its value box shares that Top.
    ''' For example, if txtFldIssuedBy sits at 2.5 with a height of 0.2, the address row starts at
    ''' 2.7. An address box 0.6 high then pushes the employer row to 3.3.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(sender As Object, e As EventArgs) Handles PageHeader.BeforePrint
        Me.txtFormHeading.Top = 0.313F
        Me.txtFormHeading3.Top = 0.813F
        Me.txtJobRef.Top = 1.5F
        Me.txtCertNo.Top = 1.813F
        Me.txtDateIssue.Top = 2.125F

        Me.txtFldJobRef.Top = 1.5F
        Me.txtFldInstructionNo.Top = 1.813F
        Me.txtFldIssueDate.Top = 2.125F

        ' Each step reads the result of the step before it, so the order of these lines is the
        ' stacking order. Moving one line breaks the chain for every row below it.
        Me.txtAddress.Top = Me.txtFldIssuedBy.Top + Me.txtFldIssuedBy.Height
        Me.txtFldIssuedByAdd.Top = Me.txtAddress.Top
        Me.txtEmployer.Top = Me.txtFldIssuedByAdd.Top + Me.txtFldIssuedByAdd.Height
        Me.txtFldEmployerName.Top = Me.txtEmployer.Top
        Me.txtAddressEmp.Top = Me.txtFldEmployerName.Top + Me.txtFldEmployerName.Height
        Me.txtFldEmployerAdd.Top = Me.txtAddressEmp.Top
        Me.txtContractor.Top = Me.txtFldEmployerAdd.Top + Me.txtFldEmployerAdd.Height
        Me.txtFldContractorName.Top = Me.txtContractor.Top
        Me.txtAddressCon.Top = Me.txtFldContractorName.Top + Me.txtFldContractorName.Height
        Me.txtFldContractorAdd.Top = Me.txtAddressCon.Top
        Me.txtWorks.Top = Me.txtFldContractorAdd.Top + Me.txtFldContractorAdd.Height
        Me.txtFldWorksName.Top = Me.txtWorks.Top
        Me.txtSituated.Top = Me.txtFldWorksName.Top + Me.txtFldWorksName.Height
        Me.txtFldWorksAdd.Top = Me.txtSituated.Top

    End Sub

    ''' <summary>
    ''' Only one logo picture is left visible. It is picBRIROVIO in the page footer, or Picture1 in
    ''' the JCT80 group footer when True is passed.
    ''' </summary>
    Private Sub SetCustomLogo(blnIs80Contract As Boolean)

        ' Starts as Nothing. It is only assigned to a picture after GetIsCustomLogo returns True.
        Dim img As Image = Nothing

        If Not blnIs80Contract Then
            ' A custom logo takes precedence over the crest setting. When the call returns True,
            ' the image it hands back in img is shown, stretched to the picture frame. This branch
            ' does not change Visible, so the picture keeps its current visibility.
            If m_clsData.GetIsCustomLogo(img, "") Then
                picBRIROVIO.Image = img
                picBRIROVIO.SizeMode = SizeModes.Stretch
            Else
                If Not m_clsData.GetIsBRIROVIOCrestHidden() Then
                    picBRIROVIO.Visible = True
                Else
                    picBRIROVIO.Visible = False
                End If
            End If
            Picture1.Visible = False
            Exit Sub
        End If

        ' The JCT80 path uses the same precedence as the branch above. Here a custom logo also
        ' sets Picture1 visible, and the crest setting decides visibility only when there is no
        ' custom logo.
        If m_clsData.GetIsCustomLogo(img, "") Then
            Picture1.Image = img
            Picture1.SizeMode = SizeModes.Stretch
            Picture1.Visible = True
        Else
            If Not m_clsData.GetIsBRIROVIOCrestHidden() Then
                Picture1.Visible = True
            Else
                Picture1.Visible = False
            End If
        End If
        ' This hides the page-footer picture last, overriding whatever the constructor's first
        ' call left there, so it never prints alongside Picture1.
        picBRIROVIO.Visible = False
    End Sub

End Class
