Imports CAFProjectStore
Imports CaltaDor
Public Class ucPickerList
    Private m_bHasListValues As Boolean = False
    Private m_bUsesTags As Boolean = False
    Private m_objClient As SynoNia.CAFgen_Button
    Private Shared m_objCurrentInstance As ucPickerList
    Private m_enlistType As LType = ucPickerList.LType.ListPicker
    Private m_UsesSplitNSCString As Boolean = False
    Private m_bEmptyBox As Boolean = False
    Private Shared m_intInstanceCount As Integer = 0
    Private m_strSplitterchar As String = ""
    Private m_colIndices As Collection = New Collection
    Private m_blnValidate As Boolean

    Private m_cpColourPalette As New SynoNia.ColourPalette
    Private m_intOldItemHovered As Integer
    Private m_intNewItemHovered As Integer = 0
    Private m_objProjectStore As CAFProjectStore.ProjectStore
    Public DisabledList As New List(Of String)
    Private m_lstEmptyLabels As New List(Of Label)


#Region "Overloads"
    Public Sub New(ByVal objCP As SynoNia.ColourPalette, ByVal objClient As Object, ByVal listType As [ucPickerList].LType, ByVal UsesTags As Boolean, Optional ByVal listValues As ListBox = Nothing, Optional ByVal IsOrdered As Boolean = True)
        'basically the control will check whether there's only 1 instance
        Me.InitializeComponent()

        ' On OS major versions above 5 the width becomes 240 instead of the designer's 185.
        If System.Environment.OSVersion.Version.Major > 5 Then
            Me.Width = 240
        End If

        m_cpColourPalette = objCP
        ' Creating a picker detaches and hides the previous one through RemoveIt, which also
        ' lowers the shared count, so only one picker is the shared current instance at a time.
        If m_intInstanceCount <> 0 AndAlso m_objCurrentInstance IsNot Nothing Then m_objCurrentInstance.RemoveIt()
        m_objCurrentInstance = Me

        ' With sorting on, the displayed order can differ from the source order.
        If IsOrdered = True Then
            lvList.Sorting = SortOrder.Ascending
        Else
            lvList.Sorting = SortOrder.None
        End If

        If listValues IsNot Nothing Then
            lvList.AutoDiscover = True
            m_bHasListValues = True
            lvList.DataSource = listValues.Items
        Else
            lvList.AutoDiscover = False
        End If

        m_bUsesTags = UsesTags
        m_objClient = objClient

        Me.BringToFront()
        Me.Visible = True
        ' The type must be set before loadTheme below so the right panel is shown.
        Me.listType = listType

        ' The count is lowered only in RemoveIt.
        m_intInstanceCount += 1 'increment instances

        Me.loadTheme()

    End Sub

    Public Sub New()
        Me.InitializeComponent()


        If System.Environment.OSVersion.Version.Major > 5 Then
            Me.Width = 240
        End If

    End Sub
#End Region

    Public Enum ButtonAnchor
        TopLeft
        TopRight
        BottomLeft
        BottomRight
    End Enum

#Region "Properties"


    Public Property NeedValidation() As Boolean
        Get
            Return (m_blnValidate)
        End Get
        Set(ByVal value As Boolean)
            m_blnValidate = value
        End Set
    End Property

    Public Property EmptyBox() As Boolean
        Get
            Return m_bEmptyBox
        End Get
        Set(ByVal value As Boolean)
            m_bEmptyBox = value
            ' Setting EmptyBox to True switches the type to EmptyPicker. Setting it to False does
            ' not restore the previous type.
            If m_bEmptyBox = True Then m_enlistType = LType.EmptyPicker
            Me.loadTheme()
        End Set
    End Property

    ''' <summary>
    ''' returns true if we are using a string convention for the NSC string
    ''' </summary>
    ''' <value>a boolean indicating whether we are using NSC convention or not</value>
    Default Public Property UsesSplitNSCString(ByVal splitterChar As String, Optional ByVal colIndices As Collection = Nothing) As Boolean
        Get
            Return m_UsesSplitNSCString
        End Get
        Set(ByVal value As Boolean)
            m_UsesSplitNSCString = value
            m_strSplitterchar = splitterChar
            ' Passing no collection keeps the previously stored indices, while the splitter is
            ' always overwritten.
            If colIndices IsNot Nothing Then m_colIndices = colIndices

        End Set
    End Property

    Property NewLocation() As Point
        Get
            Return Me.Location
        End Get
        Set(ByVal value As Point)
            Me.Location = value
        End Set
    End Property

    ReadOnly Property InstanceCount() As Integer
        Get
            Return m_intInstanceCount
        End Get
    End Property
    Property listType() As [ucPickerList].LType
        Get
            Return m_enlistType
        End Get
        Set(ByVal Value As [ucPickerList].LType)

            ' Unlike EmptyBox, this setter does not call loadTheme, so the panels change only on
            ' the next loadTheme.
            m_enlistType = Value

        End Set
    End Property
    Public Property Client() As Object
        Set(ByVal Value As Object)
            m_objClient = Value
        End Set
        Get
            Return m_objClient
        End Get
    End Property

#End Region

#Region "Events"

    Public Enum LType
        DatePicker
        ListPicker
        EmptyPicker
    End Enum

    Public Event DatePicked(ByVal objClient As Object)
    Public Event ItemPicked(ByVal objClient As Object)
    Public Event SetNSCDetails()
    Public Event Dirty()
    Public Event ValidateItem(ByVal strItem As String)
    Public Event Closed()

#End Region

#Region "Methods and Functions"
    Public Sub ShowPickList( _
            ByVal pnlToShowOn As Panel, _
            ByVal list As Object, _
            ByVal objButton As SynoNia.CAFgen_Button, _
            ByVal enAnchor As ucPickerList.ButtonAnchor)

        Try
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ' Proc:     ShowPickList
            ' Purpose:  This func shows a pick list on a pnl sent in
            '           positioned depending on where it is anchored
            '
            ' Inputs:   pnlToShowOn   - pnl to display pick list on,
            '           Button        - button to anchor the list contorl to
            '           list          - list we want displayed on pnl
            '           enAnchor      - which corner of the button to anchor
            ' Returns:   nothing
            ' INT:      Called by objects that need a pick list
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            If TypeOf list Is Panel Then
                ' Assigning back into the Object parameter keeps later member calls late-bound.
                ' These branches only reject types other than Panel and ucPickerList.
                list = CType(list, Panel)
            ElseIf TypeOf list Is ucPickerList Then
                list = CType(list, ucPickerList)
            Else
                Throw New Exception("Object passed to ShowPickList() is not one of known types")
            End If

            'Convert loc of button to screen coordinate and then to the pnl being displayed on
            Dim ptButtonOnScreen As Point

            ' The button's Location is relative to its parent, so the conversion goes through the
            ' parent and then into the target panel's client coordinates.
            ptButtonOnScreen = objButton.Parent.PointToScreen(objButton.Location)
            Dim ptButtonOnPanel As Point
            ptButtonOnPanel = pnlToShowOn.PointToClient(ptButtonOnScreen)

            'Check if the pick list will fit into the screen that I am going to display it on, it will either fit
            'or it will just slide up, sideways plenty of room
            If enAnchor = ucPickerList.ButtonAnchor.BottomLeft Or enAnchor = ucPickerList.ButtonAnchor.BottomRight Then
                'Check that is will fit on the pnl it is going to be displayed on, if it won't, 
                If WillFitOnBottom(objButton, list, pnlToShowOn) = False Then
                    ' anchor=BottomLeft -> TopLeft
                    ' anchor=BottomRight -> TopRight since we will hit the lower border of the panel
                    If enAnchor = ucPickerList.ButtonAnchor.BottomLeft Then
                        enAnchor = ucPickerList.ButtonAnchor.TopLeft
                    Else
                        enAnchor = ucPickerList.ButtonAnchor.TopRight
                    End If

                End If
            ElseIf enAnchor = ucPickerList.ButtonAnchor.TopLeft Or enAnchor = ucPickerList.ButtonAnchor.TopRight Then
                If WillFitOnTop(objButton, list, pnlToShowOn) = False Then
                    ' anchor=TopLeft-> BottomLEft,  anchor=Top right -> BottomRight, are your vertical borders
                    'if you dont fit you have to switch corners    
                    If enAnchor = ucPickerList.ButtonAnchor.TopLeft Then
                        enAnchor = ucPickerList.ButtonAnchor.BottomLeft
                    Else
                        enAnchor = ucPickerList.ButtonAnchor.BottomRight
                    End If
                End If
            End If

            'Based on enumerated button that we want tothe list to anchor to determine the position of the list.

            Select Case enAnchor

                Case ucPickerList.ButtonAnchor.BottomLeft
                    list.Location = New Point(ptButtonOnPanel.X, ptButtonOnPanel.Y + objButton.Height)

                Case ucPickerList.ButtonAnchor.TopLeft
                    ' Places the list above the button, with its bottom edge on the button's top.
                    list.Location = New Point(ptButtonOnPanel.X, ptButtonOnPanel.Y - list.Height)

                Case ucPickerList.ButtonAnchor.BottomRight
                    ' Aligns the right edges of the list and the button. For example, a button at
                    ' X=100 that is 80 wide with a 240-wide list gives X = 100 - (240 - 80) = -60.
                    list.Location = New Point(ptButtonOnPanel.X - (list.Width - objButton.Width), ptButtonOnPanel.Y + objButton.Height)

                Case ucPickerList.ButtonAnchor.TopRight
                    list.Location = New Point(ptButtonOnPanel.X - (list.Width - objButton.Width), ptButtonOnPanel.Y - list.Height)
            End Select
            ' Adding the list moves it onto pnlToShowOn. Any earlier parent loses it.
            pnlToShowOn.Controls.Add(list)

            list.Visible = True
            list.BringToFront()

        Catch ex As Exception
        End Try


    End Sub

    'Converts the list items to a Label control instead of showing a list, for read purposes only
    Public Sub ConvertListToLabels()
        For Each lblOld As Label In m_lstEmptyLabels
            Me.pnlEmpty.Controls.Remove(lblOld)
            lblOld.Dispose()
        Next
        m_lstEmptyLabels.Clear()

        ' Walks the items from last to first because controls docked to the top stack with the
        ' most recently added on top, so item 0 ends up as the topmost label.
        For i As Integer = lvList.Items.Count - 1 To 0 Step -1

            Dim lblNewLabel As New Label
            lblNewLabel.Font = New Font("Arial", 8.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            lblNewLabel.Text = lvList.Items(i).Text
            lblNewLabel.BorderStyle = System.Windows.Forms.BorderStyle.None
            lblNewLabel.BackColor = Color.White
            lblNewLabel.Height = 14
            lblNewLabel.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlEmpty.Controls.Add(lblNewLabel)
            m_lstEmptyLabels.Add(lblNewLabel)
        Next
    End Sub

    ''' <summary>
    ''' LoadTheme - sets the theme of the picklist
    ''' </summary>
    Public Sub loadTheme()
        Me.pnlList.BackColor = Color.White
        Me.lvList.BackColor = Color.White

        Me.MonthCalendar1.TitleBackColor = m_cpColourPalette.CAF_Dark
        Me.MonthCalendar1.TitleForeColor = Color.White

        ' The calendar, empty and list panels fill the same area, and BringToFront decides which
        ' one is on top.
        Select Case m_enlistType

            Case ucPickerList.LType.DatePicker
                Me.pnlCalender.Visible = True
                Me.pnlCalender.BringToFront()
                Me.pnlListView.Visible = False

            Case ucPickerList.LType.ListPicker
                Me.pnlCalender.Visible = False
                Me.pnlListView.BringToFront()
                Me.pnlListView.Visible = True
                Me.lvList.ShowItemToolTips = True

            Case ucPickerList.LType.EmptyPicker
                ' Labels for the current items replace any added by an earlier call.
                ConvertListToLabels()
                Me.pnlEmpty.BringToFront()

        End Select
    End Sub

    ''' <summary>
    ''' The column is text width + 10 and the control is text width + left/right padding + 30. For
    ''' example, 150 px text with 6 px padding gives a 160 column and a 192 control. An empty list
    ''' or a bad index leaves both sizes unchanged.
    ''' </summary>
    Public Sub AutoSizeWidth(ByVal intIndexOfItem As Integer)
        'To be amended - I need to iterate through every item to display
        Try
            Using g As System.Drawing.Graphics = Me.lvList.CreateGraphics
            Dim fnt As Drawing.Font = lvList.Font
            Dim sf As New System.Drawing.StringFormat
            If Me.lvList.Items.Count = 0 Then
                Throw New Exception("Items.count = 0 in AutoResize\ucPickerList")
            End If

            sf.FormatFlags = StringFormatFlags.NoWrap
            Dim intStringPixelLength As Integer = g.MeasureString(Me.lvList.Items(intIndexOfItem).Text, lvList.Font).Width

            Me.lvList.Columns(0).Width = intStringPixelLength + 10

            Me.Width = intStringPixelLength + pnlList.DockPadding.Left + pnlList.DockPadding.Right + 30
            End Using
        Catch ex As Exception

        End Try
    End Sub


    Public Sub SizeWidth(ByVal width As Integer)
        Try
            Me.lvList.Columns(0).Width = width

            ' Uses the same +30 rule as AutoSizeWidth so both sizing paths agree.
            Me.Width = width + pnlList.DockPadding.Left + pnlList.DockPadding.Right + 30
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rows count as 13 px each and are capped at intMaxVisibleValues. For example, a 17 px
    ''' toolbar, 6 px padding on each side, 20 items and a cap of 8 give 17 + 12 + 8*13 + 30 = 163.
    ''' An empty list leaves the size unchanged.
    ''' </summary>
    Public Sub AutoSizeHeight(ByVal intMaxVisibleValues As Integer)
        Try
            Using g As System.Drawing.Graphics = Me.lvList.CreateGraphics
            Dim fnt As Drawing.Font = lvList.Font


            Dim sf As New System.Drawing.StringFormat

            If Me.lvList.Items.Count <> 0 Then
                'makes stringformat ignore wrapping
                sf.FormatFlags = StringFormatFlags.NoWrap

                Dim intHeightStringPixelLength As Integer = 13

                Dim intLVHeight As Integer
                'i want to not allow the listview to have more the dim intMaxVisibleValues, else we enforce scrolling listbox
                If m_enlistType = LType.DatePicker Then
                    'NOTHING
                Else
                    If intMaxVisibleValues <= Me.lvList.Items.Count Then
                        intLVHeight = intMaxVisibleValues
                        ' Each call that reaches the cap widens the control by another 10.
                        Me.Width = Me.Width + 10 'enables all to fit the list with the slider
                    End If
                    If intMaxVisibleValues > Me.lvList.Items.Count Then
                        intLVHeight = Me.lvList.Items.Count
                    End If
                End If
                'added 30 to height just to make sure....taking the top pnl
                Me.Height = pnlToolbar.Height + pnlList.DockPadding.Top + pnlList.DockPadding.Bottom + (intLVHeight * intHeightStringPixelLength) + 30
            End If
            End Using
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Acts on the shared current instance, which may be a different picker than this one.
    ''' </summary>
    Public Sub DisposeAll()
        'call this from the cafGrid if we need to ..disposing of teh instance
        If m_intInstanceCount > 0 Then m_objCurrentInstance.RemoveIt()
    End Sub
    ''' <summary>
    ''' Only suppresses finalization. It does not hide, detach or change the instance count.
    ''' </summary>
    Public Sub InstanceCheckerDispose()
        'this is called by show-instance checker
        'dont remove normally client controls onto frames etc
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Hides and detaches the picker but does not remove it from its parent panel or dispose it.
    ''' </summary>
    Private Sub RemoveIt()

        Try
            m_objClient = Nothing
            m_objCurrentInstance = Nothing

            m_intInstanceCount -= 1
            Me.Visible = False

            GC.SuppressFinalize(Me)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub ClearPickList()
        Me.lvList.Items.Clear()
    End Sub

    ''' <summary>
    ''' colIndices is a 1-based Collection of 0-based part positions. For example, "A ; B ; C" with
    ''' splitter ";" and indices {2, 0} gives "C ; A". Only the first character of the splitter is
    ''' used, and any failure, such as an index beyond the parts, returns "".
    ''' </summary>
    Private Function SplitIt(ByVal strSelectedItem As String, ByVal splitter As String, ByVal colIndices As Collection) As String
        Try
            Dim strParts() As String = strSelectedItem.Split(CChar(splitter))
            Dim strResult As String = ""
            For i As Integer = 1 To colIndices.Count
                If i < colIndices.Count Then
                    strResult = strResult & Trim(strParts(CInt(colIndices(i)))) & " " & splitter & " "
                Else
                    strResult &= Trim(strParts(CInt(colIndices(i))))
                End If
            Next
            Return strResult
        Catch ex As Exception
            Return ""
        End Try
    End Function

#End Region

#Region "Event Handlers"

    Private Sub cmdCloseList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseList.Click
        ' Runs before Closed is raised, so handlers see the picker already detached and the count
        ' already lowered.
        RemoveIt()
        RaiseEvent Closed()

    End Sub

    Private Sub lvList_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles lvList.DrawItem
        Using itemFont As Font = New System.Drawing.Font("Arial", 8.0!, FontStyle.Regular)
        Dim lstView As ListView = DirectCast(sender, ListView)
        Dim itemString As String = lstView.Items(e.ItemIndex).Text

        'Draw the background.
        Using singleClor As New SolidBrush(lstView.BackColor)
            e.Graphics.FillRectangle(singleClor, e.Bounds)
        End Using

        'disabledlist contains items from the list that are disabled and are required to show as disabled in the ListView, for example 
        'chart of accounts in the financial statement grid
        If Me.DisabledList.Contains(itemString) Then
            ' Matching is on the exact item text and is case-sensitive.
            Using disabledColor As New SolidBrush(Color.Gray)
                e.Graphics.DrawString(itemString, itemFont, disabledColor, e.Bounds.X, e.Bounds.Y)
            End Using
        Else
            Using singleClor As New SolidBrush(lstView.ForeColor)
                e.Graphics.DrawString(itemString, itemFont, singleClor, e.Bounds.X, e.Bounds.Y)
            End Using
        End If
        End Using
    End Sub

    Private Sub lvList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvList.SelectedIndexChanged

        ' After RemoveIt the client is Nothing, so later selection changes are ignored. An empty
        ' box also ignores picks. When no branch below applies, the picker is still removed.
        If lvList.SelectedItems.Count <> 0 AndAlso m_bEmptyBox = False AndAlso m_objClient IsNot Nothing Then
            ' In validation mode the pick raises ValidateItem and Dirty and returns before the
            ' caption changes and before RemoveIt, so the picker stays open and the client is left
            ' as it was.
            If m_blnValidate = True Then
                RaiseEvent ValidateItem(lvList.SelectedItems(0).Text)
                RaiseEvent Dirty()
                Return
            End If

            ' The split branch sets only the caption, never the tag. It also skips the Issued
            ' check.
            If Me.m_UsesSplitNSCString = True Then
                Dim strDescription As String
                strDescription = SplitIt(lvList.SelectedItems(0).Text, m_strSplitterchar, m_colIndices)

                'hopefully this way it wont get in recursion and change is fired only once
                m_objClient.Caption = strDescription
                RaiseEvent SetNSCDetails()
                RaiseEvent Dirty()

            ElseIf m_objClient.Issued = False Then
                'hopefully this way it wont get in recursion and change is fired only once
                m_objClient.Caption = lvList.SelectedItems(0).Text

                If m_bUsesTags = True Then
                    If m_objProjectStore IsNot Nothing Then
                        m_objClient.Tag = m_objProjectStore.GetCompany(CStr(lvList.SelectedItems(0).Tag))
                    Else
                        m_objClient.Tag = lvList.SelectedItems(0).Tag
                    End If

                End If
                RaiseEvent ItemPicked(m_objClient)

                RaiseEvent Dirty()
            End If

            'Do we lose the time taken to draw the first few items? since we remove the list, rather than use the visibility TRUE and FALSE otion?
            'The account chart is not very big, so compared to the time taken to set up a form, I guess this is ok.
            RemoveIt()
        End If

    End Sub

    Public Sub PopulateTest(ByVal blnAutoDiscover As Boolean)
        'this is a test sub to test autodiscovery

        Dim dtData As DataTable = New DataTable()
        dtData.Columns.Add("ItemID")
        dtData.Columns.Add("ItemName")

        Dim drow As DataRow
        drow = dtData.NewRow()
        drow.Item(0) = "1"
        drow.Item(1) = "Item1"
        dtData.Rows.Add(drow)

        drow = dtData.NewRow()
        drow.Item(0) = "2"
        drow.Item(1) = "Item2"
        dtData.Rows.Add(drow)

        ' To declare data binding of your DataListView to the DataTable 
        ' Simply set the DataSource and DataMember properties.
        Me.lvList.DataSource = dtData
        If blnAutoDiscover = False Then
            Me.lvList.AutoDiscover = False
            Me.lvList.Columns.Add("ItemID")
            Me.lvList.Columns(0).Width = 200

        Else
            Me.lvList.AutoDiscover = True

        End If

    End Sub

    Public Sub PopulatePickListWithNonCriticalRoles(ByVal ps As ProjectStore)
        ' Now open type picklist to populate
        ClearPickList()
        Dim i As Integer
        Dim newItem As ListViewItem
        Dim dtData As DataTable = ps.GetNonCriticalRoles
        If dtData.Rows.Count > 0 Then
            Me.lvList.DataSource = dtData
            Me.lvList.Columns.Add("ID")
            Me.lvList.Columns(0).Width = 200
            For i = 0 To dtData.Rows.Count - 1
                newItem = Me.lvList.Items(i)
                ' The Role is built from the item's own first subitem text, so sorting cannot
                ' mismatch tags and rows.
                Dim objRole As New Role(newItem.SubItems(0).Text)
                newItem.Tag = objRole
            Next
        Else
            ' With no rows, a placeholder item is shown and EmptyBox turns the picker into
            ' read-only labels whose picks are ignored.
            newItem = New ListViewItem("No roles...")
            Me.lvList.Items.Add(newItem)
            Me.EmptyBox = True
        End If

    End Sub

    Private Sub lvList_Move(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lvList.MouseMove
        Try

            m_intOldItemHovered = m_intNewItemHovered

            If Not Me.lvList.GetItemAt(e.X, e.Y) Is Nothing Then
                m_intNewItemHovered = Me.lvList.GetItemAt(e.X, e.Y).Index
            Else ' No items at that pixel.
                Return
            End If

            If m_intOldItemHovered <> m_intNewItemHovered Then
                ' A normal move occured.
                ' Change the color.
                Me.lvList.Items(m_intNewItemHovered).BackColor = Color.White
                Me.lvList.Items(m_intOldItemHovered).BackColor = Color.WhiteSmoke
            ElseIf m_intOldItemHovered = 0 AndAlso m_intNewItemHovered = 0 Then
                ' New case.  If the first item is hovered over the first time.
                Me.lvList.Items(m_intNewItemHovered).BackColor = Color.White
            End If

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
