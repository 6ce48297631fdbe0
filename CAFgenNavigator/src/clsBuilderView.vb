''' <summary>
''' The builder view: the left-hand panels of the main window (job explorer, active job, and the
''' add-form list below them). It holds the panels and controls the main window hands it, gives
''' them their titles, store and theme, shows which of the two job panels is opened, marks the
''' open/closed state of the panel grips, and lists the forms that may be added to the active job.
''' </summary>
Public Class clsBuilderView
    Private m_objProjectStore As CAFProjectStore.ProjectStore
    Private m_pnlBuilderView As Panel
    Private m_pnlMain As Panel
    Private m_pnlTop As Panel
    Private m_pnlBottom As Panel
    Private m_ucJobExplorer As ucJobExplorer
    Private m_ucActiveJob As ucActiveJob
    Private m_ucCAF As ucCAF
    Private m_ilImageList As ImageList

    ' Image list indexes of the grip images: open (contract) and closed (expand).
    Private Const IMG_CONTRACT As Integer = 0
    Private Const IMG_EXPAND As Integer = 1

    Public Sub New(ByVal objProjectStore As CAFProjectStore.ProjectStore, _
                   ByVal pnlBuilderView As Panel, _
                   ByVal pnlMain As Panel, _
                   ByVal pnlTop As Panel, _
                   ByVal pnlBottom As Panel, _
                   ByVal ucJobExp As ucJobExplorer, _
                   ByVal ucActJob As ucActiveJob, _
                   ByVal ucCAFList As ucCAF, _
                   ByVal strJobExplorerTitle As String, _
                   ByVal strActiveJobTitle As String, _
                   ByVal strReferencesTitle As String, _
                   ByVal strCAFTitle As String, _
                   ByVal strAddressBookTitle As String, _
                   ByVal ilImageList As ImageList)

        m_objProjectStore = objProjectStore
        m_pnlBuilderView = pnlBuilderView
        m_pnlMain = pnlMain
        m_pnlTop = pnlTop
        m_pnlBottom = pnlBottom
        m_ucJobExplorer = ucJobExp
        m_ucActiveJob = ucActJob
        m_ucCAF = ucCAFList
        m_ilImageList = ilImageList

        ' The active job and the add-form list read their store from here on; the job explorer lists
        ' the store's jobs from here on (the main window sets it again on a view or store change).
        m_ucActiveJob.ProjectStore = objProjectStore
        m_ucCAF.ProjectStore = objProjectStore
        m_ucJobExplorer.ProjectStore = objProjectStore

        m_ucJobExplorer.setTitle(strJobExplorerTitle)
        m_ucActiveJob.setTitle(strActiveJobTitle)
        m_ucCAF.setTitle(strCAFTitle)
        ' The references and address book panels are no longer part of the builder view.
    End Sub

    ''' <summary>The active job opens at the height it has now, beside the job explorer.</summary>
    Public Sub ShowActJobPartial()
        m_ucActiveJob.expandPanel(True, False)
    End Sub

    Public Sub ShowJobExpMax()
        m_ucActiveJob.collapsePanel(m_ucActiveJob.Height)
        m_ucJobExplorer.expandPanel()
    End Sub

    Public Sub ShowActJobMax()
        m_ucJobExplorer.collapsePanel(m_ucJobExplorer.Height)
        m_ucActiveJob.expandPanel()
    End Sub

    ' The grip of the main (left) panel and of the references (bottom) panel show whether a
    ' click opens or closes them.
    Public Sub ShowMainContractImage()
        SetGripImage(m_pnlMain, IMG_CONTRACT)
    End Sub

    Public Sub ShowMainExpandImage()
        SetGripImage(m_pnlMain, IMG_EXPAND)
    End Sub

    Public Sub ShowReferencesContractImage()
        SetGripImage(m_pnlBottom, IMG_CONTRACT)
    End Sub

    Public Sub ShowReferencesExpandImage()
        SetGripImage(m_pnlBottom, IMG_EXPAND)
    End Sub

    Private Sub SetGripImage(ByVal pnl As Panel, ByVal intIndex As Integer)
        If m_ilImageList Is Nothing OrElse m_ilImageList.Images.Count <= intIndex Then Exit Sub
        pnl.BackgroundImageLayout = ImageLayout.None
        pnl.BackgroundImage = m_ilImageList.Images(intIndex)
    End Sub

    ''' <summary>
    ''' The forms that may be added to a job of the given form of contract, issuer role and
    ''' contract revision: a Collection (1-based) of clsNavWrapper.
    ''' </summary>
    Public Function GetInsertableCAFsForActiveJob(ByVal strContractForm As String, _
                                                  Optional ByVal strIssuerRole As String = "", _
                                                  Optional ByVal strContractRev As String = "") As Collection
        Return m_ucCAF.GetInsertableCAFs(strContractForm, strIssuerRole, strContractRev)
    End Function

    ''' <summary>Applies the palette (the default one when none is given) to the panels.</summary>
    Public Sub loadTheme(Optional ByVal objCP As SynoNia.ColourPalette = Nothing)
        If objCP Is Nothing Then objCP = SynoNia.ColourPalette.GlobalPallette
        m_ucJobExplorer.loadTheme(objCP)
        m_ucActiveJob.loadTheme(objCP)
        m_ucCAF.loadTheme(objCP)
    End Sub

End Class
