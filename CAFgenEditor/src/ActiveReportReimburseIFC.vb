' Lays out and fills an unbound ActiveReports statement of reimbursement. The constructor loads
' the contract data, then relabels, moves or hides header controls for the given form type. Each
' FetchData event serves one reimbursement row: the first event loads every row and fills the
' fixed header fields, and the rest step through the rows until none remain. Page-header printing
' pins the header rows to fixed heights. When the report ends, column rules are drawn on every
' page.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DataDynamics.ActiveReports
Imports CAFgenConsts.modPublicValues
Imports System.Drawing
Imports CAFgenConsts

Public Class ActiveReportReimburseIFC
    ''' <summary>
    ''' Source of every form value. Created in the constructor, so the logo, currency and data
    ''' methods run only after it exists.
    ''' </summary>
    Private m_clsData As clsCAFgenData
    ''' <summary>
    ''' How many rows have been handed out so far; 0 means no FetchData has run yet, so the rows and
    ''' header fields still need loading.
    ''' </summary>
    Private m_intItemIndex As Integer
    ''' <summary>
    ''' Row count; stays 0 when the data source returns Nothing, which ends the report on the first
    ''' fetch.
    ''' </summary>
    Private m_intItemCount As Integer
    Private m_sttReimbursement() As modPublicMethods.sttRecordOfReimbursementType
    ''' <summary>
    ''' Kept so FetchData can choose between the contractor and issuer identity for the header.
    ''' </summary>
    Private m_formType As CAFgenConsts.modPublicValues.FormType


    <CLSCompliant(False)> _
    Public Sub New(ByVal formType As CAFgenConsts.modPublicValues.FormType, _
                   ByVal form As CaltaDor.StatementOfReimbursementType, _
                   ByVal contract As CaltaDor.ContractType, _
                   ByVal ps As CAFProjectStore.ProjectStore)

        ' InitializeReport must run before any control below is touched, or the designer controls
        ' do not yet exist.
        MyBase.New()

        'This call is required by the ActiveReports Designer.
        InitializeReport()
        'Add any initialization after the InitializeReport() call

        m_clsData = New clsCAFgenData(contract, ps, False)
        ' The form is assigned before IsFormIssued and FormVersion are read below.
        m_clsData.Form = form

        If Not m_clsData.IsFormIssued Then
            ' Nothing here hides the draft marker, so an issued form keeps the visibility set in
            ' the designer.
            txtDraft.Visible = True
        End If

        m_formType = formType

        SetCustomLogo()

        SetCurrency()

        Dim strVersion As String = m_clsData.FormVersion


        ' Default footer used by any form type the Select does not override: the form code
        ' right-aligned in five characters, then the contract form, e.g. code "AB" gives "   AB
        ' for " plus the contract form.
        Me.txtFooterNote.Text = String.Format("{0,5}     for {1} ", _
                                              m_clsData.FormCode, _
                                              (m_clsData.FormOfContract2))

        Me.txtBRIROVIO.Text = "© BRIROVIO Publishing 2017"

        Select Case formType

            Case FormType.ReimbursementIC05
                Me.txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2006")

            Case FormType.ReimbursementICD05
                Me.txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2006")

            ' Short-form layouts put a one-line heading in a resized box at the top right and hide
            ' the certificate-number and issue-date rows. The remaining date label is renamed to
            ' act as the issue date.
            Case FormType.ReimbursementSBC05
                With Me
                    .txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2006")
                    .txtFormHeading.Text = ("Statement of Reimbursement")
                    .txtFormHeading.Size = New System.Drawing.SizeF(1.5F, 0.626F)
                    .txtFormHeading.Location = New System.Drawing.PointF(5.625F, 0.125F)

                    .txtFormHeading1.Visible = False
                    .txtCertNo.Visible = False
                    .txtFldInstructionNo.Visible = False

                    .txtDateIssue.Visible = False
                    .txtFldIssueDate.Visible = False
                    .txtCertDate.Text = ("Issue date")
                End With

            Case FormType.ReimbursementSBCSCOT05
                With Me
                    .txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2007")
                    .txtFormHeading.Text = ("Statement of Reimbursement")
                    .txtFormHeading.Size = New System.Drawing.SizeF(1.5F, 0.626F)
                    .txtFormHeading.Location = New System.Drawing.PointF(5.625F, 0.125F)

                    .txtFormHeading1.Visible = False
                    .txtCertNo.Visible = False
                    .txtFldInstructionNo.Visible = False

                    .txtDateIssue.Visible = False
                    .txtFldIssueDate.Visible = False
                    .txtCertDate.Text = ("Issue date")
                End With

            ' Both versions present the form as coming from the contractor; FetchData shows the
            ' contractor's name and address to match.
            Case CAFgenConsts.modPublicValues.FormType.ReimbursementDB05, CAFgenConsts.modPublicValues.FormType.ReimbursementDB11
                With Me

                    .txtIssuedBy.Text = ("From Contractor:")
                    .txtFormHeading1.Text = ("Record of")
                    .txtFormHeading.Text = ("Reimbursement")
                    .txtHeadingBottom.Text = "DB"
                    .txtHeadingBottom.Visible = True


                    .txtCertNo.Text = ("Relating to Application no:")
                    .txtDateIssue.Text = ("Date of issue:")
                    .txtNotice.Text = ("To be signed by or for the Contractor")

                    If strVersion = "2011" Then
                        .txtFormHeading2.Text = ("")
                        .txtHeadingBottom.Text = "DB"
                        .txtFooterNote.Text = "              DB 16"
                        .txtFooterNote.Visible = True
                        .txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2011")
                    Else
                        .txtFooterNote.Text = "              DB 05"
                        .txtFooterNote.Visible = True
                        .txtBRIROVIO.Text = ("© BRIROVIO Enterprises Ltd 2009")
                    End If
                End With

            Case CAFgenConsts.modPublicValues.FormType.ReimbursementICD16, CAFgenConsts.modPublicValues.FormType.ReimbursementIC16
                With Me
                    .txtFooterNote.Text = "for IC16 / ICD16"

                    .txtFormHeading.Text = "Statement of" & vbNewLine & "Reimbursement"

                    ' Only Left is aligned here, because PageHeader_BeforePrint sets the Top of
                    ' this control just below the main heading at print time.
                    .txtFormHeading2.Left = .txtFormHeading.Left
                    .txtFormHeading1.Visible = False
                End With

            Case CAFgenConsts.modPublicValues.FormType.ReimbursementSBC16
                With Me
                    .txtFooterNote.Text = "for SBC16"

                    .txtFormHeading.Text = ("Statement of Reimbursement")
                    .txtFormHeading.Size = New System.Drawing.SizeF(1.5F, 0.626F)
                    .txtFormHeading.Location = New System.Drawing.PointF(5.625F, 0.125F)

                    .txtFormHeading2.Left = .txtFormHeading.Left
                    .txtFormHeading1.Visible = False

                    .txtCertNo.Visible = False
                    .txtFldInstructionNo.Visible = False

                    .txtDateIssue.Visible = False
                    .txtFldIssueDate.Visible = False
                    .txtCertDate.Text = ("Issue date")
                End With

            Case CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT16
                With Me
                    .txtFooterNote.Text = "for SBC/SCOT16"

                    .txtFormHeading.Text = ("Statement of Reimbursement")
                    .txtFormHeading.Size = New System.Drawing.SizeF(1.5F, 0.626F)
                    .txtFormHeading.Location = New System.Drawing.PointF(5.625F, 0.125F)

                    .txtFormHeading2.Left = .txtFormHeading.Left
                    .txtFormHeading1.Visible = False

                    .txtCertNo.Visible = False
                    .txtFldInstructionNo.Visible = False

                    .txtDateIssue.Visible = False
                    .txtFldIssueDate.Visible = False
                    .txtCertDate.Text = ("Issue date")
                End With

            Case CAFgenConsts.modPublicValues.FormType.ReimbursementDB16
                With Me
                    .txtIssuedBy.Text = ("Issued by:")
                    .txtFormHeading1.Text = ("Statement of")
                    .txtFormHeading.Text = ("Reimbursement")
                    .txtHeadingBottom.Visible = False
                    .txtCertNo.Text = ("Relating to Application no:")
                    .txtDateIssue.Text = ("Date of issue:")
                    .txtFooterNote.Text = "For DB16"
                    .txtFooterNote.Visible = True
                End With

            ' These types deliberately keep the defaults set above the Select, the same as Case
            ' Else.
            Case CAFgenConsts.modPublicValues.FormType.ReimbursementIFC, _
                    CAFgenConsts.modPublicValues.FormType.ReimbursementSBC11, _
                    CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT11, _
                    CAFgenConsts.modPublicValues.FormType.ReimbursementIC11, _
                    CAFgenConsts.modPublicValues.FormType.ReimbursementICD11
            Case Else


        End Select

    End Sub

    Private Sub ActiveReportReimburseIFC_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData
        ' Runs again on later calls only if there are no rows, and then EOF ends the report on
        ' that same call.
        If m_intItemIndex = 0 Then
            m_sttReimbursement = m_clsData.GetRecordOfReimbursementDetails(m_clsData.InstructionNo)
            If Not (m_sttReimbursement Is Nothing) Then
                m_intItemCount = m_sttReimbursement.Length
            End If

            'set the fixed data
            If (m_formType = FormType.ReimbursementDB05 OrElse m_formType = FormType.ReimbursementDB11) Then
                ' Matches the "From Contractor:" label set for these types in the constructor.
                txtFldIssuedBy.Text = m_clsData.ContractorName()
                txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.Contractor, False)
            Else
                txtFldIssuedBy.Text = m_clsData(False)
                txtFldIssuedByAdd.Text = m_clsData.GetFormAddress(AddressType.IssuedBy, False)
            End If


            txtFldWorksName.Text = m_clsData.WorksName
            txtFldWorksAdd.Text = m_clsData.GetFormAddress(AddressType.Works, False)
            txtFldJobRef.Text = m_clsData.ContractReference
            txtFldInstructionNo.Text = m_clsData.InterimCertificateNo
            txtFldIssueDate.Text = m_clsData.GetIssueDate(clsCAFgenData.DateType.LongDate)
        End If

        ' ActiveReports stops asking for rows once EOF is True. With 3 rows, fetches 1 to 3
        ' advance the index to 1, 2 and 3, and fetch 4 finds 3 >= 3 and ends.
        eArgs.EOF = Not MoveToNextItem()

        If Not (eArgs.EOF) Then

            ' The index is already advanced, so the current row is one behind it.
            With m_sttReimbursement(m_intItemIndex - 1)
                Dim strCertNo As String = .CertificateNumber
                Dim strCertDate As String = .CertificateDate
                
                Dim decAdvancePayment As Decimal = .AdvancePayment
                Dim decPreviousReimbursement As Decimal = .PreviousReimbursement
                Dim decThisReimbursement As Decimal = .ThisReimbursement
                Dim decCumulativeReimbursement As Decimal = .CumulativeReimbursement
                Dim decAmountOutstanding As Decimal = .AmountOutstanding

                txtFldCertNo.Text = strCertNo
                txtFldCertDate.Text = strCertDate

                ' The five amounts go through the shared formatter so they match the currency
                ' symbol placed above each column.
                txtFldAdvancePayment.Text = modPublicValues.FormatValue(decAdvancePayment)
                txtFldPreviousReimburse.Text = modPublicValues.FormatValue(decPreviousReimbursement)
                txtFldThisReimburse.Text = modPublicValues.FormatValue(decThisReimbursement)
                txtFldCumulativeReimburse.Text = modPublicValues.FormatValue(decCumulativeReimbursement)
                txtFldAmountOutstanding.Text = modPublicValues.FormatValue(decAmountOutstanding)

            End With
        End If

    End Sub

    ''' <summary>
    ''' Advances the 1-based row counter and reports whether a row is available; the counter never
    ''' passes the row count.
    ''' </summary>
    Private Function MoveToNextItem() As Boolean

        If m_intItemIndex >= m_intItemCount Then
            Return False
        Else
            m_intItemIndex += 1
            Return True
        End If

    End Function

    Private Sub ActiveReportReimburseIFC_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) _
                                            Handles MyBase.ReportEnd
        ' Number of vertical rules drawn per page.
        Const ColNo As Integer = 6

        With Document

            Dim X As Single = 0.125, Y1, Y2 As Single

            For i As Integer = 0 To .Pages.Count - 1
                ' Sets the page's drawing colour before the lines below are drawn.
                .Pages(i).ForeColor = Color.Black

                ' Reset for each page, so the first rule sits 1.125 in from the left margin and
                ' the next five follow at 1-unit steps. With a 0.5 margin the rules fall at 1.625,
                ' 2.625 up to 6.625.
                X = 0.125
                X += .Pages(i).Margins.Left

                For j As Integer = 0 To ColNo - 1

                    X += 1
                    ' Each line runs from the bottom of the page header to the top of the page
                    ' footer, so the rules cover only the detail area.
                    Y1 = Me.PageHeader.Height + .Pages(i).Margins.Top()
                    Y2 = .Pages(i).Height - (Me.PageFooter.Height + .Pages(i).Margins.Bottom)

                    .Pages(i).DrawLine(X, Y1, X, Y2)

                Next


            Next
        End With
    End Sub

    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        ' Stacks the second heading line directly under the main heading, whatever size the
        ' constructor gave it.
        txtFormHeading2.Top = txtFormHeading.Top + txtFormHeading.Height

        ' Labels and their value fields share the same heights, so each pair prints on one row,
        ' 0.188 apart. This overrides any positions set earlier.
        txtJobRef.Top = 1.125F
        txtCertNo.Top = 1.313F
        txtDateIssue.Top = 1.5F

        txtFldJobRef.Top = 1.125F
        txtFldInstructionNo.Top = 1.313F
        txtFldIssueDate.Top = 1.5F

    End Sub

    ''' <summary>
    ''' Puts the contract's currency symbol over each of the five money columns.
    ''' </summary>
    Private Sub SetCurrency()
        txtPoundHeader1.Text = m_clsData.GetCurrency()
        txtPoundHeader2.Text = m_clsData.GetCurrency()
        txtPoundHeader3.Text = m_clsData.GetCurrency()
        txtPoundHeader4.Text = m_clsData.GetCurrency()
        txtPoundHeader5.Text = m_clsData.GetCurrency()
    End Sub

    ''' <summary>
    ''' A custom logo replaces the image and is stretched to the box, but its visibility is left as
    ''' designed. Without one, the standard crest is shown unless the data marks it hidden.
    ''' </summary>
    Private Sub SetCustomLogo()
        Dim objImage As Image = Nothing
        Dim strLogoPath As String = ""
        If m_clsData.GetIsCustomLogo(objImage, strLogoPath) Then
            Me.picBRIROVIO.Image = objImage
            Me.picBRIROVIO.SizeMode = SizeModes.Stretch
        ElseIf Not m_clsData.GetIsBRIROVIOCrestHidden Then
            picBRIROVIO.Visible = True
        Else
            picBRIROVIO.Visible = False
        End If
    End Sub

End Class
