<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorSectionalComp
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Public WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents cmdAddSection As SynoNia.CAFgen_Button
    Friend WithEvents pnlSecControls As System.Windows.Forms.Panel
    Friend WithEvents radYesSection As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents radNoSection As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorSectionalComp))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlSecControls = New System.Windows.Forms.Panel()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAddSection = New SynoNia.CAFgen_Button()
        Me.radYesSection = New System.Windows.Forms.RadioButton()
        Me.radNoSection = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlMain.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.pnlSecControls)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(662, 107)
        Me.pnlMain.TabIndex = 75
        '
        'pnlSecControls
        '
        Me.pnlSecControls.BackColor = System.Drawing.Color.White
        Me.pnlSecControls.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSecControls.Location = New System.Drawing.Point(0, 101)
        Me.pnlSecControls.Name = "pnlSecControls"
        Me.pnlSecControls.Size = New System.Drawing.Size(662, 1)
        Me.pnlSecControls.TabIndex = 2
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(244, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Controls.Add(Me.cmdAddSection)
        Me.pnlTop.Controls.Add(Me.radYesSection)
        Me.pnlTop.Controls.Add(Me.radNoSection)
        Me.pnlTop.Controls.Add(Me.Label2)
        Me.pnlTop.Controls.Add(Me.Label6)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(662, 101)
        Me.pnlTop.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(93, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(8, 13)
        Me.Label1.TabIndex = 155
        Me.Label1.Text = "*"
        '
        'cmdAddSection
        '
        Me.cmdAddSection.BackColor = System.Drawing.Color.LightGray
        Me.cmdAddSection.ButtonType = SynoNia.CAFgen_Button.button_type.Default_Button
        Me.cmdAddSection.Caption = "Add section"
        Me.cmdAddSection.Elipses = True
        Me.cmdAddSection.IsForMainContractor = False
        Me.cmdAddSection.IsReallyIssued = True
        Me.cmdAddSection.Issued = False
        Me.cmdAddSection.Location = New System.Drawing.Point(534, 52)
        Me.cmdAddSection.Name = "cmdAddSection"
        Me.cmdAddSection.Size = New System.Drawing.Size(120, 20)
        Me.cmdAddSection.TabIndex = 2
        '
        'radYesSection
        '
        Me.radYesSection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radYesSection.Location = New System.Drawing.Point(22, 56)
        Me.radYesSection.Name = "radYesSection"
        Me.radYesSection.Size = New System.Drawing.Size(288, 16)
        Me.radYesSection.TabIndex = 1
        Me.radYesSection.Text = "Include sections"
        '
        'radNoSection
        '
        Me.radNoSection.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radNoSection.Location = New System.Drawing.Point(22, 32)
        Me.radNoSection.Name = "radNoSection"
        Me.radNoSection.Size = New System.Drawing.Size(288, 16)
        Me.radNoSection.TabIndex = 0
        Me.radNoSection.Text = "No sections included"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(101, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 16)
        Me.Label2.TabIndex = 157
        Me.Label2.Text = ") are required"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(19, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 16)
        Me.Label6.TabIndex = 156
        Me.Label6.Text = "Fields with a ("
        '
        'frmEditorSectionalComp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(662, 102)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditorSectionalComp"
        Me.Text = "frmEditorSectionalComp"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
