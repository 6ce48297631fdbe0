Imports System.Windows.Forms
Imports Altova.Types
Imports Xunit
Imports CAFgenNavigator
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Tests the active-job grid against a job saved in a NavStore test store: its rows, its status
''' icons, its title filter, and the events its menu items, keys and drops raise.
''' </summary>
Public Class ActiveJobTests

    ''' <summary>
    ''' Builds an MW 16 instruction with a fresh GUID as its form reference, so no two calls share
    ''' one; a draft stores the number as DraftNumber and an issued form as SeqNumber, so NewAI(1,
    ''' True) is draft 1 and NewAI(2, False) is issue 2.
    ''' </summary>
    Private Shared Function NewAI(ByVal no As Integer, ByVal draft As Boolean) As CaltaDor.ArchitectsInstructionType
        Dim form As New CaltaDor.FormDescriptor()
        form.AddFormRef(New SchemaString(Guid.NewGuid().ToString()))
        form.AddFormCode(New SchemaString(STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16))
        form.AddFormTitle(New SchemaString(STR_FORMNAME_ACA_INSTRUCTION))
        Dim f As New CaltaDor.ArchitectsInstructionType()
        f.AddForm(form)
        If draft Then f.AddDraftNumber(New SchemaLong(no)) Else f.AddSeqNumber(New SchemaLong(no))
        f.AddDateCreated(New SchemaString(Date.Today.ToString("yyyy-MM-dd")))
        Return f
    End Function

    <Fact>
    Public Sub ActiveJob_ShowsFormsWithStatusIcons_AndRaisesFormEvents()
        Using t As New NavStore()
            Dim id As String = t.NewJob("Hall").GetProjectID.ToString
            ' The job gets a draft and an issued instruction; the issued one is the recallable one.
            Dim p As CaltaDor.ProjectType = t.Store.CheckOutProject(id, "anna", "pc1")
            Dim contract As CaltaDor.ContractType = p.GetContract
            Dim drafts As New CaltaDor.FormLibType(), issued As New CaltaDor.FormLibType()
            drafts.AddArchitectsInstruction(NewAI(1, True))
            Dim issuedAI As CaltaDor.ArchitectsInstructionType = NewAI(2, False)
            issued.AddArchitectsInstruction(issuedAI)
            contract.AddDraftForms(drafts)
            contract.AddIssuedForms(issued)
            contract.RemoveIsRecallable()
            contract.AddIsRecallable(New SchemaBoolean(True))
            ' The recallable reference is the issued instruction's own GUID; the grid is expected
            ' to give that row the Recallable tooltip.
            contract.AddRecallableFormRef(New SchemaString(issuedAI.GetForm.GetFormRef.Value))
            t.Store.CheckInProject(p, False, False, Nothing)
            ' The global recallable flag is set as well as the contract's, before the control is
            ' populated.
            SetJobIsRecallable(True)

            Dim uc As ucActiveJob = t.Show(New ucActiveJob())
            uc.ProjectStore = t.Store
            ' An empty title filter lists every form of the job, here the one draft and the one
            ' issued instruction.
            uc.Populate(id, p, "")
            Dim dgv As DataGridView = NavStore.Part(Of DataGridView)(uc, "dgv")
            Assert.Equal(2, dgv.Rows.Count)
            Dim tips As List(Of String) = dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("StatusIcon").ToolTipText).ToList()
            ' Sorting makes the check independent of the order in which the grid lists the rows.
            tips.Sort()
            Assert.Equal({"Draft", "Recallable"}, tips)
            Assert.All(dgv.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.IsAssignableFrom(Of Drawing.Image)(r.Cells("StatusIcon").Value))

            ' The side menu's form filter (FilterForms) shows only forms of one title.
            uc.Populate(id, p, "Interim Certificate")
            ' Both instructions carry the ACA instruction title, so a filter on another title
            ' leaves the grid empty.
            Assert.Equal(0, dgv.Rows.Count)
            ' Enter or Delete on the empty grid does nothing.
            NavStore.Raise(dgv, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            NavStore.Raise(dgv, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            ' Filtering on the instructions' own title brings both rows back for the menu checks
            ' below.
            uc.Populate(id, p, STR_FORMNAME_ACA_INSTRUCTION)
            Assert.Equal(2, dgv.Rows.Count)

            ' Each handler records one string, so a single ordered comparison at the end checks
            ' which events fired, in what order, and with what arguments.
            Dim raised As New List(Of String)
            AddHandler uc.EditForm, Sub(job, ft, no) raised.Add("Edit " & job & " " & ft.ToString & " " & no)
            AddHandler uc.PrintPreview, Sub(job, ft, no) raised.Add("Preview " & ft.ToString & " " & no)
            AddHandler uc.DeleteForm, Sub(b) raised.Add("Delete " & b)
            AddHandler uc.RecallLastIssuedFormEvent, Sub() raised.Add("Recall")
            AddHandler uc.AddFormIntoJob, Sub(nw) raised.Add("Add " & nw.FormCode)

            ' The draft row selected, as a click does; the context menu items follow it.
            Dim draftRow As DataGridViewRow = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("FormStatus").Value) = "Draft")
            ' Clearing the selection first leaves only the draft row selected; setting CurrentCell
            ' matches what a click does.
            dgv.ClearSelection()
            draftRow.Selected = True
            dgv.CurrentCell = draftRow.Cells("FormTitle")
            Assert.True(uc.IsSelectedFormDraft)
            ' The items are clicked in this order, and it is the order of the expected event list:
            ' Edit, Preview, Delete, Recall.
            For Each item As String In {"mnuEdit", "mnuPrintPreview", "mnuDelete", "mnuRecall"}
                NavStore.Part(Of ToolStripMenuItem)(uc, item).PerformClick()
            Next
            ' A form dragged from the add-form list and dropped on the job's list.
            Dim w As New clsNavWrapper With {.FormCode = STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16, .FormTitle = "Interim"}
            ' The drop carries a clsNavWrapper in its DataObject, and only its form code is
            ' checked in the AddFormIntoJob event.
            NavStore.Raise(dgv, "OnDragDrop", New DragEventArgs(New DataObject(w), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))

            ' Edit and Preview carry draft number 1 from NewAI(1, True), and Delete passes True
            ' for this draft selection.
            Assert.Equal({"Edit " & id & " ACAInstructionMW16 1", "Preview ACAInstructionMW16 1", "Delete True", "Recall",
                          "Add " & STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16}, raised)
        End Using
    End Sub

End Class
