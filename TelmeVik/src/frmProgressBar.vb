' Progress window that callers drive through SetPBValue. A value inside the range keeps the form
' visible, while an out-of-range value starts Timer1, whose tick hides the form. mValueSet stops
' Shown from resetting a value set before display.
Imports VB = Microsoft.VisualBasic

Public Class frmProgressBar

  Private mValueSet As Boolean

  Friend Sub SetPBValue(ByVal value As Integer)

    Me.UcProgressBar1.Value = value
    mValueSet = True

    ' Lets the form repaint while the caller's long-running work holds the UI thread.
    Application.DoEvents()

    ' With MaxValue 100, a value of 100 or -1 starts the hide timer, while 50 shows the form and
    ' cancels a pending hide.
    If value >= UcProgressBar1.MaxValue OrElse value < 0 Then
      Me.Timer1.Enabled = True
    Else
      Me.Timer1.Enabled = False
      Me.Visible = True
    End If

  End Sub

  Friend WriteOnly Property InfoText() As String
    Set(ByVal Value As String)
      Me.lblMessage.Text = Value
    End Set
  End Property

  Friend Sub loadTheme(ByVal objCP As SynoNia.ColourPalette)
  End Sub

  Private Sub frmProgressBar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
  End Sub

  Private Sub frmProgressBar_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
    If Not mValueSet Then Me.UcProgressBar1.Value = 0
  End Sub

  Private Sub Timer1_Tick(sender As Object, e As System.EventArgs) Handles Timer1.Tick
    Me.Hide()
    Timer1.Enabled = False
  End Sub
End Class
