' Typed DataSet for architect's-instruction cost tracking: the job's forms and their instruction items.
Partial Public Class AICostTracking
    Inherits DataSet

    ''' <summary>
    ''' Both tables are created when the field initializers run, before the constructor body adds
    ''' them to Tables. The two properties below always return these same instances.
    ''' </summary>
    Private ReadOnly m_Projects_and_Forms As New Projects_and_FormsDataTable()
    Private ReadOnly m_Items As New ItemsDataTable()

    Public ReadOnly Property Projects_and_Forms As Projects_and_FormsDataTable
        Get
            Return m_Projects_and_Forms
        End Get
    End Property

    Public ReadOnly Property Items As ItemsDataTable
        Get
            Return m_Items
        End Get
    End Property

    ''' <summary>
    ''' Tables are added before the relation because a DataRelation can only join tables that are
    ''' already in this DataSet's collection. The final False argument creates no unique or
    ''' foreign-key constraints. Items whose FormRef and ProjectID match no form are therefore still
    ''' accepted, and the parent pair need not be unique.
    ''' </summary>
    Public Sub New()
        DataSetName = "AICostTracking"
        Tables.Add(m_Projects_and_Forms)
        Tables.Add(m_Items)
        ' Each form's instruction items, matched on the form and its job.
        Relations.Add(New DataRelation("Projects_and_FormsItems", New DataColumn() {m_Projects_and_Forms.Columns("FormRef"), m_Projects_and_Forms.Columns("ProjectID")}, New DataColumn() {m_Items.Columns("FormRef"), m_Items.Columns("ProjectID")}, False))
    End Sub

    ''' <summary>
    ''' Columns are added in a fixed order, so their indexes follow it. FormRef and ProjectID are
    ''' both String so they can pair with the same columns in Items. No primary key is set, so
    ''' duplicate forms are not rejected.
    ''' </summary>
    Public Class Projects_and_FormsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Projects_and_Forms")
            Columns.Add("DateCreated", GetType(DateTime))
            Columns.Add("FormCode", GetType(String))
            Columns.Add("FormNo", GetType(Integer))
            Columns.Add("FormRef", GetType(String))
            Columns.Add("FormStatus", GetType(String))
            Columns.Add("FormTitle", GetType(String))
            Columns.Add("ProjectID", GetType(String))
        End Sub

        ''' <summary>
        ''' DataTable.NewRow builds the row through NewRowFromBuilder below, which is why the cast
        ''' succeeds. The row stays detached until AddProjects_and_FormsRow adds it.
        ''' </summary>
        Public Function NewProjects_and_FormsRow() As Projects_and_FormsRow
            Return CType(NewRow(), Projects_and_FormsRow)
        End Function

        ''' <summary>
        ''' Rows.Add throws if the row already belongs to this or another table.
        ''' </summary>
        Public Sub AddProjects_and_FormsRow(ByVal row As Projects_and_FormsRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out at once, so no pending deletion is left for a data adapter
        ''' to send.
        ''' </summary>
        Public Sub RemoveProjects_and_FormsRow(ByVal row As Projects_and_FormsRow)
            Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Clone and Copy call this, so their results are this typed table rather than a plain
        ''' DataTable.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New Projects_and_FormsDataTable()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(Projects_and_FormsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Projects_and_FormsRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' Only FormCode, FormNo and FormStatus have typed properties. DateCreated, FormRef, FormTitle
    ''' and ProjectID are read through the row indexer.
    ''' </summary>
    Public Class Projects_and_FormsRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        ''' <summary>
        ''' A DBNull value makes CType throw InvalidCastException, so check IsNull("FormCode")
        ''' before reading a row with empty fields. The same holds for FormNo and FormStatus.
        ''' </summary>
        Public Property FormCode As String
            Get
                Return CType(Me("FormCode"), String)
            End Get
            Set(ByVal value As String)
                Me("FormCode") = value
            End Set
        End Property

        Public Property FormNo As Integer
            Get
                Return CType(Me("FormNo"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("FormNo") = value
            End Set
        End Property

        Public Property FormStatus As String
            Get
                Return CType(Me("FormStatus"), String)
            End Get
            Set(ByVal value As String)
                Me("FormStatus") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' None of the eight Decimal amount columns has a default, so each one is DBNull until it is
    ''' set.
    ''' </summary>
    Public Class ItemsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Items")
            Columns.Add("FormRef", GetType(String))
            Columns.Add("ProjectID", GetType(String))
            Columns.Add("Number", GetType(String))
            Columns.Add("Type", GetType(String))
            Columns.Add("Title", GetType(String))
            Columns.Add("TitleHTML", GetType(String))
            Columns.Add("Description", GetType(String))
            Columns.Add("DescriptionHTML", GetType(String))
            Columns.Add("Addition", GetType(Decimal))
            Columns.Add("Omission", GetType(Decimal))
            Columns.Add("OmitEstimated", GetType(Decimal))
            Columns.Add("OmitClaimed", GetType(Decimal))
            Columns.Add("OmitAgreed", GetType(Decimal))
            Columns.Add("AddEstimated", GetType(Decimal))
            Columns.Add("AddClaimed", GetType(Decimal))
            Columns.Add("AddAgreed", GetType(Decimal))
        End Sub

        Public Function NewItemsRow() As ItemsRow
            Return CType(NewRow(), ItemsRow)
        End Function

        Public Sub AddItemsRow(ByVal row As ItemsRow)
            Rows.Add(row)
        End Sub

        Public Sub RemoveItemsRow(ByVal row As ItemsRow)
            Rows.Remove(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New ItemsDataTable()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ItemsRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ItemsRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' Only Title and Description are typed. The HTML columns, the key pair and the amounts go
    ''' through the indexer, and a DBNull value here throws on get, as it does in
    ''' Projects_and_FormsRow.
    ''' </summary>
    Public Class ItemsRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property Title As String
            Get
                Return CType(Me("Title"), String)
            End Get
            Set(ByVal value As String)
                Me("Title") = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return CType(Me("Description"), String)
            End Get
            Set(ByVal value As String)
                Me("Description") = value
            End Set
        End Property
    End Class
End Class
