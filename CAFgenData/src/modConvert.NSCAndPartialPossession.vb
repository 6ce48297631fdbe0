Option Strict Off
Option Explicit On

Imports CAFgenConsts.modPublicValues

Partial Public Module modConvert


    ''' <summary>
    ''' Two passes over one recordset. The first adds one issued or draft form per row. The second
    ''' attaches the row's subcontractor and interim certificate to every form in the lists whose
    ''' sequence number matches the row's Certificate Number, including forms already there before
    ''' this call. The second pass relies on forms the first added, so the passes must keep this
    ''' order.
    ''' </summary>
    Friend Sub GetAllFailureToProvideProofOfPaymentForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

        ' Any exception not caught inside a row lands in the empty catch at the end, such as one
        ' from GetProject, Execute or MoveFirst. The method then returns quietly, and whatever
        ' forms were already added stay in the lists.
        Try

            Dim objRecordset As ADODB.Recordset

            Dim objFailureToProvideProofOfPaymentToNSC As CaltaDor.FailureToProvideProofOfPaymentToNSCType
            Dim objIssuedForms As CaltaDor.FormLibType
            Dim objDraftForms As CaltaDor.FormLibType

            Dim intCount As Integer

            ' If GetProject or GetContract returns Nothing, the next member access throws, and the
            ' outer catch ends the method before any query runs.
            Dim objProject As CaltaDor.ProjectType = objCurrentContractDOM.GetProject
            Dim objContract As CaltaDor.ContractType = objProject.GetContract

            ' The first pass adds through these two references, while the second pass calls
            ' GetIssuedForms and GetDraftForms again. It finds the new forms only if both calls
            ' reach the same lists.
            objIssuedForms = objContract.GetIssuedForms()
            objDraftForms = objContract.GetDraftForms()

            ' Double quotes in the job reference are doubled so it stays one literal: ab"c is sent
            ' as "ab""c". Job Transactions has no join condition, so each row would come back once
            ' per matching Job Transactions row, and DISTINCT folds those repeats. If no Job
            ' Transactions row has this form type, the query returns nothing.
            objRecordset = objDBConn.Execute("SELECT DISTINCT  FPP.* FROM [Job Transactions] JT, [Failure to provide proof] FPP WHERE FPP.[Job Reference]  = """ & objContract.GetReference.ToString.Replace("""", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR & """)", False)

            ' An empty result starts at EOF, so this loop body never runs.
            Do While Not objRecordset.EOF

                With objRecordset

                    ' An exception for one row drops just that row's form; later rows still load.
                    Try

                        ' Only a Status equal to STR_ISSUED or STR_DRAFT makes a form. A null or
                        ' other Status yields none, though the row is still read in the second
                        ' pass.
                        If Not ISDBNull(.Fields("Status")) Then
                            ' Status is read as text for each test, so the issued test comes first
                            ' and the draft test below runs only when it fails.
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                ' The new instance is the object BuildForm is given to fill; which
                                ' object comes back is up to BuildForm.
                                objFailureToProvideProofOfPaymentToNSC = New CaltaDor.FailureToProvideProofOfPaymentToNSCType
                                ' BuildForm's result replaces the fresh instance and may be
                                ' Nothing, in which case no form is added. True is passed for
                                ' issued, False in the draft branch below.
                                objFailureToProvideProofOfPaymentToNSC = BuildForm(objRecordset, objCurrentContractDOM, objContract, objFailureToProvideProofOfPaymentToNSC, STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR), True, False)

                                ' A Nothing result skips the add without error, so the row has no
                                ' form but still takes part in the second pass.
                                If objFailureToProvideProofOfPaymentToNSC IsNot Nothing Then objIssuedForms.AddFailureToProvideProofOfPaymentToNSC(objFailureToProvideProofOfPaymentToNSC)
                                objFailureToProvideProofOfPaymentToNSC = Nothing
                            ' The draft branch repeats the issued steps, using the draft list and
                            ' False as the issued argument.
                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objFailureToProvideProofOfPaymentToNSC = New CaltaDor.FailureToProvideProofOfPaymentToNSCType
                                ' Apart from the issued flag, the arguments match the issued call,
                                ' including the same form code lookup and the final False.
                                objFailureToProvideProofOfPaymentToNSC = BuildForm(objRecordset, objCurrentContractDOM, objContract, objFailureToProvideProofOfPaymentToNSC, STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR), False, False)

                                If objFailureToProvideProofOfPaymentToNSC IsNot Nothing Then objDraftForms.AddFailureToProvideProofOfPaymentToNSC(objFailureToProvideProofOfPaymentToNSC)
                                objFailureToProvideProofOfPaymentToNSC = Nothing
                            End If
                        End If

                    Catch ex As Exception

                    End Try

                    ' MoveNext sits outside the per-row Try so it runs even when a row throws. If
                    ' it were inside, a failing row would be read again forever.
                    .MoveNext()

                End With

            Loop

            'Tack the extra stuff on
            If objRecordset IsNot Nothing Then
                ' RecordCount is -1 when the cursor cannot report a count, and that still enters
                ' this block. MoveFirst rewinds because the first loop left the recordset at EOF.
                If objRecordset.RecordCount <> 0 Then
                    Dim objVAT As CaltaDor.VATType

                    objRecordset.MoveFirst()

                    ' Each row is visited a second time here, now to add details to forms that
                    ' already exist rather than to create them.
                    Do While Not objRecordset.EOF

                        With objRecordset

                            Try


                                objVAT = New CaltaDor.VATType


                                Dim objPayment As CaltaDor.NSCPaymentType


                                ' Matching compares text, so a Certificate Number of "07" does not
                                ' match a sequence number whose text is "7". Every matching form
                                ' in the list for the row's own Status gets a payment. Two rows
                                ' with the same Certificate Number and Status add two payments to
                                ' the same form.
                                For intCount = 0 To objContract.GetIssuedForms().GetFailureToProvideProofOfPaymentToNSCCount() - 1

                                    ' AndAlso means Status is read only after the sequence number
                                    ' matches. For example, take a row with Certificate Number 3
                                    ' and the issued Status, and issued forms with sequence
                                    ' numbers 1, 3 and 3. The row makes two separate payments, one
                                    ' on each form numbered 3.
                                    If objContract.GetIssuedForms().GetFailureToProvideProofOfPaymentToNSCAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                        ' A new payment is built for each matching form, so no
                                        ' payment object is shared between forms.
                                        objPayment = New CaltaDor.NSCPaymentType

                                        ' A null Sub Contractor leaves the payment without an
                                        ' NSCID, but the payment is still built and attached.
                                        If Not ISDBNull(.Fields("Sub Contractor")) Then
                                            objPayment.AddNSCID(New Altova.Types.SchemaString(.Fields("Sub Contractor").Value.ToString))
                                        End If

                                        If Not ISDBNull(.Fields("Interim Certificate Number")) Then
                                            ' CInt normalises the text, so "0012" is stored as 12.
                                            ' Text that is not a number throws, and the row's
                                            ' remaining work is skipped, including any draft
                                            ' match.
                                            objPayment.AddInterimCertNo(New Altova.Types.SchemaString(CInt(.Fields("Interim Certificate Number").Value.ToString)))
                                            ' IsInterim is true only when an interim certificate
                                            ' number is present; otherwise only false is written,
                                            ' with no number.
                                            objPayment.AddIsInterim(New Altova.Types.SchemaBoolean(True))
                                        Else
                                            objPayment.AddIsInterim(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        ' The payment goes onto the form at the loop index,
                                        ' fetched again from the list rather than held over from
                                        ' the condition.
                                        objContract.GetIssuedForms().GetFailureToProvideProofOfPaymentToNSCAt(intCount).AddNSCPayment(objPayment)

                                    End If

                                Next

                                ' Draft forms are searched after the issued ones for the same row,
                                ' so an exception in the issued loop skips this loop too.
                                For intCount = 0 To objContract.GetDraftForms().GetFailureToProvideProofOfPaymentToNSCCount() - 1

                                    ' A row with the issued Status still scans every draft form
                                    ' here. The Status test keeps it from adding anything unless
                                    ' its Status equals STR_DRAFT.
                                    If objContract.GetDraftForms().GetFailureToProvideProofOfPaymentToNSCAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then

                                        ' As above, each matching draft form gets its own payment
                                        ' object.
                                        objPayment = New CaltaDor.NSCPaymentType

                                        If Not ISDBNull(.Fields("Sub Contractor")) Then
                                            objPayment.AddNSCID(New Altova.Types.SchemaString(.Fields("Sub Contractor").Value.ToString))
                                        End If

                                        If Not ISDBNull(.Fields("Interim Certificate Number")) Then
                                            ' The same CInt conversion applies here, so a
                                            ' non-numeric Interim Certificate Number also ends the
                                            ' row's work at the catch below.
                                            objPayment.AddInterimCertNo(New Altova.Types.SchemaString(CInt(.Fields("Interim Certificate Number").Value.ToString)))
                                            objPayment.AddIsInterim(New Altova.Types.SchemaBoolean(True))
                                        Else
                                            objPayment.AddIsInterim(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        objContract.GetDraftForms().GetFailureToProvideProofOfPaymentToNSCAt(intCount).AddNSCPayment(objPayment)

                                    End If

                                Next

                            Catch ex As Exception

                            End Try

                            ' This loop ends once MoveNext passes the last row, leaving the
                            ' recordset at EOF before it is closed.
                            .MoveNext()

                        End With

                    Loop

                End If
            End If

            ' Close only an open recordset, because closing a closed one raises an error.
            If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()

            ' Clearing the local drops this method's reference to the recordset once it is closed.
            objRecordset = Nothing

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same two passes as the proof-of-payment form. Here the second pass writes the subcontractor
    ''' and part details straight onto each matching form rather than into a child object, so
    ''' repeated rows with one Certificate Number add repeated entries.
    ''' </summary>
    Friend Sub GetAllFailureToCompleteNSCWorksForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

        ' As in the proof-of-payment method, any exception outside the per-row catches ends this
        ' method silently and keeps the forms already added.
        Try

            Dim objRecordset As ADODB.Recordset

            Dim objFailureToCompleteNSCWorks As CaltaDor.FailureToCompleteNSCWorksType
            Dim objIssuedForms As CaltaDor.FormLibType
            Dim objDraftForms As CaltaDor.FormLibType

            Dim intCount As Integer

            Dim objProject As CaltaDor.ProjectType = objCurrentContractDOM.GetProject
            Dim objContract As CaltaDor.ContractType = objProject.GetContract

            ' These references are used only for adding in the first pass; the second pass reaches
            ' the lists through fresh calls on the contract.
            objIssuedForms = objContract.GetIssuedForms()
            objDraftForms = objContract.GetDraftForms()

            ' The reference is quoted and the query is shaped as in the proof-of-payment form.
            objRecordset = objDBConn.Execute("SELECT DISTINCT  FCN.* FROM [Job Transactions] JT, [Failure to complete nominated sub-contract works] FCN WHERE FCN.[Job Reference]  = """ & objContract.GetReference.ToString.Replace("""", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS & """)", False)

            ' In the first pass, each row with an issued or draft Status gives at most one form,
            ' added in the order the rows are read.
            Do While Not objRecordset.EOF

                With objRecordset

                    Try

                        ' A null Status skips the row here without reading any further fields.
                        If Not ISDBNull(.Fields("Status")) Then
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                objFailureToCompleteNSCWorks = New CaltaDor.FailureToCompleteNSCWorksType
                                ' BuildForm receives the recordset itself, so it reads this row's
                                ' fields while the cursor is still on it; MoveNext comes only
                                ' afterwards.
                                objFailureToCompleteNSCWorks = BuildForm(objRecordset, objCurrentContractDOM, objContract, objFailureToCompleteNSCWorks, STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS), True, False)

                                ' Only a non-Nothing result is added, and it goes to the issued
                                ' list.
                                If objFailureToCompleteNSCWorks IsNot Nothing Then objIssuedForms.AddFailureToCompleteNSCWorks(objFailureToCompleteNSCWorks)
                                objFailureToCompleteNSCWorks = Nothing

                            ' A draft row goes through the same steps, but its form lands in the
                            ' draft list.
                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objFailureToCompleteNSCWorks = New CaltaDor.FailureToCompleteNSCWorksType
                                objFailureToCompleteNSCWorks = BuildForm(objRecordset, objCurrentContractDOM, objContract, objFailureToCompleteNSCWorks, STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS), False, False)

                                If objFailureToCompleteNSCWorks IsNot Nothing Then objDraftForms.AddFailureToCompleteNSCWorks(objFailureToCompleteNSCWorks)
                                objFailureToCompleteNSCWorks = Nothing

                            End If
                        End If

                    Catch ex As Exception

                    End Try

                    .MoveNext()

                End With

            Loop

            'Tack the extra stuff on
            If objRecordset IsNot Nothing Then
                ' The RecordCount test works as in the proof-of-payment method. Zero skips the
                ' second pass, and any other value, including -1, rewinds and reads the rows
                ' again.
                If objRecordset.RecordCount <> 0 Then

                    objRecordset.MoveFirst()

                    Do While Not objRecordset.EOF
                        With objRecordset

                            Try


                                ' Every issued form is checked for every row, so the work grows as
                                ' rows times forms: 4 rows and 5 issued forms give 20 comparisons.
                                For intCount = 0 To objContract.GetIssuedForms().GetFailureToCompleteNSCWorksCount() - 1

                                    ' Matching compares the text of the sequence number with the
                                    ' text of the Certificate Number, as in the proof-of-payment
                                    ' method.
                                    If objContract.GetIssuedForms().GetFailureToCompleteNSCWorksAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then

                                        If Not ISDBNull(.Fields("Sub Contractor")) Then
                                            ' The NSCID goes onto the form itself, so two matching
                                            ' rows give one form two NSCIDs.
                                            objContract.GetIssuedForms().GetFailureToCompleteNSCWorksAt(intCount).AddNSCID(New Altova.Types.SchemaString(.Fields("Sub Contractor").Value.ToString))
                                        End If

                                        ' A fresh IsPart is made for each matching form, so no
                                        ' IsPart object is shared between forms.
                                        Dim objIsPart As New CaltaDor.IsPartType

                                        ' A non-null Part Text, even an empty one, sets IsPart
                                        ' true with that text as the reference. A null sets it
                                        ' false with no reference.
                                        If Not ISDBNull(.Fields("Part Text")) Then
                                            objIsPart.setValue(New Altova.Types.SchemaBoolean(True))
                                            objIsPart.AddPartRef(New Altova.Types.SchemaString(.Fields("Part Text").Value.ToString()))
                                        Else
                                            objIsPart.setValue(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        ' The IsPart is attached even when Sub Contractor was
                                        ' null, so a form can gain an IsPart with no NSCID beside
                                        ' it.
                                        objContract.GetIssuedForms().GetFailureToCompleteNSCWorksAt(intCount).AddIsPart(objIsPart)

                                    End If

                                Next

                                ' Draft forms are scanned for every row, but only rows whose
                                ' Status equals STR_DRAFT add to them.
                                For intCount = 0 To objContract.GetDraftForms().GetFailureToCompleteNSCWorksCount() - 1

                                    If objContract.GetDraftForms().GetFailureToCompleteNSCWorksAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then

                                        If Not ISDBNull(.Fields("Sub Contractor")) Then
                                            ' The draft NSCID is written straight onto the form as
                                            ' well, one per matching row.
                                            objContract.GetDraftForms().GetFailureToCompleteNSCWorksAt(intCount).AddNSCID(New Altova.Types.SchemaString(.Fields("Sub Contractor").Value.ToString))
                                        End If

                                        Dim objIsPart As New CaltaDor.IsPartType

                                        If Not ISDBNull(.Fields("Part Text")) Then
                                            objIsPart.setValue(New Altova.Types.SchemaBoolean(True))
                                            objIsPart.AddPartRef(New Altova.Types.SchemaString(.Fields("Part Text").Value.ToString()))
                                        Else
                                            objIsPart.setValue(New Altova.Types.SchemaBoolean(False))
                                        End If


                                        ' Each matching draft form gets its own IsPart, following
                                        ' the same rule as issued forms: true with the text, or
                                        ' false with none.
                                        objContract.GetDraftForms().GetFailureToCompleteNSCWorksAt(intCount).AddIsPart(objIsPart)

                                    End If

                                Next

                            Catch ex As Exception

                            End Try

                            .MoveNext()

                        End With

                    Loop

                End If
            End If

            If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()

            objRecordset = Nothing

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same two passes. The second adds one PracComp per matching row, holding subcontractor,
    ''' section and completion date. This table names the subcontractor column Sub-Contract.
    ''' </summary>
    Friend Sub GetAllPracticalCompletionNSCWorksForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

        ' As in the other methods, an exception outside the per-row catches ends this method
        ' silently and keeps the forms already added.
        Try

            Dim objRecordset As ADODB.Recordset

            Dim objPracticalCompletionNSCWorks As CaltaDor.PracticalCompletionNSCWorksType
            Dim objIssuedForms As CaltaDor.FormLibType
            Dim objDraftForms As CaltaDor.FormLibType

            Dim intCount As Integer

            Dim objProject As CaltaDor.ProjectType = objCurrentContractDOM.GetProject
            Dim objContract As CaltaDor.ContractType = objProject.GetContract

            objIssuedForms = objContract.GetIssuedForms()
            objDraftForms = objContract.GetDraftForms()

            ' Only the table and the form name differ from the other queries here; the same
            ' quoting, DISTINCT and subquery rules apply.
            objRecordset = objDBConn.Execute("SELECT DISTINCT PCN.* FROM [Job Transactions] JT, [Practical Completion of Nominated sub-contract works] PCN WHERE PCN.[Job Reference]  = """ & objContract.GetReference.ToString.Replace("""", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS & """)", False)

            Do While Not objRecordset.EOF

                With objRecordset

                    Try

                        If Not ISDBNull(.Fields("Status")) Then
                            ' Issued and draft rows are told apart here as in the other methods;
                            ' any other non-null Status makes no form.
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                objPracticalCompletionNSCWorks = New CaltaDor.PracticalCompletionNSCWorksType
                                ' The instance passed in is the object BuildForm fills, and its
                                ' result decides whether a form is added.
                                objPracticalCompletionNSCWorks = BuildForm(objRecordset, objCurrentContractDOM, objContract, objPracticalCompletionNSCWorks, STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS), True, False)

                                If objPracticalCompletionNSCWorks IsNot Nothing Then objIssuedForms.AddPracticalCompletionNSCWorks(objPracticalCompletionNSCWorks)
                                objPracticalCompletionNSCWorks = Nothing

                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objPracticalCompletionNSCWorks = New CaltaDor.PracticalCompletionNSCWorksType
                                objPracticalCompletionNSCWorks = BuildForm(objRecordset, objCurrentContractDOM, objContract, objPracticalCompletionNSCWorks, STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS), False, False)

                                If objPracticalCompletionNSCWorks IsNot Nothing Then objDraftForms.AddPracticalCompletionNSCWorks(objPracticalCompletionNSCWorks)
                                objPracticalCompletionNSCWorks = Nothing

                            End If
                        End If

                    Catch ex As Exception

                    End Try

                    .MoveNext()

                End With

            Loop

            'Tack the extra stuff on
            If objRecordset IsNot Nothing Then
                ' A RecordCount of zero skips the second pass; any other value rewinds the
                ' recordset and reads the rows again.
                If objRecordset.RecordCount <> 0 Then

                    objRecordset.MoveFirst()

                    Do While Not objRecordset.EOF

                        With objRecordset

                            Try


                                ' Every issued Practical Completion form is checked for each row,
                                ' and each match gets its own PracComp.
                                For intCount = 0 To objContract.GetIssuedForms().GetPracticalCompletionNSCWorksCount() - 1

                                    ' Two rows that share a Certificate Number and the issued
                                    ' Status each add a PracComp to the same form, so that form
                                    ' then holds two.
                                    If objContract.GetIssuedForms().GetPracticalCompletionNSCWorksAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then

                                        Dim objPracComp As New CaltaDor.PracCompType

                                        ' A null Sub-Contract leaves the PracComp without an
                                        ' NSCID; the section and date are still filled in.
                                        If Not ISDBNull(.Fields("Sub-Contract")) Then
                                            objPracComp.AddNSCID(New Altova.Types.SchemaString(.Fields("Sub-Contract").Value.ToString))
                                        End If

                                        ' A new SectionType is made for each match, and it always
                                        ' gets exactly one IsSection value from the branches
                                        ' below.
                                        Dim objSection As New CaltaDor.SectionType

                                        ' IsSection is true only when Section YN, lowercased,
                                        ' equals STR_TRUE, so STR_TRUE must be lowercase to ever
                                        ' match. A section number is attached only in that case,
                                        ' and a null Section YN counts as false.
                                        If Not ISDBNull(.Fields("Section YN")) Then

                                            ' Lowercasing makes "TRUE", "True" and "true" give the
                                            ' same result.
                                            If .Fields("Section YN").Value.ToString.ToLower = STR_TRUE Then

                                                ' A true Section YN with a null Section number still
                                                ' sets IsSection true, just with no section
                                                ' reference.
                                                If Not ISDBNull(.Fields("Section number")) Then
                                                    objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If

                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))

                                            Else

                                                ' Any non-null text that does not equal STR_TRUE
                                                ' after lowercasing comes here and gives false with
                                                ' no section reference.
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))

                                            End If

                                        Else

                                            objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))

                                        End If

                                        ' The section is attached before the date is tried, so it
                                        ' survives a failure while reading the date.
                                        objPracComp.AddSection(objSection)

                                        ' A failure reading the completion date drops only the
                                        ' date; the PracComp is still added below.
                                        Try
                                            ' A null Completion Date adds no date, and the
                                            ' PracComp is still attached without one.
                                            If Not ISDBNull(.Fields("Completion Date")) Then
                                                ' The date is kept as the field's text rather than
                                                ' parsed, so its format is whatever the stored value
                                                ' converts to.
                                                objPracComp.AddDateAcheived(New Altova.Types.SchemaString(.Fields("Completion Date").Value.ToString()))
                                            End If
                                        Catch ex As Exception

                                        End Try

                                        ' Only here does the PracComp join the form. An exception
                                        ' earlier in this match, outside the date Try, drops the
                                        ' PracComp and ends the row's work.
                                        objContract.GetIssuedForms().GetPracticalCompletionNSCWorksAt(intCount).AddPracticalComp(objPracComp)

                                    End If

                                Next

                                ' Draft forms go through the same steps, and only rows whose
                                ' Status equals STR_DRAFT add to them.
                                For intCount = 0 To objContract.GetDraftForms().GetPracticalCompletionNSCWorksCount() - 1

                                    If objContract.GetDraftForms().GetPracticalCompletionNSCWorksAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then

                                        Dim objPracComp As New CaltaDor.PracCompType

                                        ' The draft branch reads the same Sub-Contract column, and
                                        ' a null leaves the PracComp without an NSCID.
                                        If Not ISDBNull(.Fields("Sub-Contract")) Then
                                            objPracComp.AddNSCID(New Altova.Types.SchemaString(.Fields("Sub-Contract").Value.ToString))
                                        End If

                                        Dim objSection As New CaltaDor.SectionType

                                        If Not ISDBNull(.Fields("Section YN")) Then

                                            ' Section YN is judged by the same lowercase
                                            ' comparison as for issued forms.
                                            If .Fields("Section YN").Value.ToString.ToLower = STR_TRUE Then

                                                If Not ISDBNull(.Fields("Section number")) Then
                                                    objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If

                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))

                                            Else

                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))

                                            End If

                                        Else

                                            objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))

                                        End If

                                        objPracComp.AddSection(objSection)

                                        ' The date again has its own guard, so a failure drops
                                        ' only the date and the PracComp is still added below.
                                        Try
                                            If Not ISDBNull(.Fields("Completion Date")) Then
                                                objPracComp.AddDateAcheived(New Altova.Types.SchemaString(.Fields("Completion Date").Value.ToString()))
                                            End If
                                        Catch ex As Exception

                                        End Try

                                        ' Each matching draft form receives this row's PracComp,
                                        ' so repeated rows add repeated entries.
                                        objContract.GetDraftForms().GetPracticalCompletionNSCWorksAt(intCount).AddPracticalComp(objPracComp)

                                    End If

                                Next

                            Catch ex As Exception

                            End Try

                            .MoveNext()

                        End With

                    Loop

                End If
            End If

            If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()

            objRecordset = Nothing

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same two passes. The second writes the part of works and possession date directly onto each
    ''' matching form, so every row with that Certificate Number adds another entry.
    ''' </summary>
    Friend Sub GetAllPartialPossessionByEmployerForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

        ' As in the other methods, any exception outside the per-row catches ends this method
        ' silently and keeps the forms already added.
        Try

            Dim objRecordset As ADODB.Recordset

            Dim objPartialPossessionByEmployer As CaltaDor.PartialPossessionByEmployerType
            Dim objIssuedForms As CaltaDor.FormLibType
            Dim objDraftForms As CaltaDor.FormLibType

            Dim intCount As Integer

            Dim objProject As CaltaDor.ProjectType = objCurrentContractDOM.GetProject
            Dim objContract As CaltaDor.ContractType = objProject.GetContract

            objIssuedForms = objContract.GetIssuedForms()
            objDraftForms = objContract.GetDraftForms()

            ' This is the same query shape, reading the Partial Possession table for this form
            ' name.
            objRecordset = objDBConn.Execute("SELECT DISTINCT  PPE.* FROM [Job Transactions] JT, [Partial Possession] PPE WHERE PPE.[Job Reference]  = """ & objContract.GetReference.ToString.Replace("""", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER & """)", False)

            Do While Not objRecordset.EOF

                With objRecordset

                    Try

                        ' A null Status makes no form, though the row is still read in the second
                        ' pass.
                        If Not ISDBNull(.Fields("Status")) Then
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                objPartialPossessionByEmployer = New CaltaDor.PartialPossessionByEmployerType
                                ' True marks the issued form, and the final False is passed as in
                                ' every other BuildForm call here.
                                objPartialPossessionByEmployer = BuildForm(objRecordset, objCurrentContractDOM, objContract, objPartialPossessionByEmployer, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER), True, False)

                                If objPartialPossessionByEmployer IsNot Nothing Then objIssuedForms.AddPartialPossessionByEmployer(objPartialPossessionByEmployer)
                                objPartialPossessionByEmployer = Nothing

                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objPartialPossessionByEmployer = New CaltaDor.PartialPossessionByEmployerType
                                objPartialPossessionByEmployer = BuildForm(objRecordset, objCurrentContractDOM, objContract, objPartialPossessionByEmployer, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER), False, False)

                                If objPartialPossessionByEmployer IsNot Nothing Then objDraftForms.AddPartialPossessionByEmployer(objPartialPossessionByEmployer)
                                objPartialPossessionByEmployer = Nothing

                            End If
                        End If

                    Catch ex As Exception

                    End Try

                    .MoveNext()

                End With

            Loop

            'Tack the extra stuff on
            If objRecordset IsNot Nothing Then
                ' Zero skips the second pass; any other value, including -1, goes on to rewind the
                ' recordset.
                If objRecordset.RecordCount <> 0 Then

                    ' MoveFirst rewinds because the first pass left the cursor at EOF, as in the
                    ' other methods.
                    objRecordset.MoveFirst()

                    Do While Not objRecordset.EOF

                        With objRecordset

                            Try


                                ' Every issued form is scanned for each row. Unlike the other
                                ' methods, no child object is built, so a match adds only the
                                ' fields that are present.
                                For intCount = 0 To objContract.GetIssuedForms().GetPartialPossessionByEmployerCount() - 1

                                    ' A match where both Description and Possession Date are null
                                    ' leaves the form unchanged.
                                    If objContract.GetIssuedForms().GetPartialPossessionByEmployerAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                        If Not ISDBNull(.Fields("Description")) Then
                                            ' The Description column supplies the part-of-works
                                            ' text.
                                            objContract.GetIssuedForms().GetPartialPossessionByEmployerAt(intCount).AddPartOfWorks(New Altova.Types.SchemaString(.Fields("Description").Value.ToString))
                                        End If

                                        ' Possession Date is stored as the field's text without
                                        ' parsing and is checked apart from Description. A row can
                                        ' therefore add a date without a part of works, or the
                                        ' reverse, so the counts of parts and dates on one form
                                        ' can differ.
                                        If Not ISDBNull(.Fields("Possession Date")) Then
                                            objContract.GetIssuedForms().GetPartialPossessionByEmployerAt(intCount).AddPossessionDate(New Altova.Types.SchemaString(.Fields("Possession Date").Value.ToString))
                                        End If
                                    End If

                                Next

                                ' Draft forms are scanned the same way, and only rows whose Status
                                ' equals STR_DRAFT add to them.
                                For intCount = 0 To objContract.GetDraftForms().GetPartialPossessionByEmployerCount() - 1

                                    If objContract.GetDraftForms().GetPartialPossessionByEmployerAt(intCount).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then
                                        If Not ISDBNull(.Fields("Description")) Then
                                            objContract.GetDraftForms().GetPartialPossessionByEmployerAt(intCount).AddPartOfWorks(New Altova.Types.SchemaString(.Fields("Description").Value.ToString))
                                        End If

                                        If Not ISDBNull(.Fields("Possession Date")) Then
                                            ' Draft dates, like issued ones, are kept as the
                                            ' field's text.
                                            objContract.GetDraftForms().GetPartialPossessionByEmployerAt(intCount).AddPossessionDate(New Altova.Types.SchemaString(.Fields("Possession Date").Value.ToString))
                                        End If
                                    End If

                                Next

                            Catch ex As Exception

                            End Try

                            ' After the last row, MoveNext leaves the cursor at EOF, which ends
                            ' the loop before the recordset is closed.
                            .MoveNext()

                        End With

                    Loop

                End If
            End If

            If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then objRecordset.Close()

            ' Clearing the local drops this method's reference to the recordset once it is closed.
            objRecordset = Nothing

        Catch ex As Exception

        End Try


    End Sub

End Module
