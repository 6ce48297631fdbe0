<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPaymentHeader
    Inherits System.Windows.Forms.UserControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlTopCentre As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblIssuedByAdd As System.Windows.Forms.Label
    Friend WithEvents lblIssuedBy As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlTopRight As System.Windows.Forms.Panel
    Friend WithEvents dpFinalDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblSerialNo As System.Windows.Forms.Label
    Friend WithEvents dpIssueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblJobRef As System.Windows.Forms.Label
    Friend WithEvents pnlTopLeft As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblInstructionNo As System.Windows.Forms.Label
    Friend WithEvents lblDraft As System.Windows.Forms.Label
    Friend WithEvents lblIssuerAddLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.Label
    Friend WithEvents lblEmployerLabel As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumLabel As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.Label
    Friend WithEvents lblCertificateNumberLabel As System.Windows.Forms.Label
    Friend WithEvents lblIssueDateLabel As System.Windows.Forms.Label
    Friend WithEvents txtValuationDate As System.Windows.Forms.Label
    Friend WithEvents txtFinalDate As System.Windows.Forms.Label
    Friend WithEvents lblEmployerAdd As System.Windows.Forms.Label
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents lblIssuerLabel As System.Windows.Forms.Label
    Public WithEvents lblFormHeading As System.Windows.Forms.Label
    Public WithEvents lblHeadingBottom As System.Windows.Forms.Label
    Public WithEvents lblHeadingTop As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.Label
    Friend WithEvents lblContractorLabel As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblContractorAdd As System.Windows.Forms.Label
    Friend WithEvents lblContractor As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.Label
    Friend WithEvents TextBox8 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblWorksAdd As System.Windows.Forms.Label
    Friend WithEvents lblWorks As System.Windows.Forms.Label
    Friend WithEvents TextBox10 As System.Windows.Forms.Label
    Friend WithEvents lblContractDate As System.Windows.Forms.Label
    Friend WithEvents lblFinalPayment2011 As System.Windows.Forms.Label
    Friend WithEvents dpValuationDate As System.Windows.Forms.DateTimePicker

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlTopCentre = New System.Windows.Forms.Panel()
        Me.lblContractDate = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblWorksAdd = New System.Windows.Forms.Label()
        Me.lblWorks = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblContractorAdd = New System.Windows.Forms.Label()
        Me.lblContractor = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblEmployerAdd = New System.Windows.Forms.Label()
        Me.lblEmployer = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblIssuedByAdd = New System.Windows.Forms.Label()
        Me.lblIssuedBy = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlTopRight = New System.Windows.Forms.Panel()
        Me.lblFinalPayment2011 = New System.Windows.Forms.Label()
        Me.dpValuationDate = New System.Windows.Forms.DateTimePicker()
        Me.lblFormHeading = New System.Windows.Forms.Label()
        Me.lblHeadingBottom = New System.Windows.Forms.Label()
        Me.txtValuationDate = New System.Windows.Forms.Label()
        Me.txtFinalDate = New System.Windows.Forms.Label()
        Me.lblIssueDateLabel = New System.Windows.Forms.Label()
        Me.lblCertificateNumberLabel = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.Label()
        Me.lblSerialNumLabel = New System.Windows.Forms.Label()
        Me.lblDraft = New System.Windows.Forms.Label()
        Me.dpFinalDate = New System.Windows.Forms.DateTimePicker()
        Me.lblSerialNo = New System.Windows.Forms.Label()
        Me.lblHeadingTop = New System.Windows.Forms.Label()
        Me.dpIssueDate = New System.Windows.Forms.DateTimePicker()
        Me.lblInstructionNo = New System.Windows.Forms.Label()
        Me.lblJobRef = New System.Windows.Forms.Label()
        Me.pnlTopLeft = New System.Windows.Forms.Panel()
        Me.TextBox10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.Label()
        Me.lblContractorLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.Label()
        Me.lblEmployerLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblIssuerAddLabel = New System.Windows.Forms.Label()
        Me.lblIssuerLabel = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pnlTop.SuspendLayout()
        Me.pnlTopCentre.SuspendLayout()
        Me.pnlTopRight.SuspendLayout()
        Me.pnlTopLeft.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.pnlTopCentre)
        Me.pnlTop.Controls.Add(Me.pnlTopRight)
        Me.pnlTop.Controls.Add(Me.pnlTopLeft)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(606, 272)
        Me.pnlTop.TabIndex = 1
        '
        'pnlTopCentre
        '
        Me.pnlTopCentre.Controls.Add(Me.lblContractDate)
        Me.pnlTopCentre.Controls.Add(Me.Label21)
        Me.pnlTopCentre.Controls.Add(Me.lblWorksAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblWorks)
        Me.pnlTopCentre.Controls.Add(Me.Label5)
        Me.pnlTopCentre.Controls.Add(Me.lblContractorAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblContractor)
        Me.pnlTopCentre.Controls.Add(Me.Label20)
        Me.pnlTopCentre.Controls.Add(Me.lblEmployerAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblEmployer)
        Me.pnlTopCentre.Controls.Add(Me.Label28)
        Me.pnlTopCentre.Controls.Add(Me.lblIssuedByAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblIssuedBy)
        Me.pnlTopCentre.Controls.Add(Me.Label27)
        Me.pnlTopCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopCentre.Location = New System.Drawing.Point(110, 0)
        Me.pnlTopCentre.Name = "pnlTopCentre"
        Me.pnlTopCentre.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.pnlTopCentre.Size = New System.Drawing.Size(196, 272)
        Me.pnlTopCentre.TabIndex = 1
        '
        'lblContractDate
        '
        Me.lblContractDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblContractDate.BackColor = System.Drawing.Color.Transparent
        Me.lblContractDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractDate.ForeColor = System.Drawing.Color.Black
        Me.lblContractDate.Location = New System.Drawing.Point(0, 227)
        Me.lblContractDate.Name = "lblContractDate"
        Me.lblContractDate.Size = New System.Drawing.Size(194, 16)
        Me.lblContractDate.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(0, 206)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(194, 16)
        Me.Label21.TabIndex = 6
        '
        'lblWorksAdd
        '
        Me.lblWorksAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblWorksAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWorksAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorksAdd.ForeColor = System.Drawing.Color.Black
        Me.lblWorksAdd.Location = New System.Drawing.Point(0, 176)
        Me.lblWorksAdd.Name = "lblWorksAdd"
        Me.lblWorksAdd.Size = New System.Drawing.Size(194, 16)
        Me.lblWorksAdd.TabIndex = 5
        '
        'lblWorks
        '
        Me.lblWorks.BackColor = System.Drawing.Color.Transparent
        Me.lblWorks.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWorks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorks.ForeColor = System.Drawing.Color.Black
        Me.lblWorks.Location = New System.Drawing.Point(0, 160)
        Me.lblWorks.Name = "lblWorks"
        Me.lblWorks.Size = New System.Drawing.Size(194, 16)
        Me.lblWorks.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(0, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(194, 16)
        Me.Label5.TabIndex = 3
        '
        'lblContractorAdd
        '
        Me.lblContractorAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblContractorAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContractorAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractorAdd.ForeColor = System.Drawing.Color.Black
        Me.lblContractorAdd.Location = New System.Drawing.Point(0, 128)
        Me.lblContractorAdd.Name = "lblContractorAdd"
        Me.lblContractorAdd.Size = New System.Drawing.Size(194, 16)
        Me.lblContractorAdd.TabIndex = 2
        '
        'lblContractor
        '
        Me.lblContractor.BackColor = System.Drawing.Color.Transparent
        Me.lblContractor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContractor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractor.ForeColor = System.Drawing.Color.Black
        Me.lblContractor.Location = New System.Drawing.Point(0, 112)
        Me.lblContractor.Name = "lblContractor"
        Me.lblContractor.Size = New System.Drawing.Size(194, 16)
        Me.lblContractor.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.Location = New System.Drawing.Point(0, 96)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(194, 16)
        Me.Label20.TabIndex = 0
        '
        'lblEmployerAdd
        '
        Me.lblEmployerAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployerAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEmployerAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployerAdd.ForeColor = System.Drawing.Color.Black
        Me.lblEmployerAdd.Location = New System.Drawing.Point(0, 80)
        Me.lblEmployerAdd.Name = "lblEmployerAdd"
        Me.lblEmployerAdd.Size = New System.Drawing.Size(194, 16)
        Me.lblEmployerAdd.TabIndex = 0
        '
        'lblEmployer
        '
        Me.lblEmployer.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEmployer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployer.ForeColor = System.Drawing.Color.Black
        Me.lblEmployer.Location = New System.Drawing.Point(0, 64)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(194, 16)
        Me.lblEmployer.TabIndex = 0
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.Location = New System.Drawing.Point(0, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(194, 16)
        Me.Label28.TabIndex = 0
        '
        'lblIssuedByAdd
        '
        Me.lblIssuedByAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuedByAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuedByAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuedByAdd.ForeColor = System.Drawing.Color.Black
        Me.lblIssuedByAdd.Location = New System.Drawing.Point(0, 32)
        Me.lblIssuedByAdd.Name = "lblIssuedByAdd"
        Me.lblIssuedByAdd.Size = New System.Drawing.Size(194, 16)
        Me.lblIssuedByAdd.TabIndex = 0
        '
        'lblIssuedBy
        '
        Me.lblIssuedBy.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuedBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuedBy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuedBy.ForeColor = System.Drawing.Color.Black
        Me.lblIssuedBy.Location = New System.Drawing.Point(0, 16)
        Me.lblIssuedBy.Name = "lblIssuedBy"
        Me.lblIssuedBy.Size = New System.Drawing.Size(194, 16)
        Me.lblIssuedBy.TabIndex = 0
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(194, 16)
        Me.Label27.TabIndex = 0
        '
        'pnlTopRight
        '
        Me.pnlTopRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlTopRight.Controls.Add(Me.lblFinalPayment2011)
        Me.pnlTopRight.Controls.Add(Me.dpValuationDate)
        Me.pnlTopRight.Controls.Add(Me.lblFormHeading)
        Me.pnlTopRight.Controls.Add(Me.lblHeadingBottom)
        Me.pnlTopRight.Controls.Add(Me.txtValuationDate)
        Me.pnlTopRight.Controls.Add(Me.txtFinalDate)
        Me.pnlTopRight.Controls.Add(Me.lblIssueDateLabel)
        Me.pnlTopRight.Controls.Add(Me.lblCertificateNumberLabel)
        Me.pnlTopRight.Controls.Add(Me.TextBox6)
        Me.pnlTopRight.Controls.Add(Me.lblSerialNumLabel)
        Me.pnlTopRight.Controls.Add(Me.lblDraft)
        Me.pnlTopRight.Controls.Add(Me.dpFinalDate)
        Me.pnlTopRight.Controls.Add(Me.lblSerialNo)
        Me.pnlTopRight.Controls.Add(Me.lblHeadingTop)
        Me.pnlTopRight.Controls.Add(Me.dpIssueDate)
        Me.pnlTopRight.Controls.Add(Me.lblInstructionNo)
        Me.pnlTopRight.Controls.Add(Me.lblJobRef)
        Me.pnlTopRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTopRight.Location = New System.Drawing.Point(306, 0)
        Me.pnlTopRight.Name = "pnlTopRight"
        Me.pnlTopRight.Size = New System.Drawing.Size(300, 272)
        Me.pnlTopRight.TabIndex = 2
        '
        'lblFinalPayment2011
        '
        Me.lblFinalPayment2011.BackColor = System.Drawing.Color.White
        Me.lblFinalPayment2011.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinalPayment2011.ForeColor = System.Drawing.Color.Black
        Me.lblFinalPayment2011.Location = New System.Drawing.Point(0, 226)
        Me.lblFinalPayment2011.Name = "lblFinalPayment2011"
        Me.lblFinalPayment2011.Size = New System.Drawing.Size(126, 30)
        Me.lblFinalPayment2011.TabIndex = 165
        Me.lblFinalPayment2011.Text = "The final date for payment is 28 days after the due date."
        Me.lblFinalPayment2011.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblFinalPayment2011.Visible = False
        '
        'dpValuationDate
        '
        Me.dpValuationDate.CustomFormat = " "
        Me.dpValuationDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpValuationDate.Location = New System.Drawing.Point(140, 165)
        Me.dpValuationDate.Name = "dpValuationDate"
        Me.dpValuationDate.Size = New System.Drawing.Size(135, 20)
        Me.dpValuationDate.TabIndex = 164
        Me.dpValuationDate.Value = New Date(2011, 11, 29, 0, 0, 0, 0)
        '
        'lblFormHeading
        '
        Me.lblFormHeading.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold)
        Me.lblFormHeading.ForeColor = System.Drawing.Color.Black
        Me.lblFormHeading.Location = New System.Drawing.Point(128, 24)
        Me.lblFormHeading.Name = "lblFormHeading"
        Me.lblFormHeading.Size = New System.Drawing.Size(168, 50)
        Me.lblFormHeading.TabIndex = 0
        Me.lblFormHeading.Text = "Revision To Completion Date"
        '
        'lblHeadingBottom
        '
        Me.lblHeadingBottom.BackColor = System.Drawing.Color.Transparent
        Me.lblHeadingBottom.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadingBottom.ForeColor = System.Drawing.Color.Black
        Me.lblHeadingBottom.Location = New System.Drawing.Point(132, 71)
        Me.lblHeadingBottom.Name = "lblHeadingBottom"
        Me.lblHeadingBottom.Size = New System.Drawing.Size(164, 20)
        Me.lblHeadingBottom.TabIndex = 0
        Me.lblHeadingBottom.Text = "and Direction"
        '
        'txtValuationDate
        '
        Me.txtValuationDate.BackColor = System.Drawing.Color.White
        Me.txtValuationDate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValuationDate.ForeColor = System.Drawing.Color.Black
        Me.txtValuationDate.Location = New System.Drawing.Point(14, 167)
        Me.txtValuationDate.Name = "txtValuationDate"
        Me.txtValuationDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtValuationDate.Size = New System.Drawing.Size(120, 16)
        Me.txtValuationDate.TabIndex = 0
        Me.txtValuationDate.Text = ":Date of valuation"
        Me.txtValuationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtValuationDate.Visible = False
        '
        'txtFinalDate
        '
        Me.txtFinalDate.BackColor = System.Drawing.Color.White
        Me.txtFinalDate.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinalDate.ForeColor = System.Drawing.Color.Black
        Me.txtFinalDate.Location = New System.Drawing.Point(-10, 211)
        Me.txtFinalDate.Name = "txtFinalDate"
        Me.txtFinalDate.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtFinalDate.Size = New System.Drawing.Size(144, 16)
        Me.txtFinalDate.TabIndex = 0
        Me.txtFinalDate.Text = ":Final date for payment"
        Me.txtFinalDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssueDateLabel
        '
        Me.lblIssueDateLabel.BackColor = System.Drawing.Color.White
        Me.lblIssueDateLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDateLabel.ForeColor = System.Drawing.Color.Black
        Me.lblIssueDateLabel.Location = New System.Drawing.Point(6, 188)
        Me.lblIssueDateLabel.Name = "lblIssueDateLabel"
        Me.lblIssueDateLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIssueDateLabel.Size = New System.Drawing.Size(128, 16)
        Me.lblIssueDateLabel.TabIndex = 0
        Me.lblIssueDateLabel.Text = ":Issue date"
        Me.lblIssueDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCertificateNumberLabel
        '
        Me.lblCertificateNumberLabel.BackColor = System.Drawing.Color.White
        Me.lblCertificateNumberLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertificateNumberLabel.ForeColor = System.Drawing.Color.Black
        Me.lblCertificateNumberLabel.Location = New System.Drawing.Point(6, 144)
        Me.lblCertificateNumberLabel.Name = "lblCertificateNumberLabel"
        Me.lblCertificateNumberLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblCertificateNumberLabel.Size = New System.Drawing.Size(128, 16)
        Me.lblCertificateNumberLabel.TabIndex = 0
        Me.lblCertificateNumberLabel.Text = ":Certificate no"
        Me.lblCertificateNumberLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.White
        Me.TextBox6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.Black
        Me.TextBox6.Location = New System.Drawing.Point(46, 120)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox6.Size = New System.Drawing.Size(88, 16)
        Me.TextBox6.TabIndex = 0
        Me.TextBox6.Text = ":Job reference"
        Me.TextBox6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSerialNumLabel
        '
        Me.lblSerialNumLabel.BackColor = System.Drawing.Color.White
        Me.lblSerialNumLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumLabel.ForeColor = System.Drawing.Color.Black
        Me.lblSerialNumLabel.Location = New System.Drawing.Point(46, 96)
        Me.lblSerialNumLabel.Name = "lblSerialNumLabel"
        Me.lblSerialNumLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblSerialNumLabel.Size = New System.Drawing.Size(88, 16)
        Me.lblSerialNumLabel.TabIndex = 0
        Me.lblSerialNumLabel.Text = ":Serial no"
        Me.lblSerialNumLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDraft
        '
        Me.lblDraft.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold)
        Me.lblDraft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblDraft.Location = New System.Drawing.Point(141, 238)
        Me.lblDraft.Name = "lblDraft"
        Me.lblDraft.Size = New System.Drawing.Size(132, 24)
        Me.lblDraft.TabIndex = 0
        Me.lblDraft.Text = "DRAFT COPY"
        Me.lblDraft.Visible = False
        '
        'dpFinalDate
        '
        Me.dpFinalDate.CustomFormat = " "
        Me.dpFinalDate.Enabled = False
        Me.dpFinalDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpFinalDate.Location = New System.Drawing.Point(140, 209)
        Me.dpFinalDate.Name = "dpFinalDate"
        Me.dpFinalDate.Size = New System.Drawing.Size(135, 20)
        Me.dpFinalDate.TabIndex = 73
        '
        'lblSerialNo
        '
        Me.lblSerialNo.BackColor = System.Drawing.Color.Transparent
        Me.lblSerialNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNo.ForeColor = System.Drawing.Color.Black
        Me.lblSerialNo.Location = New System.Drawing.Point(142, 96)
        Me.lblSerialNo.Name = "lblSerialNo"
        Me.lblSerialNo.Size = New System.Drawing.Size(120, 16)
        Me.lblSerialNo.TabIndex = 71
        '
        'lblHeadingTop
        '
        Me.lblHeadingTop.BackColor = System.Drawing.Color.Transparent
        Me.lblHeadingTop.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeadingTop.ForeColor = System.Drawing.Color.Black
        Me.lblHeadingTop.Location = New System.Drawing.Point(129, 8)
        Me.lblHeadingTop.Name = "lblHeadingTop"
        Me.lblHeadingTop.Size = New System.Drawing.Size(167, 16)
        Me.lblHeadingTop.TabIndex = 0
        Me.lblHeadingTop.Text = "Certificate of"
        Me.lblHeadingTop.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'dpIssueDate
        '
        Me.dpIssueDate.CustomFormat = " "
        Me.dpIssueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpIssueDate.Location = New System.Drawing.Point(140, 186)
        Me.dpIssueDate.Name = "dpIssueDate"
        Me.dpIssueDate.Size = New System.Drawing.Size(135, 20)
        Me.dpIssueDate.TabIndex = 65
        '
        'lblInstructionNo
        '
        Me.lblInstructionNo.BackColor = System.Drawing.Color.Transparent
        Me.lblInstructionNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructionNo.ForeColor = System.Drawing.Color.Black
        Me.lblInstructionNo.Location = New System.Drawing.Point(142, 144)
        Me.lblInstructionNo.Name = "lblInstructionNo"
        Me.lblInstructionNo.Size = New System.Drawing.Size(120, 16)
        Me.lblInstructionNo.TabIndex = 64
        '
        'lblJobRef
        '
        Me.lblJobRef.BackColor = System.Drawing.Color.Transparent
        Me.lblJobRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobRef.ForeColor = System.Drawing.Color.Black
        Me.lblJobRef.Location = New System.Drawing.Point(142, 120)
        Me.lblJobRef.Name = "lblJobRef"
        Me.lblJobRef.Size = New System.Drawing.Size(120, 16)
        Me.lblJobRef.TabIndex = 63
        '
        'pnlTopLeft
        '
        Me.pnlTopLeft.Controls.Add(Me.TextBox10)
        Me.pnlTopLeft.Controls.Add(Me.Label7)
        Me.pnlTopLeft.Controls.Add(Me.TextBox9)
        Me.pnlTopLeft.Controls.Add(Me.TextBox8)
        Me.pnlTopLeft.Controls.Add(Me.Label4)
        Me.pnlTopLeft.Controls.Add(Me.TextBox2)
        Me.pnlTopLeft.Controls.Add(Me.lblContractorLabel)
        Me.pnlTopLeft.Controls.Add(Me.Label6)
        Me.pnlTopLeft.Controls.Add(Me.TextBox4)
        Me.pnlTopLeft.Controls.Add(Me.lblEmployerLabel)
        Me.pnlTopLeft.Controls.Add(Me.Label3)
        Me.pnlTopLeft.Controls.Add(Me.lblIssuerAddLabel)
        Me.pnlTopLeft.Controls.Add(Me.lblIssuerLabel)
        Me.pnlTopLeft.Controls.Add(Me.Label26)
        Me.pnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopLeft.Name = "pnlTopLeft"
        Me.pnlTopLeft.Size = New System.Drawing.Size(110, 272)
        Me.pnlTopLeft.TabIndex = 0
        '
        'TextBox10
        '
        Me.TextBox10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox10.BackColor = System.Drawing.Color.White
        Me.TextBox10.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.Black
        Me.TextBox10.Location = New System.Drawing.Point(0, 227)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox10.Size = New System.Drawing.Size(110, 16)
        Me.TextBox10.TabIndex = 7
        Me.TextBox10.Text = ":Contract dated"
        Me.TextBox10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Location = New System.Drawing.Point(0, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(110, 16)
        Me.Label7.TabIndex = 6
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.White
        Me.TextBox9.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox9.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.Black
        Me.TextBox9.Location = New System.Drawing.Point(0, 176)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox9.Size = New System.Drawing.Size(110, 16)
        Me.TextBox9.TabIndex = 5
        Me.TextBox9.Text = ":situated at"
        Me.TextBox9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.White
        Me.TextBox8.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox8.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.Black
        Me.TextBox8.Location = New System.Drawing.Point(0, 160)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox8.Size = New System.Drawing.Size(110, 16)
        Me.TextBox8.TabIndex = 4
        Me.TextBox8.Text = ":Works"
        Me.TextBox8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label4.Size = New System.Drawing.Size(110, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox2.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(0, 128)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox2.Size = New System.Drawing.Size(110, 16)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Text = ":address"
        Me.TextBox2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblContractorLabel
        '
        Me.lblContractorLabel.BackColor = System.Drawing.Color.White
        Me.lblContractorLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContractorLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractorLabel.ForeColor = System.Drawing.Color.Black
        Me.lblContractorLabel.Location = New System.Drawing.Point(0, 112)
        Me.lblContractorLabel.Name = "lblContractorLabel"
        Me.lblContractorLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblContractorLabel.Size = New System.Drawing.Size(110, 16)
        Me.lblContractorLabel.TabIndex = 1
        Me.lblContractorLabel.Text = ":Contractor"
        Me.lblContractorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Location = New System.Drawing.Point(0, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.White
        Me.TextBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TextBox4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.Black
        Me.TextBox4.Location = New System.Drawing.Point(0, 80)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TextBox4.Size = New System.Drawing.Size(110, 16)
        Me.TextBox4.TabIndex = 0
        Me.TextBox4.Text = ":address"
        Me.TextBox4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployerLabel
        '
        Me.lblEmployerLabel.BackColor = System.Drawing.Color.White
        Me.lblEmployerLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEmployerLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployerLabel.ForeColor = System.Drawing.Color.Black
        Me.lblEmployerLabel.Location = New System.Drawing.Point(0, 64)
        Me.lblEmployerLabel.Name = "lblEmployerLabel"
        Me.lblEmployerLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblEmployerLabel.Size = New System.Drawing.Size(110, 16)
        Me.lblEmployerLabel.TabIndex = 0
        Me.lblEmployerLabel.Text = ":Employer"
        Me.lblEmployerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssuerAddLabel
        '
        Me.lblIssuerAddLabel.BackColor = System.Drawing.Color.White
        Me.lblIssuerAddLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuerAddLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuerAddLabel.ForeColor = System.Drawing.Color.Black
        Me.lblIssuerAddLabel.Location = New System.Drawing.Point(0, 32)
        Me.lblIssuerAddLabel.Name = "lblIssuerAddLabel"
        Me.lblIssuerAddLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIssuerAddLabel.Size = New System.Drawing.Size(110, 16)
        Me.lblIssuerAddLabel.TabIndex = 0
        Me.lblIssuerAddLabel.Text = ":address"
        Me.lblIssuerAddLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblIssuerLabel
        '
        Me.lblIssuerLabel.BackColor = System.Drawing.Color.White
        Me.lblIssuerLabel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuerLabel.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuerLabel.ForeColor = System.Drawing.Color.Black
        Me.lblIssuerLabel.Location = New System.Drawing.Point(0, 16)
        Me.lblIssuerLabel.Name = "lblIssuerLabel"
        Me.lblIssuerLabel.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lblIssuerLabel.Size = New System.Drawing.Size(110, 16)
        Me.lblIssuerLabel.TabIndex = 0
        Me.lblIssuerLabel.Text = ":Issued by"
        Me.lblIssuerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label26.Size = New System.Drawing.Size(110, 16)
        Me.Label26.TabIndex = 0
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ucPaymentHeader
        '
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "ucPaymentHeader"
        Me.Size = New System.Drawing.Size(606, 273)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTopCentre.ResumeLayout(False)
        Me.pnlTopRight.ResumeLayout(False)
        Me.pnlTopLeft.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
