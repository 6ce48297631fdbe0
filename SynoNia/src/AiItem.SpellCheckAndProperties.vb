' A Windows Forms user control for one item: a number, a type drop-down, HTML title and
' description editors, and omission and addition amounts. The spell check cuts each editor's body
' HTML into tag and text tokens and sends only the text runs to AxSpellicanCtrl1. It then rebuilds
' the HTML and writes it back, doing the title first and then the body. The title and description
' properties switch between a grey placeholder and real content, using TrimHTML and TrimHTML2 to
' strip the body wrapper. m_blnIsIssued locks the inputs and stops Dirty events, and
' m_blnLoadComplete and tmrPopulate keep Dirty from firing while the item is still being filled.
Imports SpiceLogic.WinHTMLEditor

Partial Public Class AiItem
    Inherits System.Windows.Forms.UserControl

#Region "Private members"
    Private m_strItemTitle As String = ""
    Private m_strItemDescription As String = ""
    Private m_blnLoadComplete As Boolean = False
    Private m_blnHasScrollbar As Boolean = False
    Private m_blnIsSelected As Boolean = False
    Private m_strOriginalTitle As String = ""
    Private m_strOriginalBody As String = ""
    Private m_strOriginalTitleHTML As String = ""
    Private m_strOriginalBodyHTML As String = ""
    Private m_blnDragEventTitle As Boolean = False
    Private m_blnDragEventBody As Boolean = False
    Private m_objItemTypes As New DataTable
    ''' <summary>
    ''' Set by the constructor to the title and description it is given; the constructor itself does
    ''' not write them into the editors.
    ''' </summary>
    Private m_strOriginalTimerTitle As String = ""
    Private m_strOriginalTimerDescription As String = ""
    Private m_ttToolTip As ToolTip
    ''' <summary>
    ''' Grey italic look for the "Title" and "Description" placeholders; it keeps the same size,
    ''' margin and border as the content style, so switching changes only colour and slant.
    ''' </summary>
    Private m_strNoContentStyle As String = "FONT-SIZE: x-small; MARGIN: 2px 0px 0px; OVERFLOW: visible; FONT-FAMILY: 'Arial' ; FONT-STYLE:Italic; Color:Gray; BORDER-RIGHT: gainsboro 1px solid; BORDER-TOP: gainsboro 1px solid; BORDER-LEFT: gainsboro 1px solid; BORDER-BOTTOM: gainsboro 1px solid;"
    Private m_strWithContentStyle As String = "FONT-SIZE: x-small; MARGIN: 2px 0px 0px; OVERFLOW: visible; FONT-FAMILY: 'Arial'; FONT-STYLE:Normal; Color:Black; BORDER-RIGHT: gainsboro 1px solid; BORDER-TOP: gainsboro 1px solid; BORDER-LEFT: gainsboro 1px solid; BORDER-BOTTOM: gainsboro 1px solid;"
#End Region
#Region "Public Events"

#End Region
#Region "spell check"


#Region "spell check v1 uses rich text control"
    ''' <summary>
    ''' Returns True to go on to the next editor and False when the user cancelled. The method
    ''' attaches the checker to this editor, splits the body into tokens and checks each text token.
    ''' It then joins the results and replaces the editor's document with them.
    ''' </summary>
    Private Function DoSpellCheckOnElement(win As SpiceLogic.WinHTMLEditor.HTMLEditor) As Boolean
        ' DoSpellCheckOnElement = True == keep looking
        ' DoSpellCheckOnElement = False == stop / finish scrolling

        Dim strHTML As String
        Dim strHTMLItems() As String
        Dim strResult() As String
        Dim intCounter As Integer

        ' The checker is attached and initialized on every call, so the title and the body each
        ' get their own attach before checking.
        Me.AxSpellicanCtrl1.AttachWindow(win.Handle.ToInt32)
        Me.AxSpellicanCtrl1.Visible = True
        Me.AxSpellicanCtrl1.Initialize("")
        strHTML = win.BodyHtml

        If strHTML Is Nothing Then
            ' A body of Nothing counts as nothing to check, so DoSpellCheck still moves on to the
            ' next editor.
            DoSpellCheckOnElement = True
        Else
            ' Spaces become &nbsp; before the tag markers are added, so the later split on spaces
            ' only breaks around tags. A tag with attributes stays one token, and so does a run of
            ' words. For example, <b>red car</b> becomes " <b> red&nbsp;car </b> ", which splits
            ' into "<b>", "red&nbsp;car" and "</b>".
            strHTML = strHTML.Replace(" ", "&nbsp;")
            strHTML = strHTML.Replace("<", " <")
            strHTML = strHTML.Replace(">", "> ")
            ' Adjacent tags such as "</b><i>" become ">  <" after the two marker steps; collapsing
            ' that to one space keeps an empty token from appearing between them.
            strHTML = strHTML.Replace(">  <", "> <")


            ' Removes the marker space before a leading tag and after a trailing tag, so the split
            ' does not produce an empty first or last token.
            strHTML = strHTML.Trim

            strHTMLItems = strHTML.Split(" "c)
            ' strResult holds one entry per token, in the same order, so the join below rebuilds
            ' the body in place.
            ReDim strResult(strHTMLItems.GetUpperBound(0))

            For intCounter = 0 To strHTMLItems.GetUpperBound(0)

                ' This turns the run back into plain spaces before it is checked, so CheckSpelling
                ' sees "red car" rather than the entity. Any &nbsp; that was already in the body
                ' is turned into a space as well.
                strHTMLItems(intCounter) = strHTMLItems(intCounter).Replace("&nbsp;", " ")
                strHTMLItems(intCounter) = strHTMLItems(intCounter).Replace(" <", "<")
                strHTMLItems(intCounter) = strHTMLItems(intCounter).Replace("> ", ">")


                'skip words starting with < and ending with >
                If strHTMLItems(intCounter).StartsWith("<") And strHTMLItems(intCounter).EndsWith(">") Then
                    ' Tag tokens are copied as they are, so markup and attributes never reach the
                    ' checker.
                    strResult(intCounter) = strHTMLItems(intCounter)
                ElseIf strHTMLItems(intCounter) = "" Then
                    ' An empty token, as from a body that is an empty string, becomes a single
                    ' space, because the unset entry is Nothing and Nothing & " " gives " ".
                    strResult(intCounter) = strResult(intCounter) & " "

                Else
                    ' A whole run of text between two tags goes to the checker in one call, and
                    ' whatever it returns replaces the run.
                    strResult(intCounter) = Me.AxSpellicanCtrl1.CheckSpelling(strHTMLItems(intCounter))
                End If

            Next
            strHTML = ""

            For intCounter = 0 To strResult.GetUpperBound(0)

                If strResult(intCounter) <> " " Then
                    If strResult(intCounter).EndsWith(" ") Then
                        strResult(intCounter) = strResult(intCounter).Substring(0, strResult(intCounter).Length)

                    End If

                End If

                ' Tokens are joined with no separator, and the spaces inside them are protected as
                ' &nbsp; until the whole string is turned back just before it is written.
                strResult(intCounter) = strResult(intCounter).Replace(" ", "&nbsp;")
                strHTML = strHTML & strResult(intCounter)
            Next


            ' Cancellation is read only after every token was sent. When it is set, the rebuilt
            ' HTML is not written back and False stops DoSpellCheck before the next editor.
            If Me.AxSpellicanCtrl1.WasCancelled = True Then
                DoSpellCheckOnElement = False
            Else
                ' Every &nbsp; in the joined string becomes a plain space, including the ones that
                ' protected spaces while the tokens were joined.
                strHTML = strHTML.Replace("&nbsp;", " ")
                ' The whole document is replaced by one BODY that carries the content look inline.
                ' Anything that sat outside the old body is not carried over, because only
                ' BodyHtml was read.
                win.DocumentHtml = "<BODY style=""BORDER-RIGHT: gainsboro 1px solid; BORDER-TOP: gainsboro 1px solid; FONT-SIZE: x-small; MARGIN: 2px 0px 0px; OVERFLOW: visible; BORDER-LEFT: gainsboro 1px solid; COLOR: black; BORDER-BOTTOM: gainsboro 1px solid; FONT-STYLE: normal; FONT-FAMILY: 'Arial'"">" & strHTML & "</BODY>"

                strHTML = strHTML.Replace("&nbsp;", " ")
                DoSpellCheckOnElement = True
            End If


        End If
    End Function
    ''' <summary>
    ''' Checks the title and then the body. It returns False if either pass was cancelled and True
    ''' when both finish. An exception from either pass ends the check, and the function then
    ''' returns False, the Boolean default.
    ''' </summary>
    Public Function DoSpellCheck() As Boolean
        Try
            If DoSpellCheckOnElement(rtfTitle) = False Then
                DoSpellCheck = False
                Exit Function
            End If
            If DoSpellCheckOnElement(rtfBody) = False Then
                DoSpellCheck = False
                Exit Function
            End If

            DoSpellCheck = True
        Catch ex As Exception

        End Try
    End Function

#End Region
#End Region
#Region "Public Members"

    Public IsShown As Boolean = False


#End Region

    ''' <summary>
    ''' Arguments are passed ByRef but are only read. Title and description go to the timer fields
    ''' instead of the editors, and the timer is started. The amounts are formatted into their
    ''' boxes, and a new item is shown highlighted.
    ''' </summary>
    Public Sub New(ByRef sNumber As String, ByRef sItemType As String, ByRef sItemTitle As String, ByRef sItemDescription As String, ByRef decOmit As Decimal, ByRef decAdd As Decimal, ByRef dtTypes As DataTable, Optional ByVal isFormIssued As Boolean = False, Optional ByVal isNewItem As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Right alignment is set here, before the amounts are written at the end of the
        ' constructor.
        rtfOmit.SelectionAlignment = HorizontalAlignment.Right
        rtfAdd.SelectionAlignment = HorizontalAlignment.Right

        ' Stored early because the change and validation handlers read it.
        m_blnIsIssued = isFormIssued
        ' Add any initialization after the InitializeComponent() call.
        rtfNumber.Text = sNumber

        ' While the timer is enabled, AnyEditableControl_TextChanged ignores HtmlChanged, so
        ' editor changes during this period do not mark the item dirty.
        tmrPopulate.Interval = 500
        tmrPopulate.Enabled = True

        m_strOriginalTimerTitle = sItemTitle
        m_strOriginalTimerDescription = sItemDescription


        'set up the types
        If Not sItemType Is Nothing Then

            ' STR_NONE goes first so the ItemType setter can also select "none"; after it, only
            ' column 0 of each type row is listed.
            Me.cmbType.Items.Add(STR_NONE)
            For Each objRow As DataRow In dtTypes.Rows
                Me.cmbType.Items.Add(objRow.Item(0))
            Next
            ' The setter selects an exact text match; a type that is not in the list leaves the
            ' selection unchanged.
            Me.ItemType = sItemType
        Else
            ' With no type given, the list is not filled from dtTypes here.
            SetInitialItemType()
        End If

        ' For example, 1234.5 is shown as "1,234.50".
        rtfOmit.Text = FormatValue(decOmit)
        rtfAdd.Text = FormatValue(decAdd)
        If isNewItem Then
            HighlightMe(True)
        End If

    End Sub

#Region "Properties"
    'Note this function can NOT be tied into the number changed event
    'to automatically highlight number changes because when an item is deleted
    'all of the number's change automatically.  As an item is added and a cur
    'has not yet been renumbered, the onchange event fires, seeing changes and marking them dirty.
    'Added when script caused the number to change to mark the form dirty.
    Public Property IsDirty() As Boolean
        Get
            Return m_blnIsDirty
        End Get
        Set(ByVal Value As Boolean)
            m_blnIsDirty = Value
        End Set
    End Property

    Public Property ItemNumber() As String
        Get
            ' The "No." placeholder and Nothing both read as an empty number.
            If rtfNumber.Text Is Nothing OrElse rtfNumber.Text = "No." Then
                Return ""
            Else
                Return rtfNumber.Text
            End If

        End Get
        Set(ByVal value As String)
            rtfNumber.Text = value

        End Set
    End Property

    Public Property ItemType() As String
        Get
            ' The initial placeholder text reads as STR_NONE, so an untouched type and an explicit
            ' "none" look the same to callers.
            If cmbType.Text = STR_INITIAL_TYPE_TEXT Then
                Return STR_NONE
            Else
                Return cmbType.Text
            End If
        End Get
        Set(ByVal value As String)
            ' Linear search by ToString with a case-sensitive compare; the first matching entry
            ' wins.
            For intIndex As Integer = 0 To cmbType.Items.Count - 1

                If value = cmbType.Items(intIndex).ToString Then
                    cmbType.SelectedIndex = intIndex
                    Return

                End If

            Next

        End Set

    End Property

    Public Property ItemTitle() As String
        Get
            ' A title whose plain text is exactly "Title" is taken as the placeholder and reads as
            ' "". Otherwise the body HTML is returned with leading and trailing spaces and &nbsp;
            ' trimmed inside the body tag.
            If rtfTitle.GetPlainText Is Nothing OrElse rtfTitle.GetPlainText.Trim = "Title" Then
                Return ""
            Else
                Return Me.TrimHTML(rtfTitle.BodyHtml)
            End If

        End Get
        Set(ByVal value As String)
            ' Nothing or "" shows the grey placeholder. Other values are reduced by TrimHTML2 to
            ' the inner body content before being assigned, and the height is then recalculated
            ' for either case.
            If String.IsNullOrEmpty(value) Then
                Me.rtfTitle.BodyStyle = m_strNoContentStyle
                Me.rtfTitle.SetBodyText("Title")
            Else
                Me.rtfTitle.BodyStyle = m_strWithContentStyle
                Me.rtfTitle.BodyHtml = Me.TrimHTML2(value)
            End If

            Me.rtfTitle.AdjustEditorHeight()

        End Set

    End Property
    Public Property ItemDescription() As String
        Get
            ' Same rules as ItemTitle, with "Description" as the placeholder text.
            If rtfBody.GetPlainText Is Nothing OrElse rtfBody.GetPlainText.Trim = "Description" Then
                Return ""
            Else
                Return Me.TrimHTML(rtfBody.BodyHtml)
            End If

        End Get
        Set(ByVal value As String)
            If String.IsNullOrEmpty(value) Then
                Me.rtfBody.BodyStyle = m_strNoContentStyle
                Me.rtfBody.SetBodyText("Description")
            Else
                Me.rtfBody.BodyStyle = m_strWithContentStyle
                Me.rtfBody.BodyHtml = TrimHTML2(value)
            End If
            Me.rtfBody.AdjustEditorHeight()
        End Set

    End Property

    ''' <summary>
    ''' The search runs on an upper-case copy, so it matches any case, but the tag is cut from the
    ''' original string. For example, "&lt;html&gt;&lt;Body class=x&gt;hi" gives "&lt;Body
    ''' class=x&gt;". It returns "" when there is no body tag, and also when no "&gt;" follows it,
    ''' because IndexOf gives -1 and the length becomes 0.
    ''' </summary>
    Public Function GetOpenBodyTag(ByVal rstrHTML As String) As String
        Dim intOpenBodyTagStartPoint As Integer
        Dim intLength As Integer
        Dim strOpenBodyTagAndContent As String
        Dim strOpenBodyTag As String = ""

        If Not String.IsNullOrEmpty(rstrHTML) AndAlso rstrHTML.ToUpper.Contains("<BODY") Then
            intOpenBodyTagStartPoint = rstrHTML.ToUpper.IndexOf("<BODY")
            If intOpenBodyTagStartPoint <> -1 Then
                intLength = rstrHTML.Length - intOpenBodyTagStartPoint
                strOpenBodyTagAndContent = rstrHTML.Substring(intOpenBodyTagStartPoint, intLength)
                strOpenBodyTag = strOpenBodyTagAndContent.Substring(0, strOpenBodyTagAndContent.IndexOf(">") + 1)
            End If
        End If

        GetOpenBodyTag = strOpenBodyTag
    End Function

    ''' <summary>
    ''' Returns the index just after the "&gt;" of the first body tag, or 0 if there is none. For
    ''' "&lt;html&gt;&lt;body&gt;x", "&lt;body" starts at 6 and its "&gt;" is 5 further, so the
    ''' result is 6 + 5 + 1 = 12, the index of "x".
    ''' </summary>
    Public Function GetOpenBodyTagEndPoint(ByVal rstrHTML As String) As Integer
        Dim intOpenBodyTagStartPoint As Integer
        Dim intLength As Integer
        Dim strOpenBodyTagAndContent As String
        Dim intOpenBodyTagEndPoint As Integer = 0

        If Not String.IsNullOrEmpty(rstrHTML) AndAlso rstrHTML.ToUpper.Contains("<BODY") Then
            intOpenBodyTagStartPoint = rstrHTML.ToUpper.IndexOf("<BODY")
            If intOpenBodyTagStartPoint <> -1 Then
                intLength = rstrHTML.Length - intOpenBodyTagStartPoint
                strOpenBodyTagAndContent = rstrHTML.Substring(intOpenBodyTagStartPoint, intLength)
                intOpenBodyTagEndPoint = intOpenBodyTagStartPoint + strOpenBodyTagAndContent.IndexOf(">") + 1
            End If
        End If

        GetOpenBodyTagEndPoint = intOpenBodyTagEndPoint
    End Function

    ''' <summary>
    ''' Looks only at a string that begins with "&lt;P" in any case, so the start is always 0 and
    ''' the result is the index after the first "&gt;". For example, "&lt;p&gt;abc" gives 3.
    ''' "&lt;PRE&gt;" also matches.
    ''' </summary>
    Public Function GetPTagEndPoint(ByVal rstrHTML As String) As Integer
        Dim intOpenPTagStartPoint As Integer
        Dim intLength As Integer
        Dim strOpenPTagAndContent As String
        Dim intOpenPTagEndPoint As Integer = 0

        If Not String.IsNullOrEmpty(rstrHTML) AndAlso rstrHTML.ToUpper.StartsWith("<P") Then
            intOpenPTagStartPoint = rstrHTML.ToUpper.IndexOf("<P")
            If intOpenPTagStartPoint <> -1 Then
                intLength = rstrHTML.Length - intOpenPTagStartPoint
                strOpenPTagAndContent = rstrHTML.Substring(intOpenPTagStartPoint, intLength)
                intOpenPTagEndPoint = intOpenPTagStartPoint + strOpenPTagAndContent.IndexOf(">") + 1
            End If
        End If

        GetPTagEndPoint = intOpenPTagEndPoint
    End Function

    ''' <summary>
    ''' Strips spaces and &amp;nbsp; just inside the body tags and returns the input unchanged when
    ''' there is no body tag. The &amp;nbsp; removals loop because one Replace pass turns
    ''' "&lt;BODY&gt;&amp;nbsp;&amp;nbsp;" only into "&lt;BODY&gt;&amp;nbsp;". A plain space is
    ''' removed once on each side, and the closing tag is matched only as upper-case
    ''' "&lt;/BODY&gt;".
    ''' </summary>
    Public Function TrimHTML(ByVal rstrHTML As String) As String
        Dim strHTML As String
        Dim strOpenBodyTag As String

        strHTML = rstrHTML

        strOpenBodyTag = GetOpenBodyTag(rstrHTML)
        If Not String.IsNullOrEmpty(strOpenBodyTag) Then
            strHTML = strHTML.Replace(strOpenBodyTag & " ", strOpenBodyTag)
            Do While strHTML.Contains(strOpenBodyTag & "&nbsp;")
                strHTML = strHTML.Replace(strOpenBodyTag & "&nbsp;", strOpenBodyTag)
            Loop
            ' The newline goes before the space step, so "x \r\n</BODY>" ends as "x</BODY>".
            strHTML = strHTML.Replace(vbNewLine & "</BODY>", "</BODY>")
            strHTML = strHTML.Replace(" </BODY>", "</BODY>")
            Do While strHTML.Contains("&nbsp;</BODY>")
                strHTML = strHTML.Replace("&nbsp;</BODY>", "</BODY>")
            Loop
        End If

        TrimHTML = strHTML
    End Function

    ''' <summary>
    ''' Returns only the inner body content. For example, "&lt;BODY style=x&gt;&amp;nbsp;Hi
    ''' &lt;/BODY&gt;&lt;/HTML&gt;" is trimmed to "&lt;BODY
    ''' style=x&gt;Hi&lt;/BODY&gt;&lt;/HTML&gt;", cut after the opening tag, and stripped of closing
    ''' tags to give "Hi".
    ''' </summary>
    Public Function TrimHTML2(ByVal rstrHTML As String) As String
        Dim strHTML As String
        Dim intOpenBodyTagEndPoint As Integer

        strHTML = TrimHTML(rstrHTML)
        ' TrimHTML hands back Nothing unchanged, so Nothing is turned into "" before the string
        ' calls below.
        If strHTML Is Nothing Then strHTML = ""
        intOpenBodyTagEndPoint = GetOpenBodyTagEndPoint(strHTML)
        If intOpenBodyTagEndPoint > 0 Then
            ' Everything before the body's content, including any head, is dropped here.
            strHTML = strHTML.Substring(intOpenBodyTagEndPoint, strHTML.Length - intOpenBodyTagEndPoint)
        End If

        'final trim to remove closing body/head/html tags
        strHTML = strHTML.Replace("</BODY>", "")
        strHTML = strHTML.Replace("</BODY>", "")
        strHTML = strHTML.Replace("</HEAD>", "")
        strHTML = strHTML.Replace("</HTML>", "")

        TrimHTML2 = strHTML


    End Function
    ''' <summary>
    ''' Text that CDec cannot convert returns Nothing, which for Decimal is 0, so a bad entry reads
    ''' as zero. The setter writes the plain Decimal text without FormatValue's pattern, so 5 shows
    ''' as "5".
    ''' </summary>
    Public Property ItemAddition() As Decimal
        Get
            Try
                Return CDec(rtfAdd.Text)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Decimal)
            rtfAdd.Text = value
        End Set

    End Property
    Public Property ItemOmission() As Decimal
        Get
            Try
                Return CDec(rtfOmit.Text)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As Decimal)
            rtfOmit.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the raw box text; the Catch returns 0, which becomes the string "0".
    ''' </summary>
    Public ReadOnly Property sItemAddition() As String
        Get
            Try
                Return rtfAdd.Text
            Catch ex As Exception

                Return 0
            End Try
        End Get

    End Property

    Public ReadOnly Property sItemOmission() As String
        Get
            Try
                Return rtfOmit.Text
            Catch ex As Exception
                Return 0
            End Try
        End Get

    End Property
#End Region
#Region "Dropdown list"

#End Region
    ''' <summary>
    ''' Applies the read-only state for issued items and then attaches the tooltips.
    ''' </summary>
    Public Sub LoadTheme(ByVal isIssued As Boolean, Optional ByVal objCP As ColourPalette = Nothing)

        If objCP Is Nothing Then objCP = New ColourPalette
        CanOnlyRead(isIssued)
        objCP = Nothing
        loadToolTip()
    End Sub

    Private Sub loadToolTip()
        ' One ToolTip is created and reused, so calling LoadTheme again does not add another.
        If m_ttToolTip Is Nothing Then m_ttToolTip = New ToolTip
        m_ttToolTip.SetToolTip(Me.cmbType, "Click here to select an instruction type")
        m_ttToolTip.SetToolTip(Me.rtfNumber, "Number")
    End Sub

    ''' <summary>
    ''' The tooltip is disposed together with the control.
    ''' </summary>
    Private Sub AiItem_DisposeToolTip(sender As Object, e As System.EventArgs) Handles Me.Disposed
        If m_ttToolTip IsNot Nothing Then m_ttToolTip.Dispose()
    End Sub

    Public Property isSelected() As Boolean
        Get
            Return m_blnIsSelected
        End Get
        Set(ByVal value As Boolean)
            ' The editor heights are recalculated on every set, including the sets made by
            ' HighlightMe.
            m_blnIsSelected = value
            Me.rtfTitle.AdjustEditorHeight()
            Me.rtfBody.AdjustEditorHeight()
        End Set
    End Property

    Private Function FormatValue(ByVal value As Decimal) As String

        ' For example, 0 gives "0.00" and 1234567.891 gives "1,234,567.89".
        Return Format(value, "#,##0.00")

    End Function

    ''' <summary>
    ''' Empty text becomes "0.00" and counts as valid. Non-numeric text becomes "0.00" and returns
    ''' False, with a message only when the box does not have focus. For an item that is not issued,
    ''' an amount over 9,999,999.99 is reset with a message but still returns True. An exception
    ''' reaching the outer Catch returns False.
    ''' </summary>
    Private Function ValidateValue(ByVal textbox As RichTextBox) As Boolean

        Try


            If textbox.Text = "" Then
                textbox.Text = "0.00"
                Return True
            ElseIf Not IsNumeric(textbox.Text) Then
                textbox.Text = "0.00"
                If textbox.Focused = False Then
                    MessageBox.Show("Please enter a numeric value", CAFgenConsts.modPublicValues.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                Return False
            Else
                'ensure value is less than or equal to 9999999.99  (i.e. less than ten million)
                Try
                    'CAFPLUS-93
                    If m_blnIsIssued = False And CDbl(CDec(textbox.Text)) > 9999999.99 Then
                        MessageBox.Show("Please enter an amount less than £10,000,000.00", "QUAVOVEX Contract Administrator", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        textbox.Text = "0.00"
                        Return True
                    End If
                Catch ex As Exception
                    ' Text that IsNumeric accepts but CDec cannot hold is reset to "0.00" and
                    ' still returns True.
                    textbox.Text = "0.00"
                End Try


            End If
            Return True
        Catch ex As Exception

        End Try


    End Function

    Private Sub txtOmitValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' IsDirty is read before the event is raised. If the item was clean before, MakeClean is
        ' raised afterwards, so any Dirty raised while the listeners ran does not leave it dirty.
        Dim blnDirtyValue As Boolean = Me.IsDirty

        RaiseEvent LostFocusOnOmit()

        If blnDirtyValue = False Then
            RaiseEvent MakeClean(True)
        End If
    End Sub

    Private Sub txtAddValue_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim blnDirtyValue As Boolean = Me.IsDirty
        RaiseEvent LostFocusOnAdd()

        If blnDirtyValue = False Then
            RaiseEvent MakeClean(True)
        End If
    End Sub


    ''' <summary>
    ''' Editor changes mark the item dirty only for an item that is not issued, after load, and once
    ''' the populate timer has stopped.
    ''' </summary>
    Private Sub AnyEditableControl_TextChanged(sender As Object, e As HtmlChangedEventArgs) Handles rtfBody.HtmlChanged, rtfTitle.HtmlChanged
        If m_blnIsIssued = False Then
            If m_blnLoadComplete = True AndAlso tmrPopulate.Enabled = False Then
                RaiseEvent Dirty()
            End If
        End If

    End Sub


    Private Sub rtf_TextChanged(sender As Object, e As System.EventArgs) Handles rtfNumber.TextChanged, rtfOmit.TextChanged, rtfAdd.TextChanged
        ' NumberChanged runs after load even for issued items. Unlike the editors, these boxes
        ' raise Dirty without checking the timer.
        If sender Is rtfNumber AndAlso m_blnLoadComplete = True Then NumberChanged()
        If m_blnIsIssued = False Then
            If m_blnLoadComplete = True Then
                RaiseEvent Dirty()
            End If
        End If


    End Sub

    ''' <summary>
    ''' The editors are disabled entirely while the number and amount boxes only become read-only.
    ''' The type drop-down is not changed here; AiItem_Load disables it for issued items.
    ''' </summary>
    Private Sub CanOnlyRead(ByVal isIssued As Boolean)
        rtfTitle.Enabled = Not isIssued ' was the unset HtmlElement m_spnTitle's contentEditable
        rtfBody.Enabled = Not isIssued ' was the unset HtmlElement m_divDescription's contentEditable
        rtfNumber.ReadOnly = isIssued
        rtfAdd.ReadOnly = isIssued
        rtfOmit.ReadOnly = isIssued
    End Sub

    Private Sub lblSplitter_MouseDown(sender As Object, e As MouseEventArgs)
        m_intMouseY = Windows.Forms.Cursor.Position.Y
    End Sub
    Private Sub lblSplitter_MouseUp(sender As Object, e As MouseEventArgs)
        Dim intDifferenceY As Integer
        ' The difference is the Y at press minus the Y at release. Dragging down 30 pixels gives
        ' -30, so the height grows by 30, and it is never set below 50.
        intDifferenceY = m_intMouseY - Windows.Forms.Cursor.Position.Y
        Me.Height = Me.Height - intDifferenceY
        If Me.Height < 50 Then
            Me.Height = 50

        End If
        RaiseEvent ResizeItemsPanel()
    End Sub

    ''' <summary>
    ''' Each channel becomes two upper-case hex digits and alpha is dropped, so Color.FromArgb(255,
    ''' 8, 0) gives "FF0800".
    ''' </summary>
    Private Function ConvertToHex(ByVal color As Color) As String

        Dim strR, strG, strB As String
        strR = Hex(color.R).PadLeft(2, "0"c)
        strG = Hex(color.G).PadLeft(2, "0"c)
        strB = Hex(color.B).PadLeft(2, "0"c)


        Return strR & strG & strB

    End Function
    ''' <summary>
    ''' Bolds the editor that has focus, then raises HighlightFormatButtons with that editor. If
    ''' neither editor has focus, no formatting is applied.
    ''' </summary>
    Public Sub SetBold()

        If rtfTitle.Focused Then



            rtfTitle.Operations.Bold()

            RaiseEvent HighlightFormatButtons(rtfTitle)


        ElseIf rtfBody.Focused Then

            rtfBody.Operations.Bold()
            RaiseEvent HighlightFormatButtons(rtfBody)

        ElseIf pnlAIItem.Focused Then
            MsgBox("pnlaiitem")
        ElseIf Me.Focused Then
            MsgBox("me")
        End If


    End Sub
    ''' <summary>
    ''' Same routing as SetBold: only the focused editor changes, and it is passed to
    ''' HighlightFormatButtons.
    ''' </summary>
    Public Sub SetItalic()

        If rtfTitle.Focused Then
            rtfTitle.Operations.Italic()
            RaiseEvent HighlightFormatButtons(rtfTitle)

        ElseIf rtfBody.Focused Then

            rtfBody.Operations.Italic()

            RaiseEvent HighlightFormatButtons(rtfBody)
        End If
    End Sub


    Public Sub SetUnderline()
        If rtfTitle.Focused Then
            rtfTitle.Operations.Underline()
            RaiseEvent HighlightFormatButtons(rtfTitle)

        ElseIf rtfBody.Focused Then
            rtfBody.Operations.Underline()
            RaiseEvent HighlightFormatButtons(rtfBody)

        End If

    End Sub

    ''' <summary>
    ''' Clipboard commands go to whichever editor has focus and do nothing otherwise; DoCut and
    ''' DoCopy follow the same rule.
    ''' </summary>
    Public Sub DoPaste()

        If rtfTitle.Focused Then
            rtfTitle.Operations.Paste()

        ElseIf rtfBody.Focused Then
            rtfBody.Operations.Paste()


        End If

    End Sub


    Public Sub DoCut()

        If rtfTitle.Focused Then
            rtfTitle.Operations.Cut()

        ElseIf rtfBody.Focused Then
            rtfBody.Operations.Cut()


        End If

    End Sub
    Public Sub DoCopy()

        If rtfTitle.Focused Then
            rtfTitle.Operations.Copy()


        ElseIf rtfBody.Focused Then
            rtfBody.Operations.Copy()



        End If

    End Sub

    Private Sub AiItem_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.rtfNumber.Focus()


        ' Issued items are locked again here, and this time the type drop-down is disabled too.
        If m_blnIsIssued Then
            rtfNumber.ReadOnly = True
            rtfTitle.Enabled = False
            rtfBody.Enabled = False
            rtfOmit.ReadOnly = True
            rtfAdd.ReadOnly = True
            cmbType.Enabled = False
        End If

        If rtfTitle.GetPlainText Is Nothing OrElse rtfTitle.GetPlainText.Trim = "" Then

            ' Placeholder text is written without setting m_strNoContentStyle, unlike in the
            ' ItemTitle setter.
            rtfTitle.SetBodyText("Title")


        End If
        If rtfBody.GetPlainText Is Nothing OrElse rtfBody.GetPlainText.Trim = "" Then
            rtfBody.SetBodyText("Description")
        End If
        If rtfNumber.Text Is Nothing OrElse rtfNumber.Text.Trim = "" Then
            ' A number made only of whitespace is cleared to "".
            rtfNumber.Text = ""

        End If

        rtfTitle.AdjustEditorHeight()
        rtfBody.AdjustEditorHeight()

        ' Focus handlers are added during Load, so each run of Load adds another set.
        AddHandler rtfTitle.GotFocus, AddressOf rtf_GotFocus
        AddHandler rtfBody.GotFocus, AddressOf rtf_GotFocus
        AddHandler rtfNumber.GotFocus, AddressOf rtf_GotFocus
        AddHandler cmbType.GotFocus, AddressOf rtf_GotFocus
        AddHandler rtfOmit.GotFocus, AddressOf rtf_GotFocus
        AddHandler rtfTitle.LostFocus, AddressOf rtf_lostFocus
        AddHandler rtfBody.LostFocus, AddressOf rtf_lostFocus
        AddHandler rtfNumber.LostFocus, AddressOf rtf_lostFocus
        AddHandler cmbType.LostFocus, AddressOf rtf_lostFocus
        AddHandler rtfOmit.LostFocus, AddressOf txtOmitValue_LostFocus
        AddHandler rtfAdd.LostFocus, AddressOf txtAddValue_LostFocus

        AddHandler Me.Resize, AddressOf AiItem_Resize


    End Sub

    ''' <summary>
    ''' Paints a vertical gradient into a new bitmap and uses it as pnlColour's background, or white
    ''' on white when not highlighted. It also sets isSelected to match.
    ''' </summary>
    Private Sub HighlightMe(ByVal blnHighlight As Boolean)

        Dim color1 As Color
        Dim color2 As Color

        If blnHighlight = True Then
            color1 = ProfessionalColors.ToolStripGradientMiddle
            color2 = ProfessionalColors.ToolStripPanelGradientBegin
            Me.isSelected = True
        Else
            color1 = Color.White
            color2 = Color.White
            Me.isSelected = False
        End If

        Dim gradientMode As System.Drawing.Drawing2D.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Dim brsh As New System.Drawing.Drawing2D.LinearGradientBrush( _
            New Rectangle(0, 0, Me.pnlColour.Width, 0 - Me.pnlColour.Height), _
            color2, _
            color1, _
            gradientMode)

        Dim gradient As New Bitmap(Me.pnlColour.Width, Me.pnlColour.Height)
        Using g As Graphics = Graphics.FromImage(gradient)
            g.FillRectangle(brsh, New Rectangle(0, 0, Me.pnlColour.Width, Me.pnlColour.Height))
        End Using
        brsh.Dispose()
        Dim oldImage As Image = Me.pnlColour.BackgroundImage
        With Me.pnlColour
            .BackgroundImage = gradient
            .BackgroundImageLayout = ImageLayout.Stretch
        End With
        ' The old image is disposed only after the new one is assigned, so the panel is never left
        ' showing a disposed image.
        If oldImage IsNot Nothing Then oldImage.Dispose()


    End Sub

End Class
