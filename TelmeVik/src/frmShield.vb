Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
''' <summary>
''' MARGINS is passed to dwmapi by reference, so the four fields must keep this sequential order of
''' left, right, top, bottom.
''' </summary>
Public Class frmShield
    <StructLayout(LayoutKind.Sequential)> _
Public Structure MARGINS
        Public cxLeftWidth As Integer ' width of left border that retains its size
        Public cxRightWidth As Integer ' width of right border that retains its size
        Public cyTopHeight As Integer ' height of top border that retains its size
        Public cyButtomheight As Integer ' height of bottom border that retains its size
    End Structure

    <DllImport("dwmapi.dll")> _
    Public Shared Function DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMarinset As MARGINS) As Integer
    End Function

    <DllImport("dwmapi.dll", CharSet:=CharSet.Auto)> _
    Public Shared Sub DwmIsCompositionEnabled(ByRef IsIt As Boolean)
    End Sub

    ''brings the parent form back to front....
    Private Sub frmShield_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        If Me.OwnedForms.Length > 0 Then
            For Each f As Form In Me.OwnedForms
                f.BringToFront()
                f.Focus()
            Next
        End If
    End Sub

    ''' <summary>
    ''' allows the form to be resized!
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmShield_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

    End Sub

    ''' <summary>
    ''' Darkens the background
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmShield_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' A new snapshot is taken only while the owner is visible; otherwise the last snapshot
        ' stays as the background. Owner must be set before the shield is activated.
        If Owner.Visible Then
            Dim oldBitmap As Bitmap = Me.m_PrintBitmap
            Me.m_PrintBitmap = Me.GetDecoratedFormImage(Owner)
            Me.BackgroundImage = m_PrintBitmap
            If oldBitmap IsNot Nothing Then oldBitmap.Dispose()
        End If


        ' The shield takes the owner's outer size and position, not its client area, so it also
        ' covers the title bar and borders.
        Me.Size = Owner.Size
        Me.Location = Owner.Location
        Me.Text = Owner.Text
        Me.BringToFront()

        Me.Focus()
        Me.Opacity = 0.7
        Timer1.Enabled = True
        Cursor = System.Windows.Forms.Cursors.WaitCursor


        End Sub

    ''' <summary>
    ''' Keeps the wait cursor while the mouse is over the shield.
    ''' </summary>
    Private Sub frmShield_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Cursor = Cursors.WaitCursor
    End Sub

    <DllImport("gdi32.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    End Function

    <DllImport("user32", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Shared Function GetWindowDC(ByVal hwnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Raster operation for BitBlt that copies source pixels straight to the destination.
    ''' </summary>
    Private Const SRCCOPY As Int32 = &HCC0020
    Private m_PrintBitmap As Bitmap

    ''' <summary>
    ''' Copies the client area of this form into a bitmap.
    ''' </summary>
    Private Function GetFormImage() As Bitmap
        ' The bitmap is made from the form's Graphics so it matches the screen's resolution. Each
        ' HDC must be released before its Graphics is used again.
        Dim g As Graphics = Me.CreateGraphics()
        Dim bmp As New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height, g)
        Dim g2 As Graphics = Graphics.FromImage(bmp)
        Dim dc1 As IntPtr = g2.GetHdc
        Dim dc2 As IntPtr = g.GetHdc
        BitBlt(dc1, 0, 0, Me.ClientSize.Width, Me.ClientSize.Height, dc2, 0, 0, SRCCOPY)
        g.ReleaseHdc(dc2)
        g2.ReleaseHdc(dc1)
        Return bmp
    End Function

    ''' <summary>
    ''' Copies the whole window of the source form, including its frame, into a bitmap.
    ''' </summary>
    Private Function GetDecoratedFormImage(ByRef rfrmSource As Form) As Bitmap
        Dim g As Graphics = rfrmSource.CreateGraphics()
        Dim bmp As New Bitmap(rfrmSource.Width, rfrmSource.Height, g)
        Dim g2 As Graphics = Graphics.FromImage(bmp)
        Dim dc1 As IntPtr = g2.GetHdc
        ' GetWindowDC covers the whole window, frame included, which is why the copy uses Width
        ' and Height rather than ClientSize.
        Dim dc2 As IntPtr = GetWindowDC(rfrmSource.Handle)
        BitBlt(dc1, 0, 0, rfrmSource.Width, rfrmSource.Height, dc2, 0, 0, SRCCOPY)
        ReleaseDC(rfrmSource.Handle, dc2)
        g2.ReleaseHdc(dc1)
        g2.Dispose()
        g.Dispose()
        Return bmp
    End Function

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Moving the shield drags the owner with it, and DoEvents lets the owner repaint during the
    ''' drag.
    ''' </summary>
    Private Sub frmShield_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        Me.Owner.Location = Me.Location
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Opacity < 1.0 Then
            Me.Opacity += 0.1
        Else
            Timer1.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Hiding is deferred. Pending messages are processed first, then Timer2's 1000 ms interval
    ''' hides the shield about one second later.
    ''' </summary>
    Friend Sub HideMe()
        Application.DoEvents()
        Timer2.Enabled = True


    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Me.Hide()
        ' The timer stops after its first tick, so the hide happens once per HideMe call.
        Timer2.Enabled = False
    End Sub
End Class
