Option Compare Text

Module modPublicMethods

    Private Declare Function SendMessageAPI Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Const WM_SETREDRAW = 11
    ''' <summary>
    ''' Enables temporarily disabling painting of the target control to prevent flickering.
    ''' </summary>
    Public WriteOnly Property FreezePainting(vControl As Control) As Boolean
        Set(Value As Boolean)
            Try
                'Turns off redraws and thus prevents flickering while getting the form ready
                If Value = True Then
                    ' wParam 0 stops redrawing; set False afterwards or the control stays
                    ' unpainted.
                    Call SendMessageAPI(vControl.Handle, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
                Else
                    Call SendMessageAPI(vControl.Handle, WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Sorts a collection alphabetically
    ''' </summary>
    ''' <param name="colTemp">Collection to sort</param>
    ''' <param name="bAscending">True=ISDN 1234, 4321=False</param>
    Public Sub SortCollectionByAlpha(ByRef colTemp As Collection, bAscending As Boolean)
        Dim arr() As String
        Dim colCount As Integer
        Try
            ReDim arr(colTemp.Count - 1)
            For colCount = 1 To colTemp.Count
                ' Collection positions start at 1, the array at 0; each item is stored as a
                ' String.
                arr(colCount - 1) = colTemp(colCount)
            Next colCount

            SortArrayByAlpha(arr, bAscending)

            For colCount = 1 To colTemp.Count
                ' The loop bound is read once, before any removal, and each removal shifts the
                ' rest down, so removing item 1 that many times empties the collection.
                colTemp.Remove(1)
            Next colCount

            For colCount = 1 To arr.Length
                colTemp.Add(arr(colCount - 1))
            Next colCount
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sorts an array of strings alphabetically
    ''' </summary>
    ''' <param name="arrTemp">Array to sort</param>
    ''' <param name="bAscending">If True then list is ascending order. False list is in descending order.</param>
    Public Sub SortArrayByAlpha(ByRef arrTemp() As String, bAscending As Boolean)
        Dim strTemp As String
        Dim bSorted As Boolean
        Dim i As Integer
        Try
            ' Loop until we have completed a full pass
            ' without any swaps.
            Do
                ' bSorted stays True only when a whole pass makes no exchange, which ends the loop;
                ' an empty or one-item array stops after one pass.
                bSorted = True
                ' Test each pair of adjacent items.
                For i = 0 To arrTemp.Length - 2
                    If bAscending Then
                        ' Option Compare Text makes this comparison ignore case, so "abc" and
                        ' "ABC" count as equal and are never swapped.
                        If arrTemp(i) > arrTemp(i + 1) Then
                            ' Swap items i and j
                            strTemp = arrTemp(i)
                            arrTemp(i) = arrTemp(i + 1)
                            arrTemp(i + 1) = strTemp
                            bSorted = False
                        End If
                    Else
                        ' This is the  condition for a descending sort
                        If arrTemp(i) < arrTemp(i + 1) Then
                            ' Swap items i and j
                            strTemp = arrTemp(i)
                            arrTemp(i) = arrTemp(i + 1)
                            arrTemp(i + 1) = strTemp
                            bSorted = False
                        End If
                    End If
                Next i
            Loop Until bSorted
        Catch ex As Exception

        End Try
    End Sub

End Module
