Partial Class frmJobInProgress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJobInProgress))
        Me.pnlCurrentStatus = New System.Windows.Forms.Panel()
        Me.lblCurrentStatusBlurb = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblRevisedEstContractSum = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.radPCYes = New System.Windows.Forms.RadioButton()
        Me.radPCNo = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radCDNo = New System.Windows.Forms.RadioButton()
        Me.radCDYes = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dpPracticalCompletiondate = New System.Windows.Forms.DateTimePicker()
        Me.dpCompletionDate = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMonetarySymbol1 = New System.Windows.Forms.Label()
        Me.txtTotEstAdditions = New System.Windows.Forms.TextBox()
        Me.txtTotEstOmmissions = New System.Windows.Forms.TextBox()
        Me.lblMonetarySymbol2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblMonetarySymbol3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAmountCertToDate = New System.Windows.Forms.TextBox()
        Me.lblMonetarySymbol4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtTotReimbursementAdvPayment = New System.Windows.Forms.TextBox()
        Me.lblMonetarySymbol5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.pnlNSCs = New System.Windows.Forms.Panel()
        Me.lblNSCsBlurb = New System.Windows.Forms.Label()
        Me.pnlNSCsControls = New System.Windows.Forms.Panel()
        Me.pnlSections = New System.Windows.Forms.Panel()
        Me.lblSectionsBlurb = New System.Windows.Forms.Label()
        Me.pnlSectionsControls = New System.Windows.Forms.Panel()
        Me.pnlFormNumbering = New System.Windows.Forms.Panel()
        Me.lvFormNumbering = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.lblCurrentStatus = New System.Windows.Forms.Label()
        Me.lblNSCs = New System.Windows.Forms.Label()
        Me.lblSections = New System.Windows.Forms.Label()
        Me.lblFormNumbering = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.pnlCurrentStatus.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlNSCs.SuspendLayout()
        Me.pnlSections.SuspendLayout()
        Me.pnlFormNumbering.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlCurrentStatus
        '
        Me.pnlCurrentStatus.Controls.Add(Me.lblCurrentStatusBlurb)
        Me.pnlCurrentStatus.Controls.Add(Me.Panel3)
        Me.pnlCurrentStatus.Location = New System.Drawing.Point(16, 32)
        Me.pnlCurrentStatus.Name = "pnlCurrentStatus"
        Me.pnlCurrentStatus.Size = New System.Drawing.Size(568, 336)
        Me.pnlCurrentStatus.TabIndex = 30
        '
        'lblCurrentStatusBlurb
        '
        Me.lblCurrentStatusBlurb.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentStatusBlurb.Location = New System.Drawing.Point(8, 16)
        Me.lblCurrentStatusBlurb.Name = "lblCurrentStatusBlurb"
        Me.lblCurrentStatusBlurb.Size = New System.Drawing.Size(552, 40)
        Me.lblCurrentStatusBlurb.TabIndex = 50
        Me.lblCurrentStatusBlurb.Text = "Set up the current status of your job by filling out the fields below."
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblRevisedEstContractSum)
        Me.Panel3.Controls.Add(Me.Panel2)
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.dpPracticalCompletiondate)
        Me.Panel3.Controls.Add(Me.dpCompletionDate)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.lblMonetarySymbol1)
        Me.Panel3.Controls.Add(Me.txtTotEstAdditions)
        Me.Panel3.Controls.Add(Me.txtTotEstOmmissions)
        Me.Panel3.Controls.Add(Me.lblMonetarySymbol2)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.lblMonetarySymbol3)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.txtAmountCertToDate)
        Me.Panel3.Controls.Add(Me.lblMonetarySymbol4)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.txtTotReimbursementAdvPayment)
        Me.Panel3.Controls.Add(Me.lblMonetarySymbol5)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Location = New System.Drawing.Point(8, 56)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(552, 272)
        Me.Panel3.TabIndex = 49
        '
        'lblRevisedEstContractSum
        '
        Me.lblRevisedEstContractSum.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevisedEstContractSum.Location = New System.Drawing.Point(336, 56)
        Me.lblRevisedEstContractSum.Name = "lblRevisedEstContractSum"
        Me.lblRevisedEstContractSum.Size = New System.Drawing.Size(184, 16)
        Me.lblRevisedEstContractSum.TabIndex = 49
        Me.lblRevisedEstContractSum.Text = "Label5"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radPCYes)
        Me.Panel2.Controls.Add(Me.radPCNo)
        Me.Panel2.Location = New System.Drawing.Point(328, 136)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(216, 32)
        Me.Panel2.TabIndex = 48
        '
        'radPCYes
        '
        Me.radPCYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPCYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPCYes.Location = New System.Drawing.Point(8, 8)
        Me.radPCYes.Name = "radPCYes"
        Me.radPCYes.Size = New System.Drawing.Size(88, 16)
        Me.radPCYes.TabIndex = 0
        Me.radPCYes.Text = "Yes"
        '
        'radPCNo
        '
        Me.radPCNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPCNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPCNo.Location = New System.Drawing.Point(112, 8)
        Me.radPCNo.Name = "radPCNo"
        Me.radPCNo.Size = New System.Drawing.Size(88, 16)
        Me.radPCNo.TabIndex = 1
        Me.radPCNo.Text = "No"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radCDNo)
        Me.Panel1.Controls.Add(Me.radCDYes)
        Me.Panel1.Location = New System.Drawing.Point(328, 192)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 32)
        Me.Panel1.TabIndex = 47
        '
        'radCDNo
        '
        Me.radCDNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCDNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCDNo.Location = New System.Drawing.Point(112, 8)
        Me.radCDNo.Name = "radCDNo"
        Me.radCDNo.Size = New System.Drawing.Size(88, 16)
        Me.radCDNo.TabIndex = 1
        Me.radCDNo.Text = "No"
        '
        'radCDYes
        '
        Me.radCDYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCDYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCDYes.Location = New System.Drawing.Point(8, 8)
        Me.radCDYes.Name = "radCDYes"
        Me.radCDYes.Size = New System.Drawing.Size(88, 16)
        Me.radCDYes.TabIndex = 0
        Me.radCDYes.Text = "Yes"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(256, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Has practical completion been achieved?"
        '
        'dpPracticalCompletiondate
        '
        Me.dpPracticalCompletiondate.BackColor = System.Drawing.Color.DimGray
        Me.dpPracticalCompletiondate.CustomFormat = " "
        Me.dpPracticalCompletiondate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpPracticalCompletiondate.Location = New System.Drawing.Point(336, 168)
        Me.dpPracticalCompletiondate.Name = "dpPracticalCompletiondate"
        Me.dpPracticalCompletiondate.Size = New System.Drawing.Size(184, 20)
        Me.dpPracticalCompletiondate.TabIndex = 4
        '
        'dpCompletionDate
        '
        Me.dpCompletionDate.BackColor = System.Drawing.Color.DimGray
        Me.dpCompletionDate.CustomFormat = " "
        Me.dpCompletionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpCompletionDate.Location = New System.Drawing.Point(336, 224)
        Me.dpCompletionDate.Name = "dpCompletionDate"
        Me.dpCompletionDate.Size = New System.Drawing.Size(184, 20)
        Me.dpCompletionDate.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 200)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(256, 16)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "Has the completion date been amended?"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(264, 16)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Total estimated additions to date:"
        '
        'lblMonetarySymbol1
        '
        Me.lblMonetarySymbol1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol1.Location = New System.Drawing.Point(320, 8)
        Me.lblMonetarySymbol1.Name = "lblMonetarySymbol1"
        Me.lblMonetarySymbol1.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol1.TabIndex = 25
        Me.lblMonetarySymbol1.Text = "£"
        '
        'txtTotEstAdditions
        '
        Me.txtTotEstAdditions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotEstAdditions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotEstAdditions.Location = New System.Drawing.Point(336, 8)
        Me.txtTotEstAdditions.MaxLength = 20
        Me.txtTotEstAdditions.Name = "txtTotEstAdditions"
        Me.txtTotEstAdditions.Size = New System.Drawing.Size(184, 20)
        Me.txtTotEstAdditions.TabIndex = 0
        '
        'txtTotEstOmmissions
        '
        Me.txtTotEstOmmissions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotEstOmmissions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotEstOmmissions.Location = New System.Drawing.Point(336, 32)
        Me.txtTotEstOmmissions.MaxLength = 20
        Me.txtTotEstOmmissions.Name = "txtTotEstOmmissions"
        Me.txtTotEstOmmissions.Size = New System.Drawing.Size(184, 20)
        Me.txtTotEstOmmissions.TabIndex = 1
        '
        'lblMonetarySymbol2
        '
        Me.lblMonetarySymbol2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol2.Location = New System.Drawing.Point(320, 32)
        Me.lblMonetarySymbol2.Name = "lblMonetarySymbol2"
        Me.lblMonetarySymbol2.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol2.TabIndex = 28
        Me.lblMonetarySymbol2.Text = "£"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(264, 16)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Total estimated ommissions to date:"
        '
        'lblMonetarySymbol3
        '
        Me.lblMonetarySymbol3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol3.Location = New System.Drawing.Point(320, 56)
        Me.lblMonetarySymbol3.Name = "lblMonetarySymbol3"
        Me.lblMonetarySymbol3.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol3.TabIndex = 31
        Me.lblMonetarySymbol3.Text = "£"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(264, 16)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Revised estimated contract sum:"
        '
        'txtAmountCertToDate
        '
        Me.txtAmountCertToDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAmountCertToDate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmountCertToDate.Location = New System.Drawing.Point(336, 80)
        Me.txtAmountCertToDate.MaxLength = 20
        Me.txtAmountCertToDate.Name = "txtAmountCertToDate"
        Me.txtAmountCertToDate.Size = New System.Drawing.Size(184, 20)
        Me.txtAmountCertToDate.TabIndex = 2
        '
        'lblMonetarySymbol4
        '
        Me.lblMonetarySymbol4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol4.Location = New System.Drawing.Point(320, 80)
        Me.lblMonetarySymbol4.Name = "lblMonetarySymbol4"
        Me.lblMonetarySymbol4.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol4.TabIndex = 34
        Me.lblMonetarySymbol4.Text = "£"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 80)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(264, 16)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "Amount certified to date:"
        '
        'txtTotReimbursementAdvPayment
        '
        Me.txtTotReimbursementAdvPayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotReimbursementAdvPayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotReimbursementAdvPayment.Location = New System.Drawing.Point(336, 104)
        Me.txtTotReimbursementAdvPayment.MaxLength = 20
        Me.txtTotReimbursementAdvPayment.Name = "txtTotReimbursementAdvPayment"
        Me.txtTotReimbursementAdvPayment.Size = New System.Drawing.Size(184, 20)
        Me.txtTotReimbursementAdvPayment.TabIndex = 3
        '
        'lblMonetarySymbol5
        '
        Me.lblMonetarySymbol5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonetarySymbol5.Location = New System.Drawing.Point(320, 104)
        Me.lblMonetarySymbol5.Name = "lblMonetarySymbol5"
        Me.lblMonetarySymbol5.Size = New System.Drawing.Size(16, 16)
        Me.lblMonetarySymbol5.TabIndex = 37
        Me.lblMonetarySymbol5.Text = "£"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(328, 16)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Reimbursement of main contractor advance payment to date:"
        '
        'pnlNSCs
        '
        Me.pnlNSCs.Controls.Add(Me.lblNSCsBlurb)
        Me.pnlNSCs.Controls.Add(Me.pnlNSCsControls)
        Me.pnlNSCs.Location = New System.Drawing.Point(16, 32)
        Me.pnlNSCs.Name = "pnlNSCs"
        Me.pnlNSCs.Size = New System.Drawing.Size(568, 336)
        Me.pnlNSCs.TabIndex = 31
        '
        'lblNSCsBlurb
        '
        Me.lblNSCsBlurb.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCsBlurb.Location = New System.Drawing.Point(8, 16)
        Me.lblNSCsBlurb.Name = "lblNSCsBlurb"
        Me.lblNSCsBlurb.Size = New System.Drawing.Size(552, 40)
        Me.lblNSCsBlurb.TabIndex = 51
        Me.lblNSCsBlurb.Text = "Set up the Nominated Sub-Contract status of your job by filling out the fields bel" & _
    "ow."
        '
        'pnlNSCsControls
        '
        Me.pnlNSCsControls.AutoScroll = True
        Me.pnlNSCsControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlNSCsControls.Location = New System.Drawing.Point(8, 56)
        Me.pnlNSCsControls.Name = "pnlNSCsControls"
        Me.pnlNSCsControls.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlNSCsControls.Size = New System.Drawing.Size(552, 272)
        Me.pnlNSCsControls.TabIndex = 0
        '
        'pnlSections
        '
        Me.pnlSections.Controls.Add(Me.lblSectionsBlurb)
        Me.pnlSections.Controls.Add(Me.pnlSectionsControls)
        Me.pnlSections.Location = New System.Drawing.Point(16, 32)
        Me.pnlSections.Name = "pnlSections"
        Me.pnlSections.Size = New System.Drawing.Size(568, 336)
        Me.pnlSections.TabIndex = 32
        '
        'lblSectionsBlurb
        '
        Me.lblSectionsBlurb.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSectionsBlurb.Location = New System.Drawing.Point(8, 16)
        Me.lblSectionsBlurb.Name = "lblSectionsBlurb"
        Me.lblSectionsBlurb.Size = New System.Drawing.Size(552, 40)
        Me.lblSectionsBlurb.TabIndex = 52
        Me.lblSectionsBlurb.Text = "Set up the Sectional Completion status of your job by filling out the fields belo" & _
    "w."
        '
        'pnlSectionsControls
        '
        Me.pnlSectionsControls.AutoScroll = True
        Me.pnlSectionsControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSectionsControls.Location = New System.Drawing.Point(8, 56)
        Me.pnlSectionsControls.Name = "pnlSectionsControls"
        Me.pnlSectionsControls.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlSectionsControls.Size = New System.Drawing.Size(552, 272)
        Me.pnlSectionsControls.TabIndex = 0
        '
        'pnlFormNumbering
        '
        Me.pnlFormNumbering.Controls.Add(Me.lvFormNumbering)
        Me.pnlFormNumbering.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFormNumbering.Location = New System.Drawing.Point(16, 32)
        Me.pnlFormNumbering.Name = "pnlFormNumbering"
        Me.pnlFormNumbering.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlFormNumbering.Size = New System.Drawing.Size(568, 336)
        Me.pnlFormNumbering.TabIndex = 33
        '
        'lvFormNumbering
        '
        Me.lvFormNumbering.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFormNumbering.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvFormNumbering.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvFormNumbering.FullRowSelect = True
        Me.lvFormNumbering.GridLines = True
        Me.lvFormNumbering.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvFormNumbering.LabelEdit = True
        Me.lvFormNumbering.Location = New System.Drawing.Point(1, 1)
        Me.lvFormNumbering.MultiSelect = False
        Me.lvFormNumbering.Name = "lvFormNumbering"
        Me.lvFormNumbering.Size = New System.Drawing.Size(566, 334)
        Me.lvFormNumbering.TabIndex = 0
        Me.lvFormNumbering.UseCompatibleStateImageBehavior = False
        Me.lvFormNumbering.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Start no. at:"
        Me.ColumnHeader1.Width = 80
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Contract Administration Form"
        Me.ColumnHeader2.Width = 461
        '
        'lblCurrentStatus
        '
        Me.lblCurrentStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCurrentStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentStatus.Location = New System.Drawing.Point(16, 9)
        Me.lblCurrentStatus.Name = "lblCurrentStatus"
        Me.lblCurrentStatus.Size = New System.Drawing.Size(136, 24)
        Me.lblCurrentStatus.TabIndex = 0
        Me.lblCurrentStatus.Text = "Current Status"
        Me.lblCurrentStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNSCs
        '
        Me.lblNSCs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNSCs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSCs.Location = New System.Drawing.Point(448, 9)
        Me.lblNSCs.Name = "lblNSCs"
        Me.lblNSCs.Size = New System.Drawing.Size(136, 24)
        Me.lblNSCs.TabIndex = 1
        Me.lblNSCs.Text = "Nominated Sub-Contracts"
        Me.lblNSCs.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSections
        '
        Me.lblSections.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSections.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSections.Location = New System.Drawing.Point(304, 9)
        Me.lblSections.Name = "lblSections"
        Me.lblSections.Size = New System.Drawing.Size(136, 24)
        Me.lblSections.TabIndex = 2
        Me.lblSections.Text = "Sectional Completion"
        Me.lblSections.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFormNumbering
        '
        Me.lblFormNumbering.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFormNumbering.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormNumbering.Location = New System.Drawing.Point(160, 9)
        Me.lblFormNumbering.Name = "lblFormNumbering"
        Me.lblFormNumbering.Size = New System.Drawing.Size(136, 24)
        Me.lblFormNumbering.TabIndex = 3
        Me.lblFormNumbering.Text = "Form Numbering"
        Me.lblFormNumbering.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlCurrentStatus)
        Me.pnlMain.Controls.Add(Me.pnlFormNumbering)
        Me.pnlMain.Controls.Add(Me.pnlSections)
        Me.pnlMain.Controls.Add(Me.pnlNSCs)
        Me.pnlMain.Controls.Add(Me.cmdOK)
        Me.pnlMain.Controls.Add(Me.lblCurrentStatus)
        Me.pnlMain.Controls.Add(Me.lblNSCs)
        Me.pnlMain.Controls.Add(Me.lblSections)
        Me.pnlMain.Controls.Add(Me.lblFormNumbering)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(602, 408)
        Me.pnlMain.TabIndex = 38
        '
        'cmdOK
        '
        Me.cmdOK.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(496, 376)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 24)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "OK"
        '
        'frmJobInProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(602, 408)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmJobInProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmJobInProgress"
        Me.pnlCurrentStatus.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlNSCs.ResumeLayout(False)
        Me.pnlSections.ResumeLayout(False)
        Me.pnlFormNumbering.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlNSCs As System.Windows.Forms.Panel
    Friend WithEvents pnlSections As System.Windows.Forms.Panel
    Friend WithEvents pnlFormNumbering As System.Windows.Forms.Panel
    Friend WithEvents lblNSCs As System.Windows.Forms.Label
    Friend WithEvents lblSections As System.Windows.Forms.Label
    Friend WithEvents lblFormNumbering As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents radPCYes As System.Windows.Forms.RadioButton
    Public WithEvents radPCNo As System.Windows.Forms.RadioButton
    Public WithEvents dpPracticalCompletiondate As System.Windows.Forms.DateTimePicker
    Public WithEvents dpCompletionDate As System.Windows.Forms.DateTimePicker
    Public WithEvents radCDNo As System.Windows.Forms.RadioButton
    Public WithEvents radCDYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol1 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol4 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvFormNumbering As System.Windows.Forms.ListView
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlCurrentStatus As System.Windows.Forms.Panel
    Friend WithEvents lblCurrentStatus As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents txtTotEstAdditions As System.Windows.Forms.TextBox
    Public WithEvents txtTotEstOmmissions As System.Windows.Forms.TextBox
    Public WithEvents txtAmountCertToDate As System.Windows.Forms.TextBox
    Friend WithEvents txtTotReimbursementAdvPayment As System.Windows.Forms.TextBox
    Public WithEvents pnlSectionsControls As System.Windows.Forms.Panel
    Public WithEvents pnlNSCsControls As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblCurrentStatusBlurb As System.Windows.Forms.Label
    Friend WithEvents lblNSCsBlurb As System.Windows.Forms.Label
    Friend WithEvents lblSectionsBlurb As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblRevisedEstContractSum As Label
End Class
