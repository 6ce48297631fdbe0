' Draws one selectable list row as a user control, made of a marker strip, a left panel and two
' right-hand labels, and reports mouse input to its owner through the Selected, Activated and
' RightClicked events. Mouse handlers are attached to the row itself and to each child control, so
' input anywhere on the row is handled the same way. Three states combine into the colours:
' selection picks the Gray3 or Gray2 scheme, marking overrides the marker strip, and hovering
' turns the row background black until the mouse leaves. The palette is created on Load, so the
' theme methods depend on Load having run or on Marked having been set first.
Option Explicit On
Option Strict On
Partial Public Class item
    Private myColourPalette As ColourPalette
    Private m_bIsMarked As Boolean
    Private m_bIsDragable As Boolean
    Private m_bIsSelected As Boolean
    Public Event Selected(ByVal sender As item)
    Public Event Activated(ByVal sender As item)
    Public Event RightClicked(ByVal sender As item)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Property Marked() As Boolean
        Get
            Marked = m_bIsMarked
        End Get
        Set(ByVal Value As Boolean)
            m_bIsMarked = Value
            ' Marked can be set before Load has created the palette, so one is created here on
            ' demand.
            If myColourPalette Is Nothing Then myColourPalette = New SynoNia.ColourPalette
            If m_bIsMarked = True Then
                Me.lblMarker.BackColor = myColourPalette.CAF_Marker
            Else
                ' Unmarking returns the marker to the shade for the current selection state: Gray3
                ' when selected, Gray2 otherwise. This matches what loadSelectedTheme and
                ' unloadSelectedTheme set.
                Me.lblMarker.BackColor = If(m_bIsSelected, myColourPalette.CAF_Gray3, myColourPalette.CAF_Gray2)
            End If
        End Set
    End Property
    Public Property Dragable() As Boolean
        Get
            Dragable = m_bIsDragable
        End Get
        Set(ByVal Value As Boolean)
            m_bIsDragable = Value
        End Set
    End Property
    Private Sub loadTheme()
        ' Every row starts in the unselected theme.
        unloadSelectedTheme()
    End Sub
    Public Sub loadSelectedTheme()
        m_bIsSelected = True
        Me.BackColor = myColourPalette.CAF_Gray3
        pnlLeft.BackColor = myColourPalette.CAF_Gray2
        lblRight1.BackColor = myColourPalette.CAF_Gray2
        lblRight1.ForeColor = System.Drawing.Color.Black
        lblRight2.BackColor = myColourPalette.CAF_Gray2
        lblRight2.ForeColor = System.Drawing.Color.Black
        ' A marked row keeps its marker colour, and only an unmarked marker follows the selection
        ' shade.
        If m_bIsMarked = False Then
            lblMarker.BackColor = myColourPalette.CAF_Gray3
        End If
    End Sub
    Public Sub unloadSelectedTheme()
        m_bIsSelected = False
        Me.BackColor = myColourPalette.CAF_Gray2
        pnlLeft.BackColor = Color.White
        lblRight1.BackColor = Color.White
        lblRight1.ForeColor = System.Drawing.Color.Black
        lblRight2.BackColor = Color.White
        lblRight2.ForeColor = System.Drawing.Color.Black
        ' As in loadSelectedTheme, the marker colour is left alone while the row is marked.
        If m_bIsMarked = False Then
            lblMarker.BackColor = myColourPalette.CAF_Gray2
        End If
    End Sub
    Private Sub loadHoverTheme()
        Me.BackColor = Color.Black
    End Sub
    Private Sub unloadHoverTheme()
        ' Leaving sets Gray2, the unselected background, without consulting m_bIsSelected.
        Me.BackColor = myColourPalette.CAF_Gray2
    End Sub

    Private Sub Item_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load
        myColourPalette = New SynoNia.ColourPalette
        loadTheme()
    End Sub

    Private Sub lblRight_MouseEnter(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles pnlLeft.MouseEnter, lblMarker.MouseEnter, _
                                lblRight1.MouseEnter, lblRight2.MouseEnter, Me.MouseEnter
        loadHoverTheme()
    End Sub

    Private Sub lblRight_MouseLeave(ByVal sender As System.Object, _
                                    ByVal e As System.EventArgs) _
                                    Handles pnlLeft.MouseLeave, lblMarker.MouseLeave, _
                                    lblRight1.MouseLeave, lblRight2.MouseLeave, Me.MouseLeave
        unloadHoverTheme()
    End Sub

    Private Sub Item_onClick(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles pnlLeft.Click, _
                                lblMarker.Click, lblRight1.Click, lblRight2.Click, Me.Click
    End Sub

    Private Sub item_MouseDown(ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.MouseEventArgs) _
                               Handles pnlLeft.MouseDown, lblMarker.MouseDown, _
                                lblRight1.MouseDown, lblRight2.MouseDown, Me.MouseDown
        ' Selection is reported on mouse down for any button. The row does not change its own
        ' theme here, so loadSelectedTheme has to be called from outside.
        RaiseEvent Selected(Me)
    End Sub

    Private Sub Item_onDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlLeft.DoubleClick, lblMarker.DoubleClick, lblRight1.DoubleClick, lblRight2.DoubleClick, Me.DoubleClick
        ' A double-click on the row or any child raises Activated.
        RaiseEvent Activated(Me)
    End Sub

    Private Sub Item_Paint(ByVal sender As System.Object, _
                                ByVal e As System.Windows.Forms.PaintEventArgs) _
                                Handles MyBase.Paint
        Dim g As Graphics = e.Graphics
        ' Draws a one-pixel white line across the top edge at every paint. The pen is disposed
        ' right after use.
        Dim pn As Pen = New Pen(System.Drawing.Color.White, 1.0!)
        g.DrawLine(pn, 0, 0, Me.Width, 0)
        pn.Dispose()
    End Sub

    Private Sub Item_MouseUp(ByVal sender As System.Object, _
                                  ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlLeft.MouseUp, lblMarker.MouseUp, lblRight1.MouseUp, lblRight2.MouseUp, pnlRight.MouseUp, Me.MouseUp
        ' Only the right button raises RightClicked. MouseUp is also wired to pnlRight, which the
        ' other mouse handlers do not include.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RaiseEvent RightClicked(Me)
        End If

    End Sub
End Class
