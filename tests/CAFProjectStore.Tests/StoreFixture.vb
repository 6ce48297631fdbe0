Imports System.IO
Imports Altova.Types

' The program keeps the store's location in one shared setting (DataSourceLocation), so stores are
' made one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A fresh data store in a folder of its own, made the way frmMain makes one.</summary>
Public Class TestStore
    Implements IDisposable

    Public ReadOnly Folder As String
    Public ReadOnly Path As String
    Public ReadOnly Issuer As CaltaDor.ContactType
    Public ReadOnly Store As New CAFProjectStore.ProjectStore()

    Public Sub New(Optional ByVal create As Boolean = True)
        Folder = IO.Path.Combine(IO.Path.GetTempPath(), "castore-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Path = IO.Path.Combine(Folder, CAFProjectStore.ProjectStore.STR_DB_TITLE)
        Issuer = NewCompany("Test Practice", CAFgenConsts.modPublicValues.STR_ROLENAME_ISSUER)
        If create Then
            ' frmMainApp sets the location before creating the store; demo job folders go beside it.
            CAFgenConsts.modPublicValues.DataSourceLocation = Path
            Store.CreateNewDatabase(Path, Issuer)
            Store.Connect(Path)
            ' frmMain lists the jobs once connected; new jobs are added to that list.
            Store.GetProjects(CAFProjectStore.ProjectStore.JobType.Normal)
        End If
    End Sub

    Public Shared Function NewCompany(ByVal name As String, ByVal role As String) As CaltaDor.ContactType
        Dim c As New CaltaDor.ContactType()
        c.AddGlobalID(New SchemaString(Guid.NewGuid().ToString()))
        c.AddCompanyName(New SchemaString(name))
        c.AddCompanyRole(New CaltaDor.Role(role))
        Return c
    End Function

    ''' <summary>A new job as frmMain's New Job builds it (the store gives it an MW 16 contract form), stored through CreateNewJob.</summary>
    Public Function NewJob(ByVal worksName As String, Optional ByVal demo As Boolean = False, Optional ByVal archived As Boolean = False) As CaltaDor.ProjectType
        Dim p As New CaltaDor.ProjectType()
        Dim contract As New CaltaDor.ContractType2()
        Dim works As New CaltaDor.ContactType()
        p.AddProjectID(New SchemaString(Guid.NewGuid().ToString()))
        contract.AddGUID(New SchemaString(Guid.NewGuid().ToString()))
        contract.AddReference(New SchemaString("REF-" & worksName))
        contract.AddIsJobInProgress(New SchemaBoolean(False))
        contract.AddIsDemoJob(New SchemaBoolean(demo))
        contract.AddIsConvertedJob(New SchemaBoolean(False))
        contract.AddIsArchivedJob(New SchemaBoolean(archived))
        contract.AddJobTeam(New CaltaDor.JobTeamType())
        contract.AddContractRevision(New SchemaString("2016"))
        contract.AddLastEdited(New SchemaDateTime(Now.ToLongTimeString))
        works.AddCompanyName(New SchemaString(worksName))
        contract.AddWorks(works)
        contract.AddIssuer(Store.GlobalIssuer)
        contract.AddIsRecallable(New SchemaBoolean(False))
        p.AddContract(contract)
        p.AddOutputDirectory(New SchemaString(Folder))
        Store.CreateNewJob(p)
        Return p
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        Store.Disconnect()
        Store.Dispose()
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
