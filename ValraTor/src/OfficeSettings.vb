''' <summary>
''' Holds server address, port, credentials and basic-auth choice as strings, serialized as XML
''' under namespace "CA.Office".
''' </summary>
<System.Xml.Serialization.XmlRoot(Namespace:="CA.Office", IsNullable:=False)> _
Public Class OfficeSettings
	Public Property UseBasicAuth As String
	Public Property UseServer As String
	Public Property Address As String
	Public Property Port As String
	Public Property UserName As String
	Public Property Password As String
End Class
