<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ucPracticalCompletion
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlBack As System.Windows.Forms.Panel
    Friend WithEvents txtLine1 As System.Windows.Forms.Label
    Friend WithEvents txtLine2 As System.Windows.Forms.Label
    Friend WithEvents txtLine3 As System.Windows.Forms.Label
    Friend WithEvents txtLine4 As System.Windows.Forms.Label
    Friend WithEvents chkSection As System.Windows.Forms.CheckBox
    Friend WithEvents txtLine6 As System.Windows.Forms.Label
    Friend WithEvents chkNSCHealth As System.Windows.Forms.CheckBox
    Friend WithEvents txtLine9 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFldSectionNum As SynoNia.CAFgen_Button
    Friend WithEvents txtFldDate As System.Windows.Forms.DateTimePicker

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucPracticalCompletion))
        Me.pnlBack = New System.Windows.Forms.Panel()
        Me.txtFldDate = New System.Windows.Forms.DateTimePicker()
        Me.txtFldSectionNum = New SynoNia.CAFgen_Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLine9 = New System.Windows.Forms.Label()
        Me.chkNSCHealth = New System.Windows.Forms.CheckBox()
        Me.txtLine6 = New System.Windows.Forms.Label()
        Me.chkSection = New System.Windows.Forms.CheckBox()
        Me.txtLine4 = New System.Windows.Forms.Label()
        Me.txtLine3 = New System.Windows.Forms.Label()
        Me.txtLine2 = New System.Windows.Forms.Label()
        Me.txtLine1 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlBack.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBack
        '
        Me.pnlBack.Controls.Add(Me.txtFldDate)
        Me.pnlBack.Controls.Add(Me.txtFldSectionNum)
        Me.pnlBack.Controls.Add(Me.Label4)
        Me.pnlBack.Controls.Add(Me.Label3)
        Me.pnlBack.Controls.Add(Me.Label2)
        Me.pnlBack.Controls.Add(Me.Label1)
        Me.pnlBack.Controls.Add(Me.txtLine9)
        Me.pnlBack.Controls.Add(Me.chkNSCHealth)
        Me.pnlBack.Controls.Add(Me.txtLine6)
        Me.pnlBack.Controls.Add(Me.chkSection)
        Me.pnlBack.Controls.Add(Me.txtLine4)
        Me.pnlBack.Controls.Add(Me.txtLine3)
        Me.pnlBack.Controls.Add(Me.txtLine2)
        Me.pnlBack.Controls.Add(Me.txtLine1)
        Me.pnlBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBack.Location = New System.Drawing.Point(0, 0)
        Me.pnlBack.Name = "pnlBack"
        Me.pnlBack.Size = New System.Drawing.Size(520, 336)
        Me.pnlBack.TabIndex = 1
        '
        'txtFldDate
        '
        Me.txtFldDate.CustomFormat = " "
        Me.txtFldDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtFldDate.Location = New System.Drawing.Point(64, 293)
        Me.txtFldDate.Name = "txtFldDate"
        Me.txtFldDate.Size = New System.Drawing.Size(144, 20)
        Me.txtFldDate.TabIndex = 158
        Me.txtFldDate.Value = New Date(2017, 10, 26, 0, 0, 0, 0)
        '
        'txtFldSectionNum
        '
        Me.txtFldSectionNum.BackColor = System.Drawing.Color.DimGray
        Me.txtFldSectionNum.ButtonType = SynoNia.CAFgen_Button.button_type.Section_Underlined
        Me.txtFldSectionNum.Caption = ""
        Me.txtFldSectionNum.Elipses = True
        Me.txtFldSectionNum.ForeColor = System.Drawing.Color.Black
        Me.txtFldSectionNum.IsForMainContractor = False
        Me.txtFldSectionNum.IsReallyIssued = True
        Me.txtFldSectionNum.Issued = False
        Me.txtFldSectionNum.Location = New System.Drawing.Point(112, 144)
        Me.txtFldSectionNum.Name = "txtFldSectionNum"
        Me.txtFldSectionNum.Size = New System.Drawing.Size(96, 20)
        Me.txtFldSectionNum.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(32, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(392, 16)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "requirements in respect of information of the health and safety file"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(32, 232)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(392, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "and the Nominated Sub Contractor has complied with the contractual"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(208, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "of the Works"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(32, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "in section no."
        '
        'txtLine9
        '
        Me.txtLine9.BackColor = System.Drawing.Color.White
        Me.txtLine9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLine9.ForeColor = System.Drawing.Color.Black
        Me.txtLine9.Location = New System.Drawing.Point(32, 296)
        Me.txtLine9.Name = "txtLine9"
        Me.txtLine9.Size = New System.Drawing.Size(40, 16)
        Me.txtLine9.TabIndex = 16
        Me.txtLine9.Text = "on"
        '
        'chkNSCHealth
        '
        Me.chkNSCHealth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNSCHealth.ForeColor = System.Drawing.Color.Black
        Me.chkNSCHealth.Location = New System.Drawing.Point(16, 230)
        Me.chkNSCHealth.Name = "chkNSCHealth"
        Me.chkNSCHealth.Size = New System.Drawing.Size(16, 24)
        Me.chkNSCHealth.TabIndex = 4
        '
        'txtLine6
        '
        Me.txtLine6.BackColor = System.Drawing.Color.White
        Me.txtLine6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLine6.ForeColor = System.Drawing.Color.Black
        Me.txtLine6.Location = New System.Drawing.Point(32, 192)
        Me.txtLine6.Name = "txtLine6"
        Me.txtLine6.Size = New System.Drawing.Size(136, 16)
        Me.txtLine6.TabIndex = 12
        Me.txtLine6.Text = "has been achieved"
        '
        'chkSection
        '
        Me.chkSection.BackColor = System.Drawing.Color.White
        Me.chkSection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSection.ForeColor = System.Drawing.Color.Black
        Me.chkSection.Location = New System.Drawing.Point(16, 140)
        Me.chkSection.Name = "chkSection"
        Me.chkSection.Size = New System.Drawing.Size(16, 24)
        Me.chkSection.TabIndex = 2
        Me.chkSection.UseVisualStyleBackColor = False
        '
        'txtLine4
        '
        Me.txtLine4.BackColor = System.Drawing.Color.White
        Me.txtLine4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLine4.ForeColor = System.Drawing.Color.Black
        Me.txtLine4.Location = New System.Drawing.Point(32, 112)
        Me.txtLine4.Name = "txtLine4"
        Me.txtLine4.Size = New System.Drawing.Size(168, 16)
        Me.txtLine4.TabIndex = 7
        Me.txtLine4.Text = "referred to above"
        '
        'txtLine3
        '
        Me.txtLine3.BackColor = System.Drawing.Color.White
        Me.txtLine3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLine3.ForeColor = System.Drawing.Color.Black
        Me.txtLine3.Location = New System.Drawing.Point(32, 96)
        Me.txtLine3.Name = "txtLine3"
        Me.txtLine3.Size = New System.Drawing.Size(392, 16)
        Me.txtLine3.TabIndex = 6
        Me.txtLine3.Text = "practical completion of the Nominated Sub-Contract Works"
        '
        'txtLine2
        '
        Me.txtLine2.BackColor = System.Drawing.Color.White
        Me.txtLine2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLine2.ForeColor = System.Drawing.Color.Black
        Me.txtLine2.Location = New System.Drawing.Point(32, 48)
        Me.txtLine2.Name = "txtLine2"
        Me.txtLine2.Size = New System.Drawing.Size(352, 16)
        Me.txtLine2.TabIndex = 5
        Me.txtLine2.Text = "I/we hereby certify that in my/our opinion"
        '
        'txtLine1
        '
        Me.txtLine1.BackColor = System.Drawing.Color.White
        Me.txtLine1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLine1.ForeColor = System.Drawing.Color.Black
        Me.txtLine1.Location = New System.Drawing.Point(32, 16)
        Me.txtLine1.Name = "txtLine1"
        Me.txtLine1.Size = New System.Drawing.Size(392, 16)
        Me.txtLine1.TabIndex = 4
        Me.txtLine1.Text = "Under clause 35.16 of the above-mentioned Main Contract"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'ucPracticalCompletion
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlBack)
        Me.Name = "ucPracticalCompletion"
        Me.Size = New System.Drawing.Size(520, 336)
        Me.pnlBack.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
