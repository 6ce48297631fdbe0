Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Xml.Serialization

Public Class clsVersionCheck

    ''' <summary>
    ''' Defaults to TelmeVik; the constructor overwrites it before the service is queried.
    ''' </summary>
    Private m_pdnProduct As enuProductNames = enuProductNames.TelmeVik
    Private m_strUpdateURL As String = ""
    Private m_strInfoURL As String = ""
    Private m_strCurrentVersionNumber As String = ""
    Private m_strRequiredVersionNumber As String = ""
    Private m_strDataRequiredversionNumber As String = ""
    ''' <summary>
    ''' Holds the matching entry returned by the version service, or Nothing when no entry matched.
    ''' </summary>
    Private m_pdtProductinfo As myVersionWS.ProductType = Nothing             'Array reference for the product info
    Private m_pdtDataFiles As myVersionWS.TheFiles() = Nothing
    Private m_dataDataNumber As String = ""
    Private m_dataIssuedStamp As String = ""
    Private m_dataModifiedDate As String = ""

    Public Enum enuProductNames
        TelmeVik
        QUAVOVEXBuilding
        QUAVOVEXScheduler
        QUAVOVEXLandscape
        QUAVOVEXEngineeringServices
        QUAVOVEXPlus
        QUAVOVEXPerspective
    End Enum

    Public Property Product() As enuProductNames
        Get
            Return m_pdnProduct
        End Get
        Set(ByVal value As enuProductNames)
            m_pdnProduct = value
        End Set
    End Property

    Public Property CurrentVersionNo() As String
        Get
            Return m_strCurrentVersionNumber
        End Get
        Set(ByVal value As String)
            m_strCurrentVersionNumber = value
        End Set
    End Property

    Public Property UpdateURL() As String
        Get
            Return m_strUpdateURL
        End Get
        Set(ByVal value As String)
            m_strUpdateURL = value
        End Set
    End Property

    Public Property InfoURL() As String
        Get
            Return m_strInfoURL
        End Get
        Set(ByVal value As String)
            m_strInfoURL = value
        End Set
    End Property

    Public Property RequiredVersion() As String
        Get
            Return m_strRequiredVersionNumber
        End Get
        Set(ByVal value As String)
            m_strRequiredVersionNumber = value
        End Set
    End Property

    Public Property DataFiles() As myVersionWS.TheFiles()
        Get
            Return m_pdtDataFiles
        End Get
        Set(ByVal value As myVersionWS.TheFiles())
            m_pdtDataFiles = value
        End Set
    End Property

    Public Property Data_DataNumber() As String
        Get
            Return m_dataDataNumber
        End Get
        Set(ByVal value As String)
            m_dataDataNumber = value
        End Set
    End Property

    Public Property Data_IssuedStamp() As String
        Get
            Return m_dataIssuedStamp
        End Get
        Set(ByVal value As String)
            m_dataIssuedStamp = value
        End Set
    End Property

    Public Property Data_ModifiedDate() As String
        Get
            Return m_dataModifiedDate
        End Get
        Set(ByVal value As String)
            m_dataModifiedDate = value
        End Set
    End Property

    Public Property Data_RequiredVersion() As String
        Get
            Return m_strDataRequiredversionNumber
        End Get
        Set(ByVal value As String)
            m_strDataRequiredversionNumber = value
        End Set
    End Property

    ''' <summary>
    ''' The constructor makes a blocking web service call through PopulateMembers, so the properties
    ''' are already filled, or left at their empty defaults, when it returns.
    ''' </summary>
    Public Sub New(ByVal ProductID As enuProductNames)
        m_pdnProduct = ProductID
        PopulateMembers()
    End Sub

    ''' <summary>
    ''' Each character code below 128 gets 128 added and each above 128 gets 128 subtracted, so
    ''' applying the function twice restores the input; for example "A" (65) becomes Chr(193), and
    ''' Chr(193) becomes "A" again. The Mid statement edits the local copy only, because Text is
    ''' passed ByVal.
    ''' </summary>
    Public Shared Function SimpleCrypt(ByVal Text As String) As String
        Dim sChar As String = ""
        For i As Integer = 1 To Len(Text)
            If Asc(Mid(Text, i, 1)) < 128 Then
                sChar = Asc(Mid(Text, i, 1)) + 128
            ElseIf Asc(Mid(Text, i, 1)) > 128 Then
                sChar = Asc(Mid(Text, i, 1)) - 128
            End If
            Mid(Text, i, 1) = Chr(CInt(sChar))
        Next i
        SimpleCrypt = Text
    End Function

    ''' <summary>
    ''' Copies the fields of the service entry into the members; if no entry matched, every member
    ''' keeps its empty-string or Nothing default.
    ''' </summary>
    Private Sub PopulateMembers()
        m_pdtProductinfo = GetProductTypeArray()
        If m_pdtProductinfo Is Nothing Then
            Exit Sub
        End If
        m_strCurrentVersionNumber = m_pdtProductinfo.Version
        m_strRequiredVersionNumber = m_pdtProductinfo.RequiredVersion
        m_strUpdateURL = m_pdtProductinfo.URLDownload
        m_strInfoURL = m_pdtProductinfo.URLInfo

        If m_pdtProductinfo.Data IsNot Nothing Then
            ' An empty required-data version never overwrites the member, but the other data
            ' fields are copied even when they are empty.
            If m_pdtProductinfo.Data.Requiredversion <> "" Then
                m_strDataRequiredversionNumber = m_pdtProductinfo.Data.Requiredversion
            End If
            m_pdtDataFiles = m_pdtProductinfo.Data.File
            m_dataDataNumber = m_pdtProductinfo.Data.DataNumber
            m_dataModifiedDate = m_pdtProductinfo.Data.DateModified
            m_dataIssuedStamp = m_pdtProductinfo.Data.IssuedStamp

        End If
    End Sub

    Private Function GetProductTypeArray() As myVersionWS.ProductType
        Dim dAuth As New myVersionWS.clsSoapHeaderAuth
        Dim strusername As String = "<service-username>"
        Dim strPassword As String = "<service-password>"
        Dim strEProdName As String

        ' The username, password and licence key are sent in the SOAP header as Base64 of their
        ' ASCII bytes, not as plain text.
        strusername = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(strusername))
        strPassword = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(strPassword))
        strEProdName = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(CAFgenConsts.modPublicValues.LicenceKeyString))

        With dAuth
            .Username = strusername
            .Password = strPassword
            .KeyString = strEProdName
            ' Any exception from setting ProductName is ignored, so the header is still attached.
            ' The name is fixed at "TelmeVik" whatever m_pdnProduct holds.
            Try
                .ProductName = "TelmeVik"
            Catch ex As Exception
            End Try
        End With

        Dim objVersionService As New myVersionWS.Service
        objVersionService.clsSoapHeaderAuthValue = dAuth

        Try
            ' The settings file is read from Resources next to the executable. A missing file, bad
            ' XML or any other error here goes to the Catch block, which falls back to the system
            ' default proxy.
            Dim FILE_NAME As String = Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) & "\Resources\OfficeSettings.xml"
            Dim mySerializer As XmlSerializer = New XmlSerializer(GetType(OfficeSettings))
            Dim myoffice As New OfficeSettings
            Using TextReader As New System.IO.StreamReader(FILE_NAME)
                myoffice = DirectCast(mySerializer.Deserialize(TextReader), OfficeSettings)
            End Using

            Dim strUseBasicAuth As String
            Dim strUseServer As String
            Dim strAddress As String
            Dim strPort As String
            Dim strProxyUserName As String
            Dim strProxyPassword As String
            strUseBasicAuth = myoffice.UseBasicAuth
            strUseServer = myoffice.UseServer

            strAddress = myoffice.Address
            strPort = myoffice.Port
            strProxyUserName = myoffice.UserName
            ' The file stores the password encoded, so SimpleCrypt turns it back into plain text
            ' before it is used in NetworkCredential.
            strProxyPassword = SimpleCrypt(myoffice.Password)


            ' Option Compare Text makes these comparisons case-insensitive, so "true" also
            ' matches. A UseBasicAuth value other than "False" falls through to the
            ' explicit-credentials branch.
            If strUseServer = "True" Then

                If strUseBasicAuth = "False" Then
                    'Use default windows crediantials
                    Dim proxy As New WebProxy(strAddress & ":" & strPort & "/", True)
                    proxy.Credentials = System.Net.CredentialCache.DefaultCredentials
                    objVersionService.Proxy = proxy
                Else
                    'Use Specified username and password
                    Dim proxy As New WebProxy(strAddress & ":" & strPort & "/", True)
                    Dim oCredential As NetworkCredential = New NetworkCredential(strProxyUserName, strProxyPassword)
                    proxy.Credentials = oCredential
                    objVersionService.Proxy = proxy
                End If
            Else
                objVersionService.Proxy = WebRequest.DefaultWebProxy
                objVersionService.Proxy.Credentials = CredentialCache.DefaultCredentials
            End If

        Catch ex As Exception
            objVersionService.Proxy = WebRequest.DefaultWebProxy
            objVersionService.Proxy.Credentials = CredentialCache.DefaultCredentials
        End Try

        ' Any failure of the web call itself is not caught here and goes to the caller of the
        ' constructor.
        Dim thetypes() As myVersionWS.ProductType = objVersionService.GetVersions
        Dim prodtype As myVersionWS.ProductType

        ' Returns the first entry whose ID names an enum member equal to m_pdnProduct. Enum.Parse
        ' is case-sensitive here, and an ID that names no member raises ArgumentException, which
        ' is skipped.
        For Each prodtype In thetypes
            Try
                If System.Enum.Parse(GetType(enuProductNames), prodtype.ID) = m_pdnProduct Then
                    Return prodtype
                End If
            Catch ex As ArgumentException
            End Try
        Next

        ' When no entry matches, PopulateMembers sees Nothing and leaves every member unchanged.
        Return Nothing
    End Function
End Class
