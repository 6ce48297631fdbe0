' Builds a contract's interim payment certificates from the Interim/Progress Payment rows that
' carry its job reference, reading one ADO recordset twice. The first loop looks only at Status to
' pick a collection and lets BuildForm create the certificate from the current row. The second
' loop rewinds the same recordset. For each row, it scans the whole issued or draft collection and
' fills every certificate whose sequence number matches. That loop needs the first to have run,
' since it only updates certificates already in the collections, and a flag shared across all rows
' limits the contract-wide retention percentage update to one call.
Option Strict Off
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports ADODB
Imports System.Data.SqlClient
Imports CAFgenData.modDatabase

Imports CAFProjectStore.ProjectStore
Imports CaltaDor.CAFEnumerations
Imports Altova.Types.License

Partial Public Module modConvert




#Region "Payment"
    ''' <summary>
    ''' Loads every progress-payment record for the contract's reference into the contract model.
    ''' The first pass creates issued and draft interim certificates by status. The second pass
    ''' fills valuation, payment, VAT, percent payable and retention on the certificates whose
    ''' sequence number and status match. An error on one row is swallowed; any other error is
    ''' passed on to the caller once the recordset is closed.
    ''' </summary>
    Friend Sub GetAllProgressPaymentsForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)


        ' Declared outside the Try so the outer Catch can still close the recordset when reading
        ' it fails partway through.
        Dim objTemp As ADODB.Recordset = Nothing
        Try

            Dim objPP As CaltaDor.InterimCertificateType
            Dim objPPCollIssued As CaltaDor.FormLibType
            Dim objPPCollDraft As CaltaDor.FormLibType
            Dim iCount As Integer

            ' Every certificate is added to and later looked up through this contract object,
            ' reached via the project of the model passed in.
            Dim objContractDom As CaltaDor.ContractType = objCurrentContractDOM.GetProject.GetContract()

            ' Shared by the issued and draft loops over all rows, so the contract-wide retention
            ' percentage is stamped at most once per call, taken from whichever matching row with
            ' a Percent Payable value is processed first.
            Dim blnStampedPercAlready As Boolean = False


            ' Held so the first loop can append new certificates; the second loop goes back
            ' through the contract on each access instead of using these references.
            objPPCollIssued = objContractDom.GetIssuedForms()
            objPPCollDraft = objContractDom.GetDraftForms()


            ' DISTINCT folds identical payment rows back to one row each, so each certificate is
            ' built once. Embedded double quotes in the reference are doubled so it stays a single
            ' quoted literal.
            objTemp = objDBConn.Execute("SELECT DISTINCT  IPP.* FROM [Interim/Progress Payment] IPP WHERE IPP.[Job Reference] " & " = " & """" & objContractDom.GetReference.ToString().Replace("""", """""") & """", False)
            ' First loop: Status decides which collection, if any, receives a certificate, and
            ' BuildForm gets the recordset positioned on the current row.
            Do While objTemp.EOF = False


                ' Per-row guard: a failure while building one certificate drops only that row, and
                ' the loop carries on with the next.
                Try

                    With objTemp
                        ' Rows with a null Status are skipped, and a Status equal to neither
                        ' STR_ISSUED nor STR_DRAFT builds nothing either.
                        If ISDBNull(.Fields("Status")) = False Then
                            If .Fields("Status").Value.ToString() = STR_ISSUED Then
                                ' A fresh certificate is passed into BuildForm, and its return
                                ' value replaces it; the issued call passes True in the seventh
                                ' argument where the draft call passes False.
                                objPP = New CaltaDor.InterimCertificateType
                                objPP = BuildForm(objTemp, objCurrentContractDOM, objContractDom, objPP, STR_FORMNAME_PROGRESS_PAYMENT, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PROGRESS_PAYMENT), True, False)
                                ' A Nothing result leaves the issued collection unchanged, so that
                                ' row gets no certificate and the second loop finds nothing to
                                ' fill for it.
                                If objPP Is Nothing = False Then objPPCollIssued.AddInterimCertificate(objPP)
                                objPP = Nothing

                            ' Same build as the issued branch, but the result goes to the draft
                            ' collection.
                            ElseIf .Fields("Status").Value.ToString() = STR_DRAFT Then
                                objPP = New CaltaDor.InterimCertificateType
                                objPP = BuildForm(objTemp, objCurrentContractDOM, objContractDom, objPP, STR_FORMNAME_PROGRESS_PAYMENT, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_PROGRESS_PAYMENT), False, False)
                                If objPP Is Nothing = False Then objPPCollDraft.AddInterimCertificate(objPP)
                                objPP = Nothing
                            End If
                        End If
                    End With


                Catch ex As Exception
                    'do nothing at the moment
                End Try

                ' MoveNext sits outside the per-row Try so a swallowed error still advances the
                ' cursor; inside it, a failing row would be read again endlessly.
                objTemp.MoveNext()
            Loop

            ' Second loop over the same recordset: the first loop leaves the cursor at EOF, so it
            ' is rewound before certificates can be filled.
            If objTemp Is Nothing = False Then
                ' A RecordCount of zero means the query returned no rows, and there is nothing to
                ' rewind or fill.
                If objTemp.RecordCount <> 0 Then
                    objTemp.MoveFirst()

                    Do While objTemp.EOF = False

                        ' Per-row guard as in the first loop: an error stops the fill for the
                        ' current row only, and whatever was already added to a certificate before
                        ' the error stays on it.
                        Try


                            With objTemp
                                ' These are declared inside the row loop, and each is assigned
                                ' before it is read for a matching certificate, so no value from
                                ' one certificate leaks into the next.
                                Dim objValuation As CaltaDor.MonetaryValueType
                                Dim objVat As CaltaDor.VATType
                                Dim objPayment As CaltaDor.PaymentType
                                Dim payAt100 As CaltaDor.PaymentAt100Type
                                Dim blnTemp As Boolean
                                Dim pat100 As CaltaDor.PaymentOfGoodsType
                                Dim rr As CaltaDor.ReleasedRetentionType
                                Dim strTemp As String

                                'update Issued Certificates
                                For iCount = 0 To objContractDom.GetIssuedForms().GetInterimCertificateCount() - 1
                                    ' Numbers compare as text, so a certificate whose sequence
                                    ' number reads "3" is filled by a row whose Certificate Number
                                    ' reads "3", but not by one reading "03". Status is tested per
                                    ' certificate, so an issued row never fills a draft one, and a
                                    ' null Status reads as empty text and matches nothing. Every
                                    ' certificate sharing the number is filled.
                                    If .Fields("Status").Value.ToString() = STR_ISSUED AndAlso objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount).GetSeqNumber.ToString() = .Fields("Certificate Number").Value.ToString() Then
                                        If ISDBNull(.Fields("Valuation Date")) = False Then
                                            ' The Valuation Date column feeds the final date of
                                            ' payment here and the valuation date further down;
                                            ' both take the text as it stands, with no date
                                            ' parsing.
                                            objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString()))
                                        End If

                                        ' One new payment object per matching certificate; the
                                        ' previous, net, words, serial, at-100, goods and released
                                        ' parts below all hang on it before it is attached.
                                        objPayment = New CaltaDor.PaymentType

                                        'GROSS VALUATION
                                        If ISDBNull(.Fields("Gross Valuation")) = False Then
                                            ' IsNumeric screens the text before SchemaDecimal is
                                            ' built, so a null or non-numeric gross valuation adds
                                            ' no gross valuation at all.
                                            If IsNumeric(.Fields("Gross Valuation").Value.ToString()) Then
                                                objValuation = New CaltaDor.MonetaryValueType
                                                ' Gross valuation goes on the certificate itself,
                                                ' while previous and net amounts go on the payment.
                                                objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString()))
                                                objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount).AddGrossValuation(objValuation)
                                            End If
                                        End If

                                        'PREVIOUS AMOUNTS
                                        If ISDBNull(.Fields("Previous Amounts")) = False Then
                                            If IsNumeric(.Fields("Previous Amounts").Value.ToString()) Then
                                                objValuation = New CaltaDor.MonetaryValueType
                                                objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previous Amounts").Value.ToString()))
                                                objPayment.AddPrevCertAmount(objValuation)
                                            End If
                                        End If

                                        'NET AMOUNT
                                        If ISDBNull(.Fields("Net Amount")) = False Then
                                            If IsNumeric(.Fields("Net Amount").Value.ToString()) Then
                                                objValuation = New CaltaDor.MonetaryValueType
                                                objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Amount").Value.ToString()))
                                                objPayment.AddNetPayment(objValuation)
                                            End If
                                        End If

                                        ' Reset for every matching certificate so amount-in-words
                                        ' text never carries over from the previous one.
                                        strTemp = ""

                                        'NET AMOUNT WORDS
                                        If ISDBNull(.Fields("Amount Line 1")) = False Then
                                            ' The three lines are joined with no separator, so
                                            ' spacing must already be in the stored text: "One
                                            ' hundred " and "pounds" give "One hundred pounds".
                                            strTemp = strTemp & .Fields("Amount Line 1").Value.ToString()
                                        End If

                                        If ISDBNull(.Fields("Amount Line 2")) = False Then
                                            strTemp = strTemp & .Fields("Amount Line 2").Value.ToString()
                                        End If

                                        If ISDBNull(.Fields("Amount Line 3")) = False Then
                                            strTemp = strTemp & .Fields("Amount Line 3").Value.ToString()
                                        End If

                                        ' Added even when all three lines are null, in which case
                                        ' the words are an empty string.
                                        objPayment.AddNetPaymentWords(New Altova.Types.SchemaString(strTemp))

                                        'SERIAL NUMBER
                                        If ISDBNull(.Fields("Serial Number")) = False Then
                                            objPayment.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString()))
                                        End If

                                        'E AMOUNT
                                        payAt100 = New CaltaDor.PaymentAt100Type
                                        ' The at-100 part is always attached to the payment, even
                                        ' with no amount and no flag when both columns are null or
                                        ' the amount is non-numeric.
                                        If ISDBNull(.Fields("E Amount")) = False Then
                                            If IsNumeric(.Fields("E Amount").Value.ToString()) Then
                                                payAt100.AddAmount(New Altova.Types.SchemaDecimal(.Fields("E Amount").Value.ToString()))
                                            End If
                                        End If

                                        'Pay or Deduct Check
                                        If ISDBNull(.Fields("Pay or Deduct Check")) = False Then
                                            ' Only the exact text "1" counts as included; "0",
                                            ' "-1" or any other text gives False, whereas VAT
                                            ' Check below tests for "-1".
                                            If .Fields("Pay or Deduct Check").Value.ToString() = "1" Then
                                                blnTemp = True
                                            Else
                                                blnTemp = False
                                            End If

                                            payAt100.AddIsIncluded(New Altova.Types.SchemaBoolean(blnTemp))
                                        End If

                                        objPayment.AddPaymentAt100(payAt100)

                                        'GOODS MATERIALS
                                        pat100 = New CaltaDor.PaymentOfGoodsType

                                        ' In this issued loop the goods flag is recorded only when
                                        ' the amount is present and numeric; the draft loop sets
                                        ' amount and flag independently.
                                        If ISDBNull(.Fields("Goods Materials")) = False Then
                                            If IsNumeric(.Fields("Goods Materials").Value.ToString()) Then
                                                pat100.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Goods Materials").Value.ToString()))

                                                ' Goods Materials Check has no null test here; a
                                                ' null value reads as empty text and so gives False.
                                                If .Fields("Goods Materials Check").Value.ToString() = "1" Then
                                                    blnTemp = True
                                                Else
                                                    blnTemp = False
                                                End If
                                                pat100.AddIsIncluded(New Altova.Types.SchemaBoolean(blnTemp))
                                            End If
                                        End If

                                        objPayment.AddPaymentOfGoods(pat100)

                                        'RELEASED AMOUNTS
                                        rr = New CaltaDor.ReleasedRetentionType

                                        ' As with goods, the released-retention flag is recorded
                                        ' only alongside a numeric amount, and a null check value
                                        ' reads as False.
                                        If ISDBNull(.Fields("Released Amount")) = False Then
                                            If IsNumeric(.Fields("Released Amount").Value.ToString()) Then
                                                rr.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Released Amount").Value.ToString()))

                                                If .Fields("Released Amount Check").Value.ToString() = "1" Then
                                                    blnTemp = True
                                                Else
                                                    blnTemp = False
                                                End If
                                                rr.AddIsIncluded(New Altova.Types.SchemaBoolean(blnTemp))
                                            End If
                                        End If

                                        objPayment.AddReleasedRetention(rr)


                                        'adding in the payment details
                                        objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount).AddPayment(objPayment)


                                        'Valuation Date
                                        If ISDBNull(.Fields("Valuation Date")) = False Then
                                            ' Same column as the final date of payment above,
                                            ' written again as the valuation date.
                                            objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount).AddValuationDate(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString()))
                                        End If

                                        ' A VAT element is built and attached for every matching
                                        ' certificate, whether or not VAT applies.
                                        objVat = New CaltaDor.VATType
                                        'VAT CHECK and VAT Rate and Amount
                                        If ISDBNull(.Fields("VAT Check")) = False Then
                                            ' When VAT Check reads "-1", rate and amount are taken
                                            ' if numeric and the alternative-provisions flag is
                                            ' True; any other value, or null, leaves only a False
                                            ' flag.
                                            If .Fields("VAT Check").Value.ToString() = "-1" Then
                                                'has a vat

                                                'VATRate
                                                If ISDBNull(.Fields("VAT Rate")) = False Then
                                                    If IsNumeric(.Fields("VAT Rate").Value.ToString()) Then
                                                        ' The rate text goes to the VATRateType constructor
                                                        ' only after the IsNumeric screen.
                                                        objVat.AddVATRate(New CaltaDor.VATRateType(.Fields("VAT Rate").Value.ToString()))
                                                    End If
                                                End If

                                                'VATValue
                                                If ISDBNull(.Fields("Amount VATable")) = False Then
                                                    If IsNumeric(.Fields("Amount VATable").Value.ToString()) Then
                                                        objValuation = New CaltaDor.MonetaryValueType
                                                        objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount VATable").Value.ToString()))
                                                        objVat.AddVATAmount(objValuation)
                                                    End If
                                                End If

                                                ' True here depends only on VAT Check, even when
                                                ' rate and amount were both skipped as non-numeric.
                                                objVat.AddAltProvisions(New Altova.Types.SchemaBoolean(True))

                                            Else
                                                objVat.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                            End If

                                        Else
                                            objVat.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount).AddVAT(objVat)

                                        'Percent Payable
                                        If ISDBNull(.Fields("Percent Payable")) = False Then
                                            If IsNumeric(.Fields("Percent Payable").Value.ToString()) Then
                                                ' Stored as text, and only when numeric.
                                                objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount).AddPercentPayable(New Altova.Types.SchemaString(.Fields("Percent Payable").Value.ToString()))
                                            End If
                                        End If

                                        'STAMP IN THE RET PERCENTAGE
                                        If ISDBNull(.Fields("Percent Payable")) = False And blnStampedPercAlready = False Then

                                            ' No IsNumeric test guards this call, unlike the
                                            ' certificate's own percent above. The flag is set
                                            ' only after the call returns, so if the update
                                            ' throws, the per-row Catch swallows it and a later
                                            ' row tries again.
                                            CAFgenSpecialUpdateRetPerc(objCurrentContractDOM, .Fields("Percent Payable").Value.ToString())
                                            blnStampedPercAlready = True
                                        End If

                                        If ISDBNull(.Fields("Percent Payable")) = False And ISDBNull(.Fields("Gross Valuation")) = False Then
                                            ' Runs for every matching certificate that has both
                                            ' values, passing them as raw text without a numeric
                                            ' check; unlike the one-off contract stamp above, this
                                            ' repeats per certificate.
                                            CAFgenSpecialStampInPaymentCertRetentionAmount(objContractDom, objContractDom.GetIssuedForms().GetInterimCertificateAt(iCount), .Fields("Percent Payable").Value.ToString(), .Fields("Gross Valuation").Value.ToString())
                                        End If

                                    End If
                                Next

                                ' Same fill as the issued loop, against the draft collection. Only
                                ' draft records fill draft certificates.
                                For iCount = 0 To objContractDom.GetDraftForms().GetInterimCertificateCount() - 1
                                    ' As in the issued loop, numbers compare as text, and one row
                                    ' fills every draft certificate that shares its number.
                                    If .Fields("Status").Value.ToString() = STR_DRAFT AndAlso objContractDom.GetDraftForms().GetInterimCertificateAt(iCount).GetSeqNumber.ToString() = .Fields("Certificate Number").Value.ToString() Then
                                        If ISDBNull(.Fields("Valuation Date")) = False Then
                                            objContractDom.GetDraftForms().GetInterimCertificateAt(iCount).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString()))
                                        End If

                                        ' Fresh payment per matching draft certificate, assembled
                                        ' in the same order as the issued loop.
                                        objPayment = New CaltaDor.PaymentType

                                        'GROSS VALUATION
                                        If ISDBNull(.Fields("Gross Valuation")) = False Then
                                            If IsNumeric(.Fields("Gross Valuation").Value.ToString()) Then
                                                objValuation = New CaltaDor.MonetaryValueType
                                                objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString()))
                                                objContractDom.GetDraftForms().GetInterimCertificateAt(iCount).AddGrossValuation(objValuation)
                                            End If
                                        End If

                                        'PREVIOUS AMOUNTS
                                        If ISDBNull(.Fields("Previous Amounts")) = False Then
                                            If IsNumeric(.Fields("Previous Amounts").Value.ToString()) Then
                                                objValuation = New CaltaDor.MonetaryValueType
                                                objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previous Amounts").Value.ToString()))
                                                objPayment.AddPrevCertAmount(objValuation)
                                            End If
                                        End If

                                        'NET AMOUNT
                                        If ISDBNull(.Fields("Net Amount")) = False Then
                                            If IsNumeric(.Fields("Net Amount").Value.ToString()) Then
                                                objValuation = New CaltaDor.MonetaryValueType
                                                objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Amount").Value.ToString()))
                                                objPayment.AddNetPayment(objValuation)
                                            End If
                                        End If

                                        ' Reset per certificate, as in the issued loop.
                                        strTemp = ""

                                        'NET AMOUNT WORDS
                                        If ISDBNull(.Fields("Amount Line 1")) = False Then
                                            strTemp = strTemp & .Fields("Amount Line 1").Value.ToString()
                                        End If

                                        If ISDBNull(.Fields("Amount Line 2")) = False Then
                                            strTemp = strTemp & .Fields("Amount Line 2").Value.ToString()
                                        End If

                                        If ISDBNull(.Fields("Amount Line 3")) = False Then
                                            strTemp = strTemp & .Fields("Amount Line 3").Value.ToString()
                                        End If

                                        objPayment.AddNetPaymentWords(New Altova.Types.SchemaString(strTemp))

                                        'SERIAL NUMBER
                                        If ISDBNull(.Fields("Serial Number")) = False Then
                                            objPayment.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString()))
                                        End If

                                        'E AMOUNT
                                        payAt100 = New CaltaDor.PaymentAt100Type
                                        If ISDBNull(.Fields("E Amount")) = False Then
                                            If IsNumeric(.Fields("E Amount").Value.ToString()) Then
                                                payAt100.AddAmount(New Altova.Types.SchemaDecimal(.Fields("E Amount").Value.ToString()))
                                            End If
                                        End If

                                        'Pay or Deduct Check
                                        If ISDBNull(.Fields("Pay or Deduct Check")) = False Then
                                            If .Fields("Pay or Deduct Check").Value.ToString() = "1" Then
                                                blnTemp = True
                                            Else
                                                blnTemp = False
                                            End If

                                            payAt100.AddIsIncluded(New Altova.Types.SchemaBoolean(blnTemp))
                                        End If

                                        objPayment.AddPaymentAt100(payAt100)

                                        'GOODS MATERIALS
                                        pat100 = New CaltaDor.PaymentOfGoodsType

                                        If ISDBNull(.Fields("Goods Materials")) = False Then
                                            If IsNumeric(.Fields("Goods Materials").Value.ToString()) Then
                                                ' Unlike the issued loop, a missing or non-numeric
                                                ' goods amount does not stop the included flag below
                                                ' from being recorded.
                                                pat100.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Goods Materials").Value.ToString()))
                                            End If
                                        End If

                                        ' Null-tested on its own, so the flag is set whenever the
                                        ' column has a value, with or without an amount.
                                        If ISDBNull(.Fields("Goods Materials Check")) = False Then
                                            If .Fields("Goods Materials Check").Value.ToString() = "1" Then
                                                blnTemp = True
                                            Else
                                                blnTemp = False
                                            End If
                                            pat100.AddIsIncluded(New Altova.Types.SchemaBoolean(blnTemp))
                                        End If


                                        objPayment.AddPaymentOfGoods(pat100)

                                        'RELEASED AMOUNTS
                                        rr = New CaltaDor.ReleasedRetentionType

                                        If ISDBNull(.Fields("Released Amount")) = False Then
                                            If IsNumeric(.Fields("Released Amount").Value.ToString()) Then
                                                ' Released amount and its check are read
                                                ' independently here, so a draft certificate can
                                                ' carry the flag with no amount.
                                                rr.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Released Amount").Value.ToString()))
                                            End If
                                        End If

                                        If ISDBNull(.Fields("Released Amount Check")) = False Then
                                            If .Fields("Released Amount Check").Value.ToString() = "1" Then
                                                blnTemp = True
                                            Else
                                                blnTemp = False
                                            End If
                                            rr.AddIsIncluded(New Altova.Types.SchemaBoolean(blnTemp))
                                        End If


                                        objPayment.AddReleasedRetention(rr)


                                        'adding in the payment details
                                        objContractDom.GetDraftForms().GetInterimCertificateAt(iCount).AddPayment(objPayment)

                                        'valuation date
                                        If ISDBNull(.Fields("Valuation Date")) = False Then
                                            objContractDom.GetDraftForms().GetInterimCertificateAt(iCount).AddValuationDate(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString()))
                                        End If

                                        ' Built and attached for every matching draft certificate;
                                        ' the alternative-provisions flag is True only when VAT
                                        ' Check reads "-1".
                                        objVat = New CaltaDor.VATType

                                        'VAT CHECK and VAt Rate and Amount
                                        If ISDBNull(.Fields("VAT Check")) = False Then
                                            If .Fields("VAT Check").Value.ToString() = "-1" Then
                                                'has a vat

                                                'VATRate
                                                If ISDBNull(.Fields("VAT Rate")) = False Then
                                                    If IsNumeric(.Fields("VAT Rate").Value.ToString()) Then
                                                        objVat.AddVATRate(New CaltaDor.VATRateType(.Fields("VAT Rate").Value.ToString()))
                                                    End If
                                                End If

                                                'VATValue
                                                If ISDBNull(.Fields("Amount VATable")) = False Then
                                                    If IsNumeric(.Fields("Amount VATable").Value.ToString()) Then
                                                        objValuation = New CaltaDor.MonetaryValueType
                                                        objValuation.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount VATable").Value.ToString()))
                                                        objVat.AddVATAmount(objValuation)
                                                    End If
                                                End If

                                                objVat.AddAltProvisions(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objVat.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                            End If

                                        Else
                                            objVat.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        objContractDom.GetDraftForms().GetInterimCertificateAt(iCount).AddVAT(objVat)

                                        'Percent Payable
                                        If ISDBNull(.Fields("Percent Payable")) = False Then
                                            If IsNumeric(.Fields("Percent Payable").Value.ToString()) Then
                                                objContractDom.GetDraftForms().GetInterimCertificateAt(iCount).AddPercentPayable(New Altova.Types.SchemaString(.Fields("Percent Payable").Value.ToString()))
                                            End If
                                        End If

                                        'STAMP IN THE RET PERCENTAGE
                                        If ISDBNull(.Fields("Percent Payable")) = False And blnStampedPercAlready = False Then

                                            ' Shares the flag with the issued loop, so a draft row
                                            ' stamps the contract percentage only if no earlier
                                            ' issued or draft row already has.
                                            CAFgenSpecialUpdateRetPerc(objCurrentContractDOM, .Fields("Percent Payable").Value.ToString())
                                            blnStampedPercAlready = True
                                        End If

                                        If ISDBNull(.Fields("Percent Payable")) = False And ISDBNull(.Fields("Gross Valuation")) = False Then
                                            ' Retention amount is stamped for each matching draft
                                            ' certificate with both values present, exactly as for
                                            ' issued ones.
                                            CAFgenSpecialStampInPaymentCertRetentionAmount(objContractDom, objContractDom.GetDraftForms().GetInterimCertificateAt(iCount), .Fields("Percent Payable").Value.ToString(), .Fields("Gross Valuation").Value.ToString())
                                        End If

                                    End If
                                Next
                            End With


                        Catch ex As Exception
                            'do nothing at the moment
                        End Try

                        ' Outside the per-row Try for the same reason as in the first loop: a
                        ' swallowed error must still move the cursor on.
                        objTemp.MoveNext()
                    Loop
                End If
            End If


            ' Normal exit closes the recordset only if it is still open, then drops the reference.
            If objTemp.State = ADODB.ObjectStateEnum.adStateOpen Then objTemp.Close()
            objTemp = Nothing

        Catch ex As Exception
            ' The Nothing test covers a failure before Execute returned a recordset; the bare
            ' Throw below rethrows the original exception with its stack trace intact.
            If objTemp IsNot Nothing AndAlso objTemp.State = ADODB.ObjectStateEnum.adStateOpen Then objTemp.Close()
            'pass the error on to the caller
            Throw
        End Try

    End Sub

#End Region

End Module
