' Shared helpers for this module: prefix tests that classify contract form codes, contract
' capability checks, currency and number formatting, small XML lookups, hand-drawn control
' borders, input cleaning, datastore file browsing with mapped-drive to UNC conversion, and plain
' text file reading and writing. Most functions hold no state and do not depend on each other. The
' form tests only compare the start of a code against module-level constants, and the contract
' tests combine IsContract* checks. BrowseToDataSourceFile passes the chosen path through
' ConvertToUNC, and ReadFromTextFile and WriteToTextFile work as a pair around one file. Several
' helpers swallow exceptions and return Nothing, so callers must check for it.
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms
Imports System.Drawing
Imports Scripting

Partial Public Module modPublicValues

    '19Oct2011: added new lists of the form it responds to
    '18Sep2006: new Forms


    Public Function IsFormMW98(ByVal strFormCode As String) As Boolean
        ' True when the code begins with the constant. The length check stops Substring throwing
        ' on shorter codes, so a code one character shorter than the constant returns False. A
        ' Nothing code throws.
        If strFormCode.Length >= STR_CONTRACTFORM_MW98.Length AndAlso strFormCode.Substring(0, STR_CONTRACTFORM_MW98.Length) = STR_CONTRACTFORM_MW98 Then
            IsFormMW98 = True
        Else
            IsFormMW98 = False
        End If
    End Function

    Function IsFormMW05(ByVal strFormCode As String) As Boolean
        ' StartsWith gives the same prefix test as the Substring form in IsFormMW98, so the
        ' constant followed by any suffix still matches. Every IsForm function below follows one
        ' of these two patterns.
        If strFormCode.StartsWith(STR_CONTRACTFORM_MW05) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormMWDSCOT05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_MWDSCOT05) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormMWSCOT05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_MWSCOT05) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormMWD05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_MWD05) Then
            Return True
        Else
            Return False
        End If

    End Function

    Function IsFormMW16(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_MW16) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormMWDSCOT16(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_MWDSCOT16) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormMWSCOT16(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_MWSCOT16) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormMWD16(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_MWD16) Then
            Return True
        Else
            Return False
        End If

    End Function



    Function IsFormIFC98(ByVal strFormCode As String) As Boolean
        If strFormCode.Length >= STR_CONTRACTFORM_IFC98.Length AndAlso strFormCode.Substring(0, STR_CONTRACTFORM_IFC98.Length) = STR_CONTRACTFORM_IFC98 Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormIC05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_IC05) Then
            Return True
        Else
            Return False
        End If

    End Function

    Function IsFormICD05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_ICD05) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormIC16(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_IC16) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormICD16(ByVal strFormCode As String) As Boolean
        If strFormCode.Length >= STR_CONTRACTFORM_ICD16.Length AndAlso strFormCode.Substring(0, STR_CONTRACTFORM_ICD16.Length) = STR_CONTRACTFORM_ICD16 Then
            Return True
        Else
            Return False
        End If

    End Function


    Function IsFormJCT98(ByVal strFormCode As String) As Boolean
        If strFormCode.Length >= STR_CONTRACTFORM_JCT98.Length AndAlso strFormCode.Substring(0, STR_CONTRACTFORM_JCT98.Length) = STR_CONTRACTFORM_JCT98 Then
            Return True
        Else
            Return False
        End If

    End Function


    Function IsFormSBC05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_SBC05) Then
            Return True
        Else
            Return False
        End If

    End Function

    Function IsFormSBCSCOT05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_SBCSCOT05) Then
            Return True
        Else
            Return False
        End If

    End Function


    Function IsFormSBC16(ByVal strFormCode As String) As Boolean
        If strFormCode.Length >= STR_CONTRACTFORM_SBC16.Length AndAlso strFormCode.Substring(0, STR_CONTRACTFORM_SBC16.Length) = STR_CONTRACTFORM_SBC16 Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormSBCSCOT16(ByVal strFormCode As String) As Boolean
        If strFormCode.Length >= STR_CONTRACTFORM_SBCSCOT16.Length AndAlso strFormCode.Substring(0, STR_CONTRACTFORM_SBCSCOT16.Length) = STR_CONTRACTFORM_SBCSCOT16 Then
            Return True
        Else
            Return False
        End If

    End Function

    Function IsFormOther(ByVal strFormCode As String) As Boolean
        ' Uses a literal prefix instead of a constant. Only codes starting with OTHER in that
        ' exact upper case match.
        If strFormCode.StartsWith("OTHER") Then
            Return True
        Else
            Return False
        End If

    End Function


    Function IsFormDB05(ByVal strFormCode As String) As Boolean
        If strFormCode.StartsWith(STR_CONTRACTFORM_DB05) Then
            Return True
        Else
            Return False
        End If

    End Function
    Function IsFormDB16(ByVal strFormCode As String) As Boolean
        ' The same prefix test, returned directly.
        Return strFormCode.StartsWith(STR_CONTRACTFORM_DB16)

    End Function



    Function DoesContractSupportNSCs(ByVal objContract As Object) As Boolean
        ' Only the two contract kinds tested here return True. Everything else returns False.
        If IsContractJCT98(objContract) Then
            Return True
        ElseIf IsContractJCT80(objContract) Then
            Return True
        Else
            Return False
        End If
    End Function

    Function DoesContractSupportSections(ByVal objContract As Object) As Boolean
        ' Checks run in order and stop at the first match. The result is True for any of the
        ' fourteen listed contract kinds and False otherwise.
        If IsContractJCT98(objContract) Then
            Return True
        ElseIf IsContractJCT80(objContract) Then
            Return True
        ElseIf IsContractIFC98(objContract) Then
            Return True
        ElseIf IsContractIFC84(objContract) Then
            Return True
        ElseIf IsContractIC05(objContract) Then
            Return True
        ElseIf IsContractICD05(objContract) Then
            Return True
        ElseIf IsContractSBC05(objContract) Then
            Return True
        ElseIf IsContractSBCSCOT05(objContract) Then
            Return True
        ElseIf IsContractDB05(objContract) Then
            Return True
        ElseIf IsContractIC16(objContract) Then
            Return True
        ElseIf IsContractICD16(objContract) Then
            Return True
        ElseIf IsContractSBC16(objContract) Then
            Return True
        ElseIf IsContractSBCSCOT16(objContract) Then
            Return True
        ElseIf IsContractDB16(objContract) Then
            Return True

        Else
            Return False
        End If
    End Function

    '15Oct14 New pound sign to deal with new MW cover letter template
    'add symbol for $s, euros and pounds in a bid to internationalise QUAVOVEX connect
    Function GetCurrencySymbol(ByVal strCurrencyName As String) As String
        ' Matches only exact lower-case codes, so "GBP" falls to Case Else and returns "G". An
        ' empty name makes Substring throw, which is not caught here.
        Select Case strCurrencyName
            Case "gbp"
                Return "£"
            Case "eur"
                Return "€"
            Case "usd"
                Return "$"
            Case Else
                Return (strCurrencyName.Substring(0, 1))
        End Select

    End Function

    Function GetCurrencyText(ByVal strCurrencySymbol As String) As String
        ' Inverse of GetCurrencySymbol that looks only at the first character, so "£1,200.00" maps
        ' to "gbp". Unknown symbols give "?", and an empty string throws.
        Select Case (strCurrencySymbol.Substring(0, 1))
            Case "£"
                Return "gbp"
            Case "€"
                Return "eur"
            Case "$"
                Return "usd"
            Case Else
                Return "?"
        End Select

    End Function


    Function GetCurrencyName(ByVal strCurrencyName As String) As String
        ' Uses the same lower-case codes as GetCurrencySymbol; anything else returns "?".
        Select Case strCurrencyName
            Case "gbp"
                Return "Pounds"
            Case "eur"
                Return "Euros"
            Case "usd"
                Return "Dollars"
            Case Else
                Return "?"
        End Select

    End Function


    Function FormatValue(ByVal value As Decimal) As String
        ' Adds thousands separators and exactly two decimals, e.g. 1234567.891 gives
        ' "1,234,567.89". Separators follow the current culture.
        Return Format(value, "#,##0.00")
    End Function


    Function FormatIntValue(ByVal value As Decimal) As String
        ' CInt rounds half to even before formatting, so 2.5 gives "2" and 3.5 gives "4". Values
        ' outside the Integer range throw OverflowException.
        Return Format(CInt(value), "#,##0")
    End Function
    Function FormatDate(ByVal dteDate As Date) As String
        Try
            ' Day without a leading zero, full month name in the current culture, and a four-digit
            ' year.
            Return dteDate.ToString("d MMMM yyyy")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#Region "Getting Current User"
    Function GetCurrentUser() As String
        Try
            ' Returns the login name of the running user; any failure returns Nothing instead of
            ' raising.
            Dim strWorkingUser = Environment.UserName
            If strWorkingUser.Length < 0 Then Exit Function
            Return strWorkingUser
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "Getting Machine ID "
    Function GetMachineID() As String
        Try
            ' Same pattern as GetCurrentUser, for the computer's network name.
            Dim strWorkingMachine = Environment.MachineName
            If strWorkingMachine.Length < 0 Then Exit Function
            Return strWorkingMachine
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region


#Region "GUID FUNCTIONS"
    Function GetShortFormCode(ByVal strContractForm As String, ByVal strLongFormCode As String) As String
        Try
            ' Strips the contract form plus one separator character, e.g. form "ABC" and long code
            ' "ABC-X1" give "X1". Only the prefix length is used, not its text. A long code
            ' shorter than that length throws inside Remove and returns Nothing.
            Return strLongFormCode.Remove(0, strContractForm.Length _
                + 1)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "Control dimensions"
    Public Sub SetMaximumHeight(ByRef objControl As Panel, ByVal maxSize As Single)
        ' Only shrinks; a shorter panel is left alone. The Single limit is converted to the
        ' Integer Height on assignment.
        If objControl.Height > maxSize Then objControl.Height = maxSize
    End Sub
#End Region

#Region "XML Data Location Functions"
    'Centralised function to retreive the value of an Node's Attribute
    Function GetXMLAttributeValue(ByVal nodNode As XmlNode, ByVal strAttributeName As String) As String
        Try
            ' The first attribute whose name matches exactly wins. With no match, or for a node
            ' without an attribute collection where the loop throws, the function falls through
            ' and returns Nothing.
            For Each attCurAttribute As XmlAttribute In nodNode.Attributes
                If attCurAttribute.Name = strAttributeName Then
                    Return attCurAttribute.Value.ToString
                End If
            Next
        Catch ex As Exception
        End Try
    End Function

    ' Centralised Function to Access a node's child node.
    Function GetXMLChildNode(ByVal nodParentNode As XmlNode, _
        ByVal strChildNodeName As String) As XmlNode
        Try
            ' Only direct children are searched, and the first name match is returned. No match or
            ' an error returns Nothing.
            For Each nodCurChildNode As XmlNode In nodParentNode.ChildNodes
                If nodCurChildNode.Name = strChildNodeName Then
                    Return nodCurChildNode
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ' Centralised Function to Access a node's child node's value.
    Function GetXMLChildNodeValue(ByVal nodParentNode As XmlNode, _
        ByVal strChildNodeName As String)
        Try
            ' Declared without a return type, so the result is an Object holding the child's
            ' InnerText string, or Nothing when no direct child matches.
            For Each nodCurChildNode As XmlNode In nodParentNode.ChildNodes
                If nodCurChildNode.Name = strChildNodeName Then
                    Return nodCurChildNode.InnerText.ToString
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
#End Region

#Region "Color Code Convertion"
    Function ColorCodeToRGB(ByVal lColorCode As Long, ByRef iRed As Integer, ByRef iGreen As Integer, ByRef iBlue As Integer) As Boolean
        Dim lCode As Long
        lCode = lColorCode
        ' Reads the code as packed bytes, lowest first: red, then green, then blue. For example,
        ' 4227327 = 255 + 128*256 + 64*65536 gives red 255, green 128, blue 64. Bits above the
        ' third byte are ignored, and True is returned every time.
        iRed = CInt(lCode Mod 256)
        lCode = lCode \ 256
        iGreen = CInt(lCode Mod 256)
        lCode = lCode \ 256
        iBlue = CInt(lCode Mod 256)
        Return True
    End Function
#End Region

    Function GetGuid() As String
        ' A new random GUID in the hyphenated 36-character form.
        Return Guid.NewGuid().ToString()
    End Function

    Sub DoEllipses(ByVal label As Label, ByVal originalText As String)
        Dim f As New Font("Arial", 9, FontStyle.Regular)
        Dim sf As New StringFormat()
        Dim chars As Integer
        Dim lines As Integer
        With label
            Dim g As Graphics = .CreateGraphics
            Dim area As SizeF = New SizeF(.Width, .Height)

            ' Check if the entire string fits... 
            If CInt(g.MeasureString(originalText, .Font).Width) < .Width Then
                .Text = originalText
            Else
                ' charactersFitted receives how many characters fit inside the label's width and
                ' height when laid out in 9pt Arial.
                g.MeasureString(originalText, _
                                 f, _
                                 area, _
                                 sf, _
                                 chars, _
                                 lines)

                'add ... at end
                .Text = Mid(originalText, 1, Math.Max(chars - 3, 0))
                ' Three fitted characters are given up for the dots, e.g. 20 fitted keeps 17 and
                ' appends "...". Math.Max stops a negative length when fewer than three fit.
                ' Trailing spaces are trimmed so the dots sit against the last word.
                .Text = RTrim(.Text) & "..."
            End If
            ' The Graphics from CreateGraphics is disposed here; the font and format are released
            ' after the With block.
            g.Dispose()

        End With
        f.Dispose()
        sf.Dispose()

    End Sub



#Region "Create Tab Effect If page selected"
    Sub CreateTabEffect(ByVal objPanel As Panel, ByVal objLabel As Label)
        ' Draws an outline with a gap in the top edge where the label sits. The label's X is made
        ' panel-relative by subtracting the panel's X, which only holds when both have the same
        ' parent. Lines drawn through CreateGraphics are not kept, so they vanish when the panel
        ' repaints.
        Dim myGraph As Graphics = objPanel.CreateGraphics
        Dim myPen As New Pen(Color.Black)
        Dim pnt1 As New Point(objLabel.Location.X - objPanel.Location.X, _
            objLabel.Location.Y + objLabel.Height)
        ' The right edge uses Width - 1 because pixel columns run from 0 to Width - 1.
        myGraph.DrawLine(myPen, 0, 0, 0, objPanel.Height - _
            1)
        myGraph.DrawLine(myPen, objPanel.Width - 1, 0, _
            objPanel.Width - 1, objPanel.Height - 1)

        ' The top edge is drawn in two pieces, right and left of the label. A label at relative X
        ' 40 with width 60 leaves the gap from 40 to 99.
        myGraph.DrawLine(myPen, pnt1.X + objLabel.Width - 1, 0, _
            objPanel.Width, 0)
        myGraph.DrawLine(myPen, 0, 0, pnt1.X, 0)
        myGraph.DrawLine(myPen, 0, objPanel.Height - 1, objPanel.Width - 1, _
            objPanel.Height - 1)
        myPen.Dispose()
        myGraph.Dispose()
    End Sub
#End Region

    'Draws a border around a control object
    Sub DrawBorder(ByVal objPanel As Control, ByVal clrColor As Color)
        ' All four edges sit on the outermost pixels, hence the -1 on the right and bottom. The
        ' outline is lost on the next repaint.
        Dim myGraph As Graphics = objPanel.CreateGraphics

        Dim myPen As New Pen(clrColor)
        myGraph.DrawLine(myPen, 0, 0, 0, objPanel.Height - 1)
        myGraph.DrawLine(myPen, objPanel.Width - 1, 0, objPanel.Width - _
           1, objPanel.Height - 1)
        myGraph.DrawLine(myPen, 0, 0, objPanel.Width - 1, 0)

        myGraph.DrawLine(myPen, 0, objPanel.Height - 1, objPanel.Width - 1, _
            objPanel.Height - 1)
        myPen.Dispose()
        myGraph.Dispose()
    End Sub
    'Draws a border around a control object
    Sub DrawBorder2(ByRef myGraph As Graphics, ByRef objPanel As Control, ByVal clrColor As Color)
        ' Draws on a Graphics the caller owns, such as one from a Paint event, so only the pen is
        ' disposed here.
        Dim myPen As New Pen(clrColor)
        myGraph.DrawLine(myPen, 0, 0, 0, objPanel.Height - 1)
        myGraph.DrawLine(myPen, objPanel.Width - 1, 0, objPanel.Width - _
           1, objPanel.Height - 1)
        myGraph.DrawLine(myPen, 0, 0, objPanel.Width - 1, 0)

        myGraph.DrawLine(myPen, 0, objPanel.Height - 1, objPanel.Width - 1, _
            objPanel.Height - 1)
        myPen.Dispose()
    End Sub

#Region "Convert Between Arrays And Collections"
    Function CollectionToArray(ByVal colTemp As Collection)
        ' A Collection is 1-based and the array is 0-based, so item i goes to slot i - 1. An empty
        ' collection gives a zero-length array. The function is declared without a return type, so
        ' the array comes back as Object.
        Dim arrTemp(colTemp.Count - 1) As Object
        Dim i As Integer
        For i = 1 To colTemp.Count
            arrTemp(i - 1) = colTemp(i)
        Next
        Return arrTemp
    End Function
    Function ArrayToCollection(ByVal colTemp As Collection, ByVal arrTemp As Array)
        Dim i As Integer
        ' The loop bound is fixed when the loop starts, so removing item 1 Count times empties the
        ' collection.
        For i = 1 To colTemp.Count
            colTemp.Remove(1)
        Next
        ' The passed collection itself is refilled in array order and returned.
        For i = 0 To arrTemp.Length - 1
            colTemp.Add(arrTemp(i))
        Next
        Return colTemp
    End Function
#End Region

    'Responsible for locating the datastore file.
    Function BrowseToDataSourceFile(ByRef strBrowsedTo As String, _
        ByVal bCreate As Boolean, Optional ByVal strCurrentLocation As String = "") As Boolean

        Dim myFolderBrowser As New FolderBrowserDialog
        Dim myFileBrowser As OpenFileDialog = New OpenFileDialog()
        With myFileBrowser
            ' The filter and default name limit the dialog to the datastore file.
            .DefaultExt = STR_DB_EXTENSION
            .Filter = "QUAVOVEX Datastore Files (CAFtab.cadb)|CAFtab.cadb"
            .Title = "Select DataStore File..."
            .FileName = "CAFtab.cadb"
            .ReadOnlyChecked = True
            ' A starting folder is set only when one was given.
            If strCurrentLocation = "" Then Else .InitialDirectory = strCurrentLocation
            If .ShowDialog() = DialogResult.OK Then

                'Checking a valid file selected
                If .FileName.Replace("/", "\").Substring(.FileName.Length - 12, 12).ToLower _
                = "\CAFtab.cadb".ToLower Then
                    Dim strTempBrowsedTo As String = .FileName
                    ' A path on a mapped drive is stored in its UNC form; see ConvertToUNC.
                    strBrowsedTo = ConvertToUNC(strTempBrowsedTo)
                    Return True
                Else
                    MessageBox.Show("Please select a valid 'CAFtab.cadb' file.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    strBrowsedTo = ""
                    Return False
                End If
            Else
                ' Cancelling clears the ByRef result and returns False.
                strBrowsedTo = ""
                Return False
            End If
        End With
    End Function

#Region "Networking Functions"
    Function ConvertToUNC(ByVal strFullPath As String) As String
        Try
            ' Uses the Scripting runtime's FileSystemObject to find the drive behind the first two
            ' characters. Paths already starting with \\ are returned unchanged.
            Dim objFSO As FileSystemObject = New _
                    Scripting.FileSystemObjectClass

            'Already is a UNC path.
            If strFullPath.Substring(0, 2) = "\\" Then Return strFullPath

            Dim dDrive As Scripting.Drive
            ' The drive letter plus colon, e.g. "N:".
            Dim strDrive As String = Mid(strFullPath, 1, 2)
            Dim strAbsPath As String = objFSO.GetAbsolutePathName(strDrive)
            Dim strDriveName As String = objFSO.GetDriveName(strAbsPath)

            'network drive.
            dDrive = objFSO.GetDrive(strDriveName)
            ' For a mapped drive, the share name replaces the drive letter: share \\srv\data and
            ' "N:\jobs\a.txt" give "\\srv\data\jobs\a.txt". Any error, such as a path shorter than
            ' two characters, returns Nothing.
            If Not dDrive.ShareName Is Nothing Then
                Return dDrive.ShareName.ToString & strFullPath.Substring(2, strFullPath.Length - 2)
            Else
                'Not a networked drive, local hard drive probably
                Return strFullPath
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "Input Validation"
    Function IsValidInput(ByVal ctlInput As Control, ByVal colIllegalChars As Collection, ByVal Instructions As String) As Boolean
        Dim objChar As Object
        Dim strText As String = ctlInput.Text

        ' Stops at the first illegal character found, tells the user and puts focus back on the
        ' control.
        For Each objChar In colIllegalChars
            If InStr(1, strText, objChar) <> 0 Then
                MsgBox(objChar & " is an illegal character for the " & Instructions & ".", MsgBoxStyle.Information, ProductName)
                ctlInput.Select()
                ctlInput.Focus()
                Return False
            End If
        Next

        ' Runs of spaces collapse to one, so "a    b" becomes "a b" and a blank entry reduces to "
        ' " or "".
        Do While InStr(1, strText, "  ") <> 0
            strText = Replace(strText, "  ", " ")
        Loop

        ' Both branches reject an empty entry; only the single-space case also selects the
        ' control.
        If strText = " " Then
            MsgBox("Please enter a value for the " & Instructions & ".", MsgBoxStyle.Information, ProductName)
            ctlInput.Select()
            ctlInput.Focus()
            Return False
        ElseIf strText = "" Then
            MsgBox("Please enter a value for the " & Instructions & ".", MsgBoxStyle.Information, ProductName)
            ctlInput.Focus()
            Return False
        Else
            ' After collapsing, at most one space can lead or trail, so removing one character on
            ' each side is enough.
            If Mid(strText, 1, 1) = " " Then strText = Right(strText, Len(strText) - 1)
            If Right(strText, 1) = " " Then strText = Left(strText, Len(strText) - 1)
            ' Repeated dots collapse and one trailing dot is dropped, so "  Site..Plan. " becomes
            ' "Site.Plan" by this point.
            Do While InStr(1, strText, "..") <> 0
                strText = Replace(strText, "..", ".")
            Loop
            If Right(strText, 1) = "." Then strText = Left(strText, Len(strText) - 1)
            ' Input made only of dots, e.g. "...", ends up empty here and is rejected.
            If strText = "" Then
                MsgBox("Please enter a value for the " & Instructions & ".", MsgBoxStyle.Information, ProductName)
                ctlInput.Focus()
                Return False
            End If
            ' On success, the cleaned text is written back to the control.
            ctlInput.Text = strText
            Return True
        End If
    End Function

    Function ReplaceIllegalPathName(ByVal strPath As String) As String
        ' Every character from the illegal path list becomes an underscore.
        Dim colIllegalChars As Collection = GetIllegalPathNameChars
        For i As Integer = 1 To colIllegalChars.Count
            strPath = strPath.Replace(CStr(colIllegalChars(i)), "_")
        Next
        Return strPath
    End Function

    Function ReplaceIllegalFileName(ByVal strFileName As String) As String
        Dim colIllegalChars As Collection = GetIllegalFileNameChars
        ' Dots are also replaced in file names, so "site.plan" gives "site_plan". The dot is added
        ' to the collection returned by GetIllegalFileNameChars.
        colIllegalChars.Add(".")
        For i As Integer = 1 To colIllegalChars.Count
            strFileName = strFileName.Replace(CStr(colIllegalChars(i)), "_")
        Next
        Return strFileName
    End Function
#End Region

#Region "Text File Functions (currently used for GUID Reservations."
    Function ReadFromTextFile(ByVal strPath As String) As String
        Try
            ' A missing file or any read error returns Nothing instead of raising.
            If File.Exists(strPath) Then
                Dim srStreamReader As StreamReader = New StreamReader(strPath)
                Dim strReadContent As String = srStreamReader.ReadToEnd()
                srStreamReader.Close()
                Return strReadContent
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Sub WriteToTextFile(ByVal strContent As String, ByVal strPath As String)
        Try
            ' Creates an empty file first when none exists.
            If Not File.Exists(strPath) Then
                Dim fsFileStream As FileStream = _
                    File.Create(strPath)
                fsFileStream.Flush()
                fsFileStream.Close()
            End If
            ' A StreamWriter opened this way overwrites existing content. WriteLine appends a line
            ' break, so ReadFromTextFile later returns the content plus that break.
            Dim swStreamWriter As StreamWriter = New _
                StreamWriter(strPath)
            swStreamWriter.WriteLine(strContent)
            swStreamWriter.Flush()
            swStreamWriter.Close()
        Catch ex As Exception
            ' Errors are rethrown to the caller, unlike on the read side.
            Throw
        End Try
    End Sub
#End Region

End Module
