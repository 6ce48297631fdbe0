' A tab-style button whose label caption sets the control's width. Marked switches between the
' selected look (white label) and the unselected look (gray label with a one-pixel bottom border
' strip). Hover styling applies only while the button is unmarked. A mouse-down on the control or
' its label raises Activated, and a right-button release raises RightClicked. The palette is
' created on Load, or earlier by the Marked setter, and the theme methods read it without checking
' for Nothing, so they should run only after one of those.
Imports System.Windows.forms
Imports System.drawing


Public Class ucTab_button

    ' EVENTS
    Public Event Selected(ByVal sender As ucTab_button)
    Public Event Activated(ByVal sender As ucTab_button)
    Public Event RightClicked(ByVal sender As ucTab_button)


    ' VARIABLES
    Dim stringSize As Single
    ''' <summary>
    ''' Shared by every theme method; until Load or the Marked setter creates it, loadSelectedTheme,
    ''' unloadSelectedTheme and unloadHoverTheme would fail on the gray colours.
    ''' </summary>
    Dim myColourPalette As ColourPalette

    ' PROPERTIES
    Private m_bIsMarked As Boolean    ' defines whether the button is marke as selected
    Private m_sButtonCaption As String      ' The button caption
    Private m_sToolTip As String

    Public Property Marked() As Boolean
        Get
            Return m_bIsMarked
        End Get
        Set(ByVal Value As Boolean)
            m_bIsMarked = Value
            ' Marked can be set before Load runs, so the palette is created here if it is still
            ' Nothing.
            If myColourPalette Is Nothing Then
                myColourPalette = New ColourPalette
            End If
            ' When marked, the control's top padding drops from 2 to 1 and the border panel's
            ' bottom padding from 1 to 0, so the label grows by one pixel at each edge; unmarking
            ' restores both values.
            If m_bIsMarked = True Then
                Me.lblButtonArea.BackColor = Color.White
                Me.DockPadding.Top = 1
                Me.pnlBorder.DockPadding.Bottom = 0
            Else
                Me.lblButtonArea.BackColor = myColourPalette.CAF_Gray1
                Me.DockPadding.Top = 2
                Me.pnlBorder.DockPadding.Bottom = 1
            End If
        End Set
    End Property

    Public Property buttonCaption() As String
        Get
            ' The caption is read back from the label each time, so the field follows any direct
            ' change to the label text.
            m_sButtonCaption = Me.lblButtonArea.Text
            Return m_sButtonCaption
        End Get
        Set(ByVal Value As String)
            m_sButtonCaption = Value
            Me.lblButtonArea.Text = m_sButtonCaption
            ' Width follows the measured text. For example, a caption measuring 40.6 pixels is
            ' rounded by CInt to 41, and setWidth makes the control 44 wide.
            Dim myGraphics As Graphics = Me.lblButtonArea.CreateGraphics()
            stringSize = myGraphics.MeasureString(Me.lblButtonArea.Text, Me.lblButtonArea.Font).Width
            myGraphics.Dispose()
            Me.setWidth(CInt(stringSize))
        End Set
    End Property

    Public Property toolTip() As String
        Get
            Return m_sToolTip
        End Get
        Set(ByVal Value As String)
            m_sToolTip = Value
            ' This tip is attached to the label, while SetToolTipText attaches its tip to the
            ' control itself.
            Me.tbTip.SetToolTip(Me.lblButtonArea, m_sToolTip)
        End Set
    End Property

    Private Sub loadTheme() ' no changes required
        unloadSelectedTheme()
    End Sub
    Public Sub loadSelectedTheme()
        Me.lblButtonArea.BackColor = Color.White
        Me.lblButtonArea.ForeColor = Color.Black
        If m_bIsMarked = False Then
            Me.lblButtonArea.BackColor = myColourPalette.CAF_Gray1
            Me.pnlBorder.DockPadding.Bottom = 1
        End If

    End Sub
    Public Sub unloadSelectedTheme()
        Me.BackColor = myColourPalette.CAF_Gray2
        Me.lblButtonArea.BackColor = Color.White
        Me.lblButtonArea.ForeColor = Color.Black
        If m_bIsMarked = False Then
            Me.lblButtonArea.BackColor = myColourPalette.CAF_Gray1
            Me.pnlBorder.DockPadding.Bottom = 1
        End If

    End Sub
    ''' <summary>
    ''' Only an unmarked button reacts to hover: a black border, a white label and top-centred text.
    ''' unloadHoverTheme puts back the gray colours and middle alignment.
    ''' </summary>
    Private Sub loadHoverTheme()
        If Me.m_bIsMarked = False Then
            Me.pnlBorder.BackColor = Color.Black
            Me.lblButtonArea.BackColor = Color.White
            Me.lblButtonArea.TextAlign = ContentAlignment.TopCenter
        End If
    End Sub
    Private Sub unloadHoverTheme()
        If Me.m_bIsMarked = False Then
            Me.pnlBorder.BackColor = myColourPalette.CAF_Gray4
            Me.lblButtonArea.BackColor = myColourPalette.CAF_Gray1
            Me.lblButtonArea.TextAlign = ContentAlignment.MiddleCenter
        End If

    End Sub
    ''' <summary>
    ''' Adds a 3-pixel margin to the measured text width.
    ''' </summary>
    Private Sub setWidth(ByVal textWidth As Integer)
        Me.Width = textWidth + 3
    End Sub
    Public Sub SetToolTipText(ByVal strToolTip As String)
        Me.tbTip.SetToolTip(Me, strToolTip)
    End Sub

#Region "GENERIC CONTROL EVENTS"
    Private Sub ucTab_button_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Get the colour palette
        myColourPalette = New ColourPalette

        ' Load the initial look of the tab
        Me.loadTheme()

        Dim myGraphics As Graphics = Me.lblButtonArea.CreateGraphics()
        stringSize = myGraphics.MeasureString(Me.lblButtonArea.Text, Me.lblButtonArea.Font()).Width
        myGraphics.Dispose()
        ' The Single width is converted to Integer implicitly here, rounding as CInt does in the
        ' buttonCaption setter.
        Me.setWidth(stringSize)

        ' setup the initial tooltip
        Me.SetToolTipText(Me.lblButtonArea.Text)
    End Sub
    Private Sub lblButtonArea_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, lblButtonArea.MouseEnter
        Me.loadHoverTheme()    ' Make it look like it is LOADED 
    End Sub

    Private Sub lblButtonArea_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, lblButtonArea.MouseLeave
        Me.unloadHoverTheme()
    End Sub
#End Region

    Private Sub ucTab_button_onClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, lblButtonArea.Click


    End Sub

    ''' <summary>
    ''' Raised on any mouse button, so a right click raises Activated on press and then RightClicked
    ''' on release.
    ''' </summary>
    Private Sub ucTab_button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, lblButtonArea.MouseDown
        RaiseEvent Activated(Me)
    End Sub

    Private Sub ucTab_button_onDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick, lblButtonArea.DoubleClick
    End Sub

    Private Sub ucTab_button_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        Dim g As Graphics = Me.CreateGraphics()
        Dim myPen As New Pen(Color.White, 1)
        myPen.Dispose()
        g.Dispose()

    End Sub

    Private Sub ucTab_button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, lblButtonArea.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RaiseEvent RightClicked(Me)
        End If
    End Sub

End Class
