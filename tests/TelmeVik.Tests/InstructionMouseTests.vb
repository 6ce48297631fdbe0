Imports System.Runtime.InteropServices
Imports CAFgenConsts.modPublicValues

''' <summary>An instruction's boxes clicked and typed into as mouse and keyboard reach them under Mono, behind the licence check:
''' a click goes to the window the X server finds at the point, keys go to the control holding the keyboard focus.</summary>
<Collection("frmMain")>
Public Class InstructionMouseTests

    <DllImport("libX11")>
    Private Shared Function XTranslateCoordinates(ByVal dpy As IntPtr, ByVal src As IntPtr, ByVal dest As IntPtr, ByVal x As Integer, ByVal y As Integer, ByRef destX As Integer, ByRef destY As Integer, ByRef child As IntPtr) As Boolean
    End Function

    <DllImport("libX11")>
    Private Shared Function XSetInputFocus(ByVal dpy As IntPtr, ByVal w As IntPtr, ByVal revertTo As Integer, ByVal time As IntPtr) As Integer
    End Function

    Private Shared Function X11(ByVal strField As String) As IntPtr
        Return CType(Type.GetType("System.Windows.Forms.XplatUIX11, System.Windows.Forms").GetField(strField, BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), IntPtr)
    End Function

    ''' <summary>A message as the message loop hands it on: offered to PreProcessMessage first (keys), then to the control's WndProc.</summary>
    Private Shared Sub Send(ByVal c As Control, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer)
        Dim m As Message = Message.Create(c.Handle, msg, New IntPtr(wParam), New IntPtr(lParam))
        If Not c.PreProcessMessage(m) Then GetType(Control).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {m})
    End Sub

    ''' <summary>A left click at the middle of r (in c): the topmost, deepest window there takes the button down and up.</summary>
    Friend Shared Sub Click(ByVal c As Control, ByVal r As System.Drawing.Rectangle)
        Dim pt As System.Drawing.Point = c.PointToScreen(New System.Drawing.Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
        Dim win As IntPtr = X11("RootWindow"), child As IntPtr, x, y As Integer
        While XTranslateCoordinates(X11("DisplayHandle"), X11("RootWindow"), win, pt.X, pt.Y, x, y, child) AndAlso child <> IntPtr.Zero
            win = child
        End While
        Dim target As Control = Control.FromChildHandle(win)
        Dim at As System.Drawing.Point = target.PointToClient(pt)
        Send(target, &H201, 1, at.Y << 16 Or at.X)
        Send(target, &H202, 0, at.Y << 16 Or at.X)
        StartBehindLicence.Pump(300)
    End Sub

    ''' <summary>Typed where the keyboard is: a Backspace for each character there, then the text; each key down, its character, up.</summary>
    Private Shared Sub TypeKeys(ByVal strText As String)
        Dim c As Control = Control.FromChildHandle(X11("FocusWindow"))
        If c Is Nothing Then Return
        For Each ch As Char In New String(ControlChars.Back, c.Text.Length) & strText
            Send(c, &H100, AscW(ch), 0)
            Send(c, &H102, AscW(ch), 0)
            Send(c, &H101, AscW(ch), 0)
        Next
        StartBehindLicence.Pump(200)
    End Sub

    ''' <summary>A key pressed where the keyboard is: down, then up.</summary>
    Friend Shared Sub Press(ByVal k As Keys)
        Dim c As Control = Control.FromChildHandle(X11("FocusWindow"))
        If c Is Nothing Then Return
        Send(c, &H100, k, 0)
        Send(c, &H101, k, 0)
        StartBehindLicence.Pump(500)
    End Sub

    Private Shared Sub EditorButton(ByVal s As StartBehindLicence, ByVal strName As String)
        Dim ed As Object = s.Field("m_frmEditorTab")
        CType(ed.GetType.GetField(strName, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ed), ToolStripItem).PerformClick()
        StartBehindLicence.Pump(400)
    End Sub

    ''' <summary>MW 16 instruction, Distribution tab: the contractor's row clicked, then its copies, and 3 typed: the box there takes
    ''' the keys; Save saves them, and Print on the tab prints the transmittal with 3 copies for the contractor.</summary>
    <Fact>
    Public Sub Distribution_CopiesTypedAfterAClick_PrintedAndSaved()
        Dim strStore As String = ToolbarTests.JobStore()
        Using s As StartBehindLicence = IssueTests.OpenJob(strStore), d As WindowDriver = IssueTests.Answers(New List(Of String))
            ' The window made wide enough to show the copies column.
            s.Main.Width = 1400
            Dim tabs As TabControl = IssueTests.AddForm(s, STR_FORMNAME_ACA_INSTRUCTION).Controls.OfType(Of TabControl)().Single()
            tabs.SelectedTab = tabs.TabPages.Cast(Of TabPage)().Single(Function(p) p.Text = "Distribution")
            StartBehindLicence.Pump(300)
            Dim lv As ListView = tabs.SelectedTab.Controls.Find("lvDistributionList", True).OfType(Of ListView)().Single()
            Dim row As ListViewItem = lv.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "Contractor")
            Click(lv, row.SubItems(1).Bounds)
            Click(lv, row.SubItems(3).Bounds)
            TypeKeys("3")
            EditorButton(s, "_tsbSave")
            Dim sent As CaltaDor.IssuedToType = IssueTests.Contract(strStore).GetDraftForms.GetArchitectsInstructionAt(0).GetIssuedToAt(2)
            Assert.Equal("Builder Ltd 3", sent.GetCompany.GetCompanyName.ToString & " " & sent.GetHowMany.Value)
            Assert.Contains("Contractor Builder Ltd 3", MainMenuTests.Printed(Sub() EditorButton(s, "_tsbPrint")))
        End Using
    End Sub

    ''' <summary>MW 16 instruction with an addition of 4,321 typed, saved, closed and opened again with Job > Open Form: it is not
    ''' marked changed; its addition clicked and 6000 typed is saved.</summary>
    <Fact>
    Public Sub Instruction_OpenedAgain_NotChanged_AdditionTypedIsSaved()
        Dim strStore As String = ToolbarTests.JobStore()
        Using s As StartBehindLicence = IssueTests.OpenJob(strStore), d As WindowDriver = IssueTests.Answers(New List(Of String))
            Dim add As Control = IssueTests.AddForm(s, STR_FORMNAME_ACA_INSTRUCTION).Controls.Find("rtfAdd", True)(0)
            ' The main window given the X server's keyboard focus, as a window manager gives it.
            XSetInputFocus(X11("DisplayHandle"), s.Main.Handle, 2, IntPtr.Zero)
            StartBehindLicence.Pump(200)
            Click(add, add.ClientRectangle)
            TypeKeys("4321")
            EditorButton(s, "_tsbSave")
            ToolsHelpTests.ClickMenu(s, "mnuJobCloseForm2")
            CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob).SelectForm(IssueTests.Contract(strStore).GetDraftForms.GetArchitectsInstructionAt(0).GetForm.GetFormRef.ToString)
            ToolsHelpTests.ClickMenu(s, "mnuJobOpenForm2")
            StartBehindLicence.Pump(1500)
            Dim ed As Control = CType(s.Field("m_frmEditorTab"), Control)
            Assert.False(ed.Text.EndsWith("*"), ed.Text)
            add = ed.Controls.Find("rtfAdd", True)(0)
            Assert.Equal("4,321.00", add.Text)
            Click(add, add.ClientRectangle)
            TypeKeys("6000")
            EditorButton(s, "_tsbSave")
        End Using
        Assert.Equal(6000D, IssueTests.Contract(strStore).GetDraftForms.GetArchitectsInstructionAt(0).GetItemsAt(0).GetAddition.GetAmount.Value)
    End Sub

End Class
