''' <summary>
''' Obscures a string with a random additive shift and can recover it. Encrypt picks two random
''' bytes, shifts every character by their absolute difference with ApplyEquation, and embeds both
''' bytes in the output. Decrypt reads those bytes back from positions 3 and 8, rebuilds the same
''' shift, and undoes it with ApplyReverseEquation. Strings under seven characters pass through both
''' functions unchanged.
''' </summary>
Friend Module modEncryption
    Friend Function Encrypt(strIn As String) As String
        On Error GoTo Err_Handler

        ' Position 7 must exist so the second key byte can be inserted.
        If Len(strIn) < 7 Then
            MsgBox("Encryptor: String must contain 7 characters." & vbCrLf & _
               "Encryption has NOT worked. The same string has been returned")
            Return strIn
        End If

        Dim strEncrypt As String
        Dim intX1 As Object
        Dim intX2 As Object
        Dim intGuidanceKey As Short
        Dim lngTargetPos As Object
        Dim lngSourcePos As Integer

        strEncrypt = ""
        Randomize()

        ' Int(256 * Rnd()) yields 0 to 255, so each key byte fits in one character code.
        intX1 = Int(256 * Rnd())

        intX2 = Int(256 * Rnd())
        intGuidanceKey = intX1 - intX2
        ' The key is the absolute difference, so X1=100 and X2=130 give 30.
        If intGuidanceKey < 1 Then intGuidanceKey = intGuidanceKey * -1

        ' The output grows by two characters. Source character 3 lands at position 4 after X1, and
        ' source character 7 lands at 9 after X2, so a 7-character input becomes 9 characters.
        For lngSourcePos = 1 To Len(strIn)
            If lngSourcePos = 3 Then
                strEncrypt = strEncrypt & Chr(intX1)
                strEncrypt = strEncrypt & ApplyEquation(Mid(strIn, lngSourcePos, 1), intGuidanceKey)
            ElseIf lngSourcePos = 7 Then
                strEncrypt = strEncrypt & Chr(intX2)
                strEncrypt = strEncrypt & ApplyEquation(Mid(strIn, lngSourcePos, 1), intGuidanceKey)
            Else
                strEncrypt = strEncrypt & ApplyEquation(Mid(strIn, lngSourcePos, 1), intGuidanceKey)
            End If
        Next

        Return strEncrypt

' This is reached only on a runtime error, and after the message the function returns Nothing.
Err_Handler:

        MsgBox("Error during Encryption" & vbCrLf _
            & "intX1: " & intX1 & vbCrLf _
            & "intX2: " & intX2 & vbCrLf _
            & "intGuidanceKey: " & intGuidanceKey & vbCrLf _
            & "strEncrypt: " & strEncrypt & vbCrLf _
            & "lngTargetPos: " & lngTargetPos & vbCrLf _
            & "lngSourcePos: " & lngSourcePos)

    End Function

    Friend Function Decrypt(strIn As String) As String

        Dim strDecrypt As String
        Dim intX1 As Object
        Dim intX2 As Object
        Dim intGuidanceKey As Short
        Dim lngSourcePos As Integer

        If Len(strIn) < 7 Then
            Return strIn
        End If

        strDecrypt = ""

        ' Positions 3 and 8 hold the key bytes that Encrypt inserted.
        intX1 = Mid(strIn, 3, 1)
        intX2 = Mid(strIn, 8, 1)

        intGuidanceKey = Asc(intX1) - Asc(intX2)

        If intGuidanceKey < 1 Then intGuidanceKey = intGuidanceKey * -1

        For lngSourcePos = 1 To Len(strIn)
            ' Skipping the two key bytes leaves the original length.
            If Not (lngSourcePos = 3) And Not (lngSourcePos = 8) Then
                strDecrypt = strDecrypt & ApplyReverseEquation(Mid(strIn, lngSourcePos, 1), intGuidanceKey)
            End If
        Next

        Return strDecrypt

    End Function

    Private Function ApplyEquation(ByRef strOriginal As String, ByRef intKey As Short) As String
        On Error GoTo Err_Handler

        Dim intOne As Short
        Dim strOne As Object

        intOne = Asc(strOriginal) + intKey

        ' This wraps the code into 0 to 255; with key 30, 'A' (65) becomes 95.
        If intOne > 255 Then intOne = intOne - 256

        strOne = Chr(intOne)

        Return strOne

Err_Handler:

        MsgBox("Error during ApplyEquation (Encryption)" & vbCrLf _
            & "strOriginal: " & strOriginal & vbCrLf _
            & "intKey: " & intKey & vbCrLf _
            & "intOne: " & intOne & vbCrLf _
            & "strOne: " & strOne)

    End Function

    Private Function ApplyReverseEquation(ByRef strOriginal As String, ByRef intKey As Short) As String

        Dim intOne As Short

        intOne = Asc(strOriginal)

        intOne = intOne - intKey

        ' This undoes the wrap, so 95 minus 30 gives back 65.
        If intOne < 1 Then intOne = intOne + 256

        Return Chr(intOne)

    End Function

End Module
