Option Compare Text

''' <summary>
''' Holds no fields, so each call is independent of earlier ones.
''' </summary>
Public Class clsConvertNumbersToWords

    ''' <summary>
    ''' Any symbol other than £, € or $ leaves the unit names as initialised. The amount is
    ''' converted to Decimal and rounded to two places before any words are built.
    ''' </summary>
    Public Function ConvertNumbersToWords(ByVal value As String, ByVal Symbol As String) As String
        ' The ConvertNumbersToWords function is called directly from the calling program,
        ' and it takes a String representation of a double or currency value as argument,
        ' in the format "#,##0.00", and a currency symbol. Commas are not required. e.g.
        '     ConvertNumbersToWords("9876543.21", "£")
        '     returns "Nine Million, Eight Hundred and Seventy-Six Thousand,
        '              Five Hundred and Forty-Three Pounds and 21p"
        '     With the decimal part ( .21 ) rounded up or down to nearest penny.

        Dim strOutValue As String   ' Will hold the result
        Dim strPound As String = ""
        Dim strPounds As String = ""
        Dim strPence As String = ""
        Dim strPences As String = ""
        Dim strPitem As String = ""
        Select Case Symbol
            Case "£"
                strPound = "Pound"
                strPounds = "Pounds"
                strPence = "Pence"
                strPences = "Pence"
                strPitem = "p"
            Case "€"
                strPound = "Euro"
                strPounds = "Euros"
                strPence = "Cent"
                strPences = "Cents"
                strPitem = "c"
            Case "$"
                strPound = "Dollar"
                strPounds = "Dollars"
                strPence = "Cent"
                strPences = "Cents"
                strPitem = "c"
        End Select
        strOutValue = ""

        ' The handling routine is enclosed in a Try ... End Try section
        Try
            ' format the passed value to ensure it is a decimal value
            ' with proper rounding and exactly 2 decimal places
            Dim strValue As String = Format(CType(value, Decimal), "#,##0.00")

            ' remove all commas ( from example 654,345,678,987.01 )
            strValue = strValue.Replace(",", "")

            'separate the whole number and decimal parts
            If value(0) = "-" Then
                ' This checks the raw input, so the minus sign must be its first character. The
                ' formatted text also starts with "-", and the next line strips it so everything
                ' after works on the magnitude only.
                strOutValue &= "Minus "
                strValue = Microsoft.VisualBasic.Right(strValue, strValue.Length - 1)
            End If

            ' Treat zero as a special case
            If Val(strValue) = 0 Then
                ' Returning here skips both the "Minus " already added and the currency name. So
                ' "-0.00", or any value that rounds to zero such as "0.004", gives just "Zero".
                Return "Zero"
            End If

            Dim nPeriod As Short = InStr(strValue, ".", CompareMethod.Text)
            Dim strMain As String
            If Val(strValue) > 0 And nPeriod = 0 Then
                strMain = strValue
            Else
                ' InStr is 1-based, so for "12.34" nPeriod is 3 and strMain is "12".
                strMain = Left(strValue, nPeriod - 1)
            End If
            Dim strDecimal As String
            If nPeriod = strValue.Length Or nPeriod = 0 Then
                strDecimal = "00"
            Else
                strDecimal = Microsoft.VisualBasic.Right(strValue, strValue.Length - nPeriod)
            End If


            ' spell out the whole number part
            ' AND add the currency name
            Dim intMain() As Integer = SigToArray(strMain)
            Dim arrWholeNumbersInWords As String() = ArrayToWordsArray(intMain)

            ' Format the pound part
            Dim dblPound As Double = Val(strMain)
            ' When the whole part is zero, e.g. "0.50", no pounds text is written and the output
            ' begins with the pence.
            If dblPound = 1 Then
                strOutValue &= InsertAndsPlusMagnitude(intMain, arrWholeNumbersInWords) & " " & strPound
            ElseIf dblPound > 1 Then
                strOutValue &= InsertAndsPlusMagnitude(intMain, arrWholeNumbersInWords) & " " & strPounds
            End If

            ' Format the pence part
            Dim dblPence As Double = Val(strDecimal)             ' convert the decimal string to a number
            ' A whole amount ends in " Only", e.g. "5" gives "Five Pounds Only".
            If dblPence = 0 Then                                 ' If zero, show Only
                strOutValue &= " Only"
            ElseIf dblPence < 10 Then                           ' single-digit pence are spelled out
                If Val(strMain) > 0 Then
                    If Val(strDecimal) = 1 Then
                        strOutValue &= " and " & ConvertPence(strDecimal) & " " & strPence
                    Else
                        strOutValue &= " and " & ConvertPence(strDecimal) & " " & strPences
                    End If
                Else
                    strOutValue &= ConvertPence(strDecimal) & " " & IIf(Val(strDecimal) = 1, strPence, strPences)
                End If
            Else
                ' Only pounds show two-digit pence as numerals, so "and 21p". Euros and dollars
                ' spell them out, as in "and Twenty-One Cents".
                If Symbol = "£" Then
                    If Val(strMain) > 0 Then
                        strOutValue &= " and " & Val(strDecimal) & strPitem
                    Else
                        strOutValue &= Val(strDecimal) & strPitem
                    End If
                Else
                    If Val(strMain) > 0 Then
                        strOutValue &= " and " & ConvertPence(strDecimal) & " " & strPences
                    Else
                        strOutValue &= ConvertPence(strDecimal) & " " & strPences
                    End If
                End If
            End If

        Catch ex As Exception

            ' An error occurred during the conversion. Return the value
            ' marked as an error
            strOutValue = value & "[error]"

        End Try
        ' After an exception the result is the input followed by "[error]", e.g. "abc[error]". Any
        ' "Minus " already built is discarded, and empty or non-numeric input ends up here.
        Return strOutValue
        '--------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' strDecimal always has two digits, e.g. "07" gives "Seven" and "21" gives "Twenty-One".
    ''' </summary>
    Private Function ConvertPence(ByVal strDecimal As String) As String
        ' The decimal part of the value is converted as a two whole number
        ' with the HundredsToString function
        Return (HundredsToString(strDecimal))
    End Function

    ''' <summary>
    ''' Splits the whole-number digits into 3-digit groups with the lowest group at index 0. For
    ''' "1234567": length 7, two full groups, remainder 1, so the result is [567, 234, 1]. Each
    ''' Left() string is converted to Integer on assignment, so "045" becomes 45.
    ''' </summary>
    Private Function SigToArray(ByVal strValue As String) As Integer()
        ' The whole number portion of the value is converted to a 3-digit
        ' group and put into the array  intSigGroups()

        Dim nLen As Short = strValue.Length '  Get the length of the string
        ' Integer division: 7 digits give 2 full groups.
        Dim nSigCount As Integer = nLen \ 3 ' Calculate the number of whole 3-digit groups

        ' Calculate whether there are 0, 1 or 2 trailing digits that 
        ' can't form a whole number group of 3
        Dim nRemains As Integer = nLen Mod 3

        ' set the size of the array to the number of whole/partial groups
        ' and redim the array accordingly
        Dim nGroupCount As Integer = nSigCount + IIf(nRemains > 0, 1, 0)
        ' A VB array declaration gives the upper bound, not the length, hence nGroupCount - 1.
        Dim intSigGroups(nGroupCount - 1) As Integer

        Dim strTempString As String = strValue

        ' Load the array with each group of digits in turn..
        ' The order is arranged so that the small hundreds group is at array
        ' location 0, the first thousands group, at location 1, the millions group
        ' at location 2...and so on
        For i As Integer = nGroupCount - 1 To 0 Step -1

            ' when the first (highest order) group is found, it can be either
            ' 1, 2 or three digits.  
            If i = nGroupCount - 1 Then  'First digit array position
                '  identify the first group.
                If nRemains > 0 Then
                    '   Load the partial group into its position in the array
                    intSigGroups(i) = Left(strTempString, nRemains)

                    '   Update the string by removing the group just loaded
                    strTempString = Microsoft.VisualBasic.Right(strTempString, strTempString.Length - nRemains)
                Else
                    '   If there is no partial part, just read in the whole 3 digits
                    intSigGroups(i) = Left(strTempString, 3)

                    '   Update the string by removing the group just loaded
                    strTempString = Microsoft.VisualBasic.Right(strTempString, strTempString.Length - 3)
                End If
            Else
                '  The number is > 2 digits, so isolate and load the 3-digit
                '  group in its position in the array,...
                intSigGroups(i) = Left(strTempString, 3)
                '  ...and update the string by removing the portion just loaded
                strTempString = Microsoft.VisualBasic.Right(strTempString, strTempString.Length - 3)
            End If
        Next
        SigToArray = intSigGroups
        '--------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Each Integer is passed to a String parameter, so leading zeros are lost: group 45 arrives as
    ''' "45" and 0 as "0". A zero group yields an empty string because Digit(0) returns "".
    ''' </summary>
    Private Function ArrayToWordsArray(ByVal arrValues As Integer()) As String()
        ' The array of integers holding the hundreds/thousands/millions
        ' groups is converted to an equivalent array of strings.
        ' Index 0 holds the string corresponding to array location 0.
        ' Empty array elements return an empty string
        Dim arrNumericStrings As String()
        ' set the size of the array to the number of whole/partial groups
        ' and redim the array accordingly
        ReDim arrNumericStrings(arrValues.Length - 1)
        For i As Integer = arrValues.Length - 1 To 0 Step -1

            arrNumericStrings(i) = HundredsToString(arrValues(i))

        Next i

        ' Return the array of strings
        Return (arrNumericStrings)
        '--------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Handles 1 to 3 digit strings, e.g. "342" gives "Three Hundred and Forty-Two". "300" gives
    ''' "Three Hundred", because the remainder 0 maps to an empty Digit.
    ''' </summary>
    Private Function HundredsToString(ByVal strValue As String) As String
        ' The strValue string is expected to be a maximum of 3 digits
        ' and this routine converts it to a string expressing its value
        ' in words. If the current element in the array is zero, no string is output
        Dim strThreeDigitGroup As String = ""   ' Will hold the string to be returned
        Dim hundreds_res As Boolean = False     ' True if a hundreds result found

        ' Separate the string into its 3 components: hundreds, tens and units
        Dim nLen As Short = strValue.Length

        Dim nHundreds As Integer
        Dim nTens As Integer
        Dim nUnits As Integer

        If nLen = 3 Then    ' There are three digits to be considered
            nHundreds = Val(strValue(0))
            nTens = Val(strValue(1))
            nUnits = Val(strValue(2))
        ElseIf nLen = 2 Then ' just two digits
            nHundreds = 0   ' no hundreds value
            nTens = Val(strValue(0))
            nUnits = Val(strValue(1))
        Else                  ' only 1 digit
            nHundreds = 0   ' no hundreds value
            nTens = 0       ' no tens value
            nUnits = Val(strValue(0))
        End If

        ' Any "hundreds" part is returned here
        ' i.e. if the string value is 100 or more
        If nHundreds > 0 Then
            strThreeDigitGroup &= Digit(nHundreds) & " Hundred"
            hundreds_res = True
        End If

        ' get the value of the last two digits i.e. the Modulus 100 part
        Dim intModHundred As Short = CShort(Val(Microsoft.VisualBasic.Right(strValue, 2)))

        If intModHundred > 0 And hundreds_res = True Then
            '  if there was a hundreds result, insert an "and" before the tens and units
            strThreeDigitGroup &= " and "
        End If

        ' Process the "modulus 100" portion, depending on whether 
        ' it is < 10, =10, < 20 or > 20
        If intModHundred < 10 Then
            strThreeDigitGroup &= (Digit(intModHundred))
        ElseIf intModHundred > 10 And intModHundred < 20 Then
            ' For 11 to 19 the units digit picks the word: 13 has units 3, giving "Thirteen".
            ' Exactly 10 falls through to the Mod 10 branch and becomes Tens(1), "Ten".
            strThreeDigitGroup &= Teens(nUnits)
        ElseIf ((intModHundred Mod 10) = 0) Then
            strThreeDigitGroup &= (Tens(intModHundred \ 10))
            ' If we got this far, then nTens >= 2,
            ' with a units value from 1 to 9
        Else
            strThreeDigitGroup &= (Tens(nTens)) & "-" & (Digit(nUnits))
        End If

        ' Return the string to the calling function
        Return strThreeDigitGroup
        '--------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' The separator added after each group depends on the next lower group, not on the current
    ''' one: ", " if that group is 100 or more, " and " if it is 1 to 99, and nothing if it is zero.
    ''' For groups [62, 500, 1] this gives "One Million, Five Hundred Thousand and Sixty-Two". For
    ''' [500, 0, 1] it gives "One Million, Five Hundred".
    ''' </summary>
    Private Function InsertAndsPlusMagnitude(ByVal arrSigGroups As Integer(),
                        ByVal arrWholeNumbersInWords As String()) As String

        ' All array elements are processed with this routine.
        ' A trillions value <999,999,999,999> is defined as being made up of up
        ' to SIX subgroups of three significant digits each.
        ' [Index 0]  has the hundreds/tens/units,  
        ' [Index 1] has the thousands, [Index 2] has millions, 
        ' [Index 3] has billions, until we come to index [Index 4], the trillions and [Index 5], the millions of millions
        Dim strOutString As String = ""
        ' Starting at the top array position down to 0, build the output string
        For nPointer As Integer = (arrSigGroups.Length - 1) To 0 Step -1

            If arrSigGroups(nPointer) > 0 Then  ' If the array element is non-zero, add the string to the return string,
                strOutString &= arrWholeNumbersInWords(nPointer)    ' add either a hundred/thousand/million/billion... magnitude to it
                strOutString &= HigherMagnitude(nPointer)
            End If

            ' Insert 'and' and/or commas to separate subgroups...then move on to the next element in the array to be processed
            ' a subsequent non-zero element means that the subsequent processed subgroup will be inserted before the current one
            ' and if this results in a text string exceeding 2 digits, then a ", " will be inserted between SUBGROUPS.
            ' this prevents adding a comma after "One Million" whilst allowing us to add the comma after the "Five Hundred" in
            ' "One Million, Five Hundred and Sixty Two" and avoiding ", Sixty-Two"
            If nPointer > 0 Then
                If arrSigGroups(nPointer - 1) > 99 Then
                    strOutString &= ", "
                End If
                If arrSigGroups(nPointer - 1) > 0 And arrSigGroups(nPointer - 1) <= 99 Then
                    strOutString &= " and "
                End If
            End If
        Next

        ' Return the processed string back to the main function
        ' To be added to the decimal part and the pound / dollar symbol
        Return (strOutString)
        '--------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' Index 0, the units group, falls to Case Else and gets no suffix. Nothing concatenates as an
    ''' empty string.
    ''' </summary>
    Private Function HigherMagnitude(ByVal intMagnitude As Integer) As String

        ' The higher magnitude value suffix "Million", "Billion", "Thousand", "Trillion",  etc., is returned
        ' So for position 1, the function returns "thousand",  
        ' for position 2, "million" and so on.
        Select Case (intMagnitude)

            Case 1
                Return " Thousand"
            Case 2
                Return " Million"
            Case 3
                Return " Billion"
            Case 4
                Return " Trillion"
            Case Else
                Return Nothing
        End Select
        '--------------------------------------------------------------------------
    End Function

    Private Function Digit(ByVal intDigit As Integer) As String
        ' The function returns the string corresponding to the single parameter digit.
        Select Case (intDigit)

            Case 1
                Return "One"
            Case 2
                Return "Two"
            Case 3
                Return "Three"
            Case 4
                Return "Four"
            Case 5
                Return "Five"
            Case 6
                Return "Six"
            Case 7
                Return "Seven"
            Case 8
                Return "Eight"
            Case 9
                Return "Nine"
            Case Else
                Return ("")
        End Select
        '--------------------------------------------------------------------------
    End Function

    Private Function Tens(ByVal intTen As Integer) As String

        ' The function returns the string corresponding to the single ten-place
        ' parameter.
        Select Case (intTen)
            Case 1
                Return "Ten"
            Case 2
                Return "Twenty"
            Case 3
                Return "Thirty"
            Case 4
                Return "Forty"
            Case 5
                Return "Fifty"
            Case 6
                Return "Sixty"
            Case 7
                Return "Seventy"
            Case 8
                Return "Eighty"
            Case 9
                Return "Ninety"
            Case Else
                Return ("")
        End Select
        '--------------------------------------------------------------------------
    End Function

    ''' <summary>
    ''' The argument is the units digit of 11 to 19, not the teen value itself. 0 is never passed,
    ''' because 10 is handled by Tens.
    ''' </summary>
    Private Function Teens(ByVal intTeen As Integer) As String

        ' The function returns the string corresponding to the single teen-place
        ' input parameter
        Select Case (intTeen)
            Case 1
                Return "Eleven"
            Case 2
                Return "Twelve"
            Case 3
                Return "Thirteen"
            Case 4
                Return "Fourteen"
            Case 5
                Return "Fifteen"
            Case 6
                Return "Sixteen"
            Case 7
                Return "Seventeen"
            Case 8
                Return "Eighteen"
            Case 9
                Return "Nineteen"
            Case Else
                Return ("")
        End Select
        '--------------------------------------------------------------------------
    End Function
End Class
