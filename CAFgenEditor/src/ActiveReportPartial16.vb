' Lays out a notice of partial possession for several contract form types. The constructor wraps
' the contract and project store in a clsCAFgenData object, then uses it for the draft watermark,
' the logo and the distribution boxes, and sets labels per form type in between. The FetchData
' handler copies field values from the same wrapper. The page header's BeforePrint handler stacks
' the address blocks so that each one starts under the one above it.
Option Compare Text
Option Strict On
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore

Public Class ActiveReportPartial16


    ''' <summary>
    ''' Shared data source for the constructor, SetCustomLogo, SetDistributionList and FetchData; it
    ''' is set once in the constructor.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType


    <CLSCompliant(False)>
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, ByVal form As PartialPossessionByEmployerType,
                   ByVal contract As ContractType,
                   ByVal ps As ProjectStore)

        MyBase.New()

        Me.InitializeReport()

        ' Must be assigned before the watermark check, SetCustomLogo and SetDistributionList
        ' below, since all of them read m_clsData.
        m_clsData = New clsCAFgenData(contract, ps, False)
        m_clsData.Form = form

        ' show DRAFT watermark if form is not yet issued
        If m_clsData.IsFormIssued = False Then txtDraft.Visible = True

        SetCustomLogo(False)
        txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"

        m_enuFormType = formType

        ' Each case changes only some of the designer's defaults. Form types not listed here keep
        ' the designer text, and still get the watermark, logo and distribution boxes.
        Select Case formType
            Case FormType.PartialPossessionSBC16, FormType.PartialPossessionSBCSCOT16
                ' Title of form
                txtFormHeading2.Text = "Notice of"
                txtCertNo.Text = "Notice number:"
                If formType = FormType.PartialPossessionSBCSCOT16 Then
                    txtFooterNote.Text = "for SBC/SCOT16 Contracts"
                    TextBox2.Text = "     SBC/SCOT     "
                Else
                    txtFooterNote.Text = "for SBC16 Contracts"
                    TextBox2.Text = "     SBC          "
                End If

                ' For the two SBC variants the subcontractor box is hidden, the blank box is
                ' shown, and the supervisor box is moved to a fixed position.
                chkSubContractors.Visible = False
                chkSupervisor.Location = New System.Drawing.PointF(1.188!, 1.25!)
                chkBlank.Visible = True
            Case FormType.PartialPossessionIC16
                ' Title of form
                txtFormHeading2.Text = "Notice of"
                txtCertNo.Text = "Notice number:"
                TextBox2.Text = "    IC             "
                txtFooterNote.Text = "for IC16 Contracts"
            Case FormType.PartialPossessionICD16
                ' Title of form
                txtFormHeading2.Text = "Notice of"
                txtCertNo.Text = "Notice number:"
                TextBox2.Text = "    ICD            "
                txtFooterNote.Text = "for ICD16 Contracts"
            ' DB16 relabels the parties for an Employer's Agent and hides the distribution
            ' heading, its line and every distribution check box.
            Case FormType.PartialPossessionDB16
                ' Title of form
                txtIssuedBy.Text = "Employer's Agent:"
                txtEmployer.Text = "From Employer:"
                txtContractor.Text = "To Contractor:"
                txtFormHeading2.Text = "Notice of"
                txtFormHeading.Text = "Partial Possession"
                txtContractName.Visible = True
                txtCertNo.Text = "Notice number:"
                txtDateIssue.Text = "Date of issue:"
                txtNotice.Text = "To be signed by or for the Employer"
                txtNote.Text = "Under the terms of the above mentioned Contract, notice is given that the part of the Works," 'insert part of the Works
                txtFooterNote.Text = "              DB   "
                txtContractName.Text = "DB"
                txtFooterNote.Visible = True
                txtNote2.Visible = False
                Line10.Visible = False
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
                chkEmpty4.Visible = False
                chkBlank.Visible = False
                chkEmpty3.Visible = False
                chkSubContractors.Visible = False
        End Select
        ' Runs after the form-type switch. For DB16 it may still tick and relabel the hidden
        ' boxes, but they stay invisible.
        SetDistributionList()
    End Sub


    ''' <summary>
    ''' Fills the value boxes from m_clsData each time the report fetches data. The labels set in
    ''' the constructor are left alone.
    ''' </summary>
    Private Sub ActiveReportPartial_FetchData(ByVal sender As System.Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
        txtFldIssuedBy.Text = m_clsData.FormCreatedBy
        txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy)
        txtFldEmployerName.Text = m_clsData.EmployerName
        txtFldEmployerAdd.Text = m_clsData.GetFormAddress(AddressType.Employer)
        txtFldContractorName.Text = m_clsData.ContractorName
        txtFldContractorAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor)
        txtFldWorksName.Text = m_clsData.WorksName
        txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works)
        txtFldContractDate.Text = m_clsData.GetContractDate(clsCAFgenData.DateType.LongDate)
        txtFldJobRef.Text = m_clsData.ContractReference
        txtFldInstructionNo.Text = m_clsData.InstructionNo
        txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        txtFldPartOfWorks.Text = m_clsData.PartOfWorks
        txtFldPossessionDate.Text = m_clsData.PossessionDate
    End Sub


    ' <summary>set distribution check boxes according to distribution list </summary>
    ' <remarks><para>For roles not found in form, init a check box to "Other"</para></remarks>
    Private Sub SetDistributionList()

        Dim cbxThis As DataDynamics.ActiveReports.CheckBox   ' which checkbox to set
        Dim intHowMany As Integer
        Dim i As Integer

        ' One entry per role. Only entries flagged IsSend tick a box.
        Dim udtDistribution() As sttDistribution = m_clsData.GetDistributionList

        ' With no list, every distribution box keeps its designer state.
        If udtDistribution Is Nothing Then Exit Sub

        For i = 0 To udtDistribution.GetUpperBound(0)
            If udtDistribution(i).IsSend = True Then
                ' Option Compare Text makes these role comparisons case-insensitive. Any role not
                ' listed falls to chkOthers, so several roles can share that box.
                Select Case udtDistribution(i).Role
                    Case STR_ROLENAME_ISSUER
                        cbxThis = chkFile
                    Case STR_ROLENAME_CONTRACTOR
                        cbxThis = chkContractor
                    Case STR_ROLENAME_EMPLOYER
                        cbxThis = chkEmployer
                    Case STR_ROLENAME_SUBCONTRACTOR
                        cbxThis = chkSubContractors
                    Case STR_ROLENAME_CLERKOFWORKS
                        cbxThis = chkClerk
                    Case STR_ROLENAME_MECONSULTANT
                        cbxThis = chkConsultant
                    Case STR_ROLENAME_PRINCIPAL_DESIGNER
                        cbxThis = chkSupervisor
                    Case STR_ROLENAME_STRUCTURAL_ENGINEER
                        cbxThis = chkEngineer
                    Case STR_ROLENAME_QUANTITY_SURVEYOR
                        cbxThis = chkSurveyor
                    Case Else
                        cbxThis = chkOthers
                End Select

                If cbxThis IsNot Nothing Then
                    ' A box already ticked by an earlier entry holds text like "Other | 2 | ".
                    ' Splitting on "|" gives "Other ", " 2 ", " ", so element 1 trimmed is 2. A
                    ' new entry with HowMany 3 makes 5. A box checked with text in another format
                    ' would fail the CInt conversion.
                    If cbxThis.Checked = True Then
                        ' add to quantity
                        intHowMany = CInt(Trim(Split(cbxThis.Text, "|", , CompareMethod.Text)(1))) + udtDistribution(i).HowMany
                    Else
                        intHowMany = udtDistribution(i).HowMany
                    End If

                    cbxThis.Checked = True

                    ' The label uses the role name, except the issuer (the file copy) and
                    ' subcontractors, which get report wording. Anything routed to chkOthers is
                    ' labelled as Other, whatever its role, so merged counts share one label.
                    Dim strReport As String = udtDistribution(i).Role
                    If strReport = STR_ROLENAME_ISSUER Then
                        strReport = STR_REPORT_FILE
                    ElseIf strReport = STR_ROLENAME_SUBCONTRACTOR Then
                        strReport = STR_REPORT_NSC
                    End If
                    If cbxThis Is chkOthers Then
                        strReport = STR_REPORT_OTHER
                    End If
                    ' This "label | count | " format is what the parse above expects on a later
                    ' pass.
                    cbxThis.Text = strReport & " | " & intHowMany & " | "
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' The two headings get fixed tops. Each caption is placed at the bottom edge of the value box
    ''' above it, and the value box beside it is aligned to that caption. For example, if
    ''' txtFldIssuedBy has Top 1.0 and Height 0.4, txtAddress and txtFldIssuedByAdd both get Top
    ''' 1.4. The order of these assignments matters, because each one reads a position set just
    ''' before it.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader.BeforePrint
        Me.txtFormHeading.Top = 0.313!
        Me.txtFormHeading3.Top = 0.813!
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
    ''' When the data reports a custom logo, the image returned through imgCustom replaces the crest
    ''' and is stretched to fit the picture box. Without a custom logo, the crest is shown or hidden
    ''' by a project setting.
    ''' </summary>
    Private Sub SetCustomLogo(blnIs80Contract As Boolean)

        ' Starts as Nothing and an empty path, and is filled only by the GetIsCustomLogo call.
        Dim imgCustom As Drawing.Image = Nothing
        Dim strLogoPath As String = ""

        If Me.m_clsData.GetIsCustomLogo(imgCustom, strLogoPath) = True Then
            Me.picBRIROVIO.Image = imgCustom
            Me.picBRIROVIO.SizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        Else
            ' Visibility is set in both branches, so whatever the designer set is always replaced
            ' here.
            If Me.m_clsData.GetIsBRIROVIOCrestHidden = True Then
                Me.picBRIROVIO.Visible = False
            Else
                Me.picBRIROVIO.Visible = True
            End If
        End If
    End Sub


End Class
