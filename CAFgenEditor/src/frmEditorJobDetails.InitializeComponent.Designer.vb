Partial Class frmEditorJobDetails
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorJobDetails))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlMainInner = New System.Windows.Forms.Panel
        Me.pnlContractConditions = New System.Windows.Forms.Panel
        Me.lblContractConditionsHeading = New System.Windows.Forms.Label
        Me.pnlCurrentStatus = New System.Windows.Forms.Panel
        Me.lblMonetarySymbol6 = New System.Windows.Forms.Label
        Me.lblAdvancePayment = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblMonetarySymbol7 = New System.Windows.Forms.Label
        Me.lblMonetarySymbol5 = New System.Windows.Forms.Label
        Me.lblMonetarySymbol4 = New System.Windows.Forms.Label
        Me.lblMonetarySymbol3 = New System.Windows.Forms.Label
        Me.lblExtendedCompletionDate = New System.Windows.Forms.Label
        Me.lblDefectsLiabilityEnd = New System.Windows.Forms.Label
        Me.lblAmountCertified = New System.Windows.Forms.Label
        Me.lblRevisedEstimatedContractSum = New System.Windows.Forms.Label
        Me.lblOmissions = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblCurrentStatusHeading = New System.Windows.Forms.Label
        Me.lblAdditions = New System.Windows.Forms.Label
        Me.pnlContractConditionsInner = New System.Windows.Forms.Panel
        Me.ContractorRequired = New System.Windows.Forms.Label
        Me.EmployerRequired = New System.Windows.Forms.Label
        Me.rdbStaged = New System.Windows.Forms.RadioButton
        Me.rdbPeriodic = New System.Windows.Forms.RadioButton
        Me.chkVATAltProv = New System.Windows.Forms.CheckBox
        Me.lblVAT1 = New System.Windows.Forms.Label
        Me.chkRetentionBond = New System.Windows.Forms.CheckBox
        Me.cmdOrigCompletionDate = New System.Windows.Forms.DateTimePicker
        Me.cmdDateOfPossession = New System.Windows.Forms.DateTimePicker
        Me.cmdBaseDate = New System.Windows.Forms.DateTimePicker
        Me.cmdCommissionDate = New System.Windows.Forms.DateTimePicker
        Me.cmdContractDated = New System.Windows.Forms.DateTimePicker
        Me.lblNA = New System.Windows.Forms.Label
        Me.lblProRata = New System.Windows.Forms.Label
        Me.lblDays = New System.Windows.Forms.Label
        Me.txtPeriodFinalPayment = New System.Windows.Forms.TextBox
        Me.lblFinalPaymentHint = New System.Windows.Forms.Label
        Me.cboPickDamagesPeriod = New System.Windows.Forms.ComboBox
        Me.cboPickDefectsPeriod = New System.Windows.Forms.ComboBox
        Me.txtRateofDamages = New System.Windows.Forms.TextBox
        Me.lblDamages = New System.Windows.Forms.Label
        Me.txtAdvancePayment = New System.Windows.Forms.TextBox
        Me.txtDefectsPeriod = New System.Windows.Forms.TextBox
        Me.lblMonetarySymbol1 = New System.Windows.Forms.Label
        Me.lblMonetarySymbol2 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtFullRetention = New System.Windows.Forms.TextBox
        Me.txtHalfRetention = New System.Windows.Forms.TextBox
        Me.txtContractSum = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblDefectsPeriod = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblVAT3 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtVATRate = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblVAT2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdPickEmployer = New VistaStyle.ToolTipComboBox
        Me.cmdPickContractor = New VistaStyle.ToolTipComboBox
        Me.pbContactsEditContractor = New System.Windows.Forms.PictureBox
        Me.pbContactsEditEmployer = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblMonetarySymbol8 = New System.Windows.Forms.Label
        Me.lblPeriodic = New System.Windows.Forms.Label
        Me.lblStagePayments = New System.Windows.Forms.Label
        Me.pnlWorks = New System.Windows.Forms.Panel
        Me.pnlWorksInner = New System.Windows.Forms.Panel
        Me.txtWorksAddr5 = New System.Windows.Forms.TextBox
        Me.lblWorksHeading = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtWorksFaxNo = New System.Windows.Forms.TextBox
        Me.txtWorksDesc = New System.Windows.Forms.TextBox
        Me.txtWorksPhoneNo = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtWorksAddr4 = New System.Windows.Forms.TextBox
        Me.txtWorksPostCode = New System.Windows.Forms.TextBox
        Me.txtWorksAddr3 = New System.Windows.Forms.TextBox
        Me.txtWorksAddr1 = New System.Windows.Forms.TextBox
        Me.txtWorksAddr2 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlOptions = New System.Windows.Forms.Panel
        Me.pnlOptionsInner = New System.Windows.Forms.Panel
        Me.txtLogoLocation = New System.Windows.Forms.TextBox
        Me.txtOutputLocation = New System.Windows.Forms.TextBox
        Me.lblOptionsHeading = New System.Windows.Forms.Label
        Me.cmdFormLogoPath = New System.Windows.Forms.Button
        Me.cboLogoOption = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cboCurrency = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmdOutputLocation = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.pnlJobDetails = New System.Windows.Forms.Panel
        Me.OtherRequired = New System.Windows.Forms.Label
        Me.JobRefRequired = New System.Windows.Forms.Label
        Me.JobTitleRequired = New System.Windows.Forms.Label
        Me.formOfContractRequired = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.cboContractRevision = New System.Windows.Forms.ComboBox
        Me.txtOther = New System.Windows.Forms.TextBox
        Me.lblOther = New System.Windows.Forms.Label
        Me.cmdPickContractForm = New System.Windows.Forms.ComboBox
        Me.txtJobRef = New System.Windows.Forms.TextBox
        Me.txtWorksShortDesc = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmdJobInProgress = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.pnlToolBar = New System.Windows.Forms.Panel
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ttToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ofdLogoLocation = New System.Windows.Forms.OpenFileDialog
        Me.pnlMain.SuspendLayout()
        Me.pnlMainInner.SuspendLayout()
        Me.pnlContractConditions.SuspendLayout()
        Me.pnlCurrentStatus.SuspendLayout()
        Me.pnlContractConditionsInner.SuspendLayout()
        CType(Me.pbContactsEditContractor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbContactsEditEmployer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlWorks.SuspendLayout()
        Me.pnlWorksInner.SuspendLayout()
        Me.pnlOptions.SuspendLayout()
        Me.pnlOptionsInner.SuspendLayout()
        Me.pnlJobDetails.SuspendLayout()
        Me.pnlToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlMainInner)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(668, 955)
        Me.pnlMain.TabIndex = 72
        '
        'pnlMainInner
        '
        Me.pnlMainInner.BackColor = System.Drawing.Color.White
        Me.pnlMainInner.Controls.Add(Me.pnlContractConditions)
        Me.pnlMainInner.Controls.Add(Me.pnlWorks)
        Me.pnlMainInner.Controls.Add(Me.pnlOptions)
        Me.pnlMainInner.Controls.Add(Me.pnlJobDetails)
        Me.pnlMainInner.Location = New System.Drawing.Point(0, 0)
        Me.pnlMainInner.Name = "pnlMainInner"
        Me.pnlMainInner.Size = New System.Drawing.Size(668, 952)
        Me.pnlMainInner.TabIndex = 74
        '
        'pnlContractConditions
        '
        Me.pnlContractConditions.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlContractConditions.Controls.Add(Me.lblContractConditionsHeading)
        Me.pnlContractConditions.Controls.Add(Me.pnlCurrentStatus)
        Me.pnlContractConditions.Controls.Add(Me.pnlContractConditionsInner)
        Me.pnlContractConditions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlContractConditions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlContractConditions.Location = New System.Drawing.Point(0, 464)
        Me.pnlContractConditions.Name = "pnlContractConditions"
        Me.pnlContractConditions.Size = New System.Drawing.Size(668, 485)
        Me.pnlContractConditions.TabIndex = 77
        '
        'lblContractConditionsHeading
        '
        Me.lblContractConditionsHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblContractConditionsHeading.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lblContractConditionsHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.lblContractConditionsHeading.Location = New System.Drawing.Point(16, 14)
        Me.lblContractConditionsHeading.Name = "lblContractConditionsHeading"
        Me.lblContractConditionsHeading.Size = New System.Drawing.Size(312, 16)
        Me.lblContractConditionsHeading.TabIndex = 45
        Me.lblContractConditionsHeading.Text = "Contract Conditions"
        '
        'pnlCurrentStatus
        '
        Me.pnlCurrentStatus.BackColor = System.Drawing.Color.White
        Me.pnlCurrentStatus.Controls.Add(Me.lblMonetarySymbol6)
        Me.pnlCurrentStatus.Controls.Add(Me.lblAdvancePayment)
        Me.pnlCurrentStatus.Controls.Add(Me.Label32)
        Me.pnlCurrentStatus.Controls.Add(Me.Panel1)
        Me.pnlCurrentStatus.Controls.Add(Me.Panel3)
        Me.pnlCurrentStatus.Controls.Add(Me.lblMonetarySymbol7)
        Me.pnlCurrentStatus.Controls.Add(Me.lblMonetarySymbol5)
        Me.pnlCurrentStatus.Controls.Add(Me.lblMonetarySymbol4)
        Me.pnlCurrentStatus.Controls.Add(Me.lblMonetarySymbol3)
        Me.pnlCurrentStatus.Controls.Add(Me.lblExtendedCompletionDate)
        Me.pnlCurrentStatus.Controls.Add(Me.lblDefectsLiabilityEnd)
        Me.pnlCurrentStatus.Controls.Add(Me.lblAmountCertified)
        Me.pnlCurrentStatus.Controls.Add(Me.lblRevisedEstimatedContractSum)
        Me.pnlCurrentStatus.Controls.Add(Me.lblOmissions)
        Me.pnlCurrentStatus.Controls.Add(Me.Label42)
        Me.pnlCurrentStatus.Controls.Add(Me.Label41)
        Me.pnlCurrentStatus.Controls.Add(Me.Label15)
        Me.pnlCurrentStatus.Controls.Add(Me.Label40)
        Me.pnlCurrentStatus.Controls.Add(Me.Label39)
        Me.pnlCurrentStatus.Controls.Add(Me.Label38)
        Me.pnlCurrentStatus.Controls.Add(Me.lblCurrentStatusHeading)
        Me.pnlCurrentStatus.Controls.Add(Me.lblAdditions)
        Me.pnlCurrentStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlCurrentStatus.Location = New System.Drawing.Point(343, 0)
        Me.pnlCurrentStatus.Name = "pnlCurrentStatus"
        Me.pnlCurrentStatus.Size = New System.Drawing.Size(322, 477)
        Me.pnlCurrentStatus.TabIndex = 79
        '
        'lblMonetarySymbol6
        '
        Me.lblMonetarySymbol6.Location = New System.Drawing.Point(178, 101)
        Me.lblMonetarySymbol6.Name = "lblMonetarySymbol6"
        Me.lblMonetarySymbol6.Size = New System.Drawing.Size(10, 16)
        Me.lblMonetarySymbol6.TabIndex = 153
        Me.lblMonetarySymbol6.Text = "£"
        '
        'lblAdvancePayment
        '
        Me.lblAdvancePayment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdvancePayment.Location = New System.Drawing.Point(194, 101)
        Me.lblAdvancePayment.Name = "lblAdvancePayment"
        Me.lblAdvancePayment.Size = New System.Drawing.Size(93, 16)
        Me.lblAdvancePayment.TabIndex = 152
        Me.lblAdvancePayment.Text = "0.00"
        Me.lblAdvancePayment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(15, 101)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(157, 16)
        Me.Label32.TabIndex = 151
        Me.Label32.Text = "Total Advance Payment:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(15, 181)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(272, 1)
        Me.Panel1.TabIndex = 150
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(15, 149)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(272, 1)
        Me.Panel3.TabIndex = 149
        '
        'lblMonetarySymbol7
        '
        Me.lblMonetarySymbol7.Location = New System.Drawing.Point(178, 125)
        Me.lblMonetarySymbol7.Name = "lblMonetarySymbol7"
        Me.lblMonetarySymbol7.Size = New System.Drawing.Size(10, 16)
        Me.lblMonetarySymbol7.TabIndex = 63
        Me.lblMonetarySymbol7.Text = "£"
        '
        'lblMonetarySymbol5
        '
        Me.lblMonetarySymbol5.Location = New System.Drawing.Point(178, 157)
        Me.lblMonetarySymbol5.Name = "lblMonetarySymbol5"
        Me.lblMonetarySymbol5.Size = New System.Drawing.Size(10, 16)
        Me.lblMonetarySymbol5.TabIndex = 62
        Me.lblMonetarySymbol5.Text = "£"
        '
        'lblMonetarySymbol4
        '
        Me.lblMonetarySymbol4.Location = New System.Drawing.Point(178, 77)
        Me.lblMonetarySymbol4.Name = "lblMonetarySymbol4"
        Me.lblMonetarySymbol4.Size = New System.Drawing.Size(8, 16)
        Me.lblMonetarySymbol4.TabIndex = 61
        Me.lblMonetarySymbol4.Text = "£"
        '
        'lblMonetarySymbol3
        '
        Me.lblMonetarySymbol3.Location = New System.Drawing.Point(178, 53)
        Me.lblMonetarySymbol3.Name = "lblMonetarySymbol3"
        Me.lblMonetarySymbol3.Size = New System.Drawing.Size(8, 16)
        Me.lblMonetarySymbol3.TabIndex = 60
        Me.lblMonetarySymbol3.Text = "£"
        '
        'lblExtendedCompletionDate
        '
        Me.lblExtendedCompletionDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExtendedCompletionDate.Location = New System.Drawing.Point(170, 221)
        Me.lblExtendedCompletionDate.Name = "lblExtendedCompletionDate"
        Me.lblExtendedCompletionDate.Size = New System.Drawing.Size(136, 16)
        Me.lblExtendedCompletionDate.TabIndex = 58
        '
        'lblDefectsLiabilityEnd
        '
        Me.lblDefectsLiabilityEnd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectsLiabilityEnd.Location = New System.Drawing.Point(170, 197)
        Me.lblDefectsLiabilityEnd.Name = "lblDefectsLiabilityEnd"
        Me.lblDefectsLiabilityEnd.Size = New System.Drawing.Size(136, 16)
        Me.lblDefectsLiabilityEnd.TabIndex = 57
        '
        'lblAmountCertified
        '
        Me.lblAmountCertified.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmountCertified.Location = New System.Drawing.Point(194, 125)
        Me.lblAmountCertified.Name = "lblAmountCertified"
        Me.lblAmountCertified.Size = New System.Drawing.Size(93, 16)
        Me.lblAmountCertified.TabIndex = 56
        Me.lblAmountCertified.Text = "0.00"
        Me.lblAmountCertified.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRevisedEstimatedContractSum
        '
        Me.lblRevisedEstimatedContractSum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevisedEstimatedContractSum.Location = New System.Drawing.Point(192, 157)
        Me.lblRevisedEstimatedContractSum.Name = "lblRevisedEstimatedContractSum"
        Me.lblRevisedEstimatedContractSum.Size = New System.Drawing.Size(95, 16)
        Me.lblRevisedEstimatedContractSum.TabIndex = 55
        Me.lblRevisedEstimatedContractSum.Text = "0.00"
        Me.lblRevisedEstimatedContractSum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblOmissions
        '
        Me.lblOmissions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOmissions.Location = New System.Drawing.Point(192, 77)
        Me.lblOmissions.Name = "lblOmissions"
        Me.lblOmissions.Size = New System.Drawing.Size(95, 16)
        Me.lblOmissions.TabIndex = 54
        Me.lblOmissions.Text = "0.00"
        Me.lblOmissions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(15, 221)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(176, 16)
        Me.Label42.TabIndex = 52
        Me.Label42.Text = "Amended completion date:"
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(15, 197)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(176, 16)
        Me.Label41.TabIndex = 51
        Me.Label41.Text = "Defects liability end date:"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(15, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(157, 16)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Amount certified to date:"
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.Location = New System.Drawing.Point(15, 157)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(167, 16)
        Me.Label40.TabIndex = 49
        Me.Label40.Text = "Revised estimated contract sum:"
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(15, 77)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(157, 16)
        Me.Label39.TabIndex = 48
        Me.Label39.Text = "Total estimated omissions:"
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(15, 53)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(157, 16)
        Me.Label38.TabIndex = 47
        Me.Label38.Text = "Total estimated additions:"
        '
        'lblCurrentStatusHeading
        '
        Me.lblCurrentStatusHeading.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentStatusHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.lblCurrentStatusHeading.Location = New System.Drawing.Point(15, 29)
        Me.lblCurrentStatusHeading.Name = "lblCurrentStatusHeading"
        Me.lblCurrentStatusHeading.Size = New System.Drawing.Size(216, 16)
        Me.lblCurrentStatusHeading.TabIndex = 46
        Me.lblCurrentStatusHeading.Text = "Current Status"
        '
        'lblAdditions
        '
        Me.lblAdditions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdditions.Location = New System.Drawing.Point(194, 53)
        Me.lblAdditions.Name = "lblAdditions"
        Me.lblAdditions.Size = New System.Drawing.Size(93, 16)
        Me.lblAdditions.TabIndex = 53
        Me.lblAdditions.Text = "0.00"
        Me.lblAdditions.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlContractConditionsInner
        '
        Me.pnlContractConditionsInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlContractConditionsInner.Controls.Add(Me.ContractorRequired)
        Me.pnlContractConditionsInner.Controls.Add(Me.EmployerRequired)
        Me.pnlContractConditionsInner.Controls.Add(Me.rdbStaged)
        Me.pnlContractConditionsInner.Controls.Add(Me.rdbPeriodic)
        Me.pnlContractConditionsInner.Controls.Add(Me.chkVATAltProv)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblVAT1)
        Me.pnlContractConditionsInner.Controls.Add(Me.chkRetentionBond)
        Me.pnlContractConditionsInner.Controls.Add(Me.cmdOrigCompletionDate)
        Me.pnlContractConditionsInner.Controls.Add(Me.cmdDateOfPossession)
        Me.pnlContractConditionsInner.Controls.Add(Me.cmdBaseDate)
        Me.pnlContractConditionsInner.Controls.Add(Me.cmdCommissionDate)
        Me.pnlContractConditionsInner.Controls.Add(Me.cmdContractDated)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblNA)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblProRata)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblDays)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtPeriodFinalPayment)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblFinalPaymentHint)
        Me.pnlContractConditionsInner.Controls.Add(Me.cboPickDamagesPeriod)
        Me.pnlContractConditionsInner.Controls.Add(Me.cboPickDefectsPeriod)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtRateofDamages)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblDamages)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtAdvancePayment)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtDefectsPeriod)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblMonetarySymbol1)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblMonetarySymbol2)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label19)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtFullRetention)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtHalfRetention)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtContractSum)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label9)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label12)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label10)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label13)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblDefectsPeriod)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label11)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label8)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label17)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label29)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblVAT3)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label26)
        Me.pnlContractConditionsInner.Controls.Add(Me.txtVATRate)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label35)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label18)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblVAT2)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label3)
        Me.pnlContractConditionsInner.Controls.Add(Me.cmdPickEmployer)
        Me.pnlContractConditionsInner.Controls.Add(Me.cmdPickContractor)
        Me.pnlContractConditionsInner.Controls.Add(Me.pbContactsEditContractor)
        Me.pnlContractConditionsInner.Controls.Add(Me.pbContactsEditEmployer)
        Me.pnlContractConditionsInner.Controls.Add(Me.Label4)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblMonetarySymbol8)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblPeriodic)
        Me.pnlContractConditionsInner.Controls.Add(Me.lblStagePayments)
        Me.pnlContractConditionsInner.Location = New System.Drawing.Point(8, 37)
        Me.pnlContractConditionsInner.Name = "pnlContractConditionsInner"
        Me.pnlContractConditionsInner.Size = New System.Drawing.Size(657, 443)
        Me.pnlContractConditionsInner.TabIndex = 94
        '
        'ContractorRequired
        '
        Me.ContractorRequired.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ContractorRequired.ForeColor = System.Drawing.Color.Red
        Me.ContractorRequired.Location = New System.Drawing.Point(3, 34)
        Me.ContractorRequired.Name = "ContractorRequired"
        Me.ContractorRequired.Size = New System.Drawing.Size(8, 13)
        Me.ContractorRequired.TabIndex = 166
        Me.ContractorRequired.Text = "*"
        '
        'EmployerRequired
        '
        Me.EmployerRequired.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EmployerRequired.ForeColor = System.Drawing.Color.Red
        Me.EmployerRequired.Location = New System.Drawing.Point(3, 10)
        Me.EmployerRequired.Name = "EmployerRequired"
        Me.EmployerRequired.Size = New System.Drawing.Size(8, 13)
        Me.EmployerRequired.TabIndex = 165
        Me.EmployerRequired.Text = "*"
        '
        'rdbStaged
        '
        Me.rdbStaged.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbStaged.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbStaged.Location = New System.Drawing.Point(299, 357)
        Me.rdbStaged.Name = "rdbStaged"
        Me.rdbStaged.Size = New System.Drawing.Size(16, 16)
        Me.rdbStaged.TabIndex = 164
        Me.rdbStaged.Visible = False
        '
        'rdbPeriodic
        '
        Me.rdbPeriodic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdbPeriodic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbPeriodic.Location = New System.Drawing.Point(108, 355)
        Me.rdbPeriodic.Name = "rdbPeriodic"
        Me.rdbPeriodic.Size = New System.Drawing.Size(16, 16)
        Me.rdbPeriodic.TabIndex = 162
        Me.rdbPeriodic.Visible = False
        '
        'chkVATAltProv
        '
        Me.chkVATAltProv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkVATAltProv.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVATAltProv.Location = New System.Drawing.Point(161, 295)
        Me.chkVATAltProv.Name = "chkVATAltProv"
        Me.chkVATAltProv.Size = New System.Drawing.Size(16, 16)
        Me.chkVATAltProv.TabIndex = 138
        '
        'lblVAT1
        '
        Me.lblVAT1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVAT1.ForeColor = System.Drawing.Color.Black
        Me.lblVAT1.Location = New System.Drawing.Point(10, 295)
        Me.lblVAT1.Name = "lblVAT1"
        Me.lblVAT1.Size = New System.Drawing.Size(143, 16)
        Me.lblVAT1.TabIndex = 44
        Me.lblVAT1.Text = "VAT alternative provisions:"
        '
        'chkRetentionBond
        '
        Me.chkRetentionBond.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRetentionBond.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRetentionBond.Location = New System.Drawing.Point(161, 297)
        Me.chkRetentionBond.Name = "chkRetentionBond"
        Me.chkRetentionBond.Size = New System.Drawing.Size(16, 16)
        Me.chkRetentionBond.TabIndex = 160
        Me.chkRetentionBond.Visible = False
        '
        'cmdOrigCompletionDate
        '
        Me.cmdOrigCompletionDate.CustomFormat = " "
        Me.cmdOrigCompletionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdOrigCompletionDate.Location = New System.Drawing.Point(141, 205)
        Me.cmdOrigCompletionDate.Name = "cmdOrigCompletionDate"
        Me.cmdOrigCompletionDate.Size = New System.Drawing.Size(162, 20)
        Me.cmdOrigCompletionDate.TabIndex = 132
        '
        'cmdDateOfPossession
        '
        Me.cmdDateOfPossession.CustomFormat = " "
        Me.cmdDateOfPossession.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdDateOfPossession.Location = New System.Drawing.Point(141, 181)
        Me.cmdDateOfPossession.Name = "cmdDateOfPossession"
        Me.cmdDateOfPossession.Size = New System.Drawing.Size(162, 20)
        Me.cmdDateOfPossession.TabIndex = 131
        '
        'cmdBaseDate
        '
        Me.cmdBaseDate.CustomFormat = " "
        Me.cmdBaseDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdBaseDate.Location = New System.Drawing.Point(141, 157)
        Me.cmdBaseDate.Name = "cmdBaseDate"
        Me.cmdBaseDate.Size = New System.Drawing.Size(162, 20)
        Me.cmdBaseDate.TabIndex = 130
        '
        'cmdCommissionDate
        '
        Me.cmdCommissionDate.CustomFormat = " "
        Me.cmdCommissionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdCommissionDate.Location = New System.Drawing.Point(141, 133)
        Me.cmdCommissionDate.Name = "cmdCommissionDate"
        Me.cmdCommissionDate.Size = New System.Drawing.Size(162, 20)
        Me.cmdCommissionDate.TabIndex = 129
        '
        'cmdContractDated
        '
        Me.cmdContractDated.CustomFormat = " "
        Me.cmdContractDated.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdContractDated.Location = New System.Drawing.Point(141, 109)
        Me.cmdContractDated.Name = "cmdContractDated"
        Me.cmdContractDated.Size = New System.Drawing.Size(162, 20)
        Me.cmdContractDated.TabIndex = 128
        '
        'lblNA
        '
        Me.lblNA.Enabled = False
        Me.lblNA.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNA.ForeColor = System.Drawing.Color.Black
        Me.lblNA.Location = New System.Drawing.Point(10, 408)
        Me.lblNA.Name = "lblNA"
        Me.lblNA.Size = New System.Drawing.Size(146, 16)
        Me.lblNA.TabIndex = 159
        Me.lblNA.Text = "VAT only applies to JCT98"
        Me.lblNA.Visible = False
        '
        'lblProRata
        '
        Me.lblProRata.Location = New System.Drawing.Point(215, 279)
        Me.lblProRata.Name = "lblProRata"
        Me.lblProRata.Size = New System.Drawing.Size(100, 16)
        Me.lblProRata.TabIndex = 158
        Me.lblProRata.Text = "or pro-rata thereto"
        '
        'lblDays
        '
        Me.lblDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDays.ForeColor = System.Drawing.Color.Black
        Me.lblDays.Location = New System.Drawing.Point(252, 386)
        Me.lblDays.Name = "lblDays"
        Me.lblDays.Size = New System.Drawing.Size(52, 16)
        Me.lblDays.TabIndex = 157
        Me.lblDays.Text = "(days)"
        '
        'txtPeriodFinalPayment
        '
        Me.txtPeriodFinalPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriodFinalPayment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPeriodFinalPayment.Location = New System.Drawing.Point(215, 384)
        Me.txtPeriodFinalPayment.MaxLength = 20
        Me.txtPeriodFinalPayment.Name = "txtPeriodFinalPayment"
        Me.txtPeriodFinalPayment.Size = New System.Drawing.Size(32, 20)
        Me.txtPeriodFinalPayment.TabIndex = 137
        Me.txtPeriodFinalPayment.Text = "14"
        Me.txtPeriodFinalPayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFinalPaymentHint
        '
        Me.lblFinalPaymentHint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinalPaymentHint.ForeColor = System.Drawing.Color.Black
        Me.lblFinalPaymentHint.Location = New System.Drawing.Point(10, 374)
        Me.lblFinalPaymentHint.Name = "lblFinalPaymentHint"
        Me.lblFinalPaymentHint.Size = New System.Drawing.Size(168, 32)
        Me.lblFinalPaymentHint.TabIndex = 155
        Me.lblFinalPaymentHint.Text = "Time period allowed for final payment of payment certificates:"
        '
        'cboPickDamagesPeriod
        '
        Me.cboPickDamagesPeriod.Location = New System.Drawing.Point(214, 257)
        Me.cboPickDamagesPeriod.Name = "cboPickDamagesPeriod"
        Me.cboPickDamagesPeriod.Size = New System.Drawing.Size(88, 22)
        Me.cboPickDamagesPeriod.TabIndex = 136
        '
        'cboPickDefectsPeriod
        '
        Me.cboPickDefectsPeriod.Location = New System.Drawing.Point(214, 232)
        Me.cboPickDefectsPeriod.Name = "cboPickDefectsPeriod"
        Me.cboPickDefectsPeriod.Size = New System.Drawing.Size(88, 22)
        Me.cboPickDefectsPeriod.TabIndex = 134
        '
        'txtRateofDamages
        '
        Me.txtRateofDamages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRateofDamages.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRateofDamages.Location = New System.Drawing.Point(141, 256)
        Me.txtRateofDamages.MaxLength = 20
        Me.txtRateofDamages.Name = "txtRateofDamages"
        Me.txtRateofDamages.Size = New System.Drawing.Size(41, 20)
        Me.txtRateofDamages.TabIndex = 135
        Me.txtRateofDamages.Text = "0.00"
        Me.txtRateofDamages.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDamages
        '
        Me.lblDamages.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamages.ForeColor = System.Drawing.Color.Black
        Me.lblDamages.Location = New System.Drawing.Point(10, 260)
        Me.lblDamages.Name = "lblDamages"
        Me.lblDamages.Size = New System.Drawing.Size(96, 16)
        Me.lblDamages.TabIndex = 48
        Me.lblDamages.Text = "Rate of damages:"
        '
        'txtAdvancePayment
        '
        Me.txtAdvancePayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvancePayment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvancePayment.Location = New System.Drawing.Point(141, 86)
        Me.txtAdvancePayment.MaxLength = 20
        Me.txtAdvancePayment.Name = "txtAdvancePayment"
        Me.txtAdvancePayment.Size = New System.Drawing.Size(162, 20)
        Me.txtAdvancePayment.TabIndex = 127
        Me.txtAdvancePayment.Text = "0.00"
        Me.txtAdvancePayment.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDefectsPeriod
        '
        Me.txtDefectsPeriod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDefectsPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDefectsPeriod.Location = New System.Drawing.Point(141, 231)
        Me.txtDefectsPeriod.MaxLength = 20
        Me.txtDefectsPeriod.Name = "txtDefectsPeriod"
        Me.txtDefectsPeriod.Size = New System.Drawing.Size(41, 20)
        Me.txtDefectsPeriod.TabIndex = 133
        Me.txtDefectsPeriod.Tag = "Defects liability period"
        Me.txtDefectsPeriod.Text = "0"
        Me.txtDefectsPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMonetarySymbol1
        '
        Me.lblMonetarySymbol1.Location = New System.Drawing.Point(128, 88)
        Me.lblMonetarySymbol1.Name = "lblMonetarySymbol1"
        Me.lblMonetarySymbol1.Size = New System.Drawing.Size(8, 16)
        Me.lblMonetarySymbol1.TabIndex = 91
        Me.lblMonetarySymbol1.Text = "£"
        '
        'lblMonetarySymbol2
        '
        Me.lblMonetarySymbol2.Location = New System.Drawing.Point(128, 65)
        Me.lblMonetarySymbol2.Name = "lblMonetarySymbol2"
        Me.lblMonetarySymbol2.Size = New System.Drawing.Size(8, 16)
        Me.lblMonetarySymbol2.TabIndex = 90
        Me.lblMonetarySymbol2.Text = "£"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(10, 313)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 16)
        Me.Label19.TabIndex = 59
        Me.Label19.Text = "Full retention:"
        '
        'txtFullRetention
        '
        Me.txtFullRetention.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFullRetention.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFullRetention.Location = New System.Drawing.Point(214, 310)
        Me.txtFullRetention.MaxLength = 20
        Me.txtFullRetention.Name = "txtFullRetention"
        Me.txtFullRetention.Size = New System.Drawing.Size(88, 20)
        Me.txtFullRetention.TabIndex = 140
        Me.txtFullRetention.Text = "0.00"
        Me.txtFullRetention.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHalfRetention
        '
        Me.txtHalfRetention.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHalfRetention.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHalfRetention.Location = New System.Drawing.Point(214, 333)
        Me.txtHalfRetention.MaxLength = 20
        Me.txtHalfRetention.Name = "txtHalfRetention"
        Me.txtHalfRetention.Size = New System.Drawing.Size(88, 20)
        Me.txtHalfRetention.TabIndex = 141
        Me.txtHalfRetention.Text = "0.00"
        Me.txtHalfRetention.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtContractSum
        '
        Me.txtContractSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContractSum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContractSum.Location = New System.Drawing.Point(141, 63)
        Me.txtContractSum.MaxLength = 20
        Me.txtContractSum.Name = "txtContractSum"
        Me.txtContractSum.Size = New System.Drawing.Size(162, 20)
        Me.txtContractSum.TabIndex = 126
        Me.txtContractSum.Text = "0.00"
        Me.txtContractSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(10, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 16)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Contract sum:"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(10, 160)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(136, 16)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Base date:"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(10, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(136, 16)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Commission date:"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(10, 208)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(136, 16)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "Original completion date:"
        '
        'lblDefectsPeriod
        '
        Me.lblDefectsPeriod.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDefectsPeriod.ForeColor = System.Drawing.Color.Black
        Me.lblDefectsPeriod.Location = New System.Drawing.Point(10, 231)
        Me.lblDefectsPeriod.Name = "lblDefectsPeriod"
        Me.lblDefectsPeriod.Size = New System.Drawing.Size(116, 29)
        Me.lblDefectsPeriod.TabIndex = 26
        Me.lblDefectsPeriod.Text = "Defects liability period:"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(10, 184)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 16)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Date of possession:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(10, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(136, 16)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Contract dated:"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(300, 331)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 24)
        Me.Label17.TabIndex = 76
        Me.Label17.Text = "%"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(300, 307)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 24)
        Me.Label29.TabIndex = 77
        Me.Label29.Text = "%"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVAT3
        '
        Me.lblVAT3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVAT3.ForeColor = System.Drawing.Color.Black
        Me.lblVAT3.Location = New System.Drawing.Point(302, 405)
        Me.lblVAT3.Name = "lblVAT3"
        Me.lblVAT3.Size = New System.Drawing.Size(17, 24)
        Me.lblVAT3.TabIndex = 78
        Me.lblVAT3.Text = "%"
        Me.lblVAT3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(185, 256)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 16)
        Me.Label26.TabIndex = 50
        Me.Label26.Text = "per"
        '
        'txtVATRate
        '
        Me.txtVATRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVATRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVATRate.Location = New System.Drawing.Point(214, 408)
        Me.txtVATRate.MaxLength = 20
        Me.txtVATRate.Name = "txtVATRate"
        Me.txtVATRate.Size = New System.Drawing.Size(87, 20)
        Me.txtVATRate.TabIndex = 139
        Me.txtVATRate.Text = "0.00"
        Me.txtVATRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(10, 88)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(144, 16)
        Me.Label35.TabIndex = 75
        Me.Label35.Text = "Advance payment:"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(10, 331)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(184, 16)
        Me.Label18.TabIndex = 58
        Me.Label18.Text = "Retention post practical completion:"
        '
        'lblVAT2
        '
        Me.lblVAT2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVAT2.ForeColor = System.Drawing.Color.Black
        Me.lblVAT2.Location = New System.Drawing.Point(160, 408)
        Me.lblVAT2.Name = "lblVAT2"
        Me.lblVAT2.Size = New System.Drawing.Size(32, 16)
        Me.lblVAT2.TabIndex = 47
        Me.lblVAT2.Text = "at"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(10, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 53
        Me.Label3.Text = "Employer:"
        '
        'cmdPickEmployer
        '
        Me.cmdPickEmployer.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmdPickEmployer.Location = New System.Drawing.Point(141, 8)
        Me.cmdPickEmployer.Name = "cmdPickEmployer"
        Me.cmdPickEmployer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickEmployer.Size = New System.Drawing.Size(162, 21)
        Me.cmdPickEmployer.TabIndex = 124
        '
        'cmdPickContractor
        '
        Me.cmdPickContractor.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmdPickContractor.Location = New System.Drawing.Point(141, 32)
        Me.cmdPickContractor.Name = "cmdPickContractor"
        Me.cmdPickContractor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickContractor.Size = New System.Drawing.Size(162, 21)
        Me.cmdPickContractor.TabIndex = 125
        '
        'pbContactsEditContractor
        '
        Me.pbContactsEditContractor.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbContactsEditContractor.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbContactsEditContractor.ForeColor = System.Drawing.Color.Black
        Me.pbContactsEditContractor.Location = New System.Drawing.Point(304, 32)
        Me.pbContactsEditContractor.Name = "pbContactsEditContractor"
        Me.pbContactsEditContractor.Size = New System.Drawing.Size(22, 22)
        Me.pbContactsEditContractor.TabIndex = 86
        Me.pbContactsEditContractor.TabStop = False
        '
        'pbContactsEditEmployer
        '
        Me.pbContactsEditEmployer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pbContactsEditEmployer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pbContactsEditEmployer.ForeColor = System.Drawing.Color.Black
        Me.pbContactsEditEmployer.Location = New System.Drawing.Point(304, 8)
        Me.pbContactsEditEmployer.Name = "pbContactsEditEmployer"
        Me.pbContactsEditEmployer.Size = New System.Drawing.Size(22, 22)
        Me.pbContactsEditEmployer.TabIndex = 93
        Me.pbContactsEditEmployer.TabStop = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(10, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Contractor:"
        '
        'lblMonetarySymbol8
        '
        Me.lblMonetarySymbol8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol8.ForeColor = System.Drawing.Color.Black
        Me.lblMonetarySymbol8.Location = New System.Drawing.Point(128, 258)
        Me.lblMonetarySymbol8.Name = "lblMonetarySymbol8"
        Me.lblMonetarySymbol8.Size = New System.Drawing.Size(8, 16)
        Me.lblMonetarySymbol8.TabIndex = 154
        Me.lblMonetarySymbol8.Text = "£"
        '
        'lblPeriodic
        '
        Me.lblPeriodic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeriodic.ForeColor = System.Drawing.Color.Black
        Me.lblPeriodic.Location = New System.Drawing.Point(10, 356)
        Me.lblPeriodic.Name = "lblPeriodic"
        Me.lblPeriodic.Size = New System.Drawing.Size(122, 16)
        Me.lblPeriodic.TabIndex = 161
        Me.lblPeriodic.Text = "Periodic Payments:"
        Me.lblPeriodic.Visible = False
        '
        'lblStagePayments
        '
        Me.lblStagePayments.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStagePayments.ForeColor = System.Drawing.Color.Black
        Me.lblStagePayments.Location = New System.Drawing.Point(202, 358)
        Me.lblStagePayments.Name = "lblStagePayments"
        Me.lblStagePayments.Size = New System.Drawing.Size(110, 16)
        Me.lblStagePayments.TabIndex = 163
        Me.lblStagePayments.Text = "Staged payments:"
        Me.lblStagePayments.Visible = False
        '
        'pnlWorks
        '
        Me.pnlWorks.BackColor = System.Drawing.Color.White
        Me.pnlWorks.Controls.Add(Me.pnlWorksInner)
        Me.pnlWorks.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlWorks.Location = New System.Drawing.Point(0, 286)
        Me.pnlWorks.Name = "pnlWorks"
        Me.pnlWorks.Size = New System.Drawing.Size(668, 178)
        Me.pnlWorks.TabIndex = 76
        '
        'pnlWorksInner
        '
        Me.pnlWorksInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlWorksInner.Controls.Add(Me.txtWorksAddr5)
        Me.pnlWorksInner.Controls.Add(Me.lblWorksHeading)
        Me.pnlWorksInner.Controls.Add(Me.txtEmail)
        Me.pnlWorksInner.Controls.Add(Me.Label20)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksFaxNo)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksDesc)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksPhoneNo)
        Me.pnlWorksInner.Controls.Add(Me.Label31)
        Me.pnlWorksInner.Controls.Add(Me.Label30)
        Me.pnlWorksInner.Controls.Add(Me.Label6)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksAddr4)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksPostCode)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksAddr3)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksAddr1)
        Me.pnlWorksInner.Controls.Add(Me.txtWorksAddr2)
        Me.pnlWorksInner.Controls.Add(Me.Label1)
        Me.pnlWorksInner.Controls.Add(Me.Label7)
        Me.pnlWorksInner.Location = New System.Drawing.Point(0, 1)
        Me.pnlWorksInner.Name = "pnlWorksInner"
        Me.pnlWorksInner.Size = New System.Drawing.Size(668, 171)
        Me.pnlWorksInner.TabIndex = 95
        '
        'txtWorksAddr5
        '
        Me.txtWorksAddr5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksAddr5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksAddr5.Location = New System.Drawing.Point(414, 121)
        Me.txtWorksAddr5.MaxLength = 80
        Me.txtWorksAddr5.Name = "txtWorksAddr5"
        Me.txtWorksAddr5.Size = New System.Drawing.Size(235, 20)
        Me.txtWorksAddr5.TabIndex = 123
        Me.txtWorksAddr5.WordWrap = False
        '
        'lblWorksHeading
        '
        Me.lblWorksHeading.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lblWorksHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.lblWorksHeading.Location = New System.Drawing.Point(17, 9)
        Me.lblWorksHeading.Name = "lblWorksHeading"
        Me.lblWorksHeading.Size = New System.Drawing.Size(312, 16)
        Me.lblWorksHeading.TabIndex = 126
        Me.lblWorksHeading.Text = "Works"
        '
        'txtEmail
        '
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(120, 146)
        Me.txtEmail.MaxLength = 255
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(191, 20)
        Me.txtEmail.TabIndex = 118
        Me.txtEmail.WordWrap = False
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(17, 150)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(128, 12)
        Me.Label20.TabIndex = 124
        Me.Label20.Text = "E-mail:"
        '
        'txtWorksFaxNo
        '
        Me.txtWorksFaxNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksFaxNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksFaxNo.Location = New System.Drawing.Point(120, 121)
        Me.txtWorksFaxNo.MaxLength = 15
        Me.txtWorksFaxNo.Name = "txtWorksFaxNo"
        Me.txtWorksFaxNo.Size = New System.Drawing.Size(191, 20)
        Me.txtWorksFaxNo.TabIndex = 117
        Me.txtWorksFaxNo.WordWrap = False
        '
        'txtWorksDesc
        '
        Me.txtWorksDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksDesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksDesc.Location = New System.Drawing.Point(120, 27)
        Me.txtWorksDesc.MaxLength = 120
        Me.txtWorksDesc.Multiline = True
        Me.txtWorksDesc.Name = "txtWorksDesc"
        Me.txtWorksDesc.Size = New System.Drawing.Size(191, 65)
        Me.txtWorksDesc.TabIndex = 115
        '
        'txtWorksPhoneNo
        '
        Me.txtWorksPhoneNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksPhoneNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksPhoneNo.Location = New System.Drawing.Point(120, 96)
        Me.txtWorksPhoneNo.MaxLength = 15
        Me.txtWorksPhoneNo.Name = "txtWorksPhoneNo"
        Me.txtWorksPhoneNo.Size = New System.Drawing.Size(191, 20)
        Me.txtWorksPhoneNo.TabIndex = 116
        Me.txtWorksPhoneNo.WordWrap = False
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(16, 100)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(128, 12)
        Me.Label31.TabIndex = 57
        Me.Label31.Text = "Telephone:"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(16, 125)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(128, 12)
        Me.Label30.TabIndex = 56
        Me.Label30.Text = "Fax:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 12)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Description:"
        '
        'txtWorksAddr4
        '
        Me.txtWorksAddr4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksAddr4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksAddr4.Location = New System.Drawing.Point(414, 97)
        Me.txtWorksAddr4.MaxLength = 80
        Me.txtWorksAddr4.Name = "txtWorksAddr4"
        Me.txtWorksAddr4.Size = New System.Drawing.Size(235, 20)
        Me.txtWorksAddr4.TabIndex = 122
        Me.txtWorksAddr4.WordWrap = False
        '
        'txtWorksPostCode
        '
        Me.txtWorksPostCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksPostCode.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksPostCode.Location = New System.Drawing.Point(414, 146)
        Me.txtWorksPostCode.MaxLength = 8
        Me.txtWorksPostCode.Name = "txtWorksPostCode"
        Me.txtWorksPostCode.Size = New System.Drawing.Size(101, 20)
        Me.txtWorksPostCode.TabIndex = 124
        Me.txtWorksPostCode.WordWrap = False
        '
        'txtWorksAddr3
        '
        Me.txtWorksAddr3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksAddr3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksAddr3.Location = New System.Drawing.Point(414, 72)
        Me.txtWorksAddr3.MaxLength = 80
        Me.txtWorksAddr3.Name = "txtWorksAddr3"
        Me.txtWorksAddr3.Size = New System.Drawing.Size(235, 20)
        Me.txtWorksAddr3.TabIndex = 121
        Me.txtWorksAddr3.WordWrap = False
        '
        'txtWorksAddr1
        '
        Me.txtWorksAddr1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksAddr1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksAddr1.Location = New System.Drawing.Point(414, 25)
        Me.txtWorksAddr1.MaxLength = 80
        Me.txtWorksAddr1.Name = "txtWorksAddr1"
        Me.txtWorksAddr1.Size = New System.Drawing.Size(235, 20)
        Me.txtWorksAddr1.TabIndex = 119
        Me.txtWorksAddr1.WordWrap = False
        '
        'txtWorksAddr2
        '
        Me.txtWorksAddr2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksAddr2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksAddr2.Location = New System.Drawing.Point(414, 48)
        Me.txtWorksAddr2.MaxLength = 80
        Me.txtWorksAddr2.Name = "txtWorksAddr2"
        Me.txtWorksAddr2.Size = New System.Drawing.Size(235, 20)
        Me.txtWorksAddr2.TabIndex = 120
        Me.txtWorksAddr2.WordWrap = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(340, 150)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 12)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Post code:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(340, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Address:"
        '
        'pnlOptions
        '
        Me.pnlOptions.BackColor = System.Drawing.Color.White
        Me.pnlOptions.Controls.Add(Me.pnlOptionsInner)
        Me.pnlOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOptions.Location = New System.Drawing.Point(0, 120)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(668, 166)
        Me.pnlOptions.TabIndex = 75
        '
        'pnlOptionsInner
        '
        Me.pnlOptionsInner.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlOptionsInner.Controls.Add(Me.txtLogoLocation)
        Me.pnlOptionsInner.Controls.Add(Me.txtOutputLocation)
        Me.pnlOptionsInner.Controls.Add(Me.lblOptionsHeading)
        Me.pnlOptionsInner.Controls.Add(Me.cmdFormLogoPath)
        Me.pnlOptionsInner.Controls.Add(Me.cboLogoOption)
        Me.pnlOptionsInner.Controls.Add(Me.Label22)
        Me.pnlOptionsInner.Controls.Add(Me.cboCurrency)
        Me.pnlOptionsInner.Controls.Add(Me.Label14)
        Me.pnlOptionsInner.Controls.Add(Me.Label21)
        Me.pnlOptionsInner.Controls.Add(Me.cmdOutputLocation)
        Me.pnlOptionsInner.Controls.Add(Me.Label24)
        Me.pnlOptionsInner.Location = New System.Drawing.Point(0, 5)
        Me.pnlOptionsInner.Name = "pnlOptionsInner"
        Me.pnlOptionsInner.Size = New System.Drawing.Size(668, 157)
        Me.pnlOptionsInner.TabIndex = 96
        '
        'txtLogoLocation
        '
        Me.txtLogoLocation.BackColor = System.Drawing.Color.White
        Me.txtLogoLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLogoLocation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogoLocation.Location = New System.Drawing.Point(222, 99)
        Me.txtLogoLocation.MaxLength = 80
        Me.txtLogoLocation.Name = "txtLogoLocation"
        Me.txtLogoLocation.ReadOnly = True
        Me.txtLogoLocation.Size = New System.Drawing.Size(375, 20)
        Me.txtLogoLocation.TabIndex = 120
        Me.txtLogoLocation.WordWrap = False
        '
        'txtOutputLocation
        '
        Me.txtOutputLocation.BackColor = System.Drawing.Color.White
        Me.txtOutputLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOutputLocation.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutputLocation.Location = New System.Drawing.Point(119, 128)
        Me.txtOutputLocation.MaxLength = 80
        Me.txtOutputLocation.Name = "txtOutputLocation"
        Me.txtOutputLocation.ReadOnly = True
        Me.txtOutputLocation.Size = New System.Drawing.Size(478, 20)
        Me.txtOutputLocation.TabIndex = 119
        Me.txtOutputLocation.WordWrap = False
        '
        'lblOptionsHeading
        '
        Me.lblOptionsHeading.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOptionsHeading.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Bold)
        Me.lblOptionsHeading.ForeColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(43, Byte), Integer), CType(CType(95, Byte), Integer))
        Me.lblOptionsHeading.Location = New System.Drawing.Point(17, 10)
        Me.lblOptionsHeading.Name = "lblOptionsHeading"
        Me.lblOptionsHeading.Size = New System.Drawing.Size(312, 16)
        Me.lblOptionsHeading.TabIndex = 114
        Me.lblOptionsHeading.Text = "Options"
        '
        'cmdFormLogoPath
        '
        Me.cmdFormLogoPath.Location = New System.Drawing.Point(599, 99)
        Me.cmdFormLogoPath.Name = "cmdFormLogoPath"
        Me.cmdFormLogoPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdFormLogoPath.Size = New System.Drawing.Size(27, 20)
        Me.cmdFormLogoPath.TabIndex = 112
        Me.cmdFormLogoPath.Text = "..."
        Me.cmdFormLogoPath.Visible = False
        '
        'cboLogoOption
        '
        Me.cboLogoOption.Location = New System.Drawing.Point(120, 99)
        Me.cboLogoOption.Name = "cboLogoOption"
        Me.cboLogoOption.Size = New System.Drawing.Size(96, 22)
        Me.cboLogoOption.TabIndex = 111
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(17, 103)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 16)
        Me.Label22.TabIndex = 103
        Me.Label22.Text = "Form logo:"
        '
        'cboCurrency
        '
        Me.cboCurrency.Location = New System.Drawing.Point(120, 72)
        Me.cboCurrency.Name = "cboCurrency"
        Me.cboCurrency.Size = New System.Drawing.Size(96, 22)
        Me.cboCurrency.TabIndex = 110
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(17, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 16)
        Me.Label14.TabIndex = 101
        Me.Label14.Text = "Currency:"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(17, 128)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(96, 16)
        Me.Label21.TabIndex = 100
        Me.Label21.Text = "Output location:"
        '
        'cmdOutputLocation
        '
        Me.cmdOutputLocation.Location = New System.Drawing.Point(599, 128)
        Me.cmdOutputLocation.Name = "cmdOutputLocation"
        Me.cmdOutputLocation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOutputLocation.Size = New System.Drawing.Size(27, 20)
        Me.cmdOutputLocation.TabIndex = 113
        Me.cmdOutputLocation.Text = "..."
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(17, 34)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(538, 31)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "The following options are specific to this job only. To change the default option" & _
            "s for new jobs, please use the options menu under Tools > Options, or consult the" & _
            " help documentation."
        '
        'pnlJobDetails
        '
        Me.pnlJobDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlJobDetails.Controls.Add(Me.OtherRequired)
        Me.pnlJobDetails.Controls.Add(Me.JobRefRequired)
        Me.pnlJobDetails.Controls.Add(Me.JobTitleRequired)
        Me.pnlJobDetails.Controls.Add(Me.formOfContractRequired)
        Me.pnlJobDetails.Controls.Add(Me.Label23)
        Me.pnlJobDetails.Controls.Add(Me.Label25)
        Me.pnlJobDetails.Controls.Add(Me.cboContractRevision)
        Me.pnlJobDetails.Controls.Add(Me.txtOther)
        Me.pnlJobDetails.Controls.Add(Me.lblOther)
        Me.pnlJobDetails.Controls.Add(Me.cmdPickContractForm)
        Me.pnlJobDetails.Controls.Add(Me.txtJobRef)
        Me.pnlJobDetails.Controls.Add(Me.txtWorksShortDesc)
        Me.pnlJobDetails.Controls.Add(Me.Label5)
        Me.pnlJobDetails.Controls.Add(Me.Label2)
        Me.pnlJobDetails.Controls.Add(Me.Label16)
        Me.pnlJobDetails.Controls.Add(Me.cmdJobInProgress)
        Me.pnlJobDetails.Controls.Add(Me.Label27)
        Me.pnlJobDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlJobDetails.Location = New System.Drawing.Point(0, 0)
        Me.pnlJobDetails.Name = "pnlJobDetails"
        Me.pnlJobDetails.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlJobDetails.Size = New System.Drawing.Size(668, 120)
        Me.pnlJobDetails.TabIndex = 73
        '
        'OtherRequired
        '
        Me.OtherRequired.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OtherRequired.ForeColor = System.Drawing.Color.Red
        Me.OtherRequired.Location = New System.Drawing.Point(10, 66)
        Me.OtherRequired.Name = "OtherRequired"
        Me.OtherRequired.Size = New System.Drawing.Size(8, 13)
        Me.OtherRequired.TabIndex = 164
        Me.OtherRequired.Text = "*"
        '
        'JobRefRequired
        '
        Me.JobRefRequired.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobRefRequired.ForeColor = System.Drawing.Color.Red
        Me.JobRefRequired.Location = New System.Drawing.Point(330, 65)
        Me.JobRefRequired.Name = "JobRefRequired"
        Me.JobRefRequired.Size = New System.Drawing.Size(8, 13)
        Me.JobRefRequired.TabIndex = 163
        Me.JobRefRequired.Text = "*"
        '
        'JobTitleRequired
        '
        Me.JobTitleRequired.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobTitleRequired.ForeColor = System.Drawing.Color.Red
        Me.JobTitleRequired.Location = New System.Drawing.Point(330, 39)
        Me.JobTitleRequired.Name = "JobTitleRequired"
        Me.JobTitleRequired.Size = New System.Drawing.Size(8, 13)
        Me.JobTitleRequired.TabIndex = 162
        Me.JobTitleRequired.Text = "*"
        '
        'formOfContractRequired
        '
        Me.formOfContractRequired.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.formOfContractRequired.ForeColor = System.Drawing.Color.Red
        Me.formOfContractRequired.Location = New System.Drawing.Point(10, 39)
        Me.formOfContractRequired.Name = "formOfContractRequired"
        Me.formOfContractRequired.Size = New System.Drawing.Size(8, 13)
        Me.formOfContractRequired.TabIndex = 161
        Me.formOfContractRequired.Text = "*"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Red
        Me.Label23.Location = New System.Drawing.Point(89, 14)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(8, 13)
        Me.Label23.TabIndex = 158
        Me.Label23.Text = "*"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label25.Location = New System.Drawing.Point(97, 11)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(93, 16)
        Me.Label25.TabIndex = 160
        Me.Label25.Text = ") are required"
        '
        'cboContractRevision
        '
        Me.cboContractRevision.BackColor = System.Drawing.Color.White
        Me.cboContractRevision.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboContractRevision.FormattingEnabled = True
        Me.cboContractRevision.Location = New System.Drawing.Point(152, 62)
        Me.cboContractRevision.Name = "cboContractRevision"
        Me.cboContractRevision.Size = New System.Drawing.Size(159, 22)
        Me.cboContractRevision.TabIndex = 101
        '
        'txtOther
        '
        Me.txtOther.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtOther.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOther.Location = New System.Drawing.Point(152, 62)
        Me.txtOther.MaxLength = 20
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(159, 20)
        Me.txtOther.TabIndex = 104
        Me.txtOther.Visible = False
        Me.txtOther.WordWrap = False
        '
        'lblOther
        '
        Me.lblOther.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOther.ForeColor = System.Drawing.Color.Black
        Me.lblOther.Location = New System.Drawing.Point(16, 67)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(136, 16)
        Me.lblOther.TabIndex = 101
        Me.lblOther.Text = "Other (Please specify):"
        Me.lblOther.Visible = False
        '
        'cmdPickContractForm
        '
        Me.cmdPickContractForm.BackColor = System.Drawing.Color.White
        Me.cmdPickContractForm.Location = New System.Drawing.Point(152, 36)
        Me.cmdPickContractForm.Name = "cmdPickContractForm"
        Me.cmdPickContractForm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPickContractForm.Size = New System.Drawing.Size(159, 22)
        Me.cmdPickContractForm.TabIndex = 100
        '
        'txtJobRef
        '
        Me.txtJobRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtJobRef.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJobRef.Location = New System.Drawing.Point(437, 64)
        Me.txtJobRef.MaxLength = 20
        Me.txtJobRef.Name = "txtJobRef"
        Me.txtJobRef.Size = New System.Drawing.Size(212, 20)
        Me.txtJobRef.TabIndex = 103
        Me.txtJobRef.WordWrap = False
        '
        'txtWorksShortDesc
        '
        Me.txtWorksShortDesc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorksShortDesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWorksShortDesc.Location = New System.Drawing.Point(437, 38)
        Me.txtWorksShortDesc.MaxLength = 80
        Me.txtWorksShortDesc.Name = "txtWorksShortDesc"
        Me.txtWorksShortDesc.Size = New System.Drawing.Size(212, 20)
        Me.txtWorksShortDesc.TabIndex = 102
        Me.txtWorksShortDesc.WordWrap = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(337, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Job title:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(337, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Job reference:"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(16, 38)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(136, 16)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Form of contract:"
        '
        'cmdJobInProgress
        '
        Me.cmdJobInProgress.AutoEllipsis = True
        Me.cmdJobInProgress.BackColor = System.Drawing.SystemColors.Control
        Me.cmdJobInProgress.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdJobInProgress.Location = New System.Drawing.Point(542, 94)
        Me.cmdJobInProgress.Name = "cmdJobInProgress"
        Me.cmdJobInProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdJobInProgress.Size = New System.Drawing.Size(114, 20)
        Me.cmdJobInProgress.TabIndex = 109
        Me.cmdJobInProgress.Text = "Job In Progress..."
        Me.cmdJobInProgress.UseVisualStyleBackColor = False
        Me.cmdJobInProgress.Visible = False
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Label27.Location = New System.Drawing.Point(16, 11)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(78, 16)
        Me.Label27.TabIndex = 159
        Me.Label27.Text = "Fields with a ("
        '
        'pnlToolBar
        '
        Me.pnlToolBar.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.pnlToolBar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlToolBar.Controls.Add(Me.cmdSave)
        Me.pnlToolBar.Controls.Add(Me.cmdClose)
        Me.pnlToolBar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlToolBar.Location = New System.Drawing.Point(504, 656)
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.pnlToolBar.Size = New System.Drawing.Size(168, 24)
        Me.pnlToolBar.TabIndex = 76
        '
        'cmdSave
        '
        Me.cmdSave.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.White
        Me.cmdSave.Location = New System.Drawing.Point(-10, 0)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(88, 21)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "Save"
        '
        'cmdClose
        '
        Me.cmdClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Location = New System.Drawing.Point(78, 0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(88, 21)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "Close"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "")
        Me.ImageList1.Images.SetKeyName(3, "")
        '
        'ofdLogoLocation
        '
        Me.ofdLogoLocation.AddExtension = False
        Me.ofdLogoLocation.Filter = "Image Files (*.bmp, *.gif, *.jpg, *.jpeg, *.png, *.emf, *.wmf)|*.bmp;*.gif;*.jpg;" & _
            "*.jpeg;*.png;*.emf; *.wmf"
        Me.ofdLogoLocation.InitialDirectory = "c:\"
        Me.ofdLogoLocation.Title = "Logo file location"
        '
        'frmEditorJobDetails
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(668, 955)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlToolBar)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1000, 1000)
        Me.Name = "frmEditorJobDetails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "New Job"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMainInner.ResumeLayout(False)
        Me.pnlContractConditions.ResumeLayout(False)
        Me.pnlCurrentStatus.ResumeLayout(False)
        Me.pnlContractConditionsInner.ResumeLayout(False)
        Me.pnlContractConditionsInner.PerformLayout()
        CType(Me.pbContactsEditContractor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbContactsEditEmployer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlWorks.ResumeLayout(False)
        Me.pnlWorksInner.ResumeLayout(False)
        Me.pnlWorksInner.PerformLayout()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptionsInner.ResumeLayout(False)
        Me.pnlOptionsInner.PerformLayout()
        Me.pnlJobDetails.ResumeLayout(False)
        Me.pnlJobDetails.PerformLayout()
        Me.pnlToolBar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
