' User control that lists instruction type names, with a text box for editing and Add and Delete
' buttons. The host fills the list through SetInstructionTypes and sets the title through
' SetHeaderTitle. Add and Delete leave the list unchanged and only raise AddNewType or DeleteType,
' so the host must update its data and refill or reselect the list.
Option Compare Text
Option Strict Off
Option Explicit On

Public Class ucPropertiesPanel

#Region "WINDOWS CONTROL CODE"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetColour()
    End Sub

#End Region

    Private m_clsColour As SynoNia.ColourPalette

    Public Event AddNewType(ByVal typeName As String)
    Public Event DeleteType(ByVal index As Integer)

    Private Sub SetColour()

        m_clsColour = New SynoNia.ColourPalette

        Me.lblHeader.BackColor = m_clsColour.CAF_Gray2
        Me.pnlMain.BackColor = m_clsColour.CAF_Gray1

    End Sub

    Public Sub SetHeaderTitle(ByVal headerTitle As String)
        Me.lblHeader.Text = headerTitle
    End Sub

    Public Sub SetInstructionTypes(ByVal types() As String)
        Try
            Dim items() As Object = types

            Me.lbxInstruction.Items.Clear()
            Me.lbxInstruction.Items.AddRange(items)
            If Not items Is Nothing Then
                ' Setting index 0 raises SelectedIndexChanged, which copies the first type into
                ' the text box.
                Me.lbxInstruction.SelectedIndex = 0
                HighlightTextBox()
            End If
        Catch exp As Exception

        End Try
    End Sub


    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' An empty box stops here, so AddNewType never receives an empty name.
        If Me.txtType.Text = "" Then
            MessageBox.Show("Please enter an instruction type", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Me.txtType.Focus()
            Exit Sub
        End If
        RaiseEvent AddNewType(Me.txtType.Text)
    End Sub

    Public Sub SelectItem(ByVal index As Integer)
        Me.lbxInstruction.SelectedIndex = index
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim intIndex As Integer

        ' SelectedIndex is -1 when nothing is selected, and handlers still receive that value.
        intIndex = Me.lbxInstruction.SelectedIndex
        RaiseEvent DeleteType(intIndex)
        Me.txtType.Text = ""
    End Sub

    Private Sub lbxInstruction_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbxInstruction.SelectedIndexChanged
        ' CStr of Nothing gives an empty string, so losing the selection blanks the box.
        Me.txtType.Text = CStr(Me.lbxInstruction.SelectedItem)
        HighlightTextBox()
    End Sub

    Private Sub HighlightTextBox()
        Me.txtType.Focus()
        Me.txtType.SelectAll()
    End Sub

End Class
