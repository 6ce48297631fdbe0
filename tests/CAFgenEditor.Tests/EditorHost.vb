Imports System.Reflection

''' <summary>
''' Opens a frmEditorTab the way frmMain does (OpenJobEditor / OpenFormEditorTab): the job is
''' checked out of the store, the host is put inside a window (TopLevel False) and shown, and its
''' Save event checks the project into the store as frmMain.SaveProject does. Message boxes the
''' editors show are answered by a timer (Answer, default OK/Yes) and their texts kept in Messages.
''' </summary>
Public Class EditorHost
    Implements IDisposable

    Public ReadOnly Store As TestStore
    Public ReadOnly Project As CaltaDor.ProjectType
    Public ReadOnly Tab As CAFgenEditor.frmEditorTab
    Public ReadOnly Window As New Form With {.Width = 1000, .Height = 750}
    Public ReadOnly Messages As New List(Of String)
    Public Saves As Integer
    ''' <summary>The button caption pressed on each message box (other windows are closed).</summary>
    Public Answer As String = "OK"
    ''' <summary>When set, answers a file or folder dialog (fills it in; the dialog then returns OK).</summary>
    Public Dialog As Action(Of CommonDialog)
    ''' <summary>Called with each dialog other than a message box before its button is pressed (the user's entries).</summary>
    Public OnDialog As Action(Of Form)
    Private WithEvents m_timer As New Timer With {.Interval = 100}
    Private m_bBusy As Boolean

    ''' <summary>Job editor for a job of the store (checked out first, as SetActiveProject does).</summary>
    Public Sub New(ByVal store As TestStore, ByVal projectID As String, Optional ByVal blnCreateNewJob As Boolean = False)
        Me.Store = store
        Project = store.Store.CheckOutProject(projectID, CAFgenConsts.modPublicValues.GetCurrentUser(), CAFgenConsts.modPublicValues.GetMachineID)
        m_timer.Start()
        Tab = New CAFgenEditor.frmEditorTab(store.Store, Project, True, blnCreateNewJob)
        AddHandler Tab.Save, AddressOf SaveProject
        Show()
    End Sub

    ''' <summary>Form editor for a form of the job (OpenFormEditorTab).</summary>
    Public Sub New(ByVal store As TestStore, ByVal projectID As String, ByVal getForm As Func(Of CaltaDor.ProjectType, Object))
        Me.Store = store
        Project = store.Store.CheckOutProject(projectID, CAFgenConsts.modPublicValues.GetCurrentUser(), CAFgenConsts.modPublicValues.GetMachineID)
        m_timer.Start()
        Dim f As Object = getForm(Project)
        Tab = New CAFgenEditor.frmEditorTab(f, CAFgenConsts.modPublicValues.GetFormType(f.GetForm().GetFormCode.ToString), store.Store, Project, SynoNia.ColourPalette.GlobalPallette, False)
        AddHandler Tab.Save, AddressOf SaveProject
        Tab.OpenFormEditor()
        Show()
    End Sub

    Private Sub Show()
        Tab.TopLevel = False
        Window.Controls.Add(Tab)
        Window.Show()
        Tab.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>frmMain.SaveProject: no output folder refuses; else CheckInProject keeping the lock.</summary>
    Private Sub SaveProject(ByVal bIsJobDetailsEditor As Boolean, ByVal keepCheckedOut As Boolean, ByRef blnIsSuccess As Boolean, ByVal IsOutputPathRequired As Boolean)
        If Not Project.HasOutputDirectory Then blnIsSuccess = False : Return
        blnIsSuccess = Store.Store.CheckInProject(Project, keepCheckedOut, False, Nothing) = CAFProjectStore.ProjectStore.SaveProjectState.Success
        If blnIsSuccess Then Saves += 1
    End Sub

    ''' <summary>The toolbar's Save button, as the user clicks it.</summary>
    Public Sub ClickSave()
        Dim ts As ToolStrip = Ctl(Of ToolStrip)(Tab, Nothing)
        ts.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Save").PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>A control by name anywhere in the host (the first of that type when name is Nothing).</summary>
    Public Shared Function Ctl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        If name IsNot Nothing Then Return CType(parent.Controls.Find(name, True).First(), T)
        Return All(parent).OfType(Of T)().First()
    End Function

    Public Function Ctl(Of T As Control)(ByVal name As String) As T
        Return Ctl(Of T)(Tab, name)
    End Function

    Public Shared Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>A private field of an object (the host's editors: m_frmJobDetails, m_frmJobTeam, ...).</summary>
    Public Shared Function Field(Of T)(ByVal o As Object, ByVal name As String) As T
        Dim ty As Type = o.GetType()
        Do
            Dim fi As FieldInfo = ty.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If fi IsNot Nothing Then Return CType(fi.GetValue(o), T)
            ty = ty.BaseType
        Loop
    End Function

    ''' <summary>Calls a (private) method of an object, e.g. a handler of an editor.</summary>
    Public Shared Function CallPrivate(ByVal o As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(o, args)
    End Function

    Public Function Editor(Of T As Form)() As T
        Return All(Tab).OfType(Of T)().First()
    End Function

    ''' <summary>The job as the store holds it now.</summary>
    Public Function Stored() As CaltaDor.ProjectType
        Return Store.Store.GetProject(Project.GetProjectID.ToString())
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        If m_bBusy Then Return
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Visible AndAlso f IsNot Window AndAlso f.Modal Then
                m_bBusy = True
                f.BeginInvoke(New Action(Sub() Act(f)))
                Return
            End If
        Next
    End Sub

    Private Sub Act(ByVal f As Form)
        m_bBusy = False
        If Not f.Visible Then Return
        Dim fi As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Messages.Add(f.Text & ": " & If(fi Is Nothing, f.GetType.Name, CStr(fi.GetValue(f))))
        Dim fo As FieldInfo = f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
        If Dialog IsNot Nothing AndAlso fo IsNot Nothing AndAlso TypeOf fo.GetValue(f) Is CommonDialog Then
            Dim d As CommonDialog = CType(fo.GetValue(f), CommonDialog)
            Dialog(d)
            ' The dialog's own accept button takes what is typed in its file name box.
            If TypeOf d Is FileDialog Then Field(Of ComboBox)(d, "fileNameComboBox").Text = CType(d, FileDialog).FileName
            If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.DialogResult = DialogResult.OK
            Return
        End If
        If fi Is Nothing AndAlso OnDialog IsNot Nothing Then OnDialog(f)
        Dim b As Button = All(f).OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = Answer)
        If b Is Nothing Then f.Close() Else b.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        Try
            Tab.CloseEditor()
        Catch
        End Try
        Window.Close()
        Window.Dispose()
    End Sub
End Class
