Public Class ucCalendar

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#Region " INTERFACE: Client "
    'interface property - user-defined client object
    Private m_objClient As Object
    Public Property Client() As Object
        Get
            Return m_objClient
        End Get
        Set(ByVal Value As Object)
            m_objClient = value
        End Set
    End Property
#End Region

#Region " INTERFACE: DatePickedEvent "
    Public Event DatePicked(ByVal strDate As String)
#End Region


#Region " INTERFACE: loadTheme "
    Public Sub loadTheme(ByVal objCP As SynoNia.ColourPalette)
        pnlMonthCalendar.BackColor = objCP.CAF_Light
        MonthCalendar.TitleBackColor = objCP.CAF_Dark
    End Sub
#End Region

#Region " INTERFACE: ShowMe "
    'interface method - display myself, specify the client object
    Public Sub ShowMe(ByVal objClient As Object, ByVal intX As Integer, ByVal intY As Integer)
        m_objClient = objClient

        ' With one date at most, SelectionStart is the picked date.
        MonthCalendar.MaxSelectionCount = 1
        MonthCalendar.ShowToday = True

        ' Coordinates are relative to this control's parent.
        Me.Location = New System.Drawing.Point(intX, intY)
        Me.Visible = True
        Me.Show()
    End Sub
#End Region

    Private Sub cmdCloseCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseCalendar.Click
        ' Closing raises no DatePicked.
        Me.Hide()
        m_objClient = Nothing
    End Sub

    ''' <summary>
    ''' Handles DateSelected, which fires only on an explicit pick, not on month navigation.
    ''' DatePicked is raised before Client is cleared, so handlers can still read Client.
    ''' </summary>
    Private Sub MonthCalendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar.DateSelected
        'fire event - date has been picked
        RaiseEvent DatePicked(MonthCalendar.SelectionStart.ToLongDateString)

        'hide myself
        Me.Hide()
        'forget the client
        m_objClient = Nothing
    End Sub
End Class
