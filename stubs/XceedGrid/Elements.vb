' Stand-in for the Xceed Grid for .NET library (Xceed.Grid, Xceed.UI), which can't be had here: a
' third-party commercial grid. Only the members the project calls: columns, row and cell templates
' (DataRow/DataCell with CreateInstance/CreateCell), header rows, detail grids bound through a
' DataSet relation, and the licence key property, which checks nothing.
Imports System.ComponentModel

Namespace Xceed.UI
    Public Enum UIStyle
        WindowsClassic = 0
        [System] = 1
    End Enum
End Namespace

Namespace Xceed.Grid

    Public NotInheritable Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    Public Enum SortDirection
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Enum ShowPlusMinus
        Auto = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum HorizontalAlignment
        [Default] = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum GridScrollBars
        None = 0
        Horizontal = 1
        Vertical = 2
        Both = 3
    End Enum

    Public Class GridPaintEventArgs
        Inherits EventArgs
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property ClipRectangle As Rectangle
        Public Sub New(g As Graphics, rect As Rectangle)
            Graphics = g
            ClipRectangle = rect
        End Sub
    End Class

    Public Class LeavingEditEventArgs
        Inherits EventArgs
        Public Property NewValue As Object
        Public Property Cancel As Boolean
        Public Sub New(newValue As Object)
            Me.NewValue = newValue
        End Sub
    End Class

    Public Class RowSelector
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.Empty
        Public Property EditImageIndex As Integer
    End Class

    ''' <summary>
    ''' Stored only: the grid in this stub draws no row selector pane and starts cells at the row's
    ''' indent, whereas the library shows a selector column left of the cells while Visible is true.
    ''' </summary>
    Public Class RowSelectorPane
        Public Property Visible As Boolean = True
        Public Property Width As Integer = 17
    End Class

    ''' <summary>
    ''' Only Width is read, as part of a detail row's indent; BackColor is never painted in this
    ''' stub, whereas the library fills the margin with it.
    ''' </summary>
    Public Class SideMargin
        Public Property BackColor As Color = Color.Empty
        Public Property Width As Integer = 14
    End Class

    ''' <summary>Colours, read-only flag and the DoubleClick handlers, which copies made from a
    ''' template keep.</summary>
    Public Class VisualGridElement
        Private m_handlers As New List(Of EventHandler)
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property [ReadOnly] As Boolean
        ''' <summary>
        ''' Stored and copied from templates but never read when painting: cell text is always drawn
        ''' left-aligned in this stub, whereas the library aligns it by this value.
        ''' </summary>
        Public Property HorizontalAlignment As HorizontalAlignment

        Public Custom Event DoubleClick As EventHandler
            AddHandler(value As EventHandler)
                m_handlers.Add(value)
            End AddHandler
            RemoveHandler(value As EventHandler)
                m_handlers.Remove(value)
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                For Each h As EventHandler In m_handlers.ToArray()
                    h(sender, e)
                Next
            End RaiseEvent
        End Event

        Protected Sub CopyFrom(template As VisualGridElement)
            If template Is Nothing Then Return
            BackColor = template.BackColor
            ForeColor = template.ForeColor
            [ReadOnly] = template.ReadOnly
            HorizontalAlignment = template.HorizontalAlignment
            m_handlers.AddRange(template.m_handlers)
        End Sub

        Friend Sub FireDoubleClick()
            RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class Column
        Private m_field As String
        Private m_sort As SortDirection
        Friend Owner As GridControl
        Public Property Title As String
        Public Property Visible As Boolean = True
        Public Property VisibleIndex As Integer
        Public Property Width As Integer = 90
        Public Property FormatSpecifier As String
        Public Property [ReadOnly] As Boolean
        ''' <summary>
        ''' Stored only: cells are always drawn on one line with an ellipsis, whereas the library
        ''' wraps a column's text when this is true.
        ''' </summary>
        Public Property WordWrap As Boolean

        Public ReadOnly Property FieldName As String
            Get
                Return m_field
            End Get
        End Property

        ''' <summary>Setting a direction on a column of a bound grid sorts the grid by it.</summary>
        Public Property SortDirection As SortDirection
            Get
                Return m_sort
            End Get
            Set(value As SortDirection)
                m_sort = value
                If Owner IsNot Nothing AndAlso Not Owner.IsInitializing Then
                    Owner.SortedColumns.Clear()
                    If value <> SortDirection.None Then Owner.SortedColumns.Add(Me)
                    Owner.Rebind()
                End If
            End Set
        End Property

        Public Sub Initialize(fieldName As String)
            m_field = fieldName
            If Title Is Nothing Then Title = fieldName
        End Sub
    End Class

    Public Class DataBoundColumn
        Inherits Column
    End Class

    Public Class ColumnList
        Inherits Collections.ObjectModel.Collection(Of Column)
        Private m_owner As GridControl
        Friend Sub New(owner As GridControl)
            m_owner = owner
        End Sub
        Default Public Overloads ReadOnly Property Item(fieldName As String) As Column
            Get
                For Each c As Column In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As Column)
            item.Owner = m_owner
            MyBase.InsertItem(index, item)
        End Sub
        ''' <summary>Visible columns in display order.</summary>
        Friend Function Shown() As List(Of Column)
            Dim l As New List(Of Column)
            For Each c As Column In Me
                If c.Visible Then l.Add(c)
            Next
            l.Sort(Function(a, b) a.VisibleIndex.CompareTo(b.VisibleIndex))
            Return l
        End Function
    End Class

    Public Class Cell
        Inherits VisualGridElement
        Private m_field As String
        Private m_value As Object
        Private m_column As Column
        Private m_row As Row
        Public Property FormatSpecifier As String

        ''' <summary>Raised when an in-place edit ends; this stand-in has no in-place editor.</summary>
        Public Event LeavingEdit(sender As Object, e As LeavingEditEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(parentColumn As Column)
            m_column = parentColumn
            If parentColumn IsNot Nothing Then m_field = parentColumn.FieldName
        End Sub

        Protected Sub New(template As Cell)
            CopyFrom(template)
            m_field = template.m_field
            m_value = template.m_value
            FormatSpecifier = template.FormatSpecifier
        End Sub

        Public Sub Initialize(fieldName As String)
            m_field = fieldName
        End Sub

        Public ReadOnly Property FieldName As String
            Get
                Return m_field
            End Get
        End Property

        Public ReadOnly Property ParentColumn As Column
            Get
                Return m_column
            End Get
        End Property

        Public ReadOnly Property ParentRow As Row
            Get
                Return m_row
            End Get
        End Property

        ''' <summary>A data cell reads and writes its field of the bound row; others keep their own value.</summary>
        Public Overridable Property Value As Object
            Get
                Dim drv = BoundView()
                If drv IsNot Nothing Then Return drv(m_field)
                Return m_value
            End Get
            Set(value As Object)
                Dim drv = BoundView()
                If drv IsNot Nothing Then
                    drv(m_field) = If(value, DBNull.Value)
                Else
                    m_value = value
                End If
            End Set
        End Property

        Private Function BoundView() As DataRowView
            Dim dr = TryCast(m_row, DataRow)
            If dr Is Nothing OrElse dr.View Is Nothing OrElse m_field Is Nothing Then Return Nothing
            If Not dr.View.DataView.Table.Columns.Contains(m_field) Then Return Nothing
            Return dr.View
        End Function

        Protected Overridable Function CreateInstance() As Cell
            Return New Cell(Me)
        End Function

        Friend Function Clone() As Cell
            Return CreateInstance()
        End Function

        Friend Sub Attach(row As Row, column As Column)
            m_row = row
            m_column = column
            If m_field Is Nothing AndAlso column IsNot Nothing Then m_field = column.FieldName
        End Sub

        ''' <summary>The text shown: the value formatted with FormatSpecifier (or the column's).</summary>
        Public Overridable ReadOnly Property DisplayText As String
            Get
                Dim v = Value
                If v Is Nothing OrElse IsDBNull(v) Then Return ""
                Dim fmt = If(FormatSpecifier, If(m_column IsNot Nothing, m_column.FormatSpecifier, Nothing))
                If Not String.IsNullOrEmpty(fmt) AndAlso TypeOf v Is IFormattable Then
                    Return DirectCast(v, IFormattable).ToString(fmt, Nothing)
                End If
                Return v.ToString()
            End Get
        End Property

        ''' <summary>Paints the cell's text; the graphics origin is the cell's top-left corner.</summary>
        Protected Overridable Sub PaintForeground(e As GridPaintEventArgs)
            Dim fore = If(ForeColor.IsEmpty, SystemColors.WindowText, ForeColor)
            ' The text uses Control.DefaultFont whatever Font the grid has, while the grid's line
            ' height follows the grid's own Font, so a larger grid font gives taller rows with the
            ' same text; the library draws cells in the grid's font.
            TextRenderer.DrawText(e.Graphics, DisplayText, Control.DefaultFont, e.ClipRectangle, fore,
                                  TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or TextFormatFlags.SingleLine)
        End Sub

        Friend Sub Paint(g As Graphics, rect As Rectangle)
            Dim state = g.Save()
            g.SetClip(rect)
            g.TranslateTransform(rect.X, rect.Y)
            If Not BackColor.IsEmpty Then
                Using b As New SolidBrush(BackColor)
                    g.FillRectangle(b, 0, 0, rect.Width, rect.Height)
                End Using
            End If
            PaintForeground(New GridPaintEventArgs(g, New Rectangle(0, 0, rect.Width, rect.Height)))
            g.Restore(state)
        End Sub
    End Class

    Public Class DataCell
        Inherits Cell
        Public Sub New()
        End Sub
        Public Sub New(parentColumn As Column)
            MyBase.New(parentColumn)
        End Sub
        Protected Sub New(template As DataCell)
            MyBase.New(template)
        End Sub
        Protected Overrides Function CreateInstance() As Cell
            Return New DataCell(Me)
        End Function
    End Class

    Public Class ValueCell
        Inherits Cell
        Public Sub New()
        End Sub
        Protected Sub New(template As ValueCell)
            MyBase.New(template)
        End Sub
        Protected Overrides Function CreateInstance() As Cell
            Return New ValueCell(Me)
        End Function
    End Class

    ''' <summary>A column header cell: shows its column's title.</summary>
    Public Class ColumnManagerCell
        Inherits Cell
        Public Sub New()
        End Sub
        Public Overrides ReadOnly Property DisplayText As String
            Get
                Return If(ParentColumn IsNot Nothing, ParentColumn.Title, FieldName)
            End Get
        End Property
    End Class

    Public Class CellList
        Inherits Collections.ObjectModel.Collection(Of Cell)
        Default Public Overloads ReadOnly Property Item(fieldName As String) As Cell
            Get
                For Each c As Cell In Me
                    If String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
                Return Nothing
            End Get
        End Property
    End Class

    Public Class Row
        Inherits VisualGridElement
        Friend Grid As GridControl
        Friend Group As DetailGrid
        Public Property Visible As Boolean = True
        Public Property CanBeCurrent As Boolean = True
        Public Property AllowCellNavigation As Boolean = True
        Public ReadOnly Property RowSelector As New RowSelector

        Public Sub New()
        End Sub
        Protected Sub New(template As Row)
            CopyFrom(template)
            Visible = template.Visible
            CanBeCurrent = template.CanBeCurrent
            AllowCellNavigation = template.AllowCellNavigation
        End Sub

        ''' <summary>The detail grid (or the grid's own master group) holding the row.</summary>
        Public ReadOnly Property ParentGroup As DetailGrid
            Get
                Return Group
            End Get
        End Property

        Public ReadOnly Property ParentGrid As DetailGrid
            Get
                Return Group
            End Get
        End Property

        Public Sub BringIntoView()
            If Grid IsNot Nothing Then Grid.EnsureVisible(Me)
        End Sub

        Protected Overridable Function CreateInstance() As Row
            Return New Row(Me)
        End Function

        Friend Function NewFromTemplate() As Row
            Return CreateInstance()
        End Function
    End Class

    Public Class CellRow
        Inherits Row
        Implements ISupportInitialize
        Public ReadOnly Property Cells As New CellList
        Public Sub New()
        End Sub
        Protected Sub New(template As CellRow)
            MyBase.New(template)
        End Sub
        Friend Sub AttachCells(columns As ColumnList)
            For Each c As Cell In Cells
                c.Attach(Me, columns(c.FieldName))
            Next
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ValueRow
        Inherits CellRow
    End Class

    Public Class ColumnManagerRow
        Inherits CellRow
        ''' <summary>
        ''' Stored only: this stub has no column dragging, so headers can't be reordered whatever
        ''' this holds, unlike the library's column manager row.
        ''' </summary>
        Public Property AllowColumnReorder As Boolean = True
    End Class

    ''' <summary>
    ''' No behaviour here: the grid in this stub neither groups rows nor draws this row, since its
    ''' layout takes only CellRow header rows, whereas the library shows the grouped columns in it.
    ''' </summary>
    Public Class GroupByRow
        Inherits Row
    End Class

    ''' <summary>A row of the bound table; its cells come from the template's cells or CreateCell.</summary>
    Public Class DataRow
        Inherits CellRow
        Friend View As DataRowView
        Public Property ShowPlusMinus As ShowPlusMinus
        Public ReadOnly Property DetailGrids As New List(Of DetailGrid)

        Public Sub New()
        End Sub

        Protected Sub New(template As DataRow)
            MyBase.New(template)
            ShowPlusMinus = template.ShowPlusMinus
        End Sub

        Protected Overridable Function CreateCell(parentColumn As Column) As Cell
            Return New DataCell(parentColumn)
        End Function

        Protected Overrides Function CreateInstance() As Row
            Return New DataRow(Me)
        End Function

        Public Sub EndEdit()
            If View IsNot Nothing Then View.EndEdit()
        End Sub

        ''' <summary>Makes a row for one record: copies the template's cells, or asks CreateCell
        ''' for columns the template has no cell for.</summary>
        Friend Shared Function Build(template As DataRow, columns As ColumnList, drv As DataRowView, grid As GridControl, group As DetailGrid) As DataRow
            Dim r = DirectCast(template.NewFromTemplate(), DataRow)
            r.View = drv
            r.Grid = grid
            r.Group = group
            For Each col As Column In columns
                Dim tc = template.Cells(col.FieldName)
                Dim c = If(tc IsNot Nothing, tc.Clone(), template.CreateCell(col))
                c.Attach(r, col)
                r.Cells.Add(c)
            Next
            Return r
        End Function
    End Class
End Namespace
