''' <summary>
''' Carries a product's registry-derived settings as plain string properties and works out where its
''' licence settings file lives. LicenSettingsFilePath defaults to a Licences folder beside the
''' running executable. For product names it matches, it switches to a Licences folder beside the
''' installed client, whose path it reads from the local machine registry.
''' </summary>
Public Class clsProduct
    ''' <summary>
    ''' Each field backs the same-named Reg property with no checks or defaults, so unset values are
    ''' Nothing.
    ''' </summary>
    Private m_strRegProductName As String
    Private m_strRegCallingApp As String
    Private m_strRegInstallFolderName As String
    Private m_strRegParentFolderName As String
    Private m_strRegInstallPath As String
    Private m_strRegLicDrive As String
    Private m_strRegLicDirectory As String
    Private m_strRegLicFilename As String
    Private m_strRegBackupPath As String
    Private m_strRegCreationInfo As String
    Private m_strRegKey As String

    Public Property RegProductName() As String
        Get
            RegProductName = m_strRegProductName
        End Get
        Set(ByVal Value As String)
            m_strRegProductName = Value
        End Set
    End Property


    Public Property RegCallingApplication() As String
        Get
            RegCallingApplication = m_strRegCallingApp
        End Get
        Set(ByVal Value As String)
            m_strRegCallingApp = Value
        End Set
    End Property

    Public Property RegInstallFolderName() As String
        Get
            RegInstallFolderName = m_strRegInstallFolderName
        End Get
        Set(ByVal Value As String)
            m_strRegInstallFolderName = Value
        End Set
    End Property

    Public Property RegParentFolderName() As String
        Get
            RegParentFolderName = m_strRegParentFolderName
        End Get
        Set(ByVal Value As String)
            m_strRegParentFolderName = Value
        End Set
    End Property

    Public Property RegInstallPath() As String
        Get
            RegInstallPath = m_strRegInstallPath
        End Get
        Set(ByVal Value As String)
            m_strRegInstallPath = Value
        End Set
    End Property

    Public Property RegLicenceDrive() As String
        Get
            RegLicenceDrive = m_strRegLicDrive
        End Get
        Set(ByVal Value As String)
            m_strRegLicDrive = Value
        End Set
    End Property

    Public Property RegLicenceDirectory() As String
        Get
            RegLicenceDirectory = m_strRegLicDirectory
        End Get
        Set(ByVal Value As String)
            m_strRegLicDirectory = Value
        End Set
    End Property

    Public Property RegLicenceFilename() As String
        Get
            RegLicenceFilename = m_strRegLicFilename
        End Get
        Set(ByVal Value As String)
            m_strRegLicFilename = Value
        End Set
    End Property

    Public Property RegBackupPath() As String
        Get
            RegBackupPath = m_strRegBackupPath
        End Get
        Set(ByVal Value As String)
            m_strRegBackupPath = Value
        End Set
    End Property

    Public Property RegCreationInfo() As String
        Get
            RegCreationInfo = m_strRegCreationInfo
        End Get
        Set(ByVal Value As String)
            m_strRegCreationInfo = Value
        End Set
    End Property

    Public Property RegKey() As String
        Get
            RegKey = m_strRegKey
        End Get
        Set(ByVal Value As String)
            m_strRegKey = Value
        End Set
    End Property

    Public ReadOnly Property LicenSettingsFilePath() As String
        Get
            ' Default used whenever the registry lookup is skipped or returns nothing.
            Dim filePath As String = System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath()) & "\Licences\licenceSettings.config"

            If Me.RegProductName IsNot Nothing AndAlso Me.RegProductName.Contains("Perspective") Then
                'Get the folder where the Perspective client is located and add \Licences into it
                Dim subKey = Me.RegParentFolderName & Me.RegInstallFolderName
                Dim InstallationLocation = Me.RegInstallPath
                ' RegInstallPath is used as the value name under that key, and the space is
                ' removed from the matched product folder name in the key before the lookup.
                Dim InstallationPathActive = modLicenceManagerWINAPI.RegGetString(&H80000002, subKey.Replace("QUAVOVEX Perspective", "QUAVOVEXPerspective"), InstallationLocation) 'HKEY_LOCAL_MACHINE

                ' A Nothing result also compares equal to an empty string in VB, so either keeps
                ' the default.
                If InstallationPathActive <> "" Then
                    ' The registry value is taken as a file path and its parent folder is used, so
                    ' C:\App\client.exe gives C:\App and then
                    ' C:\App\Licences\licenceSettings.config.
                    InstallationPathActive = System.IO.Path.GetDirectoryName(InstallationPathActive)
                    filePath = System.IO.Path.Combine(InstallationPathActive, "Licences\licenceSettings.config")
                End If

            End If
            Return filePath
        End Get
    End Property

End Class
