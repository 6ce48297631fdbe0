Imports Altova.Types
Imports Xunit
Imports CAFProjectStore

''' <summary>Jobs in the store: create and list, check out and undo, check in with forms, delete.</summary>
Public Class JobTests

    ''' <summary>
    ''' A job made through NewJob with default flags must appear in the Normal list and not in the
    ''' Demo list. Its works name must also read back from the stored job.
    ''' </summary>
    <Fact>
    Public Sub CreateNewJob_IsListedUnderItsType()
        Using t As New TestStore()
            Dim p As CaltaDor.ProjectType = t.NewJob("Library")
            Dim id As String = p.GetProjectID.ToString
            Dim normal As DataView = t.Store.GetProjects(ProjectStore.JobType.Normal)
            Assert.Contains(id, normal.Cast(Of DataRowView).Select(Function(r) CStr(r("ID"))))
            ' Counting the matching IDs in the Demo list rather than using Contains lets the test
            ' require exactly zero.
            Assert.Equal(0, t.Store.GetProjects(ProjectStore.JobType.Demo).Cast(Of DataRowView).Count(Function(r) CStr(r("ID")) = id))
            Assert.Equal("Library", t.Store.GetProject(id).GetContract.GetWorks.GetCompanyName.ToString)
        End Using
    End Sub

    ''' <summary>A failed read of the custom roles leaves the job list as it was, so a new job is still added to it.</summary>
    <Fact>
    Public Sub CreateNewJob_AfterFailedCustomRolesRead()
        ' Renaming Role Forms away makes GetCustomRoleForms throw ProjectStoreException. The table
        ' is renamed back before NewJob, so the only effect left is that of the failed read.
        Using t As New TestStore()
            t.Store.ExecuteScalar("ALTER TABLE [Role Forms] RENAME TO [Role Forms Away]")
            Assert.Throws(Of ProjectStoreException)(Function() t.Store.GetCustomRoleForms)
            t.Store.ExecuteScalar("ALTER TABLE [Role Forms Away] RENAME TO [Role Forms]")
            Dim id As String = t.NewJob("Depot").GetProjectID.ToString
            Assert.Contains(id, t.Store.GetProjects(ProjectStore.JobType.Normal).Cast(Of DataRowView).Select(Function(r) CStr(r("ID"))))
        End Using
    End Sub

    <Fact>
    Public Sub CheckOutProject_LocksUntilUndone()
        Using t As New TestStore()
            Dim id As String = t.NewJob("School").GetProjectID.ToString
            ' Checking out returns the stored job; its ID must match the one asked for.
            Dim p As CaltaDor.ProjectType = t.Store.CheckOutProject(id, "anna", "pc1")
            Assert.Equal(id, p.GetProjectID.ToString)
            Dim holder As String = ""
            ' Checked out is reported to anyone but the holder.
            Assert.False(t.Store.IsProjectCheckedOut(id, "anna"))
            ' The optional third argument is filled with the name of the user holding the job.
            Assert.True(t.Store.IsProjectCheckedOut(id, "bob", holder))
            Assert.Equal("anna", holder)
            t.Store.UndoCheckoutProject(id)
            ' After the undo, the job is not reported as checked out even to another user.
            Assert.False(t.Store.IsProjectCheckedOut(id, "bob"))
        End Using
    End Sub

    ''' <summary>
    ''' Full cycle: check out, add one draft instruction under a new form ref, rename the works, and
    ''' check in. Check-in must release the lock, save the new name and add one Draft row for the
    ''' form ref. DeleteForm and then DeleteJob remove the form and the job.
    ''' </summary>
    <Fact>
    Public Sub CheckInProject_SavesJobAndItsFormsThenFormAndJobDelete()
        Using t As New TestStore()
            Dim id As String = t.NewJob("Hall").GetProjectID.ToString
            Dim p As CaltaDor.ProjectType = t.Store.CheckOutProject(id, "anna", "pc1")
            ' One draft architect's instruction, as the editor adds it.
            Dim form As New CaltaDor.FormDescriptor()
            ' A fresh GUID for the form ref lets the rows found after check-in be matched to this
            ' form.
            Dim formRef As String = Guid.NewGuid().ToString()
            form.AddFormRef(New SchemaString(formRef))
            form.AddFormCode(New SchemaString("MW 16 AI"))
            form.AddFormTitle(New SchemaString("Architects Instruction"))
            Dim ai As New CaltaDor.ArchitectsInstructionType()
            ai.AddForm(form)
            ai.AddDraftNumber(New SchemaLong("1"))
            ai.AddDateCreated(New SchemaString(Date.Today.ToString("yyyy-MM-dd")))
            Dim drafts As New CaltaDor.FormLibType()
            drafts.AddArchitectsInstruction(ai)
            p.GetContract.AddDraftForms(drafts)
            p.GetContract.GetWorks.RemoveCompanyName()
            p.GetContract.GetWorks.AddCompanyName(New SchemaString("Town Hall"))

            ' CheckInProject is called with False, False and Nothing for its other arguments and
            ' must report Success.
            Assert.Equal(ProjectStore.SaveProjectState.Success, t.Store.CheckInProject(p, False, False, Nothing))

            Assert.False(t.Store.IsProjectCheckedOut(id, "anna"))
            Assert.Equal("Town Hall", t.Store.GetProject(id).GetContract.GetWorks.GetCompanyName.ToString)
            Dim forms As DataTable = t.Store.GetFormsInProject(id)
            Assert.Equal(1, forms.Rows.Count)
            Assert.Equal("Draft", CStr(forms.Rows(0)("FormStatus")))
            Assert.Equal(formRef, CStr(forms.Rows(0)("FormRef")))
            ' The cost tracking dataset is built from the in-memory job and must hold exactly one
            ' form row, this instruction; Single fails on zero or on more than one.
            Assert.Equal(formRef, t.Store.GetArchitectsFormsInProject(p).Projects_and_Forms.Rows.Cast(Of DataRow).Single()("FormRef").ToString)

            t.Store.DeleteForm(formRef, id)
            Assert.Equal(0, t.Store.GetFormsInProject(id).Rows.Count)
            t.Store.DeleteJob(id)
            ' The Normal list is empty because this was the store's only normal job; the demo job
            ' is listed under Demo.
            Assert.Equal(0, t.Store.GetProjects(ProjectStore.JobType.Normal).Count)
        End Using
    End Sub

    ''' <summary>The cost tracking forms of the demo job (SBC 16): its issued and draft instructions, under the
    ''' 2016 editions' title, each with its item.</summary>
    <Fact>
    Public Sub GetArchitectsFormsInProject_AllInstructionTitles()
        Using t As New TestStore()
            Dim ds As AICostTracking = t.Store.GetArchitectsFormsInProject(t.Store.GetProject("357e5287-a20f-4c54-9dd4-78132e065df2"))
            ' Rows are ordered by FormNo. Each form must have exactly one child item through the
            ' Projects_and_FormsItems relation, and its title is joined to the number for
            ' comparison.
            Assert.Equal({"1 Entrance canopy", "2 Window ironmongery"}, ds.Projects_and_Forms.Rows.Cast(Of AICostTracking.Projects_and_FormsRow).OrderBy(Function(r) r.FormNo).Select(Function(r) r.FormNo & " " & r.GetChildRows("Projects_and_FormsItems").Single()("Title").ToString))
        End Using
    End Sub

    ''' <summary>An instruction item that has an omission but no addition is listed, its addition left empty.</summary>
    <Fact>
    Public Sub GetArchitectsFormsInProject_ItemWithoutAddition()
        ' The addition is removed from the loaded job object only, and the job is not saved. The
        ' assertions expect the dataset to show the change, so it is built from the object passed
        ' in.
        Using t As New TestStore()
            Dim p As CaltaDor.ProjectType = t.Store.GetProject("357e5287-a20f-4c54-9dd4-78132e065df2")
            Dim ai As CaltaDor.ArchitectsInstructionType = p.GetContract.GetIssuedForms.GetArchitectsInstructionAt(0)
            ai.GetItemsAt(0).RemoveAddition()
            Dim ds As AICostTracking = t.Store.GetArchitectsFormsInProject(p)
            Dim row As DataRow = ds.Items.Rows.Cast(Of DataRow).Single(Function(r) CStr(r("FormRef")) = ai.GetForm.GetFormRef.ToString)
            ' A missing addition appears as DBNull rather than zero, while the omission is still
            ' carried over as a Decimal.
            Assert.True(IsDBNull(row(ProjectStore.STR_ADDITION)))
            Assert.Equal(ai.GetItemsAt(0).GetOmission.GetAmount.Value, CDec(row(ProjectStore.STR_OMISSION)))
        End Using
    End Sub

End Class
