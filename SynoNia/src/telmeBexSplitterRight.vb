''' <summary>
''' Splitter that draws its own grip and treats a release inside a 50-pixel band at its vertical
''' midpoint as a request to collapse or expand. All state lives in the Arrow string, which starts
''' as "rn". One letter sets the arrow's direction and the other whether the pointer is over the
''' band. Mouse moves and leaves toggle the over-band form and the cursor. A release flips the
''' direction and raises Expand for "lo" or Collapse for "ro". Paint renders the current state, so
''' every handler that changes Arrow relies on a later paint to show it.
''' </summary>
Public Class telmeBexSplitterRight
    Inherits System.Windows.Forms.Splitter

    ' ------------------------------------------------------------------------------------------------
    ' Events
    ' ------------------------------------------------------------------------------------------------

    Public Delegate Sub CollapseEventHandler()
    Public Delegate Sub ExpandEventHandler()

    ''' <summary>
    ''' Raised by MouseUp on the band while Arrow is "ro", which then becomes "ln". Both events
    ''' carry no arguments.
    ''' </summary>
    Public Event Collapse As CollapseEventHandler
    ''' <summary>
    ''' Raised by MouseUp on the band while Arrow is "lo", which then becomes "rn".
    ''' </summary>
    Public Event Expand As ExpandEventHandler

    ' ------------------------------------------------------------------------------------------------
    ' Variables
    ' ------------------------------------------------------------------------------------------------

    Private m_strArrow As String = "rn"

    ' ------------------------------------------------------------------------------------------------
    ' Properties
    ' ------------------------------------------------------------------------------------------------

    Public Property Arrow As String
        Get
            Return m_strArrow
        End Get
        Set(value As String)
            ' Any string is accepted. Only the four known states are drawn or changed by the
            ' handlers, and no repaint happens here.
            m_strArrow = value
        End Set
    End Property

    ' ------------------------------------------------------------------------------------------------
    ' Methods
    ' ------------------------------------------------------------------------------------------------

    Private Sub telmeBexSplitter_MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave

        ' On leaving, an over-band state reverts to its normal form; normal states need no change.
        Select Case Me.Arrow

            Case "lo"

                Me.Arrow = "ln"
                Me.Cursor = Cursors.VSplit
                Me.Refresh()

            Case "ro"

                Me.Arrow = "rn"
                Me.Cursor = Cursors.VSplit
                Me.Refresh()

        End Select

    End Sub

    Private Sub telmeBexSplitter_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' The inclusive band runs from Height/2-25 to Height/2+25 as Doubles. For Height 200 that
        ' is Y 75 to 125, and for Height 201 it is 75.5 to 125.5, accepting Y 76 to 125.
        If e.Location.Y >= Me.Height / 2 - 25# And e.Location.Y <= Me.Height / 2 + 25# Then

            ' Only normal states change here, so repeated moves inside the band do not keep
            ' repainting.
            Select Case Me.Arrow

                Case "ln"

                    Me.Arrow = "lo"
                    Me.Cursor = Cursors.Arrow
                    Me.Refresh()

                Case "rn"

                    Me.Arrow = "ro"
                    Me.Cursor = Cursors.Arrow
                    Me.Refresh()

            End Select

        Else

            ' Moving out of the band restores the normal form and the resize cursor.
            Select Case Me.Arrow

                Case "lo"

                    Me.Arrow = "ln"
                    Me.Cursor = Cursors.VSplit
                    Me.Refresh()

                Case "ro"

                    Me.Arrow = "rn"
                    Me.Cursor = Cursors.VSplit
                    Me.Refresh()

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Releases outside the band raise no event.
    ''' </summary>
    Private Sub telmeBexSplitter_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        If e.Location.Y >= Me.Height / 2 - 25# And e.Location.Y <= Me.Height / 2 + 25# Then

            ' A release acts only once MouseMove has set an over-band state. The result is the
            ' opposite direction in normal form, and it is painted at the next paint because
            ' nothing here calls Refresh.
            If Me.Arrow = "lo" Then

                Me.Arrow = "rn"
                Me.Cursor = Cursors.VSplit
                RaiseEvent Expand()

            ElseIf Me.Arrow = "ro" Then

                Me.Arrow = "ln"
                Me.Cursor = Cursors.VSplit
                RaiseEvent Collapse()

            End If

        End If

    End Sub

    Private Sub telmeBexSplitter_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' The pens are created before the Try, so the Finally block can always dispose them, even
        ' when drawing throws.
        Dim penLine As New Pen(Color.FromArgb(90, 100, 110)) '90 100 110
        Dim penA As New Pen(Color.FromArgb(130, 136, 136)) '130 136 136
        Dim penB As New Pen(Color.FromArgb(164, 170, 170)) '164 170 170
        Dim penC As New Pen(Color.FromArgb(178, 182, 183)) '178 182 183
        Dim penD As New Pen(Color.FromArgb(222, 224, 223)) '222 224 223
        Dim penE As New Pen(Color.FromArgb(255, 255, 255)) '255 255 255

        Try

            e.Graphics.Clear(Me.BackColor)

            ' The frame uses Width-1 and Height-1 so its outline stays inside the control.
            e.Graphics.DrawRectangle(penLine, 0, 0, Me.Width - 1, Me.Height - 1)

            ' Outer grip columns at x=1 and x=3, with a lighter column between them at x=2.
            e.Graphics.DrawLine(penA, 1, 1, 1, Me.Height - 2)
            e.Graphics.DrawLine(penA, 3, 1, 3, Me.Height - 2)

            e.Graphics.DrawLine(penB, 2, 1, 2, Me.Height - 2)

            ' Rounded to the nearest Integer, ties to even. Height 200 gives a top of 75, and the
            ' bottom cap at 125 matches the hit test.
            Dim intTopY As Integer = Me.Height / 2 - 25#

            e.Graphics.DrawLine(penLine, 1, intTopY, 3, intTopY)
            e.Graphics.DrawLine(penLine, 1, intTopY + 50, 3, intTopY + 50)

            ' The band's fill is lighter than the rest of the grip, bounded by the dark caps
            ' above.
            e.Graphics.DrawLine(penC, 1, intTopY + 1, 1, intTopY + 49)
            e.Graphics.DrawLine(penC, 3, intTopY + 1, 3, intTopY + 49)

            e.Graphics.DrawLine(penD, 2, intTopY + 1, 2, intTopY + 49)

            ' Columns of 2, 4 and 6 pixels form a small triangle whose short column is the tip. It
            ' is white in normal states and dark in over-band states, and unknown values draw
            ' nothing.
            Select Case Me.Arrow

                Case "ln"

                    ' The tip is at x=1. For Height 200 the columns span Y 100–101, 99–102 and
                    ' 98–103.
                    e.Graphics.DrawLine(penE, 1, CInt(Me.Height / 2), 1, CInt(Me.Height / 2) + 1)
                    e.Graphics.DrawLine(penE, 2, CInt(Me.Height / 2) - 1, 2, CInt(Me.Height / 2) + 2)
                    e.Graphics.DrawLine(penE, 3, CInt(Me.Height / 2) - 2, 3, CInt(Me.Height / 2) + 3)

                Case "lo"

                    e.Graphics.DrawLine(penLine, 1, CInt(Me.Height / 2), 1, CInt(Me.Height / 2) + 1)
                    e.Graphics.DrawLine(penLine, 2, CInt(Me.Height / 2) - 1, 2, CInt(Me.Height / 2) + 2)
                    e.Graphics.DrawLine(penLine, 3, CInt(Me.Height / 2) - 2, 3, CInt(Me.Height / 2) + 3)

                Case "rn"

                    ' Mirrored: the tip is at x=3, with the longest column at x=1.
                    e.Graphics.DrawLine(penE, 3, CInt(Me.Height / 2), 3, CInt(Me.Height / 2) + 1)
                    e.Graphics.DrawLine(penE, 2, CInt(Me.Height / 2) - 1, 2, CInt(Me.Height / 2) + 2)
                    e.Graphics.DrawLine(penE, 1, CInt(Me.Height / 2) - 2, 1, CInt(Me.Height / 2) + 3)

                Case "ro"

                    e.Graphics.DrawLine(penLine, 3, CInt(Me.Height / 2), 3, CInt(Me.Height / 2) + 1)
                    e.Graphics.DrawLine(penLine, 2, CInt(Me.Height / 2) - 1, 2, CInt(Me.Height / 2) + 2)
                    e.Graphics.DrawLine(penLine, 1, CInt(Me.Height / 2) - 2, 1, CInt(Me.Height / 2) + 3)

            End Select

        Catch ex As Exception

        Finally

            ' Runs whether or not drawing failed; any exception has already been swallowed by the
            ' empty Catch.
            penLine.Dispose()
            penA.Dispose()
            penB.Dispose()
            penC.Dispose()
            penD.Dispose()
            penE.Dispose()

        End Try

    End Sub

    Private Sub telmeBexSplitter_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize

        ' Refresh repaints immediately, so the band and arrow are re-centred on the new midpoint
        ' during the resize.
        Me.Refresh()

    End Sub

End Class
