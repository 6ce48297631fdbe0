' Converts records from an older job database, read through ADODB recordsets, into CaltaDorType
' document models. The listing functions turn every company or job row into a lightweight listing
' object, and a caller passes one of those listings back to ImportOldContactToDom or
' ImportOldJobToDOM to build a full DOM. A job import first loads the templates from the project
' store into the DOM, then runs GetProject and a chain of GetAll routines chosen by the contract's
' form, and finally strips the templates and contract issuers back out before returning.
' BuildStatementOfRetention fills a late-bound form object from the current recordset row.
' Everything is compiled only when the Availability constant is not "STANDARD".
#If Not Availability = "STANDARD" Then
Imports System.Data.OleDb
Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports CAFgenData.modFileIO
Imports CAFgenConsts.modFileIO
Imports CAFgenConsts.modPublicValues
Imports CAFProjectStore.XMLWorkspaceObjectStore
Imports CaltaDor

Partial Public Module modConvert

    ''' <summary>
    ''' Pairs each contact address with the contact rows typed 'issuer' that carry the same company
    ''' name, so a company with two issuer rows appears twice.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_ISSUER As String = "SELECT a.*, c.* FROM [Contact Addresses File] a, [Contacts By Type] c WHERE a.[Company Name] = c.Company and c.Type = 'issuer'"

    ''' <summary>
    ''' Read by GetOldContactsListing with no filter, so every address row becomes one listing
    ''' entry.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_COMPANIES As String = "SELECT   CAF.*  FROM [Contact Addresses File] CAF"
    ''' <summary>
    ''' Read by GetOldJobListing, which takes only the Job Reference and Short Title columns from
    ''' each row.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_CONTRACTS As String = "SELECT * FROM [Job File]"
    ''' <summary>
    ''' Same text as the contracts query above; it returns every job row.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_PROJECT_TEAM As String = "SELECT * FROM [Job File]"
    ''' <summary>
    ''' The LEFT JOIN keeps every subcontract row, even one with no statement of reimbursement; that
    ''' row's reimbursement columns come back null.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_SUB_CONTRACTS As String = "SELECT  * FROM  [Sub Contracts]  LEFT JOIN [Statement of Reimbursement] ON [Sub Contracts].[Sub Contract] = [Statement of Reimbursement].[Sub Contract]"
    Private STR_SQL_CONVERT_GET_OUTTURN As String = "SELECT * FROM [Job File]"
    Private STR_SQL_CONVERT_GET_FORMSOFCONTRACTS As String = "SELECT * FROM [Forms Of Contract File]"
    ''' <summary>
    ''' Inner join on Form Reference, so a control row whose reference has no entry in the form
    ''' types table is dropped.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_FORMS_CONTRACTFORMFORMS As String = "SELECT CT.[Form Reference], CT.[Contract Form], FT.[Description] FROM [CAFgen Form Control File] CT, [CAFgen Form Types] FT WHERE CT.[Form Reference] = FT.[Form Reference]"
    Private STR_SQL_CONVERT_GET_ROLES As String = "SELECT DISTINCT [Company Type] FROM Distribution"
    ''' <summary>
    ''' DISTINCT collapses rows that match in every listed column, including the original, duplicate
    ''' and six copy columns.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_ROLEFORMS As String = "SELECT DISTINCT  CT.[Form Reference],  CT.[Contract Form], FT.Description, FT.Original, FT.Duplicate, FT.[Copy 1], FT.[Copy 2],  FT.[Copy 3], FT.[Copy 4],  FT.[Copy 5],  FT.[Copy 6] FROM [CAFgen Form Types] FT,  [CAFgen Form Control File] CT WHERE CT.[Form Reference] = FT.[Form Reference]"
    Private STR_SQL_CONVERT_GET_ALLFORMS As String = "SELECT CT.[Form Reference], CT.[Contract Form], FT.[Description] FROM [CAFgen Form Control File] CT, [CAFgen Form Types] FT WHERE CT.[Form Reference] = FT.[Form Reference]"
    ''' <summary>
    ''' Transactions are kept only where the IFC 84 table gives their form reference the exact
    ''' description 'Architects Instruction'.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_IFC84_AI_FORMS As String = "SELECT JT.* FROM [Job Transactions] JT,  [IFC 84 Table] IFC  Where JT.[Form Reference] = IFC.[Form Reference] AND   IFC.Description = 'Architects Instruction'"
    Private STR_SQL_CONVERT_GET_IFC84_INTERIM_FORMS As String = "SELECT JT.* FROM [Job Transactions] JT,  [IFC 84 Table] IFC  Where JT.[Form Reference] = IFC.[Form Reference] AND   IFC.Description = 'Interim Payment'"
    ''' <summary>
    ''' Same filter as the IFC 84 queries but against the MW 80 table.
    ''' </summary>
    Private STR_SQL_CONVERT_GET_MW80_AI_FORMS As String = "SELECT JT.* FROM [Job Transactions] JT,  [MW 80 Table] MW  Where JT.[Form Reference] = MW.[Form Reference]  AND   MW.Description = 'Architects Instruction'"
    Private STR_SQL_CONVERT_GET_MW80_INTERIM_FORMS As String = "SELECT JT.* FROM [Job Transactions] JT,  [MW 80 Table] MW  Where JT.[Form Reference] = MW.[Form Reference] AND   MW.Description = 'Interim Payment'"
    Private STR_SQL_CONVERT_GET_VARIATION_TYPES As String = "SELECT VT.* FROM [Variation Types] VT"

    ''' <summary>
    ''' Text forms of the boolean values, kept as lower case.
    ''' </summary>
    Private STR_TRUE As String = "true"
    Private STR_FALSE As String = "false"

    Private STR_ISSUED As String = "Issued"
    Private STR_DRAFT As String = "Draft"

    Private STR_ISINTERIM As String = "an interim payment"

    ''' <summary>
    ''' Clamps any value below 0.01 to zero, so negatives go too: -5 gives 0, 0.005 gives 0, and
    ''' 0.01 stays 0.01. If the conversion throws, the empty catch leaves the function at the
    ''' Decimal default of 0.
    ''' </summary>
    Private Function WeedOutSmallValues(ByVal decValue As Decimal) As Decimal

        Try
            If CDbl(decValue) < 0.01 Then
                WeedOutSmallValues = 0
                Exit Function
            End If

            WeedOutSmallValues = decValue
        Catch ex As Exception

        End Try

    End Function


    ''' <summary>
    ''' Returns one listing per address row in query order; a null name becomes an empty string and
    ''' rows sharing a name stay as separate entries. Any exception returns Nothing rather than a
    ''' partial collection, so callers must test for Nothing.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function GetOldContactsListing(ByVal objDBConn As clsDatabaseConnection) As VB.Collection
        Try

            Dim rsResults As Recordset
            Dim objCompanyListing As OldDBCompanyListing
            Dim colContacts As New VB.Collection

            rsResults = objDBConn.Execute(STR_SQL_CONVERT_GET_COMPANIES, False)

            With rsResults
                Do While Not .EOF

                    objCompanyListing = New OldDBCompanyListing
                    ' The null check comes before ToString because a DBNull value would otherwise
                    ' yield text that is not a real name.
                    If Not ISDBNull(rsResults.Fields("Company Name")) Then
                        objCompanyListing.CompanyName = rsResults.Fields("Company Name").Value.ToString
                    Else
                        objCompanyListing.CompanyName = ""
                    End If

                    colContacts.Add(objCompanyListing)

                    .MoveNext()
                Loop

                ' The recordset is closed only when it is still open, so a recordset that ended in
                ' another state does not raise here.
                If .State = ObjectStateEnum.adStateOpen Then .Close()
            End With
            rsResults = Nothing

            Return colContacts

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds one listing per job row with its reference and short title, null columns becoming
    ''' empty strings. The Reference set here is what ImportOldJobToDOM later hands to GetProject.
    ''' Any exception returns Nothing.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function GetOldJobListing(ByVal objDBConn As clsDatabaseConnection) As VB.Collection
        Try

            Dim rsResults As Recordset
            Dim objJobListing As OldDBJobListing
            Dim colJobs As New VB.Collection

            rsResults = objDBConn.Execute(STR_SQL_CONVERT_GET_CONTRACTS, False)

            With rsResults
                Do While Not .EOF

                    objJobListing = New OldDBJobListing
                    If Not ISDBNull(rsResults.Fields("Job Reference")) Then
                        objJobListing.Reference = rsResults.Fields("Job Reference").Value.ToString
                    Else
                        objJobListing.Reference = ""
                    End If

                    If Not ISDBNull(rsResults.Fields("Short Title")) Then
                        objJobListing.Title = rsResults.Fields("Short Title").Value.ToString
                    Else
                        objJobListing.Title = ""
                    End If

                    colJobs.Add(objJobListing)

                    .MoveNext()
                Loop

                ' Closing after the loop releases the recordset before the collection is returned.
                If .State = ObjectStateEnum.adStateOpen Then .Close()
            End With
            rsResults = Nothing

            Return colJobs

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds a DOM holding the company whose name matches the listing. Rows sharing that name
    ''' give one company. Any failure gives Nothing.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function ImportOldContactToDom(ByVal objOldDBConn As clsDatabaseConnection, ByVal objCompanyListing As OldDBCompanyListing) As CaltaDorType
        ' An exception anywhere, including in BuildCompany or the query, makes the function return
        ' Nothing instead of a DOM.
        Try

            Dim rsResults As Recordset
            Dim objDOM As New CaltaDorType
            Dim colContacts As New VB.Collection
            Dim objCompany As ContactType

            '--------------------------------------------------------------------------
            'GET ALL OF THE COMPANY INFORMATION
            '--------------------------------------------------------------------------
            'Then populate the connection type
            rsResults = objOldDBConn.Execute("SELECT   CAF.*  FROM [Contact Addresses File] CAF WHERE [Company Name] = """ & Replace(objCompanyListing.CompanyName, """", """""") & """", False)

            ' Double quotes in the name are doubled, so a name such as A "B" Ltd stays inside the
            ' quoted literal.
            ' BuildCompany reads every row of the recordset itself and leaves it at its end, so
            ' it is called once.
            With rsResults
                ' With no matching row the DOM is still returned, but it holds no company, so an
                ' empty result differs from the Nothing given on failure.
                If Not .EOF Then

                    objCompany = BuildCompany(objOldDBConn, rsResults, True, "")

                    objDOM.AddCompany(objCompany)

                End If

                If .State = ObjectStateEnum.adStateOpen Then .Close()
            End With
            rsResults = Nothing
            '--------------------------------------------------------------------------

            Return objDOM

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Converts one old job into a new DOM, returning bSuccess = False when the job's contract form
    ''' is not recognised.
    ''' </summary>
    <CLSCompliant(False)> _
    Public Function ImportOldJobToDOM(ByVal objOldDBConn As clsDatabaseConnection, ByVal objProjectStore As CAFProjectStore.ProjectStore, ByVal objJobListing As OldDBJobListing, ByRef bSuccess As Boolean) As CaltaDorType
        ' The DOM is created outside any Try, so exceptions from the project store loads below
        ' reach the caller unwrapped.
        Dim objDOM As New CaltaDorType
        Dim objContract As ContractType
        Dim objLibraryForm As FormLibType
        Dim objIssuedForm As FormLibType
        Dim objDraftForm As FormLibType
        Dim objContractForms As System.Data.DataTable
        Dim objForms As System.Data.DataTable
        Dim objInstructionItemTypes As System.Data.DataTable
        Dim objRoleForms As System.Data.DataTable
        Dim i As Integer
        Dim objXMLDoc As System.Xml.XmlDocument
        Dim objContractFormTemplate As ContractFormTemplateType
        Dim objFormTemplate As FormTemplateType
        Dim objInstructionItemType As InstructionItemTypeType
        Dim objRoleFormTemplate As RoleFormTemplateType

        ' bSuccess is only set False when GetProject finds no recognised contract form. Failures in
        ' GetProject and the form import are rethrown instead, so callers must handle both outcomes.
        bSuccess = True

        '--------------------------------------------------------------------------------------
        'Get all of the available form templates (content controls) that can be used
        '--------------------------------------------------------------------------------------
        objContractForms = objProjectStore.GetContractForms
        ' Each row's Content column holds an XML document whose root element's first child is the
        ' template node. Malformed XML makes LoadXml throw, and nothing here catches it.
        For i = 0 To objContractForms.Rows.Count - 1

            objXMLDoc = New System.Xml.XmlDocument
            objXMLDoc.LoadXml(CStr(objContractForms.Rows(i).Item("Content")))
            objContractFormTemplate = New ContractFormTemplateType(objXMLDoc.DocumentElement.FirstChild())
            objDOM.AddContractForm(objContractFormTemplate)

            objXMLDoc = Nothing
        Next i

        '------------
        'DO forms
        objForms = objProjectStore.GetForms
        ' Form templates follow the same Content layout as the contract form templates above.
        For i = 0 To objForms.Rows.Count - 1

            objXMLDoc = New System.Xml.XmlDocument
            objXMLDoc.LoadXml(CStr(objForms.Rows(i).Item("Content")))
            objFormTemplate = New FormTemplateType(objXMLDoc.DocumentElement.FirstChild())
            objDOM.AddForm(objFormTemplate)

            objXMLDoc = Nothing
        Next i

        '---------------------------
        'make sure we have created the required instruction item types in the data model.
        'currently INSTRUCTION ITEM TYPES ONLY MANIFEST ITSELF IN THE WEB SERVICES SAP CLIENT, THEY
        'DONT ACTUALLY EXIST ON THE WEB SERVICE IN THE DATA MODEL. THIS IS A PROBLEM BECAUSE WE DONT
        'STORE A COLLECTION OF THEM IN THE CALTADOR
        'therefore we need to import them
        objInstructionItemTypes = objProjectStore.GetInstructionItemTypes
        ' Instruction item types are built from the ID column alone, read as a string.
        For i = 0 To objInstructionItemTypes.Rows.Count - 1
            objInstructionItemType = New InstructionItemTypeType(CStr(objInstructionItemTypes.Rows(i).Item("ID")))
            objDOM.AddGlobalInstructionItemType(objInstructionItemType)
        Next i

        '---------------------------
        'GET ALL ROLE FORMS
        objRoleForms = objProjectStore.GetRoleForms
        ' Role form templates use the same Content layout; the document is not set to Nothing
        ' here, but each pass replaces it anyway.
        For i = 0 To objRoleForms.Rows.Count - 1
            objXMLDoc = New System.Xml.XmlDocument
            objXMLDoc.LoadXml(CStr(objRoleForms.Rows(i).Item("Content")))
            objRoleFormTemplate = New RoleFormTemplateType(objXMLDoc.DocumentElement.FirstChild())
            objDOM.AddRoleForm(objRoleFormTemplate)
        Next i
        '--------------------------------------------------------------------------------------

        '--------------------------------------------------------------------------------------
        'Get the information about the project and the contract
        '(and populate the data model with the required load of subcontracts,
        ' issued instruction and forms of application, certificates and payments)
        '--------------------------------------------------------------------------------------
        If GetProject(objOldDBConn, objDOM, objJobListing.Reference) Then

            ' now add one global issuer for the DOM, ahead of any issuer GetProject found
            objDOM.GetProject.GetContract.InsertIssuerAt(objProjectStore.GlobalIssuer, 0)

            '--------------------------------------------------------------------------------------
            'GET CONTRACTORS SUBCONTRACTS AND STATEMENT OF REIMBURSEMENTS
            '--------------------------------------------------------------------------------------
            GetAllSubContracts(objOldDBConn, objDOM)
            '--------------------------------------------------------------------------------------


            '--------------------------------------------------------------------------------------
            'ADD FORMS OF APPLICATION FOR PAYMENTS AND CERTIFICATES TO ANY FORMS OF CONTRACT
            '--------------------------------------------------------------------------------------
            Try

                'all of the forms of applications for payments and certificates are being added
                'to a library of possible forms and are then linked to the various form instance objects
                'but also appear in the batch of available forms that the user can then choose what gets
                'generated.

                '--------------------------------------------------------------------------------------
                'FIRST GET THE CURRENT CONTRACT
                objContract = objDOM.GetProject.GetContract()
                '--------------------------------------------------------------------------------------

                '----------------------------------------------------------------------------------------------------------------------
                'INITIALISE ANY FORMLIBS
                '----------------------------------------------------------------------------------------------------------------------
                If Not objContract.HasIssuedForms Then
                    ' The contract gets an issued and a draft library before any of the form
                    ' routines below run; an existing library is kept as it is.
                    objLibraryForm = New FormLibType
                    objContract.AddIssuedForms(objLibraryForm)
                End If

                If Not objContract.HasDraftForms Then
                    objLibraryForm = New FormLibType
                    objContract.AddDraftForms(objLibraryForm)
                End If
                '----------------------------------------------------------------------------------------------------------------------


                '----------------------------------------------------------------------------------------------------------------------
                'WORK OUT WHERE ALL THE FOAS GO
                '----------------------------------------------------------------------------------------------------------------------
                GetAllAIsForContract(objOldDBConn, objDOM)

                ' Payment forms depend on the contract family: MW contracts take progress
                ' payments, JCT contracts take interim certificates plus reimbursement and
                ' retention statements, and IFC contracts take interim payments plus reimbursement
                ' statements. A contract in none of these families gets no payment forms but still
                ' gets the common forms from the calls that follow.
                If IsContractMW80(objContract) Or IsContractMW98(objContract) Then
                    GetAllProgressPaymentsForContract(objOldDBConn, objDOM)

                ElseIf IsContractJCT80(objContract) Or IsContractJCT98(objContract) Then
                    GetAllInterimCertificatesForContract(objOldDBConn, objDOM)
                    GetAllStatementOfReimbursementForContract(objOldDBConn, objDOM)
                    GetAllStatementOfRetentionForContract(objOldDBConn, objDOM)

                ElseIf IsContractIFC84(objContract) Or IsContractIFC98(objContract) Then
                    GetAllInterimPaymentsForContract(objOldDBConn, objDOM)
                    GetAllStatementOfReimbursementForContract(objOldDBConn, objDOM)

                End If
                ' These six routines run for every contract family, after the family-specific
                ' payment forms.
                GetAllClerkOfWorksForContract(objOldDBConn, objDOM)
                GetAllNotificationToNFCForContract(objOldDBConn, objDOM)
                GetAllFailureToProvideProofOfPaymentForContract(objOldDBConn, objDOM)
                GetAllFailureToCompleteNSCWorksForContract(objOldDBConn, objDOM)
                GetAllPracticalCompletionNSCWorksForContract(objOldDBConn, objDOM)
                GetAllPartialPossessionByEmployerForContract(objOldDBConn, objDOM)

                'if we are a IFC or MW contract then get all of the extension of time variations
                'if we are a JCT contract then get all of the revisions to the completion date
                If IsContractJCT80(objContract) Or IsContractJCT98(objContract) Then
                    GetAllRevisionToCompletionDateForContract(objOldDBConn, objDOM)
                ElseIf IsContractMW80(objContract) Or IsContractMW98(objContract) Then
                    GetAllExtensionOfTimeForContract(objOldDBConn, objDOM)
                ElseIf IsContractIFC84(objContract) Or IsContractIFC98(objContract) Then
                    GetAllExtensionOfTimeForContract(objOldDBConn, objDOM)
                End If
                ' The completion and final certificate routines run for every contract family,
                ' after the time-related forms.
                GetAllCertificateOfNonCompletionForContract(objOldDBConn, objDOM)
                GetAllCancellationofCertificateOfNonCompletionForContract(objOldDBConn, objDOM)
                GetAllCertificateOfPracticalCompletionForContract(objOldDBConn, objDOM)
                GetAllCertificateOfCompletionOfMGDForContract(objOldDBConn, objDOM)
                GetAllFinalCertificateForContract(objOldDBConn, objDOM)

                '----------------------------------------------------------------------------------------------------------------------
                'EXPLICITLY MANAGE MEMORY WITH FORMLIBS
                '----------------------------------------------------------------------------------------------------------------------
                objLibraryForm = Nothing
                objIssuedForm = Nothing
                objDraftForm = Nothing
                objContract = Nothing
                '----------------------------------------------------------------------------------------------------------------------

            Catch ex As Exception
                ' Any failure in the form imports is rethrown with the job reference in its
                ' message and the original as its inner exception. Because this leaves the
                ' function, the template and issuer cleanup below does not run.
                Throw New System.Exception("Error importing " & objJobListing.Reference, ex)
            End Try


            '--------------------------------------------------------------------------------------
            'now get all of the instructions data for the contract
            GetAllInstructionTypes(objOldDBConn, objDOM)

        Else
            bSuccess = False
        End If

        '--------------------------------------------------------------------------------------
        'GET RID OF ALL TYPE INFORMATION (SO THAT WE DONT SAVE IT) 
        'ui validation logic checks that they are here (IT IS BECAUSE WE HAVE POPULATED THEM, BUT WE DONT SAVE THEM)
        '--------------------------------------------------------------------------------------
        For i = 0 To objDOM.GetContractFormCount - 1
            objDOM.RemoveContractForm()
        Next i

        For i = 0 To objDOM.GetFormCount - 1
            objDOM.RemoveForm()
        Next i

        ' Instruction item types are cleared the same way, counted once at loop start.
        For i = 0 To objDOM.GetGlobalInstructionItemTypeCount - 1
            objDOM.RemoveGlobalInstructionItemType()
        Next i

        ' Role form templates are cleared last among the templates, before the contract issuers.
        For i = 0 To objDOM.GetRoleFormCount - 1
            objDOM.RemoveRoleForm()
        Next i

        ' This removes every issuer on the contract, including the global issuer added after
        ' GetProject, so the saved job carries no contract-level issuer.
        For i = 0 To objDOM.GetProject.GetContract.GetIssuerCount - 1
            objDOM.GetProject.GetContract.RemoveIssuer()
        Next i


        '--------------------------------------------------------------------------------------
        Return objDOM
        '--------------------------------------------------------------------------------------

    End Function

    ''' <summary>
    ''' Builds a retention statement on objForm only when the row's Job Reference equals the
    ''' contract's reference; a null or different reference returns Nothing and leaves objForm
    ''' untouched. objForm is typed Object, so every member call on it is resolved at run time.
    ''' </summary>
    Friend Function BuildStatementOfRetention(ByVal rsResults As Recordset, ByVal objContract As ContractType, ByVal objForm As Object, ByVal strFormTitle As String, ByVal bIssued As Boolean) As Object

        With rsResults
            If Not ISDBNull(rsResults.Fields("Job Reference")) Then
                ' The two references are compared as plain strings, so any difference in case or
                ' spacing fails the match.
                If objContract.GetReference.ToString() = rsResults.Fields("Job Reference").Value.ToString Then

                    Dim strFormCode As String
                    ' Only a form of contract type of exactly "JCT 80" takes the JCT 80 code; any
                    ' other value, including non-JCT types, takes the JCT 98 code.
                    If objContract.GetContractForm.GetFormOfContractType().ToString() = "JCT 80" Then
                        strFormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80
                    Else
                        strFormCode = STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98
                    End If

                    '------------------------------------------------------------------------------------
                    'ADD THE FORM CODE (RE-PUT IT HERE SO THAT IT HAS PRECEDENCE
                    'OVER ANYTHING IMPORTED FOR BACKWARDS COMPATIBILITY
                    Dim objFormDescriptor As FormDescriptor = New FormDescriptor
                    ' The descriptor is added before any other data, and each call gets a fresh
                    ' GUID, so two statements built from the same row still get different form
                    ' references.
                    objFormDescriptor.AddFormCode(New Altova.Types.SchemaString(strFormCode))
                    objFormDescriptor.AddFormRef(New Altova.Types.SchemaString(GetGuid()))
                    objFormDescriptor.AddFormTitle(New Altova.Types.SchemaString(STR_FORMNAME_STATEMENT_OF_RETENTION))
                    objForm.addform(objFormDescriptor)

                    objFormDescriptor = Nothing
                    '------------------------------------------------------------------------------------

                    '---------------------------------------------------------------------------------------------------------------------
                    'Set up the basic information (dependent on the contract type)
                    If bIssued Then

                        ' Issued forms take the row's Issue Date and drafts take Date Created; a
                        ' null date goes to AddDateOfIssue with an empty string instead. Each
                        ' field sits in its own empty Try, so a failed field is skipped and the
                        ' form is still returned.
                        Try
                            If Not ISDBNull(rsResults.Fields("Issue Date")) Then
                                objForm.AddIssueDate(New Altova.Types.SchemaString(rsResults.Fields("Issue Date").Value.ToString))
                            Else
                                objForm.AddDateOfIssue(New Altova.Types.SchemaString(""))
                            End If
                        Catch ex As Exception
                        End Try

                    Else

                        Try
                            If Not ISDBNull(rsResults.Fields("Date Created")) Then
                                objForm.AddIssueDate(New Altova.Types.SchemaString(rsResults.Fields("Date Created").Value.ToString))
                            Else
                                objForm.AddDateOfIssue(New Altova.Types.SchemaString(""))
                            End If
                        Catch ex As Exception
                        End Try

                    End If

                    ' The flag is set outside any Try, so a failure here leaves the function with
                    ' an exception.
                    objForm.AddIsConvertedForm(New Altova.Types.SchemaBoolean(True))

                    Try
                        If Not ISDBNull(rsResults.Fields("Interim Certificate Number")) Then
                            ' The certificate number is passed as text to SchemaLong; if building
                            ' one from the text throws, the empty catch leaves the form without a
                            ' sequence number.
                            objForm.AddSeqNumber(New Altova.Types.SchemaLong(rsResults.Fields("Interim Certificate Number").Value.ToString))
                        Else
                            objForm.AddSeqNumber(New Altova.Types.SchemaLong(""))
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If objContract.HasIssuer Then
                            ' The contract's issuer is wrapped in a new ContactType before it is
                            ' added to the form; a contract without an issuer adds nothing.
                            objForm.AddIssuedBy(New ContactType(objContract.GetIssuer))
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If objContract.HasWorks Then
                            ' The contract's works value is passed directly to the form rather
                            ' than wrapped in a new object.
                            objForm.AddWorks(objContract.GetWorks)
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        ' The contractor, employer and dated values are copied from the contract
                        ' when its contract conditions hold that entry.
                        If objContract.HasContractConditions Then
                            If objContract.GetContractConditions.HasContractor Then
                                objForm.AddContractor(objContract.GetContractConditions.GetContractor)
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    Try
                        If objContract.HasContractConditions Then
                            If objContract.GetContractConditions.HasEmployer Then
                                objForm.AddEmployer(objContract.GetContractConditions.GetEmployer)
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    Try
                        If objContract.HasContractConditions Then
                            If objContract.GetContractConditions.HasDated Then
                                objForm.AddContractDated(objContract.GetContractConditions.GetDated)
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    ' The contract reference comes from the same row column that was matched
                    ' against the contract above.
                    Try
                        If Not ISDBNull(rsResults.Fields("Job Reference")) Then
                            objForm.AddContractReference(New Altova.Types.SchemaString(rsResults.Fields("Job Reference").Value.ToString))
                        Else
                            objForm.AddContractReference(New Altova.Types.SchemaString(""))
                        End If
                    Catch ex As Exception
                    End Try

                    ' Date Created is recorded for both issued forms and drafts, separately from
                    ' the issue date chosen above.
                    Try
                        If Not ISDBNull(rsResults.Fields("Date Created")) Then
                            objForm.AddDateCreated(New Altova.Types.SchemaString(rsResults.Fields("Date Created").Value.ToString))
                        Else
                            objForm.AddDateCreated(New Altova.Types.SchemaString(""))
                        End If
                    Catch ex As Exception
                    End Try

                    ' The issued flag records which date source was used above.
                    objForm.AddIsIssued(New Altova.Types.SchemaBoolean(bIssued))

                    ' The same object that was passed in is returned once it is filled.
                    BuildStatementOfRetention = objForm
                Else
                    BuildStatementOfRetention = Nothing
                End If
            Else
                BuildStatementOfRetention = Nothing
            End If
        End With
    End Function

End Module
#End If
