' A strip of four image buttons (edit, print preview, delete, recall) for acting on a selected job
' form. Its host turns each button on or off through SetEnabled and listens for the four
' parameterless Clicked events. The buttons are only built in the Load handler, so SetEnabled
' stores its flags in fields and pushes them to whichever buttons exist. Load then replays the
' stored flags, so a call made before the control is shown still takes effect.
Option Explicit On

Public Class TB_ActiveJobTools
    Inherits System.Windows.Forms.UserControl

    Private m_bEnabled As Boolean
    ''' <summary>
    ''' These per-button flags outlive the buttons' creation: they hold whatever the host last
    ''' passed to SetEnabled, and start False, so every button begins disabled unless enabled
    ''' explicitly.
    ''' </summary>
    Private m_bEditEnabled As Boolean
    Private m_bDeleteEnabled As Boolean
    Private m_bPrintPreviewEnabled As Boolean
    Private m_bRecallEnabled As Boolean
    ''' <summary>
    ''' The buttons stay Nothing until Load runs; declaring them WithEvents binds the Pressed
    ''' handlers below as soon as each field is assigned.
    ''' </summary>
    Private WithEvents m_btnEditButton As toolBarButton
    Private WithEvents m_btnPrintPreviewButton As toolBarButton
    Private WithEvents m_btnDeleteButton As toolBarButton
    Private WithEvents m_btnRecallButton As toolBarButton

    Public Event EditClicked()
    Public Event PrintPreviewClicked()
    Public Event DeleteClicked()
    Public Event RecallClicked()

    ''' <summary>
    ''' Records the four flags and forwards each one to its button through setStatus. It is safe to
    ''' call before Load, and the same flags are reapplied once the buttons exist.
    ''' </summary>
    Public Sub SetEnabled(ByVal bEditEnabled As Boolean, _
                         ByVal bDeleteEnabled As Boolean, _
                         ByVal bPrintPreviewEnabled As Boolean, _
                         ByVal bRecallEnabled As Boolean)


        m_bEnabled = bEditEnabled Or bDeleteEnabled Or bPrintPreviewEnabled


        m_bEditEnabled = bEditEnabled
        m_bDeleteEnabled = bDeleteEnabled
        m_bPrintPreviewEnabled = bPrintPreviewEnabled
        m_bRecallEnabled = bRecallEnabled

        ' Each button is checked separately because SetEnabled may run before Load has created any
        ' of them.
        If m_btnEditButton IsNot Nothing Then
            m_btnEditButton.setStatus(m_bEditEnabled)
        End If

        If m_btnDeleteButton IsNot Nothing Then
            m_btnDeleteButton.setStatus(m_bDeleteEnabled)
        End If

        If m_btnPrintPreviewButton IsNot Nothing Then
            m_btnPrintPreviewButton.setStatus(m_bPrintPreviewEnabled)
        End If


        If m_btnRecallButton IsNot Nothing Then
            m_btnRecallButton.setStatus(m_bRecallEnabled)
        End If

    End Sub

    Public Sub UpdateToolTips(ByVal strSelectedFormName As String, _
                              ByVal strRecallToolTip As String)

    End Sub

    Public Sub loadTheme(ByVal objCP As ColourPalette)

    End Sub

    Private Sub TB_ActiveJobTools_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Each button takes a block of four consecutive ImageList1 entries: Edit 0-3, Print
        ' preview 4-7, Delete 8-11, Recall 12-15. The first two and last two of each block are
        ' passed in swapped pairs.
        m_btnRecallButton = New toolBarButton(ImageList1.Images.Item(14), ImageList1.Images.Item(15), ImageList1.Images.Item(12), ImageList1.Images.Item(13), "Recall last issued form")
        Me.Controls.Add(m_btnRecallButton)
        m_btnRecallButton.Height = 22
        m_btnRecallButton.Width = 23
        m_btnRecallButton.Dock = DockStyle.Left

        m_btnPrintPreviewButton = New toolBarButton(ImageList1.Images.Item(6), ImageList1.Images.Item(7), ImageList1.Images.Item(4), ImageList1.Images.Item(5), "Print preview form")
        Me.Controls.Add(m_btnPrintPreviewButton)
        m_btnPrintPreviewButton.Height = 22
        m_btnPrintPreviewButton.Width = 23
        m_btnPrintPreviewButton.Dock = DockStyle.Left

        m_btnDeleteButton = New toolBarButton(ImageList1.Images.Item(10), ImageList1.Images.Item(11), ImageList1.Images.Item(8), ImageList1.Images.Item(9), "Delete form")
        Me.Controls.Add(m_btnDeleteButton)
        m_btnDeleteButton.Height = 22
        m_btnDeleteButton.Width = 23
        m_btnDeleteButton.Dock = DockStyle.Left

        ' WinForms docks controls in reverse z-order, so Edit, added last, sits leftmost and
        ' Recall, added first, sits rightmost: Edit, Delete, Print preview, Recall.
        m_btnEditButton = New toolBarButton(ImageList1.Images.Item(2), ImageList1.Images.Item(3), ImageList1.Images.Item(0), ImageList1.Images.Item(1), "Edit form")
        Me.Controls.Add(m_btnEditButton)
        m_btnEditButton.Height = 22
        m_btnEditButton.Width = 23
        m_btnEditButton.Dock = DockStyle.Left

        loadTheme(New ColourPalette())
        ' Replays the flags stored by any earlier SetEnabled call, or all False if none, onto the
        ' newly created buttons.
        SetEnabled(m_bEditEnabled, m_bDeleteEnabled, m_bPrintPreviewEnabled, m_bRecallEnabled)

    End Sub

#Region " Event processing "

    ''' <summary>
    ''' Each button's Pressed is re-raised as a parameterless event, so hosts learn which action was
    ''' chosen but never receive the button itself.
    ''' </summary>
    Private Sub m_btnEditButton_Pressed(ByVal objSender As toolBarButton) Handles m_btnEditButton.Pressed
        RaiseEvent EditClicked()
    End Sub

    Private Sub m_btnPrintPreviewButton_Pressed(ByVal sender As toolBarButton) Handles m_btnPrintPreviewButton.Pressed
        RaiseEvent PrintPreviewClicked()
    End Sub

    Private Sub m_btnDeleteButton_Pressed(ByVal sender As toolBarButton) Handles m_btnDeleteButton.Pressed
        RaiseEvent DeleteClicked()
    End Sub

    Private Sub m_btnRecallButton_Pressed(ByVal sender As toolBarButton) Handles m_btnRecallButton.Pressed
        RaiseEvent RecallClicked()
    End Sub

#End Region

End Class
