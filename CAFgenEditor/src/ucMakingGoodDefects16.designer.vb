<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucMakingGoodDefects16
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMakingGoodDefects16))
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.txtFldCompletionDate = New System.Windows.Forms.DateTimePicker()
        Me.txtCompletedLbl = New System.Windows.Forms.Label()
        Me.pnlPartialPossession = New System.Windows.Forms.Panel()
        Me.UcPartialPossession = New CAFgenEditor.ucMGDNoAndDate()
        Me.lblPartialWorks2 = New System.Windows.Forms.Label()
        Me.lblPartialWorks = New System.Windows.Forms.Label()
        Me.chkPartial = New System.Windows.Forms.CheckBox()
        Me.pnlSectionOfWorks = New System.Windows.Forms.Panel()
        Me.ucSectionOfWorks = New CAFgenEditor.ucMGDNoAndDate()
        Me.txtFldPayment = New SynoNia.CAFgen_Button()
        Me.lblPracticalCompletion = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlFullWorks = New System.Windows.Forms.Panel()
        Me.ucFullWorks = New CAFgenEditor.ucMGDNoAndDate()
        Me.lblWorksCheckBoxLabel = New System.Windows.Forms.Label()
        Me.chkSection = New System.Windows.Forms.CheckBox()
        Me.chkFullWorks = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlJCT = New System.Windows.Forms.Panel()
        Me.lblClauseLine3 = New System.Windows.Forms.Label()
        Me.lblClauseLineSoD = New System.Windows.Forms.Label()
        Me.lblClauseLine2 = New System.Windows.Forms.Label()
        Me.lblClause = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBack.SuspendLayout()
        Me.pnlPartialPossession.SuspendLayout()
        Me.pnlSectionOfWorks.SuspendLayout()
        Me.pnlFullWorks.SuspendLayout()
        Me.pnlJCT.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.txtFldCompletionDate)
        Me.pnlBack.Controls.Add(Me.txtCompletedLbl)
        Me.pnlBack.Controls.Add(Me.pnlPartialPossession)
        Me.pnlBack.Controls.Add(Me.chkPartial)
        Me.pnlBack.Controls.Add(Me.pnlSectionOfWorks)
        Me.pnlBack.Controls.Add(Me.pnlFullWorks)
        Me.pnlBack.Controls.Add(Me.chkSection)
        Me.pnlBack.Controls.Add(Me.chkFullWorks)
        Me.pnlBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(520, 464)
        Me.pnlBack.TabIndex = 2
        '
        'txtFldCompletionDate
        '
        Me.txtFldCompletionDate.CustomFormat = " "
        Me.txtFldCompletionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtFldCompletionDate.Location = New System.Drawing.Point(51, 334)
        Me.txtFldCompletionDate.Name = "txtFldCompletionDate"
        Me.txtFldCompletionDate.Size = New System.Drawing.Size(144, 20)
        Me.txtFldCompletionDate.TabIndex = 158
        Me.txtFldCompletionDate.Value = New Date(2009, 8, 5, 0, 0, 0, 0)
        '
        'txtCompletedLbl
        '
        Me.txtCompletedLbl.BackColor = System.Drawing.Color.White
        Me.txtCompletedLbl.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompletedLbl.ForeColor = System.Drawing.Color.Black
        Me.txtCompletedLbl.Location = New System.Drawing.Point(48, 312)
        Me.txtCompletedLbl.Name = "txtCompletedLbl"
        Me.txtCompletedLbl.Size = New System.Drawing.Size(437, 19)
        Me.txtCompletedLbl.TabIndex = 23
        Me.txtCompletedLbl.Text = "Have in my/our opinion been made good on"
        '
        'pnlPartialPossession
        '
        Me.pnlPartialPossession.Controls.Add(Me.UcPartialPossession)
        Me.pnlPartialPossession.Controls.Add(Me.lblPartialWorks2)
        Me.pnlPartialPossession.Controls.Add(Me.lblPartialWorks)
        Me.pnlPartialPossession.ForeColor = System.Drawing.Color.Black
        Me.pnlPartialPossession.Location = New System.Drawing.Point(48, 200)
        Me.pnlPartialPossession.Name = "pnlPartialPossession"
        Me.pnlPartialPossession.Size = New System.Drawing.Size(448, 80)
        Me.pnlPartialPossession.TabIndex = 5
        '
        'UcPartialPossession
        '
        Me.UcPartialPossession.BackColor = System.Drawing.Color.White
        Me.UcPartialPossession.Dated = ""
        Me.UcPartialPossession.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.UcPartialPossession.Location = New System.Drawing.Point(0, 56)
        Me.UcPartialPossession.Name = "UcPartialPossession"
        Me.UcPartialPossession.Number = ""
        Me.UcPartialPossession.Size = New System.Drawing.Size(448, 24)
        Me.UcPartialPossession.TabIndex = 0
        '
        'lblPartialWorks2
        '
        Me.lblPartialWorks2.AutoSize = True
        Me.lblPartialWorks2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartialWorks2.Location = New System.Drawing.Point(5, 24)
        Me.lblPartialWorks2.Name = "lblPartialWorks2"
        Me.lblPartialWorks2.Size = New System.Drawing.Size(294, 16)
        Me.lblPartialWorks2.TabIndex = 151
        Me.lblPartialWorks2.Text = "Statement of Partial Possession by the Employer"
        '
        'lblPartialWorks
        '
        Me.lblPartialWorks.AutoSize = True
        Me.lblPartialWorks.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartialWorks.Location = New System.Drawing.Point(5, 8)
        Me.lblPartialWorks.Name = "lblPartialWorks"
        Me.lblPartialWorks.Size = New System.Drawing.Size(221, 16)
        Me.lblPartialWorks.TabIndex = 150
        Me.lblPartialWorks.Text = "the part of the Works identified in the"
        '
        'chkPartial
        '
        Me.chkPartial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPartial.ForeColor = System.Drawing.Color.Black
        Me.chkPartial.Location = New System.Drawing.Point(32, 205)
        Me.chkPartial.Name = "chkPartial"
        Me.chkPartial.Size = New System.Drawing.Size(16, 24)
        Me.chkPartial.TabIndex = 4
        '
        'pnlSectionOfWorks
        '
        Me.pnlSectionOfWorks.Controls.Add(Me.ucSectionOfWorks)
        Me.pnlSectionOfWorks.Controls.Add(Me.txtFldPayment)
        Me.pnlSectionOfWorks.Controls.Add(Me.lblPracticalCompletion)
        Me.pnlSectionOfWorks.Controls.Add(Me.Label3)
        Me.pnlSectionOfWorks.Controls.Add(Me.Label2)
        Me.pnlSectionOfWorks.ForeColor = System.Drawing.Color.Black
        Me.pnlSectionOfWorks.Location = New System.Drawing.Point(48, 88)
        Me.pnlSectionOfWorks.Name = "pnlSectionOfWorks"
        Me.pnlSectionOfWorks.Size = New System.Drawing.Size(448, 88)
        Me.pnlSectionOfWorks.TabIndex = 3
        '
        'ucSectionOfWorks
        '
        Me.ucSectionOfWorks.BackColor = System.Drawing.Color.White
        Me.ucSectionOfWorks.Dated = ""
        Me.ucSectionOfWorks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ucSectionOfWorks.Location = New System.Drawing.Point(0, 64)
        Me.ucSectionOfWorks.Name = "ucSectionOfWorks"
        Me.ucSectionOfWorks.Number = ""
        Me.ucSectionOfWorks.Size = New System.Drawing.Size(448, 24)
        Me.ucSectionOfWorks.TabIndex = 1
        '
        'txtFldPayment
        '
        Me.txtFldPayment.BackColor = System.Drawing.Color.DimGray
        Me.txtFldPayment.ButtonType = SynoNia.CAFgen_Button.button_type.Section_Underlined
        Me.txtFldPayment.Caption = ""
        Me.txtFldPayment.Elipses = True
        Me.txtFldPayment.IsForMainContractor = False
        Me.txtFldPayment.IsReallyIssued = True
        Me.txtFldPayment.Issued = False
        Me.txtFldPayment.Location = New System.Drawing.Point(72, 8)
        Me.txtFldPayment.Name = "txtFldPayment"
        Me.txtFldPayment.Size = New System.Drawing.Size(112, 20)
        Me.txtFldPayment.TabIndex = 0
        '
        'lblPracticalCompletion
        '
        Me.lblPracticalCompletion.AutoSize = True
        Me.lblPracticalCompletion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPracticalCompletion.Location = New System.Drawing.Point(5, 32)
        Me.lblPracticalCompletion.Name = "lblPracticalCompletion"
        Me.lblPracticalCompletion.Size = New System.Drawing.Size(204, 16)
        Me.lblPracticalCompletion.TabIndex = 149
        Me.lblPracticalCompletion.Text = "Certificate of Practical Completion"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(190, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(180, 16)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "of the Works referred to in the"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 16)
        Me.Label2.TabIndex = 147
        Me.Label2.Text = "Section no."
        '
        'pnlFullWorks
        '
        Me.pnlFullWorks.Controls.Add(Me.ucFullWorks)
        Me.pnlFullWorks.Controls.Add(Me.lblWorksCheckBoxLabel)
        Me.pnlFullWorks.ForeColor = System.Drawing.Color.Black
        Me.pnlFullWorks.Location = New System.Drawing.Point(48, 8)
        Me.pnlFullWorks.Name = "pnlFullWorks"
        Me.pnlFullWorks.Size = New System.Drawing.Size(448, 56)
        Me.pnlFullWorks.TabIndex = 1
        '
        'ucFullWorks
        '
        Me.ucFullWorks.BackColor = System.Drawing.Color.White
        Me.ucFullWorks.Dated = ""
        Me.ucFullWorks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ucFullWorks.Location = New System.Drawing.Point(0, 32)
        Me.ucFullWorks.Name = "ucFullWorks"
        Me.ucFullWorks.Number = ""
        Me.ucFullWorks.Size = New System.Drawing.Size(448, 24)
        Me.ucFullWorks.TabIndex = 0
        '
        'lblWorksCheckBoxLabel
        '
        Me.lblWorksCheckBoxLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWorksCheckBoxLabel.Location = New System.Drawing.Point(5, 8)
        Me.lblWorksCheckBoxLabel.Name = "lblWorksCheckBoxLabel"
        Me.lblWorksCheckBoxLabel.Size = New System.Drawing.Size(432, 19)
        Me.lblWorksCheckBoxLabel.TabIndex = 146
        Me.lblWorksCheckBoxLabel.Text = "the Works referred to in the Certificate of Practical Completion "
        '
        'chkSection
        '
        Me.chkSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSection.ForeColor = System.Drawing.Color.Black
        Me.chkSection.Location = New System.Drawing.Point(32, 92)
        Me.chkSection.Name = "chkSection"
        Me.chkSection.Size = New System.Drawing.Size(16, 24)
        Me.chkSection.TabIndex = 2
        '
        'chkFullWorks
        '
        Me.chkFullWorks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFullWorks.ForeColor = System.Drawing.Color.Black
        Me.chkFullWorks.Location = New System.Drawing.Point(32, 12)
        Me.chkFullWorks.Name = "chkFullWorks"
        Me.chkFullWorks.Size = New System.Drawing.Size(16, 24)
        Me.chkFullWorks.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'pnlJCT
        '
        Me.pnlJCT.Controls.Add(Me.lblClauseLine3)
        Me.pnlJCT.Controls.Add(Me.lblClauseLineSoD)
        Me.pnlJCT.Controls.Add(Me.lblClauseLine2)
        Me.pnlJCT.Controls.Add(Me.lblClause)
        Me.pnlJCT.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlJCT.Location = New System.Drawing.Point(0, 0)
        Me.pnlJCT.Name = "pnlJCT"
        Me.pnlJCT.Size = New System.Drawing.Size(520, 152)
        Me.pnlJCT.TabIndex = 0
        '
        'lblClauseLine3
        '
        Me.lblClauseLine3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine3.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine3.Location = New System.Drawing.Point(56, 112)
        Me.lblClauseLine3.Name = "lblClauseLine3"
        Me.lblClauseLine3.Size = New System.Drawing.Size(360, 16)
        Me.lblClauseLine3.TabIndex = 151
        Me.lblClauseLine3.Text = "relating to"
        '
        'lblClauseLineSoD
        '
        Me.lblClauseLineSoD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLineSoD.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLineSoD.Location = New System.Drawing.Point(56, 60)
        Me.lblClauseLineSoD.Name = "lblClauseLineSoD"
        Me.lblClauseLineSoD.Size = New System.Drawing.Size(440, 32)
        Me.lblClauseLineSoD.TabIndex = 150
        '
        'lblClauseLine2
        '
        Me.lblClauseLine2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClauseLine2.ForeColor = System.Drawing.Color.Black
        Me.lblClauseLine2.Location = New System.Drawing.Point(56, 43)
        Me.lblClauseLine2.Name = "lblClauseLine2"
        Me.lblClauseLine2.Size = New System.Drawing.Size(456, 16)
        Me.lblClauseLine2.TabIndex = 148
        Me.lblClauseLine2.Text = "I/We hereby certify that the making good of"
        '
        'lblClause
        '
        Me.lblClause.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClause.ForeColor = System.Drawing.Color.Black
        Me.lblClause.Location = New System.Drawing.Point(56, 8)
        Me.lblClause.Name = "lblClause"
        Me.lblClause.Size = New System.Drawing.Size(456, 32)
        Me.lblClause.TabIndex = 147
        Me.lblClause.Text = "Under clause the terms of the      Building Contract dated,"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pnlBack)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 152)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(520, 464)
        Me.Panel1.TabIndex = 154
        '
        'ucMakingGoodDefects16
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlJCT)
        Me.Name = "ucMakingGoodDefects16"
        Me.Size = New System.Drawing.Size(520, 616)
        Me.pnlBack.ResumeLayout(False)
        Me.pnlPartialPossession.ResumeLayout(False)
        Me.pnlPartialPossession.PerformLayout()
        Me.pnlSectionOfWorks.ResumeLayout(False)
        Me.pnlSectionOfWorks.PerformLayout()
        Me.pnlFullWorks.ResumeLayout(False)
        Me.pnlJCT.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents txtFldCompletionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPartialWorks2 As System.Windows.Forms.Label
    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtCompletedLbl As System.Windows.Forms.Label
    Friend WithEvents pnlFullWorks As System.Windows.Forms.Panel
    Friend WithEvents pnlSectionOfWorks As System.Windows.Forms.Panel
    Friend WithEvents pnlPartialPossession As System.Windows.Forms.Panel
    Friend WithEvents chkPartial As System.Windows.Forms.CheckBox
    Friend WithEvents chkSection As System.Windows.Forms.CheckBox
    Friend WithEvents chkFullWorks As System.Windows.Forms.CheckBox
    Friend WithEvents lblWorksCheckBoxLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPartialWorks As System.Windows.Forms.Label
    Friend WithEvents pnlJCT As System.Windows.Forms.Panel
    Friend WithEvents lblClause As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine2 As System.Windows.Forms.Label
    Friend WithEvents lblClauseLineSoD As System.Windows.Forms.Label
    Friend WithEvents lblClauseLine3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtFldPayment As SynoNia.CAFgen_Button
    Friend WithEvents ucFullWorks As CAFgenEditor.ucMGDNoAndDate
    Friend WithEvents ucSectionOfWorks As CAFgenEditor.ucMGDNoAndDate
    Friend WithEvents UcPartialPossession As CAFgenEditor.ucMGDNoAndDate
    Friend WithEvents lblPracticalCompletion As System.Windows.Forms.Label

End Class
