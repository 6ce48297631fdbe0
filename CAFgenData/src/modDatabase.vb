Option Strict On
Option Explicit On

Imports System.IO
Imports System.Windows.Forms
Imports CAFgenConsts.modPublicValues
Imports System.Xml

Public Module modDatabase
    Private STR_SQL_GET_PROJECT_LOCKS As String = "SELECT * FROM [Users]"
    Private STR_SQL_NUMBER_CURRENT_USERS As String = "SELECT COUNT([ID]) FROM [Users]"
    Private STR_YES As String = "Yes"
    Private STR_NO As String = "No"
    Private STR_ISSUED As String = "Issued"
    Private STR_DRAFT As String = "Draft"

    ''' <summary>
    ''' This function pops up a folder browser dialogue box and returns the selected directory. The DB engine only.
    ''' No access to the Jet DB engine, or ODBC in VCBE.
    ''' </summary>
    Function BrowseToDataSource(ByRef strBrowsedTo As String, ByVal bCreate As Boolean) As Boolean

        Dim FBD As New FolderBrowserDialog
        Dim FileD As New OpenFileDialog

        Dim strFilename As String

        If bCreate = True Then
            With FBD
                .Description = "Please choose a folder to create the " & ProductName & " data store in."
                If .ShowDialog() = DialogResult.OK Then
                    ' A trailing "\" is only present for roots such as "C:\". Example: "C:\"
                    ' gives "C:\CAFtab.cadb", while "C:\Data" gives "C:\Data\CAFtab.cadb".
                    If .SelectedPath.Substring(.SelectedPath.Length - 1, 1) <> "\" Then
                        strFilename = .SelectedPath & "\" & "CAFtab.cadb"
                    Else
                        strFilename = .SelectedPath & "CAFtab.cadb"
                    End If

                    ' An existing store is never overwritten in create mode; the call returns
                    ' False and the user has to pick another folder.
                    If File.Exists(strFilename) Then
                        MessageBox.Show("CAFtab.cadb already exists at the location: '" & .SelectedPath & "'.", ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                        Return False
                    Else
                        ' The path is passed back in UNC form so that every user of the shared
                        ' store gets the same location.
                        strBrowsedTo = ConvertToUNC(strFilename)
                        Return True
                    End If
                Else
                    strBrowsedTo = ""
                    Return False
                End If
            End With
        Else
            With FileD
                .DefaultExt = ".cadb"
                .Filter = "QUAVOVEX Datastore Files (CAFtab.cadb)|CAFtab.cadb"
                .Title = "Select DataStore File..."
                .FileName = "CAFtab.cadb"
                .ReadOnlyChecked = True
                If .ShowDialog() = DialogResult.OK Then
                    ' The file name (whatever the folder and separator) is compared without regard
                    ' to case against "CAFtab.cadb". This accepts
                    ' only a file with exactly that name, whatever its folder.
                    If Path.GetFileName(.FileName).ToLower = "CAFtab.cadb".ToLower Then
                        strFilename = .FileName
                        strBrowsedTo = ConvertToUNC(strFilename)
                        Return True
                    Else
                        MessageBox.Show("Please select a valid 'CAFtab.cadb' file.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        strBrowsedTo = ""
                        Return False
                    End If
                Else
                    strBrowsedTo = ""
                    Return False
                End If
            End With
        End If
    End Function

    ''' <summary>
    ''' This function pops up a folder browser dialogue box and returns the selected directory.
    ''' Access allowed to the DB engine, but no ODBC in VCBE.
    ''' </summary>
    Function BrowseToOldDatasource(ByRef strBrowsedTo As String) As Boolean

        Dim FBD As New FolderBrowserDialog

        Dim strFilename As String

        With FBD
            .Description = "Please browse to the folder containing a CAFtab.mdb file."
            If .ShowDialog() = DialogResult.OK Then
                If .SelectedPath.Substring(.SelectedPath.Length - 1, 1) <> "\" Then
                    strFilename = .SelectedPath & "\" & "CAFtab.mdb"
                Else
                    strFilename = .SelectedPath & "CAFtab.mdb"
                End If

                If File.Exists(strFilename) Then
                    strBrowsedTo = ConvertToUNC(strFilename)
                    Return True
                Else
                    MessageBox.Show("CAFtab.mdb does not exist at the location: '" & .SelectedPath & "'.", ProductName, MessageBoxButtons.OKCancel, MessageBoxIcon.Warning)
                    ' Unlike the other failure paths, this one hands back the path that was
                    ' tried, so the caller can report where the file was looked for.
                    strBrowsedTo = strFilename
                    Return False
                End If
            Else
                strBrowsedTo = ""
                Return False
            End If
        End With

    End Function

    ''' <summary>
    ''' Generates a standard connection string for the Data Store referenced by strDataSourceLocation.
    ''' </summary>
    ''' <remarks>Doesn't check whether the datastore represented by the parameter exists or not.</remarks>
    Function GetStandardConnectionString(ByVal strDataSourceLocation As String) As String

        ' The location is inserted as given; this function never quotes or validates it. The
        ' password must match the one the data store was created with.
        Return ("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & strDataSourceLocation & ";" & _
                "Jet OLEDB:Database Password=<DB_PASSWORD>;" & _
                "Persist Security Info=True;")

    End Function

    ''' <summary>
    ''' Compacts strSource into a side file named strDest &amp; "CAR". When source and
    ''' destination are the same path, the compacted copy then replaces the live file. Failures
    ''' are reported to the user, never thrown to the caller.
    ''' </summary>
    Public Sub CompactAndRepairDatabase(ByVal strSource As String, ByVal strDest As String)
        Try
            'First of all, try to compact the DB...
            Try
                Dim Engine As New JRO.JetEngine
                ' Jet cannot compact a file onto itself, so the output always goes to a
                ' separate "CAR" file next to strDest. The password in both strings must match
                ' the one in GetStandardConnectionString.
                Engine.CompactDatabase("Data Source=" & strSource & "; Jet OLEDB:Database Password=<DB_PASSWORD>;", _
                                        "Data Source=" & strDest & "CAR; Jet OLEDB:Database Password=<DB_PASSWORD>;")

            Catch e As Exception
                MessageBox.Show("Compact and repair failed on the data store at '" & strSource & "'." & vbCrLf & e.Message, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ' Leaving here before the replacement step means a failed compaction never
                ' touches the source file.
                Exit Sub
            End Try

            'Now we check to see if the DB we wish to compact is the one that is currently open / being used, and if so, copy the new compacted file 
            'on top of the current DB.
            If strSource = strDest Then
                'Remove the existing DB and use the compacted copy as the live DB instead...
                File.Delete(strSource)
                ' Only reached for an in-place compaction. The source has just been deleted,
                ' so from here until the copy finishes the only good data is in the "CAR"
                ' file.
                System.IO.File.Copy(strSource & "CAR", strSource)
                System.IO.File.Delete(strSource & "CAR")
            End If

            MessageBox.Show("Compact and repair complete.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show("Compact and repair could not replace the data store at '" & strSource & "'." & vbCrLf & ex.Message, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

#Region "CAFtab.bak routines"

    ''' <summary>
    ''' This function retrieves all the companies from the 'Companies' table in CAFtab.bak and returns a CaltaDor
    ''' object with them as NBSVCards nested inside it.
    ''' </summary>
    <CLSCompliant(False)> _
    Function GetAllCompaniesFromDBAsNBSVCard(ByVal objDBConn As clsDatabaseConnection) As CaltaDor.CaltaDorType

        Try
            Dim intIterator As Integer
            Dim objCAFgen As New CaltaDor.CaltaDorType
            Dim strCompanySQL As String = "SELECT * FROM [Companies]"
            ' Each row of Companies holds one company as an XML document in its Content
            ' column.
            Dim objRS As ADODB.Recordset = objDBConn.Execute(strCompanySQL, False)
            Dim objNewCompanyXML As XmlDocument
            Dim objNewCompany As CaltaDor.ContactType
            Dim strContent As String

            'Get all the companies from the Companies table...
            If objRS IsNot Nothing Then

                ' ADO can report -1 when it cannot count rows, which still enters the loop;
                ' the EOF test is what ends it.
                If objRS.RecordCount <> 0 Then

                    objRS.MoveFirst()
                    While Not objRS.EOF

                        'get the XML doc...
                        Try
                            strContent = objRS.Fields("Content").Value.ToString
                            objNewCompanyXML = New XmlDocument
                            objNewCompanyXML.LoadXml(strContent)

                            ' The contact is the first child of the stored document's root
                            ' element.
                            objNewCompany = New CaltaDor.ContactType(objNewCompanyXML.DocumentElement.FirstChild)
                            With objNewCompany
                                'Add any subcompanies of this company specifically...

                                For intIterator = 0 To .GetContactCount - 1
                                    ' Sub-companies are taken out before the parent is
                                    ' stripped, because stripping removes the parent's nested
                                    ' contacts. Each sub-company is added as a top-level
                                    ' company in its own right.
                                    objCAFgen.AddCompany(StripCAContactDetritus(objNewCompany.GetContactAt(intIterator)))
                                Next

                                objNewCompany = StripCAContactDetritus(objNewCompany)
                                objCAFgen.AddCompany(objNewCompany)

                            End With
                        Catch e As Exception
                        End Try

                        ' A row whose XML fails to load or convert is skipped without any
                        ' report, and the loop moves on to the next row.
                        objRS.MoveNext()
                    End While
                End If
            End If

            objNewCompanyXML = Nothing

            If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
            objRS = Nothing

            Return objCAFgen

        Catch e As Exception
            ' Any failure outside a single row returns Nothing rather than a partial list, so
            ' callers must check for Nothing.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Removes the CAFgen-only fields from the contact and leaves its vCard fields. The passed
    ''' object itself is changed and then returned.
    ''' </summary>
    Private Function StripCAContactDetritus(ByVal objCompany As CaltaDor.ContactType) As CaltaDor.ContactType

        With objCompany

            .RemoveCompanyName()

            Dim intIterator As Integer

            ' VB evaluates a For bound once, so calling Remove once per counted item clears
            ' every occurrence even though the count shrinks.
            For intIterator = 0 To .GetCompanyRoleCount - 1
                .RemoveCompanyRole()
            Next
            For intIterator = 0 To .GetContactCount - 1
                .RemoveContact()
            Next
            For intIterator = 0 To .GetContactEmailAddressCount - 1
                .RemoveContactEmailAddress()
            Next
            .RemoveContactName()
            .RemoveContactPosition()
            .RemoveContactSalutation()
            .RemoveContactTitle()
            .RemovePostalAddress()
            .RemoveFormAddress()
            .RemoveNotes()
            .RemoveGlobalID()
            .RemoveOldCAFgenID()
            .RemoveIsCA()

        End With

        Return objCompany

    End Function


#End Region

    ''' <summary>
    ''' Maps a company and its immediate sub-companies to vCard form.
    ''' </summary>
    <CLSCompliant(False)> _
    Function SetCompanyVCardDetails(ByVal objDBConn As clsDatabaseConnection, ByVal objContact As CaltaDor.ContactType) As CaltaDor.ContactType
        Try
            Dim objRS As New ADODB.Recordset
            Dim objCAFGen As New CaltaDor.CaltaDorType
            Dim intIterator As Integer

            ' If mapping the top contact fails it returns Nothing, the next line throws, and
            ' the function returns Nothing.
            objContact = MapCAFgenContactToNBSVCard(objContact)

            For intIterator = 0 To objContact.GetContactCount - 1
                ' The result is discarded because mapping changes each sub-contact in place
                ' within the parent's DOM.
                MapCAFgenContactToNBSVCard(objContact.GetContactAt(intIterator))
            Next

            ' The result is a fresh wrapper around the mapped DOM node.
            Return New CaltaDor.ContactType(objContact.getDOMNode())

        Catch e As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' This function basically converts from CAFgen UK's version of nCard to quavoVex vCard.
    ''' </summary>
    Private Function MapCAFgenContactToNBSVCard(ByVal objContact As CaltaDor.ContactType) As CaltaDor.ContactType

        Try
            With objContact
                'First up, get the ID...
                If .HasUID = True Then .RemoveUID()
                ' Any old UID is always dropped, and a new one is added only when a GlobalID
                ' exists. A contact without a GlobalID ends up with no UID.
                If .HasGlobalID = True Then .AddUID(New Altova.Types.SchemaString(.GetGlobalID.ToString))

                'Do the main COMPANY...
                Dim intIterator As Integer
                ' ORG, ROLE, NOTE, ADR, TEL, NAME, TITLE and EMAIL are each cleared before being
                ' rebuilt from the CAFgen fields, so mapping twice does not duplicate them.
                For intIterator = 0 To .GetORGCount - 1
                    .RemoveORG()
                Next
                If .HasCompanyName Then
                    Dim objOrgType As New CaltaDor.ORGType
                    objOrgType.AddOrgname(New Altova.Types.SchemaString(.GetCompanyName.ToString))
                    .AddORG(objOrgType)
                End If

                'Do the COMPANY ROLE...
                For intIterator = 0 To .GetROLECount - 1
                    .RemoveROLE()
                Next
                For intIterator = 0 To .GetCompanyRoleCount - 1
                    .AddROLE(New Altova.Types.SchemaString(.GetCompanyRoleAt(intIterator).ToString))
                Next

                'Also for the main company, do the NOTES...
                For intIterator = 0 To .GetNOTECount - 1
                    .RemoveNOTE()
                Next
                If .HasNotes Then
                    .AddNOTE(New Altova.Types.SchemaString(.GetNotes.ToString))
                End If

                'Do the postal (and faxical & telephonic) address(es)...
                Dim objADDRXML As CaltaDor.ADRType
                Dim objTELXML, objFAXXML As CaltaDor.TELType
                Dim intLineCount As Integer

                For intIterator = 0 To .GetADRCount - 1
                    .RemoveADR()
                Next
                For intIterator = 0 To .GetTELCount - 1
                    .RemoveTEL()
                Next
                If .HasPostalAddress Then


                    objADDRXML = New CaltaDor.ADRType

                    ' This holds the index of the last address line, not the count. Example: 3
                    ' lines give 2, which fills extadd, street and locality; no lines give -1
                    ' and fill nothing. Lines from the sixth onward are not carried over.
                    intLineCount = .GetPostalAddress.GetAddressLineCount - 1

                    If intLineCount >= 0 Then objADDRXML.AddExtadd(New Altova.Types.SchemaString(.GetPostalAddress.GetAddressLineAt(0).ToString))
                    If intLineCount >= 1 Then objADDRXML.AddStreet(New Altova.Types.SchemaString(.GetPostalAddress.GetAddressLineAt(1).ToString))
                    If intLineCount >= 2 Then objADDRXML.AddLocality(New Altova.Types.SchemaString(.GetPostalAddress.GetAddressLineAt(2).ToString))
                    If intLineCount >= 3 Then objADDRXML.AddRegion(New Altova.Types.SchemaString(.GetPostalAddress.GetAddressLineAt(3).ToString))
                    If intLineCount >= 4 Then objADDRXML.AddCountry(New Altova.Types.SchemaString(.GetPostalAddress.GetAddressLineAt(4).ToString))
                    ' The postcode has its own field and is mapped whatever the number of
                    ' lines.
                    If .GetPostalAddress.HasPostCode Then objADDRXML.AddPcode(New Altova.Types.SchemaString(.GetPostalAddress.GetPostCode.ToString))
                    .AddADR(objADDRXML)

                    If .GetPostalAddress.HasTelephoneNumber Then
                        objTELXML = New CaltaDor.TELType
                        ' The number is written as the TEL type value; telephone and fax both
                        ' become TEL entries and are told apart only by their order.
                        objTELXML.AddTelTYPE(New CaltaDor.TelTYPEType(.GetPostalAddress.GetTelephoneNumber.Value.ToString))
                        .AddTEL(New CaltaDor.TELType(objTELXML))
                    End If
                    If .GetPostalAddress.HasFaxNumber Then
                        objFAXXML = New CaltaDor.TELType
                        objFAXXML.AddTelTYPE(New CaltaDor.TelTYPEType(.GetPostalAddress.GetFaxNumber.Value.ToString))
                        .AddTEL(New CaltaDor.TELType(objFAXXML))
                    End If
                End If

                'And now, the name, title and email address...
                For intIterator = 0 To .GetNAMECount - 1
                    .RemoveNAME()
                Next
                If .HasContactName Then .AddNAME(New Altova.Types.SchemaString(.GetContactName.ToString))
                For intIterator = 0 To .GetTITLECount - 1
                    .RemoveTITLE()
                Next
                If .HasContactTitle Then .AddTITLE(New Altova.Types.SchemaString(.GetContactTitle.ToString))

                Dim objEMAILtype As CaltaDor.EMAILType
                For intIterator = 0 To .GetEMAILCount - 1
                    .RemoveEMAIL()
                Next
                If .HasContactEmailAddress Then
                    objEMAILtype = New CaltaDor.EMAILType
                    objEMAILtype.AddEmailTYPE(New CaltaDor.EmailTYPEType(.GetContactEmailAddress.ToString))
                    .AddEMAIL(objEMAILtype)
                End If

                Return objContact

            End With

        Catch e As Exception
            ' Any failure returns Nothing instead of a partly mapped contact.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Inserts the instruction item type or overwrites the stored one, keyed on its ID. Returns
    ''' False on any failure rather than throwing.
    ''' </summary>
    <CLSCompliant(False)> _
    Function SetInstructionItemInDB(ByVal objDBConn As clsDatabaseConnection, ByVal objInstructionItemType As CaltaDor.InstructionItemType) As Boolean
        Dim objRS As ADODB.Recordset = Nothing
        Try
            Dim objCAFgen As New CaltaDor.CaltaDorType
            ' The item goes through its string form into a new document, so the stored XML is
            ' a document of its own.
            objCAFgen.AddGlobalInstructionItemType(New CaltaDor.InstructionItemType(objInstructionItemType.ToString))

            Dim strID, strXML, strSql As String

            ' The ID is the item's own string form, so two items with the same text share one
            ' row.
            strID = objCAFgen.GetGlobalInstructionItemType.ToString
            strXML = objCAFgen.getDOMNode().OuterXml
            ' Double quotes are doubled to keep the ID inside a Jet string literal. Example:
            ' ab"c becomes "ab""c".
            strSql = "SELECT * FROM [Instruction Item Types] WHERE [ID] = """ & Replace(strID, """", """""") & """"
            objRS = objDBConn.Execute(strSql, False)
            ' When no row is found a new one is added with ID and Content; otherwise only
            ' Content is replaced.
            If objRS.RecordCount = 0 Then
                objRS.AddNew()
                objRS.Fields("ID").Value = strID
                objRS.Fields("Content").Value = strXML
            Else
                objRS.Fields("Content").Value = strXML
            End If
            objRS.Update()
            If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
            objRS = Nothing
            Return True

        Catch e As Exception
            If objRS IsNot Nothing AndAlso objRS.State = ADODB.ObjectStateEnum.adStateOpen Then
                If objRS.EditMode <> ADODB.EditModeEnum.adEditNone Then objRS.CancelUpdate()
                objRS.Close()
            End If
            objRS = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Basically function to tidy up array handling.
    ''' </summary>
    ''' <remarks>For directly accessed fields only. Arrays need more processing.</remarks>
    Friend Function ISDBNull(ByVal objRSField As ADODB.Field) As Boolean

        If TypeOf objRSField.Value Is DBNull Then
            Return True
        Else
            Return False
        End If

    End Function

#Region "Multi User stuff..."

    ''' <summary>
    ''' One row of the Users table, meaning one lock held on one record. Every value is held as
    ''' a string.
    ''' </summary>
    Public Structure DBLockListing
        ''' <summary>
        ''' ID for the object (Form ID).
        ''' </summary>
        Dim ID As String
        Dim Type As String
        Dim LockedBy As String
        Dim MachineID As String
        Dim TimeLastUsed As String
    End Structure

    ''' <summary>
    ''' Gets the listing of current recordlocks and puts them into a collection from the mdb.
    ''' </summary>
    <CLSCompliant(False)> _
    Function GetRecordLockListing(ByVal objDBConn As clsDatabaseConnection) As Collection
        Dim objRS As ADODB.Recordset = Nothing
        Dim objListing As DBLockListing
        Dim objColListings As New Collection

        Try
            objRS = objDBConn.Execute(STR_SQL_GET_PROJECT_LOCKS, False)
            Do While objRS.EOF = False
                With objRS
                    ' Resetting the structure each row means no value can carry over from the
                    ' previous lock.
                    objListing = Nothing

                    ' The lock's ID is taken from the Record ID column, while LockedBy below
                    ' comes from the ID column. A null column becomes an empty string.
                    objListing.ID = .Fields(STR_DBFIELDNAME_RECORDID).Value.ToString()

                    objListing.Type = .Fields(STR_DBFIELDNAME_RECORDTYPE).Value.ToString()

                    objListing.LockedBy = .Fields(STR_DBFIELDNAME_ID).Value.ToString()

                    objListing.MachineID = .Fields(STR_DBFIELDNAME_MACHINEID).Value.ToString()

                    objListing.TimeLastUsed = .Fields(STR_DBFIELDNAME_TIMESTAMP).Value.ToString()

                    ' Adding a Structure to a Collection boxes a copy, so reusing objListing
                    ' for the next row is allowed.
                    objColListings.Add(objListing)
                End With
                objRS.MoveNext()
            Loop

            If objRS IsNot Nothing Then
                If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
                objRS = Nothing
            End If

            Return objColListings

        Catch e As Exception
            If objRS IsNot Nothing Then
                objRS.Close()
                objRS = Nothing
            End If
            ' A failure returns Nothing rather than a partial list, so callers must check for
            ' Nothing.
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Removes every lock row for the given record ID, whichever user or machine holds it. A
    ''' failure is shown to the user, not thrown.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Sub DeleteLockOnProject(ByVal objDBConn As clsDatabaseConnection, ByVal strID As String)
        Dim strDeletionSQL As String
        Dim objRS As ADODB.Recordset = Nothing

        Try
            ' Double quotes in the ID are doubled so that the value stays a single Jet string
            ' literal.
            strDeletionSQL = "DELETE FROM  [Users] WHERE [Record ID]= """ & Replace(strID, """", """""") & """"
            objRS = objDBConn.Execute(strDeletionSQL, False)
            If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRS.Close()
                objRS = Nothing
            End If

        Catch e As Exception
            If objRS IsNot Nothing Then
                If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
                objRS = Nothing
            End If
            MessageBox.Show("Error on Project Check-In.", ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

#End Region

End Module
