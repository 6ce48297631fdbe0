' A user control for one numbered direction item, made of a number box, a rich text box for the
' direction text, a tick box and a splitter label. The constructors fill in the text and attach
' the spell-check control to the rich text box's window handle. LoadTheme switches between a grey,
' read-only look for issued items and a white, editable look. Any edit raises Dirty, and dragging
' the splitter resizes the control and raises ResizeItemsPanel so the parent can lay out its items
' again.
Option Explicit On

<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")> _
Public Class ucClerkOfWorksDirection
   Inherits System.Windows.Forms.UserControl

   Public Event Activated(ByVal sender As ucClerkOfWorksDirection)
   Public Event Dirty()
   Public Event ResizeItemsPanel()

   ''' <summary>
   ''' Screen Y of the cursor when the splitter is pressed, compared with the cursor position on
   ''' release.
   ''' </summary>
   Private m_sngMouseY As Single

   Public Sub New()
      MyBase.New()
      InitializeComponent()
      Me.AxSpellicanCtrl1.AttachWindow(Me.rtfItem.Handle.ToInt32)
   End Sub

   Public Sub New(ByVal strItemNum As String, ByVal strDirection As String, ByVal isIssued As Boolean, ByVal objCP As ColourPalette)
      MyBase.New()
      InitializeComponent()

      Me.Number = strItemNum
      Me.Direction = strDirection
      Me.AxSpellicanCtrl1.AttachWindow(Me.rtfItem.Handle.ToInt32)
      LoadTheme(isIssued, objCP)
   End Sub

   Public Function DoSpellCheck() As Boolean
      Me.AxSpellicanCtrl1.AttachWindow(Me.rtfItem.Handle.ToInt32)
      Me.AxSpellicanCtrl1.Initialize("")
      ' The text is replaced with whatever CheckSpelling returns before the cancel check, so the
      ' result only tells the caller whether the user cancelled.
      Me.rtfItem.Text = Me.AxSpellicanCtrl1.CheckSpelling(Me.rtfItem.Text)
      If Me.AxSpellicanCtrl1.WasCancelled() = True Then
         Return False
      Else
         Return True
      End If
   End Function

   Public Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)

      ' Falls back to a default palette when none is passed.
      If objCP Is Nothing Then
         objCP = New ColourPalette
      End If

      ' Issued items are greyed, read-only and have the tick box disabled.
      If isIssued = True Then
         Me.pnlCheck.BackColor = objCP.CAF_Gray2
         Me.pnlDirection.BackColor = objCP.CAF_Gray2
         Me.pnlNumber.BackColor = objCP.CAF_Gray2
         Me.rtfItem.BackColor = objCP.CAF_Gray2
         Me.txtNumber.BackColor = objCP.CAF_Gray2
         Me.chkBox.BackColor = objCP.CAF_Gray2
         Me.chkBox.Enabled = False

         Me.rtfItem.BorderStyle = BorderStyle.None
         Me.rtfItem.ReadOnly = True

         Me.txtNumber.BorderStyle = BorderStyle.None
         Me.txtNumber.ReadOnly = True
      Else
         Me.pnlCheck.BackColor = Color.White
         Me.pnlDirection.BackColor = Color.White
         Me.pnlNumber.BackColor = Color.White
         Me.chkBox.BackColor = Color.White
         Me.chkBox.Enabled = True
         Me.rtfItem.BackColor = Color.White
         Me.rtfItem.ReadOnly = False
         Me.txtNumber.BackColor = Color.White
         Me.txtNumber.ReadOnly = False
      End If

      ' The splitter colour is set in both themes.
      Me.lblSplitter.BackColor = objCP.CAF_Gray3
      objCP = Nothing
   End Sub

   Public Property Number() As String
      Get
         Number = Me.txtNumber.Text
      End Get
      Set(ByVal Val As String)
         Me.txtNumber.Text = Val
      End Set
   End Property

   Public Property Direction() As String
      Get
         Direction = Me.rtfItem.Text
      End Get
      Set(ByVal Val As String)
         Me.rtfItem.Text = Val
      End Set
   End Property

   Public Function SetInput() As Boolean
      Me.txtNumber.Focus()
      Me.txtNumber.SelectAll()
   End Function

   Public ReadOnly Property isBoxTicked() As Boolean
      Get
         Return Me.chkBox.Checked
      End Get
   End Property


   ''' <summary>
   ''' Fires for user edits and also when the Number or Direction setters assign text.
   ''' </summary>
   Private Sub AnyEditableControl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumber.TextChanged, rtfItem.TextChanged
      RaiseEvent Dirty()
   End Sub

   Private Sub lblSplitter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblSplitter.MouseDown
      m_sngMouseY = Cursor.Position.Y
   End Sub

   Private Sub lblSplitter_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblSplitter.MouseUp
      Dim Diff As Integer
      ' Calculate mouse difference
      Diff = CInt(m_sngMouseY - Cursor.Position.Y)
      Me.Height = Me.Height - Diff
      If Me.Height < 50 Then Me.Height = 50
      RaiseEvent ResizeItemsPanel()
   End Sub

End Class
