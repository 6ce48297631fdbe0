Partial Class ucSectionInProgress
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents lblSectionRef As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radPCYes As System.Windows.Forms.RadioButton
    Friend WithEvents radPCNo As System.Windows.Forms.RadioButton
    Friend WithEvents dpPracticalCompletiondate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dpCompletionDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents radCDNo As System.Windows.Forms.RadioButton
    Friend WithEvents radCDYes As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.radPCYes = New System.Windows.Forms.RadioButton()
        Me.radPCNo = New System.Windows.Forms.RadioButton()
        Me.dpPracticalCompletiondate = New System.Windows.Forms.DateTimePicker()
        Me.dpCompletionDate = New System.Windows.Forms.DateTimePicker()
        Me.radCDNo = New System.Windows.Forms.RadioButton()
        Me.radCDYes = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblSectionRef = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(8, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(216, 16)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Has practical completion been achieved?"
        '
        'radPCYes
        '
        Me.radPCYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPCYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPCYes.Location = New System.Drawing.Point(0, 8)
        Me.radPCYes.Name = "radPCYes"
        Me.radPCYes.Size = New System.Drawing.Size(88, 16)
        Me.radPCYes.TabIndex = 0
        Me.radPCYes.Text = "Yes"
        '
        'radPCNo
        '
        Me.radPCNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radPCNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radPCNo.Location = New System.Drawing.Point(104, 8)
        Me.radPCNo.Name = "radPCNo"
        Me.radPCNo.Size = New System.Drawing.Size(88, 16)
        Me.radPCNo.TabIndex = 1
        Me.radPCNo.Text = "No"
        '
        'dpPracticalCompletiondate
        '
        Me.dpPracticalCompletiondate.BackColor = System.Drawing.Color.DimGray
        Me.dpPracticalCompletiondate.CustomFormat = " "
        Me.dpPracticalCompletiondate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpPracticalCompletiondate.Location = New System.Drawing.Point(224, 56)
        Me.dpPracticalCompletiondate.Name = "dpPracticalCompletiondate"
        Me.dpPracticalCompletiondate.Size = New System.Drawing.Size(184, 20)
        Me.dpPracticalCompletiondate.TabIndex = 0
        '
        'dpCompletionDate
        '
        Me.dpCompletionDate.BackColor = System.Drawing.Color.DimGray
        Me.dpCompletionDate.CustomFormat = " "
        Me.dpCompletionDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dpCompletionDate.Location = New System.Drawing.Point(224, 112)
        Me.dpCompletionDate.Name = "dpCompletionDate"
        Me.dpCompletionDate.Size = New System.Drawing.Size(184, 20)
        Me.dpCompletionDate.TabIndex = 1
        '
        'radCDNo
        '
        Me.radCDNo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCDNo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCDNo.Location = New System.Drawing.Point(104, 8)
        Me.radCDNo.Name = "radCDNo"
        Me.radCDNo.Size = New System.Drawing.Size(88, 16)
        Me.radCDNo.TabIndex = 1
        Me.radCDNo.Text = "No"
        '
        'radCDYes
        '
        Me.radCDYes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.radCDYes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radCDYes.Location = New System.Drawing.Point(0, 8)
        Me.radCDYes.Name = "radCDYes"
        Me.radCDYes.Size = New System.Drawing.Size(88, 16)
        Me.radCDYes.TabIndex = 0
        Me.radCDYes.Text = "Yes"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(216, 16)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "Has the completion date been amended?"
        '
        'lblSectionRef
        '
        Me.lblSectionRef.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSectionRef.Location = New System.Drawing.Point(80, 8)
        Me.lblSectionRef.Name = "lblSectionRef"
        Me.lblSectionRef.Size = New System.Drawing.Size(48, 16)
        Me.lblSectionRef.TabIndex = 63
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.dpPracticalCompletiondate)
        Me.Panel1.Controls.Add(Me.dpCompletionDate)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.lblSectionRef)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 148)
        Me.Panel1.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 66
        Me.Label1.Text = "Section Ref:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.radCDYes)
        Me.Panel3.Controls.Add(Me.radCDNo)
        Me.Panel3.Location = New System.Drawing.Point(224, 80)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(208, 32)
        Me.Panel3.TabIndex = 65
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.radPCYes)
        Me.Panel2.Controls.Add(Me.radPCNo)
        Me.Panel2.Location = New System.Drawing.Point(224, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 32)
        Me.Panel2.TabIndex = 64
        '
        'ucSectionInProgress
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Panel1)
        Me.Name = "ucSectionInProgress"
        Me.Padding = New System.Windows.Forms.Padding(2)
        Me.Size = New System.Drawing.Size(424, 152)
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
