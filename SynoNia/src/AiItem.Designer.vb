Partial Public Class AiItem
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds the item's controls (the designer body of this control was lost; these are the
    ''' controls AiItem*.vb use). Left to right: the number, the title and description editors with
    ''' the type list under them, then the omission and addition amounts, each column framed by a
    ''' CustomPanel and set off by a one-pixel line. pnlColour is the item's background, which
    ''' HighlightMe paints.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pnlColour = New System.Windows.Forms.Panel()
        Me.pnlAIItem = New System.Windows.Forms.Panel()
        Me.rtfTitle = New SpiceLogic.WinHTMLEditor.HTMLEditor()
        Me.rtfBody = New SpiceLogic.WinHTMLEditor.HTMLEditor()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.pnlNumber = New System.Windows.Forms.Panel()
        Me.CustomPanel1 = New CustomPanel()
        Me.rtfNumber = New System.Windows.Forms.RichTextBox()
        Me.pnlOmitBackdrop = New System.Windows.Forms.Panel()
        Me.pnlLineOmit = New System.Windows.Forms.Panel()
        Me.pnlOmitBack = New System.Windows.Forms.Panel()
        Me.CustomPanel2 = New CustomPanel()
        Me.rtfOmit = New System.Windows.Forms.RichTextBox()
        Me.pnlAddBackdrop = New System.Windows.Forms.Panel()
        Me.pnlLineAdd = New System.Windows.Forms.Panel()
        Me.pnlAddBack = New System.Windows.Forms.Panel()
        Me.CustomPanel3 = New CustomPanel()
        Me.rtfAdd = New System.Windows.Forms.RichTextBox()
        Me.AxSpellicanCtrl1 = New AxSPELLICANLib.AxSpellicanCtrl()
        Me.tmrPopulate = New System.Windows.Forms.Timer(Me.components)
        Me.pnlColour.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlColour
        '
        Me.pnlColour.BackColor = System.Drawing.Color.White
        Me.pnlColour.Controls.Add(Me.pnlAIItem)
        Me.pnlColour.Controls.Add(Me.pnlNumber)
        Me.pnlColour.Controls.Add(Me.pnlOmitBackdrop)
        Me.pnlColour.Controls.Add(Me.pnlAddBackdrop)
        Me.pnlColour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlColour.Name = "pnlColour"
        Me.pnlColour.Size = New System.Drawing.Size(560, 84)
        '
        'pnlAIItem
        '
        Me.pnlAIItem.BackColor = System.Drawing.Color.Transparent
        Me.pnlAIItem.Controls.Add(Me.rtfTitle)
        Me.pnlAIItem.Controls.Add(Me.rtfBody)
        Me.pnlAIItem.Controls.Add(Me.cmbType)
        Me.pnlAIItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAIItem.Name = "pnlAIItem"
        Me.pnlAIItem.Size = New System.Drawing.Size(316, 84)
        '
        'rtfTitle
        '
        Me.rtfTitle.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.rtfTitle.Location = New System.Drawing.Point(4, 4)
        Me.rtfTitle.Name = "rtfTitle"
        Me.rtfTitle.Size = New System.Drawing.Size(308, 20)
        Me.rtfTitle.TabIndex = 1
        '
        'rtfBody
        '
        Me.rtfBody.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.rtfBody.Location = New System.Drawing.Point(4, 23)
        Me.rtfBody.Name = "rtfBody"
        Me.rtfBody.Size = New System.Drawing.Size(308, 31)
        Me.rtfBody.TabIndex = 2
        '
        'cmbType
        '
        Me.cmbType.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.cmbType.Location = New System.Drawing.Point(4, 58)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(220, 22)
        Me.cmbType.TabIndex = 3
        '
        'pnlNumber
        '
        Me.pnlNumber.BackColor = System.Drawing.Color.Transparent
        Me.pnlNumber.Controls.Add(Me.CustomPanel1)
        Me.pnlNumber.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlNumber.Name = "pnlNumber"
        Me.pnlNumber.Size = New System.Drawing.Size(44, 84)
        '
        'CustomPanel1
        '
        Me.CustomPanel1.Controls.Add(Me.rtfNumber)
        Me.CustomPanel1.Location = New System.Drawing.Point(4, 4)
        Me.CustomPanel1.Name = "CustomPanel1"
        Me.CustomPanel1.Padding = New System.Windows.Forms.Padding(2)
        Me.CustomPanel1.Size = New System.Drawing.Size(38, 20)
        '
        'rtfNumber
        '
        Me.rtfNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfNumber.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.rtfNumber.Multiline = False
        Me.rtfNumber.Name = "rtfNumber"
        Me.rtfNumber.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfNumber.TabIndex = 0
        '
        'pnlOmitBackdrop
        '
        Me.pnlOmitBackdrop.BackColor = System.Drawing.Color.Transparent
        Me.pnlOmitBackdrop.Controls.Add(Me.pnlOmitBack)
        Me.pnlOmitBackdrop.Controls.Add(Me.pnlLineOmit)
        Me.pnlOmitBackdrop.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlOmitBackdrop.Name = "pnlOmitBackdrop"
        Me.pnlOmitBackdrop.Size = New System.Drawing.Size(100, 84)
        '
        'pnlLineOmit
        '
        Me.pnlLineOmit.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlLineOmit.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLineOmit.Name = "pnlLineOmit"
        Me.pnlLineOmit.Size = New System.Drawing.Size(1, 84)
        '
        'pnlOmitBack
        '
        Me.pnlOmitBack.BackColor = System.Drawing.Color.Transparent
        Me.pnlOmitBack.Controls.Add(Me.CustomPanel2)
        Me.pnlOmitBack.Location = New System.Drawing.Point(5, 4)
        Me.pnlOmitBack.Name = "pnlOmitBack"
        Me.pnlOmitBack.Size = New System.Drawing.Size(92, 20)
        '
        'CustomPanel2
        '
        Me.CustomPanel2.Controls.Add(Me.rtfOmit)
        Me.CustomPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CustomPanel2.Name = "CustomPanel2"
        Me.CustomPanel2.Padding = New System.Windows.Forms.Padding(2)
        '
        'rtfOmit
        '
        Me.rtfOmit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfOmit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfOmit.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.rtfOmit.Multiline = False
        Me.rtfOmit.Name = "rtfOmit"
        Me.rtfOmit.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfOmit.TabIndex = 4
        '
        'pnlAddBackdrop
        '
        Me.pnlAddBackdrop.BackColor = System.Drawing.Color.Transparent
        Me.pnlAddBackdrop.Controls.Add(Me.pnlAddBack)
        Me.pnlAddBackdrop.Controls.Add(Me.pnlLineAdd)
        Me.pnlAddBackdrop.Controls.Add(Me.AxSpellicanCtrl1)
        Me.pnlAddBackdrop.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlAddBackdrop.Name = "pnlAddBackdrop"
        Me.pnlAddBackdrop.Size = New System.Drawing.Size(100, 84)
        '
        'pnlLineAdd
        '
        Me.pnlLineAdd.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlLineAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLineAdd.Name = "pnlLineAdd"
        Me.pnlLineAdd.Size = New System.Drawing.Size(1, 84)
        '
        'pnlAddBack
        '
        Me.pnlAddBack.BackColor = System.Drawing.Color.Transparent
        Me.pnlAddBack.Controls.Add(Me.CustomPanel3)
        Me.pnlAddBack.Location = New System.Drawing.Point(5, 4)
        Me.pnlAddBack.Name = "pnlAddBack"
        Me.pnlAddBack.Size = New System.Drawing.Size(92, 20)
        '
        'CustomPanel3
        '
        Me.CustomPanel3.Controls.Add(Me.rtfAdd)
        Me.CustomPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CustomPanel3.Name = "CustomPanel3"
        Me.CustomPanel3.Padding = New System.Windows.Forms.Padding(2)
        '
        'rtfAdd
        '
        Me.rtfAdd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtfAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtfAdd.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.rtfAdd.Multiline = False
        Me.rtfAdd.Name = "rtfAdd"
        Me.rtfAdd.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtfAdd.TabIndex = 5
        '
        'AxSpellicanCtrl1
        '
        Me.AxSpellicanCtrl1.Location = New System.Drawing.Point(60, 50)
        Me.AxSpellicanCtrl1.Name = "AxSpellicanCtrl1"
        Me.AxSpellicanCtrl1.Size = New System.Drawing.Size(32, 32)
        Me.AxSpellicanCtrl1.Visible = False
        '
        'AiItem
        '
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlColour)
        Me.Name = "AiItem"
        Me.Size = New System.Drawing.Size(560, 84)
        Me.pnlColour.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
