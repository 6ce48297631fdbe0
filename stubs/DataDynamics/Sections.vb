' Stand-in for DataDynamics ActiveReports, a commercial report engine which can't be had here:
' the report sections, each with its controls and its Format and BeforePrint events.

Namespace DataDynamics.ActiveReports

    Public MustInherit Class Section
        Public Property Name As String = ""
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property BackColor As Color = Color.Transparent
        Public Property CanGrow As Boolean = True
        Public ReadOnly Property Controls As New ARControlCollection

        Public Event Format As EventHandler
        Public Event BeforePrint As EventHandler
        Public Event AfterPrint As EventHandler

        Friend Sub RaiseFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseBeforePrint()
            RaiseEvent BeforePrint(Me, EventArgs.Empty)
        End Sub
        Friend Sub RaiseAfterPrint()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

    ''' <summary>Starts a group; a new group begins whenever the field named by DataField changes.</summary>
    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String = ""
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class SectionCollection
        Implements IEnumerable
        Private ReadOnly m_list As New List(Of Section)

        Default Public ReadOnly Property Item(name As String) As Section
            Get
                Return m_list.Find(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Section
            Get
                Return m_list(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return m_list.Count
            End Get
        End Property

        Friend Sub Clear()
            m_list.Clear()
        End Sub

        Friend Sub Add(s As Section)
            m_list.Add(s)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_list.GetEnumerator()
        End Function
    End Class

End Namespace
