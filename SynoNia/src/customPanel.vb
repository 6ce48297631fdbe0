''' <summary>
''' Panel that paints its own fill and one-pixel border. The base colour stays transparent, and the
''' fill colour lives in the shadowing BackColor property.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(System.Windows.Forms.Panel))>
Public Class CustomPanel
    Inherits System.Windows.Forms.Panel
    Private _BackColour1 As Color = SystemColors.Window
    Private _BorderColour As Color = SystemColors.WindowFrame

    ' for Background colour
    Public Property BackColor As Color
        Get
            Return _BackColour1
        End Get
        Set(value As Color)
            _BackColour1 = value
            ' Outside design mode no repaint is requested here, so a new colour shows only at the
            ' next paint.
            If Me.DesignMode Then
                Me.Invalidate()
            End If
        End Set
    End Property

    ' for Border colour
    Public Property BorderColor As Color
        Get
            Return _BorderColour
        End Get
        Set(value As Color)
            _BorderColour = value
            If Me.DesignMode Then
            End If
        End Set
    End Property
    ' This class is to be overridden for specific painting needs.
    ' Such classes would implement the Paint event or override the
    ' OnPaint method.
    Public Sub New()
        ' Styles must be set first, because a transparent back colour is accepted only once
        ' SupportsTransparentBackColor is on.
        Me.SetDefaultControlStyles()
        Me.CustomInitialisation()
    End Sub
    Private Sub SetDefaultControlStyles()
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, False)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub
    Private Sub CustomInitialisation()
        Me.SuspendLayout()
        MyBase.BackColor = Color.Transparent
        Me.ResumeLayout(False)
    End Sub

    Protected Overrides Sub OnPaintBackground(e As System.Windows.Forms.PaintEventArgs)
        ' The base pass paints the transparent background, so the border and fill are drawn over
        ' it.
        MyBase.OnPaintBackground(e)
        ' by setting smoothing to AntiAlias, we make the painting come out smoothly
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Drawing Code Begins
        ' We start simple with drawing a single color and a border
        'Let us define some Rectangles that would define the area where this control would be drawn
        Dim WholeRectangle As New Rectangle
        WholeRectangle = Me.ClientRectangle
        ' The Whole rectangle is the total area
        ' Let us Draw the Borders
        WholeRectangle.Width -= 1
        ' DrawRectangle covers Width + 1 pixels, so a 100 x 50 client area needs a 99 x 49 frame
        ' to keep the right and bottom lines visible.
        WholeRectangle.Height -= 1

        'We can use the Pen Class to draw the line
        Dim brdPen As New Pen(Me._BorderColour, 1)
        e.Graphics.DrawRectangle(brdPen, WholeRectangle)
        brdPen.Dispose()
        'When drawing the border, we actually draw a frame (as above), so now
        ' we make the drawing area smaller before we can fill 
        WholeRectangle.X += 1
        WholeRectangle.Y += 1
        WholeRectangle.Width -= 1
        WholeRectangle.Height -= 1

        'You can use a "Solid Brush" to fill the background with a Solid Color 
        Dim backBrush As New SolidBrush(Me._BackColour1)

        e.Graphics.FillRectangle(backBrush, WholeRectangle)
        backBrush.Dispose()


    End Sub
End Class
