''' <summary>
''' An image button of the SynoNia toolbars (TB_CAFTools, TB_ActiveJobTools, TB_AddressBookTools,
''' TB_JobExplorerTools). It shows its normal image, the hover image under the mouse, the pressed
''' image while held and the disabled image when switched off, and raises Pressed on a click.
''' </summary>
Public Class toolBarButton
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' A Nothing image is allowed for any state; OnPaint then draws no image while the button is in
    ''' that state.
    ''' </summary>
    Private ReadOnly m_imgNormal As Image
    Private ReadOnly m_imgHover As Image
    Private ReadOnly m_imgDisabled As Image
    Private ReadOnly m_imgPressed As Image
    ''' <summary>
    ''' Each button has its own ToolTip, and SetToolTipText replaces the text it shows for this
    ''' control.
    ''' </summary>
    Private ReadOnly m_ttToolTip As New ToolTip
    Private m_blnEnabled As Boolean = True
    Private m_blnHover As Boolean
    Private m_blnDown As Boolean
    ''' <summary>
    ''' Set only through LoadTheme; when True, OnPaint draws a gray outline.
    ''' </summary>
    Private m_blnBorder As Boolean

    Public Event Pressed(ByVal sender As toolBarButton)

    Public Sub New(ByVal imgNormal As Image, ByVal imgHover As Image, ByVal imgDisabled As Image, ByVal imgPressed As Image, ByVal strToolTip As String)
        m_imgNormal = imgNormal
        m_imgHover = imgHover
        m_imgDisabled = imgDisabled
        m_imgPressed = imgPressed
        ' UserPaint with double buffering means OnPaint draws the whole face, so the frequent
        ' Invalidate calls on hover and press do not flicker.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
        Me.Size = New Size(23, 22)
        SetToolTipText(strToolTip)
    End Sub

    ''' <summary>Switches the button on or off; an off button shows its disabled image and ignores clicks.</summary>
    Public Sub setStatus(ByVal blnEnabled As Boolean)
        m_blnEnabled = blnEnabled
        Me.Cursor = If(blnEnabled, Cursors.Hand, Cursors.Default)
        Invalidate()
    End Sub

    Public Sub SetToolTipText(ByVal strText As String)
        m_ttToolTip.SetToolTip(Me, strText)
    End Sub

    Public Sub LoadTheme(ByVal objCP As ColourPalette, ByVal blnShowBorder As Boolean)
        Me.BackColor = objCP.ButtonColour
        m_blnBorder = blnShowBorder
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim img As Image
        ' Disabled wins over pressed, and pressed wins over hover: a switched-off button held
        ' under the mouse still shows its disabled image.
        If Not m_blnEnabled Then
            img = m_imgDisabled
        ElseIf m_blnDown Then
            img = m_imgPressed
        ElseIf m_blnHover Then
            img = m_imgHover
        Else
            img = m_imgNormal
        End If
        ' Integer division centres the image: a 22 by 22 image in the 23 by 22 button gives (23 -
        ' 22) \ 2 = 0 and (22 - 22) \ 2 = 0.
        If img IsNot Nothing Then e.Graphics.DrawImage(img, (Width - img.Width) \ 2, (Height - img.Height) \ 2, img.Width, img.Height)
        ' Width - 1 and Height - 1 keep the outline's right and bottom edges inside the control.
        If m_blnBorder Then e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        m_blnHover = True
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        m_blnHover = False
        ' Clearing the held state on leave stops a drag out of the button from leaving the pressed
        ' image showing.
        m_blnDown = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        m_blnDown = True
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        m_blnDown = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        ' Base Click handlers still run when disabled; only Pressed is held back.
        If m_blnEnabled Then RaiseEvent Pressed(Me)
    End Sub
End Class
