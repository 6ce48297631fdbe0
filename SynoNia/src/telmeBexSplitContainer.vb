' A split container that paints its own horizontal splitter bar, with a 50-pixel grip centred
' across the width, and treats mouse-ups over that grip as a toggle. The Arrow string is the
' shared state. MouseUp flips it between "dn" and "un" and raises Collapse or Expand, and Paint
' reads it to choose which arrow to draw on the grip.
Imports System.Math
Imports System.Drawing.Drawing2D

Public Class telmeBexSplitContainer

    ''' <summary>
    ''' Only "dn" and "un" are recognised. Any other value stops MouseUp from toggling and leaves
    ''' the grip without an arrow.
    ''' </summary>
    Private m_strArrow As String = "dn"
    Property Arrow() As String
        Get
            Return m_strArrow
        End Get

        Set(ByVal value As String)
            m_strArrow = value
        End Set
    End Property

    Shadows Property SplitterDistance() As Integer
        Get
            Return MyBase.SplitterDistance
        End Get
        Set(ByVal value As Integer)
            Try
                ' Example: with Height 300 and Panel2MinSize 25, values up to 275 are accepted.
                ' Anything outside the range becomes Height - 40, which is 260. Any exception from
                ' the base setter is swallowed.
                If value >= Panel1MinSize AndAlso value <= Height - Panel2MinSize Then
                    MyBase.SplitterDistance = value
                Else
                    MyBase.SplitterDistance = Height - 40
                End If
            Catch x As Exception
            End Try

        End Set
    End Property

    'Expand/collapseEvent
    Public Event Collapse()
    Public Event Expand()
    Private Sub telmeBexSplitContainer_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' The first two branches are empty on purpose: only a point within 25 pixels of the centre
        ' resets the cursor and exits. With Width 400 that band is 175 to 225.
        If e.Location.X < Width / 2 - 25 Then
        ElseIf e.Location.X > Width / 2 + 25 Then
        Else
            Cursor = Cursors.Arrow
            Exit Sub
        End If
        ' Outside the grip band, the cursor is left untouched only when Y is just below the
        ' splitter, from SplitterDistance + 1 to + 3.
        If e.Location.Y > SplitterDistance And e.Location.Y <= SplitterDistance + 3 Then
        Else
            Cursor = Cursors.Arrow
        End If
    End Sub

    Private Sub telmeBexSplitContainer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' This uses the same centre band as MouseMove and the painted grip, but the Y position is
        ' not checked.
        If e.Location.X < Width / 2 - 25 Then
        ElseIf e.Location.X > Width / 2 + 25 Then
        Else
            If (Arrow = "dn") Then
                Arrow = "un"
                RaiseEvent Collapse()
            ElseIf (Arrow = "un") Then
                Arrow = "dn"
                RaiseEvent Expand()
            End If
        End If
    End Sub

    Private Sub telmeBexSplitContainer_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            Dim intX As Integer

            e.Graphics.Clear(Me.BackColor)

            Dim cpenNavy As New Pen(Color.FromArgb(90, 100, 110))
            Dim cpenSteel As New Pen(Color.FromArgb(130, 136, 136))
            Dim cpenBlue As New Pen(Color.FromArgb(164, 170, 170))
            Dim cpenBlueLight As New Pen(Color.FromArgb(178, 182, 183))
            Dim cpenBlueLightest As New Pen(Color.FromArgb(222, 224, 223))
            Dim cpenWhite As New Pen(Color.FromArgb(255, 255, 255))

            ' These five one-pixel rows, from SplitterDistance to + 4, form the bar, shaded
            ' darkest at the edges and lightest in the middle.
            e.Graphics.DrawLine(cpenNavy, New PointF(0, SplitterDistance), New PointF(Width, SplitterDistance))
            e.Graphics.DrawLine(cpenSteel, New PointF(0, SplitterDistance + 1), New PointF(Width, SplitterDistance + 1))
            e.Graphics.DrawLine(cpenBlue, New PointF(0, SplitterDistance + 2), New PointF(Width, SplitterDistance + 2))
            e.Graphics.DrawLine(cpenSteel, New PointF(0, SplitterDistance + 3), New PointF(Width, SplitterDistance + 3))
            e.Graphics.DrawLine(cpenNavy, New PointF(0, SplitterDistance + 4), New PointF(Width, SplitterDistance + 4))

            ' This is the grip's left edge. With Width 400 it is 175, so the rectangle spans 175
            ' to 225, matching the mouse band.
            intX = CInt(Width / 2 - 25)

            e.Graphics.DrawRectangle(cpenNavy, intX, SplitterDistance, 50, 4)
            e.Graphics.DrawLine(cpenBlueLight, intX + 1, SplitterDistance + 1, intX + 49, SplitterDistance + 1)
            e.Graphics.DrawLine(cpenBlueLight, intX + 1, SplitterDistance + 3, intX + 49, SplitterDistance + 3)
            e.Graphics.DrawLine(cpenBlueLightest, intX + 1, SplitterDistance + 2, intX + 49, SplitterDistance + 2)

            ' intX is now the centre column. "un" draws a small triangle with its tip on row + 1,
            ' widening to five pixels on row + 3. "dn" draws the same triangle inverted.
            intX += 25
            Select Case Arrow
                Case "un"
                    e.Graphics.DrawLine(cpenWhite, intX, SplitterDistance + 1, intX, SplitterDistance + 2)
                    e.Graphics.DrawLine(cpenWhite, intX - 1, SplitterDistance + 2, intX + 1, SplitterDistance + 2)
                    e.Graphics.DrawLine(cpenWhite, intX - 2, SplitterDistance + 3, intX + 2, SplitterDistance + 3)
                Case "dn"
                    e.Graphics.DrawLine(cpenWhite, intX, SplitterDistance + 3, intX, SplitterDistance + 2)
                    e.Graphics.DrawLine(cpenWhite, intX - 1, SplitterDistance + 2, intX + 1, SplitterDistance + 2)
                    e.Graphics.DrawLine(cpenWhite, intX - 2, SplitterDistance + 1, intX + 2, SplitterDistance + 1)
            End Select

            cpenNavy.Dispose()
            cpenSteel.Dispose()
            cpenBlue.Dispose()
            cpenBlueLight.Dispose()
            cpenBlueLightest.Dispose()
            cpenWhite.Dispose()
        Catch x As Exception
        End Try
    End Sub

End Class
