Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class LicenceTests

    ' The start-up check as frmMain.IsLicensed makes it.
    Private Shared Function RequestAsAtStartUp() As clsLicenceToken
        Dim lm As New clsLicenceManager(clsLicenceManager.Product.ContractAdministrator)
        lm.IsWarningCheckBoxTicked = False
        Return lm.RequestLicenceToken(LicenceScene.PRODUCT, False)
    End Function

    <Fact>
    Public Sub StartUpCheck_NoStore_OpensTheWizard_AndCancelIsRefused()
        ' With no store written and no settings file beside the executable, the manager finds no
        ' licence and opens the wizard. This driver has no script, so it clicks Cancel, and the
        ' request returns Nothing.
        Using scene As New LicenceScene, driver As New FormDriver
            Assert.Null(RequestAsAtStartUp())
            Assert.Contains("frmLicenceWizard", driver.FormsSeen)
        End Using
    End Sub

    <Fact>
    Public Sub StartUpCheck_StoreWithExpiredLicence_IsRefused_AndTheViewerListsIt()
        Using scene As New LicenceScene, driver As New FormDriver
            Dim lic As clsLicence = scene.NewLicence()
            ' The date is three days back, in the dd/MM/yyyy HH:mm:ss form that NewLicence uses
            ' under the en-GB culture the scene sets.
            lic.ExpiryDate = Date.Now.AddDays(-3).ToString("dd/MM/yyyy HH:mm:ss")
            scene.WriteStore(lic)

            Assert.Null(RequestAsAtStartUp())
            Assert.Contains("frmLicenceMsgBox", driver.FormsSeen)   ' "has expired ... renew now?" answered No

            ' A second manager reads the store through the settings file that WriteStore left. The
            ' viewer's columns are checked by index: 0 is the product, 1 is the service level and
            ' 4 is the expiry text exactly as stored.
            Using viewer As New frmLicenceViewer(New clsLicenceManager(clsLicenceManager.Product.ContractAdministrator))
                viewer.Show()
                Application.DoEvents()
                Dim items = CType(FormDriver.FindControl(viewer, "lvLicences"), ListView).Items
                Assert.Equal(1, items.Count)
                Assert.Equal("ContractAdministrator", items(0).Text)
                Assert.Equal("Standard", items(0).SubItems(1).Text)
                Assert.Equal(lic.ExpiryDate, items(0).SubItems(4).Text)
                viewer.Close()
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub StartUpCheck_AllSeatsInUse_IsRefused()
        Using scene As New LicenceScene, driver As New FormDriver
            ' NewLicence gives Seats = 1, so a single token with UsageCount 1 held by any other id
            ' fills the store.
            scene.WriteStore(scene.NewLicence())   ' one seat
            ' another user on another machine holds it, polled just now
            Dim store As New clsLicenceStore
            ' A separate store object opens the same file and loads the product's licence. It then
            ' writes a token under a different user id, so the seat looks taken from elsewhere.
            store.OpenStore(scene.StorePath)
            store.GetLicenceFromStore(LicenceScene.PRODUCT)
            Dim other As New clsLicenceToken
            other.Init(LicenceScene.PRODUCT, "someone-elseA1B2C3D4")
            other.UsageCount = 1
            Assert.True(store.SetLicenceTokenInStore(LicenceScene.PRODUCT, other, "someone-elseA1B2C3D4"))

            ' The single seat is already counted, so the start-up request is refused with a
            ' message box, which the driver records and closes.
            Assert.Null(RequestAsAtStartUp())
            Assert.Contains("All seats are in use", driver.AllMessages())
        End Using
    End Sub

    <Fact>
    Public Sub LicenceRules_Expiry_Warning_ClockRollback_MachineBinding_Region()
        Using scene As New LicenceScene
            Dim lm As New clsLicenceManager(clsLicenceManager.Product.ContractAdministrator)
            lm.ProductName = LicenceScene.PRODUCT
            ' The settings name the scene's own folder, directory and file. Each licence from
            ' NewLicence carries the same three parts, so only the field a case changes can make
            ' it fail.
            Dim settings As New clsLicenceManagerSettings With {.LicenceFileDrive = scene.Root, .LicenceFileDirectory = "Licences", .LicenceFileName = "LicStore.gzd"}
            settings.Product = lm.GetProduct("ContractAdministrator")
            ' The settings are set through reflection on the non-public member, so no settings
            ' file is read for these cases.
            GetType(clsLicenceManager).GetProperty("m_objLicenceManagerSettings", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(lm, settings)   ' a WithEvents field
            ' Each case builds a fresh one-year licence, applies one change and calls the private
            ' AuthenticateLicence directly. The result comes back boxed, which is why CBool is
            ' needed.
            Dim authenticate = Function(change As Action(Of clsLicence), driver As FormDriver) As Boolean
                                   Dim lic As clsLicence = scene.NewLicence()
                                   change(lic)
                                   Return CBool(GetType(clsLicenceManager).GetMethod("AuthenticateLicence", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(lm, {lic}))
                               End Function
            ' For example, inDays(10) is the current time plus ten days, formatted as the expiry
            ' fields are stored.
            Dim inDays = Function(d As Integer) Date.Now.AddDays(d).ToString("dd/MM/yyyy HH:mm:ss")

            Using driver As New FormDriver   ' a good licence for this machine passes, with no message
                Assert.True(authenticate(Sub(l) l.Seats = 5, driver))
                Assert.Empty(driver.FormsSeen)
            End Using
            Using driver As New FormDriver   ' expired: the renew box, declined
                Assert.False(authenticate(Sub(l) l.ExpiryDate = inDays(-1), driver))
                Assert.Contains("frmLicenceMsgBox", driver.FormsSeen)
            End Using
            Using driver As New FormDriver   ' ten days left: a warning that does not block
                ' The warning box is answered No by the driver, yet AuthenticateLicence still
                ' returns True.
                Assert.True(authenticate(Sub(l) l.ExpiryDate = inDays(10), driver))
                Assert.Contains("frmLicenceMsgBox", driver.FormsSeen)
            End Using
            Using driver As New FormDriver   ' last used an hour ahead of the clock
                ' DateLastUsed is set one hour after Date.Now, so the licence was last used later
                ' than the current clock shows.
                Assert.False(authenticate(Sub(l) l.DateLastUsed = Date.Now.AddHours(1).ToString("dd/MM/yyyy HH:mm:ss"), driver))
                Assert.Contains("rolled back", driver.AllMessages())
            End Using
            Using driver As New FormDriver   ' installed on another machine
                ' The id differs from what ReturnHostComputerId gives for StorePath, which is the
                ' value NewLicence stores.
                Assert.False(authenticate(Sub(l) l.HostComputerID = "0BADF00D", driver))
                Assert.Contains("not stored on the machine", driver.AllMessages())
            End Using
            Using driver As New FormDriver   ' moved to another folder
                Assert.False(authenticate(Sub(l) l.LicenceFileDirectory = "Elsewhere", driver))
                Assert.Contains("not stored in the directory", driver.AllMessages())
            End Using
            Using driver As New FormDriver   ' regional settings other than English (UK)
                ' This culture change outlives the block. LicenceScene.Dispose restores the
                ' culture it saved before switching to en-GB.
                Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
                Assert.Null(New clsLicenceManager(clsLicenceManager.Product.ContractAdministrator).RequestLicenceToken(LicenceScene.PRODUCT, False))
                Assert.Contains("English (UK)", driver.AllMessages())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Wizard_NewLicence_ShowsTheRequestCodeOnPage3_AndRefusesAWrongUnlockCode()
        Dim requestCode As String = Nothing
        Dim stepNo As Integer = 0
        ' The driver calls the script once per handled tick. Returning True means it acted.
        ' Returning False leaves the form to the driver, which clicks Cancel on the wizard.
        Dim script = Function(f As Form) As Boolean
                         If TypeOf f IsNot frmLicenceWizard OrElse stepNo > 3 Then Return False   ' then the driver cancels
                         ' If page 3 is not visible yet at step 2, the driver cancels the wizard,
                         ' stepNo stays at 2 and the count check below fails.
                         If stepNo = 2 AndAlso Not FormDriver.FindControl(f, "WizardPage3").Visible Then Return False
                         Select Case stepNo
                             Case 0, 1   ' page 1: New licence (the default); page 2: the default store location; Next
                                 FormDriver.ClickButton(f, "Next >")
                             Case 2      ' page 3: the request code is shown; try a wrong unlock code
                                 requestCode = FormDriver.FindControl(f, "txtLicCode").Text
                                 ' This unlock code is one the test expects the wizard to reject.
                                 FormDriver.FindControl(f, "txtUnlockCode").Text = "1234-5678-9ABCD0"
                                 FormDriver.ClickButton(f, "Unlock")
                             Case 3      ' Finish is refused while not unlocked
                                 ' Finish raises a message box, which the driver records and
                                 ' closes. On the next tick stepNo is 4, so the script returns
                                 ' False and the driver cancels.
                                 FormDriver.ClickButton(f, "Finish")
                         End Select
                         stepNo += 1
                         Return True
                     End Function
        Using scene As New LicenceScene, driver As New FormDriver(script)
            Assert.Null(RequestAsAtStartUp())   ' no store set: the first-licence wizard, then Cancel
            ' Four actions ran: Next, Next, Unlock and Finish.
            Assert.Equal(4, stepNo)
            ' The request code must be two groups of eight upper-case hexadecimal digits joined by
            ' a hyphen.
            Assert.Matches(New Regex("^[0-9A-F]{8}-[0-9A-F]{8}$"), requestCode)
            Assert.Contains("unlock code provided is not correct", driver.AllMessages())
            Assert.Contains("press unlock first", driver.AllMessages())
            ' nothing a start could use: no store at the default location, no settings file, no registry key
            Assert.Equal({"~QUAVOVEXLicMan.tmp"}, Directory.GetFiles(scene.DefaultStoreFolder).Select(AddressOf Path.GetFileName))
            Assert.False(File.Exists(scene.SettingsFile))
            Assert.Null(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\QUAVABEX Ltd.\LicenceManager"))
        End Using
    End Sub

    <Fact>
    Public Sub Viewer_WithNoStore_SaysALicenceMustBeSetUp_AndCloses()
        Using scene As New LicenceScene, driver As New FormDriver
            Using viewer As New frmLicenceViewer(New clsLicenceManager(clsLicenceManager.Product.ContractAdministrator))
                ' ShowDialog returns once the viewer closes itself after the message, which the
                ' driver has already answered.
                viewer.ShowDialog()
            End Using
            Assert.Contains("You must locate or set up a valid licence", driver.AllMessages())
        End Using
    End Sub
End Class
