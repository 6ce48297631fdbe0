''' <summary>
''' Holds document information values for a PDF (title, author, subject, creator, producer, creation
''' and modification dates) plus keywords. It records whether any value was assigned. Every setter
''' raises IsSet, which is never cleared. AddKeyword does not raise it. AssignMetadataToForm hands
''' an instance to clsPDFDOM.
''' </summary>
Public Class clsDocumentDataDictionary

    Private m_Title As String                           '   Title
    Private m_Author As String                          '   Name of person that created Document
    Private m_Subject As String                         '   Summary
    Private m_Keywords As New Collection
    Private m_Creator As String                         '   Name of application intially creating the Document
    Private m_Producer As String                        '   Name of production tool
    ''' <summary>
    ''' Assigning Nothing to a Date gives its default, Date.MinValue, so an unassigned date reads as
    ''' that value.
    ''' </summary>
    Private m_CreationDate As Date = Nothing            '   Time document created
    Private m_ModDate As Date = Nothing                 '   Time document last modified

    ''' <summary>
    ''' Raised even when a setter is given Nothing or an empty string.
    ''' </summary>
    Private m_bIsSet As Boolean = False

    '   Is at least one property in the DDD set ?
    Public ReadOnly Property IsSet As Boolean
        Get
            Return m_bIsSet
        End Get
    End Property

    Public Property Title As String
        Set(Value As String)
            m_Title = Value
            m_bIsSet = True
        End Set
        Get
            Return m_Title
        End Get
    End Property

    Public Property Author As String
        Set(Value As String)
            m_Author = Value
            m_bIsSet = True
        End Set
        Get
            Return m_Author
        End Get
    End Property

    Public Property Subject As String
        Set(Value As String)
            m_Subject = Value
            m_bIsSet = True
        End Set
        Get
            Return m_Subject
        End Get
    End Property

    Public Property Creator As String
        Set(Value As String)
            m_Creator = Value
            m_bIsSet = True
        End Set
        Get
            Return m_Creator
        End Get
    End Property

    Public Property Producer As String
        Set(Value As String)
            m_Producer = Value
            m_bIsSet = True
        End Set
        Get
            Return m_Producer
        End Get
    End Property

    Public Property CreationDate As Date
        Set(Value As Date)
            m_CreationDate = Value
            m_bIsSet = True
        End Set
        Get
            Return m_CreationDate
        End Get
    End Property

    Public Property ModDate As Date
        Set(Value As Date)
            m_ModDate = Value
            m_bIsSet = True
        End Set
        Get
            Return m_ModDate
        End Get
    End Property

    ''' <summary>
    ''' Returns the live collection, so items added through it bypass AddKeyword's duplicate
    ''' handling.
    ''' </summary>
    Public ReadOnly Property Keywords As Collection
        Get
            Return m_Keywords
        End Get
    End Property

    ''' <summary>
    ''' The keyword is also its key. Collection keys ignore case, so a repeated keyword raises an
    ''' error that is swallowed and the keyword is dropped.
    ''' </summary>
    Public Sub AddKeyword(keyword As String)
        Try
            m_Keywords.Add(keyword, keyword)
        Catch

        End Try
    End Sub

End Class
