Imports System.ComponentModel
''' <summary>
''' A progress bar drawn in OnPaint. The fill width is the client width times (Value - Minimum) /
''' (Maximum - Minimum). For example, with Minimum 0, Maximum 200 and Value 50, a 320-pixel control
''' fills 80 pixels and the label shows "25%".
''' </summary>
Public Class ucProgressBar
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region

    'Declarations to hold our values
    Public Enum BorderType
        Flat = 0
        Standard = 1
    End Enum
    Private min As Integer = 0
    Private max As Integer = 100
    Private val As Integer = 0
    Private barColor As Color = Color.Blue
    Private m_enuBorderStyle As BorderType
    Private m_blnShowPercent As Boolean = True

    ''' <summary>
    ''' The fill width scales with the client width, so the whole control must be repainted after a
    ''' resize.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim gr As Graphics = e.Graphics
        'We need to fill in our progressbar to the value
        'Draw the fill area
        Dim br As New SolidBrush(Me.barColor)
        ' In VB, Integer / Integer gives a Double, so the fraction is kept before conversion to
        ' Decimal.
        Dim pct As Decimal = 0D
        If max <> min Then pct = CDec((val - min) / (max - min))
        Dim rec As Rectangle = Me.ClientRectangle
        'Fill The text box to the percentage value
        rec.Width = CInt(rec.Width * pct)
        'Draw the text for the progress bar depending on the percentage
        lblPercent.Text = CStr(Decimal.Round(pct * 100)) + "%"
        lblPercent.BackColor = Me.barColor
        'Draw the fill bar
        gr.FillRectangle(br, rec)
        'Draw the Border
        If m_enuBorderStyle = BorderType.Flat Then
            Draw2DBorder(gr)
        Else
            Draw3DBorder(gr)
        End If
        'By Option hide the drawing of the percentage
        If m_blnShowPercent = False Then
            lblPercent.Visible = False
        Else
            lblPercent.Visible = True
        End If
        br.Dispose()
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' The setter does not repaint, so a new border style appears at the next paint.
    ''' </summary>
    Public Property BorderStylex() As BorderType
        Get
            Return Me.m_enuBorderStyle
        End Get
        Set(ByVal Value As BorderType)
            m_enuBorderStyle = Value
        End Set
    End Property
    Public Property Minimum() As Integer
        Get
            Return Me.min
        End Get
        Set(ByVal Value As Integer)
            ' Negative values are stored as 0.
            If Value < 0 Then Me.min = 0
            If Value > Me.max Then Me.max = Value : Me.min = Value
            If Value >= 0 AndAlso Value <= Me.max Then Me.min = Value
            ' Value is pulled up so it stays at or above the new Minimum.
            If Me.val < Me.min Then Me.val = Me.min
            Me.Invalidate()
        End Set
    End Property
    Public Property Maximum() As Integer
        Get
            Return Me.max
        End Get
        Set(ByVal Value As Integer)
            ' Zero is ignored and leaves Maximum unchanged. A value below Minimum also lowers
            ' Minimum to that value.
            If Not Value = 0 Then
                If Value < Me.min Then Me.min = Value
                Me.max = Value
                ' Value is pulled down so it never exceeds the new Maximum.
                If Me.val > Me.max Then Me.val = Me.max
                Me.Invalidate()
            End If
        End Set
    End Property
    Public Property ShowPercent() As Boolean
        Get
            Return Me.m_blnShowPercent
        End Get
        Set(ByVal Value As Boolean)
            Me.m_blnShowPercent = Value
        End Set
    End Property
    Public Property Value() As Integer
        Get
            Return Me.val
        End Get
        Set(ByVal Value As Integer)
            ' The old value is kept so that only the strip that changed needs repainting.
            Dim oldValue As Integer = Me.val
            'Make sure the value is not less than min
            'And not greater than Max
            If Value < Me.min Then
                Me.val = Me.min
            Else
                If Value > Me.max Then
                    Me.val = Me.max
                Else
                    Me.val = Value
                End If
            End If
            'Invalidate only the changed area
            Dim pct As Decimal
            Dim newValueRect As Rectangle = Me.ClientRectangle
            Dim oldValueRect As Rectangle = Me.ClientRectangle

            'Use a new value to calculate the rectangle for progress
            pct = 0D
            If Me.max <> Me.min Then pct = CDec((Me.val - Me.min) / (Me.max - Me.min))
            newValueRect.Width = CInt(newValueRect.Width * pct)

            'Use an old value to calculate the rectangle for progress
            pct = 0D
            If Me.max <> Me.min Then pct = CDec((oldValue - Me.min) / (Me.max - Me.min))
            oldValueRect.Width = CInt(oldValueRect.Width * pct)

            'Calculate the invalidating rectangle depending on the new 
            'value and the old value
            Dim invalidateRect As New Rectangle
            ' Only the strip between the old and new fill edges is repainted. For example, on a
            ' 320-pixel bar with range 0 to 100, going from 25 to 50 gives X = 80 and Width = 80.
            If (newValueRect.Width > oldValueRect.Width) Then
                invalidateRect.X = oldValueRect.Size.Width
                invalidateRect.Width = newValueRect.Width - oldValueRect.Width

            Else
                invalidateRect.X = newValueRect.Size.Width
                invalidateRect.Width = oldValueRect.Width - newValueRect.Width
            End If
            ' The strip uses the full control height, so it also covers the top and bottom border
            ' lines.
            invalidateRect.Height = Me.Height

            'Invalidate a rectangle bounding only the areas that need to be repainted
            Me.Invalidate(invalidateRect)
        End Set
    End Property
    Public Property ProgressBarColor() As Color
        Get
            Return Me.barColor
        End Get
        Set(ByVal Value As Color)
            Me.barColor = Value
            ' Both the fill and the label background use this colour, so the whole control is
            ' repainted.
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Dark top and left edges with white bottom and right edges give the border a sunken look.
    ''' </summary>
    Private Sub Draw3DBorder(ByVal g As Graphics)
        ' p is the width of the stock white pen, which is 1. The right and bottom lines are drawn
        ' one pixel inside the edge so they are not clipped.
        Dim p As Integer = CInt(System.Drawing.Pens.White.Width)
        g.DrawLine(Pens.DarkGray, New Point(Me.ClientRectangle.Left, _
        Me.ClientRectangle.Top), New Point(Me.ClientRectangle.Width - p, _
        Me.ClientRectangle.Top))
        g.DrawLine(Pens.DarkGray, New Point(Me.ClientRectangle.Left, _
        Me.ClientRectangle.Top), New Point(Me.ClientRectangle.Left, _
        Me.ClientRectangle.Height - p))
        g.DrawLine(Pens.White, New Point(Me.ClientRectangle.Left, _
        Me.ClientRectangle.Height - p), New Point(Me.ClientRectangle.Width _
         - p, Me.ClientRectangle.Height - p))
        g.DrawLine(Pens.White, New Point(Me.ClientRectangle.Width - p, _
        Me.ClientRectangle.Top), New Point(Me.ClientRectangle.Width - p, _
        Me.ClientRectangle.Height - p))
    End Sub
    Private Sub Draw2DBorder(ByVal g As Graphics)
        Dim p As Integer = CInt(System.Drawing.Pens.White.Width)
        g.DrawLine(Pens.DarkGray, New Point(Me.ClientRectangle.Left, _
         Me.ClientRectangle.Top), New Point(Me.ClientRectangle.Width - p, _
         Me.ClientRectangle.Top))
        g.DrawLine(Pens.DarkGray, New Point(Me.ClientRectangle.Left, _
        Me.ClientRectangle.Top), New Point(Me.ClientRectangle.Left, _
        Me.ClientRectangle.Height - p))
        g.DrawLine(Pens.DarkGray, New Point(Me.ClientRectangle.Left, _
        Me.ClientRectangle.Height - p), New Point(Me.ClientRectangle.Width _
         - p, Me.ClientRectangle.Height - p))
        g.DrawLine(Pens.DarkGray, New Point(Me.ClientRectangle.Width - p, _
        Me.ClientRectangle.Top), New Point(Me.ClientRectangle.Width - p, _
        Me.ClientRectangle.Height - p))
    End Sub
End Class
