Option Compare Text
Imports System.Drawing.Text
Public Class frmSplashScreen

    ' The start-up messages and the program's version, under the picture.
    Private ReadOnly lblMessage As New Label
    Private m_strVersion As String = ""
    Private ReadOnly m_objListener As QUAVOVEXSpecificationWPFLibrary.SplashScreen.ISplashScreenListener

    ''' <summary>
    ''' Made on the splash thread by SplashScreenManager; the window handle is made here, so the
    ''' manager can Invoke on the window from the first moment it holds it.
    ''' </summary>
    Public Sub New(ByVal objListener As QUAVOVEXSpecificationWPFLibrary.SplashScreen.ISplashScreenListener)
        InitializeComponent()
        m_objListener = objListener
        lblMessage.Dock = DockStyle.Bottom
        lblMessage.Height = 20
        lblMessage.ForeColor = System.Drawing.Color.Gainsboro
        lblMessage.BackColor = Me.BackColor
        lblMessage.TextAlign = ContentAlignment.MiddleLeft
        Me.Controls.Add(lblMessage)
        Me.CreateHandle()
    End Sub

    Public Sub SetApplicationInfo(ByVal objInfo As Microsoft.VisualBasic.ApplicationServices.AssemblyInfo)
        m_strVersion = "Version " & objInfo.Version.ToString & "   "
    End Sub

    ''' <summary>
    ''' Shows a start-up message; called from any thread, it runs on the splash thread.
    ''' </summary>
    Public Sub ShowMessage(ByVal strMessage As String)
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf ShowMessage), strMessage)
        Else
            lblMessage.Text = m_strVersion & strMessage
        End If
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim myImage As Bitmap = My.Resources.SplashScreen
        ' Draw the copyright notice
        Dim fntVersion As Font = New Font("Arial", CType(8.25, Single), FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' 16 and 302 are bitmap pixels, set before the image is stretched to the form.
        myImage = DrawTextOnBitmap(myImage, "© Northwind Software Co 2017", 16, 302, fntVersion, System.Drawing.Color.Gainsboro, g)
        ' Copy the bitmap to the form 
        g.DrawImage(myImage, New Rectangle(0, 0, Me.Width, Me.Height))
        myImage.Dispose()
        fntVersion.Dispose()
    End Sub

    ''' <summary>
    ''' Draws onto the passed bitmap itself and returns that same object.
    ''' </summary>
    Private Function DrawTextOnBitmap(ByRef objImage As Bitmap, ByVal [text] As String, ByVal Left As Integer, ByVal Top As Integer, ByVal font As Font, ByVal ForeColour As Color, ByVal gForm As Graphics) As Bitmap
        Using g As Graphics = Graphics.FromImage(objImage)
            g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            Dim sze As SizeF
            Dim flags As TextFormatFlags = TextFormatFlags.HorizontalCenter Or _
                                          TextFormatFlags.SingleLine Or TextFormatFlags.NoClipping

            sze = gForm.MeasureString([text], font, objImage.PhysicalDimension, StringFormat.GenericTypographic)

            ' Background colour is sampled from the bitmap at the text origin to blend with the
            ' picture; Left and Top must lie inside the bitmap.
            TextRenderer.DrawText(g, [text], font, New Rectangle(Left, Top, CInt(sze.Width), CInt(sze.Height)), ForeColour, objImage.GetPixel(Left, Top), flags)

        End Using
        Return objImage
    End Function
End Class
