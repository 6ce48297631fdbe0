Imports System.IO
Imports System.Windows.Forms
Imports Altova.Types

''' <summary>A fresh data store in a temp folder (ProjectStore.CreateNewDatabase) and jobs made through its API.</summary>
Public Class NavStore
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "navstore-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Store As New CAFProjectStore.ProjectStore()
    Public ReadOnly Host As New Form With {.Width = 600, .Height = 400}

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Dim dbPath As String = Path.Combine(Folder, CAFProjectStore.ProjectStore.STR_DB_TITLE)
        Dim issuer As New CaltaDor.ContactType()
        issuer.AddGlobalID(New SchemaString(Guid.NewGuid().ToString()))
        issuer.AddCompanyName(New SchemaString("Test Practice"))
        issuer.AddCompanyRole(New CaltaDor.Role("Architect"))
        Store.CreateNewDatabase(dbPath, issuer)
        Store.Connect(dbPath)
        Store.GetProjects(CAFProjectStore.ProjectStore.JobType.Normal)
    End Sub

    ''' <summary>A new job as frmMain's New Job builds it; the store gives every new job an MW 16 contract form.</summary>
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

    ''' <summary>Puts a control on a shown form, as frmMain hosts it.</summary>
    Public Function Show(Of T As Control)(ByVal c As T) As T
        c.Dock = DockStyle.Fill
        Host.Controls.Add(c)
        Host.Show()
        Application.DoEvents()
        Return c
    End Function

    ''' <summary>A designer control of a navigator control (they are Friend), reached by name.</summary>
    Public Shared Function Part(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(owner), T)
    End Function

    ''' <summary>Raises a control's own event (Click, DragDrop, ...) as a user action would.</summary>
    Public Shared Sub Raise(ByVal c As Control, ByVal onMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(onMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Dispose()
        Store.Disconnect()
        Store.Dispose()
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
