' Reads three kinds of completion-related certificate for the current contract from the database
' and attaches them to the contract's XML document as issued or draft forms. Each routine follows
' the same two-pass pattern. First, a query selects the certificate rows for the contract's job
' reference, and a pass over the recordset turns each issued or draft row into a form through
' BuildForm, adding it to the contract's issued or draft form library. Then the recordset is
' rewound and a second pass adds the type-specific details to forms matched by sequence number
' against each row's certificate number, so it depends on the first pass having run on the same
' rows. Every statement sits inside a Try, so a bad row or a failed query yields fewer forms or
' details rather than an exception to the caller.
Imports CAFgenConsts.modPublicValues

''' <summary>
''' modConvert
''' This module houses the functions that convert aspects of the database into XML
''' </summary>
Partial Public Module modConvert

#Region "Get functions"

    ''' <summary>
    ''' Adds one cancellation-of-non-completion form per issued or draft row, then gives each
    ''' matching form its cancel serial, a section and the extension time. objCurrentContractDOM
    ''' must already hold a project with a contract, because that contract's reference filters the
    ''' rows and its form libraries receive the results.
    ''' </summary>
    Friend Sub GetAllCancellationofCertificateOfNonCompletionForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        Try

            Dim rsTemp As ADODB.Recordset
            Dim objnewCancOfNonComp As CaltaDor.CancellationNonCompletionType
            Dim objnewIssCancNonComp As CaltaDor.FormLibType
            Dim objnewDraftCancNonComp As CaltaDor.FormLibType
            Dim objnewSection As CaltaDor.SectionType

            Dim j As Integer
            ' The contract is fetched once and shared by both passes: its reference selects the
            ' rows, and its issued and draft libraries receive the forms.
            Dim objcontract1 As CaltaDor.ContractType = objCurrentContractDOM.GetProject.GetContract
            ' These library references serve the first pass only; the second pass reads the forms
            ' back through GetIssuedForms and GetDraftForms on the contract.
            objnewIssCancNonComp = objcontract1.GetIssuedForms
            objnewDraftCancNonComp = objcontract1.GetDraftForms
            ' Double quotes in the reference are doubled so that it stays inside the double-quoted
            ' literal, e.g. AB"1 becomes AB""1. Job Transactions is joined without a condition on
            ' the certificate table, so it only requires at least one transaction of this form
            ' type. DISTINCT collapses the repeated certificate rows that the cross join produces.
            ' If no transaction carries the form type, no rows come back and nothing is added.
            rsTemp = objDBConn.Execute("SELECT DISTINCT  CNC.* FROM [Job Transactions] JT, [Cancellation of Non-Completion] CNC WHERE CNC.[Job Reference]  = """ & Replace(objcontract1.GetReference.ToString, """", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_CANCELATION_OF_NON_COMPLETION & """)", False)
            ' First pass: builds the form shells. A row whose Status is null, or is neither the
            ' issued nor the draft value, produces no form and is also ignored by the second pass.
            Do While rsTemp.EOF = False
                With rsTemp
                    Try
                        ' The inner Try confines a failure, such as an InvalidCastException from
                        ' CType on BuildForm's result, to this row. MoveNext sits outside it, so
                        ' the loop still advances.
                        If ISDBNull(.Fields("Status")) = False Then
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                objnewCancOfNonComp = New CaltaDor.CancellationNonCompletionType
                                ' The fresh instance is passed into BuildForm and replaced by its
                                ' return value. The issued branch passes True where the draft
                                ' branch passes False. Only a non-Nothing result is added, so a
                                ' row BuildForm returns Nothing for leaves no form behind.
                                objnewCancOfNonComp = CType(BuildForm(rsTemp, objCurrentContractDOM, objcontract1, objnewCancOfNonComp, STR_FORMNAME_CANCELATION_OF_NON_COMPLETION, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_CANCELATION_OF_NON_COMPLETION), True, False), CaltaDor.CancellationNonCompletionType)
                                If objnewCancOfNonComp Is Nothing = False Then
                                    objnewIssCancNonComp.AddCancellationNonCompletion(objnewCancOfNonComp)
                                End If
                                ' Cleared after each row so that no reference to this form carries
                                ' into the next iteration.
                                objnewCancOfNonComp = Nothing
                            ' Mirrors the issued branch, but passes False and adds the result to
                            ' the draft library instead.
                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objnewCancOfNonComp = New CaltaDor.CancellationNonCompletionType
                                objnewCancOfNonComp = CType(BuildForm(rsTemp, objCurrentContractDOM, objcontract1, objnewCancOfNonComp, STR_FORMNAME_CANCELATION_OF_NON_COMPLETION, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_CANCELATION_OF_NON_COMPLETION), False, False), CaltaDor.CancellationNonCompletionType)
                                If objnewCancOfNonComp Is Nothing = False Then
                                    objnewDraftCancNonComp.AddCancellationNonCompletion(objnewCancOfNonComp)
                                End If
                                objnewCancOfNonComp = Nothing
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    .MoveNext()
                End With
            Loop
            ' Second pass: runs only when the recordset reports rows. MoveFirst rewinds the cursor
            ' that the first pass left at EOF, which requires a recordset that can move backwards.
            If rsTemp Is Nothing = False Then
                If rsTemp.RecordCount <> 0 Then
                    rsTemp.MoveFirst()
                    Do While rsTemp.EOF = False
                        With rsTemp
                            ' A throw here drops the rest of this row's details, including the
                            ' draft loop below. The next row is still processed. Non-numeric
                            ' Section YN text counts as not sectional rather than throwing.
                            Try
                                ' Every issued form whose sequence number text equals this row's
                                ' certificate number text receives the details, including forms
                                ' already in the library before this call. Two forms sharing a
                                ' number both receive them, and because the comparison is on
                                ' strings, 7 and 07 do not match. The status test keeps a draft
                                ' row with the same number away from issued forms.
                                For j = 0 To (objcontract1.GetIssuedForms.GetCancellationNonCompletionCount - 1)
                                    If objcontract1.GetIssuedForms.GetCancellationNonCompletionAt(j).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                        If ISDBNull(.Fields("Cancel Serial")) = False Then
                                            ' Cancel Serial is optional; when present, its text
                                            ' becomes the form's non-completion certificate
                                            ' number.
                                            objcontract1.GetIssuedForms.GetCancellationNonCompletionAt(j).AddNonCompCertNo(New Altova.Types.SchemaLong(.Fields("Cancel Serial").Value.ToString))
                                        End If
                                        ' Each matching form gets its own new section object, so
                                        ' no two forms share one.
                                        objnewSection = New CaltaDor.SectionType
                                        If ISDBNull(.Fields("Section YN")) = False Then
                                            ' Only a numeric value equal to 2 marks the form as
                                            ' sectional. "2" and "2.0" both give CDbl 2 and
                                            ' IsSection True, while "1" or "0" give False.
                                            If IsNumeric(.Fields("Section YN").Value.ToString) AndAlso CDbl(.Fields("Section YN").Value.ToString) = 2 Then
                                                ' A section reference is written only for a
                                                ' sectional row that has a stored section number. A
                                                ' sectional row without one still gets IsSection
                                                ' True.
                                                If ISDBNull(.Fields("Section number")) = False Then
                                                    objnewSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            ' A null Section YN is treated the same as any value
                                            ' other than 2.
                                            objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        ' The section is attached whether or not the row is
                                        ' sectional, so each matching row adds exactly one
                                        ' IsSection flag to the form.
                                        objcontract1.GetIssuedForms.GetCancellationNonCompletionAt(j).AddSection(objnewSection)
                                        If ISDBNull(.Fields("Extension Time")) = False Then
                                            ' Extension Time is optional; when present, its text
                                            ' is stored as the revised completion certificate
                                            ' number.
                                            objcontract1.GetIssuedForms.GetCancellationNonCompletionAt(j).AddRevCompCertNo(New Altova.Types.SchemaLong(.Fields("Extension Time").Value.ToString))
                                        End If
                                    End If
                                Next
                                ' Same details for draft forms, from draft rows only.
                                For j = 0 To (objcontract1.GetDraftForms.GetCancellationNonCompletionCount - 1)
                                    ' Status can equal only one of the two constants, so each row
                                    ' reaches the body of at most one of the two loops.
                                    If objcontract1.GetDraftForms.GetCancellationNonCompletionAt(j).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then
                                        If ISDBNull(.Fields("Cancel Serial")) = False Then
                                            objcontract1.GetDraftForms.GetCancellationNonCompletionAt(j).AddNonCompCertNo(New Altova.Types.SchemaLong(.Fields("Cancel Serial").Value.ToString))
                                        End If
                                        objnewSection = New CaltaDor.SectionType
                                        If ISDBNull(.Fields("Section YN")) = False Then
                                            ' Same sectional rule as the issued loop: numeric 2
                                            ' gives True, and anything else or null gives False.
                                            If IsNumeric(.Fields("Section YN").Value.ToString) AndAlso CDbl(.Fields("Section YN").Value.ToString) = 2 Then
                                                If ISDBNull(.Fields("Section number")) = False Then
                                                    objnewSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        objcontract1.GetDraftForms.GetCancellationNonCompletionAt(j).AddSection(objnewSection)
                                        If ISDBNull(.Fields("Extension Time")) = False Then
                                            objcontract1.GetDraftForms.GetCancellationNonCompletionAt(j).AddRevCompCertNo(New Altova.Types.SchemaLong(.Fields("Extension Time").Value.ToString))
                                        End If
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                            ' Because MoveNext is outside the Try, a row whose details throw still
                            ' advances the cursor, and the loop ends at EOF.
                            .MoveNext()
                        End With
                    Loop
                End If
            End If
            ' ADO reports state 1 for an open recordset. It is closed only in that case, and the
            ' reference is dropped either way.
            If rsTemp.State = 1 Then rsTemp.Close()
            rsTemp = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds certificate-of-non-completion forms with the same two passes, then gives each
    ''' matching form a section and a combined notes text. Unlike the cancellation routine, it reads
    ''' no serial or extension fields.
    ''' </summary>
    Friend Sub GetAllCertificateOfNonCompletionForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        Try

            Dim rsTemp As ADODB.Recordset
            Dim objnewCertOfNonComp As CaltaDor.CertificateOfNonCompletionType
            Dim objnewIssCertNonComp As CaltaDor.FormLibType
            Dim objnewDraftCertNonComp As CaltaDor.FormLibType

            Dim objnewSection As CaltaDor.SectionType
            Dim strtempforNotes As String
            Dim j As Integer
            ' One contract object supplies the reference for the query and the libraries for both
            ' passes.
            Dim objcontract1 As CaltaDor.ContractType = objCurrentContractDOM.GetProject.GetContract
            objnewIssCertNonComp = objcontract1.GetIssuedForms
            objnewDraftCertNonComp = objcontract1.GetDraftForms
            ' Same query shape as the cancellation routine, but against the Non-Completion table
            ' and filtered by its own form-type description.
            rsTemp = objDBConn.Execute("SELECT DISTINCT  CNC.* FROM [Job Transactions] JT, [Non-Completion] CNC WHERE CNC.[Job Reference]  = """ & Replace(objcontract1.GetReference.ToString, """", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_NON_COMPLETION & """)", False)
            Do While rsTemp.EOF = False
                With rsTemp
                    Try
                        ' First pass: only rows with a non-null issued or draft Status produce a
                        ' form. BuildForm's result is added only when it is not Nothing.
                        If ISDBNull(.Fields("Status")) = False Then
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                objnewCertOfNonComp = New CaltaDor.CertificateOfNonCompletionType
                                objnewCertOfNonComp = CType(BuildForm(rsTemp, objCurrentContractDOM, objcontract1, objnewCertOfNonComp, STR_FORMNAME_NON_COMPLETION, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_NON_COMPLETION), True, False), CaltaDor.CertificateOfNonCompletionType)
                                If objnewCertOfNonComp Is Nothing = False Then
                                    objnewIssCertNonComp.AddCertificateOfNonCompletion(objnewCertOfNonComp)
                                End If
                                objnewCertOfNonComp = Nothing
                            ' Draft rows follow the same steps as issued rows, with False passed
                            ' to BuildForm and the draft library as the target.
                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objnewCertOfNonComp = New CaltaDor.CertificateOfNonCompletionType
                                objnewCertOfNonComp = CType(BuildForm(rsTemp, objCurrentContractDOM, objcontract1, objnewCertOfNonComp, STR_FORMNAME_NON_COMPLETION, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_NON_COMPLETION), False, False), CaltaDor.CertificateOfNonCompletionType)
                                If objnewCertOfNonComp Is Nothing = False Then
                                    objnewDraftCertNonComp.AddCertificateOfNonCompletion(objnewCertOfNonComp)
                                End If
                                objnewCertOfNonComp = Nothing
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    ' MoveNext runs after the inner Try, so one failing row does not halt the
                    ' first pass.
                    .MoveNext()
                End With
            Loop
            If rsTemp Is Nothing = False Then
                If rsTemp.RecordCount <> 0 Then
                    ' Rewinds to the first row so the second pass can match details against the
                    ' forms built above.
                    rsTemp.MoveFirst()
                    Do While rsTemp.EOF = False
                        With rsTemp
                            Try
                                For j = 0 To (objcontract1.GetIssuedForms.GetCertificateOfNonCompletionCount - 1)
                                    ' Matching is by string equality of sequence number and
                                    ' certificate number, restricted to issued rows. Every issued
                                    ' form with that number, including ones present before this
                                    ' call, is updated.
                                    If objcontract1.GetIssuedForms.GetCertificateOfNonCompletionAt(j).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                        objnewSection = New CaltaDor.SectionType
                                        If ISDBNull(.Fields("Section YN")) = False Then
                                            ' Numeric 2 in Section YN means sectional. "2" gives
                                            ' True with an optional section reference, while "1",
                                            ' null or non-numeric text give False.
                                            If IsNumeric(.Fields("Section YN").Value.ToString) AndAlso CDbl(.Fields("Section YN").Value.ToString) = 2 Then
                                                If ISDBNull(.Fields("Section number")) = False Then
                                                    objnewSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        objcontract1.GetIssuedForms.GetCertificateOfNonCompletionAt(j).AddSection(objnewSection)
                                        ' Notes are rebuilt from empty for each matching form:
                                        ' Item 4 Description, then a line break, then Notes.
                                        ' "Roof" and "Snagging" give "Roof", newline, "Snagging".
                                        ' With only "Roof", the text ends in a newline, and with
                                        ' neither, an empty notes element is still added.
                                        strtempforNotes = ""
                                        If ISDBNull(.Fields("Item 4 Description")) = False Then
                                            strtempforNotes = strtempforNotes & .Fields("Item 4 Description").Value.ToString & vbNewLine
                                        End If
                                        If ISDBNull(.Fields("Notes")) = False Then
                                            strtempforNotes &= .Fields("Notes").Value.ToString
                                        End If
                                        objcontract1.GetIssuedForms.GetCertificateOfNonCompletionAt(j).AddNotes(New Altova.Types.SchemaString(strtempforNotes))
                                    End If
                                Next
                                ' The draft loop repeats the issued logic against the draft
                                ' library and draft rows.
                                For j = 0 To (objcontract1.GetDraftForms.GetCertificateOfNonCompletionCount - 1)
                                    If objcontract1.GetDraftForms.GetCertificateOfNonCompletionAt(j).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then
                                        objnewSection = New CaltaDor.SectionType
                                        If ISDBNull(.Fields("Section YN")) = False Then
                                            If IsNumeric(.Fields("Section YN").Value.ToString) AndAlso CDbl(.Fields("Section YN").Value.ToString) = 2 Then
                                                If ISDBNull(.Fields("Section number")) = False Then
                                                    objnewSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        objcontract1.GetDraftForms.GetCertificateOfNonCompletionAt(j).AddSection(objnewSection)
                                        ' The reset matters here, because the description line
                                        ' appends to whatever strtempforNotes already holds.
                                        strtempforNotes = ""
                                        If ISDBNull(.Fields("Item 4 Description")) = False Then
                                            strtempforNotes = strtempforNotes & .Fields("Item 4 Description").Value.ToString & vbNewLine
                                        End If
                                        If ISDBNull(.Fields("Notes")) = False Then
                                            strtempforNotes &= .Fields("Notes").Value.ToString
                                        End If
                                        objcontract1.GetDraftForms.GetCertificateOfNonCompletionAt(j).AddNotes(New Altova.Types.SchemaString(strtempforNotes))
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                            ' Advances even after a swallowed error, so every row is visited once
                            ' in this pass.
                            .MoveNext()
                        End With
                    Loop
                End If
            End If
            ' State 1 means open in ADO; only an open recordset is closed before the reference is
            ' released.
            If rsTemp.State = 1 Then rsTemp.Close()
            rsTemp = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds certificate-of-practical-completion forms with the same two passes. It then attaches
    ''' to each matching form a practical-completion block holding a section, a health flag, the
    ''' completion date and an outstanding item.
    ''' </summary>
    Friend Sub GetAllCertificateOfPracticalCompletionForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        Try

            Dim rsTemp As ADODB.Recordset
            Dim objnewCertPracComp As CaltaDor.CertificateOfPracticalCompletionType
            Dim objnewIssCertPracComp As CaltaDor.FormLibType
            Dim objnewDraftCertPracComp As CaltaDor.FormLibType
            Dim objnewPracComp As CaltaDor.PracCompType
            Dim objnewSection As CaltaDor.SectionType
            Dim j As Integer
            Dim objcontract1 As CaltaDor.ContractType = objCurrentContractDOM.GetProject.GetContract
            objnewIssCertPracComp = objcontract1.GetIssuedForms
            objnewDraftCertPracComp = objcontract1.GetDraftForms
            ' Same query shape as the other two routines, but against the Practical Completion
            ' table and filtered by its form-type description.
            rsTemp = objDBConn.Execute("SELECT DISTINCT  CPC.* FROM [Job Transactions] JT, [Practical Completion] CPC WHERE CPC.[Job Reference]  = """ & Replace(objcontract1.GetReference.ToString, """", """""") & """ AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_PRACTICAL_COMPLETION & """)", False)
            Do While rsTemp.EOF = False
                With rsTemp
                    Try
                        ' First pass: issued and draft rows become forms in their respective
                        ' libraries. Other or null statuses are skipped.
                        If ISDBNull(.Fields("Status")) = False Then
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                objnewCertPracComp = New CaltaDor.CertificateOfPracticalCompletionType
                                objnewCertPracComp = CType(BuildForm(rsTemp, objCurrentContractDOM, objcontract1, objnewCertPracComp, STR_FORMNAME_PRACTICAL_COMPLETION, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PRACTICAL_COMPLETION), True, False), CaltaDor.CertificateOfPracticalCompletionType)
                                If objnewCertPracComp Is Nothing = False Then
                                    objnewIssCertPracComp.AddCertificateOfPracticalCompletion(objnewCertPracComp)
                                End If
                                objnewCertPracComp = Nothing
                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                objnewCertPracComp = New CaltaDor.CertificateOfPracticalCompletionType
                                ' Draft rows pass False to BuildForm and go to the draft library,
                                ' mirroring the issued branch above.
                                objnewCertPracComp = CType(BuildForm(rsTemp, objCurrentContractDOM, objcontract1, objnewCertPracComp, STR_FORMNAME_PRACTICAL_COMPLETION, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PRACTICAL_COMPLETION), False, False), CaltaDor.CertificateOfPracticalCompletionType)
                                If objnewCertPracComp Is Nothing = False Then
                                    objnewDraftCertPracComp.AddCertificateOfPracticalCompletion(objnewCertPracComp)
                                End If
                                objnewCertPracComp = Nothing
                            End If
                        End If
                    Catch ex As Exception
                    End Try

                    .MoveNext()
                End With
            Loop
            If rsTemp Is Nothing = False Then
                If rsTemp.RecordCount <> 0 Then
                    ' Rewinds so the second pass can add blocks to the forms just built, matched
                    ' by certificate number.
                    rsTemp.MoveFirst()
                    Do While rsTemp.EOF = False
                        With rsTemp
                            Try
                                For j = 0 To (objcontract1.GetIssuedForms.GetCertificateOfPracticalCompletionCount - 1)
                                    ' An issued row updates every issued form whose sequence
                                    ' number text equals its certificate number text.
                                    If objcontract1.GetIssuedForms.GetCertificateOfPracticalCompletionAt(j).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                        ' Details are collected in a new block and attached in one
                                        ' step at the end, whereas the other routines add each
                                        ' detail straight to the form.
                                        objnewPracComp = New CaltaDor.PracCompType
                                        objnewSection = New CaltaDor.SectionType
                                        ' This table's flag is read from the Section column rather
                                        ' than Section YN, with the same rule: only numeric 2
                                        ' marks the form as sectional.
                                        If ISDBNull(.Fields("Section")) = False Then
                                            If IsNumeric(.Fields("Section").Value.ToString) AndAlso CDbl(.Fields("Section").Value.ToString) = 2 Then
                                                If ISDBNull(.Fields("Section number")) = False Then
                                                    objnewSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        objnewPracComp.AddSection(objnewSection)
                                        ' IsHealthy is True for the two contract kinds in the
                                        ' first test and False for the four in the second. For any
                                        ' other contract kind, the flag is left out of the block
                                        ' entirely.
                                        If IsContractMW80(objcontract1) Or IsContractMW98(objcontract1) Then
                                            objnewPracComp.AddIsHealthy(New Altova.Types.SchemaBoolean(True))
                                        ElseIf IsContractIFC84(objcontract1) Or IsContractIFC98(objcontract1) Or IsContractJCT80(objcontract1) Or IsContractJCT98(objcontract1) Then
                                            objnewPracComp.AddIsHealthy(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        ' The date is stored as the field value's ToString text.
                                        ' For a date value, its format therefore follows the
                                        ' current culture, not a fixed pattern.
                                        If ISDBNull(.Fields("Practical Completion Date")) = False Then
                                            objnewPracComp.AddDateAcheived(New Altova.Types.SchemaString(.Fields("Practical Completion Date").Value.ToString))
                                        End If
                                        ' The Notes text becomes a single outstanding item; a null
                                        ' Notes adds none.
                                        If ISDBNull(.Fields("Notes")) = False Then
                                            objnewPracComp.AddOutstandingItem(New Altova.Types.SchemaString(.Fields("Notes").Value.ToString))
                                        End If
                                        ' The block is attached only after all its fields are set.
                                        ' A throw before this line leaves the form without a block
                                        ' for this row.
                                        objcontract1.GetIssuedForms.GetCertificateOfPracticalCompletionAt(j).AddPracticalComp(objnewPracComp)
                                    End If
                                Next
                                For j = 0 To (objcontract1.GetDraftForms.GetCertificateOfPracticalCompletionCount - 1)
                                    ' The draft loop repeats the issued logic for draft rows
                                    ' against the draft library, building a separate block for
                                    ' each match.
                                    If objcontract1.GetDraftForms.GetCertificateOfPracticalCompletionAt(j).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then
                                        objnewPracComp = New CaltaDor.PracCompType
                                        objnewSection = New CaltaDor.SectionType
                                        If ISDBNull(.Fields("Section")) = False Then
                                            If IsNumeric(.Fields("Section").Value.ToString) AndAlso CDbl(.Fields("Section").Value.ToString) = 2 Then
                                                If ISDBNull(.Fields("Section number")) = False Then
                                                    objnewSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString))
                                                End If
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objnewSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        objnewPracComp.AddSection(objnewSection)
                                        ' Same contract-kind rule as the issued loop: True for the
                                        ' first two kinds, False for the next four, and no flag
                                        ' otherwise.
                                        If IsContractMW80(objcontract1) Or IsContractMW98(objcontract1) Then
                                            objnewPracComp.AddIsHealthy(New Altova.Types.SchemaBoolean(True))
                                        ElseIf IsContractIFC84(objcontract1) Or IsContractIFC98(objcontract1) Or IsContractJCT80(objcontract1) Or IsContractJCT98(objcontract1) Then
                                            objnewPracComp.AddIsHealthy(New Altova.Types.SchemaBoolean(False))
                                        End If
                                        If ISDBNull(.Fields("Practical Completion Date")) = False Then
                                            objnewPracComp.AddDateAcheived(New Altova.Types.SchemaString(.Fields("Practical Completion Date").Value.ToString))
                                        End If
                                        If ISDBNull(.Fields("Notes")) = False Then
                                            objnewPracComp.AddOutstandingItem(New Altova.Types.SchemaString(.Fields("Notes").Value.ToString))
                                        End If
                                        ' As in the issued loop, a block is added only if every
                                        ' preceding step for this row succeeded.
                                        objcontract1.GetDraftForms.GetCertificateOfPracticalCompletionAt(j).AddPracticalComp(objnewPracComp)
                                    End If
                                Next
                            Catch ex As Exception
                            End Try
                            ' The cursor advances regardless of errors, so the pass always reaches
                            ' EOF.
                            .MoveNext()
                        End With
                    Loop
                End If
            End If
            ' The recordset is closed only when ADO reports it open (state 1), then the reference
            ' is dropped.
            If rsTemp.State = 1 Then rsTemp.Close()
            rsTemp = Nothing
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Module
