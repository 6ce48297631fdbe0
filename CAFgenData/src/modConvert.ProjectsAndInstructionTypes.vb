Imports ADODB
Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports CAFProjectStore.Constructs
Imports CAFProjectStore
Imports CAFgenDatabaseConsts
Imports CAFProjectXMLValidation
Imports CAFgenData.modErrorHandler
Imports CAFgenData.modNodes
Imports CAFgenData.modDatabase
Imports CAFgenData.modNodeFactory
Imports CAFgenData.modFileIO
Imports CAFgenData.modUserInfo

Partial Public Module modConvert

#Region "Constants"



#End Region

    ''' <summary>
    ''' This function will get all the project details from the original database and add
    ''' the project to the projects collection
    ''' </summary>
    ''' <param name="objDBConn">The connection that links to the original database</param>
    ''' <param name="objCaltaDor">The current CaltaDorType</param>
    ''' <remarks></remarks>
    Friend Sub GetAllProjects(
        ByVal objDBConn As clsDatabaseConnection,
        ByVal objCaltaDor As CaltaDorType)

        'If there is an error then pass it on to the caller
        Try

            'the issuer found so far
            Dim objContact As ContactType = Nothing

            'get all the projects in the db
            Dim objRS As Recordset = objDBConn.Execute(STR_SQL_CONVERT_GET_CONTRACTS, False)

            'step through and convert them all in turn
            While Not objRS.EOF

                'create a new project instance
                Dim objProject As New ProjectType

                'add the id to the project
                objProject.AddProjectID(New Altova.Types.SchemaString(GetGuid))

                ' All .Fields calls below read the current record. Each step has its own Try, so a
                ' failing field leaves only that part unset and the record is still added. A
                ' failure outside those inner blocks reaches the outer Try, which ends the whole
                ' import and leaves the recordset open.
                With objRS
                    ' These counters are reused by every search loop in this record.
                    Dim q As Integer
                    Dim j As Integer
                    ' This is declared outside the contract form Try so the tidy-up after it can
                    ' still reach it.
                    Dim objForm As FormDescriptor

                    'get the information for the team
                    Dim objProjectTeam As New ProjectTeamType

                    'wrap the employer in a contact type
                    Try
                        'wrap the employer in a contact type
                        If Not .Fields("Employer") Is Nothing Then

                            'add all the contacts that are to do with this contract
                            For q = 0 To objCaltaDor.GetCompanyCount - 1

                                'if this contact is linked to this instruction
                                If objCaltaDor.GetCompanyAt(q).GetCompanyName.ToString = .Fields("Employer").Value.ToString() Then

                                    'add it to the project
                                    objProjectTeam.AddTeamMember(objCaltaDor.GetCompanyAt(q))

                                End If

                            Next q

                        End If

                        'wrap the contractor in a contact type
                        If Not .Fields("Contractor") Is Nothing Then

                            'add all the contacts that are to do with this contract
                            For q = 0 To objCaltaDor.GetCompanyCount - 1

                                'if this contact is linked to this instruction
                                If objCaltaDor.GetCompanyAt(q).GetCompanyName.ToString = .Fields("Contractor").Value.ToString() Then

                                    'add it to the project
                                    objProjectTeam.AddTeamMember(objCaltaDor.GetCompanyAt(q))

                                End If

                            Next q

                        End If

                        'add the members to the project
                        objProject.AddProjectTeam(objProjectTeam)

                    Catch objException As Exception
                        'do nothing
                    End Try

                    'tidy up
                    objProjectTeam = Nothing

                    'create a contract
                    Dim objContract As New ContractType2

                    'add the guid to the contract
                    objContract.AddGUID(New Altova.Types.SchemaString(GetGuid))

                    'add the job ref to the contract
                    Try

                        ' A DBNull value gives an empty string from ToString, so a null job
                        ' reference becomes an empty reference rather than an error.
                        If Not .Fields("Job Reference") Is Nothing Then
                            objContract.AddReference(New Altova.Types.SchemaString(.Fields("Job Reference").Value.ToString))
                        Else
                            objContract.AddReference(New Altova.Types.SchemaString(""))
                        End If
                    Catch objException As Exception
                        'do nothing
                    End Try

                    'get the issuer
                    Dim objOverviewContact As ContactType
                    ' This variable is reused for both the issuer and contractor wrappers.
                    Dim objNewContact As ContactType

                    'clear the issuer found for any earlier record
                    objContact = Nothing

                    ' The issuer is matched against the issuer of the DOM's current project, not
                    ' against a field of this record, so every converted contract gets the same
                    ' issuer. Every company with that name adds another issuer entry.
                    Try
                        'add all the contacts that are to do with this contract
                        For j = 0 To objCaltaDor.GetCompanyCount - 1

                            'if this contact is linked to this instruction
                            If objCaltaDor.GetCompanyAt(j).GetCompanyName.ToString = objCaltaDor.GetProject.GetContract.GetIssuer.GetCompanyName().ToString Then

                                'get the contact
                                objContact = objCaltaDor.GetCompanyAt(j)

                                'wrap it up in a contact type
                                objNewContact = New ContactType(objContact)

                                'add the contact to the instruction
                                objContract.AddIssuer(objNewContact)

                            End If

                        Next j
                    Catch objException As Exception
                        'do nothing
                    End Try

                    ' objContact lives outside the record loop but is cleared above, so it is set
                    ' here only when an issuer matches for this record.
                    If Not objContact Is Nothing Then

                        'add all staff and special requirements
                        Try

                            ' Staff are found by contact name among the contacts of objContact
                            ' only.
                            If Not .Fields("Allocated Staff") Is Nothing Then

                                Dim objStaffContact As New ContactType

                                'add all the contacts that are to do with this contract
                                For q = 0 To objContact.GetContactCount - 1

                                    ' This inner Try lets one unreadable contact fail without
                                    ' stopping the search through the rest.
                                    Try
                                        'if this contact is linked to this instruction
                                        If objContact.GetContactAt(q).GetContactName.ToString = .Fields("Allocated Staff").Value.ToString() Then

                                            'add it to the project
                                            objStaffContact.AddContact(objContact.GetContactAt(q))

                                        End If
                                    Catch objException As Exception
                                        'keep going and look for the others
                                    End Try
                                Next

                                'add the staff contact to the contract
                                If objStaffContact.GetContactCount > 0 Then objContract.AddAllocatedStaff(objStaffContact)

                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try
                    End If

                    'add the works address
                    Try
                        ' BuildWorksAddress is given the whole recordset and must read only the
                        ' current row. If it moved the cursor, the MoveNext at the end would skip
                        ' or repeat records.
                        Dim objWorksOverviewAddress As ContactType
                        objWorksOverviewAddress = BuildWorksAddress(objRS)
                        objContract.AddWorks(objWorksOverviewAddress)
                        objWorksOverviewAddress = Nothing

                    Catch objException As Exception
                        'do nothing
                    End Try

                    'create dates in a date type
                    Try
                        'create a new type
                        Dim objContractConditions As New ContractConditionsType

                        'add the dates

                        'date of Contract
                        Try

                            ' Dates are kept as the field's text and are not parsed. A Date
                            ' value's ToString follows the current culture, so the stored form
                            ' depends on the machine's regional settings.
                            If Not .Fields("Contract Date") Is Nothing Then
                                objContractConditions.AddDated(New Altova.Types.SchemaString(.Fields("Contract Date").Value.ToString))
                            Else
                                objContractConditions.AddDated(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'date of commission
                        Try

                            If Not .Fields("Commission Date") Is Nothing Then
                                objContractConditions.AddCommissionedDate(New Altova.Types.SchemaString(.Fields("Commission Date").Value.ToString))
                            Else
                                objContractConditions.AddCommissionedDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'date of possession
                        Try
                            ' Start On Site feeds both the possession date here and the programmed
                            ' start date below.
                            If Not .Fields("Start On Site") Is Nothing Then
                                objContractConditions.AddPossessionDate(New Altova.Types.SchemaString(.Fields("Start On Site").Value.ToString))
                            Else
                                objContractConditions.AddPossessionDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'base date
                        Try

                            If Not .Fields("Base Date") Is Nothing Then
                                objContractConditions.AddBaseDate(New Altova.Types.SchemaString(.Fields("Base Date").Value.ToString))
                            Else
                                objContractConditions.AddBaseDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'defects liability period
                        Try
                            ' The defects period reuses DamagesType with the unit fixed to months.
                            ' A field value of "12" gives an amount of 12 with a period of Months.
                            Dim objDefectsPeriod As New DamagesType
                            objDefectsPeriod.AddTimePeriod(New TimePeriodType("Months"))

                            If Not .Fields("Defects Period") Is Nothing Then
                                objDefectsPeriod.AddAmount(New AmountType(.Fields("Defects Period").Value.ToString))
                            Else
                                ' When there is no field, the amount is zero months.
                                objDefectsPeriod.AddAmount(New AmountType("0.00"))
                            End If

                            'add the defects period to the contract conditions
                            objContractConditions.AddDefects(objDefectsPeriod)
                        Catch objException As Exception
                        End Try

                        'full retention percentage
                        Try

                            ' The retention percentage is taken as the field text and defaults to
                            ' 0 when the field is absent.
                            If Not .Fields("Full Retention") Is Nothing Then
                                objContractConditions.AddFullRetentionPercentage(New FullRetentionPercentageType(.Fields("Full Retention").Value.ToString))
                            Else
                                objContractConditions.AddFullRetentionPercentage(New FullRetentionPercentageType(0))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'half retention percentage
                        Try

                            If Not .Fields("Half Retention") Is Nothing Then
                                objContractConditions.AddHalfRetention(New HalfRetentionType(.Fields("Half Retention").Value.ToString))
                            Else
                                objContractConditions.AddHalfRetention(New HalfRetentionType(0))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'sectional completion allowed
                        Try

                            ' The value counts as true only when its lowercased text equals
                            ' STR_TRUE. Anything else, including null, gives False.
                            If Not .Fields("Sectional") Is Nothing Then

                                'if sectional completion allowed
                                If .Fields("Sectional").Value.ToString.ToLower = STR_TRUE Then
                                    objContractConditions.AddSectionalCompletionAllowed(New Altova.Types.SchemaBoolean(True))
                                Else
                                    objContractConditions.AddSectionalCompletionAllowed(New Altova.Types.SchemaBoolean(False))
                                End If
                            Else
                                objContractConditions.AddSectionalCompletionAllowed(New Altova.Types.SchemaBoolean(False))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'VAT alternative provisions
                        Try


                            'if VAT alternative provisions apply
                            If Not .Fields("VAT Alt Provis") Is Nothing Then
                                ' This uses the same lowercase comparison as the sectional
                                ' completion flag. An absent or non-matching value gives False.
                                If .Fields("VAT Alt Provis").Value.ToString.ToLower = STR_TRUE Then
                                    objContractConditions.AddVATAltProvs(New Altova.Types.SchemaBoolean(True))
                                Else
                                    objContractConditions.AddVATAltProvs(New Altova.Types.SchemaBoolean(False))
                                End If

                            Else
                                objContractConditions.AddVATAltProvs(New Altova.Types.SchemaBoolean(False))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'VAT rate
                        Try
                            ' The VAT rate is passed as text and defaults to 0 when the field is
                            ' absent.
                            If Not .Fields("Default VAT Rate") Is Nothing Then
                                objContractConditions.AddVATRate(New VATRateType(.Fields("Default VAT Rate").Value.ToString))
                            Else
                                objContractConditions.AddVATRate(New VATRateType(0))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'date works programmed to start
                        Try

                            If Not .Fields("Start On Site") Is Nothing Then
                                objContractConditions.AddProgrammedStartDate(New Altova.Types.SchemaString(.Fields("Start On Site").Value.ToString))
                            Else
                                objContractConditions.AddProgrammedStartDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'originally programmed practical completion
                        Try

                            ' Org Practical Completion is also copied into the outturn practical
                            ' completion date below.
                            If Not .Fields("Org Practical Completion") Is Nothing Then
                                objContractConditions.AddOriginalCompletionDate(New Altova.Types.SchemaString(.Fields("Org Practical Completion").Value.ToString))
                            Else
                                objContractConditions.AddOriginalCompletionDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'extended programmed practical completion
                        Try

                            ' Ext Practical Completion maps to the revised completion date in the
                            ' contract conditions.
                            If Not .Fields("Ext Practical Completion") Is Nothing Then
                                objContractConditions.AddRevisedCompletionDate(New Altova.Types.SchemaString(.Fields("Ext Practical Completion").Value.ToString))
                            Else
                                objContractConditions.AddRevisedCompletionDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        ' actual practical completion
                        Try

                            ' Rev Practical Completion maps to the actual completion date.
                            If Not .Fields("Rev Practical Completion") Is Nothing Then
                                objContractConditions.AddActualCompletionDate(New Altova.Types.SchemaString(.Fields("Rev Practical Completion").Value.ToString))
                            Else
                                objContractConditions.AddActualCompletionDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the authorised signatories
                        Try
                            'add the employer
                            If Not .Fields("Employer") Is Nothing Then

                                'look for all the contacts linked to this contract
                                For q = 0 To objCaltaDor.GetCompanyCount - 1

                                    'if this contact is linked to this instruction
                                    If objCaltaDor.GetCompanyAt(q).GetCompanyName.ToString = .Fields("Employer").Value.ToString() Then


                                        'get the contact
                                        objContact = objCaltaDor.GetCompanyAt(q)

                                        'wrap it up in a contact type
                                        objOverviewContact = New ContactType(objContact)

                                        'add the contact to the instruction
                                        objContractConditions.AddEmployer(objOverviewContact)

                                        'tidy up and get out
                                        objOverviewContact = Nothing
                                        ' Only the first company with a matching name becomes the
                                        ' employer, whereas the team above adds every match. This
                                        ' also replaces objContact, which the issuer step of later
                                        ' records may still be holding.
                                        Exit For
                                    End If
                                Next
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the contractor
                        Try
                            'add the contractor
                            If Not .Fields("Contractor") Is Nothing Then

                                'look for all the contacts linked to this contract
                                For q = 0 To objCaltaDor.GetCompanyCount - 1

                                    'if this contact is linked to this instruction
                                    If objCaltaDor.GetCompanyAt(q).GetCompanyName.ToString = .Fields("Contractor").Value.ToString() Then

                                        'get the contact
                                        objContact = objCaltaDor.GetCompanyAt(q)

                                        'wrap it up in a contact type
                                        objNewContact = New ContactType(objContact)

                                        'add the contact to the instruction
                                        objContractConditions.AddContractor(objNewContact)

                                        'tidy up and get out
                                        objNewContact = Nothing

                                        ' Only the first matching company becomes the contractor,
                                        ' and objContact is replaced here as well.
                                        Exit For
                                    End If
                                Next

                            End If

                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the contract sum
                        Try
                            'create a monetary value type
                            Dim objContractSum As New MonetaryValueType

                            ' Null or non-numeric text skips the sum entirely, so the contract
                            ' then has no contract sum element rather than a zero. "12500.00" is
                            ' added, while "TBC" leaves it out.
                            If Not ISDBNull(.Fields("Contract Sum")) AndAlso IsNumeric(.Fields("Contract Sum").Value.ToString()) Then

                                'add the contract value
                                objContractSum.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Contract Sum").Value.ToString))

                                'add to the contract conditions
                                objContractConditions.AddContractSum(objContractSum)
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the anticipated final value
                        Try
                            'create a monetary value type
                            Dim objAnticValue As New MonetaryValueType

                            ' This follows the same rule as the contract sum: the anticipated
                            ' value is added only when the field is non-null and numeric.
                            If Not ISDBNull(.Fields("Antic Value")) AndAlso IsNumeric(.Fields("Antic Value").Value.ToString()) Then

                                'add the contract value
                                objAnticValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Antic Value").Value.ToString))

                                'add to the contract conditions
                                objContractConditions.AddAnticipatedValue(objAnticValue)
                            End If

                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the rate of damages
                        Try
                            ' The amount and period are both kept as field text. "500" with "Week"
                            ' gives an amount of 500 per Week, and a missing field gives an empty
                            ' string.
                            Dim objDamagesType As New DamagesType

                            'add the amount
                            If Not .Fields("Rate of damages") Is Nothing Then
                                objDamagesType.AddAmount(New AmountType(.Fields("Rate of damages").Value.ToString))
                            Else
                                objDamagesType.AddAmount(New AmountType(""))
                            End If

                            'add the period
                            If Not .Fields("Rate per") Is Nothing Then
                                objDamagesType.AddTimePeriod(New TimePeriodType(.Fields("Rate per").Value.ToString))
                            Else
                                objDamagesType.AddTimePeriod(New TimePeriodType(""))
                            End If

                            'add it to the contract conditions
                            objContractConditions.AddDamages(objDamagesType)

                            'tidy up
                            objDamagesType = Nothing
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the contract conditions
                        objContract.AddContractConditions(objContractConditions)

                        'tidy away
                        objContractConditions = Nothing
                    Catch objException As Exception
                        'do nothing
                    End Try

                    'add the contract form
                    Try
                        'create a new contract form type
                        Dim objContractForm As New ContractFormType

                        ' The form type text chooses which contract form template in the DOM
                        ' supplies the forms. When no template has that name, the contract keeps
                        ' the form type with no forms.
                        If Not .Fields("Contract Form") Is Nothing Then
                            objContractForm.AddFormOfContractType(New FormOfContractType(.Fields("Contract Form").Value.ToString()))
                        Else
                            objContractForm.AddFormOfContractType(New FormOfContractType(""))
                        End If

                        'add the form to the contract
                        objContract.AddContractForm(objContractForm)

                        'step through the pedigree
                        For q = 0 To objCaltaDor.GetContractFormCount - 1

                            'if the form of contract type matches
                            If objCaltaDor.GetContractFormAt(q).GetFormOfContractType.ToString = objContractForm.GetFormOfContractType.ToString Then

                                'add all the forms
                                For j = 0 To objCaltaDor.GetContractFormAt(q).GetFormCount - 1

                                    'create a new form type
                                    objForm = New FormDescriptor

                                    'set the form
                                    objForm.AddFormCode(New Altova.Types.SchemaString(objCaltaDor.GetContractFormAt(q).GetFormAt(j).GetFormCode.ToString))
                                    ' Code, reference and title are built as new strings in a new
                                    ' FormDescriptor, so the contract holds its own form entries
                                    ' rather than the DOM's template nodes.
                                    objForm.AddFormRef(New Altova.Types.SchemaString(objCaltaDor.GetContractFormAt(q).GetFormAt(j).GetFormRef.ToString))
                                    objForm.AddFormTitle(New Altova.Types.SchemaString(objCaltaDor.GetContractFormAt(q).GetFormAt(j).GetFormTitle.ToString))

                                    'add the form to the block 
                                    objContractForm.AddForm(objForm)
                                Next

                            End If

                        Next

                    Catch objException As Exception
                        'do nothing
                    End Try

                    'tidy up
                    objForm = Nothing

                    'add the outturn values
                    Try
                        'create a new outturn type
                        Dim objOutTurnType As New OutTurnType

                        'add the original practical completion
                        Try

                            ' The outturn practical completion is taken from the original
                            ' programmed completion, the same field used in the contract
                            ' conditions.
                            If Not .Fields("Org Practical Completion") Is Nothing Then
                                objOutTurnType.AddPractionalCompletionDate(New Altova.Types.SchemaString(.Fields("Org Practical Completion").Value.ToString))
                            Else
                                objOutTurnType.AddPractionalCompletionDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the revised practical completion
                        Try

                            If Not .Fields("Rev Practical Completion") Is Nothing Then
                                objOutTurnType.AddExtendedCompletionDate(New Altova.Types.SchemaString(.Fields("Ext Practical Completion").Value.ToString))
                            Else
                                objOutTurnType.AddExtendedCompletionDate(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the end of defects liability period
                        Try

                            ' The end of the defects liability period is kept as the field text,
                            ' and is empty when the field is absent.
                            If Not .Fields("DLP End Date") Is Nothing Then
                                objOutTurnType.AddEndOfDefectsLiabilityPeriod(New Altova.Types.SchemaString(.Fields("DLP End Date").Value.ToString))
                            Else
                                objOutTurnType.AddEndOfDefectsLiabilityPeriod(New Altova.Types.SchemaString(""))
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the current estimated final value
                        Try

                            'add the current contract estimation value
                            Dim objContractValue As New MonetaryValueType

                            ' The current estimated final sum is added only when the field is
                            ' non-null and numeric. Otherwise the outturn has no such element.
                            If Not ISDBNull(.Fields("Contract Value")) AndAlso IsNumeric(.Fields("Contract Value").Value.ToString()) Then

                                'add the contract value
                                objContractValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Contract Value").Value.ToString))

                                'add to the outturn
                                objOutTurnType.AddCurrentEstimatedFinalContractSum(objContractValue)
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'total additions from the original estimated cost
                        Try

                            'add the current contract estimation value
                            Dim objTotalAdditions As New MonetaryValueType

                            ' The additions total is added only when the value is numeric. The
                            ' column name must match the query's column exactly.
                            If Not ISDBNull(.Fields("Total Additions")) AndAlso IsNumeric(.Fields("Total Additions").Value.ToString()) Then

                                'add the contract value
                                objTotalAdditions.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Total Additions").Value.ToString))

                                'add to the outturn
                                objOutTurnType.AddTotalEstimatedAdditions(objTotalAdditions)
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'total deductions from the original estimated cost
                        Try

                            'add the current contract estimation value
                            Dim objTotalOmissions As New MonetaryValueType

                            ' The omissions total is added only when the value is numeric. The
                            ' column name is used exactly as the query spells it.
                            If Not ISDBNull(.Fields("Total Ommissions")) AndAlso IsNumeric(.Fields("Total Ommissions").Value.ToString()) Then

                                'add the contract value
                                objTotalOmissions.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Total Ommissions").Value.ToString))

                                'add to the outturn
                                objOutTurnType.AddTotalEstimatedOmmissions(objTotalOmissions)
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'amount paid under contract sum
                        Try

                            'add the current contract estimation value
                            Dim objAmountPaid As New MonetaryValueType

                            If Not ISDBNull(.Fields("Amount Paid")) AndAlso IsNumeric(.Fields("Amount Paid").Value.ToString()) Then

                                'add the contract value
                                objAmountPaid.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Paid").Value.ToString))

                                'add to the outturn
                                objOutTurnType.AddAmountCertified(objAmountPaid)
                            End If
                        Catch objException As Exception
                            'do nothing
                        End Try

                        'add the outturn
                        objContract.AddOutTurn(objOutTurnType)

                    Catch objException As Exception
                        'do nothing
                    End Try

                    'add the contract to the project
                    objProject.AddContract(objContract)

                    'add the project to the DOM
                    objCaltaDor.AddProject(objProject)

                    'tidy up
                    objContract = Nothing
                    ' This drops only the local references. The DOM still holds the project and
                    ' its contract.
                    objProject = Nothing

                    'move to the next record
                    .MoveNext()

                End With

            End While

            'close the recordset
            If objRS.State = ObjectStateEnum.adStateOpen Then objRS.Close()

            'tidy up
            objRS = Nothing

        Catch objException As Exception
            'pass the error on to the caller
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Converts all of the instruction types from the original databases into CaltaDor instruction item types which
    ''' are then added to the global CaltaDor instruction item collection.
    ''' </summary>
    ''' <param name="objDBConn">The database conncection</param>
    ''' <param name="objCaltaDor">The CaltaDor object</param>
    ''' <remarks></remarks>
    Friend Sub GetAllInstructionTypes(
        ByVal objDBConn As clsDatabaseConnection,
        ByVal objCaltaDor As CaltaDorType)

        'initialise error trapping
        Try

            'create an instruction item type
            Dim objInstructionItemType As InstructionItemType

            'get the distinct instruction types
            Dim objRS As Recordset = objDBConn.Execute(STR_SQL_CONVERT_GET_VARIATION_TYPES, False)

            'step through the collection adding the instruction types
            While Not objRS.EOF

                ' A DBNull value gives an empty type name from ToString. Each row has its own Try,
                ' so one bad row is skipped and the loop still reaches MoveNext.
                With objRS

                    'initialise error trapping
                    Try

                        'create the new item
                        objInstructionItemType = New InstructionItemType(.Fields("Variation Types").Value.ToString)

                        'add the instruction item type to what ever lists it needs to go in
                        'at this stage this is likely to be the whole collection
                        objCaltaDor.AddGlobalInstructionItemType(objInstructionItemType)

                    Catch objException As Exception
                        'do nothing
                    End Try

                    'step to the next instruction item type
                    .MoveNext()
                End With

            End While

            'close the recordset
            If objRS.State = ObjectStateEnum.adStateOpen Then objRS.Close()

            'tidy up
            objRS = Nothing

        Catch objException As Exception
            'do nothing
        End Try

    End Sub

End Module
