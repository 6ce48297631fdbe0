' Lets the user add and delete the instruction item types held in a ProjectStore, which must be
' assigned through the ProjectStore property before the form loads. Adds are triggered by the Add
' button or Enter in the text box, and deletes by the Delete button or the Delete key in the list.
' Both act on the trimmed text box contents, which selecting a list row fills in. Each add or
' delete is sent to the store immediately, and m_bDirty records whether the last one went through.
' Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports SynoNia
Imports CAFgenConsts
Imports CAFProjectStore

Public Class frmInstructionItemTypes
    ''' <summary>
    ''' Backing store for every add, delete and list load. It is set only through the write-only
    ''' ProjectStore property.
    ''' </summary>
    Private m_PS As ProjectStore
    Private m_lvColumnSorter As clsLVColumnSorter
    Private m_colDelete As New Collection
    ''' <summary>
    ''' Set True only after a store add or a confirmed delete. cmdAdd_Click clears it first, so it
    ''' can tell whether that one add succeeded.
    ''' </summary>
    Private m_bDirty As Boolean = False

    ''' <summary>
    ''' Raised after a confirmed delete, carrying the deleted type's name, so listeners can react to
    ''' jobs that used it.
    ''' </summary>
    Event InstructionTypeDirty(ByVal strID As String)

    Public WriteOnly Property ProjectStore() As CAFProjectStore.ProjectStore
        Set(ByVal nValue As CAFProjectStore.ProjectStore)
            m_PS = nValue
        End Set
    End Property

    Public Property DeleteCollection() As Collection
        Get
            Return m_colDelete
        End Get
        Set(ByVal nValue As Collection)
            m_colDelete = nValue
        End Set
    End Property

    Private Sub loadTheme()
        Me.pnlMain.BackColor = Color.White
        Me.btnCancel.BackColor = ColourPalette.GlobalPallette.ButtonColour
        Me.btnOK.BackColor = ColourPalette.GlobalPallette.ButtonColour
        Me.cmdAdd.BackColor = ColourPalette.GlobalPallette.ButtonColour
        Me.cmdDelete.BackColor = ColourPalette.GlobalPallette.ButtonColour
    End Sub

    Private Sub AddNewIntructionItemType()
        If Me.DoesExist(txtType.Text) = True Then
            MessageBox.Show("This instruction item already exists.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, _
                            MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' Only reached when no list row matches, which is what sets m_bDirty for cmdAdd_Click.
        m_PS.AddInstructionType(txtType.Text)
        m_bDirty = True
    End Sub

    Private Function DoesExist(ByVal strType As String) As Boolean
        Dim nCount As Integer

        ' Scans the first-column text of every row. Under Option Compare Text, "Wait" and "WAIT"
        ' count as the same type, so the add is refused.
        For nCount = 0 To Me.lvInstructionTypes.Items.Count - 1
            If Me.lvInstructionTypes.Items(nCount).SubItems(0).Text = Me.txtType.Text Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub DeleteIntructionItemType()
        ' delete instruction type
        If MessageBox.Show("Are you sure you want to delete the instruction type '" & Me.txtType.Text & "'?" & vbNewLine & _
        "This may affect jobs which use this instruction type.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OKCancel, _
                    MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

            ' The store delete, event and dirty flag all happen only when the user answers OK.
            ' Cancel leaves everything untouched.
            m_PS.DeleteInstructionItemType(Me.txtType.Text)
            RaiseEvent InstructionTypeDirty(Me.txtType.Text)
            m_bDirty = True
        End If
    End Sub

    Private Sub HighlightTextBox()
        ' On a selection made from the listview highlight the text in the text box
        Me.txtType.Focus()
        Me.txtType.SelectAll()
    End Sub

    Private Sub frmInstructionItemTypes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Throws if ProjectStore was not assigned before the form was shown.
        Me.lvInstructionTypes.DataSource = m_PS.GetInstructionItemTypes
        Me.lvInstructionTypes.Columns.Add("ID")
        Me.lvInstructionTypes.Columns(0).Width = 200
        Me.loadTheme()

        Me.Text = "Instruction Types"

    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        ' add instruction type
        Me.txtType.Text = Trim(Me.txtType.Text)
        If Me.txtType.Text = "" Then
            MessageBox.Show("Please enter an instruction type.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information, _
                        MessageBoxDefaultButton.Button1)
            Me.txtType.Focus()
        Else
            Me.m_bDirty = False
            Me.AddNewIntructionItemType()
            ' m_bDirty is reset before the add, so the box is cleared only when this add
            ' succeeded.
            If Me.m_bDirty = True Then
                Me.txtType.Text = ""
            End If
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Trimming first means " Wait " is matched against the protected-type check and the store
        ' as "Wait".
        Me.txtType.Text = Trim(Me.txtType.Text)
        If Me.txtType.Text = "" Then
            MessageBox.Show("Please enter an instruction type.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information, _
                        MessageBoxDefaultButton.Button1)
        Else
            ' Protected types are refused before any confirmation prompt, so they never reach the
            ' store delete.
            If CAFgenConsts.modPublicValues.ISSupportedInstructionType(Me.txtType.Text) Then
                MessageBox.Show("This is a protected instruction type and cannot be deleted.", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Me.DeleteIntructionItemType()
                ' Cleared even when the user cancelled the confirmation.
                Me.txtType.Text = ""
            End If
        End If
    End Sub

    Private Sub lvInstructionTypes_KeyPress(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lvInstructionTypes.KeyDown
        ' delete item if its selected
        If e.KeyCode = Keys.Delete Then
            ' Reuses the button handler, so the key deletes whatever the text box holds. That is
            ' the selected row, because selecting a row copies its text there.
            Me.cmdDelete_Click(sender, e)
        End If
    End Sub

    Private Sub lvInstructionTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvInstructionTypes.SelectedIndexChanged
        ' return the selected instruction type to the txtType textbox
        If Me.lvInstructionTypes.SelectedItems.Count = 0 Then
            Exit Sub
        End If
        ' Copies the row text into the box so Add, Delete and the Delete key act on it. The text
        ' is then selected so typing replaces it.
        Me.txtType.Text = Me.lvInstructionTypes.SelectedItems(0).Text
        Me.HighlightTextBox()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel does not undo adds or deletes already sent to m_PS. It only reports Cancel to the
        ' caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' close form
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lnkInstructionTypeHelp_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkInstructionTypeHelp.LinkClicked
        CAFgenConsts.modPublicValues.ShowHelp(Me, "CAhelp_instructiontypes.htm")
    End Sub

    Private Sub txtType_KeyPress(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtType.KeyDown
        ' add instruction type if enter key pressed
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Return Then
            ' Keys.Enter and Keys.Return share one value, so either test alone would catch the
            ' key.
            Me.cmdAdd_Click(sender, e)
        End If
    End Sub
End Class
