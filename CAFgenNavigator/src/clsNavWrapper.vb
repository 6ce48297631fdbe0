' Holds the data for one navigation item as a serializable record whose kind is marked by a
' NavItemType value of contract, form or company. All other state is identifiers, reference and
' revision text, titles, company details, a sequence number and a draft number. There is no logic:
' each public property reads or writes its own private field directly, with no validation, so
' callers must fill the fields that suit the item's kind.
Imports System

''' <summary>
''' The Serializable attribute lets runtime formatters copy every private field. XML serialization
''' instead goes through the public read/write properties below, so each field needs its matching
''' property to round-trip that way.
''' </summary>
<Serializable()>
Public Class clsNavWrapper
    Private m_strTitle As String
    ''' <summary>
    ''' Both integer fields start at 0 until set. Any value, including a negative one, is stored as
    ''' given.
    ''' </summary>
    Private m_intSeqNumber As Integer
    Private m_intDraftNumber As Integer
    ''' <summary>
    ''' A new instance reports Contract until this is set, because Contract is the enum member with
    ''' value 0.
    ''' </summary>
    Private m_enuNavItemType As NavItemType
    Private m_strProjectID As String
    Private m_strContractID As String
    Private m_strContractRef As String
    Private m_strContractRev As String
    Private m_strFormOfContractType As String
    Private m_strContractEdited As String
    Private m_strFormTitle As String
    Private m_strFormCode As String
    Private m_strFormRef As String
    Private m_strCompanyID As String
    Private m_strCompanyName As String
    Private m_strCompanyRole As String
    Private m_strNSCID As String

    Public Sub New()
        ' needed for XML Serialization
    End Sub

    ''' <summary>
    ''' The members take implicit values Contract = 0, Form = 1 and Company = 2. Reordering or
    ''' inserting members changes the numbers that field-based serialization stores for existing
    ''' items.
    ''' </summary>
    Public Enum NavItemType As Integer
        Contract
        Form
        Company

    End Enum

    ''' <summary>
    ''' The setter stores any NavItemType value, including an integer cast that matches none of the
    ''' three members.
    ''' </summary>
    Public Property enNavItemType() As NavItemType
        Get
            Return Me.m_enuNavItemType
        End Get
        Set(value As NavItemType)
            Me.m_enuNavItemType = value
        End Set
    End Property

    ''' <summary>
    ''' Every string property returns Nothing until assigned. Values are kept exactly as given, with
    ''' no trimming, empty-string check or format rule.
    ''' </summary>
    Public Property Title() As String
        Get
            Return Me.m_strTitle
        End Get
        Set(value As String)
            Me.m_strTitle = value
        End Set
    End Property

    ''' <summary>
    ''' By default, XML serialization names each element after its public property. Renaming any of
    ''' these properties changes the element names in stored XML.
    ''' </summary>
    Public Property ProjectID() As String
        Get
            Return Me.m_strProjectID
        End Get
        Set(value As String)
            Me.m_strProjectID = value
        End Set
    End Property

    Public Property ContractID() As String
        Get
            Return Me.m_strContractID
        End Get
        Set(value As String)
            Me.m_strContractID = value
        End Set
    End Property

    Public Property ContractRef() As String
        Get
            Return Me.m_strContractRef
        End Get
        Set(value As String)
            Me.m_strContractRef = value
        End Set
    End Property

    Public Property ContractRev() As String
        Get
            Return Me.m_strContractRev
        End Get
        Set(value As String)
            Me.m_strContractRev = value
        End Set
    End Property

    Public Property FormOfContractType() As String
        Get
            Return Me.m_strFormOfContractType
        End Get
        Set(value As String)
            Me.m_strFormOfContractType = value
        End Set
    End Property

    Public Property ContractEdited() As String
        Get
            Return Me.m_strContractEdited
        End Get
        Set(value As String)
            Me.m_strContractEdited = value
        End Set
    End Property

    Public Property FormTitle() As String
        Get
            Return Me.m_strFormTitle
        End Get
        Set(value As String)
            Me.m_strFormTitle = value
        End Set
    End Property

    Public Property FormCode() As String
        Get
            Return Me.m_strFormCode
        End Get
        Set(value As String)
            Me.m_strFormCode = value
        End Set
    End Property

    Public Property FormRef() As String
        Get
            Return Me.m_strFormRef
        End Get
        Set(value As String)
            Me.m_strFormRef = value
        End Set
    End Property

    Public Property CompanyID() As String
        Get
            Return Me.m_strCompanyID
        End Get
        Set(value As String)
            Me.m_strCompanyID = value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return Me.m_strCompanyName
        End Get
        Set(value As String)
            Me.m_strCompanyName = value
        End Set
    End Property

    Public Property CompanyRole() As String
        Get
            Return Me.m_strCompanyRole
        End Get
        Set(value As String)
            Me.m_strCompanyRole = value
        End Set
    End Property

    ''' <summary>
    ''' Reads return 0 when the value was never set. Nothing here ties the sequence number to the
    ''' draft number.
    ''' </summary>
    Public Property SequenceNumber() As Integer
        Get
            Return m_intSeqNumber
        End Get
        Set(value As Integer)
            m_intSeqNumber = value
        End Set
    End Property

    Public Property DraftNumber() As Integer
        Get
            Return m_intDraftNumber
        End Get
        Set(value As Integer)
            m_intDraftNumber = value
        End Set
    End Property

    ''' <summary>
    ''' NSCID follows the same pattern as the other strings: it is stored and returned unchanged,
    ''' and is Nothing until set.
    ''' </summary>
    Public Property NSCID() As String
        Get
            Return Me.m_strNSCID
        End Get
        Set(value As String)
            Me.m_strNSCID = value
        End Set
    End Property
End Class
