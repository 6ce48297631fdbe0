Imports System.Windows.Forms
Imports Xunit
Imports CAFgenNavigator

Public Class AddFormListTests

    <Fact>
    Public Sub AddFormList_ShowsContractsForms_AndRaisesItemForInsert()
        Using t As New NavStore()
            Dim uc As ucCAF = t.Show(New ucCAF())
            ' frmMain builds the add-form lists through the builder view (InitializeBuilderView).
            Dim view As New clsBuilderView(t.Store, New Panel, New Panel, New Panel, New Panel,
                                           New ucJobExplorer, New ucActiveJob, uc,
                                           "Job Explorer", "Active Job", "References", "Contract Administration Forms", "Address Book",
                                           New ImageList)
            Dim inserted As New List(Of clsNavWrapper)
            AddHandler uc.ItemForInsert, Sub(w) inserted.Add(w)

            ' A selected MW 16 job (every new job's contract), as SetArchitect_or_CAInCAF filters it.
            uc.Filter("MW 16", False, "", "2016")
            Dim dgv As DataGridView = NavStore.Part(Of DataGridView)(uc, "dgv")
            Dim titles As List(Of String) = dgv.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("FormTitle").Value)).ToList()
            Assert.Equal(7, titles.Count)
            Assert.Contains("Interim Certificate", titles)
            Assert.All(dgv.Rows.Cast(Of DataGridViewRow), Sub(r) Assert.Equal("MW 16", CStr(r.Cells("FormOfContractType").Value)))

            ' The Job > Add Form menu lists the same forms (frmMain.MainMenu.vb:471).
            Dim menu As Collection = view.GetInsertableCAFsForActiveJob("MW 16", "", "2016")
            Assert.Equal(titles, menu.Cast(Of clsNavWrapper).Select(Function(w) w.FormTitle).ToList())

            ' The add-form button inserts the selected form.
            Dim interim As DataGridViewRow = dgv.Rows(titles.IndexOf("Interim Certificate"))
            interim.Selected = True
            uc.FireInsertRequest("")
            Assert.Single(inserted)
            Assert.Equal("MW 16 F551c", inserted(0).FormCode)
            Assert.Equal("Interim Certificate", inserted(0).FormTitle)
            Assert.Equal("2016", inserted(0).ContractRev)

            ' A form the job already has a draft of is greyed out and can't be inserted.
            uc.DisableRow("", "MW 16 F551c")
            Assert.Equal("dead", CStr(interim.Tag))
            uc.FireInsertRequest("")
            Assert.Single(inserted)
        End Using
    End Sub

End Class
