' Typed DataSet for the Projects table (the job list view is built over it).
Partial Public Class ProjectsDataSet
    Inherits DataSet

    ''' <summary>
    ''' The set creates its one table here, and the constructor adds it to Tables, so Projects and
    ''' Tables("Projects") return the same object.
    ''' </summary>
    Private ReadOnly m_Projects As New ProjectsDataTable()

    Public ReadOnly Property Projects As ProjectsDataTable
        Get
            Return m_Projects
        End Get
    End Property

    Public Sub New()
        DataSetName = "ProjectsDataSet"
        Tables.Add(m_Projects)
    End Sub

    Public Class ProjectsDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Projects")
            Columns.Add("ID", GetType(String))
            Columns.Add("ProjectType", GetType(Byte))
            Columns.Add("Content", GetType(String))
            Columns.Add("ContractReference", GetType(String))
            Columns.Add("FormOfContractType", GetType(String))
            Columns.Add("WorksName", GetType(String))
            Columns.Add("LastEdited", GetType(DateTime))
            Columns.Add("OutputDirectory", GetType(String))
            Columns.Add("IsRecallable", GetType(Byte))
            Columns.Add("ContractVersion", GetType(String))
            ' ID is the primary key, so adding a second row with an existing ID throws, and
            ' Rows.Find looks rows up by ID.
            PrimaryKey = New DataColumn() {Columns("ID")}
        End Sub

        ''' <summary>
        ''' DataTable calls this when Clone or Copy builds a new table, so those return this table
        ''' type.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New ProjectsDataTable()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(ProjectsRow)
        End Function

        ''' <summary>
        ''' NewRow builds its rows here, so each row of this table is a ProjectsRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ProjectsRow(builder)
        End Function
    End Class

    Public Class ProjectsRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub
    End Class
End Class
