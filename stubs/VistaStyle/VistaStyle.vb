' Stand-in for the VistaStyle control library (VistaStyle.dll), which can't be had here: a small
' third-party set of styled controls. ToolTipComboBox is a combo box that draws its own items and
' shows the highlighted item's full text as a tooltip; ProgressBar paints a gradient bar for
' Value out of MaxValue.
Imports System.Drawing.Drawing2D

Namespace VistaStyle

    Public Class ToolTipComboBox
        Inherits ComboBox
        Private ReadOnly m_tip As New ToolTip

        ''' <summary>
        ''' Windows Forms raises OnDrawItem only when DrawMode is OwnerDrawFixed or
        ''' OwnerDrawVariable, and nothing in this stub sets it, so in the default Normal mode
        ''' neither this drawing nor the tooltip happens; the library's combo draws its items
        ''' itself.
        ''' </summary>
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            MyBase.OnDrawItem(e)
            e.DrawBackground()
            If e.Index < 0 Then Return
            Dim text = GetItemText(Items(e.Index))
            Dim fore = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, ForeColor)
            TextRenderer.DrawText(e.Graphics, text, Font, e.Bounds, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If DroppedDown AndAlso (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                m_tip.Show(text, Me, e.Bounds.Right, e.Bounds.Bottom + Height)
            End If
            e.DrawFocusRectangle()
        End Sub

        Protected Overrides Sub OnDropDownClosed(e As EventArgs)
            m_tip.Hide(Me)
            MyBase.OnDropDownClosed(e)
        End Sub
    End Class

    Public Class ProgressBar
        Inherits Control
        Private m_value As Integer
        Private m_max As Integer = 100
        Private m_min As Integer

        Public Property StartColor As Color = Color.LimeGreen
        Public Property EndColor As Color = Color.LimeGreen
        Public Property Animate As Boolean

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public Property MaxValue As Integer
            Get
                Return m_max
            End Get
            Set(value As Integer)
                m_max = Math.Max(m_min + 1, value)
                Invalidate()
            End Set
        End Property

        Public Property MinValue As Integer
            Get
                Return m_min
            End Get
            Set(value As Integer)
                m_min = Math.Min(value, m_max - 1)
                Invalidate()
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return m_value
            End Get
            Set(value As Integer)
                m_value = Math.Max(m_min, Math.Min(m_max, value))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim inner = New Rectangle(Padding.Left, Padding.Top, Math.Max(1, Width - Padding.Horizontal), Math.Max(1, Height - Padding.Vertical))
            e.Graphics.DrawRectangle(Pens.Gray, inner.X, inner.Y, inner.Width - 1, inner.Height - 1)
            Dim w = CInt(inner.Width * CDbl(m_value - m_min) / (m_max - m_min))
            If w > 0 Then
                Using b As New LinearGradientBrush(inner, StartColor, EndColor, LinearGradientMode.Horizontal)
                    e.Graphics.FillRectangle(b, inner.X, inner.Y, w, inner.Height)
                End Using
            End If
            If Text <> "" Then TextRenderer.DrawText(e.Graphics, Text, Font, inner, ForeColor)
        End Sub
    End Class
End Namespace
