Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents stbMain2 As System.Windows.Forms.StatusStrip
    Friend WithEvents pnlBuilderView As System.Windows.Forms.Panel
    Friend WithEvents spltBuilderViewSizer As SynoNia.telmeBexSplitterLeft
    Friend WithEvents pnlGuidanceView As TelmeVik.ucPanel
    Friend WithEvents spltGuidanceViewSizer As SynoNia.telmeBexSplitterRight
    Friend WithEvents ilImageList As System.Windows.Forms.ImageList
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlBuilderViewMain As System.Windows.Forms.Panel
    Friend WithEvents pnlBuilderViewBottom As System.Windows.Forms.Panel
    Friend WithEvents wbStartup As System.Windows.Forms.WebBrowser
    Friend WithEvents pnlBuilderViewTop As System.Windows.Forms.Panel
    Friend WithEvents UcJobExplorer1 As CAFgenNavigator.ucJobExplorer
    Friend WithEvents UcActiveJob1 As CAFgenNavigator.ucActiveJob
    Friend WithEvents UcCAF1 As CAFgenNavigator.ucCAF
    Friend WithEvents UcGuidance1 As ZentaLio.ucGuidance
    Friend WithEvents spltGuidanceSplitter As System.Windows.Forms.Splitter
    Friend WithEvents mnuViewGuidanceSearchSBC0505 As ZentaLio.ucGuidance
    Friend WithEvents tmrProjectLocker As System.Windows.Forms.Timer
    Friend WithEvents ilImageListGuidanceToolbar As System.Windows.Forms.ImageList
    Friend WithEvents tmrSplashScreen As System.Windows.Forms.Timer
    Friend WithEvents ProjectStore As CAFProjectStore.ProjectStore
    Friend WithEvents tdbUpdates As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents stlLicenseInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuCheckUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MainMenu2 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuJob2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNewJob2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenJob2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCloseJob2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileDeleteJob2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileMoveJobTo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileMoveJobToRealJobsView2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileMoveJobToDemoJobs2 As System.Windows.Forms.ToolStripMenuItem
End Class
