Imports CAFgenConsts.modPublicValues
Imports CAFgenData.modDatabase
Imports CaltaDor

Partial Public Module modConvert


    ''' <summary>
    ''' Find all the final certificates in the database for the given contract.
    ''' </summary>
    ''' <param name="objDBConn"> current database connection </param>
    ''' <param name="objCurrentContractDOM"> current dom type </param>
    Friend Sub GetAllFinalCertificateForContract(objDBConn As clsDatabaseConnection, _
                                                      ByVal objCurrentContractDOM As CaltaDorType)
        'holds the final certificate
        Dim objFinalCertificate As FinalCertificateType

        Dim objMonetaryValue As MonetaryValueType
        Dim objContract As CaltaDor.ContractType
        ' Issued and draft final certificates are kept in separate form libraries. The Status
        ' column of each row decides which library its certificate goes into.
        Dim objIssuedForms As FormLibType
        Dim objDraftForms As FormLibType
        'loop count
        Dim intCount As Integer
        ' One recordset serves two passes. The first pass turns rows into certificates, and the
        ' second fills in their money, VAT and payment details.
        Dim rsTemp As ADODB.Recordset
        ' Any exception outside the per-row handlers ends the whole method silently. Certificates
        ' added before the failure stay in the contract.
        Try
            'get the contract type object
            objContract = objCurrentContractDOM.GetProject.GetContract
            'get the issued and draft forms bits
            objIssuedForms = objContract.GetIssuedForms
            ' In the next query, double quotes in the contract reference are doubled so the
            ' reference stays inside its quoted literal.
            objDraftForms = objContract.GetDraftForms

            'get all the issued forms
            rsTemp = objDBConn.Execute("SELECT DISTINCT  FCR.* FROM [Job Transactions] JT, [Final Certificate] FCR WHERE FCR.[Job Reference]  = """ & Replace(objContract.GetReference.ToString(), """", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_FINAL_CERTIFICATE & """)", False)

            'loop through final certificate for this contract
            With rsTemp
                ' First pass: BuildForm creates one certificate per row whose status is set, using
                ' the issued flag for issued rows and the draft flag for draft rows.
                Do While Not .EOF
                    ' This per-row Try means a row that fails inside BuildForm is skipped while
                    ' the loop still goes on to the next row.
                    Try
                        With rsTemp
                            'check status
                            If ISDBNull(.Fields("Status")) = False Then
                                'check if issued
                                If (.Fields("Status").Value.ToString() = STR_ISSUED) Then
                                    'create a new forms object
                                    objFinalCertificate = New FinalCertificateType
                                    'pass in the form id
                                    objFinalCertificate = BuildForm(rsTemp, objCurrentContractDOM, objContract, objFinalCertificate, STR_FORMNAME_FINAL_CERTIFICATE, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_FINAL_CERTIFICATE), True, False)
                                    'check we have something to add
                                    If (objFinalCertificate Is Nothing) = False Then
                                        'add in
                                        objIssuedForms.AddFinalCertificate(objFinalCertificate)
                                    End If
                                    objFinalCertificate = Nothing
                                    'else check for drafts
                                ElseIf (.Fields("Status").Value.ToString() = STR_DRAFT) Then
                                    'create a new forms object
                                    objFinalCertificate = New FinalCertificateType
                                    'pass in the form id
                                    objFinalCertificate = BuildForm(rsTemp, objCurrentContractDOM, objContract, objFinalCertificate, STR_FORMNAME_FINAL_CERTIFICATE, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_FINAL_CERTIFICATE), False, False)
                                    'check we have something to add
                                    If (objFinalCertificate Is Nothing) = False Then
                                        'add in
                                        objDraftForms.AddFinalCertificate(objFinalCertificate)
                                    End If
                                    objFinalCertificate = Nothing
                                End If
                            End If
                        End With
                    Catch excError As Exception

                    End Try
                    ' MoveNext sits outside the inner Try, so a row that throws still advances the
                    ' cursor. Moving it inside the Try would leave the loop stuck on that row.
                    .MoveNext()
                Loop
            End With

            'tmp monetary value object
            objMonetaryValue = Nothing

            'now sort out the final certificates
            'go back to the top of the rs
            If rsTemp IsNot Nothing AndAlso rsTemp.RecordCount <> 0 Then
                ' Rewind only when rows exist. The second pass reads the same rows again and
                ' applies their fields to the certificates built in the first pass.
                rsTemp.MoveFirst()
                Do While Not rsTemp.EOF
                    ' A failure partway through a row leaves that certificate with only the fields
                    ' added before the failure, then continues with the next row.
                    Try
                        ' Rows are matched to certificates by comparing the sequence number and
                        ' "Certificate Number" as strings, so "7" and "07" do not match. A row
                        ' updates only the certificates of its own Status sharing its number.
                        With rsTemp
                            'loop round the issued forms
                            'get number of issued forms we have so far
                            For intCount = 0 To objContract.GetIssuedForms.GetFinalCertificateCount - 1
                                'check it matches the seq number in the recordset
                                If .Fields("Status").Value.ToString() = STR_ISSUED AndAlso objContract.GetIssuedForms.GetFinalCertificateAt(intCount).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString Then
                                    ' Date Cancelled is stored as the final date of payment,
                                    ' copied as text with no date parsing.
                                    If ISDBNull(.Fields("Date Cancelled")) = False Then
                                        'add in cancelled date
                                        objContract.GetIssuedForms.GetFinalCertificateAt(intCount).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))
                                    End If
                                    'is the contract sum adjusted field filled in
                                    If ISDBNull(.Fields("Contract Sum Adjusted")) = False Then
                                        'is this a numeric
                                        If IsNumeric(.Fields("Contract Sum Adjusted").Value.ToString) Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            'add in amount
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Contract Sum Adjusted").Value.ToString))
                                            'add in to payment cert
                                            objContract.GetIssuedForms.GetFinalCertificateAt(intCount).AddContractSum(objMonetaryValue)
                                            'is this a negative number
                                            If objMonetaryValue.GetAmount.Value < 0 Then
                                                'add in to contractor false
                                                objContract.GetIssuedForms.GetFinalCertificateAt(intCount).AddToContractor(New Altova.Types.SchemaBoolean(False))
                                            Else
                                                'add in to contractor true
                                                objContract.GetIssuedForms.GetFinalCertificateAt(intCount).AddToContractor(New Altova.Types.SchemaBoolean(True))
                                            End If
                                        End If
                                    End If

                                    'try and add in the payable on
                                    Try
                                        'is the 14/21/28 field filled in
                                        If ISDBNull(.Fields("14/21/28")) = False Then
                                            ' A value PayableOnType will not accept throws here.
                                            ' The local Try drops only the payable-on element, not
                                            ' the rest of the row.
                                            objContract.GetIssuedForms.GetFinalCertificateAt(intCount).AddPayableOn(New PayableOnType(.Fields("14/21/28").Value.ToString))
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    'create a new vat object
                                    Dim objVAT As VATType = New VATType
                                    'is the vat rate filled in
                                    If ISDBNull(.Fields("Supply VAT")) = False Then
                                        'adjust the number from whatever is stored in the db to a percentage (depends on how the data is being stored at the moment)
                                        objVAT.AddVATRate(New CaltaDor.VATRateType(.Fields("Supply VAT").Value.ToString))
                                    End If
                                    'vat check box filled in
                                    If ISDBNull(.Fields("VAT Check Box")) = False Then
                                        'check the tickbox
                                        If (.Fields("VAT Check Box").Value.ToString = "-1") Then
                                            'set it to true
                                            objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(True))
                                        Else
                                            'set it to false (changed from javascript d/b)
                                            objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                        End If
                                    End If
                                    'is the total of net price field of any use?
                                    If ISDBNull(.Fields("Total of Net and VAT")) = False Then
                                        'is this a numeric
                                        If IsNumeric(.Fields("Total of Net and VAT").Value.ToString) Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            'add in amount
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Total of Net and VAT").Value.ToString))
                                            'add in to balance due plus vat
                                            objVAT.AddBalanceDuePlusVAT(objMonetaryValue)
                                        End If
                                    End If
                                    'is the contract sum field filled in for vat amount
                                    If ISDBNull(.Fields("Contract Sum Adjusted")) = False Then
                                        ' The VAT amount below reads the rate already added to
                                        ' objVAT from Supply VAT, so the rate must be added before
                                        ' this product is taken.
                                        If IsNumeric(.Fields("Contract Sum Adjusted").Value.ToString) AndAlso ISDBNull(.Fields("Supply VAT")) = False Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            ' VAT amount = adjusted contract sum × held VAT rate.
                                            ' For example, a sum of 1000 with a held rate of 0.175
                                            ' gives 175.
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CDec(.Fields("Contract Sum Adjusted").Value) * objVAT.GetVATRate.Value))
                                            'add in to vat amount
                                            objVAT.AddVATAmount(objMonetaryValue)
                                        End If
                                    End If
                                    'add in the vat object
                                    objContract.GetIssuedForms.GetFinalCertificateAt(intCount).AddVAT(objVAT)
                                    'tmp payment object
                                    Dim objPayment As PaymentType = New paymentType
                                    'is the amount previously certified field filled in
                                    If ISDBNull(.Fields("Amount previously certified")) = False Then
                                        'is this a numeric
                                        If IsNumeric(.Fields("Amount previously certified").Value.ToString) Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            'add in amount
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount previously certified").Value.ToString))
                                            'add in to prev cert amount
                                            objPayment.AddPrevCertAmount(objMonetaryValue)
                                        End If
                                    End If
                                    'add in the total amount to pay in words (all the amount lines)
                                    Dim strFullAmountPaybleInWords As String = ""
                                    ' The three amount lines are joined in order with no
                                    ' separator, and null lines are skipped. Any spacing between
                                    ' the words must come from the stored text. If all three lines
                                    ' are null, an empty string is still added.
                                    If ISDBNull(.Fields("Amount Line 1")) = False Then strFullAmountPaybleInWords &= .Fields("Amount Line 1").Value.ToString
                                    If ISDBNull(.Fields("Amount Line 2")) = False Then strFullAmountPaybleInWords &= .Fields("Amount Line 2").Value.ToString
                                    If ISDBNull(.Fields("Amount Line 3")) = False Then strFullAmountPaybleInWords &= .Fields("Amount Line 3").Value.ToString
                                    objPayment.AddNetPaymentWords(New Altova.Types.SchemaString(strFullAmountPaybleInWords))
                                    'is the serial number field filled in
                                    If ISDBNull(.Fields("Serial Number")) = False Then
                                        objPayment.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString))
                                    End If
                                    'add in the payment object
                                    objContract.GetIssuedForms.GetFinalCertificateAt(intCount).AddPayment(objPayment)

                                End If
                            Next

                            'loop round the draft forms
                            'get number of draft forms we have so far
                            For intCount = 0 To objContract.GetDraftForms.GetFinalCertificateCount - 1
                                'check it matches the seq number in the recordset
                                If .Fields("Status").Value.ToString() = STR_DRAFT AndAlso objContract.GetDraftForms.GetFinalCertificateAt(intCount).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString Then
                                    ' This is the draft copy of the issued mapping above. Any
                                    ' change to a field's handling has to be made in both loops.
                                    If ISDBNull(.Fields("Date Cancelled")) = False Then
                                        'add in cancelled date
                                        objContract.GetDraftForms.GetFinalCertificateAt(intCount).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))
                                    End If
                                    'is the contract sum adjusted field filled in
                                    If ISDBNull(.Fields("Contract Sum Adjusted")) = False Then
                                        'is this a numeric
                                        If IsNumeric(.Fields("Contract Sum Adjusted").Value.ToString) Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            'add in amount
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Contract Sum Adjusted").Value.ToString))
                                            'add in to payment cert
                                            objContract.GetDraftForms.GetFinalCertificateAt(intCount).AddContractSum(objMonetaryValue)
                                            'is this a negative number
                                            If objMonetaryValue.GetAmount.Value < 0 Then
                                                'add in to contractor false
                                                objContract.GetDraftForms.GetFinalCertificateAt(intCount).AddToContractor(New Altova.Types.SchemaBoolean(False))
                                            Else
                                                'add in to contractor true
                                                objContract.GetDraftForms.GetFinalCertificateAt(intCount).AddToContractor(New Altova.Types.SchemaBoolean(True))
                                            End If
                                        End If
                                    End If

                                    'try and add in the payable on
                                    Try
                                        'is the 14/21/28 field filled in
                                        If ISDBNull(.Fields("14/21/28")) = False Then
                                            objContract.GetDraftForms.GetFinalCertificateAt(intCount).AddPayableOn(New PayableOnType(.Fields("14/21/28").Value.ToString))
                                        End If
                                    Catch ex As Exception
                                    End Try

                                    'create a new vat object
                                    Dim objVAT As VATType = New VATType
                                    'is the vat rate filled in
                                    If ISDBNull(.Fields("Supply VAT")) = False Then
                                        'adjust the number from whatever is stored in the db to a percentage (depends on how the data is being stored at the moment)
                                        objVAT.AddVATRate(New CaltaDor.VATRateType(.Fields("Supply VAT").Value.ToString))
                                    End If
                                    'vat check box filled in
                                    If ISDBNull(.Fields("VAT Check Box")) = False Then
                                        'check the tickbox
                                        If (.Fields("VAT Check Box").Value.ToString = "-1") Then
                                            'set it to true
                                            objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(True))
                                        Else
                                            'set it to false (changed from javascript d/b)
                                            objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                        End If
                                    End If
                                    'is the total of net price field of any use?
                                    If ISDBNull(.Fields("Total of Net and VAT")) = False Then
                                        'is this a numeric
                                        If IsNumeric(.Fields("Total of Net and VAT").Value.ToString) Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            'add in amount
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Total of Net and VAT").Value.ToString))
                                            'add in to balance due plus vat
                                            objVAT.AddBalanceDuePlusVAT(objMonetaryValue)
                                        End If
                                    End If
                                    'is the contract sum field filled in for vat amount
                                    If ISDBNull(.Fields("Contract Sum Adjusted")) = False Then
                                        If IsNumeric(.Fields("Contract Sum Adjusted").Value.ToString) AndAlso ISDBNull(.Fields("Supply VAT")) = False Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            ' As in the issued loop, the Supply VAT rate must be
                                            ' added to objVAT before this product is taken.
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CDec(.Fields("Contract Sum Adjusted").Value) * objVAT.GetVATRate.Value))
                                            'add in to vat amount
                                            objVAT.AddVATAmount(objMonetaryValue)
                                        End If
                                    End If
                                    'add in the vat object
                                    objContract.GetDraftForms.GetFinalCertificateAt(intCount).AddVAT(objVAT)
                                    'tmp payment object
                                    Dim objPayment As PaymentType = New paymentType
                                    'is the amount previously certified field filled in
                                    If ISDBNull(.Fields("Amount previously certified")) = False Then
                                        'is this a numeric
                                        If IsNumeric(.Fields("Amount previously certified").Value.ToString) Then
                                            'create new mv object
                                            objMonetaryValue = New MonetaryValueType
                                            'add in amount
                                            objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount previously certified").Value.ToString))
                                            'add in to prev cert amount
                                            objPayment.AddPrevCertAmount(objMonetaryValue)
                                        End If
                                    End If
                                    'add in the total amount to pay in words (all the amount lines)
                                    Dim strFullAmountPaybleInWords As String = ""
                                    If ISDBNull(.Fields("Amount Line 1")) = False Then strFullAmountPaybleInWords &= .Fields("Amount Line 1").Value.ToString
                                    If ISDBNull(.Fields("Amount Line 2")) = False Then strFullAmountPaybleInWords &= .Fields("Amount Line 2").Value.ToString
                                    If ISDBNull(.Fields("Amount Line 3")) = False Then strFullAmountPaybleInWords &= .Fields("Amount Line 3").Value.ToString
                                    objPayment.AddNetPaymentWords(New Altova.Types.SchemaString(strFullAmountPaybleInWords))
                                    'is the serial number field filled in
                                    If ISDBNull(.Fields("Serial Number")) = False Then
                                        objPayment.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString))
                                    End If
                                    'add in the payment object
                                    objContract.GetDraftForms.GetFinalCertificateAt(intCount).AddPayment(objPayment)
                                End If
                            Next
                        End With
                    Catch excError As Exception
                    End Try
                    ' MoveNext stays outside the Try so a failing row is passed over rather than
                    ' read again.
                    rsTemp.MoveNext()
                Loop
            End If

            'close the recordset
            If rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()
            ' Close is only called on an open recordset, because ADO raises an error when closing
            ' one that is already closed.
            rsTemp = Nothing
        Catch excError As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the shared sub-contract query and keeps only rows whose "Sub Contracts.Job Reference"
    ''' equals this contract's reference. Each kept row becomes one NSCType added to the contract.
    ''' </summary>
    Friend Sub GetAllSubContracts(ByVal objDBConn As clsDatabaseConnection, _
                                  ByVal objConvertedContract As CaltaDorType)

        Dim rsTemp As ADODB.Recordset
        Dim rsCompany As ADODB.Recordset
        Dim objNSC As CaltaDor.NSCType
        Dim objContact As CaltaDor.ContactType = Nothing
        Dim objAssociate As New CaltaDor.ContactType
        Dim objMonetaryValue As CaltaDor.MonetaryValueType
        Dim strParentJobReference As String
        Dim strSubContractRef As String

        Try
            ' The query does not depend on the contract. Rows are filtered in code by reference,
            ' so every sub-contract row is read for each contract converted.
            rsTemp = objDBConn.Execute(STR_SQL_CONVERT_GET_SUB_CONTRACTS, False)
            'get the ref for the parent job
            strParentJobReference = objConvertedContract.GetProject.GetContract.GetReference.ToString

            With rsTemp
                Do While Not .EOF
                    With rsTemp

                        'get the sub contract ref
                        If ISDBNull(.Fields("Sub Contracts.Job Reference")) = False Then
                            ' The reference is compared as a string, so references that differ
                            ' only in padding or formatting are not treated as the same job.
                            strSubContractRef = .Fields("Sub Contracts.Job Reference").Value.ToString()
                        Else
                            strSubContractRef = ""
                        End If

                        'test the match of sub contract ref we get back to the one in the parent job 
                        'If the returned sub contract reference = the parent job reference then check the rest

                        If (strParentJobReference = strSubContractRef) Then

                            'new sub contract
                            objNSC = New NSCType
                            objContact = Nothing

                            'is the sub contractors name there
                            If ISDBNull(.Fields("Sub Contractor Name")) = False Then
                                'get the sub contractors name and record all the details.
                                Dim strSQL As String = "SELECT  CAF.* , CBT.[Type] FROM [Contact Addresses File] CAF, [Contacts By Type] CBT WHERE CAF.[Company Name] = CBT.[Company] AND CAF.[Company Name] = """ & Replace(.Fields("Sub Contractor Name").Value.ToString, """", """""") & """"
                                'possible more than one organisation entry
                                rsCompany = objDBConn.Execute(strSQL, False)
                                'go ahead and create the person object
                                objContact = BuildCompany(objDBConn, rsCompany, True, "")

                                'check we have something
                                If Not objContact Is Nothing Then
                                    'create the contractors contact type (add in company to sub contract)
                                    objConvertedContract.GetProject.GetContract.GetJobTeam.AddTeamMember(objContact)
                                End If
                                ' The company recordset is closed on each row so it is not held
                                ' open across rows.
                                If rsCompany.State = ADODB.ObjectStateEnum.adStateOpen Then rsCompany.Close()
                                rsCompany = Nothing
                            End If
                            'add in NSC Works if it is present
                            If ISDBNull(.Fields("Sub Contract Works")) = False Then
                                ' The text fields and date fields below are copied as strings. A
                                ' date value's ToString uses the current culture's format, so the
                                ' output depends on the machine running the conversion.
                                objNSC.AddNSCWorks(New Altova.Types.SchemaString(.Fields("Sub Contract Works").Value.ToString))
                            End If
                            'add in the reference if it exists
                            If ISDBNull(.Fields("Sub Contracts.Sub Contract")) = False Then
                                objNSC.AddReference(New Altova.Types.SchemaString(.Fields("Sub Contracts.Sub Contract").Value.ToString))
                            End If
                            'add company contact to Nominated Sub Contractor / Supplier
                            If objContact IsNot Nothing Then
                                objNSC.AddNominatedSubContractor(objContact)
                            End If
                            'add in the programmed start date if it is present
                            If ISDBNull(.Fields("Programmed Start")) = False Then
                                objNSC.AddProgrammedStartDate(New Altova.Types.SchemaString(.Fields("Programmed Start").Value.ToString))
                            End If
                            ' add in the revised start date if it is present
                            If ISDBNull(.Fields("Revised Start")) = False Then
                                objNSC.AddRevisedStartDate(New Altova.Types.SchemaString(.Fields("Revised Start").Value.ToString))
                            End If
                            'add in the programmed completion date if it is present
                            If ISDBNull(.Fields("Org Pract Compl")) = False Then
                                objNSC.AddProgrammedCompletion(New Altova.Types.SchemaString(.Fields("Org Pract Compl").Value.ToString))
                            End If
                            'add in the revised completion  date if it is present
                            If ISDBNull(.Fields("Rev Pract Compl")) = False Then
                                objNSC.AddRevisedCompletion(New Altova.Types.SchemaString(.Fields("Rev Pract Compl").Value.ToString))
                            End If
                            'add in the actual completion date if it is present
                            If ISDBNull(.Fields("Actual Completion")) = False Then
                                objNSC.AddActualCompletion(New Altova.Types.SchemaString(.Fields("Actual Completion").Value.ToString))
                            End If
                            'is the Advance Payment field filled in
                            Try
                                ' Advance Payment has its own Try, so a column absent from the
                                ' query, or a value SchemaDecimal rejects, drops only the advance
                                ' payment.
                                If ISDBNull(.Fields("Advance Payment")) = False Then
                                    'is the Advance Payment field of use?
                                    If IsNumeric(.Fields("Advance Payment").Value.ToString) Then
                                        'create new mv object
                                        objMonetaryValue = New MonetaryValueType
                                        'add in amount
                                        objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Advance Payment").Value.ToString))
                                        'add in amount
                                        objNSC.AddNSCAdvancePayment(objMonetaryValue)
                                    End If
                                End If
                            Catch excError As Exception
                            End Try
                            'is the contract sum field filled in
                            If ISDBNull(.Fields("Contract Sum")) = False Then
                                'is the Contract Sum field of use?
                                If IsNumeric(.Fields("Contract Sum").Value.ToString) Then
                                    'create new mv object
                                    objMonetaryValue = New MonetaryValueType
                                    'add in amount
                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Contract Sum").Value.ToString))
                                    'add in amount
                                    objNSC.AddNSCSum(objMonetaryValue)
                                End If
                            End If
                            'is the total additions of use?
                            If ISDBNull(.Fields("Total Additions")) = False Then
                                'is the total additions field of use?
                                If IsNumeric(.Fields("Total Additions").Value.ToString) Then
                                    'create new mv object
                                    objMonetaryValue = New MonetaryValueType
                                    'add in amount
                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Total Additions").Value.ToString))
                                    'add in amount
                                    objNSC.AddNSCAdditions(objMonetaryValue)
                                End If
                            End If
                            'is the total omissions field of any use?
                            If ISDBNull(.Fields("Total Omissions")) = False Then
                                'is the total omissions field of use?
                                If IsNumeric(.Fields("Total Omissions").Value.ToString) Then
                                    'create new mv object
                                    objMonetaryValue = New MonetaryValueType
                                    'add in amount
                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Total Omissions").Value.ToString))
                                    'add in amount
                                    objNSC.AddNSCOmissions(objMonetaryValue)
                                End If
                            End If

                            'is the contract sum field filled in
                            If ISDBNull(.Fields("Contract Sum")) = False Then
                                'is the Contract Sum field of use?
                                If IsNumeric(.Fields("Contract Sum").Value.ToString) Then
                                    'create new mv object
                                    objMonetaryValue = New MonetaryValueType
                                    'add in amount: the contract sum less omissions plus additions, a blank one counting as 0
                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CDec(.Fields("Contract Sum").Value.ToString) - CDec(Val(.Fields("Total Omissions").Value.ToString)) + CDec(Val(.Fields("Total Additions").Value.ToString))))
                                    'add in amount
                                    objNSC.AddAdjustedNSCSum(objMonetaryValue)
                                End If
                            End If

                            'So we want to add all this to the project subcontract details
                            objConvertedContract.GetProject.GetContract.AddNominatedSubContract(objNSC)
                        End If
                    End With
                    ' This loop has no per-row Try. An error on any row ends the method and skips
                    ' every remaining sub-contract.
                    .MoveNext()
                Loop
            End With

            'close the recordset
            If rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()
            rsTemp = Nothing
        Catch excError As Exception
            If rsCompany IsNot Nothing AndAlso rsCompany.State = ADODB.ObjectStateEnum.adStateOpen Then rsCompany.Close()
            If rsTemp IsNot Nothing AndAlso rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then rsTemp.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Special stamp added to the payment certificate converted retention amount
    ''' </summary>
    ''' <param name="objCurrentContract"> current contract type </param>
    ''' <param name="objPaymentCert"> payment cert object </param>
    ''' <param name="strPercPayable"> string full percentage payable amount</param>
    ''' <param name="strGrossVal"> string gross value amount </param>
    Friend Sub CAFgenSpecialStampInPaymentCertRetentionAmount(objCurrentContract As CaltaDor.ContractType, _
                                                      objPaymentCert As CaltaDor.InterimCertificateType, _
                                                      strPercPayable As String, _
                                                      strGrossVal As String)
        ' The sng prefix stands, but these are Decimal, so the retention arithmetic is exact
        ' decimal arithmetic rather than single precision.
        Dim decRetentionAmount As Decimal
        Dim decRetentionPercent As Decimal
        Dim decGrossValue As Decimal
        Dim objMonetaryValue As MonetaryValueType

        Try
            ' And evaluates both tests. Both strings must be numeric, or no retention amount is
            ' added and the certificate keeps whatever it had.
            If IsNumeric(strPercPayable) And IsNumeric(strGrossVal) Then
                ' IsNumeric and CDec both follow the current culture, so the decimal separator in
                ' the strings must match it.
                decGrossValue = CDec(strGrossVal)
                decRetentionPercent = CDec(strPercPayable)

                'reverse retention percent if ifc 84 or similar contract
                If IsContractIFC84(objCurrentContract) Or IsContractIFC98(objCurrentContract) Or IsContractMW80(objCurrentContract) Then
                    ' For IFC 84, IFC 98 and MW 80 contracts the incoming value is the percentage
                    ' payable, so it is turned into the percentage retained. A payable value of 95
                    ' becomes 5.
                    decRetentionPercent = (100 - decRetentionPercent)
                ElseIf IsContractMW98(objCurrentContract) Then
                    ' do nothing with it
                End If

                ' Retention amount = retained percent × gross ÷ 100. For example, payable 95 on an
                ' IFC 84 contract with gross 20000 gives (100 − 95) × 20000 / 100 = 1000. For MW
                ' 98 or any other contract, a value of 5 on 20000 also gives 1000.
                decRetentionAmount = ((decRetentionPercent * decGrossValue) / 100)

                objMonetaryValue = New MonetaryValueType
                objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(decRetentionAmount.ToString()))
                ' The amount is added to the interim certificate passed in; the contract itself is
                ' only read to pick the rule above.
                objPaymentCert.AddRetentionAmount(objMonetaryValue)
            End If
        Catch excError As Exception

        End Try
    End Sub

    ''' <summary>
    ''' COMP681:27 stamp of the full retention percentage
    ''' </summary>
    ''' <param name="objCurrentContractDOM"> the current dom object </param>
    ''' <param name="strFullRetPerc"> the full retention percent </param>
    Friend Sub CAFgenSpecialUpdateRetPerc(objCurrentContractDOM As CaltaDorType, strFullRetPerc As String)

        'local variables
        Dim decFullRetPerc As Decimal

        ' Any exception, including a contract without conditions, ends the method silently with
        ' whatever changes were already made.
        Try

            ' Non-numeric input changes nothing, and the existing full and half retention values
            ' stay as they were.
            If IsNumeric(strFullRetPerc) Then
                decFullRetPerc = CDec(strFullRetPerc)
                ' Values above 50 are read as the percentage payable. For example, 98 becomes 2
                ' retained per certificate with a half retention of 1. Values of 50 or less,
                ' including exactly 50, are used as given, so 5 gives a half retention of 2.5.
                If decFullRetPerc > 50 Then
                    'we come in with a number like  98% retention
                    decFullRetPerc = 100 - decFullRetPerc '(100 - 98 = 2% removing per cert)
                End If
                ' The existing full and half retention values are removed first, so the values
                ' added below replace them rather than sitting beside them. The adds run whether
                ' or not the removal branch ran.
                If (objCurrentContractDOM.GetProject.GetContract.HasContractConditions) Then
                    'does current full retention percentage exist
                    If (objCurrentContractDOM.GetProject.GetContract.GetContractConditions.HasFullRetentionPercentage) Then
                        'remove existing full retention percentage
                        objCurrentContractDOM.GetProject.GetContract.GetContractConditions.RemoveFullRetentionPercentage()
                    End If
                    'does current half retention exist
                    If (objCurrentContractDOM.GetProject.GetContract.GetContractConditions.HasHalfRetention) Then
                        'remove existing half retention percentage
                        objCurrentContractDOM.GetProject.GetContract.GetContractConditions.RemoveHalfRetention()
                    End If
                End If

                'add full retention percentage
                objCurrentContractDOM.GetProject.GetContract.GetContractConditions.AddFullRetentionPercentage(New FullRetentionPercentageType(CStr(decFullRetPerc)))
                'add half retention percentage
                objCurrentContractDOM.GetProject.GetContract.GetContractConditions.AddHalfRetention(New HalfRetentionType(CStr(decFullRetPerc / 2)))
            End If
        Catch excError As Exception

        End Try


    End Sub

End Module
