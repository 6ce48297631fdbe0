' Stand-in for DataDynamics ActiveReports, a commercial report engine which can't be had here:
' the report base class. LoadLayout reads an .rpx (XML) resource into sections and controls; Run
' raises the events in the engine's order and lays the sections out on pages:
' ReportStart, DataInitialize, then FetchData until EOF with the group, detail and page sections
' (each: Format, BeforePrint, print), the last footers, and ReportEnd once the pages exist.
' Layout form (sizes in inches): <Report Name PrintWidth><PageSettings Orientation PaperWidth
' PaperHeight LeftMargin RightMargin TopMargin BottomMargin/><Sections><Section Type Name Height
' [Visible] [DataField]> then one element per control, named by its type (TextBox, Label, CheckBox,
' RichTextBox, Line, Shape, Picture, SubReport) with Name Left Top Width Height (X1 Y1 X2 Y2 for a
' Line) and optional Text, DataField, OutputFormat, SummaryType, SummaryRunning, FontName, FontSize,
' Bold, Align, Visible. A TextBox with SummaryType PageCount shows the page number when its
' SummaryRunning is All, else the page count.
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports DataDynamics.ActiveReports.Document

Namespace DataDynamics.ActiveReports

    Public Class ReportMargins
        Public Property Left As Single = 0.5F
        Public Property Right As Single = 0.5F
        Public Property Top As Single = 0.5F
        Public Property Bottom As Single = 0.5F
    End Class

    Public Class ReportPageSettings
        Public Property Orientation As PageOrientation = PageOrientation.Portrait
        Public Property PaperWidth As Single = 8.27F
        Public Property PaperHeight As Single = 11.69F
        Public ReadOnly Property Margins As New ReportMargins
    End Class

    Public Class Field
        Public Property Name As String = ""
        Public Property Value As Object
    End Class

    Public Class FieldCollection
        Implements IEnumerable
        Private ReadOnly m_list As New List(Of Field)

        Public Function Add(name As String) As Field
            Dim f As Field = Item(name)
            If f Is Nothing Then
                f = New Field With {.Name = name}
                m_list.Add(f)
            End If
            Return f
        End Function

        Default Public ReadOnly Property Item(name As String) As Field
            Get
                Return m_list.Find(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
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

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_list.GetEnumerator()
        End Function
    End Class

    Public Class ActiveReport
        Implements IDisposable

        Public Class FetchEventArgs
            Inherits EventArgs
            Private m_eof As Boolean = True
            Friend EOFSet As Boolean
            Public Property EOF As Boolean
                Get
                    Return m_eof
                End Get
                Set(value As Boolean)
                    m_eof = value
                    EOFSet = True
                End Set
            End Property
        End Class

        Public Delegate Sub FetchEventHandler(sender As Object, eArgs As FetchEventArgs)

        Public Event ReportStart As EventHandler
        Public Event DataInitialize As EventHandler
        Public Event FetchData As FetchEventHandler
        Public Event ReportEnd As EventHandler

        Public ReadOnly Property Sections As New SectionCollection
        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property Document As New Global.DataDynamics.ActiveReports.Document.Document
        Public ReadOnly Property PageSettings As New ReportPageSettings
        Public Property PrintWidth As Single = 7.27F
        Public Property Name As String = ""
        Private m_pageNumber As Integer

        ''' <summary>Number of the page being laid out (1 on the first).</summary>
        Public ReadOnly Property PageNumber As Integer
            Get
                Return m_pageNumber
            End Get
        End Property

#Region "Layout"
        ''' <summary>Reads the layout held as an embedded resource of the report's assembly.</summary>
        Public Sub LoadLayout(type As Type, resourceName As String)
            Using s As Stream = type.Assembly.GetManifestResourceStream(resourceName)
                If s Is Nothing Then Throw New ArgumentException("Layout resource not found: " & resourceName)
                LoadLayout(s)
            End Using
        End Sub

        ''' <summary>
        ''' Reads only the layout form described at the top of the file, with sizes in inches. The
        ''' real engine's .rpx files hold each control as a Control element with a Type attribute
        ''' and measure in twips. Such a file stops here with the unknown-control FormatException,
        ''' and its numbers would be read as inches.
        ''' </summary>
        Public Sub LoadLayout(stream As Stream)
            Dim doc As New XmlDocument()
            doc.Load(stream)
            Dim root As XmlElement = doc.DocumentElement
            Name = Attr(root, "Name", Name)
            PrintWidth = Num(root, "PrintWidth", PrintWidth)
            Dim ps As XmlElement = TryCast(root.SelectSingleNode("PageSettings"), XmlElement)
            If ps IsNot Nothing Then
                PageSettings.PaperWidth = Num(ps, "PaperWidth", PageSettings.PaperWidth)
                PageSettings.PaperHeight = Num(ps, "PaperHeight", PageSettings.PaperHeight)
                PageSettings.Margins.Left = Num(ps, "LeftMargin", PageSettings.Margins.Left)
                PageSettings.Margins.Right = Num(ps, "RightMargin", PageSettings.Margins.Right)
                PageSettings.Margins.Top = Num(ps, "TopMargin", PageSettings.Margins.Top)
                PageSettings.Margins.Bottom = Num(ps, "BottomMargin", PageSettings.Margins.Bottom)
                PageSettings.Orientation = DirectCast([Enum].Parse(GetType(PageOrientation), Attr(ps, "Orientation", "Portrait")), PageOrientation)
            End If
            Sections.Clear()
            For Each se As XmlElement In root.SelectNodes("Sections/Section")
                Dim sec As Section
                Select Case Attr(se, "Type", "")
                    Case "ReportHeader" : sec = New ReportHeader()
                    Case "ReportFooter" : sec = New ReportFooter()
                    Case "PageHeader" : sec = New PageHeader()
                    Case "PageFooter" : sec = New PageFooter()
                    Case "GroupHeader" : sec = New GroupHeader() With {.DataField = Attr(se, "DataField", "")}
                    Case "GroupFooter" : sec = New GroupFooter()
                    Case "Detail" : sec = New Detail()
                    Case Else : Throw New FormatException("Unknown section type in layout: " & Attr(se, "Type", ""))
                End Select
                sec.Name = Attr(se, "Name", "")
                sec.Height = Num(se, "Height", 0)
                sec.Visible = Attr(se, "Visible", "True") <> "False"
                For Each ce As XmlElement In se.SelectNodes("*")
                    sec.Controls.Add(ReadControl(ce))
                Next
                Sections.Add(sec)
            Next
        End Sub

        Private Shared Function ReadControl(ce As XmlElement) As ARControl
            Dim c As ARControl
            Select Case ce.Name
                Case "TextBox"
                    Dim t As New TextBox()
                    t.DataField = Attr(ce, "DataField", "")
                    t.OutputFormat = Attr(ce, "OutputFormat", "")
                    t.SummaryType = DirectCast([Enum].Parse(GetType(SummaryType), Attr(ce, "SummaryType", "None")), SummaryType)
                    t.SummaryRunning = DirectCast([Enum].Parse(GetType(SummaryRunning), Attr(ce, "SummaryRunning", "None")), SummaryRunning)
                    If ce.HasAttribute("Text") Then t.Text = ce.GetAttribute("Text")
                    c = t
                Case "Label" : c = New Label() With {.Text = Attr(ce, "Text", "")}
                Case "RichTextBox" : c = New RichTextBox() With {.DataField = Attr(ce, "DataField", ""), .Text = Attr(ce, "Text", "")}
                Case "CheckBox" : c = New CheckBox() With {.Text = Attr(ce, "Text", ""), .Checked = Attr(ce, "Checked", "False") = "True"}
                Case "Line"
                    c = New Line() With {.X1 = Num(ce, "X1", 0), .Y1 = Num(ce, "Y1", 0), .X2 = Num(ce, "X2", 0), .Y2 = Num(ce, "Y2", 0)}
                Case "Shape" : c = New Shape()
                Case "Picture" : c = New Picture()
                Case "SubReport" : c = New SubReport()
                Case Else : Throw New FormatException("Unknown control type in layout: " & ce.Name)
            End Select
            c.Name = Attr(ce, "Name", "")
            If Not TypeOf c Is Line Then
                c.Left = Num(ce, "Left", 0) : c.Top = Num(ce, "Top", 0)
                c.Width = Num(ce, "Width", 0) : c.Height = Num(ce, "Height", 0)
            End If
            c.Visible = Attr(ce, "Visible", "True") <> "False"
            Dim tc As TextControl = TryCast(c, TextControl)
            If tc IsNot Nothing Then
                tc.FontName = Attr(ce, "FontName", tc.FontName)
                tc.FontSize = Num(ce, "FontSize", tc.FontSize)
                tc.FontBold = Attr(ce, "Bold", "False") = "True"
                Select Case Attr(ce, "Align", "Left")
                    Case "Right" : tc.Alignment = StringAlignment.Far
                    Case "Center" : tc.Alignment = StringAlignment.Center
                End Select
            End If
            Return c
        End Function

        Private Shared Function Attr(e As XmlElement, name As String, def As String) As String
            Return If(e.HasAttribute(name), e.GetAttribute(name), def)
        End Function

        Private Shared Function Num(e As XmlElement, name As String, def As Single) As Single
            Return If(e.HasAttribute(name), Single.Parse(e.GetAttribute(name), CultureInfo.InvariantCulture), def)
        End Function
#End Region

#Region "Run"
        ' Layout state of a run.
        Private m_page As Page
        Private m_y As Single
        Private m_limit As Single
        Private m_embedded As Boolean
        Private m_dataEnded As Boolean
        Private ReadOnly m_sums As New Dictionary(Of TextBox, Decimal)

        Private Function Find(Of T As Section)() As T
            For Each s As Section In Sections
                If TypeOf s Is T Then Return DirectCast(s, T)
            Next
            Return Nothing
        End Function

        Public Sub Run()
            Run(False)
        End Sub

        ''' <summary>Runs the report: raises its events and fills Document.Pages.</summary>
        Public Sub Run(syncDocument As Boolean)
            RunCore(False)
            Document.RaiseChanged()
        End Sub

        Private Sub RunCore(embedded As Boolean)
            m_embedded = embedded
            m_pageNumber = 0
            m_page = Nothing
            m_dataEnded = False
            m_sums.Clear()
            Document.Pages.Clear()
            Document.Name = Name

            RaiseEvent ReportStart(Me, EventArgs.Empty)
            RaiseEvent DataInitialize(Me, EventArgs.Empty)

            ' Group headers from the outermost in, and their footers paired by nesting.
            Dim all As New List(Of Section)
            For Each s As Section In Sections : all.Add(s) : Next
            Dim headers As List(Of GroupHeader) = all.OfType(Of GroupHeader)().ToList()
            Dim footers As List(Of GroupFooter) = all.OfType(Of GroupFooter)().Reverse().ToList()
            Dim lastValues(headers.Count - 1) As Object

            Dim records As Integer = 0
            Do
                Dim args As New FetchEventArgs()
                RaiseEvent FetchData(Me, args)
                ' A report fed by code that never sets EOF (one record, no data source) prints its detail once.
                If args.EOF AndAlso (records > 0 OrElse args.EOFSet) Then Exit Do
                records += 1
                BindFields()
                Dim breakAt As Integer = headers.Count
                If records = 1 Then
                    NewPage()
                    PrintSection(Find(Of ReportHeader)())
                    breakAt = 0
                Else
                    For i As Integer = 0 To headers.Count - 1
                        If headers(i).DataField <> "" AndAlso Not Object.Equals(FieldValue(headers(i).DataField), lastValues(i)) Then
                            breakAt = i
                            Exit For
                        End If
                    Next
                    For i As Integer = headers.Count - 1 To breakAt Step -1
                        If i < footers.Count Then PrintSection(footers(i))
                    Next
                End If
                For i As Integer = breakAt To headers.Count - 1
                    lastValues(i) = FieldValue(headers(i).DataField)
                    PrintSection(headers(i))
                Next
                PrintSection(Find(Of Detail)())
                If args.EOF Then Exit Do
            Loop
            m_dataEnded = True
            If records = 0 Then
                ' No record: the bound boxes show what the last FetchData left in the fields.
                BindFields()
                NewPage()
                PrintSection(Find(Of ReportHeader)())
                For Each h As GroupHeader In headers : PrintSection(h) : Next
            End If
            For i As Integer = footers.Count - 1 To 0 Step -1
                PrintSection(footers(i))
            Next
            PrintSection(Find(Of ReportFooter)())
            FinishPage()

            ' Page-count boxes show the total on every page once it is known.
            For Each p As Page In Document.Pages
                For Each it As PageItem In p.Items
                    If it.IsPageTotal Then it.Text = Document.Pages.Count.ToString(CultureInfo.CurrentCulture)
                Next
            Next
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        Private Function FieldValue(name As String) As Object
            If String.IsNullOrEmpty(name) Then Return Nothing
            Dim f As Field = Fields(name)
            Return If(f Is Nothing, Nothing, f.Value)
        End Function

        ' Copies the fields into the controls bound to them, and adds to the running totals.
        Private Sub BindFields()
            For Each s As Section In Sections
                For Each c As ARControl In s.Controls
                    Dim t As TextBox = TryCast(c, TextBox)
                    If t IsNot Nothing AndAlso t.DataField <> "" AndAlso Fields(t.DataField) IsNot Nothing Then
                        Dim v As Object = Fields(t.DataField).Value
                        If t.SummaryType = SummaryType.GrandTotal Then
                            Dim sum As Decimal = 0
                            m_sums.TryGetValue(t, sum)
                            Dim d As Decimal
                            If v IsNot Nothing AndAlso Decimal.TryParse(Convert.ToString(v, CultureInfo.CurrentCulture), NumberStyles.Any, CultureInfo.CurrentCulture, d) Then sum += d
                            m_sums(t) = sum
                            t.Value = sum
                        Else
                            t.Value = v
                        End If
                    End If
                    Dim r As RichTextBox = TryCast(c, RichTextBox)
                    If r IsNot Nothing AndAlso r.DataField <> "" AndAlso Fields(r.DataField) IsNot Nothing Then r.Value = Fields(r.DataField).Value
                Next
            Next
        End Sub

        ' Page number boxes: the running one shows this page; the total one is filled once known.
        Private Sub SetPageBoxes(s As Section)
            For Each c As ARControl In s.Controls
                Dim t As TextBox = TryCast(c, TextBox)
                If t IsNot Nothing AndAlso t.SummaryType = SummaryType.PageCount Then
                    If t.SummaryRunning = SummaryRunning.All Then
                        t.Value = m_pageNumber.ToString(CultureInfo.CurrentCulture)
                    ElseIf m_dataEnded Then
                        t.Value = m_pageNumber.ToString(CultureInfo.CurrentCulture)
                    Else
                        t.Value = ""
                    End If
                End If
            Next
        End Sub

        Private Sub NewPage()
            If m_page IsNot Nothing Then FinishPage()
            m_pageNumber += 1
            Dim landscape As Boolean = PageSettings.Orientation = PageOrientation.Landscape
            Dim pw As Single = PageSettings.PaperWidth, ph As Single = PageSettings.PaperHeight
            If landscape = (pw < ph) Then
                Dim t As Single = pw : pw = ph : ph = t
            End If
            Dim m As New ReportMargins With {.Left = PageSettings.Margins.Left, .Right = PageSettings.Margins.Right,
                                             .Top = PageSettings.Margins.Top, .Bottom = PageSettings.Margins.Bottom}
            If m_embedded Then
                m = New ReportMargins With {.Left = 0, .Right = 0, .Top = 0, .Bottom = 0}
                ph = Single.MaxValue
            End If
            m_page = New Page With {.Width = pw, .Height = ph, .Margins = m}
            Document.Pages.Add(m_page)
            m_y = m.Top
            Dim pf As PageFooter = Find(Of PageFooter)()
            m_limit = ph - m.Bottom - If(pf IsNot Nothing AndAlso pf.Visible AndAlso Not m_embedded, pf.Height, 0)
            If Not m_embedded Then PrintSection(Find(Of PageHeader)(), True)
        End Sub

        Private Sub FinishPage()
            Dim pf As PageFooter = Find(Of PageFooter)()
            If pf IsNot Nothing AndAlso Not m_embedded Then
                m_y = m_page.Height - m_page.Margins.Bottom - pf.Height
                PrintSection(pf, True)
            End If
        End Sub

        ' Format, page break when it does not fit, BeforePrint, then the controls go on the page.
        Private Sub PrintSection(s As Section, Optional fixedPlace As Boolean = False)
            If s Is Nothing Then Return
            If TypeOf s Is PageHeader OrElse TypeOf s Is PageFooter Then
                If m_embedded Then Return
            End If
            SetPageBoxes(s)
            s.RaiseFormat()
            If Not s.Visible Then Return
            Dim subs As New Dictionary(Of SubReport, ActiveReport)
            Dim h As Single = Measure(s, subs)
            If Not fixedPlace AndAlso m_y + h > m_limit AndAlso m_y > m_page.Margins.Top + 0.001F Then
                NewPage()
                SetPageBoxes(s)
            End If
            s.RaiseBeforePrint()
            If Not s.Visible Then Return
            h = Measure(s, Nothing)
            Render(s, m_page.Margins.Left, m_y, subs)
            If Not fixedPlace OrElse TypeOf s Is PageHeader Then m_y += h
            s.RaiseAfterPrint()
        End Sub

        ' Height of a section as printed: its own, grown by text that needs more room and by subreports.
        Private Function Measure(s As Section, subs As Dictionary(Of SubReport, ActiveReport)) As Single
            Dim h As Single = s.Height
            For Each c As ARControl In s.Controls
                If Not c.Visible Then Continue For
                Dim need As Single = c.NeededHeight()
                Dim sr As SubReport = TryCast(c, SubReport)
                If sr IsNot Nothing AndAlso sr.Report IsNot Nothing Then
                    If subs IsNot Nothing Then
                        sr.Report.RunCore(True)
                        subs(sr) = sr.Report
                    End If
                    need = Math.Max(c.Height, sr.Report.m_y)
                End If
                If s.CanGrow AndAlso need > c.Height Then h = Math.Max(h, c.Top + need)
            Next
            Return h
        End Function

        Private Sub Render(s As Section, x0 As Single, y0 As Single, subs As Dictionary(Of SubReport, ActiveReport))
            For Each c As ARControl In s.Controls
                If Not c.Visible Then Continue For
                Dim x As Single = x0 + c.Left, y As Single = y0 + c.Top
                If TypeOf c Is Line Then
                    Dim l As Line = DirectCast(c, Line)
                    m_page.Items.Add(New PageItem With {.Kind = ItemKind.Line, .X = x0 + l.X1, .Y = y0 + l.Y1, .W = l.X2 - l.X1, .H = l.Y2 - l.Y1})
                ElseIf TypeOf c Is Shape Then
                    m_page.Items.Add(New PageItem With {.Kind = ItemKind.Box, .X = x, .Y = y, .W = c.Width, .H = c.Height})
                ElseIf TypeOf c Is Picture Then
                    Dim p As Picture = DirectCast(c, Picture)
                    If p.Image IsNot Nothing Then
                        Dim w As Single = c.Width, h As Single = c.Height
                        If p.SizeMode = SizeModes.Clip Then
                            w = Math.Min(w, p.Image.Width / p.Image.HorizontalResolution)
                            h = Math.Min(h, p.Image.Height / p.Image.VerticalResolution)
                        End If
                        m_page.Items.Add(New PageItem With {.Kind = ItemKind.Picture, .X = x, .Y = y, .W = w, .H = h, .Image = p.Image})
                    End If
                ElseIf TypeOf c Is SubReport Then
                    Dim sub1 As ActiveReport = Nothing
                    If subs IsNot Nothing AndAlso subs.TryGetValue(DirectCast(c, SubReport), sub1) Then
                        For Each p As Page In sub1.Document.Pages
                            For Each it As PageItem In p.Items
                                m_page.Items.Add(it.Moved(x, y))
                            Next
                        Next
                    End If
                Else
                    Dim t As TextControl = DirectCast(c, TextControl)
                    Dim tb As TextBox = TryCast(c, TextBox)
                    m_page.Items.Add(New PageItem With {
                        .Kind = If(TypeOf c Is CheckBox, ItemKind.Check, ItemKind.Text),
                        .Checked = TypeOf c Is CheckBox AndAlso DirectCast(c, CheckBox).Checked,
                        .X = x, .Y = y, .W = c.Width, .H = t.NeededHeight(), .Text = t.PrintText,
                        .FontSize = t.FontSize, .Bold = t.FontBold, .Align = t.Alignment,
                        .IsPageTotal = tb IsNot Nothing AndAlso tb.SummaryType = SummaryType.PageCount AndAlso tb.SummaryRunning <> SummaryRunning.All})
                End If
            Next
        End Sub
#End Region

        Public Sub Dispose() Implements IDisposable.Dispose
            Document.Pages.Clear()
        End Sub
    End Class

End Namespace
