Imports SpiceLogic.WinHTMLEditor

Partial Public Class AiItem
    Inherits System.Windows.Forms.UserControl
#Region "Fields"

    Private Const STR_INITIAL_TYPE_TEXT As String = "Type (for Cost Tracking Report)"  'The instructional text 
    'used when a new AiItem is created and no item type has yet been set.

    ' variables for body style to manage the placeholder text in the Title and Body fields


#End Region 'Fields

#Region "Delegates"
    Public Delegate Sub LostFocusOnAddEventHandler()
    Public Delegate Sub LostFocusOnOmitEventHandler()
    Public Delegate Sub EstimateRequiredEventHandler()
    Public Delegate Sub DirtyEventHandler()
    Public Delegate Sub ResizeItemsPanelEventHandler()
    Public Delegate Sub FilterBulletsEventHandler(ByRef strClipboardText As String, ByRef strType As String)
    Public Delegate Sub ActivatedEventHandler(ByVal sender As AiItem)
    Public Delegate Sub HighlightFormatButtonsEventHandler(ByRef winTextBox As HTMLEditor)
    Public Delegate Sub ThingResizedEventHandler()
    Public Delegate Sub PrintPreviewContractSumOnlyEventHandler()
    Public Delegate Sub MakeCleanEventHandler(ByVal blnRaiseevent As Boolean)
    Public Delegate Sub SaveFormEventHandler()
    Public Delegate Sub PrintFormEventHandler()
    Public Delegate Sub ShowInstructionTypeListEventHandler(ByRef r_cmbType As ComboBox)

#End Region 'Delegates

#Region "Properties/Methods related to new fields"

    'Processes the Html Changed event in the ItemTitle.
    Private Sub rtfTitle_HtmlChanged(ByVal sender As Object, ByVal e As SpiceLogic.WinHTMLEditor.HtmlChangedEventArgs) Handles rtfTitle.HtmlChanged

        If m_blnLoadComplete Then
            TitleHtmlChanged()
        End If
    End Sub

    Private Sub rtfTitle_KeyUp(ByVal sender As Object, ByVal e As SpiceLogic.WinHTMLEditor.EditorKeyEventArgs) Handles rtfTitle.KeyUp

        If m_blnLoadComplete Then
            TitleHtmlChanged()
        End If
    End Sub

    Private Sub rtfBody_HtmlChanged(ByVal sender As Object, ByVal e As SpiceLogic.WinHTMLEditor.HtmlChangedEventArgs) Handles rtfBody.HtmlChanged
        If m_blnLoadComplete Then
            BodyHtmlChanged()
        End If
    End Sub

    Private Sub rtfBody_KeyUp(ByVal sender As Object, ByVal e As SpiceLogic.WinHTMLEditor.EditorKeyEventArgs) Handles rtfBody.KeyUp

        If m_blnLoadComplete Then
            BodyHtmlChanged()
        End If
    End Sub

    'Maintains the body style and resizes the item.
    Sub BodyHtmlChanged()
        ' Any exception from the editor calls is swallowed, so the height may stay unchanged after
        ' a failure.
        Try
            ' ensure title and body styles and placeholder text are correctly maintained 
            '
            ' Ctrl-A is used to select all text in the field, then typing any key overwrites it with only that value
            If rtfBody.BodyStyle = m_strNoContentStyle AndAlso (rtfBody.GetPlainText Is Nothing OrElse rtfBody.GetPlainText.Trim = "Description") Then
                rtfBody.BodyStyle = m_strNoContentStyle

            ' reset BodyStyle, after clearing a field with Ctrl-A, to black, Times New Roman font 
            ElseIf rtfBody.BodyStyle = m_strNoContentStyle Then
                rtfBody.BodyStyle = m_strWithContentStyle

                ' if there is a bullet, number or Box list, type space creates a new list item,
                ' to prevent this and make it a space in the same text item add a linebreak
                If rtfBody.SelectionState.IsOrderedList Then
                    rtfBody.Operations.InsertOrderedList()
                ElseIf rtfBody.SelectionState.IsUnorderedList Then
                    rtfBody.Operations.InsertUnOrderedList()
                End If
            End If

            rtfBody.AdjustEditorHeight()

            ' The item height is title plus body plus a fixed 30 pixels; a 24 pixel title and 60
            ' pixel body give 114.
            Me.Height = rtfTitle.Height + rtfBody.Height + 30

        Catch ex As Exception
        End Try
    End Sub

    'Process The Size of the Title
    Sub TitleHtmlChanged()
        '
        ' ensure title and body styles and placeholder text are correctly maintained 
        '
        ' Ctrl-A is used to select all text in the field, then typing any key overwrites it with only that value
        If rtfTitle.BodyStyle = m_strNoContentStyle AndAlso (rtfTitle.GetPlainText Is Nothing OrElse rtfTitle.GetPlainText.Trim = "Title") Then
            rtfTitle.BodyStyle = m_strNoContentStyle

        ' reset BodyStyle, after clearing a field with Ctrl-A, to black, Times New Roman font 
        ElseIf rtfTitle.BodyStyle = m_strNoContentStyle Then
            rtfTitle.BodyStyle = m_strWithContentStyle

            ' if there is a bullet, number or Box list, type space creates a new list item,
            ' to prevent this and make it a space in the same text item add a linebreak
            If rtfTitle.SelectionState.IsOrderedList Then
                rtfTitle.Operations.InsertOrderedList()
            ElseIf rtfTitle.SelectionState.IsUnorderedList Then
                rtfTitle.Operations.InsertUnOrderedList()
            End If
        End If

        rtfTitle.AdjustEditorHeight()

        ' To avoid the jump in the height the title needs
        ' to be 1 pixel shorter. Beta 2 Bug 767.
        rtfBody.Location = New Point(rtfBody.Location.X, rtfTitle.Location.Y + rtfTitle.Size.Height - 1)

        ' Same height rule as for the body: title plus body plus 30.
        Me.Height = rtfTitle.Height + rtfBody.Height + 30
    End Sub

    Public Sub NumberChanged()
        ' "No." or missing text is the placeholder and is shown in gray italic Arial; anything
        ' else is shown in regular black. The point size is kept.
        If (rtfNumber.Text Is Nothing) OrElse (rtfNumber.Text.Trim = "No.") Then
            rtfNumber.Font = New Font("Arial", rtfNumber.Font.SizeInPoints, FontStyle.Italic, GraphicsUnit.Point, CByte(0))
            rtfNumber.ForeColor = Color.Gray
        Else
            rtfNumber.Font = New Font("Arial", rtfNumber.Font.SizeInPoints, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
            rtfNumber.ForeColor = Color.Black
        End If
    End Sub

    'Processes the Key Down.
    Private Sub rtf_KeyDown(ByVal sender As Object, ByVal e As EditorKeyEventArgs) Handles rtfTitle.KeyDown, rtfBody.KeyDown

        'This code changes the pasted text so that it is appropriate when pasted into the editor and pastes it
        If e.CtrlKey And e.KeyCode = Keys.V Then
            ' The clipboard text is rewritten before the editor handles the paste, so the editor
            ' pastes the cleaned text. The clipboard is replaced by a plain string, so other
            ' formats on it are no longer available.
            Clipboard.GetDataObject()
            If (Clipboard.GetDataObject.GetDataPresent(DataFormats.Text)) Then
                Dim strClipBoard As String = CType(Clipboard.GetDataObject.GetData(DataFormats.Text), String)
                ' Only LF is removed and CR is kept, so "a" CR LF "b" becomes "a" CR "b".
                strClipBoard = strClipBoard.Replace(vbLf, "") 'clip out extra linefeeds created in Word
                strClipBoard = strClipBoard.Replace("""" & vbTab, "")
                If (strClipBoard.Contains("\lf\lf\")) Then
                    ' The \lf\lf\ marker is the same one restored in the selection-changed
                    ' handlers, turned into a real line break here.
                    strClipBoard = strClipBoard.Replace("\lf\lf\", Environment.NewLine)
                End If
                Dim objData As New DataObject
                objData.SetData("Text", objData)
                Clipboard.SetDataObject(strClipBoard)
            End If
        End If

        If e.CtrlKey Then
            RaiseEvent HighlightFormatButtons(sender)
        End If

        If e.KeyCode = Keys.Return OrElse e.KeyCode = Keys.Enter Then
            RaiseEvent HighlightFormatButtons(sender)
        ElseIf e.CtrlKey AndAlso e.KeyCode = Keys.F8 Then   ' preview or print contract sum only
            RaiseEvent PrintPreviewContractSumOnly()
        ElseIf e.CtrlKey AndAlso e.KeyCode = Keys.S Then    ' save form
            RaiseEvent SaveForm()
        ElseIf e.CtrlKey AndAlso e.KeyCode = Keys.P Then    ' print form
            RaiseEvent PrintForm()
        End If
    End Sub

    'Processes the body selection change.
    Private Sub rtfBody_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfBody.SelectionChanged
        RaiseEvent HighlightFormatButtons(rtfBody)

        'Spelling lobe.js writes document html at control boundaries, then rewrites the document html as it was found.
        'Restore the line breaks if the "\lf\lf\" marker has been written back into the document html.
        Try
            If rtfBody.DocumentHtml.Contains("\lf\lf\") Then
                rtfBody.DocumentHtml = rtfBody.DocumentHtml.Replace("\lf\lf\", Environment.NewLine)
            End If
        Catch ex As Exception
        End Try
    End Sub

    'Processes the selection change on the title.
    Private Sub rtfTitle_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfTitle.SelectionChanged
        RaiseEvent HighlightFormatButtons(rtfTitle)

        'Spelling lobe.js writes document html at control boundaries, then rewrites the document html as it was found.
        'Restore the line breaks if the "\lf\lf\" marker has been written back into the document html.
        Try
            If rtfTitle.DocumentHtml.Contains("\lf\lf\") Then
                rtfTitle.DocumentHtml = rtfTitle.DocumentHtml.Replace("\lf\lf\", Environment.NewLine)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbType_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cmbType.DropDown
        ' The combo box is passed by reference so the handler can fill or replace its list before
        ' it opens.
        RaiseEvent ShowInstructionTypeList(sender)
    End Sub


    'Processes when we lose focus.
    Private Sub rtf_lostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The dirty state is captured before any placeholder text is restored, so that swapping
        ' placeholders alone never leaves the item dirty; MakeClean is raised below if it was
        ' clean on entry.
        Dim blnIsDirty As Boolean = Me.IsDirty

        ' An empty or whitespace-only title gets the "Title" placeholder back in gray italic; any
        ' other text keeps the content style.
        If sender Is Me.rtfTitle AndAlso (rtfTitle.GetPlainText Is Nothing OrElse rtfTitle.GetPlainText.Trim = "") Then
            rtfTitle.SetBodyText("Title")
            rtfTitle.BodyStyle = m_strNoContentStyle
        ElseIf sender Is Me.rtfTitle Then
            rtfTitle.BodyStyle = m_strWithContentStyle
        End If

        ' An empty or whitespace-only body gets the "Description" placeholder back.
        If sender Is Me.rtfBody AndAlso (rtfBody.GetPlainText Is Nothing OrElse rtfBody.GetPlainText.Trim = "") Then
            rtfBody.SetBodyText("Description")
            rtfBody.BodyStyle = m_strNoContentStyle
        ElseIf sender Is Me.rtfBody Then
            rtfBody.BodyStyle = m_strWithContentStyle
        End If

        ' Replace blank item type with default text (grey italic)
        If sender Is Me.cmbType AndAlso Me.cmbType.SelectedItem Is Nothing Then
            SetInitialItemType()
        End If

        If sender Is Me.rtfNumber Then
            ' The "No." placeholder is only written back after load is complete, but the number is
            ' restyled in every case.
            If Me.m_blnLoadComplete Then
                If rtfNumber.Text Is Nothing OrElse rtfNumber.Text = "" Then
                    rtfNumber.Text = "No."
                End If
            End If
            NumberChanged()
        End If

        If Me.m_blnLoadComplete Then
            ' The highlight is only removed when no part of this item holds focus, so moving
            ' between fields of the same item keeps it highlighted.
            If (Not Me.rtfNumber.Focused) And (Not Me.rtfTitle.Focused) And (Not Me.rtfBody.Focused) And _
                (Not Me.rtfOmit.Focused) And (Not Me.rtfAdd.Focused) And (Not Me.pnlAIItem.Focused) And (Not Me.Focused) _
                 And (Not Me.cmbType.Focused) Then
                HighlightMe(False)

            End If
            If Not blnIsDirty Then
                RaiseEvent MakeClean(True)
            End If
        End If
    End Sub

    'Processes when we get focus.
    Private Sub rtf_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The dirty state is captured first for the same reason as on lost focus: clearing
        ' placeholder text on entry must not count as an edit.
        Dim blnIsDirty As Boolean = Me.IsDirty
        ' Only the field that got focus keeps its selection; every other field in the item is
        ' deselected.
        UnselectAll(sender)

        If Me.m_blnLoadComplete Then
            Try
                ' Clear a single space left in the field
                If TypeOf sender Is HTMLEditor AndAlso sender.GetPlainText = " " Then
                    sender.SetBodyText("")
                End If
                If TypeOf sender Is RichTextBox AndAlso sender.text = " " Then
                    sender.text = ""
                End If
            Catch ex As Exception

            End Try


            If sender Is Me.rtfTitle Then
                If rtfTitle.GetPlainText Is Nothing OrElse rtfTitle.GetPlainText.Trim = "Title" Then
                    rtfTitle.SetBodyText("")
                    rtfTitle.BodyStyle = m_strWithContentStyle
                    RaiseEvent HighlightFormatButtons(sender)
                End If
            End If
            If sender Is Me.rtfBody Then
                If rtfBody.GetPlainText Is Nothing OrElse rtfBody.GetPlainText.Trim = "Description" Then
                    rtfBody.SetBodyText("")
                    rtfBody.BodyStyle = m_strWithContentStyle
                    RaiseEvent HighlightFormatButtons(sender)
                End If
            End If
            If sender Is Me.rtfNumber Then
                If rtfNumber.Text Is Nothing OrElse rtfNumber.Text.Trim = "No." Then
                    rtfNumber.Text = ""
                    rtfNumber.Font = New Font("Arial", rtfNumber.Font.SizeInPoints, _
                                           FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    rtfNumber.ForeColor = Color.Black
                End If
            End If


            Me.HighlightMe(True)
            RaiseEvent Activated(Me)
            ' Number, amount and type fields have no HTML formatting, so Nothing is passed to turn
            ' off the format buttons.
            If sender Is Me.rtfOmit Or sender Is Me.rtfAdd Or sender Is Me.cmbType Or _
            sender Is Me.rtfNumber Then
                RaiseEvent HighlightFormatButtons(Nothing)
            End If
            If Not blnIsDirty Then
                RaiseEvent MakeClean(True)
            End If
        End If
    End Sub

    'Processes AI Item Resizing.
    Private Sub AiItem_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizes during load are not reported, so containers only relayout for changes after the
        ' first paint.
        If Me.m_blnLoadComplete Then
            RaiseEvent ThingResized()
        End If
    End Sub

    Private Sub cmbType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbType.Click
        ' The placeholder is always inserted at index 0 by SetInitialItemType, so only that slot
        ' is checked and removed before the user picks a real type.
        If Me.cmbType.Items(0).ToString() = STR_INITIAL_TYPE_TEXT Then
            Me.cmbType.Items.RemoveAt(0)
        End If
    End Sub

    ' Sets the item type to initial text, in gray and italic.
    Private Sub SetInitialItemType()
        ' Insert at the top of the list
        With Me.cmbType
            .Items.Insert(0, STR_INITIAL_TYPE_TEXT)

            ' Gray and italic
            .ForeColor = Color.Gray
            .SelectedIndex = 0
            .Font = New Font(.Font, FontStyle.Italic)

            ' Force the ItemType property to nothing.
            Me.ItemType = Nothing
        End With
    End Sub

    Private Sub pnlColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles pnlAIItem.Click, pnlLineAdd.Click, pnlLineOmit.Click, _
         pnlOmitBack.Click, pnlAddBack.Click, pnlNumber.Click, pnlOmitBackdrop.Click, pnlAddBackdrop.Click, pnlColour.Click

        ' Clicking any background panel activates the item and moves focus to the number field,
        ' which in turn runs the got-focus handling.
        RaiseEvent Activated(Me)
        Me.rtfNumber.Focus()
    End Sub

    Private Sub rtf_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtfNumber.MouseDown, rtfOmit.MouseDown, rtfAdd.MouseDown
        ' A click takes the keyboard, as on Windows: under Mono a RichTextBox clicked while another
        ' window holds the focus (the progress bar hidden after a saved instruction opens) does not.
        CType(sender, Control).Focus()
    End Sub

    Private Sub UnselectAll(ByVal sender As Object)
        If sender IsNot Me.rtfNumber Then rtfNumber.DeselectAll()
        If sender IsNot Me.rtfBody Then rtfBody.Operations.Unselect()
        If sender IsNot Me.rtfTitle Then rtfTitle.Operations.Unselect()
        If sender IsNot Me.rtfOmit Then rtfOmit.DeselectAll()
        If sender IsNot Me.rtfAdd Then rtfAdd.DeselectAll()
    End Sub

    Private Sub rtfBody_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rtfBody.DragLeave
        ' Body text and HTML are recorded as the baseline again when a drag leaves the body.
        m_strOriginalBodyHTML = rtfBody.DocumentHtml
        m_strOriginalBody = rtfBody.GetBodyText()
        m_blnDragEventBody = False
    End Sub

    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        RaiseEvent Dirty()
    End Sub

    Private Sub rtfOmit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rtfOmit.Validating
        ' Issued items and items still loading skip amount validation; otherwise an invalid amount
        ' cancels validation and keeps focus in the field.
        If Not Me.m_blnIsIssued AndAlso Me.m_blnLoadComplete Then
            If Me.ValidateValue(Me.rtfOmit) Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub rtfAdd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rtfAdd.Validating
        ' Same rule as the omit amount: validation applies only to unissued, loaded items.
        If Not m_blnIsIssued AndAlso Me.m_blnLoadComplete Then
            If Me.ValidateValue(Me.rtfAdd) Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If

        Else
            e.Cancel = False
        End If
    End Sub

    Private Sub rtfAdd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfAdd.Validated, rtfOmit.Validated
        'Format the values when valid
        If Me.m_blnLoadComplete Then
            ' Only numeric text is reformatted; issued items keep their text as it is.
            If Not Me.m_blnIsIssued AndAlso IsNumeric(sender.Text) Then
                sender.Text = FormatValue(CDec(sender.Text))
            End If
        End If
    End Sub

    Private Sub tmrPopulate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPopulate.Tick
        ' The timer disables itself once the saved title and description are applied, so writing
        ' them (after the first paint, load complete) does not count as an edit.
        ItemTitle = m_strOriginalTimerTitle
        ItemDescription = m_strOriginalTimerDescription
        tmrPopulate.Enabled = False
    End Sub

    Private Sub rtfTitle_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles rtfTitle.DragOver
        'This is a lame way to compensate for the fact that we don't get a drag leave event
        'Check if we just dragged over a title so that we can compensate for cutting later.
        m_strOriginalTitleHTML = rtfTitle.DocumentHtml
        ' Title text and HTML are recorded as the baseline to compare against after a drag or cut
        ' inside the title.
        m_strOriginalTitle = rtfTitle.GetBodyText()
        m_blnDragEventTitle = True

        ' Drops onto the title are refused; the handler only records the current content as the
        ' baseline for later dirty checks.
        e.Effect = DragDropEffects.None
    End Sub


    Private Sub rtfTitle_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles rtfTitle.DragLeave
        'Check if we just dragged a title so that we later it can be compensate for cutting.
        m_strOriginalTitleHTML = rtfTitle.DocumentHtml
        m_strOriginalTitle = rtfTitle.GetBodyText()
        m_blnDragEventTitle = False
    End Sub

    Private Sub rtfBody_MouseOver(ByVal sender As Object, ByVal e As SpiceLogic.WinHTMLEditor.EditorMouseEventArgs) _
    Handles rtfBody.MouseOver
        'Check if we just dragged over a body so that we avoid dirty check later for cutting
        m_strOriginalBodyHTML = rtfBody.DocumentHtml
        m_strOriginalBody = rtfBody.GetBodyText()
        m_blnDragEventBody = False

    End Sub

    Private Sub rtfTitle_MouseOver(ByVal sender As Object, ByVal e As SpiceLogic.WinHTMLEditor.EditorMouseEventArgs) _
        Handles rtfTitle.MouseOver
        'Check if we just dragged over a title so that we later it can be compensate for cutting.
        m_strOriginalTitleHTML = rtfTitle.DocumentHtml
        m_strOriginalTitle = rtfTitle.GetBodyText()
        m_blnDragEventTitle = True
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        'OnPaint is overriden. If the item is not yet shown it is made clean and the load is marked complete;
        'otherwise the IsShown flag stays set.
        MyBase.OnPaint(e)
        If Not Me.IsShown Then
            ' Values set before the first paint never leave the item dirty: the flag is cleared
            ' and listeners are told to treat the item as clean.
            Me.m_blnIsDirty = False
            RaiseEvent MakeClean(True)
            ' Load is only marked complete after the first paint, so every handler gated on
            ' m_blnLoadComplete (restyling, validation, resize and dirty reporting) does nothing
            ' while the item is being built and filled.
            Me.m_blnLoadComplete = True
            Me.IsShown = True
            Exit Sub
        Else
            Me.IsShown = True
        End If
    End Sub

#End Region 'Methods

End Class
