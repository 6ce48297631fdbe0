Imports System.Xml

''' <summary>
''' One licence in the store: what the unlock code granted and where the store was installed. It is
''' saved as an XML string through State (one "root" element whose attributes are the fields, as in
''' clsLicenceToken.State), and clsLicenceStore keeps it encrypted in the LicenceDetails stream.
''' Dates are strings in the myNow form "dd/MM/yyyy HH:mm:ss".
''' </summary>
Public Class clsLicence
    ''' <summary>
    ''' String fields start as "", so an unset field is saved as an empty attribute.
    ''' </summary>
    Public Property ProductID As String = ""
    Public Property ServiceLevel As String = ""
    ''' <summary>
    ''' Seats is written with CStr and read back with CShort, so it must stay within -32768 to
    ''' 32767.
    ''' </summary>
    Public Property Seats As Int16
    Public Property ExpiryDate As String = ""
    Public Property InceptionDate As String = ""
    Public Property DateLastUsed As String = ""
    ''' <summary>
    ''' The grace and reminder periods default to the shared constants until State loads stored
    ''' values.
    ''' </summary>
    Public Property GracePeriod As Int16 = INT_GRACE_PERIOD_DAYS
    Public Property ReminderPeriod As Int16 = INT_REMINDER_PERIOD_DAYS
    Public Property IsStandalone As String = ""
    Public Property PathToLicence As String = ""
    Public Property PathToLicenceBackup As String = ""
    Public Property LicenceFileDrive As String = ""
    Public Property LicenceFileDirectory As String = ""
    Public Property LicenceFileName As String = ""
    Public Property HostComputerID As String = ""
    Public Property RequestCode As String = ""

    ''' <summary>
    ''' Each read builds a fresh document, and each write replaces every field from the given
    ''' string.
    ''' </summary>
    Public Property State() As String
        Get
            Dim x As New XmlDocument
            Dim xL As XmlElement = x.CreateElement("root")
            x.AppendChild(xL)
            xL.SetAttribute("ProductID", ProductID)
            xL.SetAttribute("ServiceLevel", ServiceLevel)
            xL.SetAttribute("Seats", CStr(Seats))
            xL.SetAttribute("ExpiryDate", ExpiryDate)
            xL.SetAttribute("InceptionDate", InceptionDate)
            xL.SetAttribute("DateLastUsed", DateLastUsed)
            xL.SetAttribute("GracePeriod", CStr(GracePeriod))
            xL.SetAttribute("ReminderPeriod", CStr(ReminderPeriod))
            ' The attribute is spelled "IsStandAlone", unlike the property; XML attribute names
            ' are case-sensitive, so the getter and setter must use the same spelling.
            xL.SetAttribute("IsStandAlone", IsStandalone)
            xL.SetAttribute("PathToLicence", PathToLicence)
            xL.SetAttribute("PathToLicenceBackup", PathToLicenceBackup)
            xL.SetAttribute("LicenceFileDrive", LicenceFileDrive)
            xL.SetAttribute("LicenceFileDirectory", LicenceFileDirectory)
            xL.SetAttribute("LicenceFileName", LicenceFileName)
            xL.SetAttribute("HostComputerID", HostComputerID)
            xL.SetAttribute("RequestCode", RequestCode)
            ' OuterXml gives just the root element with no XML declaration.
            Return x.OuterXml
        End Get
        Set(ByVal value As String)
            Dim x As New XmlDocument
            ' LoadXml throws on malformed text before any field is assigned.
            x.LoadXml(value)
            Dim xL As XmlElement = x.DocumentElement
            ' GetAttribute returns "" for a missing attribute, so missing text fields load as "",
            ' while a missing Seats, GracePeriod or ReminderPeriod makes CShort throw after the
            ' earlier fields are already set.
            ProductID = xL.GetAttribute("ProductID")
            ServiceLevel = xL.GetAttribute("ServiceLevel")
            Seats = CShort(xL.GetAttribute("Seats"))
            ExpiryDate = xL.GetAttribute("ExpiryDate")
            InceptionDate = xL.GetAttribute("InceptionDate")
            DateLastUsed = xL.GetAttribute("DateLastUsed")
            GracePeriod = CShort(xL.GetAttribute("GracePeriod"))
            ReminderPeriod = CShort(xL.GetAttribute("ReminderPeriod"))
            IsStandalone = xL.GetAttribute("IsStandAlone")
            PathToLicence = xL.GetAttribute("PathToLicence")
            PathToLicenceBackup = xL.GetAttribute("PathToLicenceBackup")
            LicenceFileDrive = xL.GetAttribute("LicenceFileDrive")
            LicenceFileDirectory = xL.GetAttribute("LicenceFileDirectory")
            LicenceFileName = xL.GetAttribute("LicenceFileName")
            HostComputerID = xL.GetAttribute("HostComputerID")
            RequestCode = xL.GetAttribute("RequestCode")
        End Set
    End Property
End Class
