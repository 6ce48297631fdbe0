' Declares two public value structures: one for a single item with its addition and omission
' figures, and one for a form's total cost.
Partial Public Module modPublicValues

    ''' <summary>
    ''' Dim fields in a Structure are public; Addition and Omission are Decimal amounts, while the
    ''' estimate, claimed and agreed figures are held as strings.
    ''' </summary>
    Public Structure sttItemType
        Dim Number As String
        Dim Type As String
        Dim Title As String
        Dim Description As String
        Dim Addition As Decimal
        Dim Omission As Decimal
        Dim OmitEstimate As String
        Dim OmitClaimed As String
        Dim OmitAgreed As String
        Dim AddEstimate As String
        Dim AddClaimed As String
        Dim AddAgreed As String
    End Structure

    ''' <summary>
    ''' Assigning a structure copies all its fields, so changing a copy leaves the original
    ''' unchanged.
    ''' </summary>
    Public Structure sttTotalCost
        Dim Issued As Boolean
        Dim Type As WhatType
        Dim FormNo As String
        Dim FormTitle As String
        Dim Estimated As String
        Dim Claimed As String
        Dim Agreed As String
        Dim SummaryText As String
    End Structure

End Module
