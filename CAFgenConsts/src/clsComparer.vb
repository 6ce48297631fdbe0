''' <summary>
''' Array sorter for the element kinds the callers sort, picked by SortType:
''' ImportJobTitleAlpha (old jobs, by Title) and ImportContactTitleAlpha (old contacts, by
''' CompanyName), alphabetically ignoring case; SequenceNumber (forms, by GetSeqNumber) and
''' DraftNumber (draft forms, by GetDraftNumber; a form without one counts as 0), ascending.
''' Elements are read late bound.
''' </summary>
Public Class clsComparer
    Implements IComparer

    Private ReadOnly m_enuSortType As SortType

    Public Sub New(ByVal enuSortType As SortType)
        m_enuSortType = enuSortType
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Select Case m_enuSortType
            Case SortType.ImportJobTitleAlpha
                Return String.Compare(CStr(x.Title), CStr(y.Title), True)
            Case SortType.ImportContactTitleAlpha
                Return String.Compare(CStr(x.CompanyName), CStr(y.CompanyName), True)
            Case SortType.SequenceNumber
                Return CLng(x.GetSeqNumber.Value).CompareTo(CLng(y.GetSeqNumber.Value))
            Case SortType.DraftNumber
                Return DraftNumber(x).CompareTo(DraftNumber(y))
            Case Else
                Return 0
        End Select
    End Function

    Private Function DraftNumber(ByVal objForm As Object) As Long
        If objForm.HasDraftNumber Then Return CLng(objForm.GetDraftNumber.Value)
        Return 0
    End Function

End Class
