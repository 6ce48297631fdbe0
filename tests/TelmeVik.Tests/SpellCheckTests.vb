Imports CAFgenConsts.modPublicValues

''' <summary>The toolbar's spell check on an open form editor, behind the licence check; the spell checker's dialog answered as a user answers it.</summary>
<Collection("frmMain")>
Public Class SpellCheckTests

    ''' <summary>An MW 05 job's practical completion certificate whose outstanding items hold a misspelt word,
    ''' checked from the toolbar's button (Tools > Spell Check is the instruction editor's only): the dialog offers "except"; Cancel leaves
    ''' the text as it was, changes made before it too; Ignore leaves the word; Change puts "except" in the
    ''' text, which the editor's Save stores with the form. Spell Check Options can leave words in upper case unchecked.</summary>
    <Fact>
    Public Sub SpellCheck_PracticalCompletion_ChangeIgnoreCancel()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_MW05, "2009")
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore)
            Dim answers As New Queue(Of String), asked As New List(Of String)
            Using d As New WindowDriver(Function(f)
                                            If f.Text = "Spell Check" Then
                                                Dim lst As ListBox = f.Controls.OfType(Of ListBox).First()
                                                asked.Add(f.Controls.OfType(Of Label).First().Text & ": " & String.Join(",", lst.Items.Cast(Of String)))
                                                lst.SelectedItem = "except"
                                                Return WindowDriver.Click(f, answers.Dequeue())
                                            ElseIf f.Text = "Spell Check Options" Then
                                                Dim chk As CheckBox = f.Controls.OfType(Of CheckBox).First()
                                                chk.Checked = Not chk.Checked
                                                Return WindowDriver.Click(f, "OK")
                                            End If
                                            Return TypeOf f Is CAFgenEditor.frmEditorTab OrElse Not f.TopLevel OrElse WindowDriver.Click(f, "Yes") OrElse WindowDriver.Click(f, "OK")
                                        End Function)
                ToolbarTests.SelectJob(s, "REF-Hall")
                ToolsHelpTests.ClickMenu(s, "mnuFileOpenJob2")
                Dim strID As String = CType(s.Field("m_objActiveProject"), CaltaDor.ProjectType).GetProjectID.ToString
                Dim add As ToolStripMenuItem = CType(s.Field("mnuJobAddForm2"), ToolStripMenuItem)
                add.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.Contains("Practical Completion") AndAlso i.Available).PerformClick()
                StartBehindLicence.Pump(400)
                Dim ed As CAFgenEditor.frmEditorTab = CType(s.Field("m_frmEditorTab"), CAFgenEditor.frmEditorTab)
                Dim rtf As RichTextBox = WindowDriver.Ctl(Of RichTextBox)(ed, "rtfOutstandingItems")
                rtf.Text = "Snagging excpet the roof."

                answers.Enqueue("Cancel")
                SpellCheck(s)
                Assert.Equal("Snagging excpet the roof.", rtf.Text)
                Assert.Equal({"Not in dictionary: excpet: except,expect"}, asked)

                answers.Enqueue("Ignore")
                SpellCheck(s)
                Assert.Equal(2, asked.Count)
                Assert.Equal("Snagging excpet the roof.", rtf.Text)

                rtf.Text = "Snagging excpet the roof, Excpet the gutters."
                answers.Enqueue("Change") : answers.Enqueue("Cancel")
                SpellCheck(s)
                Assert.Equal("Snagging excpet the roof, Excpet the gutters.", rtf.Text)

                answers.Enqueue("Change") : answers.Enqueue("Ignore")
                SpellCheck(s)
                Assert.Equal("Snagging except the roof, Excpet the gutters.", rtf.Text)
                Assert.Empty(answers)
                ed.Controls.OfType(Of ToolStrip).First().Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Save").PerformClick()
                StartBehindLicence.Pump(400)
                Using ps As CAFProjectStore.ProjectStore = ToolsHelpTests.Store(strStore)
                    Assert.Contains(">Snagging except the roof, Excpet the gutters.<", ps.GetProject(strID).GetContract.GetDraftForms.getDOMNode.OuterXml)
                    ps.Disconnect()
                End Using

                ' Tools > Spell Check Options...: words in upper case ticked to be left unchecked, then unticked.
                Dim intAsked As Integer = asked.Count
                ToolsHelpTests.ClickMenu(s, "ToolStripMenuItem1")
                rtf.Text = "EXCPET"
                SpellCheck(s)
                Assert.Equal(intAsked, asked.Count)
                ToolsHelpTests.ClickMenu(s, "ToolStripMenuItem1")
                answers.Enqueue("Ignore")
                SpellCheck(s)
                Assert.Equal(intAsked + 1, asked.Count)
            End Using
        End Using
    End Sub

    ''' <summary>Tools > Spell Check on an instruction (the editor the menu serves): its item's description is checked
    ''' and Change puts the suggestion in.</summary>
    <Fact>
    Public Sub ToolsSpellCheck_Instruction_ItemTextChanged()
        Dim strStore As String = ToolbarTests.JobStore(STR_CONTRACTFORM_MW05, "2009")
        Using s As StartBehindLicence = ToolsHelpTests.Started(strStore)
            Using d As New WindowDriver(Function(f) If(f.Text = "Spell Check", WindowDriver.Click(f, "Change"), TypeOf f Is CAFgenEditor.frmEditorTab OrElse Not f.TopLevel OrElse WindowDriver.Click(f, "Yes") OrElse WindowDriver.Click(f, "OK")))
                ToolbarTests.SelectJob(s, "REF-Hall")
                ToolsHelpTests.ClickMenu(s, "mnuFileOpenJob2")
                Dim add As ToolStripMenuItem = CType(s.Field("mnuJobAddForm2"), ToolStripMenuItem)
                add.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text.Contains("Instruction") AndAlso i.Available).PerformClick()
                StartBehindLicence.Pump(1200)
                Dim body As SpiceLogic.WinHTMLEditor.HTMLEditor = WindowDriver.Ctl(Of SpiceLogic.WinHTMLEditor.HTMLEditor)(CType(s.Field("m_frmEditorTab"), Form), "rtfBody")
                body.BodyHtml = "Paint the doors excpet the front."
                ToolsHelpTests.ClickMenu(s, "mnuToolsSpellCheck2")
                Assert.Contains("Paint the doors except the front.", body.BodyHtml)
            End Using
        End Using
    End Sub

    ''' <summary>The toolbar's button checks the editor open on the selected form.</summary>
    Private Shared Sub SpellCheck(ByVal s As StartBehindLicence)
        CType(s.Field("tsbSpellCheck"), ToolStripItem).PerformClick()
        StartBehindLicence.Pump(300)
    End Sub

End Class
