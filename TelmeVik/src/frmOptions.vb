' Options dialog for editing project-store defaults (currency, serial number prefix, output
' directory, global issuer logo), the data source path kept in the current user's registry, and
' display checkboxes. Each control's change handler calls MakeDirty to set one bit in
' CurrentStatus. On OK, SaveOptions writes back only the areas whose bits are set, then raises
' UpdateIssuer, and also ChangeDataStore when the data source path actually changed. The four
' panels share one position and size, and the label for each acts as a tab that brings its panel
' forward and records the current tab for Help. LoadOptions fills the controls from the project
' store and then clears the status, because filling them fires the change handlers.
Option Compare Text
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports SynoNia
Imports Microsoft.Win32

Public Class frmOptions
#Region "Private Members and Methods"
    ''' <summary>
    ''' Set to the global palette at the end of loadTheme.
    ''' </summary>
    Private m_objCP As ColourPalette 'Colouring object
    Private m_objProjectStore As CAFProjectStore.ProjectStore 'Reference to ProjectStore
    ''' <summary>
    ''' Holds the prefix as read from the project store when LoadOptions runs, before any edit.
    ''' </summary>
    Private m_strSerialNumberPrefix As String 'Original serial number prefix
    Private m_objProject As CaltaDor.ProjectType
    ''' <summary>
    ''' Records which tab is in front; each Setup...Panel method sets it and cmdHelp_Click reads it
    ''' to pick the help page.
    ''' </summary>
    Private m_enuWhichTab As OptionsTabs

    ''' <summary>
    ''' Bit set of FormStatus flags; Clean (0) means SaveOptions has nothing to write and raises no
    ''' events.
    ''' </summary>
    Private CurrentStatus As FormStatus = FormStatus.Clean

    Private Enum OptionsTabs
        Setup
        FormLogo
        FileLocations
        Display
    End Enum

    ''' <summary>
    ''' Values are powers of two so several can be combined in CurrentStatus and tested with And;
    ''' for example SnumDirty plus LogoDirty gives 18.
    ''' </summary>
    Private Enum FormStatus
        Clean = 0
        CurrencyDirty = 1
        SnumDirty = 2
        DataStoreDirty = 4
        FileLocationDirty = 8
        LogoDirty = 16
        DontNagMe = 32
        ShowStatusBar = 64
    End Enum

#End Region

    <CLSCompliant(False)> _
    Public Sub New(ByVal PS As CAFProjectStore.ProjectStore, ByVal PT As CaltaDor.ProjectType)
        InitializeComponent()
        m_objProjectStore = PS
        m_objProject = PT
    End Sub

#Region "Properties"
    ''' <summary>
    ''' Reads and writes the checkbox directly, so the owner can set it before showing the form and
    ''' read it afterwards; the toolbar box has no change handler here and sets no dirty bit.
    ''' </summary>
    Friend Property DisplayToolbar() As Boolean
        Get
            DisplayToolbar = chkDisplayToolBar.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkDisplayToolBar.Checked = Value
        End Set
    End Property

    Friend Property DisplayStatusBar() As Boolean
        Get
            DisplayStatusBar = chkDisplayStatusBar.Checked
        End Get
        Set(ByVal Value As Boolean)
            chkDisplayStatusBar.Checked = Value
        End Set
    End Property

#End Region

#Region "Public Events and Methods"
    ''' <summary>
    ''' All four panels get the same location and size so they lie stacked; which one is visible is
    ''' decided only by BringToFront in the Setup...Panel methods, and the form size is fixed to fit
    ''' them.
    ''' </summary>
    Private Sub loadTheme()
        Me.BackColor = ColourPalette.GlobalPallette.CAF_Gray1
        pnlDisplay.BackColor = System.Drawing.Color.White
        pnlSetup.BackColor = System.Drawing.Color.White
        pnlLogo.BackColor = System.Drawing.Color.White
        pnlFile.BackColor = System.Drawing.Color.White
        cmdOk.BackColor = ColourPalette.GlobalPallette.ButtonColour
        cmdCancel.BackColor = ColourPalette.GlobalPallette.ButtonColour
        cmdHelp.BackColor = ColourPalette.GlobalPallette.ButtonColour

        pnlDisplay.Location = New System.Drawing.Point(19, 42)
        pnlLogo.Location = New System.Drawing.Point(19, 42)
        pnlSetup.Location = New System.Drawing.Point(19, 42)
        pnlFile.Location = New System.Drawing.Point(19, 42)

        pnlDisplay.Height = 328
        pnlDisplay.Width = 493
        pnlLogo.Height = 328
        pnlLogo.Width = 493
        pnlSetup.Height = 328
        pnlSetup.Width = 493
        pnlFile.Height = 328
        pnlFile.Width = 493

        Me.Width = 537
        Me.Height = 472

        m_objCP = ColourPalette.GlobalPallette
    End Sub

    ''' <summary>
    ''' Tab switch: brings the panel forward, records the tab, and paints its label white while the
    ''' other three labels take the button colour. The four Setup...Panel methods differ only in
    ''' which panel, label and tab value they use.
    ''' </summary>
    Private Sub SetupDisplayPanel()
        pnlDisplay.BringToFront()
        m_enuWhichTab = OptionsTabs.Display

        lblSetup.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblDisplay.BackColor = System.Drawing.Color.White
        lblLogo.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblFile.BackColor = ColourPalette.GlobalPallette.ButtonColour
    End Sub
    Private Sub SetupSetupPanel()
        pnlSetup.BringToFront()
        m_enuWhichTab = OptionsTabs.Setup

        lblSetup.BackColor = System.Drawing.Color.White
        lblDisplay.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblLogo.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblFile.BackColor = ColourPalette.GlobalPallette.ButtonColour
    End Sub

    Private Sub SetupLogoPanel()
        pnlLogo.BringToFront()
        m_enuWhichTab = OptionsTabs.FormLogo

        lblSetup.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblDisplay.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblLogo.BackColor = System.Drawing.Color.White
        lblFile.BackColor = ColourPalette.GlobalPallette.ButtonColour
    End Sub

    Private Sub SetupFilePanel()
        pnlFile.BringToFront()
        m_enuWhichTab = OptionsTabs.FileLocations

        lblSetup.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblDisplay.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblLogo.BackColor = ColourPalette.GlobalPallette.ButtonColour
        lblFile.BackColor = System.Drawing.Color.White
    End Sub

#Region "Events"
    ''' <summary>
    ''' Raised by SaveOptions with the global issuer whenever any dirty bit was set on OK.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Event UpdateIssuer(ByVal issuer As CaltaDor.ContactType)
    ''' <summary>
    ''' Raised only when the saved path differs from DataSourceLocation.
    ''' </summary>
    Public Event ChangeDataStore(ByVal newDataStoreLocation As String)
#End Region
#End Region

    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Theme first so panel sizes and colours are set before a tab is selected; LoadOptions
        ' then fills the controls.
        loadTheme()
        SetupSetupPanel()
        LoadOptions()
        ' Filling the controls fires TextChanged and CheckedChanged handlers that set dirty bits,
        ' so the status is cleared to open the form clean.
        CurrentStatus = FormStatus.Clean
    End Sub


    Private Sub lblDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDisplay.Click
        SetupDisplayPanel()
    End Sub

    Private Sub lblSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSetup.Click
        SetupSetupPanel()
    End Sub

    Private Sub pnlSetup_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlSetup.Paint
        ' Each panel's Paint handler calls CreateTabEffect with that panel and its own tab label.
        CreateTabEffect(pnlSetup, lblSetup)
    End Sub

    Private Sub pnlDisplay_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlDisplay.Paint
        CreateTabEffect(pnlDisplay, lblDisplay)
    End Sub

    Private Sub pnlLogo_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlLogo.Paint
        CreateTabEffect(pnlLogo, lblLogo)
    End Sub

    Private Sub lblLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLogo.Click
        SetupLogoPanel()
    End Sub


    Private Sub lblFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFile.Click
        SetupFilePanel()
    End Sub

    Private Sub pnlFile_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlFile.Paint
        CreateTabEffect(pnlFile, lblFile)
    End Sub


    ''' <summary>
    ''' Reads a named value under the DontShowAgain options key of the current user. If the key is
    ''' absent it is created with the default stored under the name; in every case a missing or
    ''' empty value returns the default.
    ''' </summary>
    Public Function GetRegistryItem(ByRef vstr_Keyname As String, ByVal vstr_DefaultValue As String) As String
        Dim objRegKey, objRegSubKey As RegistryKey
        Dim strRegValue As String

        ' Opened writable only to test for existence; OpenSubKey returns Nothing when the key is
        ' absent.
        objRegKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\NBS Contract Administrator\Options\DontShowAgain", True)

        If objRegKey Is Nothing Then
            objRegSubKey = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\NBS Contract Administrator\Options\DontShowAgain")
            objRegSubKey.SetValue(vstr_Keyname, vstr_DefaultValue)
            objRegSubKey.Close()
        Else
            objRegKey.Close()
        End If
        ' Reopened read-only for the actual read; by now the key exists, either found above or
        ' just created.
        objRegKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\NBS Contract Administrator\Options\DontShowAgain", False)

        strRegValue = CStr(objRegKey.GetValue(vstr_Keyname))
        objRegKey.Close()

        ' In VB a string compared with Nothing is also equal when it is empty, so both an absent
        ' and an empty value fall back to the default.
        If strRegValue = Nothing Then
            strRegValue = vstr_DefaultValue
        End If

        Return strRegValue
    End Function

    ''' <summary>
    ''' Writes the value under the DontShowAgain key, creating the key first when it does not yet
    ''' exist.
    ''' </summary>
    Public Sub SetRegistryItem(ByRef vstr_Keyname As String, ByRef vstr_KeyValue As String)
        Dim objRegKey, objRegSubKey As RegistryKey

        objRegKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\NBS Contract Administrator\Options\DontShowAgain", True)

        If objRegKey Is Nothing Then
            objRegSubKey = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\NBS Contract Administrator\Options\DontShowAgain")
            objRegSubKey.SetValue(vstr_Keyname, vstr_KeyValue)
            objRegSubKey.Close()
        Else
            objRegKey.SetValue(vstr_Keyname, vstr_KeyValue)
            objRegKey.Close()
        End If

    End Sub

    ''' <summary>
    ''' Resets the prompt settings in the registry straight away, not on OK: two prompts set to
    ''' "True" and StartUpHelp to "False".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim strKeyValue, strKeyname As String
            strKeyValue = "True"
            strKeyname = "Online Update Prompt"
            Call SetRegistryItem(strKeyname, strKeyValue)
            strKeyname = "Issue Reason Prompt"
            strKeyValue = "True"
            Call SetRegistryItem(strKeyname, strKeyValue)
            strKeyname = "StartUpHelp"
            ' The Boolean False is converted to the string "False" before being written.
            strKeyValue = False
            Call SetRegistryItem(strKeyname, strKeyValue)
            ' SaveOptions has no branch for DontNagMe; the bit only makes the status non-Clean, so
            ' OK then raises UpdateIssuer.
            MakeDirty(FormStatus.DontNagMe)
        Catch ex As Exception
            ' Any registry error is shown to the user and the dialog stays open.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The dialog closes only when SaveOptions returns True, so a failed data store write keeps
        ' it open for another try.
        If SaveOptions() Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Saves each dirty area in turn and reports success; True is also returned when nothing was
    ''' dirty.
    ''' </summary>
    Private Function SaveOptions() As Boolean
        If CurrentStatus <> FormStatus.Clean Then
            'Save current currency IF dirty

            If (CurrentStatus And FormStatus.CurrencyDirty) Then
                ' The combo text is built in LoadOptions as symbol, space, name, and
                ' GetCurrencyText maps that text back for the store.
                m_objProjectStore.SetDefaultCurrency(GetCurrencyText(Me.cboCurrency.Text))
            End If
            ' The issuer is fetched by its global ID before the branches because both the logo
            ' branch and the UpdateIssuer event use it.
            Dim objGlobalIssuer As CaltaDor.ContactType = m_objProjectStore.GetCompany(m_objProjectStore.GlobalIssuer.GetGlobalID.Value.ToString)

            'Save current serial number prefix IF dirty
            If (CurrentStatus And FormStatus.SnumDirty) Then
                m_objProjectStore.SetSerialNumPrefix(txtSerialNumberPrefix.Text)
            End If

            'Save current datastore location IF dirty
            If (CurrentStatus And FormStatus.DataStoreDirty) Then
                Try
                    WriteRegistry(Registry.CurrentUser, REGLOC_PATHS, "Datasource", txtStoreLocation.Text)
                Catch ex As System.Exception
                    ' Returning here leaves the currency and prefix writes above already made,
                    ' while the output directory, logo and events below are skipped.
                    Return False
                    'Don't want to rethrow as we are only a dialog box no need to exit the app
                End Try

                ' A path picked again unchanged is still written to the registry but raises no
                ' event.
                If Not DataSourceLocation = txtStoreLocation.Text Then
                    RaiseEvent ChangeDataStore(txtStoreLocation.Text)
                End If
            End If

            'Save current file location IF dirty
            If (CurrentStatus And FormStatus.FileLocationDirty) Then
                m_objProjectStore.SetDefaultOutputDirectory(txtOutputDirectory.Text)
            End If

            'Save new logo selection if dirty
            If (CurrentStatus And FormStatus.LogoDirty) Then
                ' Each branch removes any existing element and adds a new one, and all three keep
                ' the path text so the custom file is remembered. This branch shows the crest
                ' (hidden False) and turns the custom logo off.
                If rdbLogoDisplay.Checked = True Then
                    If objGlobalIssuer.HasIsRIBACrestHidden Then objGlobalIssuer.RemoveIsRIBACrestHidden()
                    objGlobalIssuer.AddIsRIBACrestHidden(New Altova.Types.SchemaBoolean(False))

                    If objGlobalIssuer.HasIsCustomLogo Then objGlobalIssuer.RemoveIsCustomLogo()

                    Dim objCustomLogo As New CaltaDor.IsCustomLogoType()
                    objCustomLogo.AddFileLocation(New Altova.Types.SchemaString(txtFileLocation.Text))
                    objCustomLogo.setValue(New Altova.Types.SchemaBoolean(False))
                    objGlobalIssuer.AddIsCustomLogo(objCustomLogo)

                ElseIf rdbLogoNoDisplay.Checked = True Then
                    If objGlobalIssuer.HasIsRIBACrestHidden Then objGlobalIssuer.RemoveIsRIBACrestHidden()
                    objGlobalIssuer.AddIsRIBACrestHidden(New Altova.Types.SchemaBoolean(True))

                    If objGlobalIssuer.HasIsCustomLogo Then objGlobalIssuer.RemoveIsCustomLogo()

                    Dim objCustomLogo As New CaltaDor.IsCustomLogoType()
                    objCustomLogo.AddFileLocation(New Altova.Types.SchemaString(txtFileLocation.Text))
                    objCustomLogo.setValue(New Altova.Types.SchemaBoolean(False))
                    objGlobalIssuer.AddIsCustomLogo(objCustomLogo)

                Else
                    If objGlobalIssuer.HasIsCustomLogo Then objGlobalIssuer.RemoveIsCustomLogo()

                    Dim objCustomLogo As New CaltaDor.IsCustomLogoType()
                    objCustomLogo.AddFileLocation(New Altova.Types.SchemaString(txtFileLocation.Text))
                    objCustomLogo.setValue(New Altova.Types.SchemaBoolean(True))
                    objGlobalIssuer.AddIsCustomLogo(objCustomLogo)
                End If

            End If

            ' Raised whenever any bit is set, even if only the currency or prefix changed.
            RaiseEvent UpdateIssuer(objGlobalIssuer)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Adds the flag only when its bit is clear, so += acts as a bitwise Or. Example: status 2 plus
    ''' LogoDirty gives 18; a second LogoDirty leaves 18 rather than 34, and Clean (0) changes
    ''' nothing.
    ''' </summary>
    Private Sub MakeDirty(ByVal vfsItemToDirty As FormStatus)
        If (CurrentStatus And vfsItemToDirty) = 0 Then
            CurrentStatus += vfsItemToDirty
        End If
    End Sub

    ''' <summary>
    ''' Fills every control from the project store and registry, picks the logo radio button, and
    ''' draws a thumbnail of any existing logo file.
    ''' </summary>
    Private Sub LoadOptions()

        'Populate the controls with appropriate data from project store or else default
        PopulatePickListWithCurrency(cboCurrency)
        cboCurrency.Text = GetCurrencySymbol(m_objProjectStore.GetDefaultCurrency) & " " & GetCurrencyName(m_objProjectStore.GetDefaultCurrency)

        txtSerialNumberPrefix.Text = m_objProjectStore.GetSerialNumPrefix
        m_strSerialNumberPrefix = txtSerialNumberPrefix.Text

        txtOutputDirectory.Text = m_objProjectStore.GetDefaultOutputDirectory

        txtStoreLocation.Text = DataSourceLocation

        ' The custom option is chosen only when the element exists and its value is True; AndAlso
        ' stops GetIsCustomLogo being read when the element is absent.
        If m_objProjectStore.GlobalIssuer.HasIsCustomLogo AndAlso m_objProjectStore.GlobalIssuer.GetIsCustomLogo.GetValue.Value = True Then
            rdbLogoCustom.Checked = True
            txtFileLocation.Enabled = True
            cmdBrowse.Enabled = True
            txtFileLocation.Text = m_objProjectStore.GlobalIssuer.GetIsCustomLogo.GetFileLocation.Value.ToString

            If txtFileLocation.Text <> "" Then
                If IO.File.Exists(txtFileLocation.Text) Then
                    ' The full image is loaded only to build the thumbnail and is disposed right
                    ' after.
                    Dim im As Image = Image.FromFile(txtFileLocation.Text)
                    'Create a thumbnail

                    Dim boxheight As Integer = 50
                    Dim boxwidth As Integer = 50
                    Dim imgheight As Integer = im.Height
                    Dim imgwidth As Integer = im.Width
                    ' The side that overshoots the 50-pixel box most sets the scale. Example
                    ' 200x100: width overshoots by 150, height by 50, so scale is 50/200 = 0.25,
                    ' giving 50x25. Example 80x300: height overshoots by 250 against 30, so scale
                    ' is 50/300, giving 13x50.
                    If imgwidth > boxwidth Or imgheight > boxheight Then

                        Dim diff As Integer = 0
                        Dim scale As Double = 0
                        diff = imgwidth - boxwidth
                        If (imgheight - boxheight) > diff Then
                            scale = boxheight / imgheight
                        Else
                            scale = boxwidth / imgwidth
                        End If

                        imgwidth = CInt(imgwidth * scale)
                        imgheight = CInt(imgheight * scale)

                    End If

                    ' GetThumbnailImage requires this abort delegate; ThumbnailCallback always
                    ' returns False.
                    Dim myCallback As New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

                    picLogo.Image = im.GetThumbnailImage(imgwidth, imgheight, myCallback, New System.IntPtr)
                    im.Dispose()

                End If
            End If

        ElseIf m_objProjectStore.GlobalIssuer.HasIsRIBACrestHidden Then
            If m_objProjectStore.GlobalIssuer.GetIsRIBACrestHidden.Value = True Then
                rdbLogoNoDisplay.Checked = True
                rdbLogoCustom.Checked = False
                txtFileLocation.Enabled = False
                cmdBrowse.Enabled = False
            Else
                rdbLogoDisplay.Checked = True
                rdbLogoCustom.Checked = False
                txtFileLocation.Enabled = False
                cmdBrowse.Enabled = False
            End If

            'Even if logo is not to be displayed we still want to display the custom file location
            If m_objProjectStore.GlobalIssuer.HasIsCustomLogo AndAlso m_objProjectStore.GlobalIssuer.GetIsCustomLogo.GetFileLocation.Value.ToString <> "" Then
                txtFileLocation.Text = m_objProjectStore.GlobalIssuer.GetIsCustomLogo.GetFileLocation.Value.ToString

                If txtFileLocation.Text <> "" Then
                    If IO.File.Exists(txtFileLocation.Text) Then
                        Dim im As Image = Image.FromFile(txtFileLocation.Text)
                        'Create a thumbnail

                        Dim boxheight As Integer = 50
                        Dim boxwidth As Integer = 50
                        Dim imgheight As Integer = im.Height
                        Dim imgwidth As Integer = im.Width
                        If imgwidth > boxwidth Or imgheight > boxheight Then

                            Dim diff As Integer = 0
                            Dim scale As Double = 0
                            diff = imgwidth - boxwidth
                            If (imgheight - boxheight) > diff Then
                                scale = boxheight / imgheight
                            Else
                                scale = boxwidth / imgwidth
                            End If

                            imgwidth = CInt(imgwidth * scale)
                            imgheight = CInt(imgheight * scale)

                        End If

                        Dim myCallback As New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

                        picLogo.Image = im.GetThumbnailImage(imgwidth, imgheight, myCallback, New System.IntPtr)
                        im.Dispose()
                    End If
                End If
            End If
        End If

        ' The open-file dialog starts in the folder of the current logo, but only when that file
        ' exists.
        If txtFileLocation.Text <> "" Then
            If IO.File.Exists(txtFileLocation.Text) Then
                ofdLogoLocation.InitialDirectory = IO.Path.GetDirectoryName(txtFileLocation.Text)
            End If
        End If

        ' The assignments above fire change handlers that set dirty bits, so the status is cleared
        ' before the user edits anything.
        CurrentStatus = FormStatus.Clean
    End Sub
    ''' <summary>
    ''' Abort callback passed to GetThumbnailImage; returning False lets thumbnail creation run to
    ''' the end.
    ''' </summary>
    Public Function ThumbnailCallback() As Boolean
        Return False
    End Function
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        If ofdLogoLocation.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Remembers the chosen folder so the next browse opens there.
            ofdLogoLocation.InitialDirectory = IO.Path.GetDirectoryName(ofdLogoLocation.FileName)

            Dim strFile As String
            strFile = ofdLogoLocation.FileName

            ' Setting the text fires txtFileLocation_TextChanged, which marks the logo dirty.
            txtFileLocation.Text = strFile

            ' myImage is the full image and is shown as is when it already fits the 50x50 box;
            ' otherwise it is disposed and replaced by the thumbnail.
            Dim myImage As Image = Image.FromFile(strFile)

            Dim im As Image = Image.FromFile(txtFileLocation.Text)
            'Create a thumbnail

            Dim boxheight As Integer = 50
            Dim boxwidth As Integer = 50
            Dim imgheight As Integer = im.Height
            Dim imgwidth As Integer = im.Width
            ' Same fitting rule as in LoadOptions: a 120x60 image overshoots more in width, so
            ' scale is 50/120, giving 50x25.
            If imgwidth > boxwidth Or imgheight > boxheight Then

                Dim diff As Integer = 0
                Dim scale As Double = 0
                diff = imgwidth - boxwidth
                If (imgheight - boxheight) > diff Then
                    scale = boxheight / imgheight
                Else
                    scale = boxwidth / imgwidth
                End If

                imgwidth = CInt(imgwidth * scale)
                imgheight = CInt(imgheight * scale)

                Dim myCallback As New System.Drawing.Image.GetThumbnailImageAbort(AddressOf ThumbnailCallback)

                myImage.Dispose()
                myImage = im.GetThumbnailImage(imgwidth, imgheight, myCallback, New System.IntPtr)
            End If

            picLogo.Image = myImage
            im.Dispose()
        End If
    End Sub

    Private Sub rdbLogoCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLogoCustom.CheckedChanged
        ' Only the custom option enables the picture, path box and browse button; leaving it
        ' disables them again.
        picLogo.Enabled = rdbLogoCustom.Checked
        txtFileLocation.Enabled = rdbLogoCustom.Checked
        cmdBrowse.Enabled = rdbLogoCustom.Checked
        MakeDirty(FormStatus.LogoDirty)
    End Sub


    Private Sub cmdStoreLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStoreLocation.Click
        Dim vstr_Location As String = ""

        ' On a True result the box takes whatever vstr_Location holds after the call; this button
        ' is the only place here that sets DataStoreDirty.
        If BrowseToDataSourceFile(vstr_Location, False, txtStoreLocation.Text) Then
            txtStoreLocation.Text = vstr_Location
            MakeDirty(FormStatus.DataStoreDirty)
        End If
    End Sub

    Private Sub cmdOutputDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOutputDirectory.Click
        Dim fd As New FolderBrowserDialog

        fd.SelectedPath = txtOutputDirectory.Text
        fd.ShowNewFolderButton = True
        fd.Description = "Browse to output path....."

        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Forces exactly one trailing backslash: a path with or without one ends with a single
            ' backslash after this.
            txtOutputDirectory.Text = fd.SelectedPath.TrimEnd("\"c) + "\"
            MakeDirty(FormStatus.FileLocationDirty)
        End If

        fd = Nothing

    End Sub

    Private Sub lnkCustomLogo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCustomLogo.LinkClicked
        ' Each help link opens the page for its tab; the data store and output directory links
        ' both use FileLocations.
        ShowOptionsHelp(OptionsTabs.FormLogo)
    End Sub

    Private Sub lnkDataStore_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDataStore.LinkClicked
        ShowOptionsHelp(OptionsTabs.FileLocations)
    End Sub

    Private Sub lnkOutputDirectory_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOutputDirectory.LinkClicked
        ShowOptionsHelp(OptionsTabs.FileLocations)
    End Sub

    Private Sub lnkSerialPrefix_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSerialPrefix.LinkClicked
        ShowOptionsHelp(OptionsTabs.Setup)
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ShowOptionsHelp(m_enuWhichTab)
    End Sub

    ''' <summary>
    ''' Maps a tab to its help page; a value outside the four cases shows nothing.
    ''' </summary>
    Private Sub ShowOptionsHelp(ByVal enuOptionTab As OptionsTabs)
        Select Case enuOptionTab
            Case OptionsTabs.Setup
                ShowHelp(Me, "cahelp_OptionsSetup.htm")
            Case OptionsTabs.FormLogo
                ShowHelp(Me, "cahelp_OptionsFormLogo.htm")
            Case OptionsTabs.FileLocations
                ShowHelp(Me, "cahelp_OptionsFileLocations.htm")
            Case OptionsTabs.Display
                ShowHelp(Me, "cahelp_OptionsDisplay.htm")
        End Select
    End Sub

    ''' <summary>
    ''' Despite its name this handler is wired to CheckedChanged; the bit it sets has no save branch
    ''' but makes OK raise UpdateIssuer.
    ''' </summary>
    Private Sub chkDisplayStatusBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDisplayStatusBar.CheckedChanged
        MakeDirty(FormStatus.ShowStatusBar)
    End Sub

    ''' <summary>
    ''' Wired to TextChanged, so the assignment in LoadOptions fires it too, which is why
    ''' LoadOptions clears the status afterwards.
    ''' </summary>
    Private Sub txtSerialNumberPrefix_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNumberPrefix.TextChanged
        MakeDirty(FormStatus.SnumDirty)
    End Sub


    Private Sub frmOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Clean is 0, so this adds no bit and the status stays as LoadOptions left it.
        MakeDirty(FormStatus.Clean)
    End Sub

    Private Sub rdbLogoDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLogoDisplay.CheckedChanged
        MakeDirty(FormStatus.LogoDirty)
    End Sub

    Private Sub rdbLogoNoDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLogoNoDisplay.CheckedChanged
        MakeDirty(FormStatus.LogoDirty)
    End Sub

    Private Sub txtFileLocation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFileLocation.TextChanged
        ' Fires for browsing, typing and the LoadOptions assignment alike.
        MakeDirty(FormStatus.LogoDirty)
    End Sub

    Private Sub cmdCurrency_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCurrency.SelectedValueChanged
        ' Any list selection, even of the same currency, marks the currency dirty.
        MakeDirty(FormStatus.CurrencyDirty)
    End Sub

    Private Sub cboCurrency_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCurrency.KeyPress
        ' Typed characters are discarded so the text changes only through the list and keeps the
        ' symbol-and-name form that GetCurrencyText receives.
        e.Handled = True
    End Sub
End Class
