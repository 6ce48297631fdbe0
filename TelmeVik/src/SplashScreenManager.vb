Imports System.Threading
Imports QUAVOVEXSpecificationWPFLibrary
Imports QUAVOVEXSpecificationWPFLibrary.SplashScreen

''' <summary>
''' Runs the splash window on its own STA thread with its own message loop. All state is Shared, so
''' only one splash screen can exist at a time.
''' </summary>
Public Class SplashScreenManager
    Implements ISplashScreenListener

    ''' <summary>
    ''' Assigned on the splash thread. It stays Nothing until Show runs there, so earlier calls to
    ''' Close, Hide, UnHide or ShowMessage do nothing.
    ''' </summary>
    Private Shared m_objWpfWindow As frmSplashScreen
    Private Shared m_objSharedManager As SplashScreenManager
    ' Mono's Windows Forms can't keep two UI threads side by side (their windows' paint lists race),
    ' so there the splash shares the caller's thread and message loop.
    Private Shared ReadOnly m_bSameThread As Boolean = Type.GetType("Mono.Runtime") IsNot Nothing
    Public Shared Sub Display()

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' Create a new instance of the Splash Screen Manager
        m_objSharedManager = New SplashScreenManager()
        If m_bSameThread Then
            Show()
            Windows.Forms.Application.DoEvents()
            Exit Sub
        End If
        'sets the current thread
        Dim objThread As New Thread(New System.Threading.ThreadStart(AddressOf Show))

        'sets the appartment state
        objThread.SetApartmentState(System.Threading.ApartmentState.STA)

        'starts the thread
        objThread.Start()

        ' Waits until the new thread has made the window and its handle, so that Close, Hide,
        ' UnHide and ShowMessage find it.
        SpinWait.SpinUntil(Function() m_objWpfWindow IsNot Nothing AndAlso m_objWpfWindow.IsHandleCreated)
        Windows.Forms.Application.DoEvents()

    End Sub

    Public Shared Sub Close()

        If m_objWpfWindow Is Nothing Then
            Exit Sub
        End If
        ' Invoke runs Destroy on the thread that owns the window and blocks until it finishes.
        m_objWpfWindow.Invoke(New Windows.Forms.MethodInvoker(AddressOf Destroy))
    End Sub

    Public Shared Sub Hide()
        If m_objWpfWindow Is Nothing Then
            Exit Sub
        End If
        m_objWpfWindow.Invoke(New Action(AddressOf _Hide))
    End Sub

    Public Shared Sub UnHide()
        If m_objWpfWindow Is Nothing Then
            Exit Sub
        End If
        m_objWpfWindow.Invoke(New Action(AddressOf _UnHide))
    End Sub
    Public Shared Sub ShowMessage(strMessage As String)
        If m_objWpfWindow Is Nothing Then
            Exit Sub
        End If
        m_objWpfWindow.ShowMessage(strMessage)
    End Sub

    Private Shared Sub Destroy()
        m_objWpfWindow.Close()
        m_objWpfWindow = Nothing
        ' Destroy runs on the splash thread, so this ends the Application.Run loop there.
        If Not m_bSameThread Then Windows.Forms.Application.ExitThread()
        m_objSharedManager = Nothing
    End Sub
    Private Shared Sub _Hide()
        m_objWpfWindow.Hide()
    End Sub
    Private Shared Sub _UnHide()
        m_objWpfWindow.Show()
    End Sub
    Private Shared Sub Show()
        '   contract administrator resp 1.2 Addition of Argument
        m_objWpfWindow = New frmSplashScreen(m_objSharedManager)

        m_objWpfWindow.SetApplicationInfo(My.Application.Info)

        'display the window
        m_objWpfWindow.Show()
        m_objWpfWindow.ShowMessage("Starting")

        ' Has no form, so it pumps messages until ExitThread in Destroy.
        If m_bSameThread Then Exit Sub
        System.Windows.Forms.Application.Run()
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Implements the Cancel exit behaviour
    ''' </summary>
    Public Sub CloseApp(sender As Object, e As EventArgs) Implements ISplashScreenListener.CloseApp
        SplashScreenManager.Close()
        ' Close runs first so the splash thread stops before the application exits.
        Windows.Forms.Application.Exit()

    End Sub


End Class
