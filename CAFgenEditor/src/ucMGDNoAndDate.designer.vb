Partial Class ucMGDNoAndDate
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

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFldDate As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents txtFldNum As SynoNia.CAFgen_Button
    Friend WithEvents lblDated As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblNo As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucMGDNoAndDate))
        Me.lblDated = New System.Windows.Forms.Label()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtFldDate = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.txtFldNum = New SynoNia.CAFgen_Button()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.SuspendLayout()
        '
        'lblDated
        '
        Me.lblDated.BackColor = System.Drawing.Color.White
        Me.lblDated.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.lblDated.ForeColor = System.Drawing.Color.Black
        Me.lblDated.Location = New System.Drawing.Point(176, 0)
        Me.lblDated.Name = "lblDated"
        Me.lblDated.Size = New System.Drawing.Size(40, 16)
        Me.lblDated.TabIndex = 38
        Me.lblDated.Text = "dated"
        '
        'lblNo
        '
        Me.lblNo.BackColor = System.Drawing.Color.White
        Me.lblNo.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.lblNo.ForeColor = System.Drawing.Color.Black
        Me.lblNo.Location = New System.Drawing.Point(8, 0)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(24, 16)
        Me.lblNo.TabIndex = 37
        Me.lblNo.Text = "no."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(216, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 1)
        Me.Label5.TabIndex = 143
        '
        'txtFldDate
        '
        Me.txtFldDate.BackColor = System.Drawing.Color.White
        Me.txtFldDate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFldDate.ForeColor = System.Drawing.Color.Black
        Me.txtFldDate.Location = New System.Drawing.Point(216, 0)
        Me.txtFldDate.Name = "txtFldDate"
        Me.txtFldDate.Size = New System.Drawing.Size(136, 14)
        Me.txtFldDate.TabIndex = 40
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        '
        'txtFldNum
        '
        Me.txtFldNum.BackColor = System.Drawing.Color.DimGray
        Me.txtFldNum.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.txtFldNum.Caption = ""
        Me.txtFldNum.Elipses = True
        Me.txtFldNum.ForeColor = System.Drawing.Color.Black
        Me.txtFldNum.IsForMainContractor = False
        Me.txtFldNum.IsReallyIssued = True
        Me.txtFldNum.Issued = False
        Me.txtFldNum.Location = New System.Drawing.Point(32, 0)
        Me.txtFldNum.Name = "txtFldNum"
        Me.txtFldNum.Size = New System.Drawing.Size(128, 20)
        Me.txtFldNum.TabIndex = 0
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = " "
        Me.dtpDate.Location = New System.Drawing.Point(218, 0)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(131, 20)
        Me.dtpDate.TabIndex = 144
        Me.dtpDate.Visible = False
        '
        'ucMGDNoAndDate
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.dtpDate)
        Me.Controls.Add(Me.txtFldNum)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFldDate)
        Me.Controls.Add(Me.lblDated)
        Me.Controls.Add(Me.lblNo)
        Me.Name = "ucMGDNoAndDate"
        Me.Size = New System.Drawing.Size(352, 27)
        Me.ResumeLayout(False)

    End Sub

End Class
