' Shared definitions and helpers for a licence manager: enums, message and timing constants, error
' numbers, error raising, temp-file and drive utilities, a per-user machine ID and date-text
' helpers. A machine ID is built along one chain. GetUserMachineID joins the user name to
' HardDriveSerial. HardDriveSerial gets a sibling temp file path from GetTempFileName, makes sure
' that file exists through EnsureTempFileExistsForMachineIDQuery and CreateTempFile, then opens it
' to read the volume serial number. State shared across the module is the debug ID counter and the
' public string fields, which are variables any caller can reassign. myNow writes zero-padded
' day/month/year text, and myMonthDiff reads that same layout by character position.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices.Marshal

Module modLicenceManagerGlobal

    Public Enum LicenceDialogIcon
        Information
        Question
        Exclamation
        None
    End Enum
    Public Enum LicenceStatus
        LicenceInDate
        LicenceInGracePeriod
        LicenceExpired
        None
    End Enum
    
    Public Enum LicenceViewerTask
        FirstNewLicence
        NewLicence
        ModifyLicence
        RenewLicence
        NoTask
    End Enum
    ' Messagebox Parameters
    Public Const STR_COMPONENT_NAME As String = "QUAVOVEX Licence Manager"
    Public Const STR_DEFAULT_LICSTORE_NAME As String = "LicStore"
    ''' <summary>
    ''' Checking runs every 60000 ms, which is once a minute; the viewer refresh below is every 3
    ''' seconds.
    ''' </summary>
    Public Const INT_POLL_INTERVAL_MS As Integer = 60000
    Public Const INT_ALLOWED_DISCREPANCY_TIME_MINUTES As Integer = 20
    Public Const INT_VIEWER_REFRESH_RATE_MS As Integer = 3000
    Public Const INT_GRACE_WARNING_MINUTES As Integer = 20
    Public Const STR_LICTOKENSTORAGE_NAME As String = "LicenceTokenStorage"
    Public Const INT_REMINDER_PERIOD_DAYS As Short = 30
    ''' <summary>
    ''' A value of zero days means there is no grace period by default.
    ''' </summary>
    Public Const INT_GRACE_PERIOD_DAYS As Short = 0
    Public Const STR_COMPONENT_ID As String = "NBSOLMan"
    Public Const STR_SOFTWARE_SUPPORT_TELEPHONE As String = "0100 000 0000"
    Public Const STR_BRIROVIO_BOOKSHOPS_SOFTWARE_SUPPORT_TELEPHONE As String = "0200 000 000"

    ''' <summary>
    ''' These are fields rather than constants, so any code in the program can change them at
    ''' runtime. STR_TEMP_FILENAME is the name that GetTempFileName and DeleteTempFile build on.
    ''' </summary>
    Public STR_LICSTORE_EXTENSION As String = ".gzd"
    Public STR_SOFTWARE_SUPPORT_MESSAGE As String = "Please ring QUAVOVEX Customer Centre between 9am and 5pm Monday to Friday" & Chr(13) & Chr(10) & "on 0100 000 0000 or e-mail support@support.example for assistance.  Alternatively, software support is also provided 24 hours a day, 7 days a week in the new QUAVOVEX software support area at www.support.example/support/"
    Public STR_VALID_LICENCE_LOCALE As String = "en-GB"
    Public STR_TRUE As String = "true"
    Public STR_FALSE As String = "false"
    Public STR_STANDALONE As String = "standalone"
    Public STR_NETWORK As String = "network"
    Public STR_TEMP_FILENAME As String = "~QUAVOVEXLicMan.tmp"
    ''' <summary>
    ''' Backing counter for GetNextClassDebugID; it starts at 0.
    ''' </summary>
    Private m_classDebugID As Integer

    ' == Error numbers unique to the licence manager ==
    ' BEGIN -- ERROR NUMBERS --
    Public Const lmFirstError As Short = 2000
    ''' <summary>
    ''' Each code is lmFirstError plus an offset, so moving lmFirstError shifts every code below
    ''' except lmUnhandledError, which is fixed at 2998.
    ''' </summary>
    Public Const lmGeneralError As Short = lmFirstError + 1 '2001
    Public Const lmObjectBeingEdited As Short = lmFirstError + 100 '2100
    Public Const lmObjectNotValid As Short = lmFirstError + 101 '2101
    Public Const lmLicenceStoreExists As Short = lmFirstError + 102 '2102
    Public Const lmErrorCreatingLicenceStore As Short = lmFirstError + 103 '2103
    Public Const lmLicenceExists As Short = lmFirstError + 104 '2104
    Public Const lmAddLicenceFailed As Short = lmFirstError + 105 '2105
    Public Const lmCannotGetLicence As Short = lmFirstError + 106 '2106

    Public Const lmFailedUserID As Short = lmFirstError + 107 '2107
    Public Const lmLicenceGraceExpired As Short = lmFirstError + 108 '2108
    Public Const lmLicenceDetailsNotFound As Short = lmFirstError + 109 '2109
    Public Const lmAuthenticateFailDateLastUsed As Short = lmFirstError + 110 '2110
    Public Const lmAuthenticateFailLicenceFileDirectory As Short = lmFirstError + 111 '2111
    Public Const lmAuthenticateFailHostComputerID As Short = lmFirstError + 112 '2112
    Public Const lmLicenceCodeChecksumWrong As Short = lmFirstError + 113 '2113

    Public Const lmRetrieveRegistrySettingsError As Short = lmFirstError + 114 '2114
    Public Const lmSaveRegistrySettingsError As Short = lmFirstError + 115 '2115
    Public Const lmCancel As Short = lmFirstError + 116 '2116
    Public Const lmOpenLicenceStoreError As Short = lmFirstError + 117 '2117
    Public Const lmInitializeError As Short = lmFirstError + 118 '2118
    Public Const lmPollError As Short = lmFirstError + 119 '2119
    Public Const lmAuthenticateFailLicenceFileName As Short = lmFirstError + 120 '2120
    Public Const lmBackupFailed As Short = lmFirstError + 121 '2121
    Public Const lmRemovableDrive As Short = lmFirstError + 122 '2122
    Public Const lmAuthenticateFailStandalone As Short = lmFirstError + 123 '2123
    Public Const lmUnhandledError As Short = 2998


    Public Enum LinkTypes
        HelpLink
        Url
        WindowsInformationMessageBox
    End Enum

    ''' <summary>
    ''' Describes one link as its display text, a target and a kind. When the kind is omitted, the
    ''' constructor uses HelpLink.
    ''' </summary>
    Public Structure sttLinkInfo

        Public LinkText As String
        Public LinkURL As String
        Public LinkType As LinkTypes

        Public Sub New(ByVal strLinkText As String, _
                       ByVal strLinkUrl As String, _
                       Optional ByVal objLinkType As LinkTypes = LinkTypes.HelpLink)
            LinkText = strLinkText
            LinkURL = strLinkUrl
            LinkType = objLinkType
        End Sub

    End Structure

    
    ' - error numbers unique to the licence manager
    ' END -- ERROR NUMBERS --

    Public Function GetNextClassDebugID() As Integer
        ' Successive calls return 1, 2, 3 and so on, since the counter is shared across the
        ' module.
        m_classDebugID = m_classDebugID + 1
        GetNextClassDebugID = m_classDebugID
    End Function

    '---------------------------------------------------------------------------------------
    ' Procedure : RaiseError
    ' DateTime  : 11/11/2005 15:22
    ' Purpose   : Raises error - abstraction to handle error trapping if necessary
    '---------------------------------------------------------------------------------------
    '
    Public Sub RaiseError(ByRef ErrNo As Short, ByRef SrcClass As String, ByRef SrcMethod As String, Optional ByRef Description As String = "")
        ' only save if no err source has been set
        If IsNewError() Then
            ' This runs only when the pending error's source does not yet start with "NBSO". For
            ' example, ErrNo 2106 with SrcClass "Store" and SrcMethod "Open" gives source
            ' "NBSOLMan.Store.Open". An error already tagged deeper in the call chain keeps its
            ' original number, source and description when it is raised again.
            Err.Number = ErrNo
            Err.Source = "NBSOLMan." & SrcClass & "." & SrcMethod
            If Not IsNothing(Description) Then
                Err.Description = Description
            End If
        End If
        ' raise the error whether or not a source has been set
        Err.Raise(Err.Number)
    End Sub

    Private Function IsNewError() As Boolean
        ' Every source written by RaiseError starts with "NBSOLMan", so a match here marks an
        ' error this component has already raised.
        If Left(Err.Source, 4) = "NBSO" Then
            IsNewError = False
        Else
            IsNewError = True
        End If
    End Function

    Public Function UserID() As String
        ' Ensure that we have a Microsoft based network which allows classic environment access
        ' - this we detect by accessing an environment variable as below
        Dim intRetVal As Integer = 0
        Try
            ' If reading the name throws, the function returns an empty string and does not raise.
            UserID = System.Environment.UserName
        Catch ex As Exception
            UserID = ""
        End Try
    End Function

    Public Function HasReadWritePermissions(strPath As String) As Boolean
        Try
            ' Builds a write-access permission object for the path and returns True only when that
            ' object reports itself unrestricted. Any exception, such as one from a malformed
            ' path, gives False.
            Dim fp As New Security.Permissions.FileIOPermission( _
                Security.Permissions.FileIOPermissionAccess.Write, _
                strPath)
            If fp.IsUnrestricted Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    Friend Function CreateTempFile(ByVal strFileName As String) As Boolean
        Dim objSWFileWrite As IO.StreamWriter
        ' The literal form with a doubled leading backslash is redirected to the executable's
        ' folder.
        If strFileName = "\\~QUAVOVEXLicMan.tmp" Then
            strFileName = IO.Path.GetDirectoryName(Application.ExecutablePath) & "\~QUAVOVEXLicMan.tmp"
        End If
        Try
            ' An existing file is left untouched and still counts as success. A new file gets the
            ' text "test", and any I/O failure returns False.
            If Not IO.File.Exists(strFileName) Then
                objSWFileWrite = New IO.StreamWriter(strFileName)
                objSWFileWrite.Write("test")
                objSWFileWrite.Close()
            End If
            CreateTempFile = True

        Catch ex As Exception
            CreateTempFile = False
        End Try
    End Function

    Friend Sub DeleteTempFile(ByVal strFilePath As String)

        Try
            ' The temp file is looked for beside the given path. For "C:\Data\a.gzd" that is
            ' "C:\Data\~QUAVOVEXLicMan.tmp". Failures are swallowed, so this never throws.
            Dim strBasePath As String = IO.Directory.GetParent(strFilePath).ToString
            If IO.File.Exists(strBasePath & "\" & STR_TEMP_FILENAME) Then
                IO.File.Delete(strBasePath & "\" & STR_TEMP_FILENAME)
            End If

        Catch ex As Exception
            '' clean up
        End Try
    End Sub
    Friend Function ConvertToUNC(strFullPath As String) As String
        Try
            Dim objFSO As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
            ' A path already starting with "\\" is returned unchanged. A path shorter than two
            ' characters makes Substring throw, and that exception is rethrown to the caller.
            If strFullPath.Substring(0, 2) = "\\" Then
                Return strFullPath
            End If
            Dim objDrive As Scripting.Drive
            ' The first two characters, such as "Z:", are taken as the drive.
            Dim strDrive As String = Mid(strFullPath, 1, 2)
            Dim strAbsPath As String = objFSO.GetAbsolutePathName(strDrive)
            Dim strDriveName As String = objFSO.GetDriveName(strAbsPath)
            objDrive = objFSO.GetDrive(strDriveName)
            ' When the drive reports a share name, the drive letter is swapped for it. With Z:
            ' mapped to "\\srv\share", "Z:\Lic\a.gzd" becomes "\\srv\share\Lic\a.gzd".
            If Not objDrive.ShareName Is Nothing Then
                Return objDrive.ShareName.ToString() & _
                    strFullPath.Substring(2, strFullPath.Length - 2)
            Else
                Return strFullPath
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Friend Function IsRemovableDrive(ByVal strDrive As String) As Boolean
        Dim i As Integer = GetDriveType(strDrive)
        ' Drive type codes 0, 2, 5 and 6 count as removable, and every other code counts as fixed.
        If i = 5 Or i = 6 Or i = 0 Or i = 2 Then
            IsRemovableDrive = True
        Else
            IsRemovableDrive = False
        End If
    End Function
    Friend Function EnsureTempFileExistsForMachineIDQuery(strTempFileName As String) As Boolean
        ' This bare name is what GetTempFileName returns for a file name with no folder. It is
        ' accepted without creating anything.
        If strTempFileName = "\~QUAVOVEXLicMan.tmp" Then
            Return True
        End If
        If IO.File.Exists(strTempFileName) Then
            Return True
        End If

        If Not CreateTempFile(strTempFileName) Then
            Return False
        End If
        Return True
    End Function

    Friend Function GetFirstFixedDrive()
        Dim strDrives() As String = IO.Directory.GetLogicalDrives()
        For i As Integer = 0 To strDrives.Length - 1
            ' Drives are checked in the order GetLogicalDrives returns them. The function returns
            ' the first one not classed as removable, or Nothing if every drive is removable.
            If Not IsRemovableDrive(strDrives(i)) Then
                Return strDrives(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' A path with no extension is treated as a folder. GetTempPath ends with a backslash, so
    ''' "C:\Temp\" gives "C:\Temp\\~QUAVOVEXLicMan.tmp". A bare file name such as "a.gzd" gives
    ''' "\~QUAVOVEXLicMan.tmp".
    ''' </summary>
    Friend Function GetTempFileName(strSiblingFileName As String) As String
        If IO.Path.HasExtension(strSiblingFileName) Then
            Return IO.Path.GetDirectoryName(strSiblingFileName) & "\" & STR_TEMP_FILENAME
        Else
            Return strSiblingFileName & "\" & STR_TEMP_FILENAME
        End If
    End Function

    Public Function HardDriveSerial(ByVal strFilePath As String) As String
        Dim fi As BH_FILE_INFO
        Dim vol As Integer
        Dim Result As Boolean
        Try
            Dim hFile As Integer
            ' The temp file sits in the same folder as strFilePath, so the serial read is for the
            ' volume that holds that location.
            Dim strTempFileName As String = GetTempFileName(strFilePath)
            If Not EnsureTempFileExistsForMachineIDQuery(strTempFileName) Then
                MessageBox.Show("Please ensure you have read/write permissions on the location of: " & "'" & strFilePath & "'." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & STR_SOFTWARE_SUPPORT_MESSAGE, _
                            STR_COMPONENT_NAME, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return ""
            End If
            ' The file is opened only to get a handle; GetFileInformationByHandle then reports the
            ' volume serial number for it.
            hFile = CreateFile(strTempFileName, &H80000000, &H1, 0, 3, &H20, 0)
            ' Result is never assigned, so it stays False. Not (False = call) is therefore true
            ' exactly when the call succeeds, and any other outcome returns Nothing.
            If Not Result = GetFileInformationByHandle(hFile, fi) Then
                ' The serial is shown as hex padded to eight characters; serial &H1A2B gives
                ' "00001A2B".
                HardDriveSerial = Right("00000000" & Hex(fi.dwVolumeSerialNumber), 8)
                FindClose(hFile)
                FindClose(vol)
                Exit Function
            End If
            Return Nothing
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The result is the user name followed by the eight hex characters for the volume that holds
    ''' the system temp folder. If the serial cannot be read, the result is the user name alone.
    ''' </summary>
    Public Function GetUserMachineID(strLicenceFilePath As String) As String
        ' returns a unique id for the current user on the current machine
        ' - combination of current serial number and current username
        Return UserID() & HardDriveSerial(IO.Path.GetTempPath)
    End Function

    ''' <summary>
    ''' Everything from the first Chr(0) onward is cut off, so "abc" &amp; Chr(0) &amp; "xx" gives
    ''' "abc". Because the argument is ByRef, the caller's variable is shortened too.
    ''' </summary>
    Public Function StripNulls(ByRef OriginalStr As String) As String
        'This removes the extra Nulls so String comparisons will work
        If InStr(OriginalStr, Chr(0)) > 0 Then
            OriginalStr = Left(OriginalStr, InStr(OriginalStr, Chr(0)) - 1)
        End If
        StripNulls = OriginalStr
    End Function

    Public Function FormatAsMyNow(ByVal dteDate As Date) As String
        Dim dteNewDate As Date

        ' Rebuilding the date drops any fraction of a second.
        dteNewDate = New Date(dteDate.Year, dteDate.Month, dteDate.Day, dteDate.Hour, dteDate.Minute, dteDate.Second)

        ' No part is zero-padded. Day 5, month 3, hour 9, minute 7 and second 3 give "5/3/<year>
        ' 9:7:3". That layout does not match the fixed positions myMonthDiff reads.
        FormatAsMyNow = CStr(dteNewDate.Day) & "/" & CStr(dteNewDate.Month) & "/" & CStr(dteNewDate.Year) _
                 & " " & CStr(dteNewDate.Hour) & ":" & CStr(dteNewDate.Minute) & ":" & CStr(dteNewDate.Second)
    End Function

    Public Function myNow() As String
        ' return a date-time formatted as follows:
        '               dd/mm/yyyy hh:nn:ss  (24-hour watch)
        Dim dteNewDate As New Date(Now.Year, Now.Month, Now.Day, Now.Hour, Now.Minute, Now.Second)

        ' Every part passes through ParseDateElement, so the output is always "dd/mm/yyyy
        ' hh:nn:ss" with two-digit fields apart from the four-digit year.
        myNow = ParseDateElement(dteNewDate.Day) & "/" & ParseDateElement(dteNewDate.Month) & "/" & ParseDateElement(dteNewDate.Year) _
                 & " " & ParseDateElement(dteNewDate.Hour) & ":" & ParseDateElement(dteNewDate.Minute) & ":" & ParseDateElement(dteNewDate.Second)
    End Function
    Private Function ParseDateElement(ByVal intElement As Integer) As String
        ParseDateElement = intElement

        ' Only values 0 to 9 get a leading "0"; a year is always at least 10 and passes through
        ' unchanged.
        If intElement < 10 Then
            '--pad with a zero
            ParseDateElement = "0" & intElement
        End If
    End Function

    Public Function myMonthDiff(ByRef strDate1 As String, ByRef strDate2 As String) As Short
        ' this function is necessary because the vb month difference
        ' function doesn't calculate the correct number of months
        ' where the dates span a number of years
        Dim intYear1 As Short, intYear2 As Short
        Dim intMonth1 As Short, intMonth2 As Short

        Try
            '--get the months difference
            intMonth1 = CType(Mid(strDate1, 4, 2), Short)
            intYear1 = CType(Mid(strDate1, 7, 4), Short)

            intMonth2 = CType(Mid(strDate2, 4, 2), Short)
            intYear2 = CType(Mid(strDate2, 7, 4), Short)

            ' Whole years count as 12 months each, and days are ignored. Going from month 11 of
            ' one year to month 02 of the next gives 2 − 11 + 12 = 3.
            myMonthDiff = CType(intMonth2 - intMonth1 + (intYear2 - intYear1) * 12, Short)

        Catch Ex As Exception

        End Try
    End Function


    Public Function QUAVOVEXMsgBox(ByVal strStandardMessage As String, _
                       Optional ByVal nMsgBoxStyle As MsgBoxStyle = MsgBoxStyle.OkOnly, _
                       Optional ByVal strTitle As String = "", _
                       Optional ByVal strExtraMessage As String = "", _
                       Optional ByVal arrLinkInfo As sttLinkInfo() = Nothing, _
                       Optional ByVal bDontShowMe As Boolean = False, _
                       Optional ByRef bDontShowMeResult As Boolean = False, _
                       Optional ByVal bShowHelp As Boolean = False, _
                       Optional ByVal strHelpLink As String = "", _
                       Optional ByVal strCustomYesText As String = "", _
                       Optional ByVal strCustomNoText As String = "", _
                       Optional ByVal bCenterToScreen As Boolean = False, _
                       Optional ByVal SwitchButtonOrder As Boolean = False) As System.Windows.Forms.DialogResult


        Dim frmTheMsgBox As frmQUAVOVEXMsgBox
        ' The result stays Cancel unless the form closes with OK, in which case the form's own
        ' QUAVOVEXDialogResult is returned.
        QUAVOVEXMsgBox = System.Windows.Forms.DialogResult.Cancel
        ' Every option is handed to the form's constructor in this order. ShowDialog then blocks
        ' until the user closes the form.
        frmTheMsgBox = New frmQUAVOVEXMsgBox(strStandardMessage, nMsgBoxStyle, strTitle, _
                                        strExtraMessage, arrLinkInfo, bDontShowMe, _
                                        bShowHelp, strHelpLink, strCustomYesText, _
                                        strCustomNoText, bCenterToScreen, False, _
                                        SwitchButtonOrder)
        If frmTheMsgBox.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            QUAVOVEXMsgBox = frmTheMsgBox.QUAVOVEXDialogResult
        End If
    End Function

End Module
