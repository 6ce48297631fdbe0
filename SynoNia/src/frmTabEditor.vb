''' <summary>
''' Hosts up to four tab buttons, each paired with one content panel. Choosing a tab, by a button's
''' Activated event or by the public switch methods, first unmarks every button and hides every
''' panel, then marks and shows the chosen pair. Button clicks and the two named helpers also raise
''' the matching TabNActivated event. Callers set captions with CreateTabButtons and can turn on a
''' drawn drop shadow per panel with SetPrintView; each panel's Paint handler reads its shadow flag.
''' On load and on every resize of the outer panel, each tab panel is centred horizontally with a
''' left edge of at least 5.
''' </summary>
Public Class frmTabEditor

    ''' <summary>
    ''' One shadow flag per tab panel, read in the matching Paint handler; the shown code only ever
    ''' sets them to True.
    ''' </summary>
    Private bTabPageShadow1 As Boolean = False
    Private bTabPageShadow2 As Boolean = False
    Private bTabPageShadow3 As Boolean = False
    Private bTabPageShadow4 As Boolean = False
    Private myColourPalette As New ColourPalette

    ''' <summary>
    ''' Reads and writes the heading label's text directly; no separate copy is kept.
    ''' </summary>
    Public Property TopTitle() As String
        Get
            Return lblTopTitle.Text
        End Get
        Set(ByVal value As String)
            lblTopTitle.Text = value
        End Set
    End Property


    ''' <summary>
    ''' Colours the surrounding panels and centres the tab panels for the first layout; later size
    ''' changes are handled by the Resize handler.
    ''' </summary>
    Private Sub frmTabEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTheme()
        SetTabPagesLocation()
    End Sub

    ''' <summary>
    ''' Centres each panel inside pnlTabPageMainOut. For example, an outer width of 600 and a panel
    ''' width of 500 give (600-500)/2 = 50; a 620-wide panel gives -10, which is raised to 5.
    ''' </summary>
    Private Sub SetTabPagesLocation()
        ' The division yields a Double that is narrowed to the Integer parameter with
        ' round-to-even, so 101/2 = 50.5 becomes 50.
        pnlTab1.Left = SetMinimumValue(5, (pnlTabPageMainOut.Width - pnlTab1.Width) / 2)
        pnlTab2.Left = SetMinimumValue(5, (pnlTabPageMainOut.Width - pnlTab2.Width) / 2)
        pnlTab3.Left = SetMinimumValue(5, (pnlTabPageMainOut.Width - pnlTab3.Width) / 2)
        pnlTab4.Left = SetMinimumValue(5, (pnlTabPageMainOut.Width - pnlTab4.Width) / 2)
    End Sub

    ''' <summary>
    ''' Returns val, but never less than minValue.
    ''' </summary>
    Private Function SetMinimumValue(ByVal minValue As Integer, ByVal val As Integer) As Integer
        If val < minValue Then
            Return minValue
        Else
            Return val
        End If
    End Function

    Private Sub SetTabPageTheme(ByVal tabPage As Panel, ByVal bPageShadow As Boolean)

        ' Without the flag the panel just paints normally, with no shadow.
        If bPageShadow = True Then
            DrawShadow(tabPage)
        End If

    End Sub

    ''' <summary>
    ''' Draws a black frame plus a 7-pixel gray shadow along the right and bottom edges of the
    ''' panel.
    ''' </summary>
    Private Sub DrawShadow(ByVal panel As Object)

        Dim myPanel As Object
        myPanel = panel

        Dim MyGraphics As Drawing.Graphics
        ' The panel is typed as Object, so CreateGraphics and DockPadding are resolved at run
        ' time. The Graphics is separate from the Paint event's own and is disposed at the end.
        MyGraphics = myPanel.CreateGraphics()

        ' Padding of 8 on the right and bottom keeps docked children clear of the shadow strip.
        myPanel.DockPadding.Left = 2
        myPanel.DockPadding.Top = 2
        myPanel.DockPadding.Right = 8
        myPanel.DockPadding.bottom = 8


        ' One pen per shadow line, graded from dark to mid gray; pens 6 and 7 share a shade.
        Dim myPen1 As New Pen(System.Drawing.Color.Black, 1)
        Dim myPen2 As New Pen(System.Drawing.Color.FromArgb(60, 60, 60), 1)
        Dim myPen3 As New Pen(System.Drawing.Color.FromArgb(70, 70, 70), 1)
        Dim myPen4 As New Pen(System.Drawing.Color.FromArgb(90, 90, 90), 1)
        Dim myPen5 As New Pen(System.Drawing.Color.FromArgb(100, 100, 100), 1)
        Dim myPen6 As New Pen(System.Drawing.Color.FromArgb(110, 110, 110), 1)
        Dim myPen7 As New Pen(System.Drawing.Color.FromArgb(110, 110, 110), 1)
        Dim myPen8 As New Pen(System.Drawing.Color.FromArgb(128, 128, 128), 1)

        Dim rectToDraw As Rectangle
        ' For a 200x100 panel the frame runs from x=1 to 192 and y=1 to 92, which leaves columns
        ' 193 to 199 and rows 93 to 99 for the shadow.
        rectToDraw = New Rectangle(1, 1, myPanel.Width - 9, myPanel.Height - 9)

        MyGraphics.DrawRectangle(myPen1, rectToDraw)

        Dim myBrush As New SolidBrush(System.Drawing.Color.White)

        ' White 8x8 squares at the top-right and bottom-left corners make the shadow look offset
        ' rather than full-length.
        MyGraphics.FillRectangle(myBrush, myPanel.Width - 7, 0, 8, 8)
        MyGraphics.FillRectangle(myBrush, 0, myPanel.Height - 7, 8, 8)

        ' Vertical lines at Width-7 through Width-1, starting at y=8, darkest nearest the frame.
        MyGraphics.DrawLine(myPen2, myPanel.Width - 7, 8, myPanel.Width - 7, myPanel.Height)
        MyGraphics.DrawLine(myPen3, myPanel.Width - 6, 8, myPanel.Width - 6, myPanel.Height)
        MyGraphics.DrawLine(myPen4, myPanel.Width - 5, 8, myPanel.Width - 5, myPanel.Height)
        MyGraphics.DrawLine(myPen5, myPanel.Width - 4, 8, myPanel.Width - 4, myPanel.Height)
        MyGraphics.DrawLine(myPen6, myPanel.Width - 3, 8, myPanel.Width - 3, myPanel.Height)
        MyGraphics.DrawLine(myPen7, myPanel.Width - 2, 8, myPanel.Width - 2, myPanel.Height)
        MyGraphics.DrawLine(myPen8, myPanel.Width - 1, 8, myPanel.Width - 1, myPanel.Height)

        ' Horizontal lines at Height-7 through Height-1, starting at x=8, using the same shade
        ' order as the vertical lines.
        MyGraphics.DrawLine(myPen2, 8, myPanel.Height - 7, myPanel.Width - 7, myPanel.Height - 7)
        MyGraphics.DrawLine(myPen3, 8, myPanel.Height - 6, myPanel.Width - 6, myPanel.Height - 6)
        MyGraphics.DrawLine(myPen4, 8, myPanel.Height - 5, myPanel.Width - 5, myPanel.Height - 5)
        MyGraphics.DrawLine(myPen5, 8, myPanel.Height - 4, myPanel.Width - 4, myPanel.Height - 4)
        MyGraphics.DrawLine(myPen6, 8, myPanel.Height - 3, myPanel.Width - 3, myPanel.Height - 3)
        MyGraphics.DrawLine(myPen7, 8, myPanel.Height - 2, myPanel.Width - 2, myPanel.Height - 2)
        MyGraphics.DrawLine(myPen8, 8, myPanel.Height - 1, myPanel.Width - 1, myPanel.Height - 1)

        ' Releases every GDI object created above, because this runs on each paint of a shadowed
        ' panel.
        myBrush.Dispose()
        myPen1.Dispose()
        myPen2.Dispose()
        myPen3.Dispose()
        myPen4.Dispose()
        myPen5.Dispose()
        myPen6.Dispose()
        myPen7.Dispose()
        myPen8.Dispose()
        MyGraphics.Dispose()

        myPanel = Nothing

    End Sub

    ''' <summary>
    ''' Enables the shadow for tab 1 to 4; any other number is ignored. Nothing is invalidated here,
    ''' so the shadow appears the next time the panel repaints.
    ''' </summary>
    Public Sub SetPrintView(ByVal TabPage As Integer)

        Select Case TabPage
            Case 1
                bTabPageShadow1 = True
            Case 2
                bTabPageShadow2 = True
            Case 3
                bTabPageShadow3 = True
            Case 4
                bTabPageShadow4 = True

            Case Else
        End Select


    End Sub

    ''' <summary>
    ''' Clearing all tabs first leaves exactly one button marked and one panel visible.
    ''' </summary>
    Private Sub SetActiveTabPage(ByVal ActiveTabButton As ucTab_button, ByVal ActiveTabPage As Panel)
        DeActivateAll()
        ActiveTabButton.Marked = True
        ActiveTabPage.Visible = True

    End Sub

    ''' <summary>
    ''' Numbers outside 1 to 4 do nothing. Unlike a click, no TabNActivated event is raised.
    ''' </summary>
    Public Sub SwitchToTabPage(ByVal tabPage As Integer)
        Select Case tabPage
            Case 1
                SetActiveTabPage(UcTab_button1, pnlTab1)
            Case 2
                SetActiveTabPage(UcTab_button2, pnlTab2)
            Case 3
                SetActiveTabPage(UcTab_button3, pnlTab3)
            Case 4
                SetActiveTabPage(UcTab_button4, pnlTab4)

        End Select
    End Sub

    Private Sub DeActivateAll()

        UcTab_button1.Marked = False
        UcTab_button2.Marked = False
        UcTab_button3.Marked = False
        UcTab_button4.Marked = False

        pnlTab1.Visible = False
        pnlTab2.Visible = False
        pnlTab3.Visible = False
        pnlTab4.Visible = False

    End Sub

    Private Sub LoadTheme()
        pnlTabButtons.BackColor = myColourPalette.CAF_Gray2
        pnlTabButtonsOut.BackColor = myColourPalette.CAF_Gray4
        pnlFillerOut.BackColor = myColourPalette.CAF_Gray4
        pnlFiller.BackColor = myColourPalette.CAF_Gray2
        pnlToolBar.BackColor = myColourPalette.CAF_Gray4

    End Sub

    ''' <summary>
    ''' Each non-empty caption shows its button, sets its caption and tooltip, and marks it if its
    ''' index equals activeButton; an empty caption hides the button. For example,
    ''' CreateTabButtons(2, "A", "B") shows buttons 1 and 2, marks 2, and hides 3 and 4. Panels are
    ''' not shown or hidden here.
    ''' </summary>
    Public Sub CreateTabButtons(ByVal activeButton As Integer, Optional ByVal button1 As String = "", Optional ByVal button2 As String = "", Optional ByVal button3 As String = "", Optional ByVal button4 As String = "")


        ' Making every button visible first restores buttons hidden by an earlier call.
        UcTab_button1.Visible = True
        UcTab_button2.Visible = True
        UcTab_button4.Visible = True
        UcTab_button3.Visible = True

        If button1 <> "" Then

            With UcTab_button1
                If activeButton = 1 Then
                    .Marked = True
                Else
                    .Marked = False
                End If

                .buttonCaption = button1
                ' The tooltip repeats the caption.
                .tbTip.SetToolTip(UcTab_button1, button1)
            End With

        Else

            UcTab_button1.Visible = False

        End If

        If button2 <> "" Then

            With UcTab_button2
                If activeButton = 2 Then
                    .Marked = True
                Else
                    .Marked = False
                End If

                .buttonCaption = button2
                .tbTip.SetToolTip(UcTab_button2, button2)
            End With

        Else

            UcTab_button2.Visible = False

        End If

        If button3 <> "" Then

            With UcTab_button3
                If activeButton = 3 Then
                    .Marked = True
                Else
                    .Marked = False
                End If

                .buttonCaption = button3
                .tbTip.SetToolTip(UcTab_button3, button3)

            End With

        Else

            UcTab_button3.Visible = False

        End If

        If button4 <> "" Then

            With UcTab_button4
                If activeButton = 4 Then
                    .Marked = True
                Else
                    .Marked = False
                End If

                .buttonCaption = button4
                .tbTip.SetToolTip(UcTab_button4, button4)
            End With

        Else

            UcTab_button4.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Selects tab 2 and raises Tab2Activated, as a click on button 2 would.
    ''' </summary>
    Public Sub TeamTabActivated()
        SetActiveTabPage(UcTab_button2, pnlTab2)
        RaiseEvent Tab2Activated()

    End Sub

    ''' <summary>
    ''' Selects tab 1 and raises Tab1Activated, as a click on button 1 would.
    ''' </summary>
    Public Sub JobTabActivated()
        SetActiveTabPage(UcTab_button1, pnlTab1)
        RaiseEvent Tab1Activated()
    End Sub

    ''' <summary>
    ''' Raised after the matching panel has been made visible.
    ''' </summary>
    Public Event Tab1Activated()
    Public Event Tab2Activated()
    Public Event Tab3Activated()
    Public Event Tab4Activated()

    ''' <summary>
    ''' The button handlers pass the sender button along with their own panel, then notify
    ''' listeners.
    ''' </summary>
    Private Sub UcTab_button1_Activated(ByVal sender As ucTab_button) Handles UcTab_button1.Activated
        SetActiveTabPage(sender, pnlTab1)
        RaiseEvent Tab1Activated()
    End Sub

    Private Sub UcTab_button2_Activated(ByVal sender As ucTab_button) Handles UcTab_button2.Activated
        SetActiveTabPage(sender, pnlTab2)
        RaiseEvent Tab2Activated()
    End Sub

    Private Sub UcTab_button3_Activated(ByVal sender As ucTab_button) Handles UcTab_button3.Activated
        SetActiveTabPage(sender, pnlTab3)
        RaiseEvent Tab3Activated()
    End Sub

    Private Sub UcTab_button4_Activated(ByVal sender As ucTab_button) Handles UcTab_button4.Activated
        SetActiveTabPage(sender, pnlTab4)
        RaiseEvent Tab4Activated()
    End Sub

    ''' <summary>
    ''' Each Paint handler passes its panel together with that panel's shadow flag.
    ''' </summary>
    Private Sub pnlTab1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTab1.Paint
        SetTabPageTheme(sender, bTabPageShadow1)
    End Sub

    Private Sub pnlTab2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTab2.Paint
        SetTabPageTheme(sender, bTabPageShadow2)
    End Sub

    Private Sub pnlTab3_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTab3.Paint
        SetTabPageTheme(sender, bTabPageShadow3)
    End Sub

    Private Sub pnlTab4_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlTab4.Paint
        SetTabPageTheme(sender, bTabPageShadow4)
    End Sub

    ''' <summary>
    ''' Re-centres the tab panels whenever the outer panel changes size.
    ''' </summary>
    Private Sub pnlTabPageMainOut_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlTabPageMainOut.Resize
        SetTabPagesLocation()
    End Sub

    Private Sub lblTopTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTopTitle.Click

    End Sub
End Class
