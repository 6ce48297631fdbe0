' Extends the Windows Forms combo box with cue-banner placeholder text, which is sent to the
' native control through user32 SendMessage. The text is stored with one space of padding on each
' side and trimmed when read.
Imports System.Runtime.InteropServices
Public Class QUAVOVEXComboBox
    Inherits System.Windows.Forms.ComboBox

    Private Declare Unicode Function SendMessage Lib "user32.dll" _
    (ByVal hWnd As HandleRef, ByVal Msg As UInt32, _
    ByVal wParam As IntPtr, ByVal lParam As String) _
        As IntPtr
    Private Const BS_COMMANDLINK As Integer = &HE
    Private Const BCM_SETNOTE As UInt32 = &H1609
    Private Const EM_SETCUEBANNER As UInt32 = &H1500
    Private Const CB_SETCUEBANNER As UInt32 = 5892

    Private cuebanner_ As String = "Please type in something."
    Public Property CueBanner() As String
        Get
            Return cuebanner_.Trim
        End Get
        Set(ByVal value As String)
            ' The padding adds one space on each side, so "Name" is stored and sent as " Name "
            ' but still read back as "Name".
            cuebanner_ = " " + value + " "
            SetCueBanner(cuebanner_)
        End Set
    End Property
    Private Sub SetCueBanner(ByVal NoteText As String)
        SendMessage(New HandleRef(Me, Me.Handle), &H1703UI, IntPtr.Zero, NoteText)
    End Sub
    Private Sub QUAVOVEXComboBox_HandleCreated(ByVal sender As Object, _
                                          ByVal e As System.EventArgs) _
    Handles Me.HandleCreated
        ' Sends the stored text again whenever the native handle is created, so a recreated
        ' control keeps its banner.
        SetCueBanner(cuebanner_)
    End Sub
End Class
