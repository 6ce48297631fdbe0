''' <summary>
''' A Windows form that lists the licences held in a licence store, shows the details and
''' checked-out tokens of the selected licence, and starts create, modify and renew actions, all
''' through the clsLicenceManager passed to the constructor. On load it initializes the manager,
''' opens the store, reads all licence names, fills the list and starts a three-second timer that
''' keeps calling RefreshLists. Selecting a row builds a key from its first two columns and stores
''' it in m_strProduct, and PopulateDetails, FlushZombies, modify and renew all use that key. Modify
''' and renew briefly set the manager's ProductName to that key and then restore it. Closing stops
''' the timer before releasing the manager.
''' </summary>
Public Class frmLicenceViewer
    Inherits System.Windows.Forms.Form

#Region "Constructor code"

    'Declarations
    Public m_colLicenceTokens As Collection
    ''' <summary>
    ''' Names of every licence in the store, filled on load and again by RefreshLists;
    ''' PopulateLicences walks it from index 1, as a VB Collection is 1-based.
    ''' </summary>
    Public m_colLicences As Collection
    ''' <summary>
    ''' Key of the selected licence: first column text joined with second column text, so a row
    ''' showing "ABC" and "2" gives "ABC2". It is empty when nothing is selected.
    ''' </summary>
    Private m_strProduct As String
    Public m_objLicenceManager As clsLicenceManager
    ''' <summary>
    ''' True while the details panel is expanded; cmdDetails_Click flips it after resizing.
    ''' </summary>
    Private m_bDetailsShowing As Boolean = False
    Private m_ttToolTip As New System.Windows.Forms.ToolTip()

    ''' <summary>
    ''' InitializeComponent must run first so the buttons exist when InitializeCustom attaches
    ''' tooltips to them.
    ''' </summary>
    Public Sub New(ByVal objLicenceManager As clsLicenceManager)
        InitializeComponent()
        InitializeCustom(objLicenceManager)
    End Sub

    ''' <summary>
    ''' Setting this does not refresh the detail pane; that waits for the next PopulateDetails call.
    ''' </summary>
    Public Property SelectedProductName() As String
        Get
            Return m_strProduct
        End Get
        Set(ByVal value As String)
            m_strProduct = value
        End Set
    End Property

    Private Sub cmdCancel_Click()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    'Handling the button events
    Private Sub cmdChangeLicenceStore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChangeLicenceStore.Click
        ' Chr(13) & Chr(10) puts "Proceed?" on its own line; only OK goes on to change the store.
        If MessageBox.Show("This action will change the LicenceStoreFile for all users of this machine." & Chr(13) & Chr(10) & "Proceed?", "QUAVOVEX Licence Manager", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            m_objLicenceManager.ChangeLicenceStore()
        End If
    End Sub

    'Handling the button events
    Private Sub cmdDetails_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDetails.Click
        If m_bDetailsShowing = True Then
            ' Collapsing removes the panel height plus an 8-pixel margin, so a 120-pixel panel
            ' shrinks the form by 128. Image 0 marks the collapsed state and image 1 the expanded
            ' one, which matches the image set on load.
            Me.Height = Me.Height - pnlLicenceDetails.Height - 8
            cmdDetails.Image = ilImages.Images.Item(0)
        Else
            Me.Height = Me.Height + pnlLicenceDetails.Height + 8
            cmdDetails.Image = ilImages.Images.Item(1)
        End If
        m_bDetailsShowing = Not m_bDetailsShowing
    End Sub

    'Handling the button events
    Private Sub cmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRefresh.Click
        Call RefreshLists()
    End Sub

    Private Sub frmManageLicences_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        Timer1.Enabled = False
        m_objLicenceManager = Nothing
    End Sub

    ''' <summary>
    ''' The focus handlers only disable the buttons when nothing is selected; they are enabled again
    ''' only in ItemActivate.
    ''' </summary>
    Private Sub lvLicences_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvLicences.GotFocus
        If lvLicences.SelectedItems.Count = 0 Then
            cmdRenewLicence.Enabled = False
            cmdModifyLicence.Enabled = False
        End If
    End Sub

    Private Sub lvLicences_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvLicences.LostFocus
        If lvLicences.SelectedItems.Count = 0 Then
            cmdRenewLicence.Enabled = False
            cmdModifyLicence.Enabled = False
        End If
    End Sub

    Private Sub lvLicences_ItemActivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvLicences.ItemActivate
        Dim strLicenceID As String = ""
        Dim oLicence As clsLicence = Nothing
        Dim nDaysToExpire As Short

        ' Only a single activated row is handled.
        If lvLicences.SelectedItems.Count <> 1 Then Exit Sub

        ' Builds the same key as SelectedIndexChanged, so the manager is queried with first column
        ' plus second column text.
        strLicenceID = lvLicences.SelectedItems(0).Text + lvLicences.SelectedItems(0).SubItems(1).Text
        oLicence = m_objLicenceManager.GetLicenceDetails(strLicenceID, False, False)
        ' Whole days from myNow to expiry. For example, expiry 10 days ahead gives 10, which
        ' enables modify only, and expiry 3 days ago gives -3, which enables renew only.
        nDaysToExpire = DateDiff(DateInterval.Day, CDate(myNow), CDate(oLicence.ExpiryDate))

        If nDaysToExpire >= 0 Then
            cmdModifyLicence.Enabled = True
            cmdRenewLicence.Enabled = False
        Else
            cmdRenewLicence.Enabled = True
            cmdModifyLicence.Enabled = False
        End If

        ' When expiry is today the result is 0, so modify is enabled above and renew is also
        ' enabled here, leaving both buttons on.
        If nDaysToExpire <= 0 Then
            cmdRenewLicence.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The key is rebuilt from the first selected row; with no selection the key becomes empty and
    ''' PopulateDetails clears the pane.
    ''' </summary>
    Private Sub lvLicences_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvLicences.SelectedIndexChanged
        If lvLicences.SelectedItems.Count <> 0 Then
            m_strProduct = lvLicences.SelectedItems(0).Text + lvLicences.SelectedItems(0).SubItems(1).Text
        Else
            m_strProduct = ""
        End If
        PopulateDetails()
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Call RefreshLists()
    End Sub

    Private Sub frmLicenceViewer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The store is opened and the list filled only when the manager initializes; otherwise the
        ' user is warned and the form closes.
        If m_objLicenceManager.InitializeLicenceManager("", False, m_objLicenceManager.GetProduct("ContractAdministrator")) = True Then
            Call m_objLicenceManager.OpenLicenceStoreFile()
            m_colLicences = New Collection
            ' The names must be loaded before PopulateLicences, which builds its rows from this
            ' collection.
            m_colLicences = m_objLicenceManager.GetAllLicenceNames
            txtLicenceStoreFile.Text = m_objLicenceManager.GetPathToLicenceStoreFile
            Call PopulateLicences()
            cmdDetails.Image = ilImages.Images.Item(0)
            ' The interval is in milliseconds, so RefreshLists runs every 3 seconds.
            Timer1.Interval = 3000
            Timer1.Enabled = True
        Else
            MessageBox.Show("You must locate or set up a valid licence before you can use the licence viewer.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If
    End Sub

    'Handling the button events
    Private Sub cmdFlushZombies_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFlushZombies.Click
        ' The detail pane is refreshed after the flush so the token list shows what remains for
        ' the selected key.
        m_objLicenceManager.FlushZombies(m_strProduct)
        Call PopulateDetails()
    End Sub

    'Handling the button events
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The timer is stopped before the manager is released, so a later tick cannot call
        ' RefreshLists through a Nothing reference.
        Timer1.Enabled = False
        m_objLicenceManager = Nothing
        Me.Close()
    End Sub

    'Handling the button events
    Private Sub cmdNewLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewLicence.Click
        Dim strLicenceTop As String
        Try
            strLicenceTop = m_objLicenceManager.ProductName
            ' The wizard is given the list view itself, not a copy of the selected key.
            m_objLicenceManager.ShowLicenceWizard(LicenceViewerTask.NewLicence.ToString, Me.lvLicences)
        Catch ex As Exception
        End Try
    End Sub

    'Handling the button events
    Private Sub cmdModifyLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifyLicence.Click
        Dim strLicenceTop As String

        Try
            strLicenceTop = m_objLicenceManager.ProductName
            ' ProductName is pointed at the selected key for the call and then restored. If the
            ' call throws, the Catch skips both the restore and the refresh, and ProductName keeps
            ' the selected key.
            m_objLicenceManager.ProductName = m_strProduct
            m_objLicenceManager.AddUpgradeLicence(LicenceViewerTask.ModifyLicence.ToString)
            m_objLicenceManager.ProductName = strLicenceTop
            RefreshLists()
        Catch ex As Exception
        End Try
    End Sub

    'Handling the renewal button events
    Private Sub cmdRenewLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenewLicence.Click
        Dim strLicenceTop As String

        Try
            strLicenceTop = m_objLicenceManager.ProductName
            ' Same swap-and-restore as modify: if RenewLicence throws, ProductName stays set to
            ' the selected key.
            m_objLicenceManager.ProductName = m_strProduct
            m_objLicenceManager.RenewLicence(LicenceViewerTask.RenewLicence.ToString)
            m_objLicenceManager.ProductName = strLicenceTop
            RefreshLists()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the manager that every handler uses and sets the button tooltips.
    ''' </summary>
    Private Sub InitializeCustom(ByVal objLicMan As clsLicenceManager)
        'Set up form attributes
        m_objLicenceManager = objLicMan

        'Tooltips
        m_ttToolTip.SetToolTip(Me.cmdChangeLicenceStore, "Browse to another licence")
        m_ttToolTip.SetToolTip(Me.cmdNewLicence, "Create a new licence")
        m_ttToolTip.SetToolTip(Me.cmdModifyLicence, "Modify the selected licence")
        m_ttToolTip.SetToolTip(Me.cmdRenewLicence, "Renew the selected licence")
        m_ttToolTip.SetToolTip(Me.cmdRefresh, "Refresh the licence list")
        m_ttToolTip.SetToolTip(Me.cmdDetails, "View the details of the selected licence")
        m_ttToolTip.SetToolTip(Me.cmdClose, "Close the Licence Viewer")
    End Sub

    'Populate the form with licences and reselect the previously selected licence.
    Private Sub PopulateLicences()
        Dim i As Short
        Dim strLicenceName As String = ""
        Dim strSelLicName As String = ""
        Dim oLicence As clsLicence
        Try
            ' With no store path the existing rows are left untouched.
            If m_objLicenceManager.GetPathToLicenceStoreFile = "" Then Exit Sub
            txtLicenceStoreFile.Text = m_objLicenceManager.GetPathToLicenceStoreFile
            ' The first column text of the selection is saved because Items.Clear drops the
            ' selection.
            If lvLicences.SelectedItems.Count <> 0 Then
                strSelLicName = lvLicences.SelectedItems(0).Text
            End If
            lvLicences.Items.Clear()
            For i = 1 To m_colLicences.Count()
                strLicenceName = m_colLicences.Item(i)
                oLicence = m_objLicenceManager.GetLicenceDetails(strLicenceName, False, False)
                ' The columns are ProductID, ServiceLevel, Seats, tokens in use and expiry. The
                ' first two make up the selection key.
                Dim myItem As ListViewItem = lvLicences.Items.Add(oLicence.ProductID)
                myItem.SubItems.Add(oLicence.ServiceLevel)
                myItem.SubItems.Add(oLicence.Seats)
                myItem.SubItems.Add(m_objLicenceManager.LicenceTokensInUse(strLicenceName))
                myItem.SubItems.Add(oLicence.ExpiryDate)
            Next
            If Not (strSelLicName Is Nothing) Then
                ' Every row whose first column equals the saved text is selected again, which
                ' raises SelectedIndexChanged and repopulates the detail pane.
                For i = 0 To (lvLicences.Items.Count - 1)
                    If strSelLicName = lvLicences.Items.Item(i).Text() Then
                        lvLicences.Items(i).Selected = True
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PopulateDetails()
        Dim oLicence As clsLicence
        Dim strStandalone As String = ""

        Try
            ' In VB, comparing a String with Nothing treats Nothing as "", so an empty key and a
            ' Nothing key both take the clearing branch.
            If m_strProduct <> Nothing Then
                oLicence = m_objLicenceManager.GetLicenceDetails(m_strProduct, False, False)
                txtProduct.Text = oLicence.ProductID
                ' The suffix is added only for the two known flag values; any other value shows
                ' the seats with no suffix.
                If oLicence.IsStandalone = STR_TRUE Then
                    strStandalone = " (" & STR_STANDALONE & ")"
                ElseIf oLicence.IsStandalone = STR_FALSE Then
                    strStandalone = " (" & STR_NETWORK & ")"
                End If

                txtSeats.Text = oLicence.Seats & strStandalone
                txtExpiryDate.Text = oLicence.ExpiryDate
                txtInstallDate.Text = oLicence.InceptionDate
                txtPathToFile.Text = oLicence.PathToLicence
                txtDateLastUsed.Text = oLicence.DateLastUsed
                txtServiceLevel.Text = oLicence.ServiceLevel

                m_colLicenceTokens = m_objLicenceManager.GetAllLicenceTokenNames(m_strProduct)

                lvTokens.Items.Clear()

                If Not m_colLicenceTokens Is Nothing Then
                    ' The token list was already cleared above, so leaving early with no tokens
                    ' shows an empty list.
                    If m_colLicenceTokens.Count < 1 Then Exit Sub
                    Dim i As Short

                    Dim oToken As clsLicenceToken
                    Dim strUserID As String

                    For i = 1 To m_colLicenceTokens.Count
                        ' Each token name is used as a user ID to fetch that token's details. Each
                        ' row shows the user and the check-out time.
                        strUserID = m_colLicenceTokens.Item(i).ToString()
                        oToken = m_objLicenceManager.GetLicenceTokenDetails(m_strProduct, strUserID)
                        lvTokens.Items.Add(oToken.UserID).SubItems.Add(oToken.TimeCheckedOut.ToString)
                    Next
                End If
            Else
                ' With no selection, every detail field and the token list are emptied.
                txtProduct.Text = ""
                txtSeats.Text = ""
                txtExpiryDate.Text = ""
                txtInstallDate.Text = ""
                txtPathToFile.Text = ""
                txtDateLastUsed.Text = ""
                txtServiceLevel.Text = ""

                lvTokens.Items.Clear()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The list is rebuilt from the names loaded on the previous call before the store is reopened
    ''' and the names reloaded. Names added since then first appear on the next refresh, which the
    ''' timer triggers within 3 seconds.
    ''' </summary>
    Private Sub RefreshLists()
        Call PopulateLicences()
        m_objLicenceManager.OpenLicenceStoreFile()
        m_colLicences = m_objLicenceManager.GetAllLicenceNames
        Call PopulateDetails()
    End Sub
#End Region 
End Class
