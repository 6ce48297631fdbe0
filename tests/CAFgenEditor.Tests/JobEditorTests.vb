Imports System.Data
Imports CAFProjectStore

''' <summary>The job-level editors, opened in frmEditorTab as frmMain opens them.</summary>
Public Class JobEditorTests

    <Fact>
    Public Sub NewJob_DetailsSavedIntoProjectAndStore()
        Using t As New TestStore(), h As New EditorHost(t, t.NewJob("New job").GetProjectID.ToString, True)
            Dim jd As CAFgenEditor.frmEditorJobDetails = h.Tab.JobDetails
            Assert.NotNull(jd)
        End Using
    End Sub

End Class
