' Extends the WinForms TextBox so that a placeholder string is sent to the native edit control
' through SendMessage. The CueBanner setter stores the text and sends it right away. HandleCreated
' sends the stored text again whenever a native handle is built.
Imports System.Runtime.InteropServices

Public Class NBSTextBox
  Inherits System.Windows.Forms.TextBox

  Private Const BCM_SETNOTE As UInt32 = &H1609
  Private Const EM_SETCUEBANNER As UInt32 = &H1500
  ''' <summary>
  ''' Default text, sent when the first handle is created; after any set it holds the padded value.
  ''' </summary>
  Private cuebanner_ As String = "Please type in something."

#Region " IMPORTS "

  Private Declare Unicode Function SendMessage Lib "user32.dll" Alias "SendMessage" (
                          ByVal hWnd As HandleRef,
                          ByVal Msg As UInt32,
                          ByVal wParam As IntPtr,
                          ByVal lParam As String) As IntPtr
#End Region

  Public Sub New()
    MyBase.New()
  End Sub

#Region " UI PROPERTIES "
  Public Property CueBanner() As String
    Get
      ' Trim removes the padding the setter adds: setting "Name" stores " Name ", and the getter
      ' returns "Name".
      Return Me.cuebanner_.Trim
    End Get
    Set(ByVal Value As String)
      Me.cuebanner_ = " " & Value & " "
      SetCueBanner(cuebanner_)
    End Set
  End Property

#End Region

#Region " OTHER EVENTS, SUBROUTINES & FUNCTIONS"
  Private Sub SetCueBanner(ByVal NoteText As String)
    ' Reading Me.Handle creates the native handle if none exists yet, and the HandleRef keeps this
    ' control reachable during the call.
    Dim h As HandleRef = New HandleRef(Me, Me.Handle)
    SendMessage(h, &H1501UI, System.IntPtr.Zero, NoteText)
  End Sub

  Private Sub NBSTextBox_HandleCreated(
              ByVal sender As Object,
              ByVal e As System.EventArgs) Handles MyBase.HandleCreated

    ' A new native control does not hold the earlier text, so the stored value is sent again.
    SetCueBanner(cuebanner_)
  End Sub
#End Region

End Class
