' Stand-in for DataDynamics ActiveReports, a commercial report engine which can't be had here:
' the report controls (sizes and places in inches, as the report classes set them).
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace DataDynamics.ActiveReports

    Public Enum SizeModes
        Clip = 0
        Stretch = 1
        Zoom = 2
    End Enum

    Public Enum SummaryType
        None = 0
        GrandTotal = 1
        PageCount = 4
    End Enum

    Public Enum SummaryRunning
        None = 0
        Group = 1
        All = 2
    End Enum

    ''' <summary>Base of every control a section holds.</summary>
    Public MustInherit Class ARControl
        Public Property Name As String = ""
        Public Overridable Property Left As Single
        Public Overridable Property Top As Single
        Public Overridable Property Width As Single
        Public Overridable Property Height As Single
        Public Property Visible As Boolean = True
        Public Property Tag As Object

        Public Property Location As PointF
            Get
                Return New PointF(Left, Top)
            End Get
            Set(value As PointF)
                Left = value.X
                Top = value.Y
            End Set
        End Property

        Public Property Size As SizeF
            Get
                Return New SizeF(Width, Height)
            End Get
            Set(value As SizeF)
                Width = value.Width
                Height = value.Height
            End Set
        End Property

        ' Height this control needs to show its content (text controls grow).
        Friend Overridable Function NeededHeight() As Single
            Return Height
        End Function
    End Class

    ''' <summary>Common part of the controls that show text.</summary>
    Public MustInherit Class TextControl
        Inherits ARControl
        Private m_font As Font
        Friend FontName As String = "Arial"
        Friend FontSize As Single = 8
        Friend FontBold As Boolean
        Public Property Alignment As StringAlignment = StringAlignment.Near
        Public Property CanGrow As Boolean = True

        Public Property Font As Font
            Get
                If m_font Is Nothing Then m_font = New Font(FontName, FontSize, If(FontBold, FontStyle.Bold, FontStyle.Regular))
                Return m_font
            End Get
            Set(value As Font)
                m_font = value
                FontName = value.Name
                FontSize = value.SizeInPoints
                FontBold = value.Bold
            End Set
        End Property

        Public MustOverride Property Text As String

        ' Text as printed.
        Friend Overridable ReadOnly Property PrintText As String
            Get
                Return Text
            End Get
        End Property

        Friend Overrides Function NeededHeight() As Single
            If Not CanGrow Then Return Height
            Dim s As String = PrintText
            If String.IsNullOrEmpty(s) Then Return Height
            ' Wrapped height is estimated from FontSize alone: characters per line come from a
            ' fixed per-character width, so FontName and FontBold do not change it, and lines may
            ' break mid-word. ActiveReports instead measures the text with the control's actual
            ' font. For example, a Width of 2 inches at 8 pt gives floor(144 / 4.16) = 34
            ' characters a line, so a 70-character line counts as 3 lines. That is 3 × 8 × 1.2 /
            ' 72 + 0.02 = 0.42 inch.
            Dim perLine As Integer = Math.Max(1, CInt(Math.Floor(Width * 72.0F / (FontSize * 0.52F))))
            Dim lines As Integer = 0
            For Each l As String In s.Replace(vbCr, "").Split(ChrW(10))
                lines += Math.Max(1, CInt(Math.Ceiling(l.Length / perLine)))
            Next
            Return Math.Max(Height, lines * FontSize * 1.2F / 72.0F + 0.02F)
        End Function
    End Class

    Public Class TextBox
        Inherits TextControl
        Private m_value As Object
        Public Property DataField As String = ""
        Public Property OutputFormat As String = ""
        Public Property SummaryType As SummaryType = SummaryType.None
        Public Property SummaryRunning As SummaryRunning = SummaryRunning.None
        Public Property Multiline As Boolean = True

        Public Property Value As Object
            Get
                Return m_value
            End Get
            Set(value As Object)
                m_value = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                If m_value Is Nothing OrElse TypeOf m_value Is DBNull Then Return ""
                If OutputFormat <> "" AndAlso TypeOf m_value Is IFormattable AndAlso Not TypeOf m_value Is String Then
                    Return DirectCast(m_value, IFormattable).ToString(OutputFormat, CultureInfo.CurrentCulture)
                End If
                Return Convert.ToString(m_value, CultureInfo.CurrentCulture)
            End Get
            Set(value As String)
                m_value = value
            End Set
        End Property
    End Class

    Public Class Label
        Inherits TextControl
        Public Overrides Property Text As String = ""
    End Class

    Public Class RichTextBox
        Inherits TextControl
        Private m_text As String = ""
        Public Property DataField As String = ""

        Public Overrides Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = If(value, "")
            End Set
        End Property

        ''' <summary>Setting Html keeps its plain text, which is what prints.</summary>
        Public Property Html As String
            Get
                Return m_html
            End Get
            Set(value As String)
                m_html = If(value, "")
                ' Only the plain text is kept for printing, so bold, colour, font changes and
                ' other markup set through Html are lost, whereas the ActiveReports RichTextBox
                ' renders the formatted content.
                m_text = HtmlToText(m_html)
            End Set
        End Property
        Private m_html As String = ""

        Public Property Value As Object
            Get
                Return m_text
            End Get
            Set(value As Object)
                Text = Convert.ToString(value, CultureInfo.CurrentCulture)
            End Set
        End Property

        Friend Shared Function HtmlToText(html As String) As String
            Dim s As String = Regex.Replace(html, "[\r\n]+", " ")
            s = Regex.Replace(s, "<\s*(br|/p|/div|/li|/tr|/h\d)\s*/?>", vbLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<[^>]*>", "")
            s = System.Net.WebUtility.HtmlDecode(s)
            Return s.Trim()
        End Function
    End Class

    Public Class CheckBox
        Inherits TextControl
        Public Property Checked As Boolean
        Public Overrides Property Text As String = ""
        Friend Overrides ReadOnly Property PrintText As String
            Get
                ' The box itself takes the first 0.15 inch.
                Return Text
            End Get
        End Property
    End Class

    Public Class Line
        Inherits ARControl
        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property LineWeight As Single = 1

        Public Overrides Property Left As Single
            Get
                Return Math.Min(X1, X2)
            End Get
            Set(value As Single)
                Dim d As Single = value - Left
                X1 += d : X2 += d
            End Set
        End Property
        Public Overrides Property Top As Single
            Get
                Return Math.Min(Y1, Y2)
            End Get
            Set(value As Single)
                Dim d As Single = value - Top
                Y1 += d : Y2 += d
            End Set
        End Property
        Public Overrides Property Width As Single
            Get
                Return Math.Abs(X2 - X1)
            End Get
            Set(value As Single)
                If X2 >= X1 Then X2 = X1 + value Else X1 = X2 + value
            End Set
        End Property
        Public Overrides Property Height As Single
            Get
                Return Math.Abs(Y2 - Y1)
            End Get
            Set(value As Single)
                If Y2 >= Y1 Then Y2 = Y1 + value Else Y1 = Y2 + value
            End Set
        End Property
    End Class

    Public Class Shape
        Inherits ARControl
    End Class

    Public Class Picture
        Inherits ARControl
        Public Property Image As Image
        Public Property SizeMode As SizeModes = SizeModes.Clip
    End Class

    ''' <summary>Holds another report, run and printed in this control's place.</summary>
    Public Class SubReport
        Inherits ARControl
        Public Property Report As ActiveReport
    End Class

    Public Class ARControlCollection
        Implements IEnumerable
        Private ReadOnly m_list As New List(Of ARControl)

        Default Public ReadOnly Property Item(index As Integer) As ARControl
            Get
                Return m_list(index)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As ARControl
            Get
                Return m_list.Find(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_list.Count
            End Get
        End Property

        Public Sub Add(control As ARControl)
            m_list.Add(control)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_list.GetEnumerator()
        End Function
    End Class

End Namespace
