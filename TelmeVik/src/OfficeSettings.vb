Imports System.Xml.Serialization
''' <summary>
''' Root element for the XML proxy settings file that clsVersionCheck reads before calling the
''' version service; IsNullable False means a null root element is not written as xsi:nil.
''' </summary>
<XmlRoot(Namespace:="CA.Office", IsNullable:=False)> _
Public Class OfficeSettings
    ''' <summary>
    ''' Every setting is kept as a string; clsVersionCheck tests UseBasicAuth and UseServer against
    ''' the text "True" and "False" rather than parsing them as Boolean.
    ''' </summary>
    Private m_strUseBasicAuth As String         'UseBasicAuth
    Private m_strUseServer As String            'UseServer
    Private m_strAddress As String              'Address
    Private m_strPort As String                 'Port    
    Private m_strUserName As String             'UserName
    Private m_strPassword As String             'Password

    ''' <summary>
    ''' The XmlSerializer needs this public parameterless constructor to create an instance while
    ''' deserializing.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Property UseBasicAuth() As String
        Get
            Return m_strUseBasicAuth
        End Get
        Set(ByVal value As String)
            m_strUseBasicAuth = value
        End Set
    End Property

    Public Property UseServer() As String
        Get
            Return m_strUseServer
        End Get
        Set(ByVal value As String)
            m_strUseServer = value
        End Set
    End Property

    Public Property Address() As String
        Get
            Return m_strAddress
        End Get
        Set(ByVal value As String)
            m_strAddress = value
        End Set
    End Property
    Public Property Port() As String
        Get
            Return m_strPort
        End Get
        Set(ByVal value As String)
            m_strPort = value
        End Set
    End Property
    Public Property UserName() As String
        Get
            Return m_strUserName
        End Get
        Set(ByVal value As String)
            m_strUserName = value
        End Set
    End Property
    ''' <summary>
    ''' The stored value is encoded: clsVersionCheck passes it through SimpleCrypt to get the plain
    ''' proxy password.
    ''' </summary>
    Public Property Password() As String
        Get
            Return m_strPassword
        End Get
        Set(ByVal value As String)
            m_strPassword = value
        End Set
    End Property

End Class
