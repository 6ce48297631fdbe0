Imports System.Reflection
Imports Xunit
Imports ZentaLio

''' <summary>The two guidance panes of the main window: one for the form, one for the field.</summary>
Public Class GuidanceTests

    ' What the pane asked its browser for. (Mono's WebBrowser has no engine to load help pages,
    ' so the request is read from the pane.)
    Private Shared Function Field(uc As ucGuidance, name As String) As Object
        Return GetType(ucGuidance).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(uc)
    End Function

    Private Shared Function Button(uc As ucGuidance, name As String) As ToolStripItem
        Return DirectCast(uc.Controls.Find("ToolStrip1", True)(0), ToolStrip).Items(name)
    End Function

    <Fact>
    Public Sub Panes_ShowGuidanceForTheFormAndTheField()
        Dim formPane As New ucGuidance With {.ResourcesPath = "/res/", .GuidanceViewType = modPublicValues.GuidanceType.gtForm}
        Dim fieldPane As New ucGuidance With {.ResourcesPath = "/res/", .GuidanceViewType = modPublicValues.GuidanceType.gtField}
        formPane.setTitle("Guidance")
        fieldPane.setTitle("Support")
        formPane.GuidanceLibName = "IFC98.chm"
        fieldPane.GuidanceLibName = "IFC98.chm"

        formPane.DisplayGuidance("Topics/IFCTopics")
        fieldPane.DisplayGuidance("ContractSum")

        Assert.Equal("mk:@MSITStore:/res/IFC98.chm", Field(formPane, "m_strGuidanceLibraryFileUrl"))
        Assert.Equal("Topics/IFCTopics", Field(formPane, "m_strPageToShowID"))
        Assert.Equal("ContractSum", Field(fieldPane, "m_strPageToShowID"))
        Assert.Equal(modPublicValues.GuidanceType.gtField, fieldPane.GuidanceViewType)

        ' A field with no guidance page shows the blank page.
        fieldPane.BlankURL = "mk:@MSITStore:/res/IFC98.chm::/blank.htm"
        fieldPane.DisplayGuidance("")
        Assert.Equal(fieldPane.BlankURL, Field(fieldPane, "m_strURL"))
        Assert.True(CBool(Field(fieldPane, "m_bDisplayingBlankPage")))
    End Sub

    <Fact>
    Public Sub Toolbar_SearchNeedsTheLibrary_SynchNeedsAnOpenEditor_AndButtonsRaiseTheirEvents()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "zl" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(dir & "SBC05.chm", "")
        Dim pane As New ucGuidance With {.ResourcesPath = dir}
        Dim synch = 0, home = 0
        AddHandler pane.SynchWithEditor, Sub() synch += 1
        AddHandler pane.ShowMeTheStartupPage, Sub() home += 1

        ' Nothing is greyed until the host hands over the toolbar images.
        pane.GuidanceLibName = "missing.chm"
        Assert.True(Button(pane, "cmdSearch").Enabled)

        pane.ToolbarImageList = New ImageList
        pane.GuidanceLibName = "missing.chm"
        Assert.False(Button(pane, "cmdSearch").Enabled)
        pane.GuidanceLibName = "SBC05.chm"
        Assert.True(Button(pane, "cmdSearch").Enabled)
        Assert.False(Button(pane, "cmdSynch").Enabled)
        pane.EditorOpen = True
        Assert.True(Button(pane, "cmdSynch").Enabled)

        Button(pane, "cmdSynch").PerformClick()
        Button(pane, "cmdHome").PerformClick()
        Assert.Equal(1, synch)
        Assert.Equal(1, home)
        IO.Directory.Delete(dir, True)
    End Sub
End Class
