''' <summary>
''' Toolbar of the job list (ucJobExplorer): Edit, New, Sort, Team and Delete image buttons, each
''' press passed on to the host as an event. Like the other toolbars, the buttons are made in Load,
''' and states set before then are kept and applied there.
''' </summary>
Public Class TB_JobExplorerTools
    Inherits System.Windows.Forms.UserControl

    Private m_bEditEnabled As Boolean
    Private m_bNewEnabled As Boolean = True
    Private m_bSortEnabled As Boolean = True
    Private m_bDeleteEnabled As Boolean
    Private m_strToolTipTitle As String = ""
    Private WithEvents m_btnEditButton As toolBarButton
    Private WithEvents m_btnNewButton As toolBarButton
    Private WithEvents m_btnSortButton As toolBarButton
    Private WithEvents m_btnTeamButton As toolBarButton
    Private WithEvents m_btnDeleteButton As toolBarButton

    Public Event EditClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event DeleteClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event TeamClicked()
    Public Event NewClicked()
    Public Event SortClicked()

    Public Sub New()
        Me.Size = New Size(248, 22)
        Me.BackColor = Color.White
    End Sub

    ''' <summary>Edit, New, Sort, and Delete (with Team, which also needs a job).</summary>
    Public Sub SetEnabled(ByVal bEditEnabled As Boolean, ByVal bNewEnabled As Boolean, ByVal bSortEnabled As Boolean, ByVal bDeleteEnabled As Boolean)
        m_bEditEnabled = bEditEnabled
        m_bNewEnabled = bNewEnabled
        m_bSortEnabled = bSortEnabled
        m_bDeleteEnabled = bDeleteEnabled
        If m_btnEditButton Is Nothing Then Exit Sub
        m_btnEditButton.setStatus(m_bEditEnabled)
        m_btnNewButton.setStatus(m_bNewEnabled)
        m_btnSortButton.setStatus(m_bSortEnabled)
        m_btnTeamButton.setStatus(m_bDeleteEnabled)
        m_btnDeleteButton.setStatus(m_bDeleteEnabled)
    End Sub

    Public Sub SetAllEnabled(ByVal bEnabled As Boolean)
        SetEnabled(bEnabled, bEnabled, bEnabled, bEnabled)
    End Sub

    Public Sub UpdateToolTips(ByVal strSelectedJobTitle As String)
        m_strToolTipTitle = strSelectedJobTitle
        If m_btnEditButton Is Nothing Then Exit Sub
        m_btnEditButton.SetToolTipText("Open " & strSelectedJobTitle)
        m_btnTeamButton.SetToolTipText("Team of " & strSelectedJobTitle)
        m_btnDeleteButton.SetToolTipText("Delete " & strSelectedJobTitle)
    End Sub

    Public Sub loadTheme(ByVal objCP As ColourPalette)
        Me.BackColor = objCP.ButtonColour
        For Each btn As Control In Me.Controls
            If TypeOf btn Is toolBarButton Then DirectCast(btn, toolBarButton).LoadTheme(objCP, False)
        Next
    End Sub

    Private Function NewButton(ByVal strToolTip As String) As toolBarButton
        ' No art for these buttons: blank placeholder images.
        Dim img As New Bitmap(22, 22)
        Dim btn As New toolBarButton(img, img, img, img, strToolTip)
        Me.Controls.Add(btn)
        btn.Dock = DockStyle.Left
        Return btn
    End Function

    Private Sub TB_JobExplorerTools_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Docking Left puts the last added at the far left: Edit, New, Sort, Team, Delete.
        m_btnDeleteButton = NewButton("Delete job")
        m_btnTeamButton = NewButton("Job team")
        m_btnSortButton = NewButton("Sort jobs")
        m_btnNewButton = NewButton("New job")
        m_btnEditButton = NewButton("Open job")
        loadTheme(New ColourPalette)
        UpdateToolTips(m_strToolTipTitle)
        SetEnabled(m_bEditEnabled, m_bNewEnabled, m_bSortEnabled, m_bDeleteEnabled)
    End Sub

    Private Sub m_btnEditButton_Pressed(ByVal sender As toolBarButton) Handles m_btnEditButton.Pressed
        RaiseEvent EditClicked(Me, EventArgs.Empty)
    End Sub

    Private Sub m_btnNewButton_Pressed(ByVal sender As toolBarButton) Handles m_btnNewButton.Pressed
        RaiseEvent NewClicked()
    End Sub

    Private Sub m_btnSortButton_Pressed(ByVal sender As toolBarButton) Handles m_btnSortButton.Pressed
        RaiseEvent SortClicked()
    End Sub

    Private Sub m_btnTeamButton_Pressed(ByVal sender As toolBarButton) Handles m_btnTeamButton.Pressed
        RaiseEvent TeamClicked()
    End Sub

    Private Sub m_btnDeleteButton_Pressed(ByVal sender As toolBarButton) Handles m_btnDeleteButton.Pressed
        RaiseEvent DeleteClicked(Me, EventArgs.Empty)
    End Sub
End Class
