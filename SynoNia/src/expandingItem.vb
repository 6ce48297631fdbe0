''' <summary>
''' A collapsible section control with a title row that shows a title and a numeric counter, and
''' content held in pnlMain. Clicking the title area toggles it: collapsed it is 18 pixels tall, and
''' expanded it grows to fit pnlMain's children. The m_bEnabled flag gates expanding and hovering.
''' Enable and Disable recolour the parts from ColourPalette and also load the two arrow images that
''' Load and the toggle methods use. ItemExpanded is raised by the click handler, while
''' ItemCollapsed is raised inside collapsePanel.
''' </summary>
Public Class ExpandingItem

    Private m_imgArrRight As Image
    Private m_imgArrDown As Image
    Private m_intmyHeight As Integer
    Private m_bEnabled As Boolean = True
    Private expandedStatus As Boolean = False

    Public Event ItemExpanded()
    Public Event ItemCollapsed()

    Public Property expandHeight() As Int16
        Get
            Return m_intmyHeight
        End Get
        Set(ByVal value As Int16)
            m_intmyHeight = value
        End Set
    End Property
    Private Sub loadTheme()
        loadEnabledTheme()
    End Sub
    Public Sub loadEnabledTheme()
        ' ImageList1 must hold at least two images: index 0 is the collapsed arrow and index 1 is
        ' the expanded one.
        m_imgArrRight = ImageList1.Images(0)
        m_imgArrDown = ImageList1.Images(1)

        pnlTop.BackColor = ColourPalette.GlobalPallette.CAF_Gray3
        pnlTitle.BackColor = ColourPalette.GlobalPallette.CAF_Gray2
        pnlLeft.BackColor = ColourPalette.GlobalPallette.CAF_Gray2
        lblTitle.ForeColor = ColourPalette.GlobalPallette.CAF_Enabled
        lblCounter.ForeColor = ColourPalette.GlobalPallette.CAF_Enabled
        lblCounter.BackColor = ColourPalette.GlobalPallette.CAF_Gray2
        pnlRightTitle.BackColor = Color.White
        pnlRight.BackColor = ColourPalette.GlobalPallette.CAF_Gray2
        pnlBottom.BackColor = ColourPalette.GlobalPallette.CAF_Gray2
        pnlArr.BackColor = ColourPalette.GlobalPallette.CAF_Gray2
        Me.BackColor = Color.White
    End Sub
    Public Sub loadDisabledTheme()
        m_imgArrRight = ImageList1.Images(0)
        m_imgArrDown = ImageList1.Images(1)
        pnlTop.BackColor = ColourPalette.GlobalPallette.CAF_Gray3
        pnlTitle.BackColor = ColourPalette.GlobalPallette.CAF_Gray1
        pnlLeft.BackColor = ColourPalette.GlobalPallette.CAF_Gray1
        lblTitle.ForeColor = ColourPalette.GlobalPallette.CAF_Gray3
        lblCounter.ForeColor = ColourPalette.GlobalPallette.CAF_Gray3
        lblCounter.BackColor = ColourPalette.GlobalPallette.CAF_Gray1
        pnlRightTitle.BackColor = Color.White
        pnlRight.BackColor = ColourPalette.GlobalPallette.CAF_Gray1
        pnlBottom.BackColor = ColourPalette.GlobalPallette.CAF_Gray1
        pnlArr.BackColor = ColourPalette.GlobalPallette.CAF_Gray1
        Me.BackColor = Color.White
    End Sub

    Private Sub loadHoverTheme()
        pnlTop.BackColor = Color.Black
    End Sub
    Private Sub unloadHoverTheme()
        ' Restores Gray3, the pnlTop colour that both themes set, so leaving the control undoes
        ' the hover in either theme.
        pnlTop.BackColor = ColourPalette.GlobalPallette.CAF_Gray3
    End Sub

    Public Sub setTitle(ByVal sTitle As String)
        lblTitle.Text = sTitle
    End Sub
    Public Function getTitle() As String
        Return lblTitle.Text
    End Function
    Public Sub addToCounter(ByVal intValue As Integer)
        ' The label text is the counter's only storage and is parsed on every call, so non-numeric
        ' text makes CInt throw; "3" plus 2 gives "5".
        lblCounter.Text = CStr(CInt(lblCounter.Text) + intValue)
    End Sub

    Public Property Count() As Integer
        Get
            Return CInt(lblCounter.Text)
        End Get
        Set(ByVal Value As Integer)
            lblCounter.Text = CStr(Value)
        End Set
    End Property

    Public Sub expandPanel()
        If m_bEnabled Then
            Dim myHeight As Integer
            Dim cntControls As Integer

            ' Only pnlMain's direct children are summed. With pnlTop 18 tall and children 40 and
            ' 60 tall, the new height is 18 + 100 + 4 = 122.
            For cntControls = 0 To pnlMain.Controls.Count - 1
                myHeight += pnlMain.Controls(cntControls).Height
            Next
            pbLeftArrow.Image = m_imgArrDown
            Me.Height = pnlTop.Height + myHeight + 4
            expandedStatus = True
        End If
    End Sub

    Public Sub alterHeight(ByVal intAlterBy As Integer)
        If expandedStatus Then
            ' Has no effect while collapsed, so the fixed collapsed height of 18 is kept.
            Me.Height = Me.Height + intAlterBy
        End If
    End Sub

    Public Sub collapsePanel()
        pbLeftArrow.Image = m_imgArrRight
        ' The same height Load sets. It runs even when disabled, and the event fires after the
        ' resize.
        Me.Height = 18
        expandedStatus = False
        RaiseEvent ItemCollapsed()
    End Sub

    Public Sub Enable()
        ' Only the flag and colours change; an expanded item stays expanded.
        m_bEnabled = True
        loadEnabledTheme()
    End Sub

    Public Sub Disable()
        m_bEnabled = False
        loadDisabledTheme()
    End Sub

    Private Sub TitleArea_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlArr.Click, lblTitle.Click, lblCounter.Click, pbLeftArrow.Click
        If expandedStatus Then
            collapsePanel()
        Else
            ' Raised before the height changes, and only when enabled, since expandPanel does
            ' nothing otherwise.
            If m_bEnabled Then
                RaiseEvent ItemExpanded()
            End If
            expandPanel()
        End If
    End Sub
    Private Sub ExpandingPanel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Height = 18
        ' m_imgArrRight is set only by a theme method, so if none has run before Load, the arrow
        ' shows no image.
        pbLeftArrow.Image = m_imgArrRight
    End Sub

    Private Sub ctls_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.MouseEnter, lblCounter.MouseEnter, pbLeftArrow.MouseEnter
        ' Hover is skipped while disabled, so the disabled colours stay in place.
        If m_bEnabled Then
            loadHoverTheme()
        End If
    End Sub
    Private Sub ctls_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTitle.MouseLeave, lblCounter.MouseLeave, pbLeftArrow.MouseLeave
        If m_bEnabled Then
            unloadHoverTheme()
        End If
    End Sub
End Class
