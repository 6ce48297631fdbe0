' Stand-in for DataDynamics ActiveReports, a commercial report engine which can't be had here:
' the rendered document (pages of placed text, lines, boxes and pictures) and its printing.
Imports System.Drawing.Printing
Imports System.Windows.Forms

Namespace DataDynamics.ActiveReports.Document

    Public Enum PageOrientation
        [Default] = 0
        Portrait = 1
        Landscape = 2
    End Enum

    Friend Enum ItemKind
        Text
        Line
        Box
        Check
        Picture
    End Enum

    ''' <summary>One thing placed on a page; places and sizes in inches from the paper's corner.</summary>
    Friend Class PageItem
        Public Kind As ItemKind
        Public X, Y, W, H As Single
        Public Text As String = ""
        Public FontSize As Single = 8
        Public Bold As Boolean
        Public Align As StringAlignment
        Public Checked As Boolean
        Public Image As Image
        Public Color As Color = Color.Black
        Public IsPageTotal As Boolean

        Public Function Moved(dx As Single, dy As Single) As PageItem
            Dim p As PageItem = DirectCast(MemberwiseClone(), PageItem)
            p.X += dx : p.Y += dy
            Return p
        End Function
    End Class

    Public Class Page
        Friend ReadOnly Items As New List(Of PageItem)
        Public Property Width As Single
        Public Property Height As Single
        Public Property Margins As ReportMargins
        Public Property ForeColor As Color = Color.Black

        ''' <summary>Draws a line on the rendered page (inches from the paper's corner).</summary>
        Public Sub DrawLine(x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            Items.Add(New PageItem With {.Kind = ItemKind.Line, .X = x1, .Y = y1, .W = x2 - x1, .H = y2 - y1, .Color = ForeColor})
        End Sub

        Public Sub DrawText(text As String, left As Single, top As Single, width As Single, height As Single)
            Items.Add(New PageItem With {.Kind = ItemKind.Text, .Text = text, .X = left, .Y = top, .W = width, .H = height, .Color = ForeColor})
        End Sub
    End Class

    Public Class PagesCollection
        Implements IEnumerable
        Private ReadOnly m_list As New List(Of Page)

        Default Public ReadOnly Property Item(index As Integer) As Page
            Get
                Return m_list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_list.Count
            End Get
        End Property

        Public Sub Clear()
            m_list.Clear()
        End Sub

        Public Sub Add(p As Page)
            m_list.Add(p)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_list.GetEnumerator()
        End Function
    End Class

    Public Class Document
        Public ReadOnly Property Pages As New PagesCollection
        Public Property Name As String = ""

        ' Raised when a run has filled Pages, so a viewer bound before the run shows them.
        Friend Event Changed As EventHandler
        Friend Sub RaiseChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Prints every page on the default printer, or the one picked in the print dialog.</summary>
        Public Sub Print(showPrintDialog As Boolean, showPrintProgressDialog As Boolean, usePrintingThread As Boolean)
            ' showPrintProgressDialog and usePrintingThread are not read in this stub, so printing
            ' always runs on the calling thread. In ActiveReports these two arguments choose a
            ' progress dialog and a separate printing thread.
            Using pd As New PrintDocument()
                pd.DocumentName = Name
                If showPrintDialog Then
                    Using dlg As New PrintDialog()
                        dlg.Document = pd
                        dlg.AllowSomePages = False
                        If dlg.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                Dim index As Integer = 0
                If Pages.Count > 0 Then pd.DefaultPageSettings.Landscape = Pages(0).Width > Pages(0).Height
                AddHandler pd.PrintPage,
                    Sub(sender As Object, e As PrintPageEventArgs)
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        GdiRenderer.Draw(e.Graphics, Pages(index), 72)
                        index += 1
                        e.HasMorePages = index < Pages.Count
                    End Sub
                If Pages.Count > 0 Then pd.Print()
            End Using
        End Sub
    End Class

    ''' <summary>Draws a page with GDI+; scale is the number of world units to the inch
    ''' (96 for a screen bitmap in pixels, 72 for a printer page in points).</summary>
    Friend NotInheritable Class GdiRenderer
        Public Shared Sub Draw(g As Graphics, page As Page, scale As Single)
            For Each it As PageItem In page.Items
                Dim x As Single = it.X * scale, y As Single = it.Y * scale, w As Single = it.W * scale, h As Single = it.H * scale
                Using pen As New Pen(it.Color, 1)
                    Select Case it.Kind
                        Case ItemKind.Text
                            DrawString(g, it, x, y, w, h, scale)
                        Case ItemKind.Line
                            g.DrawLine(pen, x, y, x + w, y + h)
                        Case ItemKind.Box
                            g.DrawRectangle(pen, x, y, w, h)
                        Case ItemKind.Check
                            Dim b As Single = 0.12F * scale, t As Single = y + 0.02F * scale
                            g.DrawRectangle(pen, x, t, b, b)
                            If it.Checked Then
                                g.DrawLine(pen, x, t, x + b, t + b)
                                g.DrawLine(pen, x + b, t, x, t + b)
                            End If
                            DrawString(g, it, x + 0.17F * scale, y, w - 0.17F * scale, h, scale)
                        Case ItemKind.Picture
                            If it.Image IsNot Nothing Then g.DrawImage(it.Image, x, y, w, h)
                    End Select
                End Using
            Next
        End Sub

        Private Shared Sub DrawString(g As Graphics, it As PageItem, x As Single, y As Single, w As Single, h As Single, scale As Single)
            If String.IsNullOrEmpty(it.Text) Then Return
            Using f As New Font(FontFamily.GenericSansSerif, it.FontSize * scale / 72.0F, If(it.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.World),
                  b As New SolidBrush(it.Color),
                  sf As New StringFormat()
                sf.Alignment = it.Align
                g.DrawString(it.Text, f, b, New RectangleF(x, y, Math.Max(w, 1), Math.Max(h, f.GetHeight(g))), sf)
            End Using
        End Sub
    End Class

End Namespace
