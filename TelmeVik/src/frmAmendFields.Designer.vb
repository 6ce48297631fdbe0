<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAmendFields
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

    Friend WithEvents pnlJobDets As System.Windows.Forms.Panel
    Friend WithEvents pnlNSC As System.Windows.Forms.Panel
    Friend WithEvents pnlSectional As System.Windows.Forms.Panel
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblJobDets As System.Windows.Forms.Label
    Friend WithEvents lblNSC As System.Windows.Forms.Label
    Friend WithEvents lblBlurb As System.Windows.Forms.Label
    Friend WithEvents lblSections As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAdvancePayment As System.Windows.Forms.TextBox
    Friend WithEvents txtFullRet As System.Windows.Forms.TextBox
    Friend WithEvents txtHalfRet As System.Windows.Forms.TextBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlNSCControls As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdContractDated As SynoNia.CAFgen_Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAmendFields))
        Me.pnlJobDets = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdContractDated = New SynoNia.CAFgen_Button()
        Me.txtHalfRet = New System.Windows.Forms.TextBox()
        Me.txtFullRet = New System.Windows.Forms.TextBox()
        Me.txtAdvancePayment = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlNSC = New System.Windows.Forms.Panel()
        Me.pnlNSCControls = New System.Windows.Forms.Panel()
        Me.pnlSectional = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblJobDets = New System.Windows.Forms.Label()
        Me.lblNSC = New System.Windows.Forms.Label()
        Me.lblSections = New System.Windows.Forms.Label()
        Me.lblBlurb = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlJobDets.SuspendLayout()
        Me.pnlNSC.SuspendLayout()
        Me.pnlSectional.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlJobDets
        '
        Me.pnlJobDets.Controls.Add(Me.Label8)
        Me.pnlJobDets.Controls.Add(Me.Label7)
        Me.pnlJobDets.Controls.Add(Me.Label6)
        Me.pnlJobDets.Controls.Add(Me.cmdContractDated)
        Me.pnlJobDets.Controls.Add(Me.txtHalfRet)
        Me.pnlJobDets.Controls.Add(Me.txtFullRet)
        Me.pnlJobDets.Controls.Add(Me.txtAdvancePayment)
        Me.pnlJobDets.Controls.Add(Me.Label4)
        Me.pnlJobDets.Controls.Add(Me.Label3)
        Me.pnlJobDets.Controls.Add(Me.Label2)
        Me.pnlJobDets.Controls.Add(Me.Label1)
        Me.pnlJobDets.Location = New System.Drawing.Point(8, 160)
        Me.pnlJobDets.Name = "pnlJobDets"
        Me.pnlJobDets.Size = New System.Drawing.Size(552, 224)
        Me.pnlJobDets.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(336, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(208, 64)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "This will set the retention post practical completion percentage on the job and be applied to all it's future Contract Administration Forms"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(336, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(208, 48)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "This will set the full retention percentage on the job and be applied to all it's future Contract Administration Forms"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(336, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(208, 48)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "This will set the advance payment on the job and be applied to all it's future Contract Administration Forms"
        '
        'cmdContractDated
        '
        Me.cmdContractDated.BackColor = System.Drawing.Color.DimGray
        Me.cmdContractDated.ButtonType = CType(2, SynoNia.CAFgen_Button.button_type)
        Me.cmdContractDated.Caption = Nothing
        Me.cmdContractDated.Elipses = True
        Me.cmdContractDated.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContractDated.IsForMainContractor = False
        Me.cmdContractDated.IsReallyIssued = True
        Me.cmdContractDated.Issued = False
        Me.cmdContractDated.Location = New System.Drawing.Point(192, 192)
        Me.cmdContractDated.Name = "cmdContractDated"
        Me.cmdContractDated.Size = New System.Drawing.Size(136, 16)
        Me.cmdContractDated.TabIndex = 8
        Me.cmdContractDated.Visible = False
        '
        'txtHalfRet
        '
        Me.txtHalfRet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHalfRet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHalfRet.Location = New System.Drawing.Point(192, 136)
        Me.txtHalfRet.Name = "txtHalfRet"
        Me.txtHalfRet.Size = New System.Drawing.Size(136, 20)
        Me.txtHalfRet.TabIndex = 7
        '
        'txtFullRet
        '
        Me.txtFullRet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFullRet.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFullRet.Location = New System.Drawing.Point(192, 80)
        Me.txtFullRet.Name = "txtFullRet"
        Me.txtFullRet.Size = New System.Drawing.Size(136, 20)
        Me.txtFullRet.TabIndex = 6
        '
        'txtAdvancePayment
        '
        Me.txtAdvancePayment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAdvancePayment.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdvancePayment.Location = New System.Drawing.Point(192, 24)
        Me.txtAdvancePayment.Name = "txtAdvancePayment"
        Me.txtAdvancePayment.Size = New System.Drawing.Size(136, 20)
        Me.txtAdvancePayment.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 192)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Contract dated:"
        Me.Label4.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Retention post practical completion:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Full retention:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Advance payment:"
        '
        'pnlNSC
        '
        Me.pnlNSC.Controls.Add(Me.pnlNSCControls)
        Me.pnlNSC.Location = New System.Drawing.Point(8, 160)
        Me.pnlNSC.Name = "pnlNSC"
        Me.pnlNSC.Padding = New System.Windows.Forms.Padding(2)
        Me.pnlNSC.Size = New System.Drawing.Size(552, 224)
        Me.pnlNSC.TabIndex = 1
        '
        'pnlNSCControls
        '
        Me.pnlNSCControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNSCControls.Location = New System.Drawing.Point(2, 2)
        Me.pnlNSCControls.Name = "pnlNSCControls"
        Me.pnlNSCControls.Size = New System.Drawing.Size(548, 220)
        Me.pnlNSCControls.TabIndex = 0
        '
        'pnlSectional
        '
        Me.pnlSectional.Controls.Add(Me.Label5)
        Me.pnlSectional.Location = New System.Drawing.Point(8, 160)
        Me.pnlSectional.Name = "pnlSectional"
        Me.pnlSectional.Size = New System.Drawing.Size(552, 224)
        Me.pnlSectional.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(72, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 72)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Currently Redundant"
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(392, 392)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(80, 24)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "OK"
        '
        'lblJobDets
        '
        Me.lblJobDets.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJobDets.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJobDets.Location = New System.Drawing.Point(8, 137)
        Me.lblJobDets.Name = "lblJobDets"
        Me.lblJobDets.Size = New System.Drawing.Size(88, 24)
        Me.lblJobDets.TabIndex = 24
        Me.lblJobDets.Text = "Job Details"
        Me.lblJobDets.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNSC
        '
        Me.lblNSC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNSC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNSC.Location = New System.Drawing.Point(104, 137)
        Me.lblNSC.Name = "lblNSC"
        Me.lblNSC.Size = New System.Drawing.Size(88, 24)
        Me.lblNSC.TabIndex = 25
        Me.lblNSC.Text = "NSCs"
        Me.lblNSC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSections
        '
        Me.lblSections.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSections.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSections.Location = New System.Drawing.Point(200, 137)
        Me.lblSections.Name = "lblSections"
        Me.lblSections.Size = New System.Drawing.Size(88, 24)
        Me.lblSections.TabIndex = 26
        Me.lblSections.Text = "Sections"
        Me.lblSections.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSections.Visible = False
        '
        'lblBlurb
        '
        Me.lblBlurb.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBlurb.Location = New System.Drawing.Point(8, 8)
        Me.lblBlurb.Name = "lblBlurb"
        Me.lblBlurb.Size = New System.Drawing.Size(552, 128)
        Me.lblBlurb.TabIndex = 27
        Me.lblBlurb.Text = "Label1"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(480, 392)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancel.TabIndex = 28
        Me.cmdCancel.Text = "Cancel"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlJobDets)
        Me.pnlMain.Controls.Add(Me.cmdOK)
        Me.pnlMain.Controls.Add(Me.lblJobDets)
        Me.pnlMain.Controls.Add(Me.lblNSC)
        Me.pnlMain.Controls.Add(Me.lblSections)
        Me.pnlMain.Controls.Add(Me.lblBlurb)
        Me.pnlMain.Controls.Add(Me.cmdCancel)
        Me.pnlMain.Controls.Add(Me.pnlSectional)
        Me.pnlMain.Controls.Add(Me.pnlNSC)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(570, 424)
        Me.pnlMain.TabIndex = 29
        '
        'frmAmendFields
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(570, 424)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAmendFields"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmAmendFields"
        Me.pnlJobDets.ResumeLayout(False)
        Me.pnlJobDets.PerformLayout()
        Me.pnlNSC.ResumeLayout(False)
        Me.pnlSectional.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
