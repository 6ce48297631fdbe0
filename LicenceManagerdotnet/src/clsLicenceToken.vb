' Holds one checked-out licence token for a product and a user or machine id, and turns it to and
' from XML through State, which clsLicenceStore encrypts and keeps as a stream. Init sets the
' identity and timestamps. The State setter then overwrites the times, usage count and user id
' from stored XML, while the getter stamps the poll time afresh on every read.
Imports System.Xml

Public Class clsLicenceToken
    Private Const mClassname As String = "LicenceToken"
    Public Event LicenceRevoked()
    Private m_strClassname As String
    Private mlClassDebugID As Integer

    Private mMachineID As String
    Private mTimeCheckedOut As String
    Private mUserID As String

    Private mLicence As clsLicence
    Private mLicenceStore As clsLicenceStore
    Private mTimeLastPolled As String
    Private mSoftwareProduct As String
    Private mDaysLeftToRun As Int16
    Private mUsageCount As Int16

    ''' <summary>
    ''' Stored as Int16, so a value outside -32768 to 32767 raises OverflowException on set.
    ''' </summary>
    Public Property UsageCount() As Integer
        Get
            UsageCount = mUsageCount
        End Get
        Set(ByVal Value As Integer)
            mUsageCount = Value
        End Set
    End Property

    Public Property SoftwareProduct() As String
        Get
            SoftwareProduct = mSoftwareProduct
        End Get
        Set(ByVal Value As String)
            mSoftwareProduct = Value
        End Set
    End Property
    Public Property DaysLeftToRun() As Int16
        Get
            DaysLeftToRun = mDaysLeftToRun
        End Get
        Set(ByVal Value As Int16)
            mDaysLeftToRun = Value
        End Set
    End Property

    Public Property TimeLastPolled() As String
        Get
            Return mTimeLastPolled
        End Get
        Set(ByVal Value As String)
            mTimeLastPolled = Value
        End Set
    End Property
    Public WriteOnly Property Licence() As clsLicence
        Set(ByVal Value As clsLicence)
            mLicence = Value
        End Set
    End Property

    Public ReadOnly Property ClassDebugID() As Integer
        Get
            ClassDebugID = mlClassDebugID
        End Get
    End Property

    Public Property MachineID() As String
        Get
            MachineID = mMachineID
        End Get
        Set(ByVal Value As String)
            mMachineID = Value
        End Set
    End Property

    Public Property State() As Object
        Get
            Dim x As New System.Xml.XmlDocument
            Dim xTK As XmlElement

            xTK = x.CreateElement("root")
            x.AppendChild(xTK)

            ' Every read of State records the current time, converted with the current culture's
            ' date format; FlushZombies later parses this back with CDate.
            mTimeLastPolled = Now

            xTK.SetAttribute("ProductID", mSoftwareProduct)
            xTK.SetAttribute("TimeCheckedOut", mTimeCheckedOut)
            xTK.SetAttribute("TimeLastPolled", mTimeLastPolled)
            xTK.SetAttribute("UsageCount", CStr(mUsageCount))
            xTK.SetAttribute("UserID", mUserID)

            ' The output is one element named root carrying five attributes and no XML
            ' declaration.
            State = x.OuterXml
        End Get
        Set(ByVal value As Object)
            Dim x As New System.Xml.XmlDocument
            Dim xTK As XmlElement

            x.LoadXml(value)
            ' FirstChild must be the root element, so input that starts with an XML declaration or
            ' comment fails the cast to XmlElement.
            xTK = x.FirstChild

            mTimeCheckedOut = xTK.GetAttribute("TimeCheckedOut")
            mTimeLastPolled = xTK.GetAttribute("TimeLastPolled")
            ' The attribute text is converted to Int16, and a missing attribute gives an empty
            ' string, which fails the conversion. ProductID is not read back, so the product stays
            ' as Init set it.
            mUsageCount = xTK.GetAttribute("UsageCount")
            mUserID = xTK.GetAttribute("UserID")
        End Set
    End Property

    Public ReadOnly Property TimeCheckedOut() As String
        Get
            TimeCheckedOut = mTimeCheckedOut
        End Get
    End Property

    Public Property UserID() As String
        Get
            UserID = mUserID
        End Get
        Set(ByVal Value As String)
            mUserID = Value
        End Set
    End Property

    Public WriteOnly Property LicenceStore() As clsLicenceStore
        Set(ByVal Value As clsLicenceStore)
            mLicenceStore = Value
        End Set
    End Property

    Private Sub Class_Initialize_Renamed()
        'nothing to do at the moment
    End Sub

    Public Sub New()
        m_strClassname = "clsLicenceToken"
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()

    End Sub


    Public Sub Init(ByRef SoftwareProduct As String, ByRef UserMachineID As String)
        Try
            ' Both times start as myNow(); a later State read replaces the poll time.
            mTimeCheckedOut = myNow()
            mUserID = UserMachineID
            mSoftwareProduct = SoftwareProduct
            mTimeLastPolled = myNow()
        Catch ex As Exception
        End Try
    End Sub

End Class
