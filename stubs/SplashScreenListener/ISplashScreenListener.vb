' Stand-in for the maker's WPF library (QUAVOVEXSpecificationWPFLibrary), which can't be had here:
' only the listener interface its splash window calls back when the user cancels the start.
' The splash window itself is TelmeVik's Windows Forms frmSplashScreen; no WPF is rebuilt.
Namespace QUAVOVEXSpecificationWPFLibrary.SplashScreen

    Public Interface ISplashScreenListener
        Sub CloseApp(sender As Object, e As EventArgs)
    End Interface

End Namespace
