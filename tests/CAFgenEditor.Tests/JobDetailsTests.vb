Imports System.Drawing
Imports CAFgenEditor

''' <summary>The job details editor, on its tab of frmEditorTab as frmMain opens a job.</summary>
Public Class JobDetailsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own TestStore, which is disposed after the host.
    ''' </summary>
    Private ReadOnly m_store As New TestStore()
    ''' <summary>
    ''' Both companies are put in the address book in the constructor, before the editor opens, so
    ''' the employer and contractor lists can offer them.
    ''' </summary>
    Private ReadOnly m_employer As CaltaDor.ContactType = TestStore.NewCompany("Employer Ltd", "Employer")
    Private ReadOnly m_contractor As CaltaDor.ContactType = TestStore.NewCompany("Builder Ltd", "Contractor")
    Private ReadOnly m_host As EditorHost
    Private ReadOnly m_jd As frmEditorJobDetails
    ''' <summary>
    ''' Counts the Dirty events the job details editor raises. Tests compare it before and after
    ''' each edit.
    ''' </summary>
    Private m_dirty As Integer

    Public Sub New()
        m_store.Store.UpdateCompany(m_employer, False)
        m_store.Store.UpdateCompany(m_contractor, False)
        ' Opens a new job named Works A in the editor tab through EditorHost. The job details
        ' editor used by every test is then taken from that tab.
        m_host = New EditorHost(m_store, m_store.NewJob("Works A").GetProjectID.ToString)
        m_jd = m_host.Tab.JobDetails
        AddHandler m_jd.Dirty, Sub() m_dirty += 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_host.Dispose()
        m_store.Dispose()
    End Sub

    Private Function C(Of T As Control)(ByVal name As String) As T
        Return m_host.Ctl(Of T)(name)
    End Function

    ''' <summary>The user picks an entry of a list by its text (the company lists are opened first).</summary>
    Private Sub Pick(ByVal name As String, ByVal text As String)
        Dim cbo As ComboBox = C(Of ComboBox)(name)
        ' OnDropDown is protected, so it is raised by reflection on ToolTipComboBox lists. Other
        ' combo boxes are searched as they are.
        If TypeOf cbo Is VistaStyle.ToolTipComboBox Then EditorHost.CallPrivate(cbo, "OnDropDown", EventArgs.Empty)
        ' FindStringExact gives -1 when no item matches, and the next assert then fails with the
        ' missing text as its message.
        cbo.SelectedIndex = cbo.FindStringExact(text)
        Assert.True(cbo.SelectedIndex >= 0, text)
        ' DoEvents lets the selection handlers, and any message box they show, run before the
        ' caller asserts.
        Application.DoEvents()
    End Sub

    ''' <summary>The user types into a box and leaves it.</summary>
    Private Sub Enter(ByVal name As String, ByVal text As String)
        Dim txt As TextBox = C(Of TextBox)(name)
        txt.Text = text
        ' LostFocus is raised by reflection as leaving the box would, so the handlers that check
        ' and format the entry on leaving run.
        EditorHost.CallPrivate(txt, "OnLostFocus", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Reads one pixel from the screen at the control's point (x, y), so the test sees what was
    ''' actually drawn. The window must be visible and uncovered.
    ''' </summary>
    Private Function ScreenPixel(ByVal ctl As Control, ByVal x As Integer, ByVal y As Integer) As Color
        Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
            g.CopyFromScreen(ctl.PointToScreen(New Point(x, y)), Point.Empty, New Size(1, 1))
            Return bmp.GetPixel(0, 0)
        End Using
    End Function

    <Fact>
    Public Sub EditingAnyField_MarksJobDirty_AndSaveWritesIt()
        ' Collects the names of edits that raised no Dirty event, so a failure lists all of them
        ' at once.
        Dim quiet As New List(Of String)
        Dim edits As New Dictionary(Of String, Action) From {
            {"cboPickDamagesPeriod", Sub() C(Of ComboBox)("cboPickDamagesPeriod").SelectedIndex = 2},
            {"cboPickDefectsPeriod", Sub() C(Of ComboBox)("cboPickDefectsPeriod").SelectedIndex = 0},
            {"cboCurrency", Sub() Pick("cboCurrency", "$ Dollars")},
            {"cboLogoOption", Sub() Pick("cboLogoOption", "None")},
            {"cmdPickContractForm", Sub() Pick("cmdPickContractForm", "SBC")},
            {"cboContractRevision", Sub() C(Of ComboBox)("cboContractRevision").SelectedValue = "2009"},
            {"rdbStaged", Sub() C(Of RadioButton)("rdbStaged").Checked = True},
            {"chkRetentionBond", Sub() C(Of CheckBox)("chkRetentionBond").Checked = True},
            {"cmdPickEmployer", Sub() Pick("cmdPickEmployer", "Employer Ltd")},
            {"cmdPickContractor", Sub() Pick("cmdPickContractor", "Builder Ltd")},
            {"cmdBaseDate", Sub() EditorHost.CallPrivate(C(Of DateTimePicker)("cmdBaseDate"), "OnCloseUp", EventArgs.Empty)}}
        For Each name As String In {"txtJobRef", "txtWorksShortDesc", "txtOther", "txtWorksDesc", "txtWorksAddr1", "txtWorksAddr2",
                "txtWorksAddr3", "txtWorksAddr4", "txtWorksAddr5", "txtWorksPostCode", "txtWorksPhoneNo", "txtWorksFaxNo", "txtEmail",
                "txtContractSum", "txtAdvancePayment", "txtVATRate", "txtFullRetention", "txtHalfRetention", "txtDefectsPeriod",
                "txtPeriodFinalPayment", "txtRateofDamages"}
            ' VB gives each For Each pass a fresh loop variable, so each lambda edits its own box.
            edits.Add(name, Sub() C(Of TextBox)(name).Text = "7")
        Next
        ' An edit counts as marking the job dirty only if m_dirty rose during its call. All edits
        ' run in turn on one editor, so each starts from the state the previous ones left.
        For Each kvp In edits
            Dim before As Integer = m_dirty
            kvp.Value.Invoke()
            If m_dirty = before Then quiet.Add(kvp.Key)
        Next
        Assert.Empty(quiet)

        ' These entries overwrite the earlier test values and are the ones checked in the store.
        Enter("txtJobRef", "J-42")
        Enter("txtWorksShortDesc", "New Library")
        Enter("txtEmail", "site@example.org")
        Enter("txtContractSum", "250000")
        Enter("txtAdvancePayment", "1000")
        ' The editor's own Save button raises Tab.Save, which EditorHost handles by checking the
        ' job into the store and counting one save.
        C(Of Button)("cmdSave").PerformClick()
        Application.DoEvents()
        Assert.Equal(1, m_host.Saves)
        Dim contract As CaltaDor.ContractType = m_host.Stored().GetContract
        Assert.Equal("J-42", contract.GetReference.ToString)
        Assert.Equal("New Library", contract.GetWorks.GetCompanyName.ToString)
        Assert.Equal("site@example.org", contract.GetWorks.GetContactEmailAddress.ToString)
        ' SBC picked earlier with revision 2009 is stored as the full form name SBC 05, the same
        ' revision-to-form mapping shown for DB.
        Assert.Equal("SBC 05", contract.GetContractForm.GetFormOfContractType.ToString)
        Assert.Equal("2009", contract.GetContractRevision.ToString)
        ' The "$ Dollars" entry is stored as the code usd, and choosing rdbStaged is stored as
        ' IsPeriodic False.
        Assert.Equal("usd", contract.GetCurrency.Value)
        Assert.Equal(250000D, CDec(contract.GetContractConditions.GetContractSum.GetAmount.Value))
        Assert.Equal("Employer Ltd", contract.GetContractConditions.GetEmployer.GetCompanyName.ToString)
        Assert.Equal("Builder Ltd", contract.GetContractConditions.GetContractor.GetCompanyName.ToString)
        Assert.True(contract.GetContractConditions.GetRetentionBond.Value)
        Assert.False(contract.GetContractConditions.GetIsPeriodic.Value)
    End Sub

    <Fact>
    Public Sub ContractFormAndRevision_UpdateRevisions_GreyOuts_AddFormList_AndOther()
        Dim filters As New List(Of String)
        ' Records each FilterCAFInMain event as form|revision, so the last entry shows what the
        ' main window would filter its form list by.
        AddHandler m_host.Tab.FilterCAFInMain, Sub(t, r) filters.Add(t & "|" & r)
        Dim rev As ComboBox = C(Of ComboBox)("cboContractRevision")

        Pick("cmdPickContractForm", "DB")
        Assert.True(rev.Visible)
        ' DB offers three revisions and the filter first carries DB 16 with 2016.
        Assert.Equal({"2005", "2011", "2016"}, rev.Items.Cast(Of Object).Select(Function(i) rev.GetItemText(i)).ToArray)
        Assert.Equal("DB 16|2016", filters.Last)
        Assert.True(C(Of CheckBox)("chkRetentionBond").Visible)
        Assert.False(C(Of CheckBox)("chkVATAltProv").Visible)
        Assert.True(C(Of RadioButton)("rdbPeriodic").Visible)
        Assert.True(C(Of TextBox)("txtAdvancePayment").Enabled)

        C(Of CheckBox)("chkRetentionBond").Checked = True
        ' With a retention bond ticked, the full retention box is disabled and set to 0.
        Assert.False(C(Of TextBox)("txtFullRetention").Enabled)
        Assert.Equal("0", C(Of TextBox)("txtFullRetention").Text)
        rev.SelectedValue = "2009"
        Application.DoEvents()
        ' Revision 2009 selects the DB 05 form, both in the filter and in
        ' SelectedFullContractType.
        Assert.Equal("DB 05|2009", filters.Last)
        Assert.Equal("DB 05", m_jd.SelectedFullContractType)

        ' OTHER hides the revision list, shows a free-text box and disables advance payment. JCT
        ' 98 below reverses all three and shows the VAT alternative provision box in place of the
        ' retention bond.
        Pick("cmdPickContractForm", "OTHER")
        Assert.False(rev.Visible)
        Assert.True(C(Of Label)("lblOther").Visible)
        Assert.True(C(Of TextBox)("txtOther").Visible)
        Assert.False(C(Of TextBox)("txtAdvancePayment").Enabled)
        Assert.StartsWith("OTHER|", filters.Last)

        Pick("cmdPickContractForm", "JCT 98")
        Assert.False(C(Of Label)("lblOther").Visible)
        Assert.False(C(Of TextBox)("txtOther").Visible)
        Assert.True(C(Of TextBox)("txtAdvancePayment").Enabled)
        Assert.True(C(Of CheckBox)("chkVATAltProv").Visible)
        Assert.False(C(Of CheckBox)("chkRetentionBond").Visible)
        ' Ticking the VAT alternative provision enables the VAT rate box.
        C(Of CheckBox)("chkVATAltProv").Checked = True
        Assert.True(C(Of TextBox)("txtVATRate").Enabled)
        Assert.StartsWith("JCT 98|", filters.Last)
    End Sub

    <Fact>
    Public Sub Currency_ShowsInMoneyFields()
        ' The symbol label beside each of the eight money fields changes to €, and the contract
        ' stores the code eur.
        Pick("cboCurrency", "€ Euros")
        For i As Integer = 1 To 8
            Assert.Equal("€", C(Of Label)("lblMonetarySymbol" & i).Text)
        Next
        Assert.Equal("eur", m_jd.Contract.GetCurrency.Value)
    End Sub

    <Fact>
    Public Sub NonNumericAmountOrPercentage_RefusedAndMarked_ValidOneFormatted()
        Dim sum As TextBox = C(Of TextBox)("txtContractSum")
        ' A non-numeric amount is replaced by zero in the FormatValue format, and the box takes
        ' the palette's validation error colour.
        Enter("txtContractSum", "lots")
        Assert.Equal(CAFgenConsts.modPublicValues.FormatValue(0), sum.Text)
        Assert.Equal(SynoNia.ColourPalette.GlobalPallette.ValidationError, sum.BackColor)
        m_jd.Refresh()
        Application.DoEvents()
        ' After a repaint, the top-left pixel reads pure red on screen, so the marking is actually
        ' drawn and not only set as a property.
        Assert.Equal(Color.Red.ToArgb, ScreenPixel(sum, 0, 0).ToArgb)

        Enter("txtVATRate", "ten")
        ' A non-numeric percentage falls back to the plain text 0, not to a formatted amount.
        Assert.Equal("0", C(Of TextBox)("txtVATRate").Text)
        Dim key As New KeyPressEventArgs("x"c)
        ' A letter typed into the retention box is refused: the KeyPress handler sets Handled.
        EditorHost.CallPrivate(C(Of TextBox)("txtFullRetention"), "OnKeyPress", key)
        Assert.True(key.Handled)

        ' A valid amount is shown exactly as FormatValue renders 1234.5, and the box goes back to
        ' white.
        Enter("txtContractSum", "1234.5")
        Assert.Equal(CAFgenConsts.modPublicValues.FormatValue(1234.5D), sum.Text)
        Assert.Equal(Color.White, sum.BackColor)
    End Sub

    <Fact>
    Public Sub DatesLogoOptionAndBrowseButtons()
        Dim dated As DateTimePicker = C(Of DateTimePicker)("cmdContractDated")
        dated.Value = New Date(2024, 3, 15)
        ' OnCloseUp is raised as closing the calendar would. The picker then shows the day, full
        ' month name and year.
        EditorHost.CallPrivate(dated, "OnCloseUp", EventArgs.Empty)
        Assert.Equal(New Date(2024, 3, 15).ToString("dd MMMM yyyy"), dated.Text)

        Pick("cboLogoOption", "Custom logo")
        Assert.True(C(Of TextBox)("txtLogoLocation").Visible)
        Assert.True(C(Of Button)("cmdFormLogoPath").Visible)
        Dim logo As String = IO.Path.Combine(m_store.Folder, "logo.png")
        ' OpenFileDialog checks by default that the chosen file exists, so a one-byte file is
        ' written first.
        IO.File.WriteAllBytes(logo, {0})
        ' EditorHost fills in the dialog's file name when it appears, and the dialog's accept
        ' button then takes it.
        m_host.Dialog = Sub(d) CType(d, OpenFileDialog).FileName = logo
        C(Of Button)("cmdFormLogoPath").PerformClick()
        Assert.Equal(logo, C(Of TextBox)("txtLogoLocation").Text)

        Dim outDir As String = IO.Directory.CreateDirectory(IO.Path.Combine(m_store.Folder, "out")).FullName
        m_host.Dialog = Sub(d) CType(d, FolderBrowserDialog).SelectedPath = outDir
        C(Of Button)("cmdOutputLocation").PerformClick()
        ' The output path is the chosen folder plus a subfolder made from the job's reference and
        ' works name joined by a hyphen, here REF-Works A.
        Assert.Equal(IO.Path.Combine(outDir, "REF-Works A"), C(Of TextBox)("txtOutputLocation").Text)

        Pick("cboLogoOption", "RIBA crest")
        Assert.False(C(Of TextBox)("txtLogoLocation").Visible)
        Assert.False(C(Of Button)("cmdFormLogoPath").Visible)
    End Sub

    <Fact>
    Public Sub CompanyEditedElsewhere_ShowsInEmployerAndContractor()
        Pick("cmdPickEmployer", "Employer Ltd")
        Pick("cmdPickContractor", "Builder Ltd")
        ' Each company is renamed and saved with True as the second argument. The editor then
        ' shows the new name both in the list text and in the company object held in the list's
        ' Tag.
        For Each pair In {Tuple.Create(m_employer, "Client Renamed Ltd", "cmdPickEmployer"), Tuple.Create(m_contractor, "Builder Renamed Ltd", "cmdPickContractor")}
            Dim company As CaltaDor.ContactType = m_store.Store.GetCompany(pair.Item1.GetGlobalID.ToString)
            company.RemoveCompanyName()
            company.AddCompanyName(New Altova.Types.SchemaString(pair.Item2))
            m_store.Store.UpdateCompany(company, True)
            Application.DoEvents()
            Dim cbo As ComboBox = C(Of ComboBox)(pair.Item3)
            Assert.Equal(pair.Item2, cbo.Text)
            Assert.Equal(pair.Item2, CType(cbo.Tag, CaltaDor.ContactType).GetCompanyName.ToString)
        Next
        ' Renaming the contractor second leaves the employer's new name in place.
        Assert.Equal("Client Renamed Ltd", C(Of ComboBox)("cmdPickEmployer").Text)
    End Sub

End Class
