' Typed DataSet of the address book: companies and their roles.
Partial Public Class AddressBookDataSet
    Inherits DataSet

    Private ReadOnly m_Companies As New CompaniesDataTable()
    Private ReadOnly m_Companies_and_Roles As New Companies_and_RolesDataTable()

    Public ReadOnly Property Companies As CompaniesDataTable
        Get
            Return m_Companies
        End Get
    End Property

    Public ReadOnly Property Companies_and_Roles As Companies_and_RolesDataTable
        Get
            Return m_Companies_and_Roles
        End Get
    End Property

    ''' <summary>
    ''' No relation links the two tables, so a CompanyID in Companies_and_Roles is never checked
    ''' against Companies.ID.
    ''' </summary>
    Public Sub New()
        DataSetName = "AddressBookDataSet"
        Tables.Add(m_Companies)
        Tables.Add(m_Companies_and_Roles)
    End Sub

    Public Class CompaniesDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Companies")
            Columns.Add("CompanyName", GetType(String))
            Columns.Add("ID", GetType(String))
            Columns.Add("IsIssuer", GetType(Byte))
            Columns.Add("IsDemo", GetType(Byte))
            ' The key makes ID unique and non-null. Adding a second row with the same ID throws
            ' ConstraintException. FindByID depends on this key, because Rows.Find throws
            ' MissingPrimaryKeyException on a table without one.
            PrimaryKey = New DataColumn() {Columns("ID")}
        End Sub

        ''' <summary>
        ''' Find searches the key index for the single key column and returns Nothing when no row
        ''' has this ID.
        ''' </summary>
        Public Function FindByID(ByVal ID As String) As CompaniesRow
            Return CType(Rows.Find(ID), CompaniesRow)
        End Function

        Public Function NewCompaniesRow() As CompaniesRow
            Return CType(NewRow(), CompaniesRow)
        End Function

        ''' <summary>
        ''' Throws ConstraintException if the row's ID is already present, or an exception if the
        ''' row is attached elsewhere.
        ''' </summary>
        Public Sub AddCompaniesRow(ByVal row As CompaniesRow)
            Rows.Add(row)
        End Sub

        ''' <summary>
        ''' The row is removed at once with no pending deletion, so an adapter will not delete it
        ''' from the database.
        ''' </summary>
        Public Sub RemoveCompaniesRow(ByVal row As CompaniesRow)
            Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Clone and Copy call this, so copies keep the typed table and its primary key.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New CompaniesDataTable()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(CompaniesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CompaniesRow(builder)
        End Function
    End Class

    ''' <summary>
    ''' Every getter casts the stored value directly, so reading a DBNull column throws
    ''' InvalidCastException. Check IsNull first.
    ''' </summary>
    Public Class CompaniesRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property CompanyName As String
            Get
                Return CType(Me("CompanyName"), String)
            End Get
            Set(ByVal value As String)
                Me("CompanyName") = value
            End Set
        End Property

        Public Property ID As String
            Get
                Return CType(Me("ID"), String)
            End Get
            Set(ByVal value As String)
                Me("ID") = value
            End Set
        End Property

        ''' <summary>
        ''' IsIssuer and IsDemo are Byte values rather than Boolean. Callers compare them with
        ''' numbers such as 0 and 1.
        ''' </summary>
        Public Property IsIssuer As Byte
            Get
                Return CType(Me("IsIssuer"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("IsIssuer") = value
            End Set
        End Property

        Public Property IsDemo As Byte
            Get
                Return CType(Me("IsDemo"), Byte)
            End Get
            Set(ByVal value As Byte)
                Me("IsDemo") = value
            End Set
        End Property
    End Class

    Public Class Companies_and_RolesDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Companies_and_Roles")
            Columns.Add("CompanyID", GetType(String))
            Columns.Add("CompanyRole", GetType(String))
            ' The two-column key allows one row per company and role pair. For example, CompanyID
            ' "A" can have both "Architect" and "Employer" rows, but a second "A" and "Architect"
            ' row throws ConstraintException when it is added.
            PrimaryKey = New DataColumn() {Columns("CompanyID"), Columns("CompanyRole")}
        End Sub

        ''' <summary>
        ''' The row comes from NewRowFromBuilder below, which is why the cast holds. Both key
        ''' columns must be set before the row is added.
        ''' </summary>
        Public Function NewCompanies_and_RolesRow() As Companies_and_RolesRow
            Return CType(NewRow(), Companies_and_RolesRow)
        End Function

        Public Sub AddCompanies_and_RolesRow(ByVal row As Companies_and_RolesRow)
            Rows.Add(row)
        End Sub

        Public Sub RemoveCompanies_and_RolesRow(ByVal row As Companies_and_RolesRow)
            Rows.Remove(row)
        End Sub

        Protected Overrides Function CreateInstance() As DataTable
            Return New Companies_and_RolesDataTable()
        End Function

        Protected Overrides Function GetRowType() As Type
            Return GetType(Companies_and_RolesRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New Companies_and_RolesRow(builder)
        End Function
    End Class

    Public Class Companies_and_RolesRow
        Inherits DataRow

        Friend Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public Property CompanyID As String
            Get
                Return CType(Me("CompanyID"), String)
            End Get
            Set(ByVal value As String)
                Me("CompanyID") = value
            End Set
        End Property

        Public Property CompanyRole As String
            Get
                Return CType(Me("CompanyRole"), String)
            End Get
            Set(ByVal value As String)
                Me("CompanyRole") = value
            End Set
        End Property
    End Class
End Class
