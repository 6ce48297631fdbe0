Partial Class frmMain
    Inherits Form

    Friend WithEvents mnuToolsInstructionTypes2 As ToolStripMenuItem
    Friend WithEvents mnuToolsRoles2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents mnuToolsEditIssuerDetails2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents mnuToolsLicenceStatus2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents mnuToolsCheckForUpdates2 As ToolStripMenuItem
    Friend WithEvents mnuToolsDeliberateCrash2 As ToolStripMenuItem
    Friend WithEvents mnuHelpHelpTopics2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents mnuHelpWebsite2 As ToolStripMenuItem
    Friend WithEvents mnuHelpFeedback2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents mnuHelpAbout2 As ToolStripMenuItem
End Class
