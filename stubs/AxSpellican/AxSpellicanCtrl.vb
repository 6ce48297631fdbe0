' Stand-in for the Spellican spell-checker ActiveX control (AxSPELLICANLib.AxSpellicanCtrl), which
' can't be had here: a Windows-only COM control with its own dictionaries. This is a plain control
' with no dictionary: CheckSpelling hands the text back unchanged and nothing is cancelled. The
' designers' OcxState (ActiveX saved state) is kept but has no meaning.
Namespace AxSPELLICANLib
    Public Class AxSpellicanCtrl
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private m_window As Integer
        Private m_cancelled As Boolean

        Public Property OcxState As AxHost.State

        ''' <summary>The window whose text is being checked.</summary>
        Public Sub AttachWindow(hwnd As Integer)
            m_window = hwnd
        End Sub

        Public Sub Initialize(options As String)
            m_cancelled = False
        End Sub

        Public Function CheckSpelling(text As String) As String
            Return text
        End Function

        Public ReadOnly Property WasCancelled As Boolean
            Get
                Return m_cancelled
            End Get
        End Property

        ''' <summary>The options dialog; there are no options to show.</summary>
        Public Sub ShowOptions(options As String)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
