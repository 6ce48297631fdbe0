Imports System.Windows.Forms

''' <summary>A fresh data store (TestStore) and a form to host the navigator's controls.</summary>
Public Class NavStore
    Inherits TestStore

    Public ReadOnly Host As New Form With {.Width = 600, .Height = 400}

    ''' <summary>Puts a control on a shown form, as frmMain hosts it.</summary>
    Public Function Show(Of T As Control)(ByVal c As T) As T
        c.Dock = DockStyle.Fill
        Host.Controls.Add(c)
        Host.Show()
        Application.DoEvents()
        Return c
    End Function

    ''' <summary>A designer control of a navigator control (they are Friend), reached by name.</summary>
    Public Shared Function Part(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(owner), T)
    End Function

    ''' <summary>Raises a control's own event (Click, DragDrop, ...) as a user action would.</summary>
    Public Shared Sub Raise(ByVal c As Control, ByVal onMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(onMethod, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {e})
    End Sub

    Public Overrides Sub Dispose()
        Host.Dispose()
        MyBase.Dispose()
    End Sub
End Class
