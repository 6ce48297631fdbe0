Imports CAFgenConsts.modPublicValues

''' <summary>Job > Add Form: every item the drop-down offers, for a job of each contract form.</summary>
<Collection("frmMain")>
Public Class AddFormTests

    ''' <summary>Items the program refuses by design, or adds with no editor in 004: "contract|item" and the start of its own message.</summary>
    Private Shared ReadOnly Expected As New Dictionary(Of String, String) From {
        {STR_CONTRACTFORM_JCT98 & "|Notification to Sub-Contractor of amount included", "Notification to Nominated Sub-Contractor forms can not be inserted"}}

    Private Shared Function Drafts(ByVal strStore As String, ByVal strID As String) As Integer
        Using ps As CAFProjectStore.ProjectStore = ToolsHelpTests.Store(strStore)
            Dim c As CaltaDor.ContractType = ps.GetProject(strID).GetContract
            ps.Disconnect()
            Return If(c.HasDraftForms, c.GetDraftForms.getDOMNode.ChildNodes.OfType(Of Xml.XmlElement).Count, 0)
        End Using
    End Function

    Private Shared Function HasButton(ByVal c As Control, ByVal strText As String) As Boolean
        Return c.Controls.Cast(Of Control).Any(Function(x) (TypeOf x Is Button AndAlso x.Text.Replace("&", "") = strText AndAlso x.Visible) OrElse HasButton(x, strText))
    End Function

    ''' <summary>Jobs with an advance payment (so statements of reimbursement are added, not sent to the job details). Each item clicked in turn, every question answered Yes / OK: each adds a draft and opens its
    ''' editor with nothing said, or gives the program's own refusal listed in Expected. An item the menu
    ''' greys while a draft added before stands (a statement beside its draft payment form) is tried on a
    ''' new job of the same contract form.</summary>
    ''' The revision is the one the job details editor stores (before 2016 it keeps "2009", shown as 2005).
    <Fact>
    Public Sub Job_AddForm_EveryFormTheContractAllows()
        Dim failures As New List(Of String)
        For Each job As String() In {({STR_CONTRACTFORM_SBC16, "2016"}), ({STR_CONTRACTFORM_MW16, "2016"}), ({STR_CONTRACTFORM_IC16, "2016"}), ({STR_CONTRACTFORM_DB16, "2016"}),
                                     ({STR_CONTRACTFORM_JCT98, "2009"}), ({STR_CONTRACTFORM_IFC98, "2009"}), ({STR_CONTRACTFORM_MW05, "2009"})}
            Dim pending As List(Of String) = Nothing
            Do
                Dim strStore As String = ToolbarTests.JobStore(job(0), job(1), 10000D)
                Using s As StartBehindLicence = ToolsHelpTests.Started(strStore)
                    ' What the program says (a box with no Cancel / No to it); its questions are answered Yes / OK.
                    Dim said As New List(Of String)
                    Using d As New WindowDriver(Function(f)
                                                    If TypeOf f Is CAFgenEditor.frmEditorTab OrElse Not f.TopLevel Then Return True
                                                    If Not HasButton(f, "Cancel") AndAlso Not HasButton(f, "No") Then said.Add(ToolsHelpTests.MessageText(f).Trim)
                                                    Return WindowDriver.Click(f, "Yes") OrElse WindowDriver.Click(f, "OK")
                                                End Function)
                        ToolbarTests.SelectJob(s, "REF-Hall")
                        ToolsHelpTests.ClickMenu(s, "mnuFileOpenJob2")
                        Dim strID As String = CType(s.Field("m_objActiveProject"), CaltaDor.ProjectType).GetProjectID.ToString
                        Dim add As ToolStripMenuItem = CType(s.Field("mnuJobAddForm2"), ToolStripMenuItem)
                        If pending Is Nothing Then pending = add.DropDownItems.Cast(Of ToolStripItem).Where(Function(i) i.Available).Select(Function(i) i.Text).ToList()
                        Dim later As New List(Of String)
                        For Each strTitle As String In pending
                            Dim strKey As String = job(0) & "|" & strTitle
                            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
                            said.Clear()
                            Dim n As Integer = Drafts(strStore, strID)
                            add.ShowDropDown()
                            Dim item As ToolStripItem = add.DropDownItems.Cast(Of ToolStripItem).FirstOrDefault(Function(i) i.Text = strTitle)
                            If item Is Nothing OrElse Not item.Enabled Then
                                If n = 0 Then failures.Add(strKey & ": not offered on a new job") Else later.Add(strTitle)
                                add.HideDropDown()
                                Continue For
                            End If
                            item.PerformClick()
                            add.HideDropDown()
                            StartBehindLicence.Pump(400)
                            Dim ed As CAFgenEditor.frmEditorTab = CType(s.Field("m_frmEditorTab"), CAFgenEditor.frmEditorTab)
                            If Expected.ContainsKey(strKey) AndAlso said.Count = 1 AndAlso said(0).Contains(Expected(strKey)) Then Continue For
                            If said.Count > 0 OrElse ed Is Nothing OrElse ed.IsThisAJobEditor OrElse Drafts(strStore, strID) <= n Then
                                failures.Add(strKey & ": " & If(ed Is Nothing, "no editor", "editor") & ", drafts " & n & "->" & Drafts(strStore, strID) & ", said: " & String.Join(" / ", said))
                            End If
                        Next
                        pending = later
                    End Using
                End Using
            Loop While pending.Count > 0
        Next
        Assert.True(failures.Count = 0, String.Join(vbLf, failures))
    End Sub

End Class
