' Loads statements of retention and notifications to nominated subcontractors for the current
' contract from the database into the contract DOM, putting each form in either the issued or the
' draft form library. Each method makes two passes. The first pass creates one form per
' certificate or notification row. The second pass goes back over the rows and attaches child
' detail (retention items, percentages or NSC payments) to forms already in the libraries,
' matching them by number text. Statements of retention decide issued versus draft from interim
' certificates already in the DOM, so a certificate not yet loaded sends its statement to drafts.
' Exceptions are swallowed per row and per method, so a bad row is skipped and a failed query
' leaves the DOM partly filled.
Imports CAFgenData.modConvert
Imports CaltaDor
Imports Altova.Types
Imports CAFgenConsts

Partial Public Module modConvert


#Region "Form and sub form setup in DOM from the database"
    ''' <summary>
    ''' Builds the DOM using the current data from the database for
    ''' the current contract and adds the form to the form library
    ''' </summary>
    ''' <param name="objDBConn">Database connection to the database</param>
    ''' <param name="objCurrentContractDOM">Current DOM</param>
    Friend Sub GetAllStatementOfRetentionForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        Dim objRecordSet As ADODB.Recordset
        Dim objCurrentStatementOfRetention As StatementOfRetentionType
        Dim objCurrentIssuedForms As FormLibType
        Dim objCurrentDraftForms As FormLibType
        Dim intCount As Integer
        Dim objCurrentContractType As ContractType
        ' Set afresh for every row. It is True only when the DOM holds an interim certificate with
        ' the row's number and that certificate is issued, and it picks the form library the new
        ' statement goes into.
        Dim blnDoFromIssued As Boolean

        Try
            ' Both form libraries come from the same contract node. Forms added through these
            ' references are the ones the second pass finds again through GetIssuedForms and
            ' GetDraftForms.
            objCurrentContractType = objCurrentContractDOM.GetProject().GetContract()
            objCurrentIssuedForms = objCurrentContractType.GetIssuedForms()
            objCurrentDraftForms = objCurrentContractType.GetDraftForms()

            ' Doubling each embedded double quote lets the job reference sit inside the
            ' double-quoted SQL literal. For example, a reference of AB"1 becomes AB""1 in the
            ' query text.
            Dim lstrJobReference As String = Replace(objCurrentContractDOM.GetProject().GetContract.GetReference().ToString(), """", """""")


            ' Returns one row per retention item joined to its interim certificate, so a
            ' certificate with three retention items yields three rows that share the same
            ' Certificate Number and Issue Date.
            objRecordSet = objDBConn.Execute("SELECT DISTINCT SRT.*, IC.[Certificate Number], IC.[Issue Date], IC.[Date Created] " &
                                             "FROM [Interim Certificate]IC, [Statement of retention Items] SRT " &
                                             "WHERE SRT.[Job Reference]  =""" & lstrJobReference & """ AND " &
                                             "IC.[Certificate Number] = SRT.[Interim Certificate Number] AND " &
                                             "IC.[Job Reference]  =""" & lstrJobReference & """ ", False) 'Updated 21.9.2010

            ' The Try inside this loop catches a failure on any single row. MoveNext still runs
            ' afterwards, so one bad row cannot stall or end the scan.
            While objRecordSet.EOF = False
                With objRecordSet
                    Try

                        blnDoFromIssued = False
                        ' The DOM is asked for the certificate, not the database. A certificate
                        ' missing from the DOM leaves blnDoFromIssued False, and its statement
                        ' goes down the draft branch.
                        If HasICWithThisNumber(objCurrentContractType, CInt(.Fields("Interim Certificate Number").Value.ToString())) = True Then
                            blnDoFromIssued = GetIsICIssued(objCurrentContractType, .Fields("Interim Certificate Number").Value.ToString())
                        End If
                        ' Issued branch: a statement is built only for the first row of a
                        ' certificate. Later rows for the same certificate only refresh the issue
                        ' date.
                        If blnDoFromIssued = True Then
                            ' Worked case: certificate 3 has two item rows. On the first row no
                            ' statement exists yet, so one is built. On the second row this test
                            ' is True and control reaches the issue-date update instead.
                            If HasStatementOfRetentionForThisIC(objCurrentContractType, CInt(.Fields("Interim Certificate Number").Value.ToString())) = False Then
                                If HasICWithThisNumber(objCurrentContractType, CInt(.Fields("Interim Certificate Number").Value.ToString())) = True Then
                                    objCurrentStatementOfRetention = New StatementOfRetentionType
                                    ' The trailing True marks the statement as issued. The
                                    ' returned object is what gets stored, not the instance
                                    ' created on the line above.
                                    objCurrentStatementOfRetention = BuildStatementOfRetention(objRecordSet, objCurrentContractType, objCurrentStatementOfRetention, STR_FORMNAME_STATEMENT_OF_RETENTION, True)
                                    ' The certificate number is attached after the build, as text
                                    ' taken straight from the row. If the build returned Nothing,
                                    ' this call throws and the row's Catch skips the row before
                                    ' the check below runs.
                                    objCurrentStatementOfRetention.AddInterimCertNo(New Altova.Types.SchemaString(.Fields("Interim Certificate Number").Value.ToString()))

                                    If objCurrentStatementOfRetention Is Nothing = False Then
                                        objCurrentIssuedForms.AddStatementOfRetention(objCurrentStatementOfRetention)
                                    End If
                                    objCurrentStatementOfRetention = Nothing
                                End If

                            Else
                                ' Runs for every later row of an already-built issued statement.
                                ' It passes that row's Issue Date from the Interim Certificate
                                ' table.
                                CAFgenSpecialUpdateIssueDateOnSORet(objCurrentContractType, CInt(.Fields("Interim Certificate Number").Value.ToString()), .Fields("Issue Date").Value.ToString())
                            End If
                        Else
                            ' Draft branch: certificates that are not issued, or not in the DOM at
                            ' all, get a single draft statement. Repeat rows only update the issue
                            ' date.
                            If HasStatementOfRetentionForThisIC(objCurrentContractType, CInt(.Fields("Interim Certificate Number").Value.ToString())) = False Then
                                objCurrentStatementOfRetention = New StatementOfRetentionType
                                ' The trailing False marks the statement as a draft. Apart from
                                ' that flag and the target library, this path is the same as the
                                ' issued one.
                                objCurrentStatementOfRetention = BuildStatementOfRetention(objRecordSet, objCurrentContractType, objCurrentStatementOfRetention, STR_FORMNAME_STATEMENT_OF_RETENTION, False)
                                objCurrentStatementOfRetention.AddInterimCertNo(New Altova.Types.SchemaString(.Fields("Interim Certificate Number").Value.ToString()))
                                If objCurrentStatementOfRetention Is Nothing = False Then
                                    objCurrentDraftForms.AddStatementOfRetention(objCurrentStatementOfRetention)
                                End If
                                objCurrentStatementOfRetention = Nothing
                            Else
                                CAFgenSpecialUpdateIssueDateOnSORet(objCurrentContractType, CInt(.Fields("Interim Certificate Number").Value.ToString()), .Fields("Issue Date").Value.ToString())
                            End If
                        End If
                    Catch
                        '' For now just continue to the next form
                    End Try
                    ' MoveNext sits outside the row's Try, so the cursor advances even when the
                    ' row threw.
                    objRecordSet.MoveNext()
                End With
            End While
            ' The recordset is closed only if ADO reports it open. The variable is then reused for
            ' the second query.
            If objRecordSet.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRecordSet.Close()
            End If
            'add in the new retrention items

            objRecordSet = Nothing
            ' Second pass over the same item rows, now carrying the certificate's Half Retention
            ' and Full Retention. The join matches the IC job reference to the SRT job reference,
            ' not to the literal, and Certificate Number is used to find the statement built in
            ' the first pass.
            objRecordSet = objDBConn.Execute("SELECT DISTINCT SRT.*, IC.[Half Retention], IC.[Full Retention], IC.[Certificate Number] " &
                                              "FROM [Interim Certificate]IC, [Statement of retention Items] SRT " &
                                              "WHERE SRT.[Job Reference]  = """ & Replace(objCurrentContractType.GetReference().ToString(), """", """""") & """ AND " &
                                              "IC.[Certificate Number] = SRT.[Interim Certificate Number] AND " &
                                              "IC.[Job Reference] = SRT.[Job Reference]", False) 'Updated 21.9.2010
            ' Holds the text form of the nil-retention amount after WeedOutSmallValues. Only the
            ' issued loop uses it.
            Dim lstrRetention As String

            While objRecordSet.EOF = False
                Dim objRetention As RetentionType
                ' A fresh MonetaryValueType is created before every amount below. Each Add call
                ' therefore gets its own object rather than a shared one whose amount would be
                ' overwritten.
                Dim objMonVal As New MonetaryValueType
                With objRecordSet
                    Try
                        'Many retentions in every certificate

                        For intCount = 0 To objCurrentContractType.GetIssuedForms().GetStatementOfRetentionCount() - 1
                            ' Matching compares text: a SeqNumber of "3" matches Certificate
                            ' Number 3, but "03" would not. Every issued statement whose SeqNumber
                            ' matches receives this row's percentages and one retention item.
                            If objCurrentContractType.GetIssuedForms().GetStatementOfRetentionAt(intCount).GetSeqNumber().ToString() = objRecordSet.Fields("Certificate Number").Value.ToString() Then
                                'Add half retention percentage
                                'Used for setting the certificat half retension releace date
                                If ISDBNull(objRecordSet.Fields("Half Retention")) = False Then
                                    ' A field must be non-null and its text must pass IsNumeric.
                                    ' Otherwise the element is left out silently and no error is
                                    ' raised.
                                    If IsNumeric(.Fields("Half Retention").Value.ToString()) = True Then
                                        ' Runs once for each matching row. A certificate with
                                        ' three item rows therefore has AddHalfRetentionPercentage
                                        ' called three times with the same value.
                                        objCurrentContractType.GetIssuedForms().GetStatementOfRetentionAt(intCount).AddHalfRetentionPercentage(New Altova.Types.SchemaDecimal(.Fields("Half Retention").Value.ToString()))

                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Full Retention")) = False Then
                                    If IsNumeric(.Fields("Full Retention").Value.ToString()) = True Then

                                        objCurrentContractType.GetIssuedForms().GetStatementOfRetentionAt(intCount).AddFullRetentionPercentage(New Altova.Types.SchemaDecimal(.Fields("Full Retention").Value.ToString()))

                                    End If
                                End If

                                'Now for the retention items
                                objRetention = New RetentionType
                                ' The Sub Contract is copied as plain text without a numeric
                                ' check. A null field leaves the retention item without a
                                ' ContractID.
                                If ISDBNull(objRecordSet.Fields("Sub Contract")) = False Then
                                    objRetention.AddContractID(New Altova.Types.SchemaString(.Fields("Sub Contract").Value.ToString()))

                                End If
                                ' Each monetary field below follows the same rule: non-null and
                                ' numeric text gives a new MonetaryValueType holding that amount.
                                ' Any other value omits the element, and the rest of the item is
                                ' still built.
                                If ISDBNull(objRecordSet.Fields("Gross Valuation")) = False Then
                                    If IsNumeric(.Fields("Gross Valuation").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString()))
                                        objRetention.AddGrossValue(objMonVal)
                                    End If
                                End If
                                If ISDBNull(objRecordSet.Fields("Net Valuation")) = False Then

                                    If IsNumeric(.Fields("Net Valuation").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Valuation").Value.ToString()))
                                        objRetention.AddNetValue(objMonVal)
                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Previously Certified")) = False Then
                                    If IsNumeric(.Fields("Previously Certified").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previously Certified").Value.ToString()))
                                        objRetention.AddPrevCert(objMonVal)
                                    End If
                                End If
                                If ISDBNull(objRecordSet.Fields("Amount Subjected to Full Retention")) = False Then
                                    If IsNumeric(.Fields("Amount Subjected to Full Retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Subjected to Full Retention").Value.ToString()))
                                        objRetention.AddSubjectToFull(objMonVal)
                                    End If
                                End If
                                If ISDBNull(objRecordSet.Fields("Amount Subjected to Half Retention")) = False Then
                                    If IsNumeric(.Fields("Amount Subjected to Half Retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Subjected to Half Retention").Value.ToString()))
                                        objRetention.AddSubjectToHalf(objMonVal)
                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Amount Subjected to Nil Retention")) = False Then
                                    If IsNumeric(.Fields("Amount Subjected to Nil Retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        ' In the issued loop only, the nil-retention amount is
                                        ' converted to Decimal and passed through
                                        ' WeedOutSmallValues before being turned back into text.
                                        ' The draft loop below stores the raw field text.
                                        lstrRetention = CStr(WeedOutSmallValues(CType(.Fields("Amount Subjected to Nil Retention").Value, Decimal)))

                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(lstrRetention))
                                        objRetention.AddSubjectToNil(objMonVal)
                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Balance Due")) = False Then
                                    If IsNumeric(.Fields("Balance Due").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Balance Due").Value.ToString()))
                                        objRetention.AddBalDue(objMonVal)
                                    End If
                                End If

                                'AddRetAmount
                                If ISDBNull(objRecordSet.Fields("Amount of retention")) = False Then
                                    If IsNumeric(.Fields("Amount of retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount of retention").Value.ToString()))
                                        objRetention.AddRetAmount(objMonVal)
                                    End If
                                End If
                                ' The item is appended even if every optional field was skipped,
                                ' so an all-null row still adds an empty RetentionType to the
                                ' matching statement.
                                objCurrentContractType.GetIssuedForms().GetStatementOfRetentionAt(intCount).AddRetention(objRetention)
                            End If
                        Next

                        ' Draft-library counterpart of the issued loop. A row whose certificate
                        ' number matches statements in both libraries adds an item to each.
                        For intCount = 0 To objCurrentContractType.GetDraftForms().GetStatementOfRetentionCount() - 1
                            ' Same text comparison of SeqNumber against Certificate Number as in
                            ' the issued loop.
                            If objCurrentContractType.GetDraftForms().GetStatementOfRetentionAt(intCount).GetSeqNumber().ToString() = objRecordSet.Fields("Certificate Number").Value.ToString() Then
                                'Add half retention percentage
                                'Used for setting the certificat half retension releace date
                                If ISDBNull(objRecordSet.Fields("Half Retention")) = False Then
                                    If IsNumeric(.Fields("Half Retention").Value.ToString()) = True Then
                                        objCurrentContractType.GetDraftForms().GetStatementOfRetentionAt(intCount).AddHalfRetentionPercentage(New Altova.Types.SchemaDecimal(.Fields("Half Retention").Value.ToString()))

                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Full Retention")) = False Then
                                    If IsNumeric(.Fields("Full Retention").Value.ToString()) = True Then
                                        objCurrentContractType.GetDraftForms().GetStatementOfRetentionAt(intCount).AddFullRetentionPercentage(New Altova.Types.SchemaDecimal(.Fields("Full Retention").Value.ToString()))

                                    End If
                                End If

                                'Now for the retention items
                                objRetention = New RetentionType
                                If ISDBNull(objRecordSet.Fields("Sub Contract")) = False Then
                                    objRetention.AddContractID(New Altova.Types.SchemaString(.Fields("Sub Contract").Value.ToString()))

                                End If
                                If ISDBNull(objRecordSet.Fields("Gross Valuation")) = False Then
                                    If IsNumeric(.Fields("Gross Valuation").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString()))
                                        objRetention.AddGrossValue(objMonVal)
                                    End If
                                End If
                                If ISDBNull(objRecordSet.Fields("Net Valuation")) = False Then

                                    If IsNumeric(.Fields("Net Valuation").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Valuation").Value.ToString()))
                                        objRetention.AddNetValue(objMonVal)
                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Previously Certified")) = False Then
                                    If IsNumeric(.Fields("Previously Certified").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previously Certified").Value.ToString()))
                                        objRetention.AddPrevCert(objMonVal)
                                    End If
                                End If
                                If ISDBNull(objRecordSet.Fields("Amount Subjected to Full Retention")) = False Then
                                    If IsNumeric(.Fields("Amount Subjected to Full Retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Subjected to Full Retention").Value.ToString()))
                                        objRetention.AddSubjectToFull(objMonVal)
                                    End If
                                End If
                                If ISDBNull(objRecordSet.Fields("Amount Subjected to Half Retention")) = False Then
                                    If IsNumeric(.Fields("Amount Subjected to Half Retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Subjected to Half Retention").Value.ToString()))
                                        objRetention.AddSubjectToHalf(objMonVal)
                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Amount Subjected to Nil Retention")) = False Then
                                    If IsNumeric(.Fields("Amount Subjected to Nil Retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        ' Unlike the issued loop, the amount goes in as the
                                        ' field's own text, with no WeedOutSmallValues step.
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Subjected to Nil Retention").Value.ToString()))
                                        objRetention.AddSubjectToNil(objMonVal)
                                    End If
                                End If

                                If ISDBNull(objRecordSet.Fields("Balance Due")) = False Then
                                    If IsNumeric(.Fields("Balance Due").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Balance Due").Value.ToString()))
                                        objRetention.AddBalDue(objMonVal)
                                    End If
                                End If

                                'AddRetAmount
                                If ISDBNull(objRecordSet.Fields("Amount of retention")) = False Then
                                    If IsNumeric(.Fields("Amount of retention").Value.ToString()) = True Then
                                        objMonVal = New MonetaryValueType
                                        objMonVal.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount of retention").Value.ToString()))
                                        objRetention.AddRetAmount(objMonVal)
                                    End If
                                End If
                                ' Each matching draft statement gets its own RetentionType built
                                ' from this row.
                                objCurrentContractType.GetDraftForms().GetStatementOfRetentionAt(intCount).AddRetention(objRetention)
                            End If
                        Next

                    Catch
                        '' For now just continue to the next form

                    End Try
                    ' This advance is outside the row's Try, so a throwing row is still passed
                    ' over.
                    objRecordSet.MoveNext()
                End With
            End While
            If objRecordSet.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRecordSet.Close()
            End If
            ' The outer Catch below also swallows a failed query or a missing recordset. In that
            ' case the DOM keeps whatever the first pass already added.
            objRecordSet = Nothing
        Catch
            '' For now just continue to the next form
        End Try
    End Sub

    ''' <summary>
    ''' Builds the DOM using the current data from the database for
    ''' the current contract and adds the form to the form library
    ''' </summary>
    ''' <param name="objDBConn">Database connection to the database</param>
    ''' <param name="objCurrentContractDOM">Current DOM</param>
    Friend Sub GetAllNotificationToNFCForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        Dim objRecordSet As ADODB.Recordset
        Dim objCurrentNotificationToNFC As NotificationToNSCType
        Dim objCurrentIssuedForms As FormLibType
        Dim objCurrentDraftForms As FormLibType
        Dim intCount As Integer

        Try

            ' Unlike the retention loader, the issued or draft decision here comes from each
            ' Notification row's own Status, not from the DOM.
            Dim objCurrentContractType As ContractType = objCurrentContractDOM.GetProject().GetContract()
            objCurrentIssuedForms = objCurrentContractType.GetIssuedForms()
            objCurrentDraftForms = objCurrentContractType.GetDraftForms()

            ' Selects every Notification row for the job. The Job Transactions table is not joined
            ' to Notification on any column, so the IN clause only requires some transaction of
            ' this form type to exist, and DISTINCT collapses the repeated Notification rows the
            ' two-table FROM produces.
            objRecordSet = objDBConn.Execute("SELECT DISTINCT  NFC.* " &
                                             "FROM [Job Transactions] JT, [Notification] NFC " &
                                             "WHERE NFC.[Job Reference]  = """ & Replace(objCurrentContractType.GetReference().ToString(), """", """""") & """ AND JT.[Form Reference] IN " &
                                             "(SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED & """)", False) 'Updated 21.9.2010

            ' First pass: one form per row. Each row's Try lets a failing build skip only that
            ' row.
            While objRecordSet.EOF = False
                With objRecordSet
                    Try
                        ' Rows with a null Status, or a Status that is neither STR_ISSUED nor
                        ' STR_DRAFT, create no form.
                        If ISDBNull(objRecordSet.Fields("Status")) = False Then
                            If .Fields("Status").Value.ToString() = STR_ISSUED Then

                                objCurrentNotificationToNFC = New NotificationToNSCType
                                ' The form code comes from GetCorrectFormCode for this DOM. The
                                ' first True marks the form as issued; the second flag is True in
                                ' both branches.
                                objCurrentNotificationToNFC = BuildForm(objRecordSet, objCurrentContractDOM, objCurrentContractType, objCurrentNotificationToNFC, STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED), True, True)
                                If objCurrentNotificationToNFC Is Nothing = False Then
                                    objCurrentIssuedForms.AddNotificationToNSC(objCurrentNotificationToNFC)
                                End If
                                objCurrentNotificationToNFC = Nothing
                            ' Draft rows go through the same BuildForm call with the issued flag
                            ' False, and the result is stored in the draft library.
                            ElseIf .Fields("Status").Value.ToString() = STR_DRAFT Then
                                objCurrentNotificationToNFC = New NotificationToNSCType
                                objCurrentNotificationToNFC = BuildForm(objRecordSet, objCurrentContractDOM, objCurrentContractType, objCurrentNotificationToNFC, STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED), False, True)
                                If objCurrentNotificationToNFC Is Nothing = False Then
                                    objCurrentDraftForms.AddNotificationToNSC(objCurrentNotificationToNFC)
                                End If
                                objCurrentNotificationToNFC = Nothing
                            End If
                        End If

                    Catch
                        '' For now just continue to the next form
                    End Try
                    objRecordSet.MoveNext()
                End With
            End While

            ' The second pass reuses the same recordset, so it depends on the cursor being able to
            ' rewind with MoveFirst.
            If objRecordSet Is Nothing = False Then
                ' ADO reports -1 when the count is unknown. That value also passes this test, and
                ' only a count of exactly zero skips the rewind.
                If objRecordSet.RecordCount <> 0 Then
                    ' Rewinds to the first row so payments can be attached to the forms the first
                    ' pass just created.
                    objRecordSet.MoveFirst()
                    While objRecordSet.EOF = False
                        With objRecordSet
                            Try
                                Dim objCurrentVAT As New VATType

                                Dim objCurrentNSCPayment As NSCPaymentType

                                ' A payment is added only where the form's DraftNumber text equals
                                ' the row's Certificate Number and the row itself is issued.
                                ' Worked case: an issued row numbered 5 adds one NSCPayment to
                                ' every issued notification whose DraftNumber is "5".
                                For intCount = 0 To objCurrentContractType.GetIssuedForms().GetNotificationToNSCCount() - 1
                                    If objCurrentContractType.GetIssuedForms().GetNotificationToNSCAt(intCount).GetDraftNumber().ToString() = objRecordSet.Fields("Certificate Number").Value.ToString() AndAlso .Fields("Status").Value.ToString() = STR_ISSUED Then
                                        objCurrentNSCPayment = New NSCPaymentType

                                        If ISDBNull(objRecordSet.Fields("Sub-Contract")) = False Then
                                            objCurrentNSCPayment.AddNSCID(New Altova.Types.SchemaString(.Fields("Sub-Contract").Value.ToString()))

                                        End If

                                        'Now lets get the interim/final flag
                                        If ISDBNull(objRecordSet.Fields("Interim/Final")) = False Then
                                            ' An exact text match with STR_ISINTERIM gives True,
                                            ' and any other non-null text gives False. A null
                                            ' field adds no IsInterim element at all.
                                            If .Fields("Interim/Final").Value.ToString() = STR_ISINTERIM Then
                                                objCurrentNSCPayment.AddIsInterim(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objCurrentNSCPayment.AddIsInterim(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        End If


                                        If ISDBNull(objRecordSet.Fields("Previous Certificate")) = False Then
                                            ' Round-tripping through CInt normalises the number
                                            ' text, so "007" is stored as "7". Text that CInt
                                            ' cannot convert throws, and the whole row is skipped
                                            ' by the Catch.
                                            objCurrentNSCPayment.AddInterimCertNo(New Altova.Types.SchemaString(CStr(CInt(.Fields("Previous Certificate").Value.ToString()))))

                                        End If
                                        ' The payment is attached even when every optional field
                                        ' was null, leaving an empty NSCPayment on the form.
                                        objCurrentContractType.GetIssuedForms().GetNotificationToNSCAt(intCount).AddNSCPayment(objCurrentNSCPayment)
                                    End If
                                Next

                                ' This is the draft counterpart of the issued loop above. A row
                                ' adds a payment only to forms in the library for its own Status.
                                For intCount = 0 To objCurrentContractType.GetDraftForms().GetNotificationToNSCCount() - 1
                                    If objCurrentContractType.GetDraftForms().GetNotificationToNSCAt(intCount).GetDraftNumber().ToString() = objRecordSet.Fields("Certificate Number").Value.ToString() AndAlso .Fields("Status").Value.ToString() = STR_DRAFT Then
                                        objCurrentNSCPayment = New NSCPaymentType
                                        If ISDBNull(objRecordSet.Fields("Sub-Contract")) = False Then
                                            objCurrentNSCPayment.AddNSCID(New Altova.Types.SchemaString(.Fields("Sub-Contract").Value.ToString()))

                                        End If

                                        'Now lets get the interim/final flag
                                        If ISDBNull(objRecordSet.Fields("Interim/Final")) = False Then
                                            If .Fields("Interim/Final").Value.ToString() = STR_ISINTERIM Then
                                                objCurrentNSCPayment.AddIsInterim(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objCurrentNSCPayment.AddIsInterim(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        End If


                                        If ISDBNull(objRecordSet.Fields("Previous Certificate")) = False Then
                                            objCurrentNSCPayment.AddInterimCertNo(New Altova.Types.SchemaString(CStr(CInt(.Fields("Previous Certificate").Value.ToString()))))

                                        End If
                                        ' Each matching draft notification receives its own
                                        ' NSCPayment built from this row.
                                        objCurrentContractType.GetDraftForms().GetNotificationToNSCAt(intCount).AddNSCPayment(objCurrentNSCPayment)
                                    End If
                                Next

                            Catch
                                '' For now just continue to the next form
                            End Try
                            ' This advance is outside the Try, so the rewind pass also moves past
                            ' rows that threw.
                            objRecordSet.MoveNext()
                        End With
                    End While
                End If
            End If
            ' The recordset is closed when still open, whether or not the second pass ran. The
            ' outer Catch covers a missing recordset.
            If objRecordSet.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRecordSet.Close()
            End If

            objRecordSet = Nothing
        Catch
            '' For now just continue to the next form

        End Try
    End Sub

#End Region

End Module
