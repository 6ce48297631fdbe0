Imports Altova.Types
Imports Xunit
Imports CAFProjectStore

''' <summary>The address book, and the settings kept in the store.</summary>
Public Class AddressBookAndSettingsTests

    ''' <summary>
    ''' Walks one company through its life. A first UpdateCompany with the flag False stores the
    ''' company and its contact without raising CompanyDetailsChanged. A second call with True
    ''' raises the event with the company's global ID. DeleteCompany then removes the company's row
    ''' from the address book.
    ''' </summary>
    <Fact>
    Public Sub UpdateCompany_AddsChangesListsAndDeletes()
        Using t As New TestStore()
            Dim company As CaltaDor.ContactType = TestStore.NewCompany("Builders Ltd", "Contractor")
            Dim contact As New CaltaDor.ContactType()
            contact.AddContactName(New SchemaString("Jo Smith"))
            company.AddContact(contact)
            Dim id As String = company.GetGlobalID.ToString
            Dim changedId As String = Nothing
            ' The handler keeps the ID passed to the event, so the test can tell whether the event
            ' was raised and for which company; it stays Nothing until then.
            AddHandler t.Store.CompanyDetailsChanged, Sub(cid, c) changedId = cid

            t.Store.UpdateCompany(company, False)
            Assert.Null(changedId)
            Assert.Equal("Builders Ltd", t.Store.GetCompany(id).GetCompanyName.ToString)
            Assert.Equal("Jo Smith", CStr(t.Store.GetCompanyContacts(id).Rows(0)("ContactName")))

            company.RemoveCompanyName()
            company.AddCompanyName(New SchemaString("Builders Group"))
            t.Store.UpdateCompany(company, True)
            Assert.Equal(id, changedId)
            Dim book As DataSet = t.Store.GetAddressBook()
            Assert.Equal("Builders Group", CStr(book.Tables("Companies").Rows.Find(id)("CompanyName")))
            ' NewCompany gave the company one role. Exactly one role row for its ID means that
            ' saving the same company twice leaves one role row, not two.
            Assert.Equal(1, book.Tables("Companies_and_Roles").Select("CompanyID='" & id & "'").Length)

            t.Store.DeleteCompany(company)
            Assert.Null(t.Store.GetAddressBook().Tables("Companies").Rows.Find(id))
        End Using
    End Sub

    ''' <summary>
    ''' Each setting is written, and then the store is disconnected and reconnected to the same
    ''' file. The reads that follow therefore show the values were kept in the file itself.
    ''' </summary>
    <Fact>
    Public Sub Settings_AreKeptInTheStore()
        Using t As New TestStore()
            t.Store.SetDefaultCurrency("EUR")
            t.Store.SetDefaultOutputDirectory(t.Folder)
            t.Store.SetSerialNumPrefix("TV")
            ' The serial number is read before the increment, so after reopening the store the
            ' expected value is exactly one more than this.
            Dim serial As Integer = CInt(t.Store.GetSerialNumber())
            t.Store.IncrementSerialNumber()
            Dim logo As String = Convert.ToBase64String(New Byte() {1, 2, 3, 4})
            Dim logoId As String = Guid.NewGuid().ToString()
            ' The logo is looked up both ways after reopening: from its Base64 text to the ID, and
            ' from the ID back to the same Base64 text.
            Assert.True(t.Store.SaveLogoIDFromBase64(logo, logoId))

            t.Store.Disconnect()
            t.Store.Connect(t.Path)
            Assert.Equal("EUR", t.Store.GetDefaultCurrency())
            Assert.Equal(t.Folder, t.Store.GetDefaultOutputDirectory())
            Assert.Equal("TV", t.Store.GetSerialNumPrefix())
            Assert.Equal(serial + 1, CInt(t.Store.GetSerialNumber()))
            Assert.Equal(logoId, t.Store.GetLogoIDFromBase64(logo))
            Assert.Equal(logo, t.Store.GetLogoBase64FromLogoID(logoId))
        End Using
    End Sub

End Class
