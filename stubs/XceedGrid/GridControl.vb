' Stand-in for the Xceed Grid for .NET library (Xceed.Grid), which can't be had here: the grid
' control and its detail grids. The grid shows the rows of its DataSource/DataMember table (sorted
' by SortedColumns), each master row with its detail rows from the DataMember relation; a click
' makes a row current, a click on the +/- box expands or collapses its detail grid, and a
' double-click raises the cell's DoubleClick.
Imports System.ComponentModel

Namespace Xceed.Grid

    ''' <summary>A detail grid template, and for each master row a copy holding its child rows.
    ''' The grid's own rows sit in a master group of this type named "Grid".</summary>
    Public Class DetailGrid
        Inherits VisualGridElement
        Implements ISupportInitialize
        Private m_collapsed As Boolean
        Friend Grid As GridControl
        Public Property AccessibleName As String = "Detail grid"
        Public Property Title As String
        Public Property DataSource As Object
        Public Property DataMember As String
        Public Property DataRowTemplate As DataRow
        Public ReadOnly Property Columns As New ColumnList(Nothing)
        Public ReadOnly Property HeaderRows As New List(Of Row)
        Public ReadOnly Property SideMargin As New SideMargin
        Public ReadOnly Property DataRows As New List(Of DataRow)

        Public Property Collapsed As Boolean
            Get
                Return m_collapsed
            End Get
            Set(value As Boolean)
                m_collapsed = value
                If Grid IsNot Nothing Then Grid.Relayout()
            End Set
        End Property

        Public Sub Expand()
            Collapsed = False
        End Sub

        Public Sub Collapse()
            Collapsed = True
        End Sub

        ''' <summary>The copy of this template for one master record: its rows are the record's
        ''' children through the relation named last in DataMember ("Table.Relation").</summary>
        Friend Function Instantiate(master As DataRowView, grid As GridControl) As DetailGrid
            Dim d As New DetailGrid With {.AccessibleName = AccessibleName, .Title = Title, .DataRowTemplate = DataRowTemplate}
            d.CopyFrom(Me)
            d.m_collapsed = m_collapsed
            d.SideMargin.Width = SideMargin.Width
            For Each c As Column In Columns
                d.Columns.Add(c)
            Next
            d.HeaderRows.AddRange(HeaderRows)
            Dim relation = If(DataMember, "")
            relation = relation.Substring(relation.LastIndexOf("."c) + 1)
            If relation <> "" AndAlso master.DataView.Table.ChildRelations.Contains(relation) Then
                Dim template = If(DataRowTemplate, New DataRow())
                For Each child As DataRowView In master.CreateChildView(relation)
                    d.DataRows.Add(DataRow.Build(template, d.Columns, child, grid, d))
                Next
            End If
            d.Grid = grid
            Return d
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize

        Private m_init As Integer
        Private m_dataSource As Object
        Private m_dataMember As String
        Private m_template As DataRow
        Private m_current As Row
        Private ReadOnly m_master As New DetailGrid With {.AccessibleName = "Grid"}
        Private ReadOnly m_lines As New List(Of Line)
        Private m_scroll As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}

        Private Class Line
            Public Row As Row
            Public Indent As Integer
            Public Columns As ColumnList
            Public Detail As DetailGrid
        End Class

        Public Event CurrentRowChanged As EventHandler

        Public ReadOnly Property Columns As ColumnList
        Public ReadOnly Property DetailGridTemplates As New List(Of DetailGrid)
        Public ReadOnly Property FixedHeaderRows As New List(Of Row)
        Public ReadOnly Property SortedColumns As New List(Of Column)
        Public ReadOnly Property SelectedRows As New List(Of Row)
        Public ReadOnly Property RowSelectorPane As New RowSelectorPane
        Public Property GridLineColor As Color = Color.Gainsboro
        ''' <summary>
        ''' Stored only: no tree lines are drawn between master and detail rows here, whereas the
        ''' library draws them when this is true.
        ''' </summary>
        Public Property ShowTreeLines As Boolean = True
        ''' <summary>
        ''' Stored only: painting is the same for every style in this stub, whereas the library
        ''' changes the look of the grid by it.
        ''' </summary>
        Public Property UIStyle As Xceed.UI.UIStyle
        Public Property [ReadOnly] As Boolean
        ''' <summary>
        ''' Stored only: this stub handles no keys at all, so arrow keys move neither the current
        ''' row nor a current cell, whereas the library navigates by keyboard.
        ''' </summary>
        Public Property AllowCellNavigation As Boolean = True
        ''' <summary>
        ''' Stored only: no border is drawn in this stub, whereas the library draws the grid's
        ''' border by it.
        ''' </summary>
        Public Property BorderStyle As BorderStyle
        ''' <summary>
        ''' Ignored: only a vertical bar exists, shown when the lines overflow the client height,
        ''' and columns past the right edge are clipped; the library lets this choose which bars may
        ''' appear.
        ''' </summary>
        Public Property ScrollBars As GridScrollBars = GridScrollBars.Both

        Public Sub New()
            Columns = New ColumnList(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Window
            Controls.Add(m_scroll)
            AddHandler m_scroll.ValueChanged, Sub() Invalidate()
        End Sub

        Public Property DataSource As Object
            Get
                Return m_dataSource
            End Get
            Set(value As Object)
                m_dataSource = value
                Rebind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return m_dataMember
            End Get
            Set(value As String)
                m_dataMember = value
                Rebind()
            End Set
        End Property

        Public Property DataRowTemplate As DataRow
            Get
                Return m_template
            End Get
            Set(value As DataRow)
                m_template = value
                Rebind()
            End Set
        End Property

        ''' <summary>The master rows, one per record of the bound table.</summary>
        Public ReadOnly Property DataRows As List(Of DataRow)
            Get
                Return m_master.DataRows
            End Get
        End Property

        Public Property CurrentRow As Row
            Get
                Return m_current
            End Get
            Set(value As Row)
                If value Is m_current Then Return
                m_current = value
                Invalidate()
                RaiseEvent CurrentRowChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend ReadOnly Property IsInitializing As Boolean
            Get
                Return m_init > 0
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If m_init > 0 Then m_init -= 1
            Rebind()
        End Sub

        Private Function BoundTable() As DataTable
            Dim ds = TryCast(m_dataSource, DataSet)
            If ds IsNot Nothing Then
                If String.IsNullOrEmpty(m_dataMember) OrElse Not ds.Tables.Contains(m_dataMember) Then Return Nothing
                Return ds.Tables(m_dataMember)
            End If
            Dim dv = TryCast(m_dataSource, DataView)
            If dv IsNot Nothing Then Return dv.Table
            Return TryCast(m_dataSource, DataTable)
        End Function

        Private m_watched As DataTable

        Private Sub BoundTableChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            If e.Action = DataRowAction.Add OrElse e.Action = DataRowAction.Delete OrElse e.Action = DataRowAction.Change Then Rebind()
        End Sub

        ''' <summary>Rebuilds the rows from the data source (not while initializing).</summary>
        Friend Sub Rebind()
            If IsInitializing Then Return
            m_master.DataRows.Clear()
            SelectedRows.Clear()
            m_current = Nothing
            Dim table = BoundTable()
            If table IsNot m_watched Then
                ' Rows added to or deleted from the bound table show, as in a bound grid.
                If m_watched IsNot Nothing Then
                    RemoveHandler m_watched.RowChanged, AddressOf BoundTableChanged
                    RemoveHandler m_watched.RowDeleted, AddressOf BoundTableChanged
                End If
                m_watched = table
                If table IsNot Nothing Then
                    AddHandler table.RowChanged, AddressOf BoundTableChanged
                    AddHandler table.RowDeleted, AddressOf BoundTableChanged
                End If
            End If
            If table IsNot Nothing Then
                Dim view As New DataView(table)
                Dim keys As New List(Of String)
                For Each c As Column In SortedColumns
                    If c.FieldName IsNot Nothing AndAlso table.Columns.Contains(c.FieldName) AndAlso c.SortDirection <> SortDirection.None Then
                        keys.Add("[" & c.FieldName & "]" & If(c.SortDirection = SortDirection.Descending, " DESC", ""))
                    End If
                Next
                view.Sort = String.Join(",", keys)
                Dim template = If(m_template, New DataRow())
                For Each drv As DataRowView In view
                    Dim r = DataRow.Build(template, Columns, drv, Me, m_master)
                    For Each dt As DetailGrid In DetailGridTemplates
                        r.DetailGrids.Add(dt.Instantiate(drv, Me))
                    Next
                    m_master.DataRows.Add(r)
                Next
                ' Once filled, the first row is current, as in a bound grid.
                If m_master.DataRows.Count > 0 Then m_current = m_master.DataRows(0)
            End If
            For Each hr In FixedHeaderRows
                Dim cr = TryCast(hr, CellRow)
                If cr IsNot Nothing Then cr.AttachCells(Columns)
            Next
            Relayout()
        End Sub

        Private ReadOnly Property LineHeight As Integer
            Get
                Return Font.Height + 6
            End Get
        End Property

        ''' <summary>Lists the lines to draw: header rows, master rows and expanded detail rows.</summary>
        Friend Sub Relayout()
            m_lines.Clear()
            ' Header rows go into the same scrolling list as data rows, so they scroll out of view
            ' with them; the library keeps fixed header rows at the top while the data scrolls.
            For Each hr In FixedHeaderRows
                If hr.Visible AndAlso TypeOf hr Is CellRow Then m_lines.Add(New Line With {.Row = hr, .Columns = Columns})
            Next
            For Each r In m_master.DataRows
                m_lines.Add(New Line With {.Row = r, .Columns = Columns, .Indent = If(r.DetailGrids.Count > 0, 14, 0)})
                For Each d In r.DetailGrids
                    If d.Collapsed Then Continue For
                    Dim indent = 14 + d.SideMargin.Width
                    For Each hr In d.HeaderRows
                        Dim cr = TryCast(hr, CellRow)
                        If cr Is Nothing OrElse Not hr.Visible Then Continue For
                        cr.AttachCells(d.Columns)
                        m_lines.Add(New Line With {.Row = hr, .Columns = d.Columns, .Indent = indent, .Detail = d})
                    Next
                    For Each dr In d.DataRows
                        m_lines.Add(New Line With {.Row = dr, .Columns = d.Columns, .Indent = indent, .Detail = d})
                    Next
                Next
            Next
            Dim visibleLines = Math.Max(1, ClientSize.Height \ LineHeight)
            m_scroll.Visible = m_lines.Count > visibleLines
            m_scroll.Maximum = Math.Max(0, m_lines.Count - 1)
            m_scroll.LargeChange = visibleLines
            Invalidate()
        End Sub

        Friend Sub EnsureVisible(row As Row)
            Dim i = m_lines.FindIndex(Function(l) l.Row Is row)
            If i >= 0 AndAlso m_scroll.Visible Then m_scroll.Value = Math.Min(i, m_scroll.Maximum)
        End Sub

        Private Function LineAt(y As Integer) As Integer
            Dim i = y \ LineHeight + If(m_scroll.Visible, m_scroll.Value, 0)
            Return If(i >= 0 AndAlso i < m_lines.Count, i, -1)
        End Function

        Private Iterator Function CellRects(line As Line, y As Integer) As IEnumerable(Of KeyValuePair(Of Cell, Rectangle))
            Dim x = line.Indent
            Dim cr = DirectCast(line.Row, CellRow)
            For Each col In line.Columns.Shown()
                Dim c = cr.Cells(col.FieldName)
                If c IsNot Nothing Then Yield New KeyValuePair(Of Cell, Rectangle)(c, New Rectangle(x, y, col.Width, LineHeight))
                x += col.Width
            Next
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim first = If(m_scroll.Visible, m_scroll.Value, 0)
            Using pen As New Pen(If(GridLineColor.IsEmpty OrElse GridLineColor = Color.Transparent, SystemColors.Control, GridLineColor))
                For i = first To m_lines.Count - 1
                    Dim y = (i - first) * LineHeight
                    If y > ClientSize.Height Then Exit For
                    Dim line = m_lines(i)
                    Dim back = If(line.Row Is m_current, SystemColors.Highlight, line.Row.BackColor)
                    If TypeOf line.Row Is ColumnManagerRow Then back = SystemColors.Control
                    If Not back.IsEmpty Then
                        Using b As New SolidBrush(back)
                            e.Graphics.FillRectangle(b, line.Indent, y, ClientSize.Width, LineHeight)
                        End Using
                    End If
                    Dim dr = TryCast(line.Row, DataRow)
                    If dr IsNot Nothing AndAlso dr.DetailGrids.Count > 0 Then
                        Dim box As New Rectangle(2, y + (LineHeight - 9) \ 2, 9, 9)
                        e.Graphics.DrawRectangle(Pens.Gray, box)
                        e.Graphics.DrawLine(Pens.Black, box.Left + 2, box.Top + 4, box.Right - 2, box.Top + 4)
                        If dr.DetailGrids(0).Collapsed Then e.Graphics.DrawLine(Pens.Black, box.Left + 4, box.Top + 2, box.Left + 4, box.Bottom - 2)
                    End If
                    For Each kv In CellRects(line, y)
                        kv.Key.Paint(e.Graphics, kv.Value)
                        e.Graphics.DrawRectangle(pen, kv.Value)
                    Next
                Next
            End Using
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Relayout()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim i = LineAt(e.Y)
            If i < 0 Then Return
            Dim dr = TryCast(m_lines(i).Row, DataRow)
            ' Clicks on header rows end here, so clicking a column header neither sorts nor
            ' selects, whereas the library's column manager row sorts by the clicked column.
            If dr Is Nothing Then Return
            If e.X < 14 AndAlso dr.DetailGrids.Count > 0 AndAlso m_lines(i).Detail Is Nothing Then
                dr.DetailGrids(0).Collapsed = Not dr.DetailGrids(0).Collapsed
            ElseIf dr.CanBeCurrent Then
                CurrentRow = dr
                SelectedRows.Clear()
                SelectedRows.Add(dr)
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim i = LineAt(e.Y)
            If i < 0 OrElse TypeOf m_lines(i).Row IsNot DataRow Then Return
            For Each kv In CellRects(m_lines(i), 0)
                If e.X >= kv.Value.Left AndAlso e.X < kv.Value.Right Then kv.Key.FireDoubleClick()
            Next
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If m_scroll.Visible Then m_scroll.Value = Math.Max(0, Math.Min(m_scroll.Maximum - m_scroll.LargeChange + 1, m_scroll.Value - Math.Sign(e.Delta) * 3))
        End Sub
    End Class
End Namespace
