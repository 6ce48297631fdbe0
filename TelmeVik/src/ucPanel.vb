''' <summary>
''' A panel that paints through a double buffer to reduce flicker.
''' </summary>
Public Class ucPanel
    Inherits System.Windows.Forms.Panel

    Public Sub New()
        MyBase.New()
        'This  call is required by the Windows Form Designer.
        InitializeComponent()
        'To Prevent flicker
        Me.ResizeRedraw = True
        ' Painting goes off-screen without a separate background erase, and every resize repaints
        ' the whole panel.
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
    End Sub

End Class
