Option Explicit On
Option Strict On
Imports System.Windows.Forms

''' <summary>
''' The Expanding panel has two key functions
''' (1) show/hide controls on the panel - achieved through expanding/collapsing the panel
''' (2) apply themes to the panels
''' 
''' It can only support one control on the panel - usually a collection of user controls
''' Example 'Stuff' in the expanding panel -> what ever you add will be in here........
''' 
''' </summary>
Public Class ExpandingPanel

#Region "events"
    Public Event Expanded(ByVal objSelf As Object)
    Public Event Collapsed(ByVal objSelf As Object)
    Public Event ThemeChanged(ByVal objCP As ColourPalette)

#End Region

#Region "member variables"
    Dim m_imgArrRight As Image
    Dim m_imgArrDown As Image
    Dim m_intPreviousHeight As Integer
    Dim m_bExpandedStatus As Boolean = False
    Dim m_intCollapsedHeight As Integer = 20 'by default go from zero to 20
#End Region

#Region "properties"
    Public ReadOnly Property ExpandedStatus() As Boolean
        Get
            Return m_bExpandedStatus
        End Get
    End Property
    Public ReadOnly Property CollapsedHeight() As Integer
        Get
            Return m_intCollapsedHeight
        End Get
    End Property
#End Region

#Region "controls events"
    Private Sub lblTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_bExpandedStatus Then
            Me.collapsePanel(Me.Height)
        Else
            Me.expandPanel()
        End If
    End Sub

    Private Sub pbLeftArrow_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If m_bExpandedStatus Then
            Me.collapsePanel(Me.Height)
        Else
            Me.expandPanel()
        End If
    End Sub

    Private Sub ExpandingPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.loadTheme(New ColourPalette())
        ' On load the panel starts collapsed, and 120 is stored as the height the first expand
        ' opens to.
        Me.collapsePanel(120)
    End Sub

#End Region

#Region "control functionality"


    ''' <summary>
    ''' Loads a theme: sets the arrow images and the back colour
    ''' </summary>
    Public Sub loadTheme(ByVal objCP As ColourPalette, Optional ByVal IsCAF As Boolean = False)

        ' A CAF theme leaves both arrow images Nothing.
        If IsCAF = False Then 'if its a caf theme dont load the arrows
            m_imgArrRight = Me.ImageList1.Images(0)
            m_imgArrDown = Me.ImageList1.Images(1)
        Else
            m_imgArrRight = Nothing
            m_imgArrDown = Nothing
        End If

        Me.BackColor = objCP.CAF_Gray3

        ' The event is raised after BackColor is set, so handlers see the new colour.
        RaiseEvent ThemeChanged(objCP)

    End Sub

    ''' <summary>
    ''' Expands the panel if its collapsed
    ''' </summary>
    Public Sub expandPanel(Optional ByVal bRaise As Boolean = True, Optional ByVal bPrevious As Boolean = True)
        ' Any stored height under 20, such as the initial 0, is replaced by the collapsed height,
        ' so the panel is never resized below 20.
        If m_intPreviousHeight < 20 Then m_intPreviousHeight = m_intCollapsedHeight
        ' With bPrevious False the panel is only marked expanded, and its current height is left
        ' to the caller.
        If bPrevious Then Me.Height = m_intPreviousHeight
        m_bExpandedStatus = True
        If bRaise Then RaiseEvent Expanded(Me)
    End Sub

    ''' <summary>
    ''' Collapses the panel if its expanded
    ''' </summary>
    Public Sub collapsePanel(ByVal iHeight As Integer, Optional ByVal bRaise As Boolean = True)

        Me.Height = m_intCollapsedHeight ' set the height to the collpase height on screen

        If m_intPreviousHeight < 20 Then m_intPreviousHeight = m_intCollapsedHeight ' if the first time, set the previous height to the collpased height
        ' The height passed in is the height expandPanel restores. The click handlers pass
        ' Me.Height, which is read before the line above shrinks the panel, so an expand returns
        ' the panel to its size before the collapse.
        m_intPreviousHeight = iHeight
        m_bExpandedStatus = False
        If bRaise Then RaiseEvent Collapsed(Me)
    End Sub

    Public Sub setTitle(ByVal sTitle As String)

    End Sub


#End Region


End Class
