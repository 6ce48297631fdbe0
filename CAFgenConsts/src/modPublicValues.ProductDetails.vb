' Exposes product identity, service level, security character lists and generation settings as
' module-wide properties, most of which read or write private fields of the module. Setters exist
' only for the service level, the instruction-type dirty flag, the recall flag and the data source
' location, so those values can change at run time while the rest stay fixed. Some values are
' computed on each call instead of stored, such as the resources folder, the build string and the
' illegal-character lists. GetSoftwareProductString depends on ProductServiceLevel having been set
' first.
Option Explicit On


Partial Public Module modPublicValues

#Region "Product Details"
    Public ReadOnly Property ProductRegistryName As String
        Get
            Return m_strProductRegistryName
        End Get
    End Property

    Public ReadOnly Property ProductName As String
        Get
            Return m_strProductName
        End Get
    End Property

    ''' <summary>
    ''' Software service level
    ''' </summary>
    Public Property ProductServiceLevel() As ServiceLevel
        Get
            Return m_enServiceLevel
        End Get
        Set(ByVal Value As ServiceLevel)
            m_enServiceLevel = Value
        End Set
    End Property

    Public ReadOnly Property IsRelease As Boolean
        Get
            Return m_bIsRelease
        End Get
    End Property

    Public ReadOnly Property CompanyWebsite As String
        Get
            Return m_strCompanyWebsite
        End Get
    End Property
    Public ReadOnly Property FeedbackEmailAddress As String
        Get
            Return m_strFeedbackEmailAddress
        End Get
    End Property

    Public Property InstructionTypeDirty() As Boolean
        Get
            Return m_blnInstructionTypeDirty
        End Get
        Set(ByVal Value As Boolean)
            m_blnInstructionTypeDirty = Value
        End Set
    End Property

    Public ReadOnly Property GlobalResourcesPath As String
        Get
            ' The path is rebuilt on every read from the running assembly's folder, so an assembly
            ' at C:\App\Tool.exe yields "C:\App\Resources\" with a trailing separator ready for
            ' appending a file name.
            Dim strThisExe As String = System.Reflection.Assembly.GetExecutingAssembly.Location
            Dim filThisExe As New System.IO.FileInfo(strThisExe)
            Dim strDirectory As String = filThisExe.Directory.FullName
            Return strDirectory + "\Resources\"
        End Get
    End Property

#End Region

#Region "Security"
    Public ReadOnly Property GetIllegalFileNameChars As Collection
        Get
            ' A new Collection is built on each read, so a caller that edits the returned list
            ' does not change what later callers get; it holds 11 entries.
            Dim methodReturnValue As New Collection
            methodReturnValue.Add(":")
            methodReturnValue.Add("/")
            methodReturnValue.Add("\")
            methodReturnValue.Add("*")
            methodReturnValue.Add("?")
            methodReturnValue.Add("<")
            methodReturnValue.Add(">")
            methodReturnValue.Add("|")
            methodReturnValue.Add(";")
            methodReturnValue.Add("'")
            methodReturnValue.Add("""")
            Return methodReturnValue
        End Get
    End Property
    Public ReadOnly Property GetIllegalPathNameChars As Collection
        Get
            ' Same as the file-name list but without the backslash, leaving 10 entries, so
            ' directory separators are allowed inside a path.
            Dim methodReturnValue As New Collection
            methodReturnValue.Add(":")
            methodReturnValue.Add("/")
            methodReturnValue.Add("*")
            methodReturnValue.Add("?")
            methodReturnValue.Add("<")
            methodReturnValue.Add(">")
            methodReturnValue.Add("|")
            methodReturnValue.Add(";")
            methodReturnValue.Add("'")
            methodReturnValue.Add("""")
            Return methodReturnValue
        End Get
    End Property
#End Region

#Region "Generation"
#Region "Product Generation"
    Public Property IsRecallable As Boolean
        Set(value As Boolean)
            m_bIsRecallable = value
        End Set
        Get
            Return m_bIsRecallable
        End Get
    End Property
    Public Property DataSourceLocation As String
        Set(value As String)
            m_strDataSourceLocation = value
        End Set
        Get
            Return m_strDataSourceLocation
        End Get
    End Property
    Public Function GetSoftwareProductString() As String
        ' A service level matching none of the three cases leaves the return value as Nothing; the
        ' suffix is appended directly, with no separator added.
        Select Case m_enServiceLevel
            Case ServiceLevel.Basic
                GetSoftwareProductString = m_strProductName + "Basic"
            Case ServiceLevel.Standard
                GetSoftwareProductString = m_strProductName + "Standard"
            Case ServiceLevel.DeLuxe
                GetSoftwareProductString = m_strProductName + "De Luxe"
        End Select
    End Function

    Public Function GetProductVersion() As String
        Return m_strVersionNumber
    End Function
    Public Function GetProductBuild() As String
        ' Reads the product version of the executing assembly's file each time it is called.
        Return "".Concat(System.Diagnostics.FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductVersion.ToString)
    End Function

    Public Function IsRoleJobCritical(ByVal strRole As String) As Boolean
        ' Only these four role constants count as job critical; any other role string returns
        ' False.
        Select Case strRole
            Case STR_ROLENAME_EMPLOYER, STR_ROLENAME_CONTRACTOR, STR_ROLENAME_SUBCONTRACTOR, STR_ROLENAME_ISSUER
                Return True
            Case Else
                Return False
        End Select
    End Function
#End Region

#End Region


End Module
