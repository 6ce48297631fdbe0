Partial Public Class frmEditorInstruction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorInstruction))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.pnlTopCentre = New System.Windows.Forms.Panel()
        Me.lblContractDate = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblWorksAdd = New System.Windows.Forms.Label()
        Me.lblWorks = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblContractorAdd = New System.Windows.Forms.Label()
        Me.lblContractor = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblEmployerAdd = New System.Windows.Forms.Label()
        Me.lblEmployer = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblIssuedByAdd = New System.Windows.Forms.Label()
        Me.lblIssuedBy = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlTopRight = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblDraft = New System.Windows.Forms.Label()
        Me.lblDraftNo = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblIssueDate = New System.Windows.Forms.Label()
        Me.lblInstruction = New System.Windows.Forms.Label()
        Me.lblJobRef = New System.Windows.Forms.Label()
        Me.lblIssueOrDraft = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFormHeading = New System.Windows.Forms.Label()
        Me.pnlTopLeft = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.pnlTerms = New System.Windows.Forms.Panel()
        Me.cmbCosts = New System.Windows.Forms.ComboBox()
        Me.lblTerms = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlSum = New System.Windows.Forms.Panel()
        Me.pnlSubSum = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblLine1 = New System.Windows.Forms.Label()
        Me.txtFldAdjusted = New System.Windows.Forms.TextBox()
        Me.txtFldThisIns = New System.Windows.Forms.TextBox()
        Me.txtFldSubTotal = New System.Windows.Forms.TextBox()
        Me.txtFldPreviousIns = New System.Windows.Forms.TextBox()
        Me.txtFldContractSum = New System.Windows.Forms.TextBox()
        Me.txtContractSum = New System.Windows.Forms.Label()
        Me.txtAdjustedTotal = New System.Windows.Forms.Label()
        Me.txtPreviousIns = New System.Windows.Forms.Label()
        Me.txtThisIns = New System.Windows.Forms.Label()
        Me.txtSubTotal = New System.Windows.Forms.Label()
        Me.pnlMiddleBottom = New System.Windows.Forms.Panel()
        Me.pnlSubtotal = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblSubtotal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlTotalOmit = New System.Windows.Forms.Panel()
        Me.txtFldTotalOmit = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnlTotalAdd = New System.Windows.Forms.Panel()
        Me.txtFldTotalAdd = New System.Windows.Forms.TextBox()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlItems = New System.Windows.Forms.Panel()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.pnlOmitAdd = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblOmit = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblAdd = New System.Windows.Forms.Label()
        Me.pbxAddItem = New System.Windows.Forms.PictureBox()
        Me.pbxDeleteItem = New System.Windows.Forms.PictureBox()
        Me.pnlApproxCosts = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblApproxCosts = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlFoot = New System.Windows.Forms.Panel()
        Me.picCrest = New System.Windows.Forms.PictureBox()
        Me.txtRiba = New System.Windows.Forms.Label()
        Me.txtFooterNote = New System.Windows.Forms.Label()
        Me.pnlDistribution = New System.Windows.Forms.Panel()
        Me.chkEmpty3 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkFile = New System.Windows.Forms.CheckBox()
        Me.chkEmpty1 = New System.Windows.Forms.CheckBox()
        Me.chkConsultant = New System.Windows.Forms.CheckBox()
        Me.chkSubContractors = New System.Windows.Forms.CheckBox()
        Me.chkOthers = New System.Windows.Forms.CheckBox()
        Me.chkSupervisor = New System.Windows.Forms.CheckBox()
        Me.chkEngineer = New System.Windows.Forms.CheckBox()
        Me.chkEmployer = New System.Windows.Forms.CheckBox()
        Me.chkEmpty2 = New System.Windows.Forms.CheckBox()
        Me.chkClerk = New System.Windows.Forms.CheckBox()
        Me.chkSurveyor = New System.Windows.Forms.CheckBox()
        Me.chkContractor = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlTop.SuspendLayout()
        Me.pnlTopCentre.SuspendLayout()
        Me.pnlTopRight.SuspendLayout()
        Me.pnlTopLeft.SuspendLayout()
        Me.pnlTerms.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlSum.SuspendLayout()
        Me.pnlSubSum.SuspendLayout()
        Me.pnlMiddleBottom.SuspendLayout()
        Me.pnlSubtotal.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnlTotalOmit.SuspendLayout()
        Me.pnlTotalAdd.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMiddleTop.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnlOmitAdd.SuspendLayout()
        Me.pnlApproxCosts.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.pnlFoot.SuspendLayout()
        CType(Me.picCrest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxAddItem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxDeleteItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDistribution.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.pnlTopCentre)
        Me.pnlTop.Controls.Add(Me.pnlTopRight)
        Me.pnlTop.Controls.Add(Me.pnlTopLeft)
        Me.pnlTop.Controls.Add(Me.pnlTerms)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(534, 185)
        Me.pnlTop.TabIndex = 72
        '
        'pnlTopCentre
        '
        Me.pnlTopCentre.Controls.Add(Me.lblContractDate)
        Me.pnlTopCentre.Controls.Add(Me.Label21)
        Me.pnlTopCentre.Controls.Add(Me.lblWorksAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblWorks)
        Me.pnlTopCentre.Controls.Add(Me.Label20)
        Me.pnlTopCentre.Controls.Add(Me.lblContractorAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblContractor)
        Me.pnlTopCentre.Controls.Add(Me.Label5)
        Me.pnlTopCentre.Controls.Add(Me.lblEmployerAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblEmployer)
        Me.pnlTopCentre.Controls.Add(Me.Label28)
        Me.pnlTopCentre.Controls.Add(Me.lblIssuedByAdd)
        Me.pnlTopCentre.Controls.Add(Me.lblIssuedBy)
        Me.pnlTopCentre.Controls.Add(Me.Label27)
        Me.pnlTopCentre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTopCentre.Location = New System.Drawing.Point(109, 0)
        Me.pnlTopCentre.Name = "pnlTopCentre"
        Me.pnlTopCentre.Padding = New System.Windows.Forms.Padding(12, 0, 2, 0)
        Me.pnlTopCentre.Size = New System.Drawing.Size(193, 161)
        Me.pnlTopCentre.TabIndex = 68
        '
        'lblContractDate
        '
        Me.lblContractDate.BackColor = System.Drawing.Color.Transparent
        Me.lblContractDate.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContractDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractDate.ForeColor = System.Drawing.Color.Black
        Me.lblContractDate.Location = New System.Drawing.Point(12, 176)
        Me.lblContractDate.Name = "lblContractDate"
        Me.lblContractDate.Size = New System.Drawing.Size(179, 16)
        Me.lblContractDate.TabIndex = 85
        Me.lblContractDate.Text = "21/12/1989"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.Location = New System.Drawing.Point(12, 167)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(179, 9)
        Me.Label21.TabIndex = 84
        '
        'lblWorksAdd
        '
        Me.lblWorksAdd.AutoSize = True
        Me.lblWorksAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblWorksAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWorksAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorksAdd.ForeColor = System.Drawing.Color.Black
        Me.lblWorksAdd.Location = New System.Drawing.Point(12, 152)
        Me.lblWorksAdd.MaximumSize = New System.Drawing.Size(173, 0)
        Me.lblWorksAdd.Name = "lblWorksAdd"
        Me.lblWorksAdd.Size = New System.Drawing.Size(87, 15)
        Me.lblWorksAdd.TabIndex = 83
        Me.lblWorksAdd.Text = "Tranquil Street"
        '
        'lblWorks
        '
        Me.lblWorks.BackColor = System.Drawing.Color.Transparent
        Me.lblWorks.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblWorks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorks.ForeColor = System.Drawing.Color.Black
        Me.lblWorks.Location = New System.Drawing.Point(12, 136)
        Me.lblWorks.Name = "lblWorks"
        Me.lblWorks.Size = New System.Drawing.Size(179, 16)
        Me.lblWorks.TabIndex = 82
        Me.lblWorks.Text = "FARBRIDGE"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.Location = New System.Drawing.Point(12, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(179, 9)
        Me.Label20.TabIndex = 81
        '
        'lblContractorAdd
        '
        Me.lblContractorAdd.AutoSize = True
        Me.lblContractorAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblContractorAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContractorAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractorAdd.ForeColor = System.Drawing.Color.Black
        Me.lblContractorAdd.Location = New System.Drawing.Point(12, 112)
        Me.lblContractorAdd.MaximumSize = New System.Drawing.Size(173, 0)
        Me.lblContractorAdd.Name = "lblContractorAdd"
        Me.lblContractorAdd.Size = New System.Drawing.Size(67, 15)
        Me.lblContractorAdd.TabIndex = 80
        Me.lblContractorAdd.Text = "Ferry Road"
        '
        'lblContractor
        '
        Me.lblContractor.BackColor = System.Drawing.Color.Transparent
        Me.lblContractor.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblContractor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContractor.ForeColor = System.Drawing.Color.Black
        Me.lblContractor.Location = New System.Drawing.Point(12, 96)
        Me.lblContractor.Name = "lblContractor"
        Me.lblContractor.Size = New System.Drawing.Size(179, 16)
        Me.lblContractor.TabIndex = 79
        Me.lblContractor.Text = "L&&M Construction"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(12, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(179, 9)
        Me.Label5.TabIndex = 78
        '
        'lblEmployerAdd
        '
        Me.lblEmployerAdd.AutoSize = True
        Me.lblEmployerAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployerAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEmployerAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployerAdd.ForeColor = System.Drawing.Color.Black
        Me.lblEmployerAdd.Location = New System.Drawing.Point(12, 72)
        Me.lblEmployerAdd.MaximumSize = New System.Drawing.Size(173, 0)
        Me.lblEmployerAdd.Name = "lblEmployerAdd"
        Me.lblEmployerAdd.Size = New System.Drawing.Size(99, 15)
        Me.lblEmployerAdd.TabIndex = 77
        Me.lblEmployerAdd.Text = "Municipal Centre"
        '
        'lblEmployer
        '
        Me.lblEmployer.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblEmployer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmployer.ForeColor = System.Drawing.Color.Black
        Me.lblEmployer.Location = New System.Drawing.Point(12, 56)
        Me.lblEmployer.Name = "lblEmployer"
        Me.lblEmployer.Size = New System.Drawing.Size(179, 16)
        Me.lblEmployer.TabIndex = 76
        Me.lblEmployer.Text = "Farbridge"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.Location = New System.Drawing.Point(12, 47)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(179, 9)
        Me.Label28.TabIndex = 75
        '
        'lblIssuedByAdd
        '
        Me.lblIssuedByAdd.AutoSize = True
        Me.lblIssuedByAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuedByAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuedByAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuedByAdd.ForeColor = System.Drawing.Color.Black
        Me.lblIssuedByAdd.Location = New System.Drawing.Point(12, 32)
        Me.lblIssuedByAdd.Name = "lblIssuedByAdd"
        Me.lblIssuedByAdd.Size = New System.Drawing.Size(217, 15)
        Me.lblIssuedByAdd.TabIndex = 74
        Me.lblIssuedByAdd.Text = "1 Sample Lane, Exampletown"
        '
        'lblIssuedBy
        '
        Me.lblIssuedBy.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuedBy.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblIssuedBy.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssuedBy.ForeColor = System.Drawing.Color.Black
        Me.lblIssuedBy.Location = New System.Drawing.Point(12, 16)
        Me.lblIssuedBy.Name = "lblIssuedBy"
        Me.lblIssuedBy.Size = New System.Drawing.Size(179, 16)
        Me.lblIssuedBy.TabIndex = 73
        Me.lblIssuedBy.Text = "Jane Sample"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.Location = New System.Drawing.Point(12, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(179, 16)
        Me.Label27.TabIndex = 72
        '
        'pnlTopRight
        '
        Me.pnlTopRight.BackColor = System.Drawing.Color.Transparent
        Me.pnlTopRight.Controls.Add(Me.Label3)
        Me.pnlTopRight.Controls.Add(Me.Label22)
        Me.pnlTopRight.Controls.Add(Me.lblDraft)
        Me.pnlTopRight.Controls.Add(Me.lblDraftNo)
        Me.pnlTopRight.Controls.Add(Me.Label30)
        Me.pnlTopRight.Controls.Add(Me.lblIssueDate)
        Me.pnlTopRight.Controls.Add(Me.lblInstruction)
        Me.pnlTopRight.Controls.Add(Me.lblJobRef)
        Me.pnlTopRight.Controls.Add(Me.lblIssueOrDraft)
        Me.pnlTopRight.Controls.Add(Me.Label2)
        Me.pnlTopRight.Controls.Add(Me.Label1)
        Me.pnlTopRight.Controls.Add(Me.lblFormHeading)
        Me.pnlTopRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTopRight.Location = New System.Drawing.Point(302, 0)
        Me.pnlTopRight.Name = "pnlTopRight"
        Me.pnlTopRight.Size = New System.Drawing.Size(232, 161)
        Me.pnlTopRight.TabIndex = 67
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(98, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 16)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "1 of x"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(4, 184)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(84, 16)
        Me.Label22.TabIndex = 69
        Me.Label22.Text = "Sheet:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDraft
        '
        Me.lblDraft.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblDraft.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDraft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(83, Byte), Integer), CType(CType(146, Byte), Integer))
        Me.lblDraft.Location = New System.Drawing.Point(0, 137)
        Me.lblDraft.Name = "lblDraft"
        Me.lblDraft.Padding = New System.Windows.Forms.Padding(0, 0, 70, 0)
        Me.lblDraft.Size = New System.Drawing.Size(232, 24)
        Me.lblDraft.TabIndex = 66
        Me.lblDraft.Text = "DRAFT"
        Me.lblDraft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDraft.Visible = False
        '
        'lblDraftNo
        '
        Me.lblDraftNo.BackColor = System.Drawing.Color.Transparent
        Me.lblDraftNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDraftNo.ForeColor = System.Drawing.Color.Black
        Me.lblDraftNo.Location = New System.Drawing.Point(98, 136)
        Me.lblDraftNo.Name = "lblDraftNo"
        Me.lblDraftNo.Size = New System.Drawing.Size(126, 16)
        Me.lblDraftNo.TabIndex = 68
        Me.lblDraftNo.Text = "-"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(0, 136)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 16)
        Me.Label30.TabIndex = 67
        Me.Label30.Text = "Draft no:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIssueDate
        '
        Me.lblIssueDate.BackColor = System.Drawing.Color.Transparent
        Me.lblIssueDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueDate.ForeColor = System.Drawing.Color.Black
        Me.lblIssueDate.Location = New System.Drawing.Point(98, 160)
        Me.lblIssueDate.Name = "lblIssueDate"
        Me.lblIssueDate.Size = New System.Drawing.Size(126, 16)
        Me.lblIssueDate.TabIndex = 65
        Me.lblIssueDate.Text = "-"
        '
        'lblInstruction
        '
        Me.lblInstruction.BackColor = System.Drawing.Color.Transparent
        Me.lblInstruction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstruction.ForeColor = System.Drawing.Color.Black
        Me.lblInstruction.Location = New System.Drawing.Point(98, 112)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.Size = New System.Drawing.Size(126, 16)
        Me.lblInstruction.TabIndex = 64
        Me.lblInstruction.Text = "4"
        '
        'lblJobRef
        '
        Me.lblJobRef.BackColor = System.Drawing.Color.Transparent
        Me.lblJobRef.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobRef.ForeColor = System.Drawing.Color.Black
        Me.lblJobRef.Location = New System.Drawing.Point(98, 88)
        Me.lblJobRef.Name = "lblJobRef"
        Me.lblJobRef.Size = New System.Drawing.Size(126, 16)
        Me.lblJobRef.TabIndex = 63
        Me.lblJobRef.Text = "IBA/89/20"
        '
        'lblIssueOrDraft
        '
        Me.lblIssueOrDraft.BackColor = System.Drawing.Color.Transparent
        Me.lblIssueOrDraft.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIssueOrDraft.ForeColor = System.Drawing.Color.Black
        Me.lblIssueOrDraft.Location = New System.Drawing.Point(0, 160)
        Me.lblIssueOrDraft.Name = "lblIssueOrDraft"
        Me.lblIssueOrDraft.Size = New System.Drawing.Size(88, 16)
        Me.lblIssueOrDraft.TabIndex = 62
        Me.lblIssueOrDraft.Text = "Issue date:"
        Me.lblIssueOrDraft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Instruction no:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 60
        Me.Label1.Text = "Job reference:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFormHeading
        '
        Me.lblFormHeading.Font = New System.Drawing.Font("Arial", 13.5!, System.Drawing.FontStyle.Bold)
        Me.lblFormHeading.ForeColor = System.Drawing.Color.Black
        Me.lblFormHeading.Location = New System.Drawing.Point(7, 0)
        Me.lblFormHeading.Name = "lblFormHeading"
        Me.lblFormHeading.Size = New System.Drawing.Size(223, 77)
        Me.lblFormHeading.TabIndex = 59
        Me.lblFormHeading.Text = "Contract Administrator's Instruction"
        Me.lblFormHeading.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlTopLeft
        '
        Me.pnlTopLeft.Controls.Add(Me.Label16)
        Me.pnlTopLeft.Controls.Add(Me.Label13)
        Me.pnlTopLeft.Controls.Add(Me.Label14)
        Me.pnlTopLeft.Controls.Add(Me.Label11)
        Me.pnlTopLeft.Controls.Add(Me.Label12)
        Me.pnlTopLeft.Controls.Add(Me.Label9)
        Me.pnlTopLeft.Controls.Add(Me.Label10)
        Me.pnlTopLeft.Controls.Add(Me.Label8)
        Me.pnlTopLeft.Controls.Add(Me.Label7)
        Me.pnlTopLeft.Controls.Add(Me.Label26)
        Me.pnlTopLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlTopLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlTopLeft.Name = "pnlTopLeft"
        Me.pnlTopLeft.Size = New System.Drawing.Size(109, 161)
        Me.pnlTopLeft.TabIndex = 64
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(0, 208)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label16.Size = New System.Drawing.Size(96, 16)
        Me.Label16.TabIndex = 90
        Me.Label16.Text = ":Contract dated"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(0, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(96, 16)
        Me.Label13.TabIndex = 88
        Me.Label13.Text = ":situated at"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(0, 160)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label14.Size = New System.Drawing.Size(96, 16)
        Me.Label14.TabIndex = 87
        Me.Label14.Text = ":Works"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(0, 128)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label11.Size = New System.Drawing.Size(109, 16)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = ":address"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(0, 112)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label12.Size = New System.Drawing.Size(109, 16)
        Me.Label12.TabIndex = 84
        Me.Label12.Text = ":Contractor"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(0, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label9.Size = New System.Drawing.Size(109, 16)
        Me.Label9.TabIndex = 82
        Me.Label9.Text = ":address"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(0, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label10.Size = New System.Drawing.Size(109, 16)
        Me.Label10.TabIndex = 81
        Me.Label10.Text = ":Employer"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(0, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label8.Size = New System.Drawing.Size(109, 16)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = ":address"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(0, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label7.Size = New System.Drawing.Size(109, 16)
        Me.Label7.TabIndex = 78
        Me.Label7.Text = ":Issued by"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(109, 16)
        Me.Label26.TabIndex = 77
        '
        'pnlTerms
        '
        Me.pnlTerms.Controls.Add(Me.cmbCosts)
        Me.pnlTerms.Controls.Add(Me.lblTerms)
        Me.pnlTerms.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTerms.Location = New System.Drawing.Point(0, 161)
        Me.pnlTerms.Name = "pnlTerms"
        Me.pnlTerms.Size = New System.Drawing.Size(534, 24)
        Me.pnlTerms.TabIndex = 62
        '
        'cmbCosts
        '
        Me.cmbCosts.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmbCosts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCosts.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCosts.FormattingEnabled = True
        Me.cmbCosts.Items.AddRange(New Object() {"Show costs on printed form", "Hide costs on printed form"})
        Me.cmbCosts.Location = New System.Drawing.Point(380, 0)
        Me.cmbCosts.Name = "cmbCosts"
        Me.cmbCosts.Size = New System.Drawing.Size(154, 20)
        Me.cmbCosts.TabIndex = 61
        '
        'lblTerms
        '
        Me.lblTerms.BackColor = System.Drawing.Color.Transparent
        Me.lblTerms.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblTerms.ForeColor = System.Drawing.Color.Black
        Me.lblTerms.Location = New System.Drawing.Point(0, 0)
        Me.lblTerms.Name = "lblTerms"
        Me.lblTerms.Size = New System.Drawing.Size(512, 24)
        Me.lblTerms.TabIndex = 60
        Me.lblTerms.Text = "Under the terms of the above-mentioned Contract, I/we issue the following instruc" & _
    "tions:"
        Me.lblTerms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.pnlSum)
        Me.pnlBottom.Controls.Add(Me.pnlMiddleBottom)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBottom.Location = New System.Drawing.Point(0, 497)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlBottom.Size = New System.Drawing.Size(534, 120)
        Me.pnlBottom.TabIndex = 73
        '
        'pnlSum
        '
        Me.pnlSum.BackColor = System.Drawing.Color.Transparent
        Me.pnlSum.Controls.Add(Me.pnlSubSum)
        Me.pnlSum.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSum.Location = New System.Drawing.Point(1, 35)
        Me.pnlSum.Name = "pnlSum"
        Me.pnlSum.Padding = New System.Windows.Forms.Padding(0, 0, 1, 0)
        Me.pnlSum.Size = New System.Drawing.Size(532, 98)
        Me.pnlSum.TabIndex = 0
        '
        'pnlSubSum
        '
        Me.pnlSubSum.BackColor = System.Drawing.Color.Transparent
        Me.pnlSubSum.Controls.Add(Me.Label15)
        Me.pnlSubSum.Controls.Add(Me.lblLine1)
        Me.pnlSubSum.Controls.Add(Me.txtFldAdjusted)
        Me.pnlSubSum.Controls.Add(Me.txtFldThisIns)
        Me.pnlSubSum.Controls.Add(Me.txtFldSubTotal)
        Me.pnlSubSum.Controls.Add(Me.txtFldPreviousIns)
        Me.pnlSubSum.Controls.Add(Me.txtFldContractSum)
        Me.pnlSubSum.Controls.Add(Me.txtContractSum)
        Me.pnlSubSum.Controls.Add(Me.txtAdjustedTotal)
        Me.pnlSubSum.Controls.Add(Me.txtPreviousIns)
        Me.pnlSubSum.Controls.Add(Me.txtThisIns)
        Me.pnlSubSum.Controls.Add(Me.txtSubTotal)
        Me.pnlSubSum.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlSubSum.Location = New System.Drawing.Point(49, 0)
        Me.pnlSubSum.Name = "pnlSubSum"
        Me.pnlSubSum.Size = New System.Drawing.Size(482, 98)
        Me.pnlSubSum.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.DimGray
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(312, 70)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(160, 1)
        Me.Label15.TabIndex = 90
        '
        'lblLine1
        '
        Me.lblLine1.BackColor = System.Drawing.Color.DimGray
        Me.lblLine1.ForeColor = System.Drawing.Color.Black
        Me.lblLine1.Location = New System.Drawing.Point(312, 37)
        Me.lblLine1.Name = "lblLine1"
        Me.lblLine1.Size = New System.Drawing.Size(160, 1)
        Me.lblLine1.TabIndex = 89
        '
        'txtFldAdjusted
        '
        Me.txtFldAdjusted.BackColor = System.Drawing.Color.White
        Me.txtFldAdjusted.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldAdjusted.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtFldAdjusted.ForeColor = System.Drawing.Color.Black
        Me.txtFldAdjusted.Location = New System.Drawing.Point(338, 71)
        Me.txtFldAdjusted.Name = "txtFldAdjusted"
        Me.txtFldAdjusted.ReadOnly = True
        Me.txtFldAdjusted.Size = New System.Drawing.Size(136, 16)
        Me.txtFldAdjusted.TabIndex = 88
        Me.txtFldAdjusted.TabStop = False
        Me.txtFldAdjusted.Text = "0.00"
        Me.txtFldAdjusted.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFldThisIns
        '
        Me.txtFldThisIns.BackColor = System.Drawing.Color.White
        Me.txtFldThisIns.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldThisIns.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtFldThisIns.ForeColor = System.Drawing.Color.Black
        Me.txtFldThisIns.Location = New System.Drawing.Point(338, 54)
        Me.txtFldThisIns.Name = "txtFldThisIns"
        Me.txtFldThisIns.ReadOnly = True
        Me.txtFldThisIns.Size = New System.Drawing.Size(136, 16)
        Me.txtFldThisIns.TabIndex = 87
        Me.txtFldThisIns.TabStop = False
        Me.txtFldThisIns.Text = "0.00"
        Me.txtFldThisIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFldSubTotal
        '
        Me.txtFldSubTotal.BackColor = System.Drawing.Color.White
        Me.txtFldSubTotal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldSubTotal.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtFldSubTotal.ForeColor = System.Drawing.Color.Black
        Me.txtFldSubTotal.Location = New System.Drawing.Point(338, 38)
        Me.txtFldSubTotal.Name = "txtFldSubTotal"
        Me.txtFldSubTotal.ReadOnly = True
        Me.txtFldSubTotal.Size = New System.Drawing.Size(136, 16)
        Me.txtFldSubTotal.TabIndex = 86
        Me.txtFldSubTotal.TabStop = False
        Me.txtFldSubTotal.Text = "0.00"
        Me.txtFldSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFldPreviousIns
        '
        Me.txtFldPreviousIns.BackColor = System.Drawing.Color.White
        Me.txtFldPreviousIns.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldPreviousIns.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtFldPreviousIns.ForeColor = System.Drawing.Color.Black
        Me.txtFldPreviousIns.Location = New System.Drawing.Point(338, 22)
        Me.txtFldPreviousIns.Name = "txtFldPreviousIns"
        Me.txtFldPreviousIns.ReadOnly = True
        Me.txtFldPreviousIns.Size = New System.Drawing.Size(136, 16)
        Me.txtFldPreviousIns.TabIndex = 85
        Me.txtFldPreviousIns.TabStop = False
        Me.txtFldPreviousIns.Text = "0.00"
        Me.txtFldPreviousIns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtFldContractSum
        '
        Me.txtFldContractSum.BackColor = System.Drawing.Color.White
        Me.txtFldContractSum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldContractSum.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txtFldContractSum.ForeColor = System.Drawing.Color.Black
        Me.txtFldContractSum.Location = New System.Drawing.Point(338, 6)
        Me.txtFldContractSum.Name = "txtFldContractSum"
        Me.txtFldContractSum.ReadOnly = True
        Me.txtFldContractSum.Size = New System.Drawing.Size(136, 16)
        Me.txtFldContractSum.TabIndex = 84
        Me.txtFldContractSum.TabStop = False
        Me.txtFldContractSum.Text = "0.00"
        Me.txtFldContractSum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtContractSum
        '
        Me.txtContractSum.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtContractSum.BackColor = System.Drawing.Color.White
        Me.txtContractSum.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtContractSum.ForeColor = System.Drawing.Color.Black
        Me.txtContractSum.Location = New System.Drawing.Point(48, 6)
        Me.txtContractSum.Name = "txtContractSum"
        Me.txtContractSum.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtContractSum.Size = New System.Drawing.Size(264, 16)
        Me.txtContractSum.TabIndex = 83
        Me.txtContractSum.Text = "£  Amount of Contract Sum "
        Me.txtContractSum.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAdjustedTotal
        '
        Me.txtAdjustedTotal.BackColor = System.Drawing.Color.White
        Me.txtAdjustedTotal.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtAdjustedTotal.ForeColor = System.Drawing.Color.Black
        Me.txtAdjustedTotal.Location = New System.Drawing.Point(40, 71)
        Me.txtAdjustedTotal.Name = "txtAdjustedTotal"
        Me.txtAdjustedTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtAdjustedTotal.Size = New System.Drawing.Size(272, 16)
        Me.txtAdjustedTotal.TabIndex = 82
        Me.txtAdjustedTotal.Text = "£  Approximate adjusted total"
        Me.txtAdjustedTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPreviousIns
        '
        Me.txtPreviousIns.BackColor = System.Drawing.Color.White
        Me.txtPreviousIns.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtPreviousIns.ForeColor = System.Drawing.Color.Black
        Me.txtPreviousIns.Location = New System.Drawing.Point(0, 22)
        Me.txtPreviousIns.Name = "txtPreviousIns"
        Me.txtPreviousIns.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPreviousIns.Size = New System.Drawing.Size(312, 16)
        Me.txtPreviousIns.TabIndex = 81
        Me.txtPreviousIns.Text = "±  Approximate value of previous issued Instructions £"
        Me.txtPreviousIns.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtThisIns
        '
        Me.txtThisIns.BackColor = System.Drawing.Color.White
        Me.txtThisIns.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtThisIns.ForeColor = System.Drawing.Color.Black
        Me.txtThisIns.Location = New System.Drawing.Point(40, 54)
        Me.txtThisIns.Name = "txtThisIns"
        Me.txtThisIns.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtThisIns.Size = New System.Drawing.Size(272, 16)
        Me.txtThisIns.TabIndex = 80
        Me.txtThisIns.Text = "±  Approximate value of this Instruction  £"
        Me.txtThisIns.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubTotal
        '
        Me.txtSubTotal.BackColor = System.Drawing.Color.White
        Me.txtSubTotal.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.txtSubTotal.ForeColor = System.Drawing.Color.Black
        Me.txtSubTotal.Location = New System.Drawing.Point(168, 38)
        Me.txtSubTotal.Name = "txtSubTotal"
        Me.txtSubTotal.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSubTotal.Size = New System.Drawing.Size(144, 16)
        Me.txtSubTotal.TabIndex = 79
        Me.txtSubTotal.Text = "£  Sub-total"
        Me.txtSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlMiddleBottom
        '
        Me.pnlMiddleBottom.BackColor = System.Drawing.Color.Transparent
        Me.pnlMiddleBottom.Controls.Add(Me.pnlSubtotal)
        Me.pnlMiddleBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleBottom.Location = New System.Drawing.Point(1, 0)
        Me.pnlMiddleBottom.Name = "pnlMiddleBottom"
        Me.pnlMiddleBottom.Size = New System.Drawing.Size(532, 35)
        Me.pnlMiddleBottom.TabIndex = 3
        '
        'pnlSubtotal
        '
        Me.pnlSubtotal.BackColor = System.Drawing.Color.Transparent
        Me.pnlSubtotal.Controls.Add(Me.Panel4)
        Me.pnlSubtotal.Controls.Add(Me.Label33)
        Me.pnlSubtotal.Controls.Add(Me.Label32)
        Me.pnlSubtotal.Controls.Add(Me.lblSubtotal)
        Me.pnlSubtotal.Controls.Add(Me.Label6)
        Me.pnlSubtotal.Controls.Add(Me.pnlTotalOmit)
        Me.pnlSubtotal.Controls.Add(Me.Label4)
        Me.pnlSubtotal.Controls.Add(Me.pnlTotalAdd)
        Me.pnlSubtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSubtotal.Location = New System.Drawing.Point(0, 0)
        Me.pnlSubtotal.Name = "pnlSubtotal"
        Me.pnlSubtotal.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.pnlSubtotal.Size = New System.Drawing.Size(532, 35)
        Me.pnlSubtotal.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(115, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(0, 0, 0, 10)
        Me.Panel4.Size = New System.Drawing.Size(177, 34)
        Me.Panel4.TabIndex = 31
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.DimGray
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label31.Location = New System.Drawing.Point(0, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(177, 1)
        Me.Label31.TabIndex = 6
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(72, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(43, 34)
        Me.Label33.TabIndex = 30
        Me.Label33.Text = "Signed"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label32.Font = New System.Drawing.Font("Roboto Cn", 6.0!)
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 34)
        Me.Label32.TabIndex = 29
        Me.Label32.Text = "To be signed by or for the issuser named above"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSubtotal
        '
        Me.lblSubtotal.BackColor = System.Drawing.Color.Transparent
        Me.lblSubtotal.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSubtotal.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblSubtotal.ForeColor = System.Drawing.Color.Black
        Me.lblSubtotal.Location = New System.Drawing.Point(292, 0)
        Me.lblSubtotal.Name = "lblSubtotal"
        Me.lblSubtotal.Size = New System.Drawing.Size(63, 34)
        Me.lblSubtotal.TabIndex = 27
        Me.lblSubtotal.Text = "Sub-total:"
        Me.lblSubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Location = New System.Drawing.Point(355, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1, 34)
        Me.Label6.TabIndex = 26
        '
        'pnlTotalOmit
        '
        Me.pnlTotalOmit.Controls.Add(Me.txtFldTotalOmit)
        Me.pnlTotalOmit.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTotalOmit.Location = New System.Drawing.Point(356, 0)
        Me.pnlTotalOmit.Name = "pnlTotalOmit"
        Me.pnlTotalOmit.Padding = New System.Windows.Forms.Padding(0, 6, 10, 5)
        Me.pnlTotalOmit.Size = New System.Drawing.Size(88, 34)
        Me.pnlTotalOmit.TabIndex = 25
        '
        'txtFldTotalOmit
        '
        Me.txtFldTotalOmit.BackColor = System.Drawing.Color.White
        Me.txtFldTotalOmit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldTotalOmit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFldTotalOmit.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldTotalOmit.ForeColor = System.Drawing.Color.Black
        Me.txtFldTotalOmit.Location = New System.Drawing.Point(0, 6)
        Me.txtFldTotalOmit.Name = "txtFldTotalOmit"
        Me.txtFldTotalOmit.ReadOnly = True
        Me.txtFldTotalOmit.Size = New System.Drawing.Size(78, 16)
        Me.txtFldTotalOmit.TabIndex = 88
        Me.txtFldTotalOmit.TabStop = False
        Me.txtFldTotalOmit.Text = "0.00"
        Me.txtFldTotalOmit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(444, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(1, 34)
        Me.Label4.TabIndex = 24
        '
        'pnlTotalAdd
        '
        Me.pnlTotalAdd.Controls.Add(Me.txtFldTotalAdd)
        Me.pnlTotalAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlTotalAdd.Location = New System.Drawing.Point(445, 0)
        Me.pnlTotalAdd.Name = "pnlTotalAdd"
        Me.pnlTotalAdd.Padding = New System.Windows.Forms.Padding(0, 6, 9, 5)
        Me.pnlTotalAdd.Size = New System.Drawing.Size(87, 34)
        Me.pnlTotalAdd.TabIndex = 20
        '
        'txtFldTotalAdd
        '
        Me.txtFldTotalAdd.BackColor = System.Drawing.Color.White
        Me.txtFldTotalAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFldTotalAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFldTotalAdd.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldTotalAdd.ForeColor = System.Drawing.Color.Black
        Me.txtFldTotalAdd.Location = New System.Drawing.Point(0, 6)
        Me.txtFldTotalAdd.Name = "txtFldTotalAdd"
        Me.txtFldTotalAdd.ReadOnly = True
        Me.txtFldTotalAdd.Size = New System.Drawing.Size(78, 16)
        Me.txtFldTotalAdd.TabIndex = 89
        Me.txtFldTotalAdd.TabStop = False
        Me.txtFldTotalAdd.Text = "0.00"
        Me.txtFldTotalAdd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlMiddle
        '
        Me.pnlMiddle.BackColor = System.Drawing.Color.White
        Me.pnlMiddle.Controls.Add(Me.Label35)
        Me.pnlMiddle.Controls.Add(Me.Panel6)
        Me.pnlMiddle.Controls.Add(Me.Label34)
        Me.pnlMiddle.Controls.Add(Me.Panel5)
        Me.pnlMiddle.Controls.Add(Me.pnlItems)
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 185)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(534, 312)
        Me.pnlMiddle.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DimGray
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label35.Location = New System.Drawing.Point(356, 45)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(1, 267)
        Me.Label35.TabIndex = 8
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(357, 45)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(88, 267)
        Me.Panel6.TabIndex = 7
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.DimGray
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label34.Location = New System.Drawing.Point(445, 45)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(1, 267)
        Me.Label34.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(446, 45)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(88, 267)
        Me.Panel5.TabIndex = 2
        '
        'pnlItems
        '
        Me.pnlItems.AutoSize = True
        Me.pnlItems.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlItems.Location = New System.Drawing.Point(0, 45)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(534, 0)
        Me.pnlItems.TabIndex = 0
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.Controls.Add(Me.Panel2)
        Me.pnlMiddleTop.Controls.Add(Me.pnlOmitAdd)
        Me.pnlMiddleTop.Controls.Add(Me.pnlApproxCosts)
        Me.pnlMiddleTop.Controls.Add(Me.Panel3)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Padding = New System.Windows.Forms.Padding(1)
        Me.pnlMiddleTop.Size = New System.Drawing.Size(534, 45)
        Me.pnlMiddleTop.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(1, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(532, 1)
        Me.Panel2.TabIndex = 7
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.DimGray
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(532, 1)
        Me.Label25.TabIndex = 5
        '
        'pnlOmitAdd
        '
        Me.pnlOmitAdd.Controls.Add(Me.Label18)
        Me.pnlOmitAdd.Controls.Add(Me.lblOmit)
        Me.pnlOmitAdd.Controls.Add(Me.Label19)
        Me.pnlOmitAdd.Controls.Add(Me.lblAdd)
        Me.pnlOmitAdd.Controls.Add(Me.pbxAddItem)
        Me.pnlOmitAdd.Controls.Add(Me.pbxDeleteItem)
        Me.pnlOmitAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlOmitAdd.Location = New System.Drawing.Point(1, 23)
        Me.pnlOmitAdd.Name = "pnlOmitAdd"
        Me.pnlOmitAdd.Size = New System.Drawing.Size(532, 24)
        Me.pnlOmitAdd.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.DimGray
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label18.Location = New System.Drawing.Point(355, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(1, 24)
        Me.Label18.TabIndex = 5
        '
        'lblOmit
        '
        Me.lblOmit.BackColor = System.Drawing.Color.Transparent
        Me.lblOmit.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblOmit.Font = New System.Drawing.Font("Roboto Cn", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOmit.ForeColor = System.Drawing.Color.Black
        Me.lblOmit.Location = New System.Drawing.Point(356, 0)
        Me.lblOmit.Name = "lblOmit"
        Me.lblOmit.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblOmit.Size = New System.Drawing.Size(88, 24)
        Me.lblOmit.TabIndex = 0
        Me.lblOmit.Text = "£ omit"
        Me.lblOmit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.DimGray
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label19.Location = New System.Drawing.Point(444, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(1, 24)
        Me.Label19.TabIndex = 3
        '
        'lblAdd
        '
        Me.lblAdd.BackColor = System.Drawing.Color.Transparent
        Me.lblAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblAdd.Font = New System.Drawing.Font("Roboto Cn", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd.ForeColor = System.Drawing.Color.Black
        Me.lblAdd.Location = New System.Drawing.Point(445, 0)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblAdd.Size = New System.Drawing.Size(87, 24)
        Me.lblAdd.TabIndex = 0
        Me.lblAdd.Text = "£ add"
        Me.lblAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pbxAddItem
        '
        Me.pbxAddItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxAddItem.Image = CType(resources.GetObject("pbxAddItem.Image"), System.Drawing.Image)
        Me.pbxAddItem.Location = New System.Drawing.Point(4, 4)
        Me.pbxAddItem.Name = "pbxAddItem"
        Me.pbxAddItem.Size = New System.Drawing.Size(16, 16)
        Me.pbxAddItem.TabIndex = 6
        Me.pbxAddItem.TabStop = False
        '
        'pbxDeleteItem
        '
        Me.pbxDeleteItem.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbxDeleteItem.Image = CType(resources.GetObject("pbxDeleteItem.Image"), System.Drawing.Image)
        Me.pbxDeleteItem.Location = New System.Drawing.Point(24, 4)
        Me.pbxDeleteItem.Name = "pbxDeleteItem"
        Me.pbxDeleteItem.Size = New System.Drawing.Size(16, 16)
        Me.pbxDeleteItem.TabIndex = 7
        Me.pbxDeleteItem.TabStop = False
        '
        'pnlApproxCosts
        '
        Me.pnlApproxCosts.Controls.Add(Me.Label23)
        Me.pnlApproxCosts.Controls.Add(Me.Label24)
        Me.pnlApproxCosts.Controls.Add(Me.lblApproxCosts)
        Me.pnlApproxCosts.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlApproxCosts.Location = New System.Drawing.Point(1, 2)
        Me.pnlApproxCosts.Name = "pnlApproxCosts"
        Me.pnlApproxCosts.Size = New System.Drawing.Size(532, 21)
        Me.pnlApproxCosts.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.White
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(0, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(355, 21)
        Me.Label23.TabIndex = 5
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.DimGray
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label24.Location = New System.Drawing.Point(355, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(1, 21)
        Me.Label24.TabIndex = 4
        '
        'lblApproxCosts
        '
        Me.lblApproxCosts.BackColor = System.Drawing.Color.Transparent
        Me.lblApproxCosts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblApproxCosts.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblApproxCosts.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.lblApproxCosts.ForeColor = System.Drawing.Color.Black
        Me.lblApproxCosts.Location = New System.Drawing.Point(356, 0)
        Me.lblApproxCosts.Name = "lblApproxCosts"
        Me.lblApproxCosts.Size = New System.Drawing.Size(176, 21)
        Me.lblApproxCosts.TabIndex = 1
        Me.lblApproxCosts.Text = "Office use: Approximate costs"
        Me.lblApproxCosts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(1, 1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(532, 1)
        Me.Panel3.TabIndex = 8
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.DimGray
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(532, 1)
        Me.Label29.TabIndex = 5
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlFoot)
        Me.pnlMain.Controls.Add(Me.pnlDistribution)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(534, 800)
        Me.pnlMain.TabIndex = 79
        '
        'pnlFoot
        '
        Me.pnlFoot.Controls.Add(Me.picCrest)
        Me.pnlFoot.Controls.Add(Me.txtRiba)
        Me.pnlFoot.Controls.Add(Me.txtFooterNote)
        Me.pnlFoot.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlFoot.Location = New System.Drawing.Point(0, 718)
        Me.pnlFoot.Name = "pnlFoot"
        Me.pnlFoot.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.pnlFoot.Size = New System.Drawing.Size(534, 66)
        Me.pnlFoot.TabIndex = 76
        '
        'picCrest
        '
        Me.picCrest.BackColor = System.Drawing.Color.White
        Me.picCrest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCrest.Image = Global.CAFgenEditor.My.Resources.Resources.riba_crest
        Me.picCrest.ImageLocation = ""
        Me.picCrest.Location = New System.Drawing.Point(5, 8)
        Me.picCrest.Name = "picCrest"
        Me.picCrest.Size = New System.Drawing.Size(50, 50)
        Me.picCrest.TabIndex = 16
        Me.picCrest.TabStop = False
        '
        'txtRiba
        '
        Me.txtRiba.AutoSize = True
        Me.txtRiba.BackColor = System.Drawing.Color.Transparent
        Me.txtRiba.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtRiba.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.txtRiba.Location = New System.Drawing.Point(396, 5)
        Me.txtRiba.Name = "txtRiba"
        Me.txtRiba.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.txtRiba.Size = New System.Drawing.Size(138, 20)
        Me.txtRiba.TabIndex = 15
        Me.txtRiba.Text = "© RIBA Enterprises Ltd 2003"
        '
        'txtFooterNote
        '
        Me.txtFooterNote.AutoSize = True
        Me.txtFooterNote.BackColor = System.Drawing.Color.Transparent
        Me.txtFooterNote.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.txtFooterNote.Location = New System.Drawing.Point(85, 8)
        Me.txtFooterNote.Name = "txtFooterNote"
        Me.txtFooterNote.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.txtFooterNote.Size = New System.Drawing.Size(165, 20)
        Me.txtFooterNote.TabIndex = 14
        Me.txtFooterNote.Text = "F821     for JCT 98/IFC 98/MW 98"
        '
        'pnlDistribution
        '
        Me.pnlDistribution.Controls.Add(Me.chkEmpty3)
        Me.pnlDistribution.Controls.Add(Me.Label38)
        Me.pnlDistribution.Controls.Add(Me.Label37)
        Me.pnlDistribution.Controls.Add(Me.Label39)
        Me.pnlDistribution.Controls.Add(Me.Label36)
        Me.pnlDistribution.Controls.Add(Me.chkFile)
        Me.pnlDistribution.Controls.Add(Me.chkEmpty1)
        Me.pnlDistribution.Controls.Add(Me.chkConsultant)
        Me.pnlDistribution.Controls.Add(Me.chkSubContractors)
        Me.pnlDistribution.Controls.Add(Me.chkOthers)
        Me.pnlDistribution.Controls.Add(Me.chkSupervisor)
        Me.pnlDistribution.Controls.Add(Me.chkEngineer)
        Me.pnlDistribution.Controls.Add(Me.chkEmployer)
        Me.pnlDistribution.Controls.Add(Me.chkEmpty2)
        Me.pnlDistribution.Controls.Add(Me.chkClerk)
        Me.pnlDistribution.Controls.Add(Me.chkSurveyor)
        Me.pnlDistribution.Controls.Add(Me.chkContractor)
        Me.pnlDistribution.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pnlDistribution.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDistribution.Location = New System.Drawing.Point(0, 617)
        Me.pnlDistribution.Name = "pnlDistribution"
        Me.pnlDistribution.Size = New System.Drawing.Size(534, 101)
        Me.pnlDistribution.TabIndex = 75
        '
        'chkEmpty3
        '
        Me.chkEmpty3.AutoSize = True
        Me.chkEmpty3.BackColor = System.Drawing.Color.Transparent
        Me.chkEmpty3.Enabled = False
        Me.chkEmpty3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEmpty3.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpty3.Location = New System.Drawing.Point(366, 42)
        Me.chkEmpty3.Name = "chkEmpty3"
        Me.chkEmpty3.Size = New System.Drawing.Size(26, 17)
        Me.chkEmpty3.TabIndex = 17
        Me.chkEmpty3.Text = " "
        Me.chkEmpty3.UseVisualStyleBackColor = False
        Me.chkEmpty3.Visible = False
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.DimGray
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label38.Location = New System.Drawing.Point(0, 100)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(534, 1)
        Me.Label38.TabIndex = 15
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.DimGray
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.Location = New System.Drawing.Point(0, 5)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(534, 1)
        Me.Label37.TabIndex = 14
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label39.Location = New System.Drawing.Point(0, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(534, 5)
        Me.Label39.TabIndex = 16
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Italic)
        Me.Label36.Location = New System.Drawing.Point(3, 11)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(61, 13)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "Distribution"
        '
        'chkFile
        '
        Me.chkFile.AutoSize = True
        Me.chkFile.BackColor = System.Drawing.Color.Transparent
        Me.chkFile.Enabled = False
        Me.chkFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFile.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkFile.Location = New System.Drawing.Point(497, 75)
        Me.chkFile.Name = "chkFile"
        Me.chkFile.Size = New System.Drawing.Size(41, 17)
        Me.chkFile.TabIndex = 12
        Me.chkFile.Text = "File"
        Me.chkFile.UseVisualStyleBackColor = False
        '
        'chkEmpty1
        '
        Me.chkEmpty1.AutoSize = True
        Me.chkEmpty1.BackColor = System.Drawing.Color.Transparent
        Me.chkEmpty1.Enabled = False
        Me.chkEmpty1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEmpty1.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpty1.Location = New System.Drawing.Point(367, 75)
        Me.chkEmpty1.Name = "chkEmpty1"
        Me.chkEmpty1.Size = New System.Drawing.Size(26, 17)
        Me.chkEmpty1.TabIndex = 11
        Me.chkEmpty1.Text = " "
        Me.chkEmpty1.UseVisualStyleBackColor = False
        '
        'chkConsultant
        '
        Me.chkConsultant.AutoSize = True
        Me.chkConsultant.BackColor = System.Drawing.Color.Transparent
        Me.chkConsultant.Enabled = False
        Me.chkConsultant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkConsultant.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkConsultant.Location = New System.Drawing.Point(227, 75)
        Me.chkConsultant.Name = "chkConsultant"
        Me.chkConsultant.Size = New System.Drawing.Size(99, 17)
        Me.chkConsultant.TabIndex = 10
        Me.chkConsultant.Text = "M&&E Consultant"
        Me.chkConsultant.UseVisualStyleBackColor = False
        '
        'chkSubContractors
        '
        Me.chkSubContractors.AutoSize = True
        Me.chkSubContractors.BackColor = System.Drawing.Color.Transparent
        Me.chkSubContractors.Enabled = False
        Me.chkSubContractors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSubContractors.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkSubContractors.Location = New System.Drawing.Point(87, 75)
        Me.chkSubContractors.Name = "chkSubContractors"
        Me.chkSubContractors.Size = New System.Drawing.Size(148, 17)
        Me.chkSubContractors.TabIndex = 9
        Me.chkSubContractors.Text = "Nominated Sub-Contractor"
        Me.chkSubContractors.UseVisualStyleBackColor = False
        '
        'chkOthers
        '
        Me.chkOthers.AutoSize = True
        Me.chkOthers.BackColor = System.Drawing.Color.Transparent
        Me.chkOthers.Enabled = False
        Me.chkOthers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOthers.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkOthers.Location = New System.Drawing.Point(497, 42)
        Me.chkOthers.Name = "chkOthers"
        Me.chkOthers.Size = New System.Drawing.Size(49, 17)
        Me.chkOthers.TabIndex = 8
        Me.chkOthers.Text = "Other"
        Me.chkOthers.UseVisualStyleBackColor = False
        '
        'chkSupervisor
        '
        Me.chkSupervisor.AutoSize = True
        Me.chkSupervisor.BackColor = System.Drawing.Color.Transparent
        Me.chkSupervisor.Enabled = False
        Me.chkSupervisor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSupervisor.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkSupervisor.Location = New System.Drawing.Point(367, 36)
        Me.chkSupervisor.Name = "chkSupervisor"
        Me.chkSupervisor.Size = New System.Drawing.Size(124, 30)
        Me.chkSupervisor.TabIndex = 7
        Me.chkSupervisor.Text = " Planning Supervisor/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "CDM Coordinator"
        Me.chkSupervisor.UseVisualStyleBackColor = False
        '
        'chkEngineer
        '
        Me.chkEngineer.AutoSize = True
        Me.chkEngineer.BackColor = System.Drawing.Color.Transparent
        Me.chkEngineer.Enabled = False
        Me.chkEngineer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEngineer.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkEngineer.Location = New System.Drawing.Point(227, 42)
        Me.chkEngineer.Name = "chkEngineer"
        Me.chkEngineer.Size = New System.Drawing.Size(114, 17)
        Me.chkEngineer.TabIndex = 6
        Me.chkEngineer.Text = "Structural Engineer"
        Me.chkEngineer.UseVisualStyleBackColor = False
        '
        'chkEmployer
        '
        Me.chkEmployer.AutoSize = True
        Me.chkEmployer.BackColor = System.Drawing.Color.Transparent
        Me.chkEmployer.Enabled = False
        Me.chkEmployer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEmployer.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkEmployer.Location = New System.Drawing.Point(87, 42)
        Me.chkEmployer.Name = "chkEmployer"
        Me.chkEmployer.Size = New System.Drawing.Size(83, 17)
        Me.chkEmployer.TabIndex = 5
        Me.chkEmployer.Text = "Employer [2]"
        Me.chkEmployer.UseVisualStyleBackColor = False
        '
        'chkEmpty2
        '
        Me.chkEmpty2.AutoSize = True
        Me.chkEmpty2.BackColor = System.Drawing.Color.Transparent
        Me.chkEmpty2.Enabled = False
        Me.chkEmpty2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkEmpty2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmpty2.Location = New System.Drawing.Point(497, 9)
        Me.chkEmpty2.Name = "chkEmpty2"
        Me.chkEmpty2.Size = New System.Drawing.Size(24, 16)
        Me.chkEmpty2.TabIndex = 4
        Me.chkEmpty2.Text = " "
        Me.chkEmpty2.UseVisualStyleBackColor = False
        '
        'chkClerk
        '
        Me.chkClerk.AutoSize = True
        Me.chkClerk.BackColor = System.Drawing.Color.Transparent
        Me.chkClerk.Enabled = False
        Me.chkClerk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkClerk.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkClerk.Location = New System.Drawing.Point(367, 9)
        Me.chkClerk.Name = "chkClerk"
        Me.chkClerk.Size = New System.Drawing.Size(87, 17)
        Me.chkClerk.TabIndex = 3
        Me.chkClerk.Text = "Clerk of Works"
        Me.chkClerk.UseVisualStyleBackColor = False
        '
        'chkSurveyor
        '
        Me.chkSurveyor.AutoSize = True
        Me.chkSurveyor.BackColor = System.Drawing.Color.Transparent
        Me.chkSurveyor.Enabled = False
        Me.chkSurveyor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSurveyor.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkSurveyor.Location = New System.Drawing.Point(227, 9)
        Me.chkSurveyor.Name = "chkSurveyor"
        Me.chkSurveyor.Size = New System.Drawing.Size(107, 17)
        Me.chkSurveyor.TabIndex = 2
        Me.chkSurveyor.Text = "Quantity Surveyor"
        Me.chkSurveyor.UseVisualStyleBackColor = False
        '
        'chkContractor
        '
        Me.chkContractor.AutoSize = True
        Me.chkContractor.BackColor = System.Drawing.Color.Transparent
        Me.chkContractor.Enabled = False
        Me.chkContractor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkContractor.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.chkContractor.Location = New System.Drawing.Point(87, 9)
        Me.chkContractor.Name = "chkContractor"
        Me.chkContractor.Size = New System.Drawing.Size(86, 17)
        Me.chkContractor.TabIndex = 1
        Me.chkContractor.Text = "Contractor [2]"
        Me.chkContractor.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "deleteItem_over.gif")
        Me.ImageList1.Images.SetKeyName(1, "addItem_active.gif")
        Me.ImageList1.Images.SetKeyName(2, "addItem_disabled.gif")
        Me.ImageList1.Images.SetKeyName(3, "addItem_down.gif")
        Me.ImageList1.Images.SetKeyName(4, "addItem_over.gif")
        Me.ImageList1.Images.SetKeyName(5, "deleteItem_active.gif")
        Me.ImageList1.Images.SetKeyName(6, "deleteItem_disabled.gif")
        Me.ImageList1.Images.SetKeyName(7, "deleteItem_down.gif")
        '
        'frmEditorInstruction
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(544, 830)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorInstruction"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTopCentre.ResumeLayout(False)
        Me.pnlTopCentre.PerformLayout()
        Me.pnlTopRight.ResumeLayout(False)
        Me.pnlTopLeft.ResumeLayout(False)
        Me.pnlTerms.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlSum.ResumeLayout(False)
        Me.pnlSubSum.ResumeLayout(False)
        Me.pnlSubSum.PerformLayout()
        Me.pnlMiddleBottom.ResumeLayout(False)
        Me.pnlSubtotal.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.pnlTotalOmit.ResumeLayout(False)
        Me.pnlTotalOmit.PerformLayout()
        Me.pnlTotalAdd.ResumeLayout(False)
        Me.pnlTotalAdd.PerformLayout()
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMiddle.PerformLayout()
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnlOmitAdd.ResumeLayout(False)
        Me.pnlApproxCosts.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.pnlFoot.ResumeLayout(False)
        Me.pnlFoot.PerformLayout()
        CType(Me.picCrest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxAddItem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxDeleteItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDistribution.ResumeLayout(False)
        Me.pnlDistribution.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
