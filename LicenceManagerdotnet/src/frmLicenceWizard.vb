Public Class frmLicenceWizard
    Inherits System.Windows.Forms.Form

    ' Some declarations
    Public Event LoadWizardPage2()

    Private m_bIsNew As Boolean = True	' Defaults to new.
    Private m_bIsScheduler As Boolean = False
    Private m_strProduct As String
    Private m_objLicence As clsLicence
    Private m_objLicenceManagerSettingsCopy As clsLicenceManagerSettings
    Private m_activeColor As Color = Color.LightSteelBlue
    Private m_inactiveColor As Color = Color.LightGray

    Private m_bFirstNewLic As Boolean = False
    Private m_bNewLic As Boolean = False
    Private m_bModifyLic As Boolean = False
    Private m_bRenewLic As Boolean = False

    Private m_strRequestCode As String

    ' This is to check incase a licence has previously been installed for this product
    Private m_productList As ListView

    Private m_bUnlocked As Boolean = False

#Region "Constructor(s)"
    ' ****************************************************************************************
    '       METHOD:             New
    '
    '       DESCRIPTION:        Default constructor
    '
    '       PARAMETERS:         
    '
    '       RETURNS:            
    '
    '       NOTES:              20-09-2004 - Created
    '
    ' *****************************************************************************************
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ' ****************************************************************************************
    '       METHOD:             New
    '
    '       DESCRIPTION:        Constructor that can be passed a clsLicence on intanciation
    '
    '       PARAMETERS:         
    '
    '       RETURNS:            
    '
    '       NOTES:              20-09-2004 - Created
    '
    ' *****************************************************************************************
    Public Sub New(ByVal objLicence As clsLicence)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_objLicence = objLicence
    End Sub

    ' ****************************************************************************************
    '       METHOD:             New
    '
    '       DESCRIPTION:        Constructor that can be passed the list of installed products
    '
    '       PARAMETERS:         
    '
    '       RETURNS:            
    '
    '       NOTES:              08-10-2004 - Created
    '
    ' *****************************************************************************************
    Public Sub New(ByVal productList As ListView)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        m_productList = productList
    End Sub
#End Region

#Region "Properties"
    Public Property RequestCode() As String
        Get
            Return m_strRequestCode
        End Get
        Set(ByVal Value As String)
            m_strRequestCode = Value
        End Set
    End Property

    Public Property FirstNewLic() As Boolean
        Get
            Return m_bFirstNewLic
        End Get
        Set(ByVal Value As Boolean)
            m_bFirstNewLic = Value
        End Set
    End Property

    Public Property NewLic() As Boolean
        Get
            Return m_bNewLic
        End Get
        Set(ByVal Value As Boolean)
            m_bNewLic = Value
        End Set
    End Property

    Public Property ModifyLic() As Boolean
        Get
            Return m_bModifyLic
        End Get
        Set(ByVal Value As Boolean)
            m_bModifyLic = Value
        End Set
    End Property

    Public Property RenewLic() As Boolean
        Get
            Return m_bRenewLic
        End Get
        Set(ByVal Value As Boolean)
            m_bRenewLic = Value
        End Set
    End Property

    Public Property Product() As String
        Get
            Return m_strProduct
        End Get
        Set(ByVal Value As String)
            m_strProduct = Value
        End Set
    End Property

    Public WriteOnly Property IsScheduler() As Boolean
        Set(ByVal Value As Boolean)
            m_bIsScheduler = Value
        End Set
    End Property

    Public Property IsNew() As Boolean
        Get
            Return m_bIsNew
        End Get
        Set(ByVal Value As Boolean)
            m_bIsNew = Value
        End Set
    End Property

    Public Property LicenceManagerSettingsCopy() As clsLicenceManagerSettings
        Get
            Return m_objLicenceManagerSettingsCopy
        End Get
        Set(ByVal Value As clsLicenceManagerSettings)
            m_objLicenceManagerSettingsCopy = Value
        End Set
    End Property

    Public Property Licence() As clsLicence
        Get
            Return m_objLicence
        End Get
        Set(ByVal Value As clsLicence)
            m_objLicence = Value
        End Set
    End Property

#End Region

#Region "Event Handlers"
    ' ****************************************************************************************
    '       EVENT HANDLER:      cmdBrowse_Click
    '
    '       PARAMETERS:         sender As system.object
    '                           e As System.EventArgs
    '
    '       NOTES:              18-01-2007 - New LicenceStore File dialog
    ' *****************************************************************************************
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim strFileName As String
        With SaveFileDialog
            .Filter = "Licence Store (*" & STR_LICSTORE_EXTENSION & ")|*" & STR_LICSTORE_EXTENSION
            .FileName = "LicStore" & STR_LICSTORE_EXTENSION
            If Not (m_objLicenceManagerSettingsCopy Is Nothing) Then
                .InitialDirectory = m_objLicenceManagerSettingsCopy.LicenceFilePath
            End If
            If .ShowDialog = DialogResult.OK Then
                strFileName = .FileName
                ' Feed that to the main LicenceManagerSettings object
                m_objLicenceManagerSettingsCopy.ParseLicenceFilePath(strFileName)
                ' Get this back into our textbox as we use it for logic
                txtLocation.Text = m_objLicenceManagerSettingsCopy.LicenceFilePath
            End If
        End With
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      frmLicWiz_Load
    '
    '       PARAMETERS:         sender as System.Object
    '                           e as system.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              20-09-2004 - Created
    '                           08-10-2004 - We now know what product we're dealing with.
    '
    ' *****************************************************************************************
    Private Sub frmLicWiz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Make up the lblSubscriptionMessage for our prods
        lblSubscriptionMessage.Text = "This Product is a subscription service and is protected against unauthorised usage." & vbCrLf & vbCrLf & _
                "To obtain a Licence to use this Product please ring QUAVOVEX Customer Centre between 9am and 5pm Monday to Friday on 0100 000 0000." & vbCrLf & vbCrLf & _
                "Select ""new"" to continue the Software Security Wizard - you will then be given the opportunity to obtain a new licence." & vbCrLf & vbCrLf & _
                "Alternatively, if your organisation has already obtained a licence, select ""Existing"" to use that one."
        lblLocationOfLicenceFile.Text = "Please select a location for the LicenceStore file." & vbCrLf & _
                "This file should have read and write permissions for" & vbCrLf & _
                "all users of this software." & vbCrLf & vbCrLf

        lblUnlockText.Text = "Please ring QUAVOVEX Customer Centre between 9am" & vbCrLf & _
                "and 5pm Monday to Friday on 0100 000 0000." & vbCrLf & vbCrLf & _
                "They will ask you for the Request Code" & vbCrLf & _
                "shown below." & vbCrLf & vbCrLf & _
                "They will then provide you with a Licence Unlock Code" & vbCrLf & _
                "which you should enter below. Activate the code" & vbCrLf & _
                "by pressing the Unlock button"

        ' Check to see if we're dealing with DefinIT and change a few things if so
        If (Not m_objLicenceManagerSettingsCopy Is Nothing) Then
            If (Not m_objLicenceManagerSettingsCopy.Product Is Nothing) Then
                If (m_objLicenceManagerSettingsCopy.Product.RegProductName.Contains("DefinIT")) Then
                    lblSubscriptionMessage.Text = "This Product is a subscription service and is protected against unauthorised usage." & vbCrLf & vbCrLf & _
                                    "To obtain a Licence to use this Product you must contact BRIROVIO Bookshops Customer Centre." & vbCrLf & vbCrLf & _
                                    "Select ""new"" to continue the Software Security Wizard - you will then be given the opportunity to obtain a new licence." & vbCrLf & vbCrLf & _
                                    "Alternatively, if your organisation has already obtained a licence, select ""Existing"" to use that one."

                    lblUnlockText.Text = "Please ring BRIROVIO Bookshops Customer Centre between" & vbCrLf & _
                    "9am and 5pm Monday to Friday on 0100 000 0001." & vbCrLf & vbCrLf & _
                    "They will ask you for the Request Code" & vbCrLf & _
                    "shown below." & vbCrLf & vbCrLf & _
                    "They will then provide you with a Licence Unlock Code" & vbCrLf & _
                    "which you should enter below. Activate the code" & vbCrLf & _
                    "by pressing the Unlock button"
                End If
            End If
        End If
        ' Check for an activated licence.
        If Not m_bFirstNewLic Then
            If m_bNewLic Then
                ' Remove the first page or you won't see it.
                If Wizard1.Pages.Contains(WizardPage1) Then
                    Wizard1.Pages.Remove(WizardPage1)
                End If
                WizardPage2.BackButtonVisible = False
            Else
                ' Check whether our licence has already expired.
                Dim iDaysToExpiry As Int16 = CShort(DateDiff(DateInterval.Day, CDate(myNow()), CDate(Licence.ExpiryDate)))

                ' If we have NO days left on the licence, give the option to
                ' replace it.
                If iDaysToExpiry <= 0 Then
                    ' Do we want them to have the opportunity to Create another new licence..?

                    If Wizard1.Pages.Contains(WizardPage1) Then
                        Wizard1.Pages.Remove(WizardPage1)
                    End If

                    If Wizard1.Pages.Contains(WizardPage2) Then
                        Wizard1.Pages.Remove(WizardPage2)
                    End If

                    ' Clearly not...
                    WizardPage3.BackButtonVisible = False
                ElseIf (iDaysToExpiry > 0 And m_bModifyLic = True) Then
                    If Wizard1.Pages.Contains(WizardPage1) Then
                        Wizard1.Pages.Remove(WizardPage1)
                    End If

                    If Wizard1.Pages.Contains(WizardPage2) Then
                        Wizard1.Pages.Remove(WizardPage2)
                    End If

                    ' Clearly not...
                    WizardPage3.BackButtonVisible = False
                ElseIf (iDaysToExpiry <= 0 And m_bRenewLic = True) Then
                    If Wizard1.Pages.Contains(WizardPage1) Then
                        Wizard1.Pages.Remove(WizardPage1)
                    End If

                    If Wizard1.Pages.Contains(WizardPage2) Then
                        Wizard1.Pages.Remove(WizardPage2)
                    End If

                    ' Clearly not...
                    WizardPage3.BackButtonVisible = False
                Else
                    If Not Wizard1.Pages.Contains(WizardPage1) Then
                        Wizard1.Pages.Add(WizardPage1)
                    End If
                    If Not Wizard1.Pages.Contains(WizardPage2) Then
                        Wizard1.Pages.Add(WizardPage2)
                    End If
                End If
            End If
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      cmdUnlock_Click
    '
    '       PARAMETERS:         sender As System.Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub cmdUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnlock.Click
        m_bUnlocked = DoUnlock()

        Dim i As Integer = 0
        Dim bExists As Boolean = False

        ' ... and we are genuinely unlocked...
        If m_bUnlocked = True Then
            ' Have we previously had a licence for this product.
            If (Not m_productList Is Nothing) Then
                If (m_productList.Items.Count > 0) Then
                    For i = 0 To m_productList.Items.Count - 1
                        If m_productList.Items(i).Text = m_objLicence.ProductID Then
                            ' Certainly have done...
                            bExists = True
                            Exit For
                        End If
                    Next i
                End If
            End If
        End If

        If m_bNewLic And bExists = True Then
            If IO.File.Exists(txtLocation.Text) Then
                MessageBox.Show("Path already contains the licence file for " & m_objLicence.ProductID & vbCrLf & "Please select different location for the new licence store.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Wizard1.SelectedIndex = 0
                Exit Sub
            ElseIf chkBackup.Checked = True Then
                If IO.File.Exists(txtBackupFile.Text) Then
                    MessageBox.Show("Backup Path already contains the backup licence file for " & m_objLicence.ProductID & vbCrLf & "Please select different backup location for the new licence store.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Wizard1.SelectedIndex = 0
                    Exit Sub
                End If
            End If
        End If

        If m_bUnlocked Then
            MessageBox.Show("Thank you, unlock code accepted." & vbCrLf & "Please click Finish to continue.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' so we can press the Finish button at last!
            WizardPage3.FinishButtonEnabled = CType(0, ActiproSoftware.Wizard.WizardButtonEnabledDefault)
        Else
            MessageBox.Show("The unlock code provided is not correct.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      radNew_CheckedChanged
    '
    '       PARAMETERS:         sender As System.Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '                           
    ' *****************************************************************************************
    Private Sub radNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNew.CheckedChanged
        If radNew.Checked Then
            radExisting.Checked = False
            m_bIsNew = True
        Else
            radExisting.Checked = True
            m_bIsNew = False
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      radExisting_CheckedChanged
    '
    '       PARAMETERS:         sender As System.Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '                           
    ' *****************************************************************************************
    Private Sub radExisting_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radExisting.CheckedChanged
        If radExisting.Checked Then
            radNew.Checked = False
            m_bIsNew = False
        Else
            radNew.Checked = True
            m_bIsNew = True
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      chkBackup_CheckedChanged
    '
    '       PARAMETERS:         sender as System.Object, e as System.EventArgs)
    '
    '       NOTES:              03-01-2007 - Created
    '                           
    ' *****************************************************************************************
    Private Sub chkBackup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBackup.CheckedChanged
        If chkBackup.Checked Then
            txtBackupFile.Enabled = True
            cmdBrowseBackup.Enabled = True
            cmdBrowseBackup.BackColor = m_activeColor
        Else
            If chkBackup.Checked = False Then
                txtBackupFile.Enabled = False
                cmdBrowseBackup.Enabled = False
                cmdBrowseBackup.BackColor = m_inactiveColor
            End If
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      cmdBrowseBackup_Click
    '
    '       PARAMETERS:         sender as System.Object, e as System.EventArgs)
    '
    '       RETURNS:                                                    
    '
    '       NOTES:              03-01-2007 - Created
    '                           
    ' *****************************************************************************************
    Private Sub cmdBrowseBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseBackup.Click
        m_objLicenceManagerSettingsCopy.SelectLicenceFileBackup("Licence Backup Location")
        If m_objLicenceManagerSettingsCopy.BackupPath <> "" Then
            txtBackupFile.Text = m_objLicenceManagerSettingsCopy.BackupPath
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage1_Load
    '
    '       PARAMETERS:         sender As Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage1.Load
        ' Set "new" as the preferred default option.
        radNew.Checked = True
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage1_NextButtonClick
    '
    '       PARAMETERS:         sender As Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage1_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage1.NextButtonClick
        If m_bIsNew Then
            ' Set the title since we're past page 1.
            WizardPage2.PageCaption = "New Licence"
            WizardPage2.PageDescription = "Select a location for your new licence."
            Exit Sub
        End If

        e.Cancel = True

        If m_objLicenceManagerSettingsCopy.SelectLicenceFile("Select LicenceStore File to Use...") = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage2_Load
    '
    '       PARAMETERS:         sender As Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage2.Load
        ' 03JAN2007 Enable/disable backup file checkbox, textbox and button
        txtBackupFile.Enabled = True
        cmdBrowseBackup.Enabled = True
        cmdBrowseBackup.BackColor = m_activeColor

        ' 21JUL2005 We need the application path so that we can set the default licence
        ' and backup file directories correctly.
        Dim strFolder As String
        Dim iStartPos As Integer = 0
        Dim iLastBackslashPos As Integer = 0
        Dim i As Integer

        For i = 0 To System.Reflection.Assembly.GetExecutingAssembly.Location.Length - 1
            iStartPos = System.Reflection.Assembly.GetExecutingAssembly.Location.IndexOf(IO.Path.DirectorySeparatorChar, i)
            If iStartPos < 0 Then
                Exit For
            Else
                i = iStartPos
                iLastBackslashPos = iStartPos
            End If
        Next i
        strFolder = System.Reflection.Assembly.GetExecutingAssembly.Location.Remove(iLastBackslashPos + 1, System.Reflection.Assembly.GetExecutingAssembly.Location.Length - iLastBackslashPos - 1)

        If m_bFirstNewLic Then
            strFolder = strFolder.TrimEnd(New Char() {"\"c, "/"c}) & "\Licences\LicStore" & STR_LICSTORE_EXTENSION
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFolder))   ' the Licences folder an install makes beside the program
            m_objLicenceManagerSettingsCopy.ParseLicenceFilePath(strFolder)
            ' Get this back into our textbox as we use it for logic
            txtLocation.Text = m_objLicenceManagerSettingsCopy.LicenceFilePath

            ' Set the backup file
            m_objLicenceManagerSettingsCopy.BackupPath = m_objLicenceManagerSettingsCopy.LicenceFileDrive & "\" & m_objLicenceManagerSettingsCopy.LicenceFileDirectory & "\Backup of " & m_objLicenceManagerSettingsCopy.LicenceFileName
            txtBackupFile.Text = m_objLicenceManagerSettingsCopy.BackupPath
        Else
            ' 10SEP2007 Show licence location and backup file
            txtLocation.Text = m_objLicenceManagerSettingsCopy.LicenceFilePath

            txtBackupFile.Text = m_objLicenceManagerSettingsCopy.BackupPath
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage2_NextButtonClick
    '
    '       PARAMETERS:         sender As Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage2_NextButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage2.NextButtonClick
        ' Check for valid location for licence...
        If (txtLocation.Text = "") Then
            ' You did not pick anything...
            MessageBox.Show("Please select a valid location for the licence store.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Exit Sub
        End If
        ' Screen out if this is a removable drive.
        If (IsRemovableDrive(m_objLicenceManagerSettingsCopy.LicenceFileDrive)) Then
            MessageBox.Show("The location: '" & m_objLicenceManagerSettingsCopy.LicenceFilePath & "' appears to be a removable drive." & vbCrLf & "You cannot have a licence store on a removable drive." & vbCrLf & vbCrLf & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            e.Cancel = True
            Exit Sub
        End If
        If (HardDriveSerial(m_objLicenceManagerSettingsCopy.LicenceFilePath) = "") Then
            e.Cancel = True
            Exit Sub
        End If
        ' Check for valid location for backup licence
        If chkBackup.Checked = True Then
            If (txtBackupFile.Text = "") Then
                ' You did not pick anything...
                MessageBox.Show("Please select a valid location for the backup licence store.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Generate the licence Request Code
        Dim objUtils As New clsLicenceUtils
        txtLicCode.Text = objUtils.GenerateLicenceRequestCode(m_objLicenceManagerSettingsCopy.LicenceFilePath)

        If m_bIsScheduler = True Then
            txtLicCode.Text = txtLicCode.Text & "-E"
        End If

        'Allow the Finish button to be pressed
        WizardPage3.FinishButtonEnabled = CType(1, ActiproSoftware.Wizard.WizardButtonEnabledDefault)
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage3_Load
    '
    '       PARAMETERS:         sender As Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage3.Load
        cmdUnlock.Focus()
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage3_FinishButtonClick
    '
    '       PARAMETERS:         sender as system.object
    '                           e as system.eventargs
    '
    '       RETURNS:            
    '
    '       NOTES:              20-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage3_FinishButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage3.FinishButtonClick
        ' User should have had to have pressed the unlock button to get here.
        If m_bUnlocked Then
            Me.DialogResult = DialogResult.OK

            ' Set the BackupPath to empty in the settings if the user doesn't want a backup.
            If chkBackup.Checked = False And (m_bNewLic Or m_bFirstNewLic) Then
                m_objLicenceManagerSettingsCopy.BackupPath = ""
            End If
            Me.Close()
        Else
            ' They have failed to activate the licence...
            MessageBox.Show("Please enter an unlock code and press unlock first.", "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage3_BackButtonClick
    '
    '       PARAMETERS:         sender As Object, e As System.EventArgs
    '
    '       RETURNS:            
    '
    '       NOTES:              17-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage3_BackButtonClick(ByVal sender As Object, ByVal e As ActiproSoftware.Wizard.WizardPageCancelEventArgs) Handles WizardPage3.BackButtonClick
        ' Make sure user does not try and have unlocked it and gone back...
        m_bUnlocked = False
    End Sub

    ' ****************************************************************************************
    '       EVENT HANDLER:      WizardPage3_CancelButtonClick
    '
    '       PARAMETERS:         sender as system.object
    '                           e as system.eventargs
    '
    '       RETURNS:            
    '
    '       NOTES:              20-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Sub WizardPage3_CancelButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles WizardPage3.CancelButtonClick
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Protected Methods"
    ' ****************************************************************************************
    '       METHOD:             DoUnlock
    '
    '       DESCRIPTION:        Handles the user input process
    '       
    '       PARAMETERS:         
    '
    '       RETURNS:            Boolean
    '
    '       NOTES:              20-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Function DoUnlock() As Boolean
        Dim strLicCode As String
        strLicCode = UCase(txtUnlockCode.Text)

        m_objLicence = UnscrambleLicenceCode(strLicCode)
        If (Not m_objLicence Is Nothing) Then
            Return True
        Else
            Return False
        End If
    End Function

#End Region

#Region "Private Methods"
    Public Function CompareChecksum(ByRef str_Renamed As String) As Boolean
        ' ****************************************************************************************
        '       METHOD:             CompareChecksum
        '
        '       DESCRIPTION:        Generate a Checksum of all the HEX values in our Licence
        '
        '       PARAMETERS:         str_Renamed:String
        '                           
        '       RETURNS:            
        '
        '       NOTES:              12-03-2004 - Created
        '
        ' *****************************************************************************************
        Dim bReturn As Boolean = False
        Dim strCheckValue As String

        strCheckValue = Microsoft.VisualBasic.Right(str_Renamed, 1)
        str_Renamed = Microsoft.VisualBasic.Left(str_Renamed, Len(str_Renamed) - 1)

        Dim objUtils As New clsLicenceUtils
        If Hex(objUtils.GenerateChecksum(str_Renamed)) = strCheckValue Then
            bReturn = True
        End If

        Return bReturn
    End Function


    ' ****************************************************************************************
    '       METHOD:             UnscrambleLicenceCode
    '
    '       DESCRIPTION:        Our main algorithm for extracting data out of a Licence
    '                           Key
    '
    '       PARAMETERS:         licenceCode (String) - Our Licence Key
    '
    '       RETURNS:            clsLicence (Class)
    '
    '       NOTES:              21-09-2004 - Created
    '
    ' *****************************************************************************************
    Private Function UnscrambleLicenceCode(ByRef licenceCode As String) As clsLicence
        ' Wrap the main algorithm here in a try-catch block just in case the
        ' destructive properties of the VB VAL function stop our algorithm
        ' completing it's processing.

        Try

            Dim licence As New clsLicence
            Dim sDataLineOne As String
            Dim sDataLineTwo As String
            Dim iIntOne As Integer ' Holds our Licence Code Data
            Dim iIntTwo As Integer ' Holds our Licence Code Data
            Dim sSerialString As String
            Dim str_Renamed As String
            Dim sTempStr As String


            sSerialString = HardDriveSerial(m_objLicenceManagerSettingsCopy.LicenceFilePath)

            ' Combine two blocks, one from each line
            sDataLineOne = Microsoft.VisualBasic.Left(licenceCode, 4) & Mid(licenceCode, 6, 4)
            str_Renamed = sDataLineOne
            ' Do Checksum 
            sDataLineTwo = Microsoft.VisualBasic.Right(licenceCode, 6)
            str_Renamed = str_Renamed & sDataLineTwo
            If CompareChecksum(str_Renamed) = False Then
                MessageBox.Show("QUAVOVEX Licence Manager reports that the unlock code entered does not match the one expected from this request code." & vbCrLf & vbCrLf & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Err.Raise(2113, "LM.LicenceManager.UnscrambleLicenceCode")
                Return Nothing
            End If

            ' Take only where it's actually the serial we want to reduce the likelihood of an error!
            sDataLineTwo = Microsoft.VisualBasic.Left(sDataLineTwo, 5)

            ' Change Hex to Variant...
            iIntOne = CInt(Val("&h" & sDataLineOne))
            iIntTwo = CInt(Val("&h" & sDataLineTwo))

            ' Now XOR back again to retrieve...
            iIntOne = CInt(iIntOne Xor CLng(Val("&h" & Microsoft.VisualBasic.Left(sSerialString, 7))))
            ' 10100000 is added to stop the number subtracted becoming a neg number
            iIntTwo = CInt(iIntTwo Xor CLng(Val("&h1000" & Microsoft.VisualBasic.Left(sSerialString, 4)))) - &H10000000


            sDataLineOne = Microsoft.VisualBasic.Right("00000000" & Hex(iIntOne), 8)
            sDataLineTwo = Hex(iIntTwo)

            With licence
                .ExpiryDate = ExtractExpiryDate(sDataLineOne, sDataLineTwo)        ' Extract and populate.
                .GracePeriod = 0            ' Grace period is fixed at 0 
                .InceptionDate = myNow()
                .DateLastUsed = myNow()
                .IsStandalone = ExtractIsStandAlone(sDataLineOne, sDataLineTwo)
                .ProductID = ExtractProductID(sDataLineOne, sDataLineTwo, CBool(.IsStandalone))
                .ServiceLevel = ExtractServiceLevel(sDataLineOne, sDataLineTwo)
                .Seats = ExtractSeats(sDataLineOne, sDataLineTwo)
                .ReminderPeriod = 30
                .PathToLicence = m_objLicenceManagerSettingsCopy.LicenceFilePath
                .LicenceFileDrive = m_objLicenceManagerSettingsCopy.LicenceFileDrive
                .LicenceFileDirectory = m_objLicenceManagerSettingsCopy.LicenceFileDirectory
                .LicenceFileName = m_objLicenceManagerSettingsCopy.LicenceFileName
                .HostComputerID = sSerialString
                .RequestCode = RequestCode
                .PathToLicenceBackup = m_objLicenceManagerSettingsCopy.BackupPath
                If m_strProduct <> licence.ProductID Then
                    If m_strProduct <> licence.ProductID & licence.ServiceLevel Then
                        Return Nothing
                    End If
                End If

                Dim inttmpduration As Int16
                inttmpduration = ExtractDuration(sDataLineOne, sDataLineTwo)
                str_Renamed = myNow()
                Dim strExpiryDate As String = .ExpiryDate
                If myMonthDiff(str_Renamed, strExpiryDate) > inttmpduration Then
                    sTempStr = vbCrLf & "is valid for " & CStr(inttmpduration) & " month(s) and expires on " & CStr(.ExpiryDate) & "."
                    MessageBox.Show("QUAVOVEX Licence Manager reports that the date on your computer" & vbCrLf & "Is " & CStr(Now) & ". However the licence you are trying to install" & sTempStr & vbCrLf & "It is likely there is a problem with the clock on your system." & vbCrLf & vbCrLf & STR_SOFTWARE_SUPPORT_MESSAGE, "QUAVOVEX Licence Manager", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Err.Raise(2998)
                    Return Nothing
                End If
            End With

            Return licence

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ' ****************************************************************************************
    '       METHOD:             ExtractDuration (Private)
    '
    '       DESCRIPTION:        Reads the duration from the 2 lines of code.
    '
    '       PARAMETERS:         strLOne (As String) - Fixed first line
    '                           strLTwo (As String) - Variable second line
    '
    '       RETURNS:            Int16
    '
    '       NOTES:              06-08-2004 - Created
    '
    ' *****************************************************************************************
    Private Function ExtractDuration(ByRef strLOne As String, ByRef strLTwo As String) As Int16
        Try
            ''****************************************************************************
            ''The information is held as follows:
            ''
            ''1. Position 1 on strLTwo = Largest digit (x16 ^ 1)
            ''2. Position 3 on strLTwo = Smallest digit (x16 ^ 0)
            ''
            ''1 digit: 0 - 15 (a hex value) o represents the number of months it is valid for.
            ''                                if = 15 then perpetual.
            ''                                if = 1 then free
            ''***************************************************************************
            ExtractDuration = CShort(Val("&h" & Microsoft.VisualBasic.Right(strLTwo, 1) & Mid(strLTwo, 4, 1)))
        Catch ex As Exception
            ' do nothing - leave the values as not-defined
        End Try

    End Function

    ' ****************************************************************************************
    '       METHOD:             ExtractProductID
    '
    '       DESCRIPTION:        Reads the product ID from the 2 lines of code.
    '
    '       PARAMETERS:         strLone (As String) - Fixed first line
    '                           strLTwo (As String) - Variable second line
    '
    '       NOTES:              06-08-2004 - Created
    '
    ' *****************************************************************************************
    Public Function ExtractProductID(ByRef strLOne As String, ByRef strLTwo As String, ByVal isStandalone As Boolean) As String
        Dim sngProductID As Int16
        Try
            sngProductID = CShort(Val("&h" & Mid(strLOne, 4, 1)))

            Select Case sngProductID
                Case 0, 8
                    Return "Scheduler"
                Case 1, 9
                    Return "ContractAdministrator"
                Case 2, 10
                    Return "QUAVOVEXPerspective"
                Case 3, 11
                    Return "DefinIT"
                Case 4, 12
                    Return "QUAVOVEXProduct5"
                Case 5, 13
                    Return "QUAVOVEXProduct6"
                Case 6, 14
                    Return "QUAVOVEXProduct7"
                Case 7, 15
                    Return "QUAVOVEXProduct8"
                Case Else
                    Return "NA"
            End Select
        Catch ex As Exception
            Return Nothing
        End Try

    End Function


    ' ****************************************************************************************
    '       METHOD:             ExtractIsStandAlone
    '
    '       DESCRIPTION:        Reads the standalone flag from the 2 lines of code.
    '
    '       PARAMETERS:         strLone (As String) - Fixed first line
    '                           strLTwo (As String) - Variable second line
    '
    '       RETURNS:            String 
    '
    '       NOTES:              06-08-2004 - Created
    '                           
    '
    ' *****************************************************************************************
    Public Function ExtractIsStandAlone(ByRef strLOne As String, ByRef strLTwo As String) As String
        Try
            If CShort(Val("&h" & Mid(strLOne, 4, 1))) < 8 Then
                Return STR_TRUE
            Else
                Return STR_FALSE
            End If

        Catch ex As Exception

        End Try
        Return "NA"
    End Function

    ' ****************************************************************************************
    '       METHOD:             ExtractServiceLevel
    '
    '       DESCRIPTION:        Reads the Service level from the 2 lines of code.
    '
    '       PARAMETERS:         strLone (As String) - Fixed first line
    '                           strLTwo (As String) - Variable second line
    '
    '       RETURNS:            String 
    '
    '       NOTES:              06-08-2004 - Created
    '
    ' *****************************************************************************************
    Private Function ExtractServiceLevel(ByRef strLOne As String, ByRef strLTwo As String) As String
        Try
            Select Case CShort(Mid(strLTwo, 3, 1))
                Case 0
                    Return "De Luxe"
                Case 1
                    Return "Standard"
                Case 2
                    Return "Basic"
                Case Else
                    Return "NA"
            End Select

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ' ****************************************************************************************
    '       METHOD:             ExtractExpiryDate
    '
    '       DESCRIPTION:        Reads the Expirydate from the 2 lines of code.
    '
    '       PARAMETERS:         strLone (As String) - Fixed first line
    '                           strLTwo (As String) - Variable second line
    '
    '       RETURNS:            String 
    '
    '       NOTES:              06-08-2004 - Created
    '
    ' *****************************************************************************************
    Private Function ExtractExpiryDate(ByRef strLOne As String, ByRef strLTwo As String) As String
        Try
            Dim strDD As String
            Dim strMM As String
            Dim strYYYY As String

            strYYYY = "20" & Microsoft.VisualBasic.Right("00" & CStr(Val("&h" & Mid(strLOne, 3, 1) & Microsoft.VisualBasic.Left(strLOne, 1))), 2)
            strMM = Microsoft.VisualBasic.Right("00" & CStr(Val("&h" & Microsoft.VisualBasic.Left(strLTwo, 1))), 2)
            strDD = Microsoft.VisualBasic.Right("00" & CStr(Val("&h" & Mid(strLOne, 5, 1) & Mid(strLOne, 2, 1))), 2)

            Return strDD & "/" & strMM & "/" & strYYYY

        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ' ****************************************************************************************
    '       METHOD:             ExtractSeats
    '
    '       DESCRIPTION:        Reads the number of seats from the 2 lines of code.
    '
    '       PARAMETERS:         strLone (As String) - Fixed first line
    '                           strLTwo (As String) - Variable second line
    '
    '       RETURNS:           
    '
    '       NOTES:              06-08-2004 - Created
    '
    ' *****************************************************************************************
    Public Function ExtractSeats(ByRef strLOne As String, ByRef strLTwo As String) As Int16
        Try
            Return CShort("&H" & Mid$(strLTwo, 2, 1) & Mid$(strLOne, 6, 1))
        Catch ex As Exception

        End Try

    End Function

    Private Sub txtLicCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLicCode.TextChanged
        RequestCode = txtLicCode.Text
    End Sub
#End Region

End Class
