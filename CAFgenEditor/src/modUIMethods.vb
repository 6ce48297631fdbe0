Public Module modUIMethods


    Private Declare Function SendMessageAPI Lib "user32" Alias "SendMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Long) As Long

    Private Const WM_SETREDRAW As Integer = 11

    Public WriteOnly Property FreezePainting(ByVal vControl As System.Windows.Forms.Control) As Boolean
        Set(ByVal Value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Format section based on checkbox state
    ''' </summary>
    ''' <param name="isChecked">Is it included in the QR</param>
    ''' <param name="isIssued">Is the QR document final issued. If so additional formatting is required</param>
    ''' <param name="reliesOnPicker">Does it rely on a date picker to progress?</param>
    Friend Sub FormatSection(isChecked As Boolean, ByRef objCollection As Collection, isIssued As Boolean, Optional reliesOnPicker As Boolean = False, Optional isDB05 As Boolean = False)
        'to save doing each and every control seperately do the border highlighting and stuff to everything in the collection
        For Each ctl As Control In objCollection
            ' LinkLabel must stay above the Label branch because it derives from Label. Any item
            ' in the collection that is not a Control fails the cast in the For Each.
            If TypeOf ctl Is TextBox Then
                Dim txtBox As TextBox = DirectCast(ctl, TextBox)
                If isChecked Then
                    ctl.BackColor = Color.White
                    txtBox.BorderStyle = BorderStyle.FixedSingle
                Else
                    txtBox.BackColor = Color.WhiteSmoke
                    txtBox.BorderStyle = BorderStyle.FixedSingle
                End If
                ' With VB precedence this reduces to reliesOnPicker Or Not isChecked, so the box
                ' is editable only when the section is included and no date picker drives it.
                txtBox.ReadOnly = reliesOnPicker Or (Not isChecked Xor reliesOnPicker) And Not isChecked
                'tab stops off just works...so don't worry if the state is a bit wierd does the job, can tab into yes cells with pointer, but OTT tabbing avoided
                If isIssued Then
                    txtBox.BackColor = Color.WhiteSmoke
                    txtBox.ReadOnly = True
                    txtBox.BorderStyle = BorderStyle.None
                End If
                txtBox.TabStop = CanTabStop(isChecked, isIssued)
            ElseIf TypeOf ctl Is DateTimePicker Then
                Dim dteBox As DateTimePicker = DirectCast(ctl, DateTimePicker)
                If isChecked Then
                    ctl.BackColor = Color.White
                Else
                    dteBox.BackColor = Color.WhiteSmoke
                End If
                ' The picker is enabled only when the section is included.
                dteBox.Enabled = isChecked
                If isIssued Then
                    dteBox.BackColor = Color.WhiteSmoke
                    dteBox.Enabled() = False
                End If
                dteBox.TabStop = CanTabStop(isChecked, isIssued)
            ElseIf TypeOf ctl Is LinkLabel Then
                'hyperlink tag on tagged heading is void once issued, due to radically different formatting so disconnect
                ctl.Visible = Not isIssued
            ElseIf TypeOf ctl Is CheckBox Then
                Dim chkBox As CheckBox = DirectCast(ctl, CheckBox)
                chkBox.Enabled = Not isIssued
                chkBox.TabStop = Not isIssued
            ElseIf TypeOf ctl Is RadioButton Then
                Dim radBox As RadioButton = DirectCast(ctl, RadioButton)
                radBox.Enabled = Not isIssued
                ' An issued button loses its tab stop; otherwise the button keeps the one it has.
                radBox.TabStop = radBox.TabStop And Not isIssued
            ElseIf TypeOf ctl Is RichTextBox Then
                Dim rtxtBox As RichTextBox = DirectCast(ctl, RichTextBox)
                If isChecked Then
                    rtxtBox.BackColor = Color.White
                    rtxtBox.ReadOnly = False
                Else
                    rtxtBox.BackColor = Color.WhiteSmoke
                    rtxtBox.ReadOnly = True
                End If
                If isIssued Then
                    rtxtBox.BackColor = Color.WhiteSmoke
                    rtxtBox.ReadOnly = True
                End If
                rtxtBox.TabStop = CanTabStop(isChecked, isIssued)
            ElseIf TypeOf ctl Is Label Then
                ' Only labels exactly one pixel high are touched, and they are shown only once
                ' issued. Other labels keep their visibility.
                If ctl.Height = 1 Then
                    If isIssued Then
                        ctl.Visible = True
                    Else
                        ctl.Visible = False
                    End If
                End If
            ElseIf TypeOf ctl Is Panel Then
                Dim pnlBox As Panel = DirectCast(ctl, Panel)
                If isIssued Then
                    pnlBox.BackColor = Color.White
                Else
                    pnlBox.BackColor = Color.Black
                End If
                pnlBox.TabStop = CanTabStop(isChecked, isIssued)
            ElseIf TypeOf ctl Is SynoNia.CAFgen_Button Then
                Dim objBtn As SynoNia.CAFgen_Button = DirectCast(ctl, SynoNia.CAFgen_Button)
                ' The button is treated as issued both when the document is issued and when the
                ' section is excluded.
                If isIssued Then
                    objBtn.Issued = True
                ElseIf Not isChecked Then
                    objBtn.Issued = True
                Else
                    objBtn.Issued = False
                End If
                ' This repaints the container, so the button must already have a parent when this
                ' runs.
                objBtn.Parent.Refresh()
            ElseIf TypeOf ctl Is ucMGDNoAndDate Then
                Dim objucMGDNoDate As ucMGDNoAndDate = DirectCast(ctl, ucMGDNoAndDate)
                ' The design-build mode is set only when the DB05 flag is passed and the section
                ' is included.
                objucMGDNoDate.IsDesignBuild = (isDB05 And isChecked)
                objucMGDNoDate.TabStop = CanTabStop(isChecked, isIssued)
                objucMGDNoDate.LoadTheme(isIssued, isChecked)
            End If

        Next
    End Sub

    ''' <summary>
    ''' Determine if objects can be tabbed
    ''' </summary>
    ''' <param name="isChecked">Is document included and not issued</param>
    ''' <param name="isIssued">Is document issued</param>
    ''' <returns>Can it tab stop</returns>
    Private Function CanTabStop(isChecked As Boolean, isIssued As Boolean) As Boolean
        ' Tabbing is allowed only for an included section on a document that is not issued.
        If isIssued Then
            CanTabStop = False
            Exit Function
        ElseIf isChecked Then
            CanTabStop = True
            Exit Function
        End If
        CanTabStop = False
    End Function

    ''' <summary>
    ''' wraps a function to determine if a drop down list will fit on the screen above a particular control.
    ''' Assumes a typical drop down box byt using the height of the client control as an offset to determine whether or not it will fit above the cbo
    ''' It cannot accurately determine the height of the drop down as this is not a default value...yet...long watch list
    ''' </summary>
    ''' <param name="objClientControl">the control we are typing into and wanting to fit something above</param>
    ''' <param name="objThingToFit">what we are trying to fit on screen above the controlwe are typing into</param>
    ''' <param name="objParentControl">The parent control we want to fit it relative to</param>
    ''' <returns>whether or not the thing will fit on the screen above the control being typed into true/false</returns>
    Public Function WillFitOnTop(objClientControl As Object, objThingToFit As Object, objParentControl As Object) As Boolean
        Try
            Dim intYDisplayUsableArea As Integer
            Dim intThingToFitY As Integer

            ' All members here are late bound, so both objParentControl and objClientControl need
            ' a non-null Parent.
            Dim objParent As Object = objParentControl.parent
            'get the parent of the parentcontrol(assumes caller has passed in the correct name)
            intYDisplayUsableArea = objParent.PointToScreen(objParentControl.location).Y 'get the distance from the top of the screen of this parentcontrol
            intThingToFitY = objClientControl.Parent.PointToScreen(objClientControl.Location).Y - CInt(objThingToFit.height) 'get the distance from the top of the screen minus the height of the object to fit Or this cbo if we go above...

            ' For example, the parent top is at screen Y 200, the client is at Y 500 and the list
            ' is 250 high. Then 500 - 250 = 250, which is more than 200, so it fits. An equal
            ' value counts as not fitting.
            If intYDisplayUsableArea < intThingToFitY Then
                WillFitOnTop = True 'ret true if the other all cbo above the current control will fit i.e. it doesn't go beyound the visible display
            Else
                WillFitOnTop = False 'ret false if the other all cbo will not fit i.e. it DOES go beyound the visible display
            End If
            Exit Function

        Catch ex As Exception
            ' Any failure ends here, and the function then returns its default of False.
            Dim objerr As Exception = ex
        End Try
    End Function

    ''' <summary>
    '''  Wraps a function to determine if a drop down list will fit on the screen below a particular control.
    ''' </summary>
    ''' <param name="objClientControl">the control we are typing into and wanting to fit something below</param>
    ''' <param name="objThingToFit">what we are trying to fit on screen below the control we are typing into</param>
    ''' <param name="objParentControl">The parent control we want to fit it relative to</param>
    ''' <returns>whether or not the thing will fit on the screen below the control being typed into true/false</returns>
    Public Function WillFitOnBottom(objClientControl As Object, objThingToFit As Object, objParentControl As Object) As Boolean
        Try
            Dim intYVisibleDisplayBottom As Integer
            Dim intThingToFitY As Integer

            ' The limit is the screen Y of objParentControl's top plus the height of its
            ' container. For example, 100 + 600 = 700.
            intYVisibleDisplayBottom = objParentControl.parent.PointToScreen(objParentControl.location).Y + objParentControl.parent.height 'get the bottom of the display that is visible get the distance from the top of the screen of this parentcontrol
            intThingToFitY = objClientControl.Parent.PointToScreen(objClientControl.Location).Y + objClientControl.height + CInt(objThingToFit.height) 'get the distance from the top of the screen plus the height of the object to fit

            ' For example, a client at Y 400 with height 20 and a list 250 high reaches 670, which
            ' is below the 700 limit, so it fits. Reaching exactly the limit counts as not
            ' fitting.
            If intYVisibleDisplayBottom > intThingToFitY Then
                WillFitOnBottom = True 'return true if the other cbo or thing will fit on the screen below the control we are currently typing into
            Else
                WillFitOnBottom = False 'return false if the other cbo or thing will not fit on the screen below the control we are currently typing into
            End If
            Exit Function
        Catch ex As Exception
            ' Any failure ends here, and the function then returns its default of False.
            Dim objerr As Exception = ex
        End Try
    End Function
End Module
