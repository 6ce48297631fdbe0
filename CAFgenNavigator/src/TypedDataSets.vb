''' <summary>
''' The data sets the designers bind their grids to before the store's tables replace them: each
''' holds the table (and columns) the designer's DataMember and column bindings name.
''' </summary>
Public Class ProjectsDataSet
    Inherits DataSet
    Public Sub New()
        DataSetName = "ProjectsDataSet"
        ' The table and column names must match the names the designer binds to, or the bindings
        ' find nothing.
        Dim t = Tables.Add("Projects")
        For Each c In {"ContractReference", "WorksName", "FormOfContractType", "ID", "OutputDirectory", "ContractVersion"}
            t.Columns.Add(c, GetType(String))
        Next
        ' LastEdited is typed as DateTime and the two flags as Byte; all other columns are
        ' strings.
        t.Columns.Add("LastEdited", GetType(DateTime))
        t.Columns.Add("ProjectType", GetType(Byte))
        t.Columns.Add("IsRecallable", GetType(Byte))
    End Sub
End Class

Public Class FormsInProjectDataSet
    Inherits DataSet
    Public Sub New()
        DataSetName = "FormsInProjectDataSet"
        ' The Projects_and_Forms table links each form to its project through the string
        ' ProjectID.
        Dim t = Tables.Add("Projects_and_Forms")
        For Each c In {"FormCode", "FormNo", "FormRef", "FormStatus", "FormTitle", "ProjectID"}
            t.Columns.Add(c, GetType(String))
        Next
        t.Columns.Add("DateCreated", GetType(DateTime))
    End Sub
End Class

Public Class CompanyRoleDataSet
    Inherits DataSet
    Public Sub New()
        DataSetName = "CompanyRoleDataSet"
        Dim companies = Tables.Add("Companies")
        companies.Columns.Add("ID", GetType(String))
        companies.Columns.Add("CompanyName", GetType(String))
        companies.Columns.Add("IsIssuer", GetType(Boolean))
        Dim roles = Tables.Add("Companies_and_Roles")
        roles.Columns.Add("CompanyID", GetType(String))
        roles.Columns.Add("CompanyRole", GetType(String))
        ' Passing False creates no constraints, so duplicate company IDs and roles whose CompanyID
        ' matches no company are both allowed.
        Relations.Add("CompaniesCompanies_and_Roles", companies.Columns("ID"), roles.Columns("CompanyID"), False)
    End Sub
End Class
