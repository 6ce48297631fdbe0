' Stand-in for SpiceLogic's WinForms HTML editor control (SpiceLogic.WinHTMLEditor), which can't be
' had here: a commercial control hosting the Internet Explorer engine. This one keeps the body HTML
' and body style itself and shows the body's text in a plain text box; typing there writes the text
' back as HTML. Bold/Italic/Underline wrap the selected text in tags, lists wrap the body in
' <ol>/<ul>. It raises its own KeyDown/KeyUp (EditorKeyEventArgs), HtmlChanged, SelectionChanged
' and MouseOver events.
Imports System.Net
Imports System.Text.RegularExpressions

Namespace SpiceLogic.WinHTMLEditor

    Public Class HtmlChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class EditorMouseEventArgs
        Inherits EventArgs
    End Class

    Public Class EditorKeyEventArgs
        Inherits EventArgs
        Public ReadOnly Property KeyCode As Keys
        Public ReadOnly Property CtrlKey As Boolean
        Public ReadOnly Property ShiftKey As Boolean
        Public ReadOnly Property AltKey As Boolean
        Public Sub New(e As KeyEventArgs)
            KeyCode = e.KeyCode
            CtrlKey = e.Control
            ShiftKey = e.Shift
            AltKey = e.Alt
        End Sub
    End Class

    Public Class SelectionState
        Private ReadOnly m_editor As HTMLEditor
        Friend Sub New(editor As HTMLEditor)
            m_editor = editor
        End Sub
        Public ReadOnly Property IsOrderedList As Boolean
            Get
                ' The whole body is searched, so this is true whenever any ordered list exists,
                ' wherever the caret is. The real control reports the list state at the selection.
                Return Regex.IsMatch(If(m_editor.BodyHtml, ""), "<ol[\s>]", RegexOptions.IgnoreCase)
            End Get
        End Property
        Public ReadOnly Property IsUnorderedList As Boolean
            Get
                Return Regex.IsMatch(If(m_editor.BodyHtml, ""), "<ul[\s>]", RegexOptions.IgnoreCase)
            End Get
        End Property
    End Class

    Public Class EditorOperations
        Private ReadOnly m_editor As HTMLEditor
        Friend Sub New(editor As HTMLEditor)
            m_editor = editor
        End Sub
        Public Sub Bold()
            m_editor.WrapSelection("b")
        End Sub
        Public Sub Italic()
            m_editor.WrapSelection("i")
        End Sub
        Public Sub Underline()
            m_editor.WrapSelection("u")
        End Sub
        Public Sub Cut()
            m_editor.Box.Cut()
        End Sub
        Public Sub Copy()
            m_editor.Box.Copy()
        End Sub
        Public Sub Paste()
            m_editor.Box.Paste()
        End Sub
        Public Sub Unselect()
            m_editor.Box.SelectionLength = 0
        End Sub
        Public Sub InsertOrderedList()
            m_editor.ToggleList("ol")
        End Sub
        Public Sub InsertUnOrderedList()
            m_editor.ToggleList("ul")
        End Sub
    End Class

    Public Class HTMLEditor
        Inherits UserControl

        Private m_body As String = ""
        Private m_style As String = ""
        Private m_showing As Boolean
        Friend ReadOnly Box As New TextBox With {.Multiline = True, .BorderStyle = BorderStyle.None, .Dock = DockStyle.Fill, .WordWrap = True}

        Public Event HtmlChanged(sender As Object, e As HtmlChangedEventArgs)
        Public Event SelectionChanged(sender As Object, e As EventArgs)
        Public Event MouseOver(sender As Object, e As EditorMouseEventArgs)
        Public Shadows Event KeyDown(sender As Object, e As EditorKeyEventArgs)
        Public Shadows Event KeyUp(sender As Object, e As EditorKeyEventArgs)

        Public ReadOnly Property Operations As EditorOperations
        Public ReadOnly Property SelectionState As SelectionState

        Public Sub New()
            Operations = New EditorOperations(Me)
            SelectionState = New SelectionState(Me)
            BackColor = SystemColors.Window
            Controls.Add(Box)
            AddHandler Box.TextChanged, AddressOf Box_TextChanged
            AddHandler Box.KeyDown, Sub(s, e) RaiseEvent KeyDown(Me, New EditorKeyEventArgs(e))
            AddHandler Box.KeyUp, Sub(s, e)
                                      RaiseEvent KeyUp(Me, New EditorKeyEventArgs(e))
                                      RaiseEvent SelectionChanged(Me, EventArgs.Empty)
                                  End Sub
            AddHandler Box.MouseUp, Sub(s, e) RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            AddHandler Box.MouseEnter, Sub(s, e) RaiseEvent MouseOver(Me, New EditorMouseEventArgs())
            AddHandler Box.GotFocus, Sub(s, e) OnGotFocus(e)
            AddHandler Box.LostFocus, Sub(s, e) OnLostFocus(e)
        End Sub

        Public Overrides ReadOnly Property Focused As Boolean
            Get
                Return MyBase.Focused OrElse Box.Focused
            End Get
        End Property

        ''' <summary>The inner HTML of the body.</summary>
        Public Property BodyHtml As String
            Get
                Return m_body
            End Get
            Set(value As String)
                SetBody(If(value, ""))
            End Set
        End Property

        ''' <summary>The style attribute of the body element.</summary>
        Public Property BodyStyle As String
            Get
                Return m_style
            End Get
            Set(value As String)
                m_style = If(value, "")
                Dim m = Regex.Match(m_style, "(?:^|;)\s*color\s*:\s*([^;]+)", RegexOptions.IgnoreCase)
                Try
                    Box.ForeColor = If(m.Success, ColorTranslator.FromHtml(m.Groups(1).Value.Trim()), SystemColors.WindowText)
                Catch ex As Exception
                End Try
                Dim italic = Regex.IsMatch(m_style, "font-style\s*:\s*italic", RegexOptions.IgnoreCase)
                Box.Font = New Font(Font, If(italic, FontStyle.Italic, FontStyle.Regular))
            End Set
        End Property

        ''' <summary>The whole document; setting it takes the body's style and inner HTML from it.</summary>
        Public Property DocumentHtml As String
            Get
                Return "<HTML><HEAD></HEAD><BODY style=""" & m_style & """>" & m_body & "</BODY></HTML>"
            End Get
            Set(value As String)
                value = If(value, "")
                Dim open = Regex.Match(value, "<body([^>]*)>", RegexOptions.IgnoreCase)
                If Not open.Success Then
                    SetBody(value)
                    Return
                End If
                Dim st = Regex.Match(open.Groups(1).Value, "style\s*=\s*(?:""([^""]*)""|'([^']*)')", RegexOptions.IgnoreCase)
                If st.Success Then BodyStyle = st.Groups(1).Value & st.Groups(2).Value
                Dim rest = value.Substring(open.Index + open.Length)
                Dim close = rest.IndexOf("</body>", StringComparison.OrdinalIgnoreCase)
                SetBody(If(close >= 0, rest.Substring(0, close), rest))
            End Set
        End Property

        Public Function GetPlainText() As String
            Return HtmlToText(m_body)
        End Function

        Public Function GetBodyText() As String
            Return HtmlToText(m_body)
        End Function

        ''' <summary>Replaces the body with the given text (HTML-encoded).</summary>
        Public Sub SetBodyText(text As String)
            SetBody(TextToHtml(If(text, "")))
        End Sub

        ''' <summary>Sets the height to fit the text at the current width.</summary>
        Public Sub AdjustEditorHeight()
            Dim text = Box.Text
            If text = "" Then text = " "
            Dim sz = TextRenderer.MeasureText(text, Box.Font, New Size(Math.Max(10, Box.ClientSize.Width), Integer.MaxValue), TextFormatFlags.WordBreak Or TextFormatFlags.TextBoxControl)
            Height = sz.Height + 6
        End Sub

        Private Sub SetBody(html As String)
            If html = m_body Then Return
            m_body = html
            m_showing = True
            Box.Text = HtmlToText(html)
            m_showing = False
            RaiseEvent HtmlChanged(Me, New HtmlChangedEventArgs())
        End Sub

        Private Sub Box_TextChanged(sender As Object, e As EventArgs)
            If m_showing Then Return
            ' Typing replaces the whole body with the box's encoded text, so tags added by
            ' WrapSelection or ToggleList are lost at the next keystroke. A real HTML editor edits
            ' the document in place and keeps its formatting.
            m_body = TextToHtml(Box.Text)
            RaiseEvent HtmlChanged(Me, New HtmlChangedEventArgs())
        End Sub

        Friend Sub WrapSelection(tag As String)
            Dim sel = Box.SelectedText
            If sel = "" Then Return
            Dim enc = TextToHtml(sel)
            Dim i = m_body.IndexOf(enc, StringComparison.Ordinal)
            If i < 0 Then Return
            ' Tags are only ever added, so Bold on text that is already bold nests a second <b>,
            ' and the first equal run of encoded text in the body is the one wrapped. The browser
            ' engine's bold command toggles the format on the selection itself.
            SetBody(m_body.Substring(0, i) & "<" & tag & ">" & enc & "</" & tag & ">" & m_body.Substring(i + enc.Length))
        End Sub

        Friend Sub ToggleList(tag As String)
            Dim m = Regex.Match(m_body, "^\s*<" & tag & ">(.*)</" & tag & ">\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                SetBody(Regex.Replace(m.Groups(1).Value, "</?li>", "", RegexOptions.IgnoreCase))
            Else
                SetBody("<" & tag & "><li>" & m_body & "</li></" & tag & ">")
            End If
        End Sub

        Private Shared Function HtmlToText(html As String) As String
            Dim s = Regex.Replace(If(html, ""), "<br\s*/?>|</p>|</li>", vbCrLf, RegexOptions.IgnoreCase)
            s = Regex.Replace(s, "<[^>]*>", "")
            Return WebUtility.HtmlDecode(s)
        End Function

        Private Shared Function TextToHtml(text As String) As String
            Return WebUtility.HtmlEncode(text).Replace(vbCrLf, "<BR>").Replace(vbLf, "<BR>")
        End Function
    End Class
End Namespace
