Partial Class ucNomSubContract
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtNSCWorks = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblMonetarySymbol5 = New System.Windows.Forms.Label()
        Me.txtNSCSum = New System.Windows.Forms.TextBox()
        Me.lblMonetarySymbol1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNominatedSubContractCurrentStatus = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblFormHeading = New System.Windows.Forms.Label()
        Me.pnlMainInner = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblNSCReference = New System.Windows.Forms.Label()
        Me.cmdPickContractor = New VistaStyle.ToolTipComboBox()
        Me.pnlNSCCurrentStatus = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblRevisedEstimatedContractSum = New System.Windows.Forms.Label()
        Me.lblOmissions = New System.Windows.Forms.Label()
        Me.lblAdditions = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblMonetarySymbol4 = New System.Windows.Forms.Label()
        Me.lblMonetarySymbol3 = New System.Windows.Forms.Label()
        Me.lblMonetarySymbol2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblDefectsLiabilityEnd = New System.Windows.Forms.Label()
        Me.lblAmountCertified = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pnlNSCContractConditions = New System.Windows.Forms.Panel()
        Me.txtNSCAdvancePayment = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdActualCompletion = New System.Windows.Forms.DateTimePicker()
        Me.cmdRevisedCompletion = New System.Windows.Forms.DateTimePicker()
        Me.cmdProgrammedCompletion = New System.Windows.Forms.DateTimePicker()
        Me.cmdActualStart = New System.Windows.Forms.DateTimePicker()
        Me.cmdRevisedStart = New System.Windows.Forms.DateTimePicker()
        Me.cmdProgrammedStart = New System.Windows.Forms.DateTimePicker()
        Me.lblNSCContractConditionsHeader = New System.Windows.Forms.Label()
        Me.pnlDivider1 = New System.Windows.Forms.Panel()
        Me.pnlDivider2 = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.cmdRemoveThisNSC = New SynoNia.CAFgen_Button()
        Me.lblNSCRefHeader = New System.Windows.Forms.Label()
        Me.pnlMainInner.SuspendLayout()
        Me.pnlNSCCurrentStatus.SuspendLayout()
        Me.pnlNSCContractConditions.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNSCWorks
        '
        Me.txtNSCWorks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNSCWorks.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNSCWorks.Location = New System.Drawing.Point(136, 32)
        Me.txtNSCWorks.Name = "txtNSCWorks"
        Me.txtNSCWorks.Size = New System.Drawing.Size(408, 20)
        Me.txtNSCWorks.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(16, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 16)
        Me.Label19.TabIndex = 137
        Me.Label19.Text = "NSC works:"
        '
        'lblMonetarySymbol5
        '
        Me.lblMonetarySymbol5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol5.Location = New System.Drawing.Point(144, 32)
        Me.lblMonetarySymbol5.Name = "lblMonetarySymbol5"
        Me.lblMonetarySymbol5.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol5.TabIndex = 134
        Me.lblMonetarySymbol5.Text = "£"
        '
        'txtNSCSum
        '
        Me.txtNSCSum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNSCSum.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNSCSum.Location = New System.Drawing.Point(128, 32)
        Me.txtNSCSum.MaxLength = 20
        Me.txtNSCSum.Name = "txtNSCSum"
        Me.txtNSCSum.Size = New System.Drawing.Size(128, 20)
        Me.txtNSCSum.TabIndex = 0
        '
        'lblMonetarySymbol1
        '
        Me.lblMonetarySymbol1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol1.Location = New System.Drawing.Point(120, 34)
        Me.lblMonetarySymbol1.Name = "lblMonetarySymbol1"
        Me.lblMonetarySymbol1.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol1.TabIndex = 124
        Me.lblMonetarySymbol1.Text = "£"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 120
        Me.Label6.Text = "Amount cert. to date:"
        '
        'lblNominatedSubContractCurrentStatus
        '
        Me.lblNominatedSubContractCurrentStatus.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNominatedSubContractCurrentStatus.ForeColor = System.Drawing.Color.Black
        Me.lblNominatedSubContractCurrentStatus.Location = New System.Drawing.Point(8, 0)
        Me.lblNominatedSubContractCurrentStatus.Name = "lblNominatedSubContractCurrentStatus"
        Me.lblNominatedSubContractCurrentStatus.Size = New System.Drawing.Size(248, 24)
        Me.lblNominatedSubContractCurrentStatus.TabIndex = 119
        Me.lblNominatedSubContractCurrentStatus.Text = "Current Status"
        Me.lblNominatedSubContractCurrentStatus.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 16)
        Me.Label16.TabIndex = 118
        Me.Label16.Text = "Advance payment:"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 200)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(112, 16)
        Me.Label11.TabIndex = 109
        Me.Label11.Text = "Actual completion:"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 176)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 16)
        Me.Label12.TabIndex = 107
        Me.Label12.Text = "Revised completion:"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(144, 16)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "Programmed completion:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 16)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Actual start:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 16)
        Me.Label7.TabIndex = 97
        Me.Label7.Text = "Revised start:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 16)
        Me.Label4.TabIndex = 95
        Me.Label4.Text = "Programmed start:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "NSC contract sum:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 16)
        Me.Label3.TabIndex = 92
        Me.Label3.Text = "NSC name:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(280, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 90
        Me.Label2.Text = "NSC reference:"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(14, 83, 146)
        Me.lblTitle.Location = New System.Drawing.Point(-136, -120)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(238, 24)
        Me.lblTitle.TabIndex = 114
        Me.lblTitle.Text = "New Sub Contract"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'lblFormHeading
        '
        Me.lblFormHeading.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormHeading.ForeColor = System.Drawing.Color.Black
        Me.lblFormHeading.Location = New System.Drawing.Point(16, 8)
        Me.lblFormHeading.Name = "lblFormHeading"
        Me.lblFormHeading.Size = New System.Drawing.Size(304, 24)
        Me.lblFormHeading.TabIndex = 113
        Me.lblFormHeading.Text = "Sub-Contract No:"
        Me.lblFormHeading.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pnlMainInner
        '
        Me.pnlMainInner.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMainInner.Controls.Add(Me.Label15)
        Me.pnlMainInner.Controls.Add(Me.lblNSCReference)
        Me.pnlMainInner.Controls.Add(Me.cmdPickContractor)
        Me.pnlMainInner.Controls.Add(Me.pnlNSCCurrentStatus)
        Me.pnlMainInner.Controls.Add(Me.pnlNSCContractConditions)
        Me.pnlMainInner.Controls.Add(Me.pnlDivider1)
        Me.pnlMainInner.Controls.Add(Me.txtNSCWorks)
        Me.pnlMainInner.Controls.Add(Me.Label19)
        Me.pnlMainInner.Controls.Add(Me.Label3)
        Me.pnlMainInner.Controls.Add(Me.Label2)
        Me.pnlMainInner.Location = New System.Drawing.Point(16, 32)
        Me.pnlMainInner.Name = "pnlMainInner"
        Me.pnlMainInner.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMainInner.Size = New System.Drawing.Size(552, 296)
        Me.pnlMainInner.TabIndex = 141
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(8, 16)
        Me.Label15.TabIndex = 151
        Me.Label15.Text = "*"
        '
        'lblNSCReference
        '
        Me.lblNSCReference.Location = New System.Drawing.Point(360, 8)
        Me.lblNSCReference.Name = "lblNSCReference"
        Me.lblNSCReference.Size = New System.Drawing.Size(184, 16)
        Me.lblNSCReference.TabIndex = 150
        '
        'cmdPickContractor
        '
        Me.cmdPickContractor.Enabled = True
        Me.cmdPickContractor.Location = New System.Drawing.Point(136, 8)
        Me.cmdPickContractor.Name = "cmdPickContractor"
        Me.cmdPickContractor.Size = New System.Drawing.Size(128, 20)
        Me.cmdPickContractor.TabIndex = 0
        '
        'pnlNSCCurrentStatus
        '
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Label20)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Label17)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Panel3)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Panel2)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblNominatedSubContractCurrentStatus)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblRevisedEstimatedContractSum)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblOmissions)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblAdditions)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Label14)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblMonetarySymbol4)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblMonetarySymbol3)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblMonetarySymbol2)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Label9)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Label10)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblDefectsLiabilityEnd)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblAmountCertified)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Label6)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.lblMonetarySymbol5)
        Me.pnlNSCCurrentStatus.Controls.Add(Me.Label18)
        Me.pnlNSCCurrentStatus.Location = New System.Drawing.Point(280, 56)
        Me.pnlNSCCurrentStatus.Name = "pnlNSCCurrentStatus"
        Me.pnlNSCCurrentStatus.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlNSCCurrentStatus.Size = New System.Drawing.Size(264, 232)
        Me.pnlNSCCurrentStatus.TabIndex = 149
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(16, 192)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(8, 16)
        Me.Label20.TabIndex = 156
        Me.Label20.Text = "*"
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(32, 192)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 16)
        Me.Label17.TabIndex = 155
        Me.Label17.Text = "Mandatory field"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(16, 136)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 1)
        Me.Panel3.TabIndex = 148
        Me.Panel3.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(16, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 1)
        Me.Panel2.TabIndex = 147
        Me.Panel2.Visible = False
        '
        'lblRevisedEstimatedContractSum
        '
        Me.lblRevisedEstimatedContractSum.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblRevisedEstimatedContractSum.Location = New System.Drawing.Point(152, 112)
        Me.lblRevisedEstimatedContractSum.Name = "lblRevisedEstimatedContractSum"
        Me.lblRevisedEstimatedContractSum.Size = New System.Drawing.Size(104, 16)
        Me.lblRevisedEstimatedContractSum.TabIndex = 144
        Me.lblRevisedEstimatedContractSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblRevisedEstimatedContractSum.Visible = False
        '
        'lblOmissions
        '
        Me.lblOmissions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblOmissions.Location = New System.Drawing.Point(152, 80)
        Me.lblOmissions.Name = "lblOmissions"
        Me.lblOmissions.Size = New System.Drawing.Size(104, 16)
        Me.lblOmissions.TabIndex = 143
        Me.lblOmissions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOmissions.Visible = False
        '
        'lblAdditions
        '
        Me.lblAdditions.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblAdditions.Location = New System.Drawing.Point(152, 56)
        Me.lblAdditions.Name = "lblAdditions"
        Me.lblAdditions.Size = New System.Drawing.Size(104, 16)
        Me.lblAdditions.TabIndex = 142
        Me.lblAdditions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAdditions.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(16, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 16)
        Me.Label14.TabIndex = 111
        Me.Label14.Text = "Total omissions:"
        Me.Label14.Visible = False
        '
        'lblMonetarySymbol4
        '
        Me.lblMonetarySymbol4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblMonetarySymbol4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol4.Location = New System.Drawing.Point(144, 112)
        Me.lblMonetarySymbol4.Name = "lblMonetarySymbol4"
        Me.lblMonetarySymbol4.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol4.TabIndex = 133
        Me.lblMonetarySymbol4.Text = "£"
        Me.lblMonetarySymbol4.Visible = False
        '
        'lblMonetarySymbol3
        '
        Me.lblMonetarySymbol3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblMonetarySymbol3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol3.Location = New System.Drawing.Point(144, 80)
        Me.lblMonetarySymbol3.Name = "lblMonetarySymbol3"
        Me.lblMonetarySymbol3.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol3.TabIndex = 132
        Me.lblMonetarySymbol3.Text = "£"
        Me.lblMonetarySymbol3.Visible = False
        '
        'lblMonetarySymbol2
        '
        Me.lblMonetarySymbol2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblMonetarySymbol2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol2.Location = New System.Drawing.Point(144, 56)
        Me.lblMonetarySymbol2.Name = "lblMonetarySymbol2"
        Me.lblMonetarySymbol2.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol2.TabIndex = 131
        Me.lblMonetarySymbol2.Text = "£"
        Me.lblMonetarySymbol2.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 112)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 16)
        Me.Label9.TabIndex = 103
        Me.Label9.Text = "Rev. est. contract sum:"
        Me.Label9.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 16)
        Me.Label10.TabIndex = 101
        Me.Label10.Text = "Total additions:"
        Me.Label10.Visible = False
        '
        'lblDefectsLiabilityEnd
        '
        Me.lblDefectsLiabilityEnd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblDefectsLiabilityEnd.Location = New System.Drawing.Point(152, 150)
        Me.lblDefectsLiabilityEnd.Name = "lblDefectsLiabilityEnd"
        Me.lblDefectsLiabilityEnd.Size = New System.Drawing.Size(104, 16)
        Me.lblDefectsLiabilityEnd.TabIndex = 146
        Me.lblDefectsLiabilityEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDefectsLiabilityEnd.Visible = False
        '
        'lblAmountCertified
        '
        Me.lblAmountCertified.Location = New System.Drawing.Point(152, 32)
        Me.lblAmountCertified.Name = "lblAmountCertified"
        Me.lblAmountCertified.Size = New System.Drawing.Size(104, 16)
        Me.lblAmountCertified.TabIndex = 145
        Me.lblAmountCertified.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(16, 152)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(136, 16)
        Me.Label18.TabIndex = 121
        Me.Label18.Text = "Defects liability end date:"
        Me.Label18.Visible = False
        '
        'pnlNSCContractConditions
        '
        Me.pnlNSCContractConditions.BackColor = System.Drawing.Color.White
        Me.pnlNSCContractConditions.Controls.Add(Me.txtNSCAdvancePayment)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label1)
        Me.pnlNSCContractConditions.Controls.Add(Me.cmdActualCompletion)
        Me.pnlNSCContractConditions.Controls.Add(Me.cmdRevisedCompletion)
        Me.pnlNSCContractConditions.Controls.Add(Me.cmdProgrammedCompletion)
        Me.pnlNSCContractConditions.Controls.Add(Me.cmdActualStart)
        Me.pnlNSCContractConditions.Controls.Add(Me.cmdRevisedStart)
        Me.pnlNSCContractConditions.Controls.Add(Me.cmdProgrammedStart)
        Me.pnlNSCContractConditions.Controls.Add(Me.lblNSCContractConditionsHeader)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label16)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label12)
        Me.pnlNSCContractConditions.Controls.Add(Me.txtNSCSum)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label11)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label13)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label8)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label7)
        Me.pnlNSCContractConditions.Controls.Add(Me.lblMonetarySymbol1)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label5)
        Me.pnlNSCContractConditions.Controls.Add(Me.Label4)
        Me.pnlNSCContractConditions.Location = New System.Drawing.Point(8, 56)
        Me.pnlNSCContractConditions.Name = "pnlNSCContractConditions"
        Me.pnlNSCContractConditions.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlNSCContractConditions.Size = New System.Drawing.Size(264, 232)
        Me.pnlNSCContractConditions.TabIndex = 148
        '
        'txtNSCAdvancePayment
        '
        Me.txtNSCAdvancePayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNSCAdvancePayment.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNSCAdvancePayment.Location = New System.Drawing.Point(128, 56)
        Me.txtNSCAdvancePayment.MaxLength = 20
        Me.txtNSCAdvancePayment.Name = "txtNSCAdvancePayment"
        Me.txtNSCAdvancePayment.Size = New System.Drawing.Size(128, 20)
        Me.txtNSCAdvancePayment.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(120, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 158
        Me.Label1.Text = "£"
        '
        'cmdActualCompletion
        '
        Me.cmdActualCompletion.BackColor = System.Drawing.Color.DimGray
        Me.cmdActualCompletion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdActualCompletion.CustomFormat = " "
        Me.cmdActualCompletion.Value = Today
        Me.cmdActualCompletion.Location = New System.Drawing.Point(128, 200)
        Me.cmdActualCompletion.Name = "cmdActualCompletion"
        Me.cmdActualCompletion.Size = New System.Drawing.Size(128, 20)
        Me.cmdActualCompletion.TabIndex = 7
        '
        'cmdRevisedCompletion
        '
        Me.cmdRevisedCompletion.BackColor = System.Drawing.Color.DimGray
        Me.cmdRevisedCompletion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdRevisedCompletion.CustomFormat = " "
        Me.cmdRevisedCompletion.Value = Today
        Me.cmdRevisedCompletion.Location = New System.Drawing.Point(128, 176)
        Me.cmdRevisedCompletion.Name = "cmdRevisedCompletion"
        Me.cmdRevisedCompletion.Size = New System.Drawing.Size(128, 20)
        Me.cmdRevisedCompletion.TabIndex = 6
        '
        'cmdProgrammedCompletion
        '
        Me.cmdProgrammedCompletion.BackColor = System.Drawing.Color.DimGray
        Me.cmdProgrammedCompletion.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdProgrammedCompletion.CustomFormat = " "
        Me.cmdProgrammedCompletion.Value = Today
        Me.cmdProgrammedCompletion.Location = New System.Drawing.Point(128, 152)
        Me.cmdProgrammedCompletion.Name = "cmdProgrammedCompletion"
        Me.cmdProgrammedCompletion.Size = New System.Drawing.Size(128, 20)
        Me.cmdProgrammedCompletion.TabIndex = 5
        '
        'cmdActualStart
        '
        Me.cmdActualStart.BackColor = System.Drawing.Color.DimGray
        Me.cmdActualStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdActualStart.CustomFormat = " "
        Me.cmdActualStart.Value = Today
        Me.cmdActualStart.Location = New System.Drawing.Point(128, 128)
        Me.cmdActualStart.Name = "cmdActualStart"
        Me.cmdActualStart.Size = New System.Drawing.Size(128, 20)
        Me.cmdActualStart.TabIndex = 4
        '
        'cmdRevisedStart
        '
        Me.cmdRevisedStart.BackColor = System.Drawing.Color.DimGray
        Me.cmdRevisedStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdRevisedStart.CustomFormat = " "
        Me.cmdRevisedStart.Value = Today
        Me.cmdRevisedStart.Location = New System.Drawing.Point(128, 104)
        Me.cmdRevisedStart.Name = "cmdRevisedStart"
        Me.cmdRevisedStart.Size = New System.Drawing.Size(128, 20)
        Me.cmdRevisedStart.TabIndex = 3
        '
        'cmdProgrammedStart
        '
        Me.cmdProgrammedStart.BackColor = System.Drawing.Color.DimGray
        Me.cmdProgrammedStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.cmdProgrammedStart.CustomFormat = " "
        Me.cmdProgrammedStart.Value = Today
        Me.cmdProgrammedStart.Location = New System.Drawing.Point(128, 80)
        Me.cmdProgrammedStart.Name = "cmdProgrammedStart"
        Me.cmdProgrammedStart.Size = New System.Drawing.Size(128, 20)
        Me.cmdProgrammedStart.TabIndex = 2
        '
        'lblNSCContractConditionsHeader
        '
        Me.lblNSCContractConditionsHeader.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCContractConditionsHeader.ForeColor = System.Drawing.Color.Black
        Me.lblNSCContractConditionsHeader.Location = New System.Drawing.Point(8, 0)
        Me.lblNSCContractConditionsHeader.Name = "lblNSCContractConditionsHeader"
        Me.lblNSCContractConditionsHeader.Size = New System.Drawing.Size(288, 24)
        Me.lblNSCContractConditionsHeader.TabIndex = 131
        Me.lblNSCContractConditionsHeader.Text = "Conditions"
        Me.lblNSCContractConditionsHeader.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'pnlDivider1
        '
        Me.pnlDivider1.Location = New System.Drawing.Point(0, 0)
        Me.pnlDivider1.Name = "pnlDivider1"
        Me.pnlDivider1.Size = New System.Drawing.Size(550, 1)
        Me.pnlDivider1.TabIndex = 147
        '
        'pnlDivider2
        '
        Me.pnlDivider2.Location = New System.Drawing.Point(8, 368)
        Me.pnlDivider2.Name = "pnlDivider2"
        Me.pnlDivider2.Size = New System.Drawing.Size(550, 1)
        Me.pnlDivider2.TabIndex = 148
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.LightGray
        Me.pnlMain.Controls.Add(Me.cmdRemoveThisNSC)
        Me.pnlMain.Controls.Add(Me.lblNSCRefHeader)
        Me.pnlMain.Controls.Add(Me.lblTitle)
        Me.pnlMain.Controls.Add(Me.pnlMainInner)
        Me.pnlMain.Controls.Add(Me.lblFormHeading)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(584, 336)
        Me.pnlMain.TabIndex = 149
        '
        'cmdRemoveThisNSC
        '
        Me.cmdRemoveThisNSC.BackColor = System.Drawing.Color.DimGray
        Me.cmdRemoveThisNSC.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.cmdRemoveThisNSC.Caption = "Remove"
        Me.cmdRemoveThisNSC.Elipses = True
        Me.cmdRemoveThisNSC.IsForMainContractor = False
        Me.cmdRemoveThisNSC.IsReallyIssued = True
        Me.cmdRemoveThisNSC.Issued = False
        Me.cmdRemoveThisNSC.Location = New System.Drawing.Point(424, 8)
        Me.cmdRemoveThisNSC.Name = "cmdRemoveThisNSC"
        Me.cmdRemoveThisNSC.Size = New System.Drawing.Size(120, 20)
        Me.cmdRemoveThisNSC.TabIndex = 0
        '
        'lblNSCRefHeader
        '
        Me.lblNSCRefHeader.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCRefHeader.ForeColor = System.Drawing.Color.Black
        Me.lblNSCRefHeader.Location = New System.Drawing.Point(128, 8)
        Me.lblNSCRefHeader.Name = "lblNSCRefHeader"
        Me.lblNSCRefHeader.Size = New System.Drawing.Size(304, 24)
        Me.lblNSCRefHeader.TabIndex = 142
        Me.lblNSCRefHeader.Text = "Number"
        Me.lblNSCRefHeader.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ucNomSubContract
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlDivider2)
        Me.Name = "ucNomSubContract"
        Me.Size = New System.Drawing.Size(584, 336)
        Me.pnlMainInner.ResumeLayout(False)
        Me.pnlMainInner.PerformLayout()
        Me.pnlNSCCurrentStatus.ResumeLayout(False)
        Me.pnlNSCContractConditions.ResumeLayout(False)
        Me.pnlNSCContractConditions.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtNSCWorks As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol5 As System.Windows.Forms.Label
    Friend WithEvents txtNSCSum As System.Windows.Forms.TextBox
    Friend WithEvents lblMonetarySymbol1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblFormHeading As System.Windows.Forms.Label
    Friend WithEvents lblAmountCertified As System.Windows.Forms.Label
    Friend WithEvents pnlDivider1 As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider2 As System.Windows.Forms.Panel
    Friend WithEvents lblNominatedSubContractCurrentStatus As System.Windows.Forms.Label
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlNSCContractConditions As System.Windows.Forms.Panel
    Friend WithEvents lblNSCContractConditionsHeader As System.Windows.Forms.Label
    Friend WithEvents pnlNSCCurrentStatus As System.Windows.Forms.Panel
    Friend WithEvents pnlMainInner As System.Windows.Forms.Panel
    Friend WithEvents cmdRemoveThisNSC As SynoNia.CAFgen_Button
    Friend WithEvents cmdPickContractor As VistaStyle.ToolTipComboBox
    Friend WithEvents cmdProgrammedStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdRevisedStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdActualStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdProgrammedCompletion As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdRevisedCompletion As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdActualCompletion As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNSCAdvancePayment As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblNSCReference As System.Windows.Forms.Label
    Friend WithEvents lblRevisedEstimatedContractSum As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblDefectsLiabilityEnd As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol4 As System.Windows.Forms.Label
    Friend WithEvents lblAdditions As System.Windows.Forms.Label
    Friend WithEvents lblOmissions As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol3 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol2 As System.Windows.Forms.Label
    Friend WithEvents lblNSCRefHeader As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label

End Class
