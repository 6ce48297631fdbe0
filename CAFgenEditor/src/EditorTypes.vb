''' <summary>An item of a pick list: the text shown and the object it stands for.</summary>
Public Class clsComboItem
    Public Text As String
    Public Tag As Object

    Public Sub New(ByVal strText As String, ByVal objTag As Object)
        Text = strText
        Tag = objTag
    End Sub

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>A company of the address book as the company pick lists bind it (ValueMember ID, DisplayMember CompanyName).</summary>
Public Class CompanyInfo
    Private ReadOnly m_strID As String
    Private ReadOnly m_strCompanyName As String

    Public Sub New(ByVal strID As String, ByVal strCompanyName As String)
        m_strID = strID
        m_strCompanyName = strCompanyName
    End Sub

    Public ReadOnly Property ID() As String
        Get
            Return m_strID
        End Get
    End Property

    Public ReadOnly Property CompanyName() As String
        Get
            Return m_strCompanyName
        End Get
    End Property
End Class

''' <summary>A certificate or notice editor: the form of the contract it edits.</summary>
Public Interface iCAFGenEditor
    ReadOnly Property Form() As Object
End Interface
