' Keeps track of where a licence file lives (drive, directory, file name, backup path, creation
' info and request code) and saves these values in an XML settings file whose path comes from the
' attached product object. The same values can also be read from a registry subkey under the local
' machine hive. GetSettingsFromRegistry (also run by Init) fills the fields, and BuildPath joins
' them into LicenceFilePath. SelectLicenceFile asks the user for a file, splits it with
' ParseLicenceFilePath, saves with SaveSettingsInRegistry, reloads, and checks that the file
' exists, raising CreateNewLicenceFile when it is missing. Product must be assigned before any
' load, save or select call, because every one of them reads its settings path and registry names.
#Region "Imports"

Imports Microsoft.Win32
Imports System.Xml
Imports System.IO
Imports System.Windows.Forms

#End Region ' Imports

''' <summary>
''' The fields change only through the property setters, the dialogs, ParseLicenceFilePath and a
''' load. Nothing is written to disk until SaveSettingsInRegistry is called.
''' </summary>
Public Class clsLicenceManagerSettings

#Region "Class Constants"

    Private Const m_strClassname As String = "clsLicenceManagerSettings"

#End Region ' Class Constants

#Region "Class Variables"

#Region "Registry"

    ''' <summary>
    ''' The subkey that GetSettingsFromRegistry opens and that its value reads use.
    ''' SaveSettingsInRegistry deletes a fixed literal with the same text, not this field, so
    ''' changing RegistryKey does not change which key gets deleted.
    ''' </summary>
    Private m_strRegistryKey As String = "Software\QUAVABEX Ltd.\LicenceManager"

#End Region ' Registry

#Region "QUAVOVEX Source Registry"

    Private m_strMachineID As String
    Private m_strUserID As String

#End Region ' QUAVOVEX Source Registry

    Private m_strLicenceFileDirectory As String
    Private m_strLicenceFileDirectoryBackup As String
    Private m_strLicenceFileDrive As String
    Private m_strLicenceFileDriveBackup As String
    ''' <summary>
    ''' Filled only from the registry branch of a load, where it decides how the path fields are
    ''' set. It is separate from m_strCreationInfo, which is the value exposed, read from XML and
    ''' saved.
    ''' </summary>
    Private m_strLicenceCreationInfo As String
    Private m_strLicenceFileName As String
    Private m_strLicenceFileNameBackup As String
    ''' <summary>
    ''' Starts empty, so a save before any load or assignment writes an empty RequestCode element.
    ''' </summary>
    Private m_strRequestCode As String = ""
    ''' <summary>
    ''' Backs LicenceCreationInfo and the creationInfo element that SaveSettingsInRegistry writes.
    ''' </summary>
    Private m_strCreationInfo As String

    Private m_intClassDebugID As Integer

    'Backup file selection
    Private m_strBackupPath As String

    ''' <summary>
    ''' Supplies the settings file path, the registry value names and the product and
    ''' calling-application names that pick the load branch.
    ''' </summary>
    Private m_Product As clsProduct

#End Region ' Class Variables

#Region "Events"

    ''' <summary>
    ''' Raised by LicenceFileExists when the built path does not resolve to the stored file name, so
    ''' the UI can offer a new location.
    ''' </summary>
    Public Event CreateNewLicenceFile()

    Public Event UpdateLicenceReqestCode()

#End Region ' Events

#Region "Properties"

    Public Property RequestCode() As String
        Get
            Return m_strRequestCode
        End Get
        Set(ByVal value As String)
            m_strRequestCode = value
        End Set
    End Property

#Region "QUAVOVEX Source Only"

    Public Property Product() As clsProduct
        Get
            Return m_Product
        End Get
        Set(ByVal value As clsProduct)
            m_Product = value
        End Set
    End Property

#End Region ' QUAVOVEX Source Only

    ''' <summary>
    ''' Gets the registry key which all other function read and write from
    ''' </summary>
    ''' <value>The registry key.</value>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property RegistryKey() As String
        Get
            Return m_strRegistryKey
        End Get
        Set(ByVal value As String)
            ' Changing this only affects later loads. Fields that were already loaded keep their
            ' values.
            m_strRegistryKey = value
        End Set
    End Property

    Public ReadOnly Property MachineID() As String
        Get
            Try
                MachineID = m_strMachineID
            Catch ex As Exception
                MachineID = Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property UserID() As String
        Get
            Try
                UserID = m_strUserID
            Catch ex As Exception
                UserID = ""
            End Try
        End Get
    End Property

    Public ReadOnly Property LicenceFilePath() As String
        Get
            Try
                ' Built fresh on every read from the current fields. For example, drive "C:",
                ' directory "Lic" and name "store.lic" give "C:\Lic\store.lic".
                LicenceFilePath = BuildPath()
            Catch ex As Exception
                LicenceFilePath = Nothing
            End Try
        End Get
    End Property

    Public ReadOnly Property LicenceCreationInfo() As String
        Get
            Return m_strCreationInfo
        End Get
    End Property

    Public ReadOnly Property ClassDebugID() As Integer
        Get
            Try
                ClassDebugID = m_intClassDebugID
            Catch ex As Exception
            End Try
        End Get
    End Property

#Region "Licence File Drive"

    Public Property LicenceFileDrive() As String
        Get
            Try
                LicenceFileDrive = m_strLicenceFileDrive
            Catch ex As Exception
                LicenceFileDrive = Nothing
            End Try
        End Get
        Set(ByVal value As String)
            Try
                m_strLicenceFileDrive = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the user confirms and the reloaded path then points at an existing
    ''' file. Cancel, a missing file, or any exception (which is swallowed) gives False.
    ''' </summary>
    Public Function SelectLicenceFile(ByRef strDialogTitle As String) As Boolean

        Try

            SelectLicenceFile = False

            Dim dialogLicenceFile As New System.Windows.Forms.OpenFileDialog

            With dialogLicenceFile

                'Implemented 'DefaultExt' in the properties
                .DefaultExt = STR_LICSTORE_EXTENSION
                ' The DefaultExt setting adds the licence extension when the user types a name
                ' without one.
                .Filter = "QUAVOVEX Licence Files (*" & STR_LICSTORE_EXTENSION & ")|*" & STR_LICSTORE_EXTENSION
                .Title = strDialogTitle
                .FileName = "LicStore" & STR_LICSTORE_EXTENSION
                .InitialDirectory = LicenceFilePath

            End With

            If dialogLicenceFile.ShowDialog() _
                  = System.Windows.Forms.DialogResult.OK _
                  Then

                Dim strtemp As String
                ' the selected path will be the path to the NEW location of the Licence file
                strtemp = dialogLicenceFile.FileName
                ' ParseLicenceFilePath takes its argument ByRef, so strtemp may come back
                ' rewritten by ConvertToUNC before it is split into drive, directory and name.
                ParseLicenceFilePath(strtemp)

                ' now update registry to reflect the position chosen
                SaveSettingsInRegistry()
                ' The reload means the fields end up as read back from storage, not as just
                ' parsed. If the reload finds nothing to read, the parsed values stay.
                GetSettingsFromRegistry()

                ' Check new file location
                SelectLicenceFile = LicenceFileExists()

                ' If new file location cannot locate file OK.  Return false.
                ' Routine moved back up to calling routine to deal with new file location
                '   cannot find existing file

            Else
                SelectLicenceFile = False
            End If

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' UI to select backup file location. Then update registry to reflect the position chosen.
    ''' </summary>
    ''' <param name="strDialogTitle">Allows a custom dialog to be used for backup path selection.</param>
    ''' <returns></returns>
    Public Function SelectLicenceFileBackup(ByRef strDialogTitle As String) As Boolean

        Try

            SelectLicenceFileBackup = False

            Dim dialogLicenceFile As New System.Windows.Forms.SaveFileDialog

            With dialogLicenceFile

                'Implemented 'DefaultExt' in the properties
                .DefaultExt = STR_LICSTORE_EXTENSION
                .Filter = "QUAVOVEX Licence Files (*" & STR_LICSTORE_EXTENSION & ")|*" & STR_LICSTORE_EXTENSION
                .Title = strDialogTitle
                ' Suggests a name built from the current licence file name, for example "Backup of
                ' store.lic".
                .FileName = "Backup of " & m_strLicenceFileName

                ' Starts in the licence file's folder by joining drive and directory. With an
                ' empty directory this gives something like "C:\".
                .InitialDirectory = m_strLicenceFileDrive & "\" & m_strLicenceFileDirectory

            End With

            ' Comparing the two enum names as strings gives the same result as comparing the
            ' DialogResult values directly.
            If dialogLicenceFile.ShowDialog().ToString = _
                      DialogResult.OK.ToString() _
             Then

                m_strBackupPath = dialogLicenceFile.FileName
                SelectLicenceFileBackup = True

            Else
                SelectLicenceFileBackup = False
            End If

        Catch ex As Exception

        End Try

    End Function

#End Region ' Licence File Drive

#Region "Licence File Directory"

    Public Property LicenceFileDirectory() As String
        Get
            Try
                LicenceFileDirectory = m_strLicenceFileDirectory
            Catch ex As Exception
                LicenceFileDirectory = ""
            End Try
        End Get
        Set(ByVal value As String)
            Try
                m_strLicenceFileDirectory = value
            Catch ex As Exception
            End Try
        End Set
    End Property

#End Region ' Licence File Directory

#Region "Licence File Name"

    Public Property LicenceFileName() As String
        Get
            Try
                LicenceFileName = m_strLicenceFileName
            Catch ex As Exception
                LicenceFileName = Nothing
            End Try
        End Get
        Set(ByVal value As String)
            Try
                m_strLicenceFileName = value
            Catch ex As Exception
            End Try
        End Set
    End Property

#End Region ' Licence File Name

#Region "Backup Path"

    Public Property BackupPath() As String
        Get
            Return m_strBackupPath
        End Get
        Set(ByVal value As String)
            m_strBackupPath = value
        End Set
    End Property

#End Region ' Backup Path

#Region "Licence File Drive Letter"

    Public ReadOnly Property LicenceFileDriveLetter() As String
        Get
            Try
                LicenceFileDriveLetter = m_strLicenceFileDrive
            Catch ex As Exception
                LicenceFileDriveLetter = Nothing
            End Try
        End Get
    End Property

#End Region ' Licence File Drive Letter

#End Region ' Properties

#Region "Class Initialise"

    ''' <summary>
    ''' The Boolean result of the load is discarded and errors are swallowed. A caller that needs to
    ''' know whether settings were found must check the fields, for example an empty
    ''' LicenceFileDrive.
    ''' </summary>
    Public Sub Init()

        Try
            GetSettingsFromRegistry()
        Catch ex As Exception
        End Try

    End Sub

#End Region ' Class Initialise

#Region "Private Methods"

    ''' <summary>
    ''' Creates the subkey under the given root, or opens it if it already exists. It then closes
    ''' the handle at once, so the only lasting effect is that the key exists. API failures are not
    ''' reported.
    ''' </summary>
    Private Sub CreateNewKey(ByRef sNewKeyName As String, ByRef lPredefinedKey As Integer)

        Dim hNewKey As Integer, lRetVal As Integer

        Try
            lRetVal = modLicenceManagerWINAPI.RegCreateKeyEx(lPredefinedKey, sNewKeyName, 0&, vbNullString, _
                                0&, 63, 0&, hNewKey, lRetVal)
            modLicenceManagerWINAPI.RegCloseKey(hNewKey)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens sKeyName under the fixed root that the load code also uses, writes one value through
    ''' SetValueEx, and closes the handle again.
    ''' </summary>
    Private Sub SetKeyValue(ByRef sKeyName As String, ByRef sValueName As String, ByRef vValueSetting As Object, ByRef lValueType As Integer)

        Dim lRetVal As Integer     'result of the SetValueEx function
        Dim hKey As Integer         'handle of open key

        ' open the specified key
        lRetVal = modLicenceManagerWINAPI.RegOpenKeyEx(-2147483646, sKeyName, 0&, 2, hKey)
        lRetVal = SetValueEx(hKey, sValueName, lValueType, vValueSetting)

        modLicenceManagerWINAPI.RegCloseKey(hKey)

    End Sub

    ''' <summary>
    ''' Only string and DWORD types are handled. For any other lType no case matches, nothing is
    ''' written and the result stays 0.
    ''' </summary>
    Public Function SetValueEx(ByVal hKey As Integer, ByRef sValueName As String, ByRef lType As Integer, ByRef vValue As Object) As Integer

        ' Determine the value type and do the appropriate conversion before
        ' passing the value to the SetValueEx function. Assume the
        ' following:
        '   Numeric values are Long
        '   String can be converted to a null-terminated string and

        Dim lValue As Integer
        Dim sValue As String

        Select Case lType
            Case modLicenceManagerWINAPI.REG_SZ
                ' The registry expects the byte count to include the terminator. For example,
                ' "abc" becomes "abc" plus a null character, so Len passes 4.
                sValue = vValue & vbNullChar
                SetValueEx = modLicenceManagerWINAPI.RegSetValueExString(hKey, sValueName, 0&, lType, sValue, Len(sValue))
            Case modLicenceManagerWINAPI.REG_DWORD
                lValue = vValue
                ' A DWORD is always written as 4 bytes taken from the Integer.
                SetValueEx = modLicenceManagerWINAPI.RegSetValueExLong(hKey, sValueName, 0&, lType, lValue, 4)
        End Select

    End Function

    ''' <summary>
    ''' Works in two passes. The first call passes no buffer and only learns the value's type and
    ''' size in cch. The second call reads into a buffer of that size. The result reaches the caller
    ''' only through vValue, because the function's own return value is never assigned and comes
    ''' back as 0.
    ''' </summary>
    Public Function QueryValueEx(ByVal lhKey As Integer, ByVal szValueName As String, ByRef vValue As Object) As Integer

        Dim cch As Integer
        Dim lrc As Integer
        Dim lType As Integer
        Dim lValue As Integer
        Dim sValue As String

        Try
            ' Determine the size and type of data to be read
            lrc = modLicenceManagerWINAPI.RegQueryValueExNULL(lhKey, szValueName, 0&, lType, 0&, cch)

            ' Error 5 raises a runtime error, which the Catch below swallows. A missing value
            ' therefore leaves vValue as it was.
            If lrc <> modLicenceManagerWINAPI.ApiSuccess Then Error 5
            Select Case lType
                ' For strings
                Case modLicenceManagerWINAPI.REG_SZ
                    sValue = New String(vbNullChar, cch)
                    lrc = modLicenceManagerWINAPI.RegQueryValueExString(lhKey, szValueName, 0&, lType, sValue, cch)
                    If lrc = modLicenceManagerWINAPI.ApiSuccess Then
                        ' cch includes the terminating null, so one character is dropped. For
                        ' example, a stored "C:" reports cch 3, and Left(sValue, 2) gives "C:".
                        vValue = Left(sValue, cch - 1)
                    Else
                        vValue = Nothing
                    End If
                    ' For DWORDS.
                Case modLicenceManagerWINAPI.REG_DWORD
                    lrc = modLicenceManagerWINAPI.RegQueryValueExLong(lhKey, szValueName, 0&, lType, lValue, cch)
                    If lrc = modLicenceManagerWINAPI.ApiSuccess Then vValue = lValue
            End Select

        Catch ex As Exception

        End Try
    End Function

    Private Sub Term()

        Try

        Catch ex As Exception

        End Try

    End Sub

#End Region ' Class methods

#Region "Public Methods"

    ''' <summary>
    ''' Saves changes to settings in registry.
    ''' </summary>
    Public Sub SaveSettingsInRegistry()

        ' Writes the current fields into the product's XML settings file, creating a template file
        ' first if none exists. It then removes the registry subkey so that later loads rely on
        ' the XML.
        Try

            Dim xmlSettingsDoc As New XmlDocument
            Dim xmlNodeSettings As XmlNode

            Dim strLicenceSettingsFilePath As String = Product.LicenSettingsFilePath

            ' If file doesn't exist, create blank settings file
            If System.IO.File.Exists(strLicenceSettingsFilePath) = False Then
                ' Close releases the handle that File.Create returns. Without it the Save just
                ' below could not open the same file.
                System.IO.File.Create(strLicenceSettingsFilePath).Close()

                Dim xmlLicenceSettingsElement As XmlElement = xmlSettingsDoc.CreateElement("licenceSettings")

                Dim xmlDriveElement As XmlElement = xmlSettingsDoc.CreateElement("drive")
                Dim xmlPathElement As XmlElement = xmlSettingsDoc.CreateElement("path")
                Dim xmlConfigFileNameElement As XmlElement = xmlSettingsDoc.CreateElement("fileName")
                Dim xmlBackupPathElement As XmlElement = xmlSettingsDoc.CreateElement("backupPath")
                ' One "value" element is cloned under each setting element, because appending the
                ' same node object a second time would move it instead of copying it.
                Dim xmlValueElement As XmlElement = xmlSettingsDoc.CreateElement("value")
                Dim xmlCreationInfoElement As XmlElement = xmlSettingsDoc.CreateElement("creationInfo")
                Dim xmlRequestCodeElement As XmlElement = xmlSettingsDoc.CreateElement("RequestCode")

                xmlDriveElement.AppendChild(xmlValueElement)
                xmlLicenceSettingsElement.AppendChild(xmlDriveElement)

                xmlPathElement.AppendChild(xmlValueElement.Clone)
                xmlLicenceSettingsElement.AppendChild(xmlPathElement)

                xmlConfigFileNameElement.AppendChild(xmlValueElement.Clone)
                xmlLicenceSettingsElement.AppendChild(xmlConfigFileNameElement)

                xmlBackupPathElement.AppendChild(xmlValueElement.Clone)
                xmlLicenceSettingsElement.AppendChild(xmlBackupPathElement)

                xmlCreationInfoElement.AppendChild(xmlValueElement.Clone)
                xmlLicenceSettingsElement.AppendChild(xmlCreationInfoElement)

                xmlRequestCodeElement.AppendChild(xmlValueElement.Clone)
                xmlLicenceSettingsElement.AppendChild(xmlRequestCodeElement)

                xmlSettingsDoc.AppendChild(xmlLicenceSettingsElement)
                xmlSettingsDoc.Save(strLicenceSettingsFilePath)


            End If

            ' The file is reloaded from disk even when it was just created, so both the new-file
            ' and existing-file cases take the same update path.
            xmlSettingsDoc.Load(strLicenceSettingsFilePath)
            xmlNodeSettings = xmlSettingsDoc.SelectSingleNode("licenceSettings")

            ' Drive, path, fileName and backupPath must exist in the file. If one is missing, Item
            ' returns Nothing, the assignment throws, and the whole save ends in the message box
            ' before anything is written.
            xmlNodeSettings.Item("drive").Item("value").InnerText = m_strLicenceFileDrive

            xmlNodeSettings.Item("path").Item("value").InnerText = m_strLicenceFileDirectory

            xmlNodeSettings.Item("fileName").Item("value").InnerText = m_strLicenceFileName

            xmlNodeSettings.Item("backupPath").Item("value").InnerText = m_strBackupPath

            ' These two elements are written in their own Try blocks, so an older file that lacks
            ' them still saves the other fields.
            Try
                xmlNodeSettings.Item("creationInfo").Item("value").InnerText = m_strCreationInfo
            Catch ex As Exception
                'do nothing
            End Try

            Try
                xmlNodeSettings.Item("RequestCode").Item("value").InnerText = Me.RequestCode
            Catch ex As Exception
                'do nothing
            End Try

            xmlSettingsDoc.Save(strLicenceSettingsFilePath)

            ' Check if registry key exist
            If Registry.LocalMachine.OpenSubKey("Software\QUAVABEX Ltd.\LicenceManager") IsNot Nothing Then
                Registry.LocalMachine.DeleteSubKey("Software\QUAVABEX Ltd.\LicenceManager")
            End If

        Catch ex As Exception
            ' Errors go to the user as a message box with the stack trace and are not passed on to
            ' the caller.
            MessageBox.Show(ex.Message & vbNewLine & vbNewLine & ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True when the location fields were filled from the registry subkey or from an XML
    ''' settings file. Most failures return False instead of throwing, but fields assigned before a
    ''' failure keep their new values.
    ''' </summary>
    Public Function GetSettingsFromRegistry() As Boolean

        Dim bIsPerspective As Boolean = False

        Dim subKey As RegistryKey

        ' Use Windows API to attempt to read registry settings 
        ' ? If as per QUAVOVEX Scheduler product, Use XML config files instead
        Try
            ' For this one product name, an existing licenceSettings.config under the install path
            ' forces subKey to Nothing. That makes the XML branch win over any leftover registry
            ' subkey.
            If Product.RegProductName = "QUAVOVEX Scheduler" Then

                Dim strLocal As String = Product.RegInstallPath
                Dim strCenter As String = Product.RegParentFolderName & Product.RegProductName & "\" & Product.RegInstallFolderName
                ' The registry path used to look up the install path is built with the space
                ' removed from the product name.
                Dim strProductInstallPath As String = GetProductInstallPathFromRegistry(strCenter.Replace("QUAVOVEX Scheduler", "QUAVOVEXScheduler"), strLocal) 'Retrieve the install path of the calling product

                ' If new location of Licence Manager File
                ' strProductInstallPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler
                ' strRegLicenceManagerPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler\Licences\licenceSettings.config
                ' If old location of Licence Manager File
                ' strProductInstallPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler
                ' strRegLicenceManagerPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler\QUAVOVEX Scheduler\Licences\licenceSettings.config

                If String.IsNullOrEmpty(strProductInstallPath) = False AndAlso System.IO.File.Exists(System.IO.Path.Combine(strProductInstallPath, "Licences\licenceSettings.config")) Then
                    subKey = Nothing
                Else
                    subKey = Registry.LocalMachine.OpenSubKey(m_strRegistryKey)
                End If

            Else
                subKey = Registry.LocalMachine.OpenSubKey(m_strRegistryKey)
            End If
        Catch ex As Exception
            ' This also catches a Product that is Nothing. The check below then returns False.
            subKey = Nothing
        End Try

        ' If registry settings are empty
        ' OR
        ' Able to read registry settings
        If Product Is Nothing OrElse Product.RegProductName = "" Then

            Return False

        Else

            ' A product name that contains this word turns on the creation-info handling in both
            ' branches below.
            If Product.RegProductName.Contains("Perspective") Then
                'DT 3963 - Perspective is now a 3 tier exe, update creation info reg path for QUAVOVEX licencing
                bIsPerspective = True
            End If

            If subKey IsNot Nothing Then

                Try

                    ' When the calling application is a different product, the three location
                    ' values are always read straight from the registry.
                    If Product.RegCallingApplication <> Product.RegProductName Then
                        m_strLicenceFileDrive = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceDrive)
                        m_strLicenceFileDirectory = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceDirectory)
                        m_strLicenceFileName = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceFilename)

                    Else
                        If bIsPerspective Then
                            Try
                                m_strLicenceCreationInfo = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegCreationInfo)
                            Catch ex As Exception
                                m_strLicenceCreationInfo = ""
                            End Try


                            ' Creation info that mentions "network" means the location comes from
                            ' the separate registry values. Any other non-empty text holds the
                            ' path itself. When it is empty, none of the three fields is changed.
                            If m_strLicenceCreationInfo.Trim <> "" AndAlso m_strLicenceCreationInfo.Contains("network") Then
                                m_strLicenceFileDrive = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceDrive)
                                m_strLicenceFileDirectory = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceDirectory)
                                m_strLicenceFileName = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceFilename)

                            ElseIf m_strLicenceCreationInfo.Trim <> "" Then
                                ' For example, "x - C:\Lic\Store\a.lic" becomes
                                ' "C:\Lic\Store\a.lic" after skipping " - ". That gives drive
                                ' "C:", directory "Lic\Store" and name "a.lic". Text without " - "
                                ' makes IndexOf return -1, and Substring then throws, which leads
                                ' to Return False.
                                Dim strPath As String = m_strLicenceCreationInfo.Substring(m_strLicenceCreationInfo.IndexOf(" - "))
                                strPath = strPath.Substring(3)

                                'get drive
                                m_strLicenceFileDrive = strPath.Substring(0, 2)

                                'get file name
                                m_strLicenceFileDirectory = strPath.Substring(3) 'trim off the first drive letter characters
                                m_strLicenceFileDirectory = m_strLicenceFileDirectory.Remove(m_strLicenceFileDirectory.LastIndexOf("\"))

                                'Directory
                                m_strLicenceFileName = strPath.Substring(strPath.LastIndexOf("\"))
                                m_strLicenceFileName = m_strLicenceFileName.Trim("\"c)

                            End If

                        Else
                            m_strLicenceFileDrive = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceDrive)
                            m_strLicenceFileDirectory = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceDirectory)
                            m_strLicenceFileName = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegLicenceFilename)
                        End If

                    End If
                Catch ex As Exception
                    Return False
                End Try

                Try
                    ' The backup path is optional. A failed read leaves it empty without failing
                    ' the load.
                    m_strBackupPath = modLicenceManagerWINAPI.RegGetString(-2147483646, m_strRegistryKey, Product.RegBackupPath)
                Catch ex As Exception
                    m_strBackupPath = ""
                End Try

                ' True is returned once the reads complete, even if they returned empty values.
                Return True

            Else

                Try

                    Dim xmlSettingsDocument As New XmlDocument
                    Dim xmlConfigFilePath As String = ""
                    Dim strProductInstallPath As String = ""
                    Dim xmlNodeSettings As XmlNode

                    ' When the calling application is a different product, the config file sits
                    ' under that product's install path. This product name uses Licences directly,
                    ' and every other name adds its own folder first.
                    If Product.RegCallingApplication <> Product.RegProductName Then
                        Dim strCenter As String = Product.RegParentFolderName & Product.RegProductName & "\" & Product.RegInstallFolderName
                        Dim strLocal As String = Product.RegInstallPath
                        strProductInstallPath = GetProductInstallPathFromRegistry(strCenter.Replace("QUAVOVEX Scheduler", "QUAVOVEXScheduler"), strLocal) 'Retrieve the install path of the calling product
                        If strProductInstallPath = "" Then Return False

                        If Product.RegProductName = "QUAVOVEX Scheduler" Then
                            xmlConfigFilePath = System.IO.Path.Combine(strProductInstallPath, "Licences\licenceSettings.config")
                        Else
                            xmlConfigFilePath = System.IO.Path.Combine(strProductInstallPath, Product.RegProductName & "\Licences\licenceSettings.config")
                        End If

                    Else
                        If bIsPerspective Then
                            'DT3935 - Look in the older registry path for the old Perspective Licence settings. This grabs QUAVOVEX Perspective for new licencing settings config.
                            Dim strCenter As String = CStr(Product.RegParentFolderName & Product.RegInstallFolderName)
                            Dim strLocal As String = CStr(Product.RegInstallPath)
                            strProductInstallPath = GetProductInstallPathFromRegistry(strCenter.Replace("QUAVOVEX Perspective", "QUAVOVEXPerspective"), strLocal)
                            If strProductInstallPath = "" Then
                                ' If no install path is found, it falls back to a Licences folder
                                ' beside the running executable.
                                xmlConfigFilePath = Path.GetDirectoryName(Application.ExecutablePath) + "\Licences\licenceSettings.config"
                            Else
                                ' GetDirectoryName drops the last segment of the registry value,
                                ' so "C:\A\B\app" gives "C:\A\B" and the file
                                ' "C:\A\B\Licences\licenceSettings.config".
                                strProductInstallPath = Path.GetDirectoryName(strProductInstallPath)
                                xmlConfigFilePath = System.IO.Path.Combine(strProductInstallPath, "Licences\licenceSettings.config")
                            End If
                        Else
                            xmlConfigFilePath = Path.GetDirectoryName(Application.ExecutablePath) + "\Licences\licenceSettings.config"
                        End If

                    End If

                    ' If new location of Licence Manager File
                    ' strProductInstallPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler
                    ' strRegLicenceManagerPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler\Licences\licenceSettings.config
                    ' If old location of Licence Manager File
                    ' strProductInstallPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler
                    ' strRegLicenceManagerPath: C:\Program Files\QUAVOVEX\QUAVOVEXScheduler\QUAVOVEX Scheduler\Licences\licenceSettings.config

                    If xmlConfigFilePath = "" Then Return False

                    ' If file doesn't exist
                    If System.IO.File.Exists(xmlConfigFilePath) = False Then
                        Return False
                    End If

                    ' Else load config file
                    xmlSettingsDocument.Load(xmlConfigFilePath)
                    ' A missing root or a missing drive, path, fileName or backupPath element
                    ' throws here or below and returns False. Fields assigned before the failing
                    ' element keep their new values.
                    xmlNodeSettings = xmlSettingsDocument.SelectSingleNode("licenceSettings")

                    m_strLicenceFileDrive = xmlNodeSettings.Item("drive").Item("value").InnerText
                    m_strLicenceFileDirectory = xmlNodeSettings.Item("path").Item("value").InnerText
                    m_strLicenceFileName = xmlNodeSettings.Item("fileName").Item("value").InnerText
                    m_strBackupPath = xmlNodeSettings.Item("backupPath").Item("value").InnerText

                    Try
                        ' Creation info and the request code are read only for the flagged
                        ' product. Each one falls back to empty on its own.
                        If bIsPerspective Then
                            Try
                                m_strCreationInfo = xmlNodeSettings.Item("CreationInfo").Item("value").InnerText
                            Catch ex As Exception
                                m_strCreationInfo = ""
                            End Try

                            Try
                                RequestCode = xmlNodeSettings.Item("RequestCode").Item("value").InnerText
                            Catch ex As Exception
                                RequestCode = ""
                            End Try

                        End If


                    Catch ex As Exception

                    End Try


                    ' An empty drive counts as "no settings", even though directory, name and
                    ' backup path have already been overwritten from the file.
                    If m_strLicenceFileDrive = "" Then
                        Return False
                    End If


                    Return True

                Catch ex As Exception
                    Return False
                End Try
            End If
        End If

    End Function

    ''' <summary>
    ''' Reads one named value from a subkey under the fixed root. Callers treat the empty string
    ''' returned on any exception as "not installed".
    ''' </summary>
    Private Function GetProductInstallPathFromRegistry(ByVal strSubKey As String, ByVal subKeyValueName As String) As String
        Try
            Return modLicenceManagerWINAPI.RegGetString(-2147483646, strSubKey, subKeyValueName)
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Splits up a filepath into drive location, path and filename
    ''' </summary>
    ''' <param name="strFullPathToFile">String input parameter</param>
    ''' <returns>String</returns>
    ''' <remarks>Needs testing for UNC paths</remarks>
    Friend Function ParseLicenceFilePath(ByRef strFullPathToFile As String) As String

        Try

            Dim intSlashPos1 As Short = 3
            Dim j As Short
            Dim intSlashPosLast As Short

            strFullPathToFile = ConvertToUNC(strFullPathToFile)


            ' first we need to handle the fact that the path could start with
            ' either a drive letter e.g. c and no leading backslashes 
            ' OR two leading backslashes indicating its a UNC path spec
            If Left(strFullPathToFile, 2) = "\\" Then
                ' The loop moves from the leading slashes to the backslash that ends the share.
                ' For "\\srv\share\dir\a.lic" the two InStr calls find positions 6 and 12, so the
                ' drive becomes "\\srv\share".
                For j = 1 To 2
                    intSlashPos1 = InStr(intSlashPos1 + 1, strFullPathToFile, "\")
                Next j
                ' Get the drive - strLicenceFileDirectory needs to contain a valid drive
                m_strLicenceFileDrive = Left(strFullPathToFile, intSlashPos1 - 1)
            ElseIf Left(strFullPathToFile, 1) = "/" Then
                ' A path of this machine has no drive letter: its first folder stands as the drive.
                strFullPathToFile = strFullPathToFile.Replace("/", "\")
                intSlashPos1 = InStr(2, strFullPathToFile, "\")
                m_strLicenceFileDrive = "/" & Mid$(strFullPathToFile, 2, intSlashPos1 - 2)
            Else
                ' Get the drive - strLicenceFileDirectory needs to contain a valid drive
                intSlashPos1 = 3
                ' Assumes a drive letter followed by a colon and a backslash, as in
                ' "C:\Lic\a.lic". The drive is "C:" and the first backslash is at 3.
                m_strLicenceFileDrive = Left(strFullPathToFile, 2)
            End If

            ' Get the filename
            intSlashPosLast = InStrRev(strFullPathToFile, "\")
            m_strLicenceFileName = Mid$(strFullPathToFile, intSlashPosLast + 1, Len(strFullPathToFile))

            ' Get the path
            ' if filename is in the root dir then path is empty so just set it blank.
            If intSlashPos1 = intSlashPosLast Then
                m_strLicenceFileDirectory = ""
            Else
                m_strLicenceFileDirectory = Mid$(strFullPathToFile, intSlashPos1 + 1, intSlashPosLast - 1 - intSlashPos1)
            End If


            ParseLicenceFilePath = vbNullString

        Catch ex As Exception
            ParseLicenceFilePath = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a filepath using the service settings stored in the registry
    ''' </summary>
    Private Function BuildPath() As String

        Try
            ' In VB, comparing a String with Nothing is also True for "", so an empty directory
            ' takes this branch and does not produce a double backslash.
            If m_strLicenceFileDirectory = Nothing Then
                BuildPath = m_strLicenceFileDrive & "\" & m_strLicenceFileName

            Else
                BuildPath = m_strLicenceFileDrive & "\" & m_strLicenceFileDirectory & "\" & m_strLicenceFileName

            End If

        Catch ex As Exception
            BuildPath = Nothing

        End Try

    End Function

#End Region ' Public methods

#Region "Events"
    'MUST OVERRIDE TO POPULATE THIS FUNCTION FROM LM 
    Private Sub Class_Initialize_Renamed()

    End Sub
    'MUST OVERRIDE TO POPULATE THIS FUNCTION FROM LM
#End Region ' Events

#Region "Clean up"

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        Term()
    End Sub

#End Region ' Clean up

#Region "Checking physical file existence"

    ''' <summary>
    ''' Dir returns only the file name part of a path that exists and an empty string otherwise. The
    ''' file counts as present when that result equals the stored name. Otherwise the event is
    ''' raised, and its handlers run before False is returned.
    ''' </summary>
    Friend Function LicenceFileExists() As Boolean

        Dim strDirLookup As String                ' The resultant file to compare to  

        LicenceFileExists = False

        strDirLookup = Dir(LicenceFilePath)

        If strDirLookup = m_strLicenceFileName Then
            Return True
        Else
            ' Added to update file location UI.
            RaiseEvent CreateNewLicenceFile()
            Return False
        End If

    End Function

#End Region ' Checking physical file existence


#Region "Hosting" 'return the request code
    ''' <summary>
    ''' Passes the given path to HardDriveSerial and returns its result unchanged.
    ''' </summary>
    Public Function ReturnHostComputerId(ByVal path As String) As String

        Return HardDriveSerial(path)

    End Function

#End Region

End Class
