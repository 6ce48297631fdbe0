' Loads the certificates of completion of making good defects for one contract from the database
' into the issued and draft form collections of the in-memory contract document. One recordset is
' read twice. The first pass builds one certificate per row through BuildForm and files it by the
' row's Status. The second pass rewinds and fills in option flags, linked certificate references,
' section details and the completion date on certificates whose sequence number matches the row's
' Certificate Number. The second pass only updates certificates already in the collections, so it
' depends on the first pass having run.
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts.modConstants
Imports CAFgenData.modDatabase
Imports CAFgenData.modUtilities
Imports Altova.Types
Imports CaltaDor

Partial Public Module modConvert

    ''' <summary>
    ''' Gets all the Certificates of Completion for MGD
    ''' that are attached to the contract and 
    ''' assigns the certificates to appropriate collections
    ''' </summary>
    Friend Sub GetAllCertificateOfCompletionOfMGDForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        ' The outer Try covers the query, the row loops and the cleanup. An error outside the
        ' per-row handlers, such as a failing query, ends the routine normally and leaves the
        ' collections as far as they had got.
        Try
            Dim objMGDTransRS As ADODB.Recordset '' Recordset to store retrieved data
            ' Reused for every row and set back to Nothing once the row's certificate has been
            ' filed.
            Dim objMGDType As CertificateOfCompletionOfMakingGoodDefectsType
            Dim objIssuedForms As FormLibType = Nothing
            Dim objDraftForms As FormLibType = Nothing

            Dim objContract As ContractType = Nothing
            ' A new section is built for each row whose Option 2 is set, then attached to the
            ' matching certificate.
            Dim objSection As SectionType
            Dim intIndex As Integer
            ' A new reference is created for each option that is set, so no two options or
            ' certificates share one reference object.
            Dim objCertRef As CertRefType

            ' Project and contract are reached from the document root; a Nothing anywhere in this
            ' chain is caught by the outer handler.
            objContract = objCurrentContractDOM.GetProject.GetContract
            objIssuedForms = objContract.GetIssuedForms
            ' The first pass adds into these two collections, and the second pass reaches the
            ' certificates again through objContract. In the query that follows, any double quote
            ' in the job reference is doubled so it stays inside the quoted literal, and DISTINCT
            ' keeps each Making Good Defects row once despite the join with Job Transactions.
            objDraftForms = objContract.GetDraftForms
            'Retrieves the Making Good Defects records for this contract
            objMGDTransRS = objDBConn.Execute("SELECT DISTINCT MGD.* FROM [Job Transactions] JT, [Making Good Defects] MGD WHERE MGD.[Job Reference]  = """ & Replace(objContract.GetReference.ToString, """", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS & """)", False)

            'For each record, descends into the tree for Form reference 
            Do While Not objMGDTransRS.EOF
                ' First pass: a row becomes a certificate only when Status is not Null and equals
                ' STR_ISSUED or STR_DRAFT; a row with any other status is passed over.
                With objMGDTransRS
                    ' The Try sits inside the With, so an error on one row drops only that row and
                    ' control still reaches MoveNext.
                    Try
                        If Not ISDBNull(.Fields("Status")) Then
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                objMGDType = New CertificateOfCompletionOfMakingGoodDefectsType
                                ' BuildForm gets the current row, the contract and a new empty
                                ' certificate, plus the form code chosen by GetCorrectFormCode.
                                ' Its seventh argument is True here and False in the draft branch,
                                ' which is the only difference between the two calls; the result
                                ' is cast back to the certificate type.
                                objMGDType = CType(BuildForm(objMGDTransRS, objCurrentContractDOM, objContract, objMGDType, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS), True, False), CertificateOfCompletionOfMakingGoodDefectsType)
                                ' When BuildForm returns Nothing, nothing is added for this row.
                                If objMGDType IsNot Nothing Then
                                    objIssuedForms.AddCertificateOfCompletionOfMakingGoodDefects(objMGDType)
                                End If
                                objMGDType = Nothing
                            ' Draft rows repeat the issued branch but are added to the draft
                            ' collection.
                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objMGDType = New CertificateOfCompletionOfMakingGoodDefectsType
                                objMGDType = CType(BuildForm(objMGDTransRS, objCurrentContractDOM, objContract, objMGDType, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS), False, False), CertificateOfCompletionOfMakingGoodDefectsType)
                                If objMGDType IsNot Nothing Then
                                    objDraftForms.AddCertificateOfCompletionOfMakingGoodDefects(objMGDType)
                                End If
                                objMGDType = Nothing
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                    ' MoveNext is outside the inner Try, so the cursor advances even when the row
                    ' failed; without that, a failing row would be retried forever.
                    .MoveNext()
                End With
            Loop

            'So all the Form References for MGD transactions for this contract
            If Not objMGDTransRS Is Nothing AndAlso objMGDTransRS.RecordCount <> 0 Then
                ' Rewinding needs a recordset that can move backwards. The check above only skips
                ' a result with no rows. ADO reports -1 when the count is unknown, and that value
                ' also passes the check.
                objMGDTransRS.MoveFirst()
                'For each Form reference
                Do While Not objMGDTransRS.EOF
                    With objMGDTransRS
                        ' Second pass: each row is compared with every certificate in both
                        ' collections, so the work grows with rows times certificates.
                        Try
                            'See if there is a certificate in the Issued forms collection with that ref and update
                            For intIndex = 0 To objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsCount - 1
                                If objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                    ' An option counts as set only when its text is exactly "-1",
                                    ' the value a stored true yes/no field gives. A Null option
                                    ' adds nothing.
                                    If Not ISDBnull(.Fields("Option 1")) Then
                                        If .Fields("Option 1").Value.ToString = "-1" Then
                                            ' With Option 1 set, the certificate is marked as
                                            ' covering the works and gets a certificate reference
                                            ' built from the Option 1 number and date columns.
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsWorks(New Altova.Types.SchemaBoolean(True))

                                            objCertRef = New CertRefType
                                            If Not ISDBnull(.Fields("Option 1 Certificate Number")) AndAlso IsNumeric(.Fields("Option 1 Certificate Number").Value.ToString) Then
                                                ' Text that is not a number leaves the number out,
                                                ' so the rest of the record is still read.
                                                objCertRef.AddCertNo(New Altova.Types.SchemaLong(.Fields("Option 1 Certificate Number").Value.ToString))
                                            End If
                                            If Not ISDBnull(.Fields("Option 1 Certificate Date")) Then
                                                ' The date is copied as the field's text, with no
                                                ' parsing or reformatting.
                                                objCertRef.AddIssueDate(New Altova.Types.SchemaString(.Fields("Option 1 Certificate Date").Value.ToString))
                                            End If
                                            ' The reference is attached even when neither a number
                                            ' nor a date was found, so it can be empty.
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddWorksCert(objCertRef)
                                        Else
                                            ' Any non-Null Option 1 value other than "-1" records
                                            ' an explicit False.
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsWorks(New Altova.Types.SchemaBoolean(False))
                                        End If
                                    End If
                                    ' Unlike Options 1 and 3, an Option 2 that is present but not
                                    ' "-1" adds nothing at all, not even a False.
                                    If Not ISDBnull(.Fields("Option 2")) Then
                                        If .Fields("Option 2").Value.ToString = "-1" Then
                                            objSection = New SectionType()
                                            If Not ISDBnull(.Fields("Section YN")) Then
                                                ' The section is flagged as a named section only
                                                ' when Section YN, lowercased, equals STR_TRUE. The
                                                ' section number is read only in that case, so a
                                                ' number on a row whose flag is false or Null is
                                                ' ignored.
                                                If .Fields("Section YN").Value.ToString.ToLower = STR_TRUE Then
                                                    If Not ISDBnull(.Fields("Section number")) Then
                                                        objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                    End If
                                                    objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                                Else
                                                    objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                                End If
                                            Else
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                            ' The section is attached before its certificate
                                            ' reference; both come from the same row.
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddSection(objSection)

                                            ' Option 2's reference follows the same rules as
                                            ' Option 1: the number is added only when it is
                                            ' numeric, and the date is added as text.
                                            objCertRef = New CertRefType
                                            If Not ISDBnull(.Fields("Option 2 Certificate Number")) AndAlso IsNumeric(.Fields("Option 2 Certificate Number").Value.ToString) Then
                                                objCertRef.AddCertNo(New Altova.Types.SchemaLong(.Fields("Option 2 Certificate Number").Value.ToString))
                                            End If
                                            If Not ISDBnull(.Fields("Option 2 Certificate Date")) Then
                                                objCertRef.AddIssueDate(New Altova.Types.SchemaString(.Fields("Option 2 Certificate Date").Value.ToString))
                                            End If
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddSectionCert(objCertRef)
                                        End If
                                    End If
                                    ' Option 3 follows the Option 1 pattern but marks part of the
                                    ' works and attaches its reference as the part-of-works
                                    ' certificate.
                                    If Not ISDBnull(.Fields("Option 3")) Then
                                        If .Fields("Option 3").Value.ToString = "-1" Then
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsPartOfWorks(New Altova.Types.SchemaBoolean(True))

                                            objCertRef = New CertRefType
                                            If Not ISDBnull(.Fields("Option 3 Certificate Number")) AndAlso IsNumeric(.Fields("Option 3 Certificate Number").Value.ToString) Then
                                                objCertRef.AddCertNo(New Altova.Types.SchemaLong(.Fields("Option 3 Certificate Number").Value.ToString))
                                            End If
                                            If Not ISDBnull(.Fields("Option 3 Certificate Date")) Then
                                                objCertRef.AddIssueDate(New Altova.Types.SchemaString(.Fields("Option 3 Certificate Date").Value.ToString))
                                            End If
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddPartOfWorksCert(objCertRef)
                                        Else
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsPartOfWorks(New Altova.Types.SchemaBoolean(False))
                                        End If
                                    End If

                                    ' The completion date is set only once. A date already
                                    ' present, whether from BuildForm or from an earlier matching
                                    ' row, is kept.
                                    If objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).HasCompletionDate = False Then
                                        ' Date Cancelled is used when it is non-Null and
                                        ' non-blank; otherwise Date Issued is used. When both are
                                        ' missing, no date is added. For example, a blank Date
                                        ' Cancelled with a filled Date Issued gives the issued
                                        ' date.
                                        If Not ISDBnull(.Fields("Date Cancelled")) AndAlso .Fields("Date Cancelled").Value.ToString <> "" Then
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddCompletionDate(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))
                                        ElseIf Not ISDBnull(.Fields("Date Issued")) Then
                                            objContract.GetIssuedForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddCompletionDate(New Altova.Types.SchemaString(.Fields("Date Issued").Value.ToString))
                                        End If
                                    End If
                                End If
                            Next intIndex

                            ' Draft certificates get the same updates, matched only against rows
                            ' whose Status is STR_DRAFT. A row therefore never updates both
                            ' collections, because its Status can equal only one of the two
                            ' values.
                            For intIndex = 0 To objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsCount - 1
                                If objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then
                                    If Not ISDBnull(.Fields("Option 1")) Then
                                        If .Fields("Option 1").Value.ToString = "-1" Then
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsWorks(New Altova.Types.SchemaBoolean(True))

                                            objCertRef = New CertRefType
                                            If Not ISDBnull(.Fields("Option 1 Certificate Number")) AndAlso IsNumeric(.Fields("Option 1 Certificate Number").Value.ToString) Then
                                                objCertRef.AddCertNo(New Altova.Types.SchemaLong(.Fields("Option 1 Certificate Number").Value.ToString))
                                            End If
                                            If Not ISDBnull(.Fields("Option 1 Certificate Date")) Then
                                                objCertRef.AddIssueDate(New Altova.Types.SchemaString(.Fields("Option 1 Certificate Date").Value.ToString))
                                            End If
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddWorksCert(objCertRef)
                                        Else
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsWorks(New Altova.Types.SchemaBoolean(False))
                                        End If
                                    End If
                                    ' As in the issued loop, a non-"-1" Option 2 adds neither a
                                    ' section nor a reference.
                                    If Not ISDBnull(.Fields("Option 2")) Then
                                        If .Fields("Option 2").Value.ToString = "-1" Then
                                            objSection = New SectionType()
                                            If Not ISDBnull(.Fields("Section YN")) Then
                                                ' The section flag comparison is case-insensitive on
                                                ' the field side, because the field text is
                                                ' lowercased before comparing with STR_TRUE.
                                                If .Fields("Section YN").Value.ToString.ToLower = STR_TRUE Then
                                                    If Not ISDBnull(.Fields("Section number")) Then
                                                        objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                    End If
                                                    objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                                Else
                                                    objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                                End If
                                            Else
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddSection(objSection)

                                            objCertRef = New CertRefType
                                            If Not ISDBnull(.Fields("Option 2 Certificate Number")) AndAlso IsNumeric(.Fields("Option 2 Certificate Number").Value.ToString) Then
                                                objCertRef.AddCertNo(New Altova.Types.SchemaLong(.Fields("Option 2 Certificate Number").Value.ToString))
                                            End If
                                            If Not ISDBnull(.Fields("Option 2 Certificate Date")) Then
                                                objCertRef.AddIssueDate(New Altova.Types.SchemaString(.Fields("Option 2 Certificate Date").Value.ToString))
                                            End If
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddSectionCert(objCertRef)
                                        End If
                                    End If
                                    ' The draft Option 3 handling mirrors the issued branch,
                                    ' recording False for any other non-Null value.
                                    If Not ISDBnull(.Fields("Option 3")) Then
                                        If .Fields("Option 3").Value.ToString = "-1" Then
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsPartOfWorks(New Altova.Types.SchemaBoolean(True))

                                            objCertRef = New CertRefType
                                            If Not ISDBnull(.Fields("Option 3 Certificate Number")) AndAlso IsNumeric(.Fields("Option 3 Certificate Number").Value.ToString) Then
                                                objCertRef.AddCertNo(New Altova.Types.SchemaLong(.Fields("Option 3 Certificate Number").Value.ToString))
                                            End If
                                            If Not ISDBnull(.Fields("Option 3 Certificate Date")) Then
                                                objCertRef.AddIssueDate(New Altova.Types.SchemaString(.Fields("Option 3 Certificate Date").Value.ToString))
                                            End If
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddPartOfWorksCert(objCertRef)
                                        Else
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddIsPartOfWorks(New Altova.Types.SchemaBoolean(False))
                                        End If
                                    End If

                                    ' The once-only completion date rule, with Date Cancelled
                                    ' preferred over Date Issued, applies to drafts too.
                                    If objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).HasCompletionDate = False Then
                                        If Not ISDBnull(.Fields("Date Cancelled")) AndAlso .Fields("Date Cancelled").Value.ToString <> "" Then
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddCompletionDate(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))
                                        ElseIf Not ISDBnull(.Fields("Date Issued")) Then
                                            objContract.GetDraftForms.GetCertificateOfCompletionOfMakingGoodDefectsAt(intIndex).AddCompletionDate(New Altova.Types.SchemaString(.Fields("Date Issued").Value.ToString))
                                        End If
                                    End If
                                End If
                            Next intIndex
                        Catch ex As Exception

                        End Try
                        ' The advance again sits outside the Try, so one bad row cannot stop the
                        ' second pass.
                        .MoveNext()
                    End With
                Loop
            End If
            'Clean up...
            If objMGDTransRS.State = ADODB.ObjectStateEnum.adStateOpen Then objMGDTransRS.Close()
            ' The recordset is closed only while still open and then released. An error earlier in
            ' the routine skips both the close and the release.
            objMGDTransRS = Nothing
        Catch ex As Exception

        End Try

    End Sub
End Module
