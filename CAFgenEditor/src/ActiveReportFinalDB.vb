' Builds the printed DB Final Statement as an ActiveReports report for one contract and form. The
' constructor first binds the layout's controls, then wraps the contract and project store in a
' clsCAFgenData helper. It sets labels, footer text and visibility from the form version ("2009"
' or "2011") and from whether the employer or the contractor variant was asked for. When the
' report runs, FetchData reads names, addresses, dates and sums from that same helper, computes
' the balance as the adjusted contract sum minus the amount already paid, and strikes out the
' notice and payment-day options that do not apply. PageHeader_BeforePrint then stacks the party
' blocks so that each one starts below the previous value field.
Option Compare Text

Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports DataDynamics.ActiveReports.Document
Imports System.Drawing

''' <summary>
''' Report for the DB Final Statement; one instance renders one form, with all state held in the
''' three fields below.
''' </summary>
Public Class ActiveReportFinalDB
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' Data helper created in the constructor and read by every later step (SetCurrency,
    ''' SetCustomLogo, FetchData), so it must exist before the report runs.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' Form type given to the constructor; FetchData uses it to choose the final date text and
    ''' which total counts as already paid.
    ''' </summary>
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    ''' <summary>
    ''' Contract given to the constructor; the same object is also passed to clsCAFgenData.
    ''' </summary>
    Private m_objContract As ContractType

    ''' <summary>
    ''' Order matters here. InitializeReport must run before any control is touched, because the
    ''' control fields stay Nothing until it binds them from the layout. The helper's Form is
    ''' assigned before IsFormIssued, IsVATApplied and FormVersion are read.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                   ByVal form As FinalCertificateType, ByVal contract As ContractType, _
                   ByVal ps As CAFProjectStore.ProjectStore)

        ' The ActiveReport base constructor runs before the layout is loaded into it.
        MyBase.New()

        ' This call is required by the designer.
        InitializeReport()
        ' Add any initialization after the InitializeReport() call.
        m_objContract = contract
        ' A new helper is built for each report instance, so two reports never share form data
        ' through it.
        m_clsData = New clsCAFgenData(contract, ps, False)
        ' Assigned before any of the helper's form-dependent properties are queried below.
        m_clsData.Form = form
        m_enuFormType = formType

        ' Only an unissued form turns the Draft text on; an issued form leaves the text box as the
        ' layout defines it.
        If Not m_clsData.IsFormIssued Then
            '------------------------------------------------------------------------------------------
            '//If form has not been issued show the Draft pattern on form
            '------------------------------------------------------------------------------------------
            txtDraft.Visible = True
        End If
        ' Needs the detail currency text boxes, so it can only run after InitializeReport.
        SetCurrency()

        '----------------------------------------------------------------------------
        '//hide the footer part containing normal paragraph for VAT template
        '----------------------------------------------------------------------------    

        GroupFooterGeneric.Visible = Not m_clsData.IsVATApplied(False)

        ' False takes the branch that puts the logo in the footer picture at PageFooter index 1
        ' and hides picture80.
        SetCustomLogo(False)

        '---------------------------------------------------------------------
        '//Different form layout to be set for release year 2009 and 2011
        '---------------------------------------------------------------------
        Select Case m_clsData.FormVersion
            ' Option Compare Text makes these string Case matches case-insensitive. Any other
            ' FormVersion value skips both blocks and leaves the layout's default text in place.
            Case "2009"

                '---------------------------------------------------------------------
                '//For Form DB
                '---------------------------------------------------------------------
                If (formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB05 OrElse formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB11) _
                Or (formType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05 OrElse formType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB11) Then
                    '-------------------------------------------------------------------
                    '//Show the text items common to the form version
                    '//and for this form
                    '-------------------------------------------------------------------

                    '-------------------------------------------------------------------------------
                    '//Initializing Report specific properties
                    '-------------------------------------------------------------------------------
                    txtFooterNote98.Visible = True
                    txtBRIROVIO98.Visible = True

                    ' The heading pair shows "Final Statement" with a bold "DB" beside it. New
                    ' Font(font, style) replaces the whole style, so Bold is the only style left
                    ' on that box.
                    txtFormHeading.Text = "Final Statement"
                    txtHeading2.Text = "DB"
                    txtHeading2.Font = New Font(txtHeading2.Font, FontStyle.Bold)
                    txtHeading2.Visible = True

                    ' The date label reads as a submission date, and the serial number label and
                    ' value are switched on with it.
                    txtDateIssue.Text = "Date of submission:"
                    txtSerial.Visible = True
                    txtFldSerialNo.Visible = True

                    ' The two employer variants (DB05 and DB11) label the employer as sender and
                    ' the contractor as recipient. The contractor variants reverse From and To and
                    ' change who signs.
                    If (formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB05 OrElse formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB11) Then
                        txtIssuedBy.Text = "Employer's Agent:"
                        txtEmployer.Text = "From Employer:"
                        txtContractor.Text = "To Contractor:"
                        txtNotice.Text = "To be signed by or for the Employer"
                    Else
                        ' txtIssuedBy gets the same label in both branches; only the direction
                        ' words and the signature note differ.
                        txtIssuedBy.Text = "Employer's Agent:"
                        txtEmployer.Text = "To Employer:"
                        txtContractor.Text = "From Contractor:"
                        txtNotice.Text = "To be signed by the Contractor"
                    End If

                    '-------------------------------------------------------------------------------
                    '//Initializing Report common properties
                    '-------------------------------------------------------------------------------

                    txtFooterNote98.Text = "              DB 05"
                    ' Set visible a second time; the first assignment at the top of this block
                    ' already did so.
                    txtFooterNote98.Visible = True

                    txtBRIROVIO98.Text = "© BRIROVIO Enterprises Ltd 2009"

                    ' Notes 2 to 4 label the three amount rows that FetchData fills in: the
                    ' adjusted sum, the amount already paid and the balance.
                    txtNote.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
                    txtNote2.Text = "Contract sum as adjusted as necessary"
                    txtNote3.Text = "Less sum of the amounts already paid"
                    txtNote4.Text = "Balance due"

                    ' The fifth note row is hidden, so only the three amount rows show text.
                    txtNote5.Visible = False

                    txtAssociatedDocHdr.Visible = True
                    txtAssociatedDoc.Visible = True
                    ' In 2009 txtFinalPay is shown with whatever text the layout gives it; the
                    ' 2011 block sets that text explicitly.
                    txtFinalPay.Visible = True

                    '-------------------------------------------------------------------------------
                    '//Sets the Associated document 
                    '-------------------------------------------------------------------------------
                    txtAssociatedDoc.Text = m_clsData.GetAccompanyingDocument()
                End If

            Case "2011"
                '---------------------------------------------------------------------
                '//For Form DB
                '---------------------------------------------------------------------
                If (formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB05 OrElse formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB11) _
                Or (formType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05 OrElse formType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB11) Then

                    '-------------------------------------------------------------------------------
                    '//Initializing Report specific properties
                    '-------------------------------------------------------------------------------
                    txtFooterNote98.Visible = True
                    txtBRIROVIO98.Visible = True

                    txtFormHeading.Text = "Final Statement"
                    txtHeading2.Text = "DB"
                    txtHeading2.Font = New Font(txtHeading2.Font, FontStyle.Bold)
                    txtHeading2.Visible = True

                    txtDateIssue.Text = "Date of submission:"
                    txtSerial.Visible = True
                    txtFldSerialNo.Visible = True

                    ' The same employer and contractor split as in the 2009 block, with the same
                    ' label texts.
                    If (formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB05 OrElse formType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB11) Then
                        txtIssuedBy.Text = "Employer's Agent:"
                        txtEmployer.Text = "From Employer:"
                        txtContractor.Text = "To Contractor:"
                        txtNotice.Text = "To be signed by or for the Employer"
                    Else
                        txtIssuedBy.Text = "Employer's Agent:"
                        txtEmployer.Text = "To Employer:"
                        txtContractor.Text = "From Contractor:"
                        txtNotice.Text = "To be signed by the Contractor"
                    End If

                    '-------------------------------------------------------------------------------
                    '//Initializing Report common properties
                    '-------------------------------------------------------------------------------

                    txtFooterNote98.Text = "              DB 11"
                    txtFooterNote98.Visible = True

                    txtBRIROVIO98.Text = "© BRIROVIO Enterprises Ltd 2011"

                    txtNote.Text = "This Final Statement is submitted under the terms of the above-mentioned Contract."
                    ' The 2011 wording ties the adjusted contract sum to a clause; the other
                    ' amount labels match 2009.
                    txtNote2.Text = "Contract sum as adjusted in accordance with clause 4.2"
                    txtNote3.Text = "Less sum of the amounts already paid"
                    txtNote4.Text = "Balance due"

                    txtNote5.Visible = False

                    txtAssociatedDocHdr.Visible = True
                    txtAssociatedDoc.Visible = True
                    ' Explicit text for the 2011 form; the 2009 block keeps the layout's text for
                    ' this box.
                    txtFinalPay.Text = "Final date for payment: 28 days after the due date."
                    txtFinalPay.Visible = True


                    '-------------------------------------------------------------------------------
                    '//Sets the Associated document 
                    '-------------------------------------------------------------------------------
                    txtAssociatedDoc.Text = m_clsData.GetAccompanyingDocument()
                End If

        End Select 'Select version

    End Sub

#Region "ActiveReports Designer generated code"
    ''' <summary>
    ''' Sections are declared WithEvents so handlers such as PageHeader_BeforePrint can attach to
    ''' them with Handles. They stay Nothing until InitializeReport binds them.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader = Nothing
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader = Nothing
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail = Nothing
    Private WithEvents GroupFooterGeneric As DataDynamics.ActiveReports.GroupFooter = Nothing
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter = Nothing
    ''' <summary>
    ''' Control fields without WithEvents; each one is bound by its position in its section in
    ''' InitializeReport.
    ''' </summary>
    Private txtDateIssue As DataDynamics.ActiveReports.TextBox
    Private txtJobRef As DataDynamics.ActiveReports.TextBox
    Private txtSituated As DataDynamics.ActiveReports.TextBox
    Private txtWorks As DataDynamics.ActiveReports.TextBox
    Private txtAddressCon As DataDynamics.ActiveReports.TextBox
    Private txtContractor As DataDynamics.ActiveReports.TextBox
    Private txtAddressEmp As DataDynamics.ActiveReports.TextBox
    Private txtEmployer As DataDynamics.ActiveReports.TextBox
    Private txtAddress As DataDynamics.ActiveReports.TextBox
    Private txtIssuedBy As DataDynamics.ActiveReports.TextBox
    Private txtFormHeading As DataDynamics.ActiveReports.TextBox
    Private txtDateContract As DataDynamics.ActiveReports.TextBox
    Private txtSerial As DataDynamics.ActiveReports.TextBox
    Private txtDateFinal As DataDynamics.ActiveReports.TextBox
    Private txtDraft As DataDynamics.ActiveReports.TextBox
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
    Private txtFldIssueDate As DataDynamics.ActiveReports.TextBox
    Private txtFldSerialNo As DataDynamics.ActiveReports.TextBox
    Private txtFldFinalDate As DataDynamics.ActiveReports.TextBox
    Private txtHeading2 As DataDynamics.ActiveReports.TextBox
    Private txtFinalPaymentHint As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountPreviouslyCertified As DataDynamics.ActiveReports.TextBox
    Private txtNote As DataDynamics.ActiveReports.TextBox
    Private txtNote2 As DataDynamics.ActiveReports.TextBox
    Private txtNote3 As DataDynamics.ActiveReports.TextBox
    Private txtNote4 As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail1 As DataDynamics.ActiveReports.TextBox
    Private Line30 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail2 As DataDynamics.ActiveReports.TextBox
    Private Line31 As DataDynamics.ActiveReports.Line
    Private txtPoundDetail3 As DataDynamics.ActiveReports.TextBox
    Private Line32 As DataDynamics.ActiveReports.Line
    Private Line33 As DataDynamics.ActiveReports.Line
    Private Line34 As DataDynamics.ActiveReports.Line
    Private txtNote5 As DataDynamics.ActiveReports.TextBox
    Private txtNote6 As DataDynamics.ActiveReports.TextBox
    Private txtNote7 As DataDynamics.ActiveReports.TextBox
    Private txtToContractor As DataDynamics.ActiveReports.TextBox
    Private txtToEmployer As DataDynamics.ActiveReports.TextBox
    Private txtVAT As DataDynamics.ActiveReports.TextBox
    Private txtNoticeDelete As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountInWords As DataDynamics.ActiveReports.TextBox
    Private txtFldContractSumAdjusted As DataDynamics.ActiveReports.TextBox
    Private txtFldAmountRemaining As DataDynamics.ActiveReports.TextBox
    Private txtAssociatedDoc As DataDynamics.ActiveReports.TextBox
    Private txtAssociatedDocHdr As DataDynamics.ActiveReports.TextBox
    Private txtFinalPay As DataDynamics.ActiveReports.TextBox
    Private txtNotice As DataDynamics.ActiveReports.TextBox
    Private TextBox26 As DataDynamics.ActiveReports.TextBox
    Private Line43 As DataDynamics.ActiveReports.Line
    Private txtTerms As DataDynamics.ActiveReports.TextBox
    Private txtDayAfter As DataDynamics.ActiveReports.TextBox
    Private txt14th As DataDynamics.ActiveReports.TextBox
    Private txt21st As DataDynamics.ActiveReports.TextBox
    Private txt28th As DataDynamics.ActiveReports.TextBox
    Private lineJCT80 As DataDynamics.ActiveReports.Line
    Private lineJCT98 As DataDynamics.ActiveReports.Line
    Private txtFooterNote98 As DataDynamics.ActiveReports.TextBox
    Private picBRIROVIO98 As DataDynamics.ActiveReports.Picture
    Private txtBRIROVIO98 As DataDynamics.ActiveReports.TextBox
    Private picture80 As DataDynamics.ActiveReports.Picture
    Private TextBox38 As DataDynamics.ActiveReports.TextBox

    ''' <summary>
    ''' Loads the layout from the resource named CAFgenEditor.ActiveReportFinalDB.rpx, then binds
    ''' every field by section name and control index. The binding is positional. If controls are
    ''' added, removed or reordered in the layout, these indexes must change to match, or a CType
    ''' throws InvalidCastException, or a field silently points at the wrong control.
    ''' </summary>
    Public Sub InitializeReport()
        ' Must come first, because the Sections lookups below only find sections that the loaded
        ' layout defines.
        MyBase.LoadLayout(MyBase.GetType, "CAFgenEditor.ActiveReportFinalDB.rpx")
        ' Sections are found by name, so a renamed section in the layout breaks the cast that
        ' binds it.
        Me.PageHeader = CType(MyBase.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        Me.GroupHeader1 = CType(MyBase.Sections("GroupHeader1"), DataDynamics.ActiveReports.GroupHeader)
        Me.Detail = CType(MyBase.Sections("Detail"), DataDynamics.ActiveReports.Detail)
        Me.GroupFooterGeneric = CType(MyBase.Sections("GroupFooterGeneric"), DataDynamics.ActiveReports.GroupFooter)
        Me.PageFooter = CType(MyBase.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)
        ' Page header controls occupy indexes 0 to 29: labels, value fields, the Draft text and
        ' the heading.
        Me.txtDateIssue = CType(Me.PageHeader.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtJobRef = CType(Me.PageHeader.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtSituated = CType(Me.PageHeader.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtWorks = CType(Me.PageHeader.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressCon = CType(Me.PageHeader.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txtContractor = CType(Me.PageHeader.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txtAddressEmp = CType(Me.PageHeader.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txtEmployer = CType(Me.PageHeader.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.txtAddress = CType(Me.PageHeader.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.txtIssuedBy = CType(Me.PageHeader.Controls(9), DataDynamics.ActiveReports.TextBox)
        Me.txtFormHeading = CType(Me.PageHeader.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.txtDateContract = CType(Me.PageHeader.Controls(11), DataDynamics.ActiveReports.TextBox)
        Me.txtSerial = CType(Me.PageHeader.Controls(12), DataDynamics.ActiveReports.TextBox)
        Me.txtDateFinal = CType(Me.PageHeader.Controls(13), DataDynamics.ActiveReports.TextBox)
        Me.txtDraft = CType(Me.PageHeader.Controls(14), DataDynamics.ActiveReports.TextBox)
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
        Me.txtFldIssueDate = CType(Me.PageHeader.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFldSerialNo = CType(Me.PageHeader.Controls(26), DataDynamics.ActiveReports.TextBox)
        Me.txtFldFinalDate = CType(Me.PageHeader.Controls(27), DataDynamics.ActiveReports.TextBox)
        Me.txtHeading2 = CType(Me.PageHeader.Controls(28), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPaymentHint = CType(Me.PageHeader.Controls(29), DataDynamics.ActiveReports.TextBox)
        ' Detail controls occupy indexes 0 to 26: the amount rows, currency boxes, rule lines,
        ' notices and the accompanying-document text.
        Me.txtFldAmountPreviouslyCertified = CType(Me.Detail.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.txtNote = CType(Me.Detail.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.txtNote2 = CType(Me.Detail.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.txtNote3 = CType(Me.Detail.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtNote4 = CType(Me.Detail.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.Line1 = CType(Me.Detail.Controls(5), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail1 = CType(Me.Detail.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.Line30 = CType(Me.Detail.Controls(7), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail2 = CType(Me.Detail.Controls(8), DataDynamics.ActiveReports.TextBox)
        Me.Line31 = CType(Me.Detail.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtPoundDetail3 = CType(Me.Detail.Controls(10), DataDynamics.ActiveReports.TextBox)
        Me.Line32 = CType(Me.Detail.Controls(11), DataDynamics.ActiveReports.Line)
        Me.Line33 = CType(Me.Detail.Controls(12), DataDynamics.ActiveReports.Line)
        Me.Line34 = CType(Me.Detail.Controls(13), DataDynamics.ActiveReports.Line)
        Me.txtNote5 = CType(Me.Detail.Controls(14), DataDynamics.ActiveReports.TextBox)
        Me.txtNote6 = CType(Me.Detail.Controls(15), DataDynamics.ActiveReports.TextBox)
        Me.txtNote7 = CType(Me.Detail.Controls(16), DataDynamics.ActiveReports.TextBox)
        Me.txtToContractor = CType(Me.Detail.Controls(17), DataDynamics.ActiveReports.TextBox)
        Me.txtToEmployer = CType(Me.Detail.Controls(18), DataDynamics.ActiveReports.TextBox)
        Me.txtVAT = CType(Me.Detail.Controls(19), DataDynamics.ActiveReports.TextBox)
        Me.txtNoticeDelete = CType(Me.Detail.Controls(20), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountInWords = CType(Me.Detail.Controls(21), DataDynamics.ActiveReports.TextBox)
        Me.txtFldContractSumAdjusted = CType(Me.Detail.Controls(22), DataDynamics.ActiveReports.TextBox)
        Me.txtFldAmountRemaining = CType(Me.Detail.Controls(23), DataDynamics.ActiveReports.TextBox)
        Me.txtAssociatedDoc = CType(Me.Detail.Controls(24), DataDynamics.ActiveReports.TextBox)
        Me.txtAssociatedDocHdr = CType(Me.Detail.Controls(25), DataDynamics.ActiveReports.TextBox)
        Me.txtFinalPay = CType(Me.Detail.Controls(26), DataDynamics.ActiveReports.TextBox)
        ' Group footer controls occupy indexes 0 to 9. The constructor hides this whole section
        ' when the helper reports that VAT applies.
        Me.txtNotice = CType(Me.GroupFooterGeneric.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.TextBox26 = CType(Me.GroupFooterGeneric.Controls(1), DataDynamics.ActiveReports.TextBox)
        Me.Line43 = CType(Me.GroupFooterGeneric.Controls(2), DataDynamics.ActiveReports.Line)
        Me.txtTerms = CType(Me.GroupFooterGeneric.Controls(3), DataDynamics.ActiveReports.TextBox)
        Me.txtDayAfter = CType(Me.GroupFooterGeneric.Controls(4), DataDynamics.ActiveReports.TextBox)
        Me.txt14th = CType(Me.GroupFooterGeneric.Controls(5), DataDynamics.ActiveReports.TextBox)
        Me.txt21st = CType(Me.GroupFooterGeneric.Controls(6), DataDynamics.ActiveReports.TextBox)
        Me.txt28th = CType(Me.GroupFooterGeneric.Controls(7), DataDynamics.ActiveReports.TextBox)
        Me.lineJCT80 = CType(Me.GroupFooterGeneric.Controls(8), DataDynamics.ActiveReports.Line)
        Me.lineJCT98 = CType(Me.GroupFooterGeneric.Controls(9), DataDynamics.ActiveReports.Line)
        Me.txtFooterNote98 = CType(Me.PageFooter.Controls(0), DataDynamics.ActiveReports.TextBox)
        Me.picBRIROVIO98 = CType(Me.PageFooter.Controls(1), DataDynamics.ActiveReports.Picture)
        Me.txtBRIROVIO98 = CType(Me.PageFooter.Controls(2), DataDynamics.ActiveReports.TextBox)
        Me.picture80 = CType(Me.PageFooter.Controls(3), DataDynamics.ActiveReports.Picture)
        Me.TextBox38 = CType(Me.PageFooter.Controls(4), DataDynamics.ActiveReports.TextBox)
    End Sub
#End Region

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the FetchData event of the ActiveReportFinal control for binding data
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub ActiveReportFinal_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
        '--------------------------------------------------------------
        '//Binding approriate text to textboxes in page header
        '--------------------------------------------------------------
        txtFldIssuedBy.Text = m_clsData(False)

        ' Each address comes from the helper by AddressType, with the same False flag that is
        ' passed when the issuer name is read above.
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer, False)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
        ' Contract, issue and final dates are all requested in the helper's LongDate format.
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldSerialNo.Text = m_clsData.SerialNo
        txtFldJobRef.Text = m_clsData.ContractReference

        ' For the 2011 version this is written again further down with the same call and format.
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        ' FinalCertJCT80 puts the currency symbol and the formatted contract sum into the final
        ' date field. Every other type, including all four DB types, gets the final date of
        ' payment.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertJCT80 Then
            '------Binding optional fields for DB-PM
            txtFldFinalDate.Text = m_clsData.GetCurrency() & FormatValue(m_clsData.ContractSum)
        Else
            ' For version 2011 this text is replaced near the end of this handler by the due date.
            txtFldFinalDate.Text = m_clsData.GetFinalDateOfPayment(clsCAFgenData.DateType.LongDate)
        End If

        '---------------------------------------------------
        '//Update the Final Contract Sum adjusted 
        '---------------------------------------------------
        Dim decNetAmount As Decimal = m_clsData.FinalContractSum
        ' The adjusted contract sum is shown as is, without a currency symbol; the symbol sits in
        ' a separate currency text box.
        txtFldContractSumAdjusted.Text = FormatValue(decNetAmount)
        '---------------------------------------------------
        '//Update the Amount previously certified    
        '---------------------------------------------------
        Dim decPreviouslyCertifiedAmount As Decimal
        ' JCT80 and the four DB types count only the total certified in the job as already paid.
        ' Any other type also adds AdvancePayment: certified 90,000 plus an advance of 5,000 gives
        ' 95,000.
        If m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalCertJCT80 Then
            decPreviouslyCertifiedAmount = m_clsData.GetTotalCertifiedAmountInJob()
        Else
            If (m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementDB11) _
            OrElse (m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05 OrElse m_enuFormType = CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB11) Then
                decPreviouslyCertifiedAmount = m_clsData.GetTotalCertifiedAmountInJob()
            Else
                decPreviouslyCertifiedAmount = m_clsData.GetTotalCertifiedAmountInJob + m_clsData.AdvancePayment
            End If
            ' Only reached for types other than JCT80; the assignment after this If writes the
            ' same field for every type.
            txtFldAmountPreviouslyCertified.Text = FormatValue(decPreviouslyCertifiedAmount)
        End If

        ' Written for every form type, so the JCT80 branch also fills this row.
        txtFldAmountPreviouslyCertified.Text = FormatValue(decPreviouslyCertifiedAmount)
        '---------------------------------------------------
        '//Update the Amount remaining  
        '---------------------------------------------------
        Dim decAmountRemaining As Decimal = decNetAmount - decPreviouslyCertifiedAmount
        ' The figure is shown without its sign, and the direction is carried by the strike-outs
        ' below. Example: a sum of 100,000 with 104,500 already paid gives -4,500, which displays
        ' as 4,500.
        txtFldAmountRemaining.Text = FormatValue(Math.Abs(decAmountRemaining))
        '---------------------------------------------------------------
        '//Show the amount remaining as amount before VAT is added 
        '//In words
        '---------------------------------------------------------------
        Dim strAmountInWords As String = m_clsData.GetAmountInWords(decAmountRemaining, True)

        ' The words come from the signed balance, not the absolute value shown in figures, so how
        ' a negative balance reads in words depends on GetAmountInWords.
        txtFldAmountInWords.Text = strAmountInWords
        '-----------------------------------------------------------------------------
        '//Deletes the notices not to be shown based on remaining amount
        '-----------------------------------------------------------------------------
        If decAmountRemaining >= 0 Then
            ' A balance of zero or more strikes out the employer notice. A negative balance
            ' strikes out the contractor notice, so -4,500 strikes txtToContractor.
            txtToEmployer.Font = New Font(txtToEmployer.Font, FontStyle.Strikeout)
        Else
            ' New Font(font, style) sets Strikeout as the only style, so any bold or italic the
            ' layout gave the notice is dropped.
            txtToContractor.Font = New Font(txtToContractor.Font, FontStyle.Strikeout)
        End If

        '--------------------------------------------------------------------------------
        '//Strike out the payment days that do not apply
        '--------------------------------------------------------------------------------
        Dim strDueDate As String = m_clsData.PayableOn

        ' PayableOn "1", "2" and "3" keep the 14th, 21st and 28th option respectively and strike
        ' out the other two. With "2", the 14th and 28th are struck and the 21st stays. Any other
        ' value strikes nothing.
        Select Case strDueDate
            Case "1"
                txt21st.Font = New Font(txt21st.Font, FontStyle.Strikeout)
                txt28th.Font = New Font(txt28th.Font, FontStyle.Strikeout)

            Case "2"
                txt14th.Font = New Font(txt14th.Font, FontStyle.Strikeout)
                txt28th.Font = New Font(txt28th.Font, FontStyle.Strikeout)
            Case "3"
                txt14th.Font = New Font(txt14th.Font, FontStyle.Strikeout)
                txt21st.Font = New Font(txt21st.Font, FontStyle.Strikeout)
        End Select
        '-------------------------------------------------------------------
        '//Calculate the VAT amounts
        '-------------------------------------------------------------------
        Dim VatRate As Single = Convert.ToSingle(m_clsData.VATRate)
        ' The VAT amount and the gross amount are both derived from the signed balance, not from
        ' the absolute figure displayed.
        Dim decVATAmount As Decimal = m_clsData.GetVATAmount(decAmountRemaining)
        Dim decAmountIncludingVAT As Decimal = m_clsData.GetVATPlusNetAmount(decAmountRemaining)

        '------------------------------------------------------------
        '//Added new fields for Version 2011 
        '------------------------------------------------------------

        Select Case m_clsData.FormVersion
            ' 2011 only: shows the final date label and hint, and replaces the final date text
            ' with the due date.
            Case "2011"
                '//Display Final Date field
                txtDateFinal.Visible = True
                txtFinalPaymentHint.Visible = True
                ' Overwrites the final date of payment (or the JCT80 sum text) set earlier in this
                ' handler.
                txtFldFinalDate.Text = m_clsData.GetDueDate(clsCAFgenData.DateType.LongDate)
                ' Re-reads the issue date with the same call and format used above, so the value
                ' is unchanged.
                txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)

        End Select

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Handles the PageHeader_BeforePrint event for positioning the controls
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        ' Stacks each label and value pair directly under the previous value field, using that
        ' field's Height at this point. A tall address therefore pushes later blocks down instead
        ' of overlapping them. Each Top reads the one set just before it, so the order of these
        ' lines must stay as it is.
        txtAddress.Top = txtFldIssuedBy.Top + txtFldIssuedBy.Height
        ' The value field shares its label's Top, so the label and the value stay on one line.
        txtFldIssuedByAdd.Top = txtAddress.Top
        txtEmployer.Top = txtFldIssuedByAdd.Top + txtFldIssuedByAdd.Height
        txtFldEmployerName.Top = txtEmployer.Top
        txtAddressEmp.Top = txtFldEmployerName.Top + txtFldEmployerName.Height
        txtFldEmployerAdd.Top = txtAddressEmp.Top
        txtContractor.Top = txtFldEmployerAdd.Top + txtFldEmployerAdd.Height
        txtFldContractorName.Top = txtContractor.Top
        txtAddressCon.Top = txtFldContractorName.Top + txtFldContractorName.Height
        txtFldContractorAdd.Top = txtAddressCon.Top
        txtWorks.Top = txtFldContractorAdd.Top + txtFldContractorAdd.Height
        txtFldWorksName.Top = txtWorks.Top
        txtSituated.Top = txtFldWorksName.Top + txtFldWorksName.Height
        txtFldWorksAdd.Top = txtSituated.Top
    End Sub

    ''' <summary>
    ''' Set the currency value
    ''' </summary>
    Private Sub SetCurrency()
        ' Called once from the constructor; the same currency symbol goes in front of all three
        ' amount rows.
        txtPoundDetail1.Text = m_clsData.GetCurrency()
        txtPoundDetail2.Text = m_clsData.GetCurrency()
        txtPoundDetail3.Text = m_clsData.GetCurrency()
    End Sub

    ''' <summary>
    ''' The flag selects which footer picture carries the logo, and the other picture is always
    ''' hidden. The constructor passes False, which uses the picture at PageFooter index 1.
    ''' </summary>
    Private Sub SetCustomLogo(ByVal blnIs80Contract As Boolean)
        Dim imgCustom As Image = Nothing
        Dim strImage As String = ""

        If blnIs80Contract = False Then
            ' When GetIsCustomLogo returns True, imgCustom as it stands after the call is shown
            ' stretched to the picture's box. Visible is left as the layout sets it.
            If m_clsData.GetIsCustomLogo(imgCustom, strImage) = True Then
                '//show logo image
                picBRIROVIO98.Image = imgCustom
                picBRIROVIO98.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else
                ' Without a custom logo, the stock picture's visibility follows the helper's
                ' crest-hidden flag.
                If m_clsData.GetIsBRIROVIOCrestHidden() = False Then
                    picBRIROVIO98.Visible = True
                Else
                    picBRIROVIO98.Visible = False
                End If
            End If

            ' Hidden in this branch whether or not a logo was found, so only one picture can show.
            picture80.Visible = False
        Else
            ' Cleared before the call; the first branch makes the same call with strImage still
            ' empty.
            strImage = ""
            ' Mirrors the first branch but targets picture80.
            If m_clsData.GetIsCustomLogo(imgCustom, strImage) = True Then
                '//show logo image
                picture80.Image = imgCustom
                picture80.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
            Else

                If m_clsData.GetIsBRIROVIOCrestHidden() = False Then
                    picture80.Visible = True
                Else
                    picture80.Visible = False
                End If
            End If

            ' The other footer picture is hidden, the mirror of hiding picture80 in the first
            ' branch.
            picBRIROVIO98.Visible = False
        End If

    End Sub

End Class
