' Stand-in for DataDynamics ActiveReports, a commercial report engine which can't be had here:
' the PDF export (PDFsharp; text, lines, boxes and pictures at their places) and the XLS export
' (a BIFF8 workbook in a compound file written with OpenMcdf, one cell per printed text).
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports DataDynamics.ActiveReports.Document
Imports PdfSharp.Drawing
Imports PdfSharp.Drawing.Layout
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace DataDynamics.ActiveReports.Export.Pdf

    ''' <summary>Gives PDFsharp this machine's DejaVu Sans for every font the report names.</summary>
    Friend Class MachineFontResolver
        Implements IFontResolver
        Private Const Dir As String = "/usr/share/fonts/truetype/dejavu/"

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            ' Every family the report names, Arial included, resolves to DejaVu Sans (bold or
            ' regular; italic is ignored), read from a fixed folder. The exported PDF therefore
            ' never carries the report's own typefaces, as the ActiveReports PDF export does.
            Return New FontResolverInfo(If(isBold, "DejaVuSans-Bold", "DejaVuSans"))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(Path.Combine(Dir, faceName & ".ttf"))
        End Function
    End Class

    Public Class PdfExport
        ''' <summary>
        ''' Version is never read here, so the PDF version that PDFsharp writes does not follow it,
        ''' unlike ActiveReports, where this property selects the PDF version of the output.
        ''' </summary>
        Public Property Version As Integer

        Public Sub Export(document As Global.DataDynamics.ActiveReports.Document.Document, filePath As String)
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New MachineFontResolver()
            Using pdf As New PdfDocument()
                pdf.Info.Title = document.Name
                For Each p As Page In document.Pages
                    Dim pp As PdfPage = pdf.AddPage()
                    pp.Width = XUnit.FromInch(p.Width)
                    pp.Height = XUnit.FromInch(p.Height)
                    Using g As XGraphics = XGraphics.FromPdfPage(pp)
                        For Each it As PageItem In p.Items
                            DrawItem(g, it)
                        Next
                    End Using
                Next
                pdf.Save(filePath)
            End Using
        End Sub

        Private Shared Function Pt(inches As Single) As Double
            Return inches * 72.0
        End Function

        Private Shared Sub DrawItem(g As XGraphics, it As PageItem)
            Dim pen As New XPen(XColor.FromArgb(it.Color.ToArgb()), 0.5)
            Select Case it.Kind
                Case ItemKind.Text
                    DrawText(g, it, it.X, it.W)
                Case ItemKind.Line
                    g.DrawLine(pen, Pt(it.X), Pt(it.Y), Pt(it.X + it.W), Pt(it.Y + it.H))
                Case ItemKind.Box
                    g.DrawRectangle(pen, Pt(it.X), Pt(it.Y), Pt(it.W), Pt(it.H))
                Case ItemKind.Check
                    g.DrawRectangle(pen, Pt(it.X), Pt(it.Y + 0.02F), Pt(0.12F), Pt(0.12F))
                    If it.Checked Then
                        g.DrawLine(pen, Pt(it.X), Pt(it.Y + 0.02F), Pt(it.X + 0.12F), Pt(it.Y + 0.14F))
                        g.DrawLine(pen, Pt(it.X + 0.12F), Pt(it.Y + 0.02F), Pt(it.X), Pt(it.Y + 0.14F))
                    End If
                    DrawText(g, it, it.X + 0.17F, it.W - 0.17F)
                Case ItemKind.Picture
                    Using ms As New MemoryStream()
                        it.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                        ms.Position = 0
                        Using xi As XImage = XImage.FromStream(ms)
                            g.DrawImage(xi, Pt(it.X), Pt(it.Y), Pt(it.W), Pt(it.H))
                        End Using
                    End Using
            End Select
        End Sub

        Private Shared Sub DrawText(g As XGraphics, it As PageItem, x As Single, w As Single)
            If String.IsNullOrEmpty(it.Text) Then Return
            Dim font As New XFont("Arial", Math.Max(it.FontSize, 1), If(it.Bold, XFontStyleEx.Bold, XFontStyleEx.Regular))
            Dim tf As New XTextFormatter(g)
            Select Case it.Align
                Case StringAlignment.Far : tf.Alignment = XParagraphAlignment.Right
                Case StringAlignment.Center : tf.Alignment = XParagraphAlignment.Center
                Case Else : tf.Alignment = XParagraphAlignment.Left
            End Select
            Dim rect As New XRect(Pt(x), Pt(it.Y), Math.Max(Pt(w), 4), Math.Max(Pt(it.H), it.FontSize * 1.3))
            tf.DrawString(it.Text, font, New XSolidBrush(XColor.FromArgb(it.Color.ToArgb())), rect, XStringFormats.TopLeft)
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Export.Xls

    ''' <summary>Writes the printed text of every page as cells of one worksheet: a row per line of
    ''' text (pages one under another), a column per distinct left edge.</summary>
    Public Class XlsExport
        ''' <summary>
        ''' UseCellMerging is never read, so no cells are merged whatever its value, while in the
        ''' ActiveReports XLS export setting it turns cell merging on.
        ''' </summary>
        Public Property UseCellMerging As Boolean
        Public Property RemoveVerticalSpace As Boolean
        Public Property MinColumnWidth As Single = 0.4F
        Public Property MinRowHeight As Single = 0.05F

        Public Sub Export(document As Global.DataDynamics.ActiveReports.Document.Document, filePath As String)
            ' Gather text items with their place on one tall sheet.
            Dim cells As New List(Of Tuple(Of Single, Single, String))
            Dim offset As Single = 0
            For Each p As Page In document.Pages
                For Each it As PageItem In p.Items
                    If (it.Kind = ItemKind.Text OrElse it.Kind = ItemKind.Check) AndAlso Not String.IsNullOrEmpty(it.Text) Then
                        cells.Add(Tuple.Create(offset + it.Y, it.X, it.Text))
                    End If
                Next
                offset += p.Height
            Next
            Dim rows As List(Of Single) = Bands(cells.Select(Function(c) c.Item1), MinRowHeight)
            Dim cols As List(Of Single) = Bands(cells.Select(Function(c) c.Item2), MinColumnWidth)
            Dim grid As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, String))
            For Each c In cells
                Dim r As Integer = BandOf(rows, c.Item1), k As Integer = BandOf(cols, c.Item2)
                If Not grid.ContainsKey(r) Then grid(r) = New SortedDictionary(Of Integer, String)
                grid(r)(k) = If(grid(r).ContainsKey(k), grid(r)(k) & " ", "") & c.Item3
            Next
            ' Rows keep their distance unless vertical space is removed.
            Dim rowIndex As New Dictionary(Of Integer, Integer)
            Dim n As Integer = 0
            For Each r As Integer In grid.Keys
                rowIndex(r) = If(RemoveVerticalSpace, n, r)
                n += 1
            Next
            Dim sheet As Byte() = SheetStream(grid, rowIndex, cols.Count)
            WriteWorkbook(filePath, sheet)
        End Sub

        ' Groups positions closer than minGap into one band; returns each band's start.
        Private Shared Function Bands(values As IEnumerable(Of Single), minGap As Single) As List(Of Single)
            Dim result As New List(Of Single)
            For Each v As Single In values.OrderBy(Function(x) x)
                If result.Count = 0 OrElse v - result(result.Count - 1) >= minGap Then result.Add(v)
            Next
            Return result
        End Function

        Private Shared Function BandOf(bands As List(Of Single), v As Single) As Integer
            Dim i As Integer = 0
            While i + 1 < bands.Count AndAlso bands(i + 1) <= v
                i += 1
            End While
            Return i
        End Function

        Private Shared Sub Rec(w As BinaryWriter, id As Integer, data As Byte())
            w.Write(CUShort(id))
            w.Write(CUShort(data.Length))
            w.Write(data)
        End Sub

        Private Shared Function Bytes(ParamArray parts As Object()) As Byte()
            Using ms As New MemoryStream(), w As New BinaryWriter(ms)
                For Each o As Object In parts
                    Select Case True
                        Case TypeOf o Is UShort : w.Write(CUShort(o))
                        Case TypeOf o Is UInteger : w.Write(CUInt(o))
                        Case TypeOf o Is Byte : w.Write(CByte(o))
                        Case TypeOf o Is Double : w.Write(CDbl(o))
                        Case TypeOf o Is Byte() : w.Write(DirectCast(o, Byte()))
                    End Select
                Next
                Return ms.ToArray()
            End Using
        End Function

        Private Shared Function Bof(kind As UShort) As Byte()
            Return Bytes(CUShort(&H600), kind, CUShort(&HDBB), CUShort(&H7CC), 0UI, 6UI)
        End Function

        Private Shared Function SheetStream(grid As SortedDictionary(Of Integer, SortedDictionary(Of Integer, String)),
                                            rowIndex As Dictionary(Of Integer, Integer), colCount As Integer) As Byte()
            Using ms As New MemoryStream(), w As New BinaryWriter(ms)
                Dim lastRow As Integer = If(rowIndex.Count = 0, 0, rowIndex.Values.Max() + 1)
                Rec(w, &H809, Bof(&H10))
                Rec(w, &H200, Bytes(0UI, CUInt(lastRow), CUShort(0), CUShort(Math.Max(colCount, 1)), CUShort(0)))
                For Each r In grid
                    For Each c In r.Value
                        Dim row As UShort = CUShort(Math.Min(rowIndex(r.Key), 65535))
                        Dim d As Double
                        Dim text As String = c.Value
                        If Double.TryParse(text, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then
                            Rec(w, &H203, Bytes(row, CUShort(c.Key), CUShort(15), d))
                        Else
                            If text.Length > 4000 Then text = text.Substring(0, 4000)
                            Rec(w, &H204, Bytes(row, CUShort(c.Key), CUShort(15), CUShort(text.Length), CByte(1), Encoding.Unicode.GetBytes(text)))
                        End If
                    Next
                Next
                Rec(w, &H23E, Bytes(CUShort(&H6B6), CUShort(0), CUShort(0), CUShort(64), CUShort(0), CUShort(0), CUShort(0), 0UI))
                Rec(w, &HA, New Byte() {})
                Return ms.ToArray()
            End Using
        End Function

        ' Workbook globals (fonts, the 16 style formats and one cell format, the sheet) then the sheet.
        Private Shared Sub WriteWorkbook(filePath As String, sheet As Byte())
            Using ms As New MemoryStream(), w As New BinaryWriter(ms)
                Rec(w, &H809, Bof(5))
                Rec(w, &H42, Bytes(CUShort(1200)))
                Rec(w, &H3D, Bytes(CUShort(0), CUShort(0), CUShort(&H4000), CUShort(&H2000), CUShort(&H38), CUShort(0), CUShort(0), CUShort(1), CUShort(600)))
                Dim fontName As Byte() = Encoding.ASCII.GetBytes("Arial")
                For i As Integer = 1 To 5
                    Rec(w, &H31, Bytes(CUShort(200), CUShort(0), CUShort(&H7FFF), CUShort(400), CUShort(0), CByte(0), CByte(0), CByte(0), CByte(0),
                                       CByte(fontName.Length), CByte(0), fontName))
                Next
                For i As Integer = 0 To 15
                    Rec(w, &HE0, Bytes(CUShort(0), CUShort(0), CUShort(&HFFF5), CByte(&H20), CByte(0), CByte(0), CByte(&HF4), 0UI, 0UI, CUShort(&H20C0)))
                Next
                Rec(w, &HE0, Bytes(CUShort(0), CUShort(0), CUShort(1), CByte(&H20), CByte(0), CByte(0), CByte(0), 0UI, 0UI, CUShort(&H20C0)))
                Rec(w, &H293, Bytes(CUShort(&H8000), CByte(0), CByte(&HFF)))
                Dim sheetName As Byte() = Encoding.ASCII.GetBytes("Sheet1")
                Dim boundPos As Long = ms.Position
                Rec(w, &H85, Bytes(0UI, CUShort(0), CByte(sheetName.Length), CByte(0), sheetName))
                Rec(w, &HA, New Byte() {})
                Dim sheetPos As UInteger = CUInt(ms.Position)
                w.Write(sheet)
                ms.Position = boundPos + 4
                w.Write(sheetPos)
                Using root = OpenMcdf.RootStorage.Create(filePath)
                    Using s = root.CreateStream("Workbook")
                        Dim data As Byte() = ms.ToArray()
                        ' Short streams sit in the mini stream; pad to a normal stream as Excel expects.
                        s.Write(data, 0, data.Length)
                        If data.Length < 4096 Then s.Write(New Byte(4096 - data.Length - 1) {}, 0, 4096 - data.Length)
                    End Using
                End Using
            End Using
        End Sub
    End Class

End Namespace
