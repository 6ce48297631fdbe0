' Hosts a strip of four toolbar buttons for address book contacts and turns each button press into
' a parameterless event for the owning form. The buttons are created only in the Load handler.
' SetEnabled therefore keeps its flags in fields, and the Load handler replays them once the
' buttons exist. UpdateToolTips needs Load to have run first, because it calls the buttons without
' checking for Nothing.
Option Strict On
Public Class TB_AddressBookTools

    Private m_bEnabled As Boolean
    Private m_bEditEnabled As Boolean
    Private m_bAddEnabled As Boolean
    Private m_bNewEnabled As Boolean
    Private m_bDeleteEnabled As Boolean
    Public Event AddClicked()
    Public Event EditClicked()
    Public Event NewClicked()
    Public Event DeleteClicked()

    ''' <summary>
    ''' This can be called before the control has loaded: any button that is still Nothing is
    ''' skipped, and its flag is kept for the Load handler to apply.
    ''' </summary>
    Public Sub SetEnabled(ByVal bAddEnabled As Boolean, ByVal bEditEnabled As Boolean, ByVal bNewEnabled As Boolean, ByVal bDeleteEnabled As Boolean)
        m_bEnabled = bAddEnabled Or bEditEnabled Or bNewEnabled
        m_bEditEnabled = bEditEnabled
        m_bAddEnabled = bAddEnabled
        m_bNewEnabled = bNewEnabled
        m_bDeleteEnabled = bDeleteEnabled
        If Not m_btnEditButton Is Nothing Then
            m_btnEditButton.setStatus(m_bEditEnabled)
        End If

        If Not m_btnAddButton Is Nothing Then
            m_btnAddButton.setStatus(m_bAddEnabled)
        End If

        If Not m_btnNewButton Is Nothing Then
            m_btnNewButton.setStatus(m_bNewEnabled)
        End If

        If Not m_btnDeleteButton Is Nothing Then
            m_btnDeleteButton.setStatus(m_bDeleteEnabled)
        End If
    End Sub

    ''' <summary>
    ''' The tooltips are built by plain concatenation. For example, contract X, company Y and role Z
    ''' give the Add tooltip "Add Y to X as Z".
    ''' </summary>
    Public Sub UpdateToolTips(ByVal strContractName As String, ByVal strSelectedCompanyName As String, ByVal strSelectedCompanyRole As String)
        m_btnAddButton.SetToolTipText("Add " & strSelectedCompanyName & " to " & strContractName & " as " & strSelectedCompanyRole)
        m_btnDeleteButton.SetToolTipText("Delete " & strSelectedCompanyName)
        m_btnEditButton.SetToolTipText("Open " & strSelectedCompanyName)
    End Sub

    Public Sub loadTheme(ByVal objCP As ColourPalette)

    End Sub

    Private Sub TB_CAFTools_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Each button takes four neighbouring images, passed as base+2, base+3, base, base+1.
        ' Delete uses base 12, Edit uses 8, New uses 4 and Add uses 0.
        m_btnDeleteButton = New toolBarButton(Me.ImageList1.Images(14), Me.ImageList1.Images(15), Me.ImageList1.Images(12), Me.ImageList1.Images(13), "Delete Contact")
        Me.Controls.Add(m_btnDeleteButton)
        m_btnDeleteButton.Height = 22
        m_btnDeleteButton.Width = 23
        m_btnDeleteButton.Dock = DockStyle.Left

        m_btnEditButton = New toolBarButton(Me.ImageList1.Images(10), Me.ImageList1.Images(11), Me.ImageList1.Images(8), Me.ImageList1.Images(9), "Edit Contact")
        Me.Controls.Add(m_btnEditButton)
        m_btnEditButton.Height = 22
        m_btnEditButton.Width = 23
        m_btnEditButton.Dock = DockStyle.Left

        m_btnNewButton = New toolBarButton(Me.ImageList1.Images(6), Me.ImageList1.Images(7), Me.ImageList1.Images(4), Me.ImageList1.Images(5), "New Contact")
        Me.Controls.Add(m_btnNewButton)
        m_btnNewButton.Height = 22
        m_btnNewButton.Width = 23
        m_btnNewButton.Dock = DockStyle.Left

        ' The buttons are added from right to left. With Dock Left, the control added last docks
        ' first, so Add sits at the far left, followed by New, Edit and Delete.
        m_btnAddButton = New toolBarButton(Me.ImageList1.Images(2), Me.ImageList1.Images(3), Me.ImageList1.Images(0), Me.ImageList1.Images(1), "Add Contact")
        Me.Controls.Add(m_btnAddButton)
        m_btnAddButton.Height = 22
        m_btnAddButton.Width = 23
        m_btnAddButton.Dock = DockStyle.Left
        loadTheme(New ColourPalette)

        ' This reapplies any flags set by a SetEnabled call made before loading, which could not
        ' reach the buttons at that time.
        SetEnabled(m_bAddEnabled, m_bEditEnabled, m_bNewEnabled, m_bDeleteEnabled)
    End Sub

    ''' <summary>
    ''' The Pressed handlers only relay the press, so the host reacts to AddClicked and the other
    ''' events without touching the buttons.
    ''' </summary>
    Private Sub m_btnAddButton_Pressed(ByVal sender As toolBarButton) Handles m_btnAddButton.Pressed
        RaiseEvent AddClicked()
    End Sub

    Private Sub m_btnEditButton_Pressed(ByVal sender As toolBarButton) Handles m_btnEditButton.Pressed
        RaiseEvent EditClicked()
    End Sub

    Private Sub m_btnNewButton_Pressed(ByVal sender As toolBarButton) Handles m_btnNewButton.Pressed
        RaiseEvent NewClicked()
    End Sub

    Private Sub m_btnDeleteButton_Pressed(ByVal sender As toolBarButton) Handles m_btnDeleteButton.Pressed
        RaiseEvent DeleteClicked()
    End Sub

End Class
