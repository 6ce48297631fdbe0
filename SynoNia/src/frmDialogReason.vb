Imports System.Windows.Forms

Public Class frmDialogReason
    Private m_objColourPalette As ColourPalette = New ColourPalette

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK


    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        populate()
    End Sub
    Public Sub populate()
        Dim arrItem As String() = {"Other", "For Payment", "For Construction", "For Information"}
        cmbResult.DataSource = arrItem
    End Sub

    ''Property to be used when showing the message option to show to Issue Report
    Public Property DontShowMe() As String
        Get
            ' A ticked box returns "False", meaning do not show again.
            Return IIf(chkDontShowAgain.Checked = True, "False", "True")
        End Get
        Set(ByVal value As String)
            ' Only the exact string "False" ticks the box; any other value clears it.
            chkDontShowAgain.Checked = IIf(value = "False", True, False)
        End Set
    End Property
    ''Readonly property to be used when showing the issue reason to the Issue Form
    ReadOnly Property IssueReason() As String
        Get
            ' A typed reason outside the list is returned as entered.
            Return cmbResult.Text
        End Get
    End Property
    Public Sub loadtheme(objColorPalette As ColourPalette)
        If objColorPalette IsNot Nothing Then
            m_objColourPalette = objColorPalette
        End If
    End Sub

    ''' <summary>
    ''' Every close, including the title-bar X, reports OK, so callers never see Cancel.
    ''' </summary>
    Private Sub frmDialogReason_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmDialogReason_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The palette is read once here, so call loadtheme before showing the form.
        btnOk.BackColor = m_objColourPalette.ButtonColour
    End Sub
End Class
