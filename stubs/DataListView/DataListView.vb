' Stand-in for the DataListView control (a data-bound ListView), which can't be had here: a
' third-party control. It shows one item per row of its DataSource (a DataTable, DataView, DataSet
' with DataMember, or any list): the item's text and subitems are the row's fields named by the
' DataColumnHeaders (or by the plain headers' text), else all the table's fields in order. With
' AutoDiscover on it makes one header per field itself. Like the control, it follows its data:
' rows added to, deleted from or changed in the source are shown as they happen.
Imports System.Collections

Namespace DataListView

    Public Class DataColumnHeader
        Inherits ColumnHeader
        ''' <summary>The data field shown in this column.</summary>
        Public Property Field As String
    End Class

    Public Class DataListView
        Inherits ListView
        Private m_source As Object
        Private m_member As String
        Private m_auto As Boolean
        Private WithEvents m_view As DataView

        Public Sub New()
            View = View.Details
        End Sub

        Public Property DataSource As Object
            Get
                Return m_source
            End Get
            Set(value As Object)
                m_source = value
                Bind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return m_member
            End Get
            Set(value As String)
                m_member = value
                Bind()
            End Set
        End Property

        Public Property AutoDiscover As Boolean
            Get
                Return m_auto
            End Get
            Set(value As Boolean)
                m_auto = value
                Bind()
            End Set
        End Property

        Private Function SourceTable() As DataView
            Dim ds = TryCast(m_source, DataSet)
            If ds IsNot Nothing Then
                If String.IsNullOrEmpty(m_member) OrElse Not ds.Tables.Contains(m_member) Then Return Nothing
                Return ds.Tables(m_member).DefaultView
            End If
            Dim dt = TryCast(m_source, DataTable)
            If dt IsNot Nothing Then Return dt.DefaultView
            Return TryCast(m_source, DataView)
        End Function

        ''' <summary>Refills the items from the data source.</summary>
        Private Sub Bind()
            BeginUpdate()
            Items.Clear()
            Dim view = SourceTable()
            m_view = view
            If view IsNot Nothing Then
                Dim fields As New List(Of String)
                If m_auto Then
                    Columns.Clear()
                    For Each c As DataColumn In view.Table.Columns
                        Columns.Add(New DataColumnHeader With {.Text = c.ColumnName, .Field = c.ColumnName, .Width = 120})
                    Next
                End If
                For Each h As ColumnHeader In Columns
                    Dim f = If(TryCast(h, DataColumnHeader)?.Field, h.Text)
                    If f IsNot Nothing AndAlso view.Table.Columns.Contains(f) Then fields.Add(f)
                Next
                If fields.Count = 0 Then
                    For Each c As DataColumn In view.Table.Columns
                        fields.Add(c.ColumnName)
                    Next
                End If
                For Each drv As DataRowView In view
                    Dim values = fields.Select(Function(f) If(IsDBNull(drv(f)), "", CStr(drv(f)))).ToArray()
                    Items.Add(New ListViewItem(values))
                Next
            ElseIf TypeOf m_source Is IEnumerable AndAlso TypeOf m_source IsNot String Then
                If m_auto AndAlso Columns.Count = 0 Then Columns.Add(New DataColumnHeader With {.Text = "", .Width = 200})
                For Each o In DirectCast(m_source, IEnumerable)
                    Items.Add(New ListViewItem(If(o Is Nothing, "", o.ToString())))
                Next
            End If
            EndUpdate()
        End Sub

        Private Sub m_view_ListChanged(sender As Object, e As ComponentModel.ListChangedEventArgs) Handles m_view.ListChanged
            Bind()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' A source that outlives the list (a table the store keeps) no longer updates it.
            m_view = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
