''' <summary>
''' Builds a licence request code from the drive serial behind the licence file path, today's date
''' and two random digits, then appends a check digit. The date and serial digits are shuffled into
''' a major and a minor hex group, and each group is XORed with a multiple of its random digit. The
''' random digits are written into the middle of the major group.
''' </summary>
Public Class clsLicenceUtils

    Public Function GenerateLicenceRequestCode(licenceFilePath As String) As String
        Try
            Dim strHardDrivSerial As String = HardDriveSerial(licenceFilePath)
            Dim strRequestMajor As String
            Dim strRequestMinor As String

            Dim lMajorAlgorithm As Integer
            Dim lMinorAlgorithm As Integer
            Dim dt As Date

            dt = myNow()

            Dim foo As Short
            Dim bar As Short

            Randomize()
            ' Assigning to Short rounds, so each value is a whole number from 0 to 9.
            foo = Rnd() * 9 'Using the construct Rnd() * x gives you a random number between 0 and x.Decimals.
            bar = Rnd() * 9

            Dim strDays = Right("00" & Hex$(Microsoft.VisualBasic.DateAndTime.Day(dt)), 2)
            Dim strMonths = Hex$(Month(dt))
            Dim strYears = Right("00" & Hex$(Microsoft.VisualBasic.DateAndTime.Year(dt) - 2000), 2)

            strRequestMajor = "10" & Left(strDays, 1) & Mid(strHardDrivSerial, 3, 2) & Mid(strHardDrivSerial, 1, 2) & strMonths 'makes 8 hex digits
            lMajorAlgorithm = Val("&h" & strRequestMajor)
            ' Subtracting 0x10000000 drops the leading 1, leaving the six digits after 10.
            ' Example: day 25, month 3 and a serial starting A1B2 give 101B2A13, then 1B2A13. With
            ' both random digits 0, the group becomes 1B200A13.
            lMajorAlgorithm = lMajorAlgorithm - 268435456
            lMajorAlgorithm = lMajorAlgorithm Xor (foo * 22041999)

            strRequestMajor = Right("0000000" + Hex$(lMajorAlgorithm), 6)
            strRequestMajor = Left(strRequestMajor, 3) & Hex$(foo) & Hex$(bar) & Right(strRequestMajor, 3)

            strRequestMinor = Left(strYears, 1) & Mid(strHardDrivSerial, 5, 1) & Mid(strHardDrivSerial, 6, 1) & Right(strYears, 1) & Mid(strHardDrivSerial, 7, 1) & Mid(strHardDrivSerial, 8, 1) & Right(strDays, 1)
            lMinorAlgorithm = Val("&h" & strRequestMinor & "&")
            lMinorAlgorithm = lMinorAlgorithm Xor (bar * 17121969)

            strRequestMinor = Right("00000000" & Hex$(lMinorAlgorithm), 7)

            Dim shortCheckSum As Short
            Dim tmpKey As String = strRequestMajor & strRequestMinor
            shortCheckSum = GenerateChecksum(tmpKey)

            Dim requestkey As String = strRequestMajor & "-" & strRequestMinor & Hex(shortCheckSum)

            Return requestkey

        Catch ex As Exception
            Return Nothing
        End Try
    End Function


    Friend Function GenerateChecksum(ByRef str_Renamed As String) As Short
        'Generates a checksum digit to ensure the code is entered correctly.
        Dim lCountChar As Integer
        Dim lChkSum As Short
        Dim shChecker As Short

        lChkSum = 0
        For lCountChar = 1 To Len(str_Renamed)
            lChkSum = CShort(lChkSum + Val("&h" & Mid(str_Renamed, lCountChar, 1)) * lCountChar)
        Next lCountChar
        ' Example: for 1A the sum is 1x1 + 10x2 = 21, 21 mod 11 is 10 and the result is 1. A sum
        ' divisible by 11 gives 11, so the digit is 1 to B in hex.
        shChecker = lChkSum Mod 11
        lChkSum = 11 - shChecker
        GenerateChecksum = lChkSum
    End Function

End Class
