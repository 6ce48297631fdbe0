' Implements a clickable list row made of left and right panels with labels, which recolours
' itself from a ColourPalette and reports user actions to its container through events. Load
' applies the normal theme. Mouse enter and leave on the control or any inner panel or label swap
' the outer back colour for a hover colour. Click, double-click and right-button release on any
' part raise Selected, Activated and RightClicked. When Dragable is set, moving with the left
' button held starts a copy drag carrying Tag.
Option Explicit On
Option Strict On

Imports System.Windows.Forms

Public Class FormItem

#Region "event handlers"
    Public Event Selected(ByVal sender As FormItem, ByVal bRaiseSelectedEvent As Boolean)
    Public Event Activated(ByVal sender As FormItem)
    Public Event ItemCopied(ByVal sender As FormItem)
    Public Event RightClicked(ByVal sender As FormItem)

#End Region

#Region "member variables"
    ''' <summary>
    ''' Supplies the gray shades used by every theme method; Load replaces it with a fresh instance
    ''' before the first theme is applied.
    ''' </summary>
    Dim myColourPalette As New ColourPalette()
    Dim m_bIsDragable As Boolean
#End Region

#Region "Property"
    Public Property Dragable() As Boolean
        Get
            Return m_bIsDragable
        End Get
        Set(ByVal Value As Boolean)
            m_bIsDragable = Value
        End Set
    End Property
#End Region

#Region "control functionality"

    ''' <summary>
    ''' load an initial theme, normal state
    ''' </summary>
    Private Sub loadTheme()
        loadNormalTheme()
    End Sub
    ''' <summary>
    ''' load the theme for when the item is selected. It modifies its appearance so that the user sees the 
    ''' objItem is selected
    ''' </summary>
    Public Sub loadSelectedTheme()
        ' The outer back colour becomes a darker gray than in the normal theme, and the right
        ' panel turns gray instead of white, so the selected row stands out.
        Me.BackColor = myColourPalette.CAF_Gray3
        Me.pnlLeft.BackColor = myColourPalette.CAF_Gray2
        Me.pnlLeft.ForeColor = Color.Black
        Me.pnlRight.BackColor = myColourPalette.CAF_Gray2
        Me.pnlRight.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' load the theme for disabled
    ''' </summary>
    Public Sub loadDisabledTheme()
        ' Back and fore colours all get the same gray, so label text blends into the panels.
        Me.BackColor = myColourPalette.CAF_Gray1
        Me.pnlLeft.BackColor = myColourPalette.CAF_Gray1
        Me.pnlLeft.ForeColor = myColourPalette.CAF_Gray1
        Me.pnlRight.BackColor = myColourPalette.CAF_Gray1
        Me.pnlRight.ForeColor = myColourPalette.CAF_Gray1

    End Sub

    ''' <summary>
    ''' Load applies this theme through loadTheme.
    ''' </summary>
    Public Sub loadNormalTheme()
        Me.BackColor = myColourPalette.CAF_Gray2
        Me.pnlLeft.BackColor = myColourPalette.CAF_Gray1
        Me.pnlLeft.ForeColor = Color.Black
        Me.pnlRight.BackColor = Color.White
        Me.pnlRight.ForeColor = Color.Black
    End Sub

    Private Sub loadHoverTheme()
        Me.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Only BackColor is reset, and always to the normal-theme gray, so hovering over a selected or
    ''' disabled item leaves its outer colour normal while the inner panels keep their theme.
    ''' </summary>
    Private Sub unloadHoverTheme()
        Me.BackColor = myColourPalette.CAF_Gray2
    End Sub

#End Region

#Region "control events"
    Private Sub FormItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myColourPalette = New ColourPalette
        loadTheme()
    End Sub
    ''' <summary>
    ''' Listing every inner panel and label keeps the hover colour while the pointer moves between
    ''' them.
    ''' </summary>
    Private Sub AllinternalControls_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseEnter, pnlLeft.MouseEnter, pnlRight.MouseEnter, lblLeft.MouseEnter, lblRight.MouseEnter
        Me.loadHoverTheme()
    End Sub

    Private Sub AllinternalControls_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave, pnlLeft.MouseLeave, pnlRight.MouseLeave, lblLeft.MouseLeave, lblRight.MouseLeave
        Me.unloadHoverTheme()
    End Sub
    ''' <summary>
    ''' A click on any part raises Selected, always passing True as the second argument.
    ''' </summary>
    Private Sub FormItem_onClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click, pnlLeft.Click, pnlRight.Click, lblLeft.Click, lblRight.Click
        RaiseEvent Selected(Me, True)
    End Sub
    Private Sub FormItem_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown, pnlLeft.MouseDown, pnlRight.MouseDown, lblLeft.MouseDown, lblRight.MouseDown

    End Sub

    Private Sub FormItem_onDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick, pnlLeft.DoubleClick, pnlRight.DoubleClick, lblLeft.DoubleClick, lblRight.DoubleClick
        RaiseEvent Activated(Me)
    End Sub

    ''' <summary>
    ''' Draws a one-pixel white line across the top edge, from x 0 to Width, as a separator between
    ''' stacked items.
    ''' </summary>
    Private Sub FormItem_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim myGraph As Graphics = e.Graphics
        Using myPen As Pen = New Pen(Color.White, 1)
            myGraph.DrawLine(myPen, 0, 0, Me.Width, 0)
        End Using
    End Sub

    Private Sub AllInternalControls_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove, pnlLeft.MouseMove, pnlRight.MouseMove, lblLeft.MouseMove, lblRight.MouseMove
        If m_bIsDragable Then
            GetAsyncKeyState(Keys.LButton)
            ' A nonzero GetAsyncKeyState result means the left button is down or was pressed since
            ' the last query; DoDragDrop then blocks until the drop ends, offering Tag as the data
            ' with a Copy effect.
            If GetAsyncKeyState(Keys.LButton) <> 0 Then
                Me.DoDragDrop(Me.Tag, DragDropEffects.Copy)
            End If
        End If

    End Sub


    Private Sub AllInternalControls_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp, pnlLeft.MouseUp, pnlRight.MouseUp, lblLeft.MouseUp, lblRight.MouseUp
        ' Only the right button raises an event here; left and middle releases are ignored.
        If e.Button = MouseButtons.Right Then
            RaiseEvent RightClicked(Me)
        End If
    End Sub

#End Region

#Region "API"
    ''' <summary>
    ''' Win32 user32 import used by the drag check to read the live mouse button state.
    ''' </summary>
    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Integer
#End Region


End Class
