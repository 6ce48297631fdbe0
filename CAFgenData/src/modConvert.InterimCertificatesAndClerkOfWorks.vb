' Loads interim certificates and clerk of works directions for one contract from the job database
' into the in-memory contract object, and splits each by status into the issued and draft form
' libraries. Each routine reads its recordset twice. The first pass builds one form per row
' through BuildForm and adds it to the library named by the row's Status. The second pass rewinds
' and copies row detail onto each form in that library whose sequence number matches the row's
' Certificate Number, so it depends on the first pass having filled the libraries. An error inside
' a row is swallowed and the walk goes on with the next row, while an error outside the loops ends
' the routine silently and leaves anything already added in place.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CaltaDor
Imports CAFgenConsts.modPublicValues
Imports System.Data.OleDb
Imports Altova.Types

Partial Public Module modConvert


        ''
        ' Gets all the Interim Certificates for the Job Reference, and adds them to the DOM Structure.
        '
        ' @param objDBConn The database connection.
        ' @param objCurrentContractDOM The current in memory contract object.
        '
        Friend Sub GetAllInterimCertificatesForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

            ' One recordset serves both passes: it is read to EOF, rewound with MoveFirst, read
            ' again and then closed.
            Dim rsRecordSet As Recordset

            Dim objInterimCertificate As InterimCertificateType

            Dim objIssuedFormsLib As FormLibType
            Dim objDraftFormsLib As FormLibType

            Dim intCount As Integer
            ' The contract under the project, on which the issued and draft form libraries read
            ' and written here hang.
            Dim objJobConfig As CaltaDor.ContractType

            ' A new VAT block is built for each matched certificate, so no VAT data carries over
            ' from one certificate to the next.
            Dim objVAT As CaltaDor.VATType
            ' Scratch holder for money amounts; most uses assign a new instance first, so an
            ' amount already attached to one element is not changed by the next field.
            Dim objMonetaryValue As CaltaDor.MonetaryValueType
            Dim objPayment As CaltaDor.PaymentType
            Dim Words As String
            ' Gross Valuation minus Retention Value for the current row, worked out only when both
            ' fields read as numbers.
            Dim decSub As Decimal

            Try

                'Get the job data and add to config object
                objJobConfig = objCurrentContractDOM.GetProject.GetContract


                ' 14/08/2003 - Added missing setup for issued
                ' and draft object variables.
                objIssuedFormsLib = objJobConfig.GetIssuedForms
                ' Both libraries are fetched once so the first pass can add to them. The second
                ' pass reaches them again through GetIssuedForms and GetDraftForms, so those calls
                ' must return these same libraries for the matching to find the new forms.
                objDraftFormsLib = objJobConfig.GetDraftForms

                'Then get the Interim Certificate details
                rsRecordSet = objDBConn.Execute("SELECT DISTINCT  IC.* FROM [Interim Certificate] IC WHERE IC.[Job Reference]  = " & Chr(34) & Replace(objJobConfig.GetReference.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34), False)

                ' First pass: one certificate is built for each row whose Status is the issued or
                ' draft value; a row with a null or any other Status is stepped over.
                While rsRecordSet.EOF = False

                    With rsRecordSet
                        Try
                            If ISDBNull(.Fields("Status")) = False Then
                                Select Case .Fields("Status").Value.ToString

                                    ' 04/05/2004 - ISInSite 686
                                    ' Removed unnecessary if statement, as well as setting the right
                                    ' XXXX_ISSUED_STATUS constant value which for both draft and issued, was set 
                                    ' to DRAFT which as it generated from XXXX variable naming principle,
                                    ' it could potentially lead to an ISSUED item to be added to draft forms!!!


                                    ' Get Versions that have been issued first

                                    Case STR_ISSUED
                                        objInterimCertificate = New InterimCertificateType
                                        ' A fresh certificate goes to BuildForm with the form name
                                        ' and the code picked by GetCorrectFormCode, and the
                                        ' returned object replaces it. The True passed here and
                                        ' the False in the draft case are the only difference
                                        ' between the two builds.
                                        objInterimCertificate = BuildForm(rsRecordSet, objCurrentContractDOM, objJobConfig, objInterimCertificate, STR_FORMNAME_INTERIM_CERTIFICATE, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_INTERIM_CERTIFICATE), True, False)
                                        ' A Nothing result is not added to the library, so the
                                        ' second pass finds no certificate to update for this row.
                                        If objInterimCertificate Is Nothing = False Then
                                            objIssuedFormsLib.AddInterimCertificate(objInterimCertificate)
                                        End If
                                        objInterimCertificate = Nothing

                                        ' Now get those versions that have a status of 
                                        ' draft
                                    Case STR_DRAFT
                                        objInterimCertificate = New InterimCertificateType
                                        ' Same build as the issued case but with False, and the
                                        ' result goes to the draft library.
                                        objInterimCertificate = BuildForm(rsRecordSet, objCurrentContractDOM, objJobConfig, objInterimCertificate, STR_FORMNAME_INTERIM_CERTIFICATE, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_INTERIM_CERTIFICATE), False, False)
                                        If objInterimCertificate Is Nothing = False Then
                                            objDraftFormsLib.AddInterimCertificate(objInterimCertificate)
                                        End If
                                        objInterimCertificate = Nothing
                                End Select
                            End If
                        Catch ex As Exception

                        End Try

                        ' MoveNext sits outside the row's Try, so a row that throws is still
                        ' passed over and the loop does not stall on it.
                        .MoveNext()

                    End With

                End While


                ' Second pass: rewinds to the first row and walks the same rows again, now that
                ' the libraries hold the certificates built above.
                If rsRecordSet Is Nothing = False Then


                    ' A RecordCount of zero means there are no rows to revisit, so MoveFirst is
                    ' not attempted.
                    If rsRecordSet.RecordCount <> 0 Then
                        rsRecordSet.MoveFirst()

                        While rsRecordSet.EOF = False

                            With rsRecordSet


                                Try

                                    objVAT = New CaltaDor.VATType


                                    objMonetaryValue = Nothing

                                    ' Every row is matched against every issued certificate by
                                    ' comparing the sequence number and the Certificate Number as
                                    ' text. So 3 matches "3" but not "03", and a null Certificate
                                    ' Number reads as an empty string. A row updates only the
                                    ' matching forms in the library for its own Status, issued or
                                    ' draft.
                                    For intCount = 0 To objJobConfig.GetIssuedForms.GetInterimCertificateCount - 1
                                        If objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then


                                            ' ISSMS 47 asks that the date be arbitary,
                                            ' not the date the document is created ...

                                            If ISDBNull(.Fields("Date Cancelled")) = False Then

                                                ' Date Cancelled is stored as the final date of
                                                ' payment in its raw text form, with no date
                                                ' parsing, so its format is whatever the field's
                                                ' ToString gives.
                                                objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))

                                            End If


                                            'VAT
                                            objVAT = New CaltaDor.VATType

                                            ' VAT Check must read as the exact text -1 to turn on
                                            ' alternative provisions and bring in rate and amount.
                                            ' Any other text, and a null, give a VAT block with
                                            ' AltProvisions False and no rate or amount.
                                            If ISDBNull(.Fields("VAT Check")) = False Then
                                                Select Case .Fields("VAT Check").Value.ToString

                                                    Case "-1"
                                                        ' Rate and amount are each added only when present
                                                        ' and numeric. A row with VAT Check -1 and a blank
                                                        ' rate therefore still gets AltProvisions True, with
                                                        ' just an amount.
                                                        If ISDBNull(.Fields("VAT Rate")) = False Then
                                                            If IsNumeric(.Fields("VAT Rate").Value.ToString) Then
                                                                objVAT.AddVATRate(New CaltaDor.VATRateType(.Fields("VAT Rate").Value.ToString))
                                                            End If
                                                        End If
                                                        If ISDBNull(.Fields("VAT Amount")) = False Then
                                                            If IsNumeric(.Fields("VAT Amount").Value.ToString) Then
                                                                objMonetaryValue = New CaltaDor.MonetaryValueType
                                                                objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("VAT Amount").Value.ToString))
                                                                objVAT.AddVATAmount(objMonetaryValue)
                                                            End If
                                                        End If
                                                        objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(True))
                                                    Case Else
                                                        objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                                End Select
                                            Else
                                                objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                            End If

                                            ' One VAT block is attached to each matched
                                            ' certificate whether or not VAT applies.
                                            objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).AddVAT(objVAT)


                                            'Gross Valuation
                                            If ISDBNull(.Fields("Gross Valuation")) = False Then
                                                ' IsNumeric guards each amount, so text such as n/a
                                                ' leaves the element out instead of failing the
                                                ' whole row.
                                                If IsNumeric(.Fields("Gross Valuation").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString))
                                                    objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).AddGrossValuation(objMonetaryValue)
                                                End If
                                            End If


                                            'Retention Value
                                            If ISDBNull(.Fields("Retention Value")) = False Then
                                                If IsNumeric(.Fields("Retention Value").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Retention Value").Value.ToString))
                                                    objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).AddRetentionAmount(objMonetaryValue)
                                                End If
                                            End If

                                            'SubTotal
                                            If ISDBNull(.Fields("Gross Valuation")) = False And ISDBNull(.Fields("Retention Value")) = False Then
                                                If IsNumeric(.Fields("Gross Valuation").Value.ToString) And IsNumeric(.Fields("Retention Value").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    ' The subtotal is derived rather than read. With
                                                    ' Gross Valuation 12000.50 and Retention Value
                                                    ' 600.25 it is 11400.25 in decimal arithmetic. If
                                                    ' either field is null or not numeric, no SubTotal
                                                    ' is added to the issued certificate.
                                                    decSub = CDec(.Fields("Gross Valuation").Value.ToString) - CDec(.Fields("Retention Value").Value.ToString)
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(decSub))
                                                    objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).AddSubTotal(objMonetaryValue)
                                                End If
                                            End If

                                            'Valuation Date
                                            If ISDBNull(.Fields("Valuation Date")) = False Then
                                                ' Valuation Date is copied as raw text, like Date
                                                ' Cancelled.
                                                objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).AddValuationDate(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString))
                                            End If

                                            'Paymnet Block
                                            objPayment = New CaltaDor.PaymentType

                                            ' An empty money value is made up front so that
                                            ' PrevCertAmount is added even when Previous Value is
                                            ' null or not numeric; in that case it carries no
                                            ' amount.
                                            objMonetaryValue = New CaltaDor.MonetaryValueType

                                            'Previous Certificate Amount
                                            If ISDBNull(.Fields("Previous Value")) = False Then
                                                If IsNumeric(.Fields("Previous Value").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previous Value").Value.ToString))
                                                End If
                                            End If
                                            objPayment.AddPrevCertAmount(objMonetaryValue)

                                            'Net Payment
                                            If ISDBNull(.Fields("Net Amount")) = False Then
                                                ' Net Payment, unlike the previous amount, is left
                                                ' out entirely when it is missing or not numeric.
                                                If IsNumeric(.Fields("Net Amount").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Amount").Value.ToString))
                                                    objPayment.AddNetPayment(objMonetaryValue)
                                                End If
                                            End If

                                            ' 22/04/2004 - ISInSite 683
                                            ' Removed forced return at the end of Amounts ISPRA 62
                                            ' Getting rid of the return at the end of the amounts is
                                            ' a much more stable way to eliminating our foes
                                            ' the ISLINE!!!
                                            ' --------------------------
                                            'Net Payment Words
                                            Words = ""
                                            ' The three amount lines are joined with no separator,
                                            ' so any spacing must already be in the stored text.
                                            ' For example, "One thousand two" and "hundred pounds"
                                            ' become "One thousand twohundred pounds". With all
                                            ' three null, the words element is still added and
                                            ' holds an empty string.
                                            If ISDBNull(.Fields("Amount Line 1")) = False Then
                                                Words = Words & .Fields("Amount Line 1").Value.ToString
                                            End If
                                            If ISDBNull(.Fields("Amount Line 2")) = False Then
                                                Words = Words & .Fields("Amount Line 2").Value.ToString
                                            End If
                                            If ISDBNull(.Fields("Amount Line 3")) = False Then
                                                Words = Words & .Fields("Amount Line 3").Value.ToString
                                            End If
                                            objPayment.AddNetPaymentWords(New Altova.Types.SchemaString(Words))
                                            ' ------------------------------------

                                            'Serial Number
                                            If ISDBNull(.Fields("Serial Number")) = False Then
                                                ' Serial Number is copied as text and left out when
                                                ' null.
                                                objPayment.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString))
                                            End If
                                            ' The payment block is attached last, after the
                                            ' previous amount, net amount, words and serial number
                                            ' are set on it.
                                            objJobConfig.GetIssuedForms.GetInterimCertificateAt(intCount).AddPayment(objPayment)

                                        End If
                                    Next intCount
                                    ' ISInSite 690
                                    ' Add data for Draft form
                                    For intCount = 0 To objJobConfig.GetDraftForms.GetInterimCertificateCount - 1
                                        ' The draft pass mirrors the issued one but scans the
                                        ' draft library, and it matches only rows whose Status is
                                        ' the draft value.
                                        If objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then


                                            ' ISSMS 47 asks that the date be arbitary,
                                            ' not the date the document is created ...

                                            If ISDBNull(.Fields("Date Cancelled")) = False Then

                                                objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))

                                            End If


                                            'VAT
                                            objVAT = New CaltaDor.VATType

                                            If ISDBNull(.Fields("VAT Check")) = False Then
                                                Select Case .Fields("VAT Check").Value.ToString

                                                    Case "-1"
                                                        If ISDBNull(.Fields("VAT Rate")) = False Then
                                                            If IsNumeric(.Fields("VAT Rate").Value.ToString) Then
                                                                objVAT.AddVATRate(New CaltaDor.VATRateType(.Fields("VAT Rate").Value.ToString))
                                                            End If
                                                        End If
                                                        If ISDBNull(.Fields("VAT Amount")) = False Then
                                                            If IsNumeric(.Fields("VAT Amount").Value.ToString) Then
                                                                objMonetaryValue = New CaltaDor.MonetaryValueType
                                                                objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("VAT Amount").Value.ToString))
                                                                objVAT.AddVATAmount(objMonetaryValue)
                                                            End If
                                                        End If
                                                        objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(True))
                                                    Case Else
                                                        objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                                End Select
                                            Else
                                                objVAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                            End If

                                            objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).AddVAT(objVAT)


                                            'Gross Valuation
                                            If ISDBNull(.Fields("Gross Valuation")) = False Then
                                                If IsNumeric(.Fields("Gross Valuation").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString))
                                                    objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).AddGrossValuation(objMonetaryValue)
                                                End If
                                            End If


                                            'Retention Value
                                            If ISDBNull(.Fields("Retention Value")) = False Then
                                                If IsNumeric(.Fields("Retention Value").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Retention Value").Value.ToString))
                                                    objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).AddRetentionAmount(objMonetaryValue)
                                                End If
                                            End If

                                            ' Unlike the issued pass, the draft certificate
                                            ' receives a SubTotal in every case. This empty value
                                            ' is attached even when either input is missing, and
                                            ' it gets an amount only when both are numeric.
                                            objMonetaryValue = New CaltaDor.MonetaryValueType
                                            'SubTotal
                                            If ISDBNull(.Fields("Gross Valuation")) = False And ISDBNull(.Fields("Retention Value")) = False Then
                                                If IsNumeric(.Fields("Gross Valuation").Value.ToString) And IsNumeric(.Fields("Retention Value").Value.ToString) Then
                                                    decSub = CDec(.Fields("Gross Valuation").Value.ToString) - CDec(.Fields("Retention Value").Value.ToString)
                                                    ' The difference is passed as text through CStr
                                                    ' here, while the issued pass hands the Decimal over
                                                    ' directly.
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(CStr(decSub)))

                                                End If
                                            End If
                                            objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).AddSubTotal(objMonetaryValue)

                                            'Valuation Date
                                            If ISDBNull(.Fields("Valuation Date")) = False Then
                                                objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).AddValuationDate(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString))
                                            End If


                                            'Paymnet Block
                                            objPayment = New CaltaDor.PaymentType

                                            ' Here the previous amount is written into this
                                            ' up-front object rather than a new one.
                                            ' PrevCertAmount is again present but empty when
                                            ' Previous Value is null or not numeric.
                                            objMonetaryValue = New CaltaDor.MonetaryValueType

                                            'Previous Certificate Amount
                                            If ISDBNull(.Fields("Previous Value")) = False Then
                                                If IsNumeric(.Fields("Previous Value").Value.ToString) Then
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previous Value").Value.ToString))
                                                End If
                                            End If
                                            objPayment.AddPrevCertAmount(objMonetaryValue)

                                            'Net Payment
                                            If ISDBNull(.Fields("Net Amount")) = False Then
                                                If IsNumeric(.Fields("Net Amount").Value.ToString) Then
                                                    objMonetaryValue = New CaltaDor.MonetaryValueType
                                                    objMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Amount").Value.ToString))
                                                    objPayment.AddNetPayment(objMonetaryValue)
                                                End If
                                            End If

                                            ' 22/04/2004 - ISInSite 683
                                            ' Removed forced return at the end of Amounts ISPRA 62
                                            ' Getting rid of the return at the end of the amounts is
                                            ' a much more stable way to eliminating our foes
                                            ' the ISLINE!!!
                                            ' --------------------------
                                            'Net Payment Words
                                            Words = ""
                                            ' Same unseparated join of the three amount lines as
                                            ' in the issued pass.
                                            If ISDBNull(.Fields("Amount Line 1")) = False Then
                                                Words = Words & .Fields("Amount Line 1").Value.ToString
                                            End If
                                            If ISDBNull(.Fields("Amount Line 2")) = False Then
                                                Words = Words & .Fields("Amount Line 2").Value.ToString
                                            End If
                                            If ISDBNull(.Fields("Amount Line 3")) = False Then
                                                Words = Words & .Fields("Amount Line 3").Value.ToString
                                            End If
                                            objPayment.AddNetPaymentWords(New Altova.Types.SchemaString(Words))


                                            'Serial Number
                                            If ISDBNull(.Fields("Serial Number")) = False Then
                                                objPayment.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString))
                                            End If
                                            ' The payment block is attached to the draft
                                            ' certificate after all of its parts are set.
                                            objJobConfig.GetDraftForms.GetInterimCertificateAt(intCount).AddPayment(objPayment)

                                        End If
                                    Next intCount
                                Catch ex As Exception

                                End Try

                                ' As in the first pass, MoveNext follows the row's Try, so a
                                ' failing row does not stop the walk.
                                .MoveNext()
                            End With
                        End While

                    End If
                End If

                ' State 1 is the ADO open state, so the recordset is closed only while still open
                ' and is then released.
                If rsRecordSet.State = 1 Then
                    rsRecordSet.Close()
                End If

                rsRecordSet = Nothing

            Catch ex As Exception

            End Try

        End Sub


        ''
        ' Gets all the Clerk of Works for the Job Reference, and adds them to the DOM Structure.
        '
        ' @param objDBConn The database connection.
        ' @param objCurrentContractDOM The current in memory contract object.
        '
        Friend Sub GetAllClerkOfWorksForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

            ' Recordset reused for both passes, as in the certificate routine.
            Dim rsRecordSet As Recordset

            Dim objClerk As ClerkOfWorksDirectionType

            Dim objIssuedFormsLib As FormLibType
            Dim objDraftFormsLib As FormLibType

            Dim intCount As Integer
            Dim objJobConfig As CaltaDor.ContractType


            ' Holds one direction line at a time during the second pass.
            Dim objItem As CaltaDor.ItemType


            Try

                'Get the job data and add to config object
                objJobConfig = objCurrentContractDOM.GetProject.GetContract


                ' 14/08/2003 - Added missing setup for issued
                ' and draft object variables.
                objIssuedFormsLib = objJobConfig.GetIssuedForms
                ' Both libraries are taken from the contract for the first pass; the second pass
                ' reaches them again through the contract's getters.
                objDraftFormsLib = objJobConfig.GetDraftForms


                ' Job Transactions is listed beside Clerk Of Works Direction with no condition
                ' joining them. Each direction row therefore repeats once for each transaction
                ' whose Form Reference belongs to the form type described by the clerk of works
                ' form name, and DISTINCT folds those repeats back to one. Transactions are not
                ' filtered by job, so one qualifying transaction anywhere in the table is enough,
                ' and with none the query returns no directions.
                rsRecordSet = objDBConn.Execute("SELECT DISTINCT  COWD.* FROM [Job Transactions] JT, [Clerk Of Works Direction] COWD WHERE COWD.[Job Reference]  = " & Chr(34) & Replace(objJobConfig.GetReference.ToString, Chr(34), Chr(34) & Chr(34)) & Chr(34) & " AND JT.[Form Reference] IN (SELECT CFT.[Form Reference] FROM [CAFgen Form Types] CFT WHERE CFT.Description = " & Chr(34) & STR_FORMNAME_CLERK_OF_WORKS & Chr(34) & ")", False)

                ' First pass builds one direction for each row with an issued or draft Status, in
                ' the same way as for interim certificates.
                While rsRecordSet.EOF = False

                    With rsRecordSet
                        Try
                            If ISDBNull(.Fields("Status")) = False Then
                                Select Case .Fields("Status").Value.ToString

                                    ' 04/05/2004 - ISInSite 686
                                    ' Removed unnecessary if statement, as well as setting the right
                                    ' XXXX_ISSUED_STATUS constant value which for both draft and issued, was set 
                                    ' to DRAFT which as it generated from XXXX variable naming principle,
                                    ' it could potentially lead to an ISSUED item to be added to draft forms!!!

                                    ' Get Versions that have been issued first

                                    Case STR_ISSUED
                                        objClerk = New ClerkOfWorksDirectionType
                                        ' The direction is built with the clerk of works form name
                                        ' and code. The True here and the False in the draft case
                                        ' are the only difference between issued and draft builds.
                                        objClerk = BuildForm(rsRecordSet, objCurrentContractDOM, objJobConfig, objClerk, STR_FORMNAME_CLERK_OF_WORKS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_CLERK_OF_WORKS), True, False)


                                        ' A Nothing result is not added, so later rows carrying
                                        ' that Certificate Number find no direction to extend.
                                        If objClerk Is Nothing = False Then
                                            objIssuedFormsLib.AddClerkOfWorksDirection(objClerk)
                                        End If
                                        objClerk = Nothing

                                        ' Now get those versions that have a status of 
                                        ' draft
                                    Case STR_DRAFT
                                        objClerk = New ClerkOfWorksDirectionType
                                        objClerk = BuildForm(rsRecordSet, objCurrentContractDOM, objJobConfig, objClerk, STR_FORMNAME_CLERK_OF_WORKS, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_CLERK_OF_WORKS), False, False)


                                        If objClerk Is Nothing = False Then
                                            objDraftFormsLib.AddClerkOfWorksDirection(objClerk)
                                        End If
                                        objClerk = Nothing
                                End Select
                            End If
                        Catch ex As Exception

                        End Try


                        ' MoveNext follows the row's Try, so a row that throws is still passed
                        ' over.
                        .MoveNext()

                    End With

                End While


                If rsRecordSet Is Nothing = False Then


                    ' Rewinds only when there are rows, then walks them again to fill in direction
                    ' items now that the directions exist.
                    If rsRecordSet.RecordCount <> 0 Then
                        rsRecordSet.MoveFirst()

                        While rsRecordSet.EOF = False

                            With rsRecordSet

                                Try

                                    ' Each row with a non-null Direction adds one item, with that
                                    ' text as its description, to every direction in the library
                                    ' for its own Status whose sequence number reads the same as
                                    ' the row's Certificate Number. Items follow recordset order,
                                    ' and rows identical in every column are folded by DISTINCT, so
                                    ' such a direction appears once.
                                    For intCount = 0 To objJobConfig.GetIssuedForms.GetClerkOfWorksDirectionCount - 1
                                        If objJobConfig.GetIssuedForms.GetClerkOfWorksDirectionAt(intCount).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                            ' A null Direction adds no item, so a direction
                                            ' matched only by such rows keeps no items from this
                                            ' pass.
                                            If ISDBNull(.Fields("Direction")) = False Then
                                                objItem = New CaltaDor.ItemType

                                                objItem.AddDesc(New Altova.Types.SchemaString(.Fields("Direction").Value.ToString))

                                                objJobConfig.GetIssuedForms.GetClerkOfWorksDirectionAt(intCount).AddItems(objItem)

                                            End If
                                        End If
                                    Next intCount

                                    ' Draft directions are matched the same way, against rows
                                    ' whose Status is the draft value.
                                    For intCount = 0 To objJobConfig.GetDraftForms.GetClerkOfWorksDirectionCount - 1
                                        If objJobConfig.GetDraftForms.GetClerkOfWorksDirectionAt(intCount).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then
                                            If ISDBNull(.Fields("Direction")) = False Then
                                                objItem = New CaltaDor.ItemType
                                                objItem.AddDesc(New Altova.Types.SchemaString(.Fields("Direction").Value.ToString))
                                                objJobConfig.GetDraftForms.GetClerkOfWorksDirectionAt(intCount).AddItems(objItem)

                                            End If
                                        End If
                                    Next intCount

                                Catch ex As Exception

                                End Try

                                .MoveNext()
                            End With
                        End While
                    End If
                End If


                ' Closes the recordset only if it is still in the ADO open state, then releases
                ' it.
                If rsRecordSet.State = 1 Then
                    rsRecordSet.Close()
                End If
                rsRecordSet = Nothing

            Catch ex As Exception

            End Try

        End Sub

End Module
