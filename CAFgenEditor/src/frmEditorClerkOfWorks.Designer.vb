<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditorClerkOfWorks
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditorClerkOfWorks))
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.UcPaymentHeader1 = New ucPaymentHeader()
        Me.pnlTerms = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlAddDelete = New System.Windows.Forms.Panel()
        Me.pnlSubAddDelete = New System.Windows.Forms.Panel()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.lblWhiteLine = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.pnlDirectionList = New System.Windows.Forms.Panel()
        Me.pnlItems = New System.Windows.Forms.Panel()
        Me.pnlDivider = New System.Windows.Forms.Panel()
        Me.lblDivider = New System.Windows.Forms.Label()
        Me.pnlArchitectsUse = New System.Windows.Forms.Panel()
        Me.pnlMiddleTop = New System.Windows.Forms.Panel()
        Me.pnlOmitAdd = New System.Windows.Forms.Panel()
        Me.lblItemDescription = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblOmit = New System.Windows.Forms.Label()
        Me.pnlMiddle = New System.Windows.Forms.Panel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlTop.SuspendLayout()
        Me.pnlTerms.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlAddDelete.SuspendLayout()
        Me.pnlSubAddDelete.SuspendLayout()
        Me.pnlDirectionList.SuspendLayout()
        Me.pnlDivider.SuspendLayout()
        Me.pnlMiddleTop.SuspendLayout()
        Me.pnlOmitAdd.SuspendLayout()
        Me.pnlMiddle.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.White
        Me.pnlTop.Controls.Add(Me.UcPaymentHeader1)
        Me.pnlTop.Controls.Add(Me.pnlTerms)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(542, 344)
        Me.pnlTop.TabIndex = 0
        '
        'UcPaymentHeader1
        '
        Me.UcPaymentHeader1.BackColor = System.Drawing.Color.White
        Me.UcPaymentHeader1.CertificateText = ":Certificate no"
        Me.UcPaymentHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcPaymentHeader1.Heading = "Clerk of Works Direction"
        Me.UcPaymentHeader1.HeadingBottom = "and Direction"
        Me.UcPaymentHeader1.HeadingBottomVisible = False
        Me.UcPaymentHeader1.HeadingTop = "Certificate of"
        Me.UcPaymentHeader1.HeadingTopVisible = False
        Me.UcPaymentHeader1.HeadingVisible = True
        Me.UcPaymentHeader1.Location = New System.Drawing.Point(0, 0)
        Me.UcPaymentHeader1.Name = "UcPaymentHeader1"
        Me.UcPaymentHeader1.Size = New System.Drawing.Size(542, 264)
        Me.UcPaymentHeader1.TabIndex = 1
        Me.UcPaymentHeader1.TabStop = False
        '
        'pnlTerms
        '
        Me.pnlTerms.BackColor = System.Drawing.Color.White
        Me.pnlTerms.Controls.Add(Me.Label15)
        Me.pnlTerms.Controls.Add(Me.Label6)
        Me.pnlTerms.Controls.Add(Me.Label4)
        Me.pnlTerms.Controls.Add(Me.Label17)
        Me.pnlTerms.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlTerms.Location = New System.Drawing.Point(0, 264)
        Me.pnlTerms.Name = "pnlTerms"
        Me.pnlTerms.Size = New System.Drawing.Size(542, 80)
        Me.pnlTerms.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label15.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(0, 32)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(542, 16)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "     This direction shall be of no effect unless confirmed in writing by the Architect/Contract"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(542, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "     Administrator within 2 working days, and does not authorise any extra payment."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(542, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "     Under the terms of the above-mentioned Contract, I issue the following direction."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label17.Font = New System.Drawing.Font("Times New Roman", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(0, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(542, 16)
        Me.Label17.TabIndex = 61
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlBottom.Controls.Add(Me.pnlAddDelete)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlBottom.Location = New System.Drawing.Point(0, 718)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.pnlBottom.Size = New System.Drawing.Size(542, 25)
        Me.pnlBottom.TabIndex = 3
        '
        'pnlAddDelete
        '
        Me.pnlAddDelete.BackColor = System.Drawing.Color.Transparent
        Me.pnlAddDelete.Controls.Add(Me.pnlSubAddDelete)
        Me.pnlAddDelete.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlAddDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlAddDelete.Location = New System.Drawing.Point(1, 0)
        Me.pnlAddDelete.Name = "pnlAddDelete"
        Me.pnlAddDelete.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.pnlAddDelete.Size = New System.Drawing.Size(540, 25)
        Me.pnlAddDelete.TabIndex = 0
        Me.pnlAddDelete.Visible = False
        '
        'pnlSubAddDelete
        '
        Me.pnlSubAddDelete.BackColor = System.Drawing.Color.White
        Me.pnlSubAddDelete.Controls.Add(Me.cmdDelete)
        Me.pnlSubAddDelete.Controls.Add(Me.lblWhiteLine)
        Me.pnlSubAddDelete.Controls.Add(Me.cmdAdd)
        Me.pnlSubAddDelete.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSubAddDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlSubAddDelete.Location = New System.Drawing.Point(0, 1)
        Me.pnlSubAddDelete.Name = "pnlSubAddDelete"
        Me.pnlSubAddDelete.Size = New System.Drawing.Size(540, 23)
        Me.pnlSubAddDelete.TabIndex = 0
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.White
        Me.cmdDelete.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(96, 0)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(95, 23)
        Me.cmdDelete.TabIndex = 3
        Me.cmdDelete.Text = "Delete item(s)"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'lblWhiteLine
        '
        Me.lblWhiteLine.BackColor = System.Drawing.Color.Transparent
        Me.lblWhiteLine.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblWhiteLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWhiteLine.Location = New System.Drawing.Point(95, 0)
        Me.lblWhiteLine.Name = "lblWhiteLine"
        Me.lblWhiteLine.Size = New System.Drawing.Size(1, 23)
        Me.lblWhiteLine.TabIndex = 10
        '
        'cmdAdd
        '
        Me.cmdAdd.BackColor = System.Drawing.Color.White
        Me.cmdAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.Location = New System.Drawing.Point(0, 0)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(95, 23)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Add item"
        Me.cmdAdd.UseVisualStyleBackColor = False
        '
        'pnlDirectionList
        '
        Me.pnlDirectionList.AutoScroll = True
        Me.pnlDirectionList.BackColor = System.Drawing.Color.White
        Me.pnlDirectionList.Controls.Add(Me.pnlItems)
        Me.pnlDirectionList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlDirectionList.Location = New System.Drawing.Point(0, 25)
        Me.pnlDirectionList.Name = "pnlDirectionList"
        Me.pnlDirectionList.Size = New System.Drawing.Size(411, 349)
        Me.pnlDirectionList.TabIndex = 1
        '
        'pnlItems
        '
        Me.pnlItems.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlItems.Location = New System.Drawing.Point(0, 0)
        Me.pnlItems.Name = "pnlItems"
        Me.pnlItems.Size = New System.Drawing.Size(411, 0)
        Me.pnlItems.TabIndex = 5
        '
        'pnlDivider
        '
        Me.pnlDivider.Controls.Add(Me.lblDivider)
        Me.pnlDivider.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlDivider.Location = New System.Drawing.Point(411, 25)
        Me.pnlDivider.Name = "pnlDivider"
        Me.pnlDivider.Size = New System.Drawing.Size(1, 349)
        Me.pnlDivider.TabIndex = 91
        '
        'lblDivider
        '
        Me.lblDivider.BackColor = System.Drawing.Color.DimGray
        Me.lblDivider.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDivider.Location = New System.Drawing.Point(0, 0)
        Me.lblDivider.Name = "lblDivider"
        Me.lblDivider.Size = New System.Drawing.Size(1, 349)
        Me.lblDivider.TabIndex = 6
        '
        'pnlArchitectsUse
        '
        Me.pnlArchitectsUse.BackColor = System.Drawing.Color.White
        Me.pnlArchitectsUse.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlArchitectsUse.ForeColor = System.Drawing.Color.Transparent
        Me.pnlArchitectsUse.Location = New System.Drawing.Point(412, 25)
        Me.pnlArchitectsUse.Name = "pnlArchitectsUse"
        Me.pnlArchitectsUse.Size = New System.Drawing.Size(130, 349)
        Me.pnlArchitectsUse.TabIndex = 90
        '
        'pnlMiddleTop
        '
        Me.pnlMiddleTop.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMiddleTop.Controls.Add(Me.pnlOmitAdd)
        Me.pnlMiddleTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddleTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddleTop.Name = "pnlMiddleTop"
        Me.pnlMiddleTop.Padding = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.pnlMiddleTop.Size = New System.Drawing.Size(542, 25)
        Me.pnlMiddleTop.TabIndex = 89
        '
        'pnlOmitAdd
        '
        Me.pnlOmitAdd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlOmitAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlOmitAdd.Controls.Add(Me.lblItemDescription)
        Me.pnlOmitAdd.Controls.Add(Me.Label18)
        Me.pnlOmitAdd.Controls.Add(Me.lblOmit)
        Me.pnlOmitAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOmitAdd.Location = New System.Drawing.Point(1, 1)
        Me.pnlOmitAdd.Name = "pnlOmitAdd"
        Me.pnlOmitAdd.Size = New System.Drawing.Size(540, 24)
        Me.pnlOmitAdd.TabIndex = 1
        '
        'lblItemDescription
        '
        Me.lblItemDescription.BackColor = System.Drawing.Color.White
        Me.lblItemDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemDescription.ForeColor = System.Drawing.Color.Black
        Me.lblItemDescription.Location = New System.Drawing.Point(0, 0)
        Me.lblItemDescription.Name = "lblItemDescription"
        Me.lblItemDescription.Size = New System.Drawing.Size(409, 22)
        Me.lblItemDescription.TabIndex = 6
        Me.lblItemDescription.Text = "     Direction"
        Me.lblItemDescription.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.DimGray
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label18.Location = New System.Drawing.Point(409, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(1, 22)
        Me.Label18.TabIndex = 5
        '
        'lblOmit
        '
        Me.lblOmit.BackColor = System.Drawing.Color.White
        Me.lblOmit.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblOmit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOmit.ForeColor = System.Drawing.Color.Black
        Me.lblOmit.Location = New System.Drawing.Point(410, 0)
        Me.lblOmit.Name = "lblOmit"
        Me.lblOmit.Size = New System.Drawing.Size(128, 22)
        Me.lblOmit.TabIndex = 4
        Me.lblOmit.Text = "Architect/CA use"
        Me.lblOmit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.pnlDirectionList)
        Me.pnlMiddle.Controls.Add(Me.pnlDivider)
        Me.pnlMiddle.Controls.Add(Me.pnlArchitectsUse)
        Me.pnlMiddle.Controls.Add(Me.pnlMiddleTop)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 344)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(542, 374)
        Me.pnlMiddle.TabIndex = 2
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlMiddle)
        Me.pnlMain.Controls.Add(Me.pnlTop)
        Me.pnlMain.Controls.Add(Me.pnlBottom)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMain.Location = New System.Drawing.Point(2, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(542, 743)
        Me.pnlMain.TabIndex = 0
        '
        'frmEditorClerkOfWorks
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(552, 744)
        Me.Controls.Add(Me.pnlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(520, 0)
        Me.Name = "frmEditorClerkOfWorks"
        Me.Padding = New System.Windows.Forms.Padding(2, 2, 8, 8)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Editor"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTerms.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlAddDelete.ResumeLayout(False)
        Me.pnlSubAddDelete.ResumeLayout(False)
        Me.pnlDirectionList.ResumeLayout(False)
        Me.pnlDivider.ResumeLayout(False)
        Me.pnlMiddleTop.ResumeLayout(False)
        Me.pnlOmitAdd.ResumeLayout(False)
        Me.pnlMiddle.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlTerms As System.Windows.Forms.Panel
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlAddDelete As System.Windows.Forms.Panel
    Friend WithEvents pnlSubAddDelete As System.Windows.Forms.Panel
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents lblWhiteLine As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents UcPaymentHeader1 As ucPaymentHeader
    Friend WithEvents pnlDirectionList As System.Windows.Forms.Panel
    Friend WithEvents pnlDivider As System.Windows.Forms.Panel
    Friend WithEvents lblDivider As System.Windows.Forms.Label
    Friend WithEvents pnlArchitectsUse As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents pnlOmitAdd As System.Windows.Forms.Panel
    Friend WithEvents lblItemDescription As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblOmit As System.Windows.Forms.Label
    Friend WithEvents pnlItems As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Public WithEvents pnlMain As System.Windows.Forms.Panel

End Class
