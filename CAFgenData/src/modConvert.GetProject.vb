' Reads one job from the project database by its reference and turns it into a project element of
' the CaltaDor document passed in. Several related recordsets are opened before the loop: employer
' and contractor addresses, the raw employer and contractor names, a company list and the
' sectional completions. Each job row then yields a ProjectType holding one contract. The contract
' is filled with its job team, issuer and allocated staff, works address, sections, contract
' conditions, contract form and out-turn figures. Most steps sit in their own Try, so a failure in
' one step leaves the other parts of the contract to be built, and the Finally block closes every
' recordset that was opened.
Imports ADODB
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports Altova.Types

Partial Public Module modConvert


    ''' <summary>
    ''' Gets the project data from the project database and adds it to the project DOM.
    ''' </summary>
    ''' <param name="objDBConn">The database to look through.</param>
    ''' <param name="objCaltaDor">The dom to add the project to.</param>
    ''' <param name="strID">The reference of the project to retrieve.</param>
    ''' <returns>Convert successful?</returns>
    Friend Function GetProject(ByVal objDBConn As clsDatabaseConnection, ByVal objCaltaDor As CaltaDorType, ByVal strID As String) As Boolean

        ' objParty and objOtherParty carry the employer and contractor built in the job-team step
        ' down to the contract-conditions step, where they become the Employer and Contractor
        ' elements.
        Dim objParty As ContactType = Nothing
        Dim objOtherParty As ContactType = Nothing
        Dim objMainProject As CaltaDor.ProjectType
        Dim objContract As CaltaDor.ContractType
        Dim objContractForm As CaltaDor.ContractFormType
        Dim objParties As CaltaDor.JobTeamType
        Dim objWorkingParty As CaltaDor.ContactType
        Dim newParty As ContactType
        Dim objIssuer As ContactType
        Dim objAllocatedStaff As ContactType
        Dim objSection As ContractSectionType
        Dim objValue As CaltaDor.MonetaryValueType
        ' These starting instances are replaced before every use: a fresh DamagesType is created
        ' for each section and again for the contract conditions.
        Dim objDefaultDamages As DamagesType = New DamagesType
        Dim objDefaultDefects As DamagesType = New DamagesType

        ' The recordsets start as Nothing so the Finally block can tell which of them were
        ' actually opened before an exception.
        Dim rsProjects As Recordset = Nothing
        Dim rsWorksName As Recordset = Nothing
        Dim rsFromAddress As Recordset = Nothing
        Dim rsToAddress As Recordset = Nothing
        Dim rsOldToAddress As Recordset = Nothing
        Dim rsOldFromAddress As Recordset = Nothing
        Dim rsSectionValues As Recordset = Nothing

        ' naForm is reused as the loop index for both the issuer's contacts and the document's
        ' contract forms, and naField indexes the forms within one contract form.
        Dim naForm As Integer
        Dim naField As Integer

        Dim stringSQL As String = ""
        Dim strContractor As String = ""
        Dim strEmployer As String = ""
        Dim isDemoJob As Boolean

        Dim isCorrectContractForm As Boolean = True

        Try
            'Projects --------------------------------------------------------------------

            stringSQL = "SELECT * FROM [Job File] WHERE [Job Reference] = """ & Replace(strID, """", """""") & """"
            ' Each double quote in strID is doubled so the value stays inside its quoted literal;
            ' for example, a reference of AB"1 is sent as "AB""1". The same quoting is used for
            ' every query built from a field value below.
            rsProjects = objDBConn.Execute(stringSQL, False)

            ' If no job matches strID, reading Employer here raises. The outer Catch passes that
            ' on to the caller, and nothing is added to the DOM.
            stringSQL = "SELECT  CAF.* , CBT.[Type] " &
            "FROM [Contact Addresses File] CAF, [Contacts By Type] CBT " &
            "WHERE CAF.[Company Name] = CBT.[Company] " &
            "AND CAF.[Company Name] = """ & Replace(rsProjects.Fields("Employer").Value.ToString, """", """""") & """"
            ' rsFromAddress joins the address file to the contacts-by-type table on company name
            ' for the job's employer, and BuildCompany reads it to build the employer party.
            rsFromAddress = objDBConn.Execute(stringSQL, False)

            stringSQL = "SELECT [Employer] FROM [Job File] WHERE [Job Reference] = """ & Replace(strID, """", """""") & """"
            ' rsOldFromAddress re-reads only the Employer column of the same job, so the loop
            ' inside the row can pick out the name that is passed to BuildCompany.
            rsOldFromAddress = objDBConn.Execute(stringSQL, False)

            stringSQL = "SELECT  CAF.* , CBT.[Type] " &
            "FROM [Contact Addresses File] CAF, [Contacts By Type] CBT " &
            "WHERE CAF.[Company Name] = CBT.[Company] " &
            "AND CAF.[Company Name] = """ & Replace(rsProjects.Fields("Contractor").Value.ToString, """", """""") & """"
            ' rsToAddress is the contractor's equivalent of rsFromAddress, keyed on the job's
            ' Contractor field.
            rsToAddress = objDBConn.Execute(stringSQL, False)

            stringSQL = "SELECT [Contractor] FROM [Job File] WHERE [Job Reference] = """ & Replace(strID, """", """""") & """"
            ' rsOldToAddress supplies the contractor name in the same way that rsOldFromAddress
            ' supplies the employer name.
            rsOldToAddress = objDBConn.Execute(stringSQL, False)

            stringSQL = STR_SQL_CONVERT_GET_COMPANIES
            ' The query text comes from a shared constant; the resulting recordset is only walked
            ' in the allocated-staff step, which rewinds it with MoveFirst for each issuer
            ' contact.
            rsWorksName = objDBConn.Execute(stringSQL, False)

            stringSQL = "SELECT DISTINCT    SC.* " &
            "FROM [Sectional Completions]SC " &
            "WHERE SC.[Job Reference] = """ & Replace(strID, """", """""") & """"
            ' All sectional-completion rows for the job reference are fetched once, here, and are
            ' read forward by the section loop inside the first job row.
            rsSectionValues = objDBConn.Execute(stringSQL, False)


            ' Each row of the job file that matches strID produces one project containing one
            ' contract, which is then appended to objCaltaDor.
            While Not rsProjects.EOF

                objMainProject = New CaltaDor.ProjectType       'Holds the contracts for a project. 
                ' The project and its contract each get a fresh identifier from GetGuid on every
                ' row, so no identifier from the database is carried over.
                objMainProject.AddProjectID(New SchemaString(GetGuid()))

                With rsProjects

                    objContract = New CaltaDor.ContractType2
                    objContract.AddGUID(New SchemaString(GetGuid()))
                    ' LastEdited is stamped with the current local time in a fixed year-month-day,
                    ' literal T, 24-hour time form; InvariantCulture keeps the separators the same
                    ' whatever the machine's locale.
                    objContract.AddLastEdited(New SchemaDateTime(Now.ToString("yyyy-MM-dd'T'HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture)))
                    objContract.AddIsJobInProgress(New SchemaBoolean(False))

                    ' isDemoJob is reset for each row so one job's demo flag does not carry over
                    ' into the next, and only a Dummy value equal to True sets it.
                    isDemoJob = False

                    If Not ISDBNull(.Fields("Dummy")) Then
                        If .Fields("Dummy").Value = True Then
                            isDemoJob = True
                        End If
                    End If

                    objContract.AddIsDemoJob(New SchemaBoolean(isDemoJob))

                    Dim objForm As CaltaDor.FormDescriptor

                    Try

                        ' The job team is built as employer first, then contractor; an exception
                        ' anywhere in this block skips the remaining steps of the block, including
                        ' adding the team to the contract.
                        objParties = New CaltaDor.JobTeamType

                        ' Every row is walked and each value that passes the null check overwrites
                        ' strEmployer, so the last one wins; if none passes, strEmployer keeps its
                        ' earlier value.
                        While Not rsOldFromAddress.EOF

                            ''Check whether employer existed before.  If left blank then it should not pass this.
                            If Not ISDBNull(rsOldFromAddress.Fields("Employer")) Then
                                strEmployer = rsOldFromAddress.Fields("Employer").Value.ToString()
                            End If

                            rsOldFromAddress.MoveNext()

                        End While

                        While Not rsOldToAddress.EOF

                            ''Check whether contractor existed before.  If left blank then it should not pass this.
                            If Not ISDBNull(rsOldToAddress.Fields("Contractor")) Then
                                strContractor = rsOldToAddress.Fields("Contractor").Value.ToString()
                            End If

                            rsOldToAddress.MoveNext()

                        End While


                        ''Employer Information
                        newParty = BuildCompany(objDBConn, rsFromAddress, True, strEmployer)
                        If newParty IsNot Nothing Then
                            objParties.AddTeamMember(newParty)
                        End If
                        objParty = newParty


                        ''Contractor Information
                        newParty = BuildCompany(objDBConn, rsToAddress, True, strContractor)
                        If newParty IsNot Nothing Then
                            objParties.AddTeamMember(newParty)         'This party information is also used for determining who becomes the contractor if needed.
                        End If
                        ' objOtherParty is the source of the Contractor element added to the
                        ' contract conditions further down.
                        objOtherParty = newParty


                        ' The team is attached only after both parties have been tried, so the
                        ' contract gets whichever of the two parties were built.
                        objContract.AddJobTeam(objParties)


                    Catch exError As Exception
                        'No contacts for project.
                    End Try

                    ' Clearing the reference stops this row's team object from being reused by the
                    ' next row, which creates its own.
                    objParties = Nothing

                    Try

                        If Not ISDBNull(.Fields("Job Reference")) Then
                            objContract.AddReference(New SchemaString(.Fields("Job Reference").Value.ToString))     ' Text 25 primary key. Ensure this number is unique. Validation errors will be raised during insert & edit.
                        Else
                            objContract.AddReference(New SchemaString(""))                                        'If the reference is empty then be sure to add a blank value.
                        End If

                    Catch exError As Exception
                        'Probably never in job file.  Could use a default property value.
                    End Try

                    ' The issuer is fetched from the database for every job row and added to the
                    ' contract before it is tested for Nothing; only the allocated-staff lookup
                    ' depends on that test.
                    objIssuer = GetTheIssuer(objDBConn)                                                 'Has the issuer office or head office CAF company information.

                    objContract.AddIssuer(objIssuer)

                    If objIssuer IsNot Nothing Then

                        Try

                            If Not ISDBNull(.Fields("Allocated Staff")) Then
                                ' Each issuer contact whose name equals the Allocated Staff text
                                ' is wrapped in its own ContactType and added as allocated staff.
                                ' Exit While leaves only the record walk, so the For continues and
                                ' two contacts with the same name would both be added.
                                For naForm = 0 To objIssuer.GetContactCount - 1
                                    ' MoveFirst rewinds the company list for each issuer contact,
                                    ' because the previous pass may have left it at EOF.
                                    rsWorksName.MoveFirst()
                                    While Not rsWorksName.EOF
                                        If objIssuer.GetContactAt(naForm).GetContactName.ToString = .Fields("Allocated Staff").Value.ToString Then

                                            objAllocatedStaff = New ContactType
                                            objAllocatedStaff.AddContact(objIssuer.GetContactAt(naForm))
                                            objContract.AddAllocatedStaff(objAllocatedStaff)
                                            Exit While


                                        End If
                                        rsWorksName.MoveNext()
                                    End While
                                Next
                            End If

                        Catch exError As Exception
                            'If allocated staff not set then ignore.
                        End Try

                    End If

                    Try

                        objWorkingParty = New CaltaDor.ContactType
                        ' BuildWorksAddress builds the works contact from the current job row, and
                        ' its result replaces the object created on the line above.
                        objWorkingParty = BuildWorksAddress(rsProjects)          ''Only building the one address as all else shows the Sub-contractor
                        If Not ISDBNull(.Fields("Short Title")) Then
                            objWorkingParty.AddCompanyName(New SchemaString(.Fields("Short Title").Value.ToString))
                            ' Job Title is read under the Short Title check alone; when Job Title
                            ' holds DBNull, ToString gives an empty string, so empty notes are
                            ' written.
                            objWorkingParty.AddNotes(New SchemaString(.Fields("Job Title").Value.ToString))
                        End If

                        ' The works contact is added even without a Short Title; in that case it
                        ' has no company name or notes from this row.
                        objContract.AddWorks(objWorkingParty)

                        objWorkingParty = Nothing

                    Catch exError As Exception
                        'There will always be a project address
                    End Try

                    Try
                        ' Each sectional-completion row becomes one ContractSectionType. Optional
                        ' fields are simply left off when the null check stops them, and an
                        ' exception in any row ends the loop, so the remaining sections are not
                        ' added.
                        While Not rsSectionValues.EOF
                            objSection = New ContractSectionType

                            If Not ISDBNull(rsSectionValues.Fields("Section Number")) Then
                                objSection.AddReference(New SchemaString(rsSectionValues.Fields("Section Number").Value.ToString))
                            End If

                            If Not ISDBNull(rsSectionValues.Fields("Description")) Then
                                objSection.AddDescription(New SchemaString(rsSectionValues.Fields("Description").Value.ToString))
                            End If

                            If Not ISDBNull(rsSectionValues.Fields("Section Value")) Then
                                ' IsNumeric guards the decimal conversion; for example, "1500.00"
                                ' is added as the section value, while "n/a" leaves the section
                                ' with no value element.
                                If IsNumeric(rsSectionValues.Fields("Section Value").Value.ToString) Then
                                    objValue = New CaltaDor.MonetaryValueType
                                    objValue.AddAmount(New SchemaDecimal(rsSectionValues.Fields("Section Value").Value.ToString))
                                    objSection.AddSectionValue(objValue)
                                End If
                            End If

                            If Not ISDBNull(rsSectionValues.Fields("Date of Possession")) Then
                                objSection.AddPossessionDate(New SchemaString(rsSectionValues.Fields("Date of Possession").Value.ToString))
                            End If


                            If Not ISDBNull(rsSectionValues.Fields("Original date for completion")) Then
                                objSection.AddProgrammedCompletion(New SchemaString(rsSectionValues.Fields("Original date for completion").Value.ToString))
                            End If


                            If Not ISDBNull(rsSectionValues.Fields("Revised date for Completion")) Then
                                objSection.AddRevisedCompletion(New SchemaString(rsSectionValues.Fields("Revised date for Completion").Value.ToString))
                            End If


                            If Not ISDBNull(rsSectionValues.Fields("Practical Completion Date")) Then
                                objSection.AddActualCompletion(New SchemaString(rsSectionValues.Fields("Practical Completion Date").Value.ToString))
                            End If

                            ' A fresh DamagesType is made for every section so that sections never
                            ' share one object; the rate and the period are each added only when
                            ' their own text is numeric.
                            objDefaultDamages = New DamagesType
                            If Not ISDBNull(rsSectionValues.Fields("Rate of damages")) Then
                                If IsNumeric(rsSectionValues.Fields("Rate of damages").Value.ToString) Then
                                    objDefaultDamages.AddAmount(New AmountType(rsSectionValues.Fields("Rate of damages").Value.ToString))
                                End If
                            End If

                            If Not ISDBNull(rsSectionValues.Fields("Rate per")) Then
                                If IsNumeric(rsSectionValues.Fields("Rate per").Value.ToString) Then
                                    objDefaultDamages.AddTimePeriod(New TimePeriodType(rsSectionValues.Fields("Rate per").Value.ToString))
                                End If
                            End If

                            ' The damages element is added to every section, even when neither the
                            ' rate nor the period was numeric and it is empty.
                            objSection.AddDamages(objDefaultDamages)
                            objDefaultDamages = Nothing

                            objDefaultDefects = New DamagesType

                            ' Each section's defects are in Months, with 0.00 unless the Defects
                            ' Period field is numeric.
                            objDefaultDefects.AddTimePeriod(New TimePeriodType("Months"))

                            If Not ISDBNull(rsSectionValues.Fields("Defects Period")) AndAlso IsNumeric(rsSectionValues.Fields("Defects Period").Value.ToString) Then
                                objDefaultDefects.AddAmount(New AmountType(rsSectionValues.Fields("Defects Period").Value.ToString))
                            Else
                                objDefaultDefects.AddAmount(New AmountType("0.00"))
                            End If

                            objSection.AddDefects(objDefaultDefects)
                            objDefaultDefects = Nothing

                            ' The section is added to the contract before the cursor moves on;
                            ' MoveNext is what lets the While loop reach EOF.
                            objContract.AddContractSection(objSection)
                            rsSectionValues.MoveNext()

                        End While

                    Catch exError As Exception

                    End Try

                    '---------------------------------------------------------------------------------
                    Try

                        'sets contract information in projectACcount
                        Dim objSelected As New ContractConditionsType

                        ' The final-payment period is the same shared constant for every contract
                        ' and is not read from the job row.
                        objSelected.AddPeriodFinalDateOfPayment(New SchemaInt(INT_PERIOD_FINALPAYMENT_PAYMENTCERTS))


                        Try
                            ' Each date is wrapped in its own Try, so a failure on one date still
                            ' lets the others and the rest of the conditions be set.
                            If Not ISDBNull(.Fields("Contract Date")) Then
                                objSelected.AddDated(New SchemaString(.Fields("Contract Date").Value.ToString))
                            Else
                                objSelected.AddDated(New SchemaString(""))         'Fix to stop dates out of synch.  Needs to be cleared to access it again.
                            End If
                        Catch
                        End Try

                        Try
                            If Not ISDBNull(.Fields("Commission Date")) Then
                                objSelected.AddCommissionedDate(New SchemaString(.Fields("Commission Date").Value.ToString))
                            Else
                                objSelected.AddCommissionedDate(New SchemaString(""))          'Fix to stop dates out of synch.  Needs to be cleared to access it again.
                            End If
                        Catch
                        End Try

                        Try
                            If Not ISDBNull(.Fields("Start On Site")) Then
                                objSelected.AddPossessionDate(New SchemaString(.Fields("Start On Site").Value.ToString))
                            Else
                                objSelected.AddPossessionDate(New SchemaString(""))          'Fix to stop dates out of synch.  Needs to be cleared to access it again.
                            End If
                        Catch
                        End Try

                        Try
                            If Not ISDBNull(.Fields("Base Date")) Then
                                objSelected.AddBaseDate(New SchemaString(.Fields("Base Date").Value.ToString))
                            Else
                                objSelected.AddBaseDate(New SchemaString(""))          'Fix to stop dates out of synch.  Needs to be cleared to access it again.
                            End If
                        Catch
                        End Try

                        ' Unlike the per-section defects, the contract-level Defects Period text
                        ' is passed to AmountType with no IsNumeric test; the period unit is
                        ' Months in both places.
                        objDefaultDefects = New DamagesType
                        objDefaultDefects.AddTimePeriod(New TimePeriodType("Months"))
                        If Not ISDBNull(.Fields("Defects Period")) Then
                            objDefaultDefects.AddAmount(New AmountType(.Fields("Defects Period").Value.ToString))
                        Else
                            objDefaultDefects.AddAmount(New AmountType("0.00"))
                        End If
                        objSelected.AddDefects(objDefaultDefects)

                        If Not ISDBNull(.Fields("Full Retention")) Then
                            ' A blank or non-numeric retention becomes 0; for example, "5" is
                            ' added as 5 and "abc" as 0. Half Retention and Default VAT Rate below
                            ' follow the same pattern.
                            If Not .Fields("Full Retention").Value.ToString = "" AndAlso IsNumeric(.Fields("Full Retention").Value.ToString) Then
                                objSelected.AddFullRetentionPercentage(New FullRetentionPercentageType(.Fields("Full Retention").Value.ToString))
                            Else
                                objSelected.AddFullRetentionPercentage(New FullRetentionPercentageType(0))
                            End If
                        Else
                            objSelected.AddFullRetentionPercentage(New FullRetentionPercentageType(0))        'May well be something in []Retention Amount
                        End If

                        If Not ISDBNull(.Fields("Half Retention")) Then
                            If Not .Fields("Half Retention").Value.ToString = "" AndAlso IsNumeric(.Fields("Half Retention").Value.ToString) Then
                                objSelected.AddHalfRetention(New HalfRetentionType(.Fields("Half Retention").Value.ToString))
                            Else
                                objSelected.AddHalfRetention(New HalfRetentionType(0))
                            End If
                        Else
                            objSelected.AddHalfRetention(New HalfRetentionType(0))            'May well be something in []Retention Amount
                        End If

                        If Not ISDBNull(.Fields("Sectional")) Then
                            ' The stored text is lowercased before being compared with STR_TRUE,
                            ' so differences in case still match; any other text, or the null
                            ' branch, gives False. VAT Alt Provis below is treated the same way.
                            If .Fields("Sectional").Value.ToString.ToLower = STR_TRUE Then
                                objSelected.AddSectionalCompletionAllowed(New SchemaBoolean(True))
                            Else
                                objSelected.AddSectionalCompletionAllowed(New SchemaBoolean(False))
                            End If
                        Else
                            objSelected.AddSectionalCompletionAllowed(New SchemaBoolean(False))
                        End If

                        If Not ISDBNull(.Fields("VAT Alt Provis")) Then
                            If .Fields("VAT Alt Provis").Value.ToString.ToLower = STR_TRUE Then
                                objSelected.AddVATAltProvs(New SchemaBoolean(True))
                            Else
                                objSelected.AddVATAltProvs(New SchemaBoolean(False))
                            End If
                        Else
                            objSelected.AddVATAltProvs(New SchemaBoolean(False))
                        End If

                        If Not ISDBNull(.Fields("Default VAT Rate")) Then
                            If Not .Fields("Default VAT Rate").Value.ToString = "" AndAlso IsNumeric(.Fields("Default VAT Rate").Value.ToString) Then
                                objSelected.AddVATRate(New VATRateType(.Fields("Default VAT Rate").Value.ToString))
                            Else
                                objSelected.AddVATRate(New VATRateType(0))
                            End If
                        Else
                            objSelected.AddVATRate(New VATRateType(0))
                        End If


                        ' Start On Site fills both the possession date above and the programmed
                        ' start date here, so both elements always hold the same text.
                        If Not ISDBNull(.Fields("Start On Site")) Then
                            objSelected.AddProgrammedStartDate(New SchemaString(.Fields("Start On Site").Value.ToString))
                        Else
                            objSelected.AddProgrammedStartDate(New SchemaString(""))
                        End If

                        If Not ISDBNull(.Fields("Org Practical Completion")) Then
                            objSelected.AddOriginalCompletionDate(New SchemaString(.Fields("Org Practical Completion").Value.ToString))
                        Else
                            objSelected.AddOriginalCompletionDate(New SchemaString(""))
                        End If

                        If Not ISDBNull(.Fields("Rev Practical Completion")) Then
                            objSelected.AddRevisedCompletionDate(New SchemaString(.Fields("Rev Practical Completion").Value.ToString))
                        Else
                            objSelected.AddRevisedCompletionDate(New SchemaString(""))
                        End If

                        If Not ISDBNull(.Fields("Ext Practical Completion")) Then
                            objSelected.AddActualCompletionDate(New SchemaString(.Fields("Ext Practical Completion").Value.ToString))
                        Else

                            objSelected.AddActualCompletionDate(New SchemaString(""))
                        End If

                        ' Employer and contractor are the objects built in the job-team step;
                        ' either one is omitted when its build returned Nothing or never ran.
                        If objParty IsNot Nothing Then

                            objSelected.AddEmployer(objParty)

                        End If

                        If objOtherParty IsNot Nothing Then

                            objSelected.AddContractor(objOtherParty)

                        End If

                        ' A new MonetaryValueType is created for each amount so that Contract Sum
                        ' and Antic Value never share one object; each is attached only when its
                        ' text is numeric.
                        objValue = New CaltaDor.MonetaryValueType


                        If Not ISDBNull(.Fields("Contract Sum")) Then
                            If IsNumeric(.Fields("Contract Sum").Value.ToString) Then
                                objValue.AddAmount(New SchemaDecimal(.Fields("Contract Sum").Value.ToString))
                                objSelected.AddContractSum(objValue)
                            End If
                        End If

                        objValue = New CaltaDor.MonetaryValueType

                        If Not ISDBNull(.Fields("Antic Value")) Then
                            If IsNumeric(.Fields("Antic Value").Value.ToString) Then
                                objValue.AddAmount(New SchemaDecimal(.Fields("Antic Value").Value.ToString))
                                objSelected.AddAnticipatedValue(objValue)
                            End If
                        End If

                        ' Damages are attached only when Rate of damages is numeric; Rate per is
                        ' then added after a null check only, with no IsNumeric test as in the
                        ' section loop.
                        objDefaultDamages = New DamagesType

                        If Not ISDBNull(.Fields("Rate of damages")) Then
                            If IsNumeric(.Fields("Rate of damages").Value.ToString) Then
                                objDefaultDamages.AddAmount(New AmountType(.Fields("Rate of damages").Value.ToString))
                                If Not ISDBNull(.Fields("Rate per")) Then
                                    objDefaultDamages.AddTimePeriod(New TimePeriodType(.Fields("Rate per").Value.ToString))
                                End If
                                objSelected.AddDamages(objDefaultDamages)
                            End If
                        End If

                        objDefaultDamages = Nothing

                        ' The conditions are added to the contract only at the end, so an
                        ' exception anywhere earlier in this Try leaves the contract with no
                        ' conditions element at all.
                        objContract.AddContractConditions(objSelected)
                        objSelected = Nothing

                    Catch exError As Exception
                        'Incase project accounts not filled or another error occurs the application will continue doing everything else
                    End Try

                    '---------------------------------------------------------------------------------

                    Try
                        objContractForm = New CaltaDor.ContractFormType
                        ' A null or unrecognised Contract Form still adds an empty
                        ' ContractFormType to the contract, but it clears isCorrectContractForm,
                        ' and no later row sets it back.
                        If ISDBNull(rsProjects.Fields("Contract Form")) = False AndAlso IsKnownContractForm(rsProjects.Fields("Contract Form").Value.ToString) = True Then
                            objContractForm.AddFormOfContractType(New FormOfContractType(.Fields("Contract Form").Value.ToString))
                        Else
                            isCorrectContractForm = False
                        End If

                        objContract.AddContractForm(objContractForm)

                        ' Form descriptors are copied from every contract form already in
                        ' objCaltaDor whose type text matches this job's. New FormDescriptor
                        ' objects are built from the code, ref and title strings rather than
                        ' reusing the document's own objects.
                        For naForm = 0 To objCaltaDor.GetContractFormCount - 1

                            If objCaltaDor.GetContractFormAt(naForm).GetFormOfContractType.ToString = objContractForm.GetFormOfContractType.ToString Then

                                For naField = 0 To objCaltaDor.GetContractFormAt(naForm).GetFormCount - 1

                                    objForm = New FormDescriptor
                                    objForm.AddFormCode(New SchemaString(objCaltaDor.GetContractFormAt(naForm).GetFormAt(naField).GetFormCode.ToString))
                                    objForm.AddFormRef(New SchemaString(objCaltaDor.GetContractFormAt(naForm).GetFormAt(naField).GetFormRef.ToString))
                                    objForm.AddFormTitle(New SchemaString(objCaltaDor.GetContractFormAt(naForm).GetFormAt(naField).GetFormTitle.ToString))
                                    objContractForm.AddForm(objForm)

                                Next

                            End If

                        Next

                    Catch exError As Exception

                    End Try

                    ' objForm is cleared after the form step, whether or not any descriptors were
                    ' copied.
                    objForm = Nothing
                    '---------------------------------------------------------------------------------

                    'Creats the outturn and adds it to the objContract
                    Try
                        ' The out-turn reuses the Org and Ext Practical Completion fields already
                        ' written to the conditions, and adds the end of the defects liability
                        ' period; blanks are written when the null branch is taken.
                        Dim objSelected As New OutTurnType

                        If Not ISDBNull(.Fields("Org Practical Completion")) Then
                            objSelected.AddPractionalCompletionDate(New SchemaString(.Fields("Org Practical Completion").Value.ToString))
                        Else
                            objSelected.AddPractionalCompletionDate(New SchemaString(""))
                        End If

                        If Not ISDBNull(.Fields("Ext Practical Completion")) Then
                            objSelected.AddExtendedCompletionDate(New SchemaString(.Fields("Ext Practical Completion").Value.ToString))
                        Else
                            objSelected.AddExtendedCompletionDate(New SchemaString(""))
                        End If

                        If Not ISDBNull(.Fields("DLP End Date")) Then
                            objSelected.AddEndOfDefectsLiabilityPeriod(New SchemaString(.Fields("DLP End Date").Value.ToString))
                        Else
                            objSelected.AddEndOfDefectsLiabilityPeriod(New SchemaString(""))
                        End If

                        ' Each money figure has its own Try and its own MonetaryValueType, so one
                        ' bad value drops only that figure and leaves the others in place.
                        Try
                            objValue = New CaltaDor.MonetaryValueType
                            If Not ISDBNull(.Fields("Contract Value")) Then
                                If IsNumeric(.Fields("Contract Value").Value.ToString) Then
                                    objValue.AddAmount(New SchemaDecimal(.Fields("Contract Value").Value.ToString))
                                    objSelected.AddCurrentEstimatedFinalContractSum(objValue)
                                End If
                            End If

                        Catch
                        End Try

                        Try
                            objValue = New CaltaDor.MonetaryValueType
                            If Not ISDBNull(.Fields("Total Additions")) Then
                                If IsNumeric(.Fields("Total Additions").Value.ToString) Then
                                    objValue.AddAmount(New SchemaDecimal(.Fields("Total Additions").Value.ToString))
                                    objSelected.AddTotalEstimatedAdditions(objValue)
                                End If
                            End If

                        Catch
                        End Try

                        Try
                            objValue = New CaltaDor.MonetaryValueType
                            If Not ISDBNull(.Fields("Total Ommissions")) Then
                                If IsNumeric(.Fields("Total Ommissions").Value.ToString) Then
                                    objValue.AddAmount(New SchemaDecimal(.Fields("Total Ommissions").Value.ToString))
                                    objSelected.AddTotalEstimatedOmmissions(objValue)
                                End If
                            End If

                        Catch
                        End Try

                        Try
                            objValue = New CaltaDor.MonetaryValueType
                            If Not ISDBNull(.Fields("Amount Paid")) Then
                                If IsNumeric(.Fields("Amount Paid").Value.ToString) Then
                                    objValue.AddAmount(New SchemaDecimal(.Fields("Amount Paid").Value.ToString))
                                    objSelected.AddAmountCertified(objValue)
                                End If
                            End If

                        Catch
                        End Try

                        ' The out-turn is added even when none of the money figures were numeric,
                        ' in which case it holds only the three dates.
                        objContract.AddOutTurn(objSelected)

                    Catch exError As Exception

                    End Try

                    '---------------------------------------------------------------------------------
                    'Add the contract to the project.
                    objMainProject.AddContract(objContract)

                    'Add the project to the dom.
                    objCaltaDor.AddProject(objMainProject)

                    'Remove any references.
                    objContract = Nothing
                    objMainProject = Nothing

                    ' Advancing the project cursor here, inside the With, is what ends the outer
                    ' While; without it the same row would be converted again and again.
                    .MoveNext()

                End With

            End While
        Catch ex As Exception
            'pass the error on to the caller
            Throw
        Finally
        'Clear up references
        If rsProjects IsNot Nothing Then
            ' Cleanup runs whether or not an exception was raised above. Each recordset is
            ' closed only if it was opened.
            rsProjects.Close()

        End If
        ' Each variable is set to Nothing after it is closed, so the recordset objects are not
        ' kept referenced once the function returns.
        rsProjects = Nothing

        If rsFromAddress IsNot Nothing Then
            rsFromAddress.Close()
        End If
        rsFromAddress = Nothing

        If rsOldFromAddress IsNot Nothing Then
            rsOldFromAddress.Close()
        End If
        rsOldFromAddress = Nothing

        If rsToAddress IsNot Nothing Then
            rsToAddress.Close()
        End If
        rsToAddress = Nothing

        If rsOldToAddress IsNot Nothing Then
            rsOldToAddress.Close()
        End If
        rsOldToAddress = Nothing

        If rsWorksName IsNot Nothing Then
            rsWorksName.Close()
        End If
        rsWorksName = Nothing

        ' rsSectionValues is closed last, together with the other lookups opened before the loop,
        ' since all of them stay open across every job row.
        If rsSectionValues IsNot Nothing Then
            rsSectionValues.Close()
        End If
        rsSectionValues = Nothing
        End Try

        ' The result is True unless some job's Contract Form was null or not recognised. An error
        ' outside the guarded steps above reaches the caller instead.
        GetProject = isCorrectContractForm

    End Function


End Module
