' Holds one ContractType object behind a read-write property and declares an event whose single
' argument is a Boolean save flag.
#Region "IMPORTS STATEMENTS"

Imports System.Drawing
Imports CAFgenConsts.modUtilityFunctionsXML
Imports CaltaDor

#End Region

Partial Public Class Contract

#Region "Events"

    Public Event CanaryContractEvent(ByVal blnSave As Boolean)

#End Region

#Region "Properties"

    Private mobjContract As ContractType
    Public Property Contract() As ContractType
        Get
            Return mobjContract
        End Get
        Set(ByVal value As ContractType)
            ' The setter stores whatever it is given, including Nothing, with no check.
            mobjContract = value
        End Set
    End Property


#End Region

End Class
