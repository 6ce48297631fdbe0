' Wraps a single toolbar button that adds a CAF to a contract and raises AddClicked when the
' button is pressed. SetEnabled stores its flag so the Load handler can apply it once the button
' has been created.
Option Strict On
Public Class TB_CAFTools

    Private m_bEnabled As Boolean
    Public Event AddClicked()
    
    Public Sub SetEnabled(ByVal bEnabled As Boolean)
        m_bEnabled = bEnabled
        If Not m_btnAddButton Is Nothing Then
            m_btnAddButton.setStatus(bEnabled)
        End If
    End Sub

    Public Sub UpdateToolTips(ByVal strContractName As String, ByVal strSelectedCAFName As String)
        If Not m_btnAddButton Is Nothing Then
            m_btnAddButton.SetToolTipText("Add " & strSelectedCAFName & " to " & strContractName)
        End If
    End Sub

    ''' <summary>
    ''' Any exception raised while applying the palette is caught and ignored, which leaves the
    ''' current colours in place.
    ''' </summary>
    Public Sub loadTheme(ByVal objCP As ColourPalette)
        Try
            Me.BackColor = objCP.ButtonColour
            If Not m_btnAddButton Is Nothing Then
                m_btnAddButton.LoadTheme(objCP, False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TB_CAFTools_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The image indices 2, 3, 0, 1 follow the same four-image order used by the address book
        ' toolbar buttons.
        m_btnAddButton = New toolBarButton(Me.ImageList1.Images(2), Me.ImageList1.Images(3), Me.ImageList1.Images(0), Me.ImageList1.Images(1), "Add CAF To Contract")
        Me.Controls.Add(m_btnAddButton)
        m_btnAddButton.Dock = DockStyle.Left
        loadTheme(New ColourPalette)
        ' This replays the enabled state that was stored before the button existed.
        SetEnabled(m_bEnabled)
    End Sub

    Private Sub m_btnAddButton_Pressed(ByVal sender As toolBarButton) Handles m_btnAddButton.Pressed
        RaiseEvent AddClicked()
    End Sub

End Class
