Imports System.Windows.Forms
Imports Xunit
Imports CAFgenNavigator

''' <summary>
''' Checks that the builder view hands its store, images and theme to the navigator controls it is
''' given, and switches their expanded states.
''' </summary>
Public Class BuilderViewTests

    <Fact>
    Public Sub BuilderView_SetsUpTheLeftPanels_AsFrmMainStartsIt()
        Using t As New NavStore()
            Dim main As New Panel, bottom As New Panel
            Dim jobs As New ucJobExplorer, active As New ucActiveJob, cafs As New ucCAF
            Dim images As New ImageList
            images.Images.Add(New Drawing.Bitmap(16, 16))
            images.Images.Add(New Drawing.Bitmap(16, 16))
            ' InitializeBuilderView (frmMain.LicensingAndDataSource.vb:524) and loadTheme (frmMain.Initialization.vb:192).
            Dim view As New clsBuilderView(t.Store, New Panel, main, New Panel, bottom, jobs, active, cafs,
                                           "Job Explorer", "Active Job", "References", "Contract Administration Forms", "Address Book", images)
            ' Building the view is enough to give the active-job and add-form controls the store;
            ' no further call is made before these checks.
            Assert.Same(t.Store, active.ProjectStore)
            Assert.Same(t.Store, cafs.ProjectStore)
            view.ShowActJobPartial()
            view.ShowMainContractImage()
            view.ShowReferencesExpandImage()
            ' These two panels are the ones passed in second and fourth place, and the Show calls
            ' are expected to give them background images.
            Assert.NotNull(main.BackgroundImage)
            Assert.NotNull(bottom.BackgroundImage)
            view.loadTheme(SynoNia.ColourPalette.GlobalPallette)
            ' The theme is checked only through the job explorer's back colour.
            Assert.Equal(SynoNia.ColourPalette.GlobalPallette.CAF_Gray3, jobs.BackColor)

            ' View > Navigator > Job Explorer / Active Job open one panel and close the other.
            view.ShowJobExpMax()
            Assert.True(jobs.ExpandedStatus)
            Assert.False(active.ExpandedStatus)
            view.ShowActJobMax()
            Assert.False(jobs.ExpandedStatus)
            Assert.True(active.ExpandedStatus)
        End Using
    End Sub

End Class
