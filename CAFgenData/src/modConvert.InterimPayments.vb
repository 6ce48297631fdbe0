' Loads the interim payment certificates of one contract from the database into the contract's
' DOM, making two passes over one recordset. The first pass builds one certificate for each row
' whose Status is Issued or Draft and adds it to the matching form library. The second pass goes
' back to the first row and, for each row, finds the certificates in the library of that status
' whose sequence number matches the row's Certificate Number. It then attaches payment, valuation,
' VAT, percent payable and retention details to them. Details land only on certificates already in
' the libraries, so the second pass depends on the first, and one flag shared by both status
' branches limits the retention percentage update to one call.
Option Strict Off
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports CaltaDor.DOMFunctions
Imports Microsoft.VisualBasic.FileIO
Imports CAFgenConsts.modPublicEnums
Imports CaltaDor

Partial Public Module modConvert

    ''' <summary>
    ''' Fills the issued and draft certificate libraries of the contract in objCurrentContractDOM
    ''' from rows whose Job reference equals that contract's reference. Nothing is returned. An
    ''' exception not caught at row level ends the call silently, and every certificate and detail
    ''' added before it stays in the DOM.
    ''' </summary>
    Friend Sub GetAllInterimPaymentsForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        Try
            Dim rs As ADODB.Recordset 'Database recordset
            Dim ICert As CaltaDor.InterimCertificateType
            Dim i As Integer
            ' The contract is fetched once. Both passes, and the library references just below,
            ' work through this same contract object.
            Dim ContractType As CaltaDor.ContractType = objCurrentContractDOM.GetProject.GetContract
            ' False at the start of every call. It is set after the first retention percentage
            ' update, so later matching rows, issued or draft, do not repeat that update.
            Dim RetPerc As Boolean = False

            ' These two library references are used only by the first pass. The second pass looks
            ' the libraries up again through ContractType each time it needs one.
            Dim issued As CaltaDor.FormLibType = ContractType.GetIssuedForms
            Dim draft As CaltaDor.FormLibType = ContractType.GetDraftForms

            ' Double quotes in the job reference are doubled so the string literal stays closed.
            ' Only the payment table is read, so each IPP row comes back once.
            rs = objDBConn.Execute("SELECT DISTINCT IPP.* FROM [Interim/Progress Payment] AS IPP " & _
                                            "WHERE IPP.[Job reference]=""" & Replace(ContractType.GetReference.ToString, """", """""") & """", False)

            ' An empty result leaves EOF true at once, so this loop adds nothing and the
            ' RecordCount test below skips the second pass.
            Do Until rs.EOF = True
                With rs
                    ' The inner Try wraps only the build step and MoveNext sits outside it, so a
                    ' row that throws is skipped instead of being read again forever.
                    Try
                        ' Rows with a null Status, or with any Status text other than the Issued
                        ' or Draft constants, get no certificate here and are also passed over in
                        ' the second pass.
                        If Not modDatabase.ISDBNull(.Fields("Status")) Then 'Certificate Status Flag. Can be 'Issued', 'Draft'.
                            If .Fields("Status").Value.ToString = STR_ISSUED Then
                                ICert = New CaltaDor.InterimCertificateType
                                ' The new instance is handed to BuildForm, and the variable is
                                ' then replaced by whatever BuildForm returns. The issued call and
                                ' the draft call differ only in the first boolean argument and in
                                ' which library takes the result.
                                ICert = BuildForm(rs, objCurrentContractDOM, ContractType, ICert, STR_FORMNAME_INTERIM_PAYMENT, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_INTERIM_PAYMENT), True, False)
                                ' A Nothing result adds no certificate, so the second pass later
                                ' finds nothing to fill for that row's certificate number, unless
                                ' another certificate carries the same number.
                                If Not ICert Is Nothing Then
                                    issued.AddInterimCertificate(ICert)
                                End If
                                ICert = Nothing

                            ' Draft rows take the same route, but with False as the first boolean
                            ' argument and the draft library as the target.
                            ElseIf .Fields("Status").Value.ToString = STR_DRAFT Then
                                ICert = New CaltaDor.InterimCertificateType
                                ICert = BuildForm(rs, objCurrentContractDOM, ContractType, ICert, STR_FORMNAME_INTERIM_PAYMENT, GetCorrectFormCode(objCurrentContractDOM, STR_FORMNAME_INTERIM_PAYMENT), False, False)
                                If Not ICert Is Nothing Then
                                    draft.AddInterimCertificate(ICert)
                                End If
                                ICert = Nothing
                            End If
                        End If
                    Catch ex As Exception
                    End Try


                    ' Runs for every row, including rows whose build step threw.
                    .MoveNext()
                End With
            Loop


            ' rs was set by Execute before the first loop and is now reused for the second pass.
            If Not rs Is Nothing Then
                ' ADO reports a RecordCount of -1 when it cannot tell the count, and -1 also
                ' passes this test. In that case only the MoveFirst call decides whether the
                ' second pass can run. If MoveFirst throws, the outer handler ends the call with
                ' only the first pass's certificates in place.
                If rs.RecordCount <> 0 Then
                    rs.MoveFirst()

                    ' Second pass. Each row fills certificates that are already in the libraries,
                    ' so a number that got no certificate in the first pass receives no details
                    ' here.
                    Do Until rs.EOF = True
                        With rs
                            Try
                                ' These objects are created afresh for each matching certificate
                                ' before anything is added to them, so no amounts carry over from
                                ' one certificate to the next.
                                Dim Amounts As CaltaDor.MonetaryValueType
                                Dim VAT As CaltaDor.VATType
                                Dim PaymentType As CaltaDor.PaymentType
                                Dim PaymentAt100Type As CaltaDor.PaymentAt100Type
                                Dim IsIncluded As Boolean
                                Dim PaymentOfGoodsType As CaltaDor.PaymentOfGoodsType
                                Dim ReleasedRetentionType As CaltaDor.ReleasedRetentionType
                                Dim strNetAmountWord As String

                                ' Each record is checked against every certificate in the library
                                ' that matches its own Status. Any certificate there whose number
                                ' matches gets this record's data.
                                If Not modDatabase.ISDBNull(.Fields("Status")) AndAlso .Fields("Status").Value.ToString = STR_ISSUED Then
                                ' The loop visits every certificate in the issued library,
                                ' including any that were there before this call. It does not stop
                                ' at the first match, so if two certificates share a number, both
                                ' receive this row's data.
                                For i = 0 To ContractType.GetIssuedForms.GetInterimCertificateCount() - 1
                                    ' The match compares text. A Certificate Number of 5 matches a
                                    ' certificate whose sequence number prints as 5, but values
                                    ' that print differently, such as 05 and 5, never match even
                                    ' if they are numerically equal.
                                    If ContractType.GetIssuedForms.GetInterimCertificateAt(i).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString Then

                                        ' The Date Cancelled column supplies the certificate's
                                        ' final date of payment, passed on as its raw text without
                                        ' any date parsing.
                                        If Not modDatabase.ISDBNull(.Fields("Date Cancelled")) Then
                                            ContractType.GetIssuedForms.GetInterimCertificateAt(i).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))
                                        End If

                                        ' One PaymentType per matching certificate collects the
                                        ' previous, net, words, serial, payment-at-100, goods and
                                        ' retention parts. It is attached only after all of them
                                        ' are filled.
                                        PaymentType = New CaltaDor.PaymentType

                                        'gross valuation
                                        If Not modDatabase.ISDBNull(.Fields("Gross Valuation")) Then
                                            ' Every money column follows the same rule. It is
                                            ' skipped when null or when IsNumeric rejects its
                                            ' text; otherwise the text is wrapped in a
                                            ' SchemaDecimal inside a new MonetaryValueType.
                                            If IsNumeric(.Fields("Gross Valuation").Value.ToString) Then
                                                Amounts = New CaltaDor.MonetaryValueType
                                                Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString))
                                                ' Gross valuation is attached to the certificate
                                                ' itself, not to the PaymentType being built.
                                                ContractType.GetIssuedForms.GetInterimCertificateAt(i).AddGrossValuation(Amounts)
                                            End If
                                        End If

                                        'prev certs amount
                                        If Not modDatabase.ISDBNull(.Fields("Previous Amounts")) Then
                                            If IsNumeric(.Fields("Previous Amounts").Value.ToString) Then
                                                Amounts = New CaltaDor.MonetaryValueType
                                                Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previous Amounts").Value.ToString))
                                                PaymentType.AddPrevCertAmount(Amounts)
                                            End If
                                        End If

                                        'net payment
                                        If Not modDatabase.ISDBNull(.Fields("Net Amount")) Then
                                            If IsNumeric(.Fields("Net Amount").Value.ToString) Then
                                                Amounts = New CaltaDor.MonetaryValueType
                                                Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Amount").Value.ToString))
                                                PaymentType.AddNetPayment(Amounts)
                                            End If
                                        End If

                                        'net payment in words
                                        strNetAmountWord = ""
                                        ' The three lines are joined with no separator. For
                                        ' example, 'One thousand ' and 'pounds' with a null third
                                        ' line give 'One thousand pounds'. If all three lines are
                                        ' null, an empty string is still added as the words.
                                        If Not modDatabase.ISDBNull(.Fields("Amount Line 1")) Then strNetAmountWord = strNetAmountWord & .Fields("Amount Line 1").Value.ToString
                                        If Not modDatabase.ISDBNull(.Fields("Amount Line 2")) Then strNetAmountWord = strNetAmountWord & .Fields("Amount Line 2").Value.ToString
                                        If Not modDatabase.ISDBNull(.Fields("Amount Line 3")) Then strNetAmountWord = strNetAmountWord & .Fields("Amount Line 3").Value.ToString
                                        PaymentType.AddNetPaymentWords(New Altova.Types.SchemaString(strNetAmountWord))

                                        'serial number
                                        If Not modDatabase.ISDBNull(.Fields("Serial Number")) Then
                                            ' Kept as text, with no numeric check.
                                            PaymentType.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString))
                                        End If

                                        'E's amount
                                        PaymentAt100Type = New CaltaDor.PaymentAt100Type
                                        ' E Amount and Amount Payable both go through AddAmount on
                                        ' the same PaymentAt100Type. With both numeric, say 1200
                                        ' and 900, two amounts are added, E Amount first.
                                        If Not modDatabase.ISDBNull(.Fields("E Amount")) Then
                                            If IsNumeric(.Fields("E Amount").Value.ToString) Then
                                                PaymentAt100Type.AddAmount(New Altova.Types.SchemaDecimal(.Fields("E Amount").Value.ToString))
                                            End If
                                        End If
                                        ' Amount Payable and the included flag are read only when
                                        ' Pay or Deduct Check is not null. A check text of exactly
                                        ' 1 means included, and any other text means not included.
                                        If Not modDatabase.ISDBNull(.Fields("Pay or Deduct Check")) Then
                                            If .Fields("Pay or Deduct Check").Value.ToString = "1" Then
                                                IsIncluded = True
                                            Else
                                                IsIncluded = False
                                            End If
                                            If Not modDatabase.ISDBNull(.Fields("Amount Payable")) Then
                                                If IsNumeric(.Fields("Amount Payable").Value.ToString) Then
                                                    PaymentAt100Type.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Payable").Value.ToString))
                                                End If
                                            End If
                                            ' The flag is added whenever the check column is
                                            ' non-null, even when Amount Payable was null or
                                            ' non-numeric and added nothing.
                                            PaymentAt100Type.AddIsIncluded(New Altova.Types.SchemaBoolean(IsIncluded))
                                        End If
                                        ' Attached even when nothing above filled it, so every
                                        ' matching certificate gets a PaymentAt100 entry.
                                        PaymentType.AddPaymentAt100(PaymentAt100Type)

                                        'goods and materials
                                        PaymentOfGoodsType = New CaltaDor.PaymentOfGoodsType
                                        ' In the issued branch, Goods Materials Check is read, and
                                        ' the included flag added, only when Goods Materials holds
                                        ' a numeric value. A null or non-numeric amount leaves out
                                        ' both the amount and the flag.
                                        If Not modDatabase.ISDBNull(.Fields("Goods Materials")) Then
                                            If IsNumeric(.Fields("Goods Materials").Value.ToString) Then
                                                PaymentOfGoodsType.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Goods Materials").Value.ToString))
                                                If .Fields("Goods Materials Check").Value.ToString = "1" Then
                                                    IsIncluded = True
                                                Else
                                                    IsIncluded = False
                                                End If
                                                PaymentOfGoodsType.AddIsIncluded(New Altova.Types.SchemaBoolean(IsIncluded))
                                            End If
                                        End If
                                        ' Attached whether or not an amount or flag was set.
                                        PaymentType.AddPaymentOfGoods(PaymentOfGoodsType)

                                        'released retention
                                        ReleasedRetentionType = New CaltaDor.ReleasedRetentionType
                                        ' Released retention follows the same rule as goods and
                                        ' materials in this branch: the check column is read, and
                                        ' the flag added, only alongside a numeric amount.
                                        If Not modDatabase.ISDBNull(.Fields("Released Amount")) Then
                                            If IsNumeric(.Fields("Released Amount").Value.ToString) Then
                                                ReleasedRetentionType.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Released Amount").Value.ToString))
                                                If .Fields("Released Amount Check").Value.ToString = "1" Then
                                                    IsIncluded = True
                                                Else
                                                    IsIncluded = False
                                                End If
                                                ReleasedRetentionType.AddIsIncluded(New Altova.Types.SchemaBoolean(IsIncluded))
                                            End If
                                        End If
                                        PaymentType.AddReleasedRetention(ReleasedRetentionType)

                                        'add it!
                                        ContractType.GetIssuedForms.GetInterimCertificateAt(i).AddPayment(PaymentType)

                                        'valuation date
                                        If Not modDatabase.ISDBNull(.Fields("Valuation Date")) Then
                                            ' Stored as the column's text, with no date parsing.
                                            ContractType.GetIssuedForms.GetInterimCertificateAt(i).AddValuationDate(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString))
                                        End If

                                        'vat
                                        VAT = New CaltaDor.VATType
                                        ' Unlike the other check columns, which are tested against
                                        ' 1, the VAT check counts as set only when its text is -1.
                                        ' Exactly one AltProvisions value is added in every case.
                                        ' It is True when the check is set and False when the
                                        ' check is null or holds any other text. The rate and the
                                        ' VATable amount are read only when the check is set.
                                        If Not modDatabase.ISDBNull(.Fields("VAT Check")) Then
                                            If .Fields("VAT Check").Value.ToString = "-1" Then
                                                If Not modDatabase.ISDBNull(.Fields("VAT Rate")) Then
                                                    If IsNumeric(.Fields("VAT Rate").Value.ToString) Then
                                                        ' The rate text goes straight into a VATRateType
                                                        ' once IsNumeric accepts it.
                                                        VAT.AddVATRate(New VATRateType(.Fields("VAT Rate").Value.ToString))
                                                    End If
                                                End If
                                                If Not modDatabase.ISDBNull(.Fields("Amount VATable")) Then
                                                    If IsNumeric(.Fields("Amount VATable").Value.ToString) Then
                                                        Amounts = New CaltaDor.MonetaryValueType
                                                        Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount VATable").Value.ToString))
                                                        VAT.AddVATAmount(Amounts)
                                                    End If
                                                End If
                                                VAT.AddAltProvisions(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                VAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            VAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))

                                        End If
                                        ' The VATType is attached to every matching certificate,
                                        ' even when it holds only AltProvisions set to False.
                                        ContractType.GetIssuedForms.GetInterimCertificateAt(i).AddVAT(VAT)

                                        'percent payable
                                        If Not modDatabase.ISDBNull(.Fields("Percent Payable")) Then
                                            ' Stored as text, and only when IsNumeric accepts it.
                                            If IsNumeric(.Fields("Percent Payable").Value.ToString) Then
                                                ContractType.GetIssuedForms.GetInterimCertificateAt(i).AddPercentPayable(New Altova.Types.SchemaString(.Fields("Percent Payable").Value.ToString))
                                            End If
                                        End If

                                        ' This update needs only a non-null Percent Payable, not a
                                        ' numeric one. It runs for the first such matching row of
                                        ' the call, issued or draft, whichever comes first in the
                                        ' recordset. RetPerc then blocks it for all later rows.
                                        If Not modDatabase.ISDBNull(.Fields("Percent Payable")) And RetPerc = False Then
                                            CAFgenSpecialUpdateRetPerc(objCurrentContractDOM, .Fields("Percent Payable").Value.ToString())
                                            RetPerc = True
                                        End If

                                        ' Stamping runs for every matching certificate whose row
                                        ' has both Percent Payable and Gross Valuation non-null.
                                        ' Neither value is checked with IsNumeric here, and the
                                        ' raw text of both is passed on.
                                        If Not modDatabase.ISDBNull(.Fields("Percent Payable")) And (Not modDatabase.ISDBNull(.Fields("Gross Valuation"))) Then
                                            'stamp in the actual retention amounts    
                                            CAFgenSpecialStampInPaymentCertRetentionAmount(ContractType, ContractType.GetIssuedForms.GetInterimCertificateAt(i), .Fields("Percent Payable").Value.ToString(), .Fields("Gross Valuation").Value.ToString())
                                        End If
                                    End If
                                Next
                                End If

                                'DRAFTS
                                If Not modDatabase.ISDBNull(.Fields("Status")) AndAlso .Fields("Status").Value.ToString = STR_DRAFT Then
                                ' Drafts get the same treatment as issued certificates, but
                                ' against the draft library. The differences lie in how the goods
                                ' and released retention check columns are read further down.
                                For i = 0 To ContractType.GetDraftForms.GetInterimCertificateCount() - 1
                                    ' The same text comparison applies as in the issued branch,
                                    ' and every draft with a matching number is filled, not just
                                    ' the first.
                                    If ContractType.GetDraftForms.GetInterimCertificateAt(i).GetSeqNumber.ToString = .Fields("Certificate Number").Value.ToString Then

                                        If Not modDatabase.ISDBNull(.Fields("Date Cancelled")) Then
                                            ContractType.GetDraftForms.GetInterimCertificateAt(i).AddFinalDateOfPayment(New Altova.Types.SchemaString(.Fields("Date Cancelled").Value.ToString))
                                        End If

                                        ' A new PaymentType for each matching draft, so issued and
                                        ' draft certificates never share payment objects.
                                        PaymentType = New CaltaDor.PaymentType

                                        'gross valuation
                                        If Not modDatabase.ISDBNull(.Fields("Gross Valuation")) Then
                                            If IsNumeric(.Fields("Gross Valuation").Value.ToString) Then
                                                Amounts = New CaltaDor.MonetaryValueType
                                                Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Gross Valuation").Value.ToString))
                                                ContractType.GetDraftForms.GetInterimCertificateAt(i).AddGrossValuation(Amounts)
                                            End If
                                        End If

                                        'prev certs amount
                                        If Not modDatabase.ISDBNull(.Fields("Previous Amounts")) Then
                                            If IsNumeric(.Fields("Previous Amounts").Value.ToString) Then
                                                Amounts = New CaltaDor.MonetaryValueType
                                                Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previous Amounts").Value.ToString))
                                                PaymentType.AddPrevCertAmount(Amounts)
                                            End If
                                        End If

                                        'net payment
                                        If Not modDatabase.ISDBNull(.Fields("Net Amount")) Then
                                            If IsNumeric(.Fields("Net Amount").Value.ToString) Then
                                                Amounts = New CaltaDor.MonetaryValueType
                                                Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Net Amount").Value.ToString))
                                                PaymentType.AddNetPayment(Amounts)
                                            End If
                                        End If

                                        'net payment in words
                                        strNetAmountWord = ""
                                        ' The words are built the same way as for issued rows, and
                                        ' an empty string is added when all three lines are null.
                                        If Not modDatabase.ISDBNull(.Fields("Amount Line 1")) Then strNetAmountWord = strNetAmountWord & .Fields("Amount Line 1").Value.ToString
                                        If Not modDatabase.ISDBNull(.Fields("Amount Line 2")) Then strNetAmountWord = strNetAmountWord & .Fields("Amount Line 2").Value.ToString
                                        If Not modDatabase.ISDBNull(.Fields("Amount Line 3")) Then strNetAmountWord = strNetAmountWord & .Fields("Amount Line 3").Value.ToString
                                        PaymentType.AddNetPaymentWords(New Altova.Types.SchemaString(strNetAmountWord))

                                        'serial number
                                        If Not modDatabase.ISDBNull(.Fields("Serial Number")) Then
                                            PaymentType.AddSerialNumber(New Altova.Types.SchemaString(.Fields("Serial Number").Value.ToString))
                                        End If

                                        'E's amount
                                        PaymentAt100Type = New CaltaDor.PaymentAt100Type
                                        If Not modDatabase.ISDBNull(.Fields("E Amount")) Then
                                            If IsNumeric(.Fields("E Amount").Value.ToString) Then
                                                ' With both E Amount and Amount Payable numeric, two
                                                ' amounts are added here as well, E Amount first.
                                                PaymentAt100Type.AddAmount(New Altova.Types.SchemaDecimal(.Fields("E Amount").Value.ToString))
                                            End If
                                        End If
                                        If Not modDatabase.ISDBNull(.Fields("Pay or Deduct Check")) Then
                                            If .Fields("Pay or Deduct Check").Value.ToString = "1" Then
                                                IsIncluded = True
                                            Else
                                                IsIncluded = False
                                            End If
                                            If Not modDatabase.ISDBNull(.Fields("Amount Payable")) Then
                                                If IsNumeric(.Fields("Amount Payable").Value.ToString) Then
                                                    PaymentAt100Type.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount Payable").Value.ToString))
                                                End If
                                            End If
                                            PaymentAt100Type.AddIsIncluded(New Altova.Types.SchemaBoolean(IsIncluded))
                                        End If
                                        PaymentType.AddPaymentAt100(PaymentAt100Type)

                                        'goods and materials
                                        PaymentOfGoodsType = New CaltaDor.PaymentOfGoodsType
                                        If Not modDatabase.ISDBNull(.Fields("Goods Materials")) Then
                                            If IsNumeric(.Fields("Goods Materials").Value.ToString) Then
                                                ' Here the goods amount is added without touching
                                                ' the check column, which is handled separately just
                                                ' below.
                                                PaymentOfGoodsType.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Goods Materials").Value.ToString))

                                            End If
                                        End If

                                        ' Unlike the issued branch, the draft branch reads Goods
                                        ' Materials Check on its own. A non-null check adds the
                                        ' included flag even when the amount is null or
                                        ' non-numeric, and a null check adds no flag at all.
                                        If Not modDatabase.ISDBNull(.Fields("Goods Materials Check")) Then
                                            If .Fields("Goods Materials Check").Value.ToString = "1" Then
                                                IsIncluded = True
                                            Else
                                                IsIncluded = False
                                            End If
                                            PaymentOfGoodsType.AddIsIncluded(New Altova.Types.SchemaBoolean(IsIncluded))
                                        End If
                                        PaymentType.AddPaymentOfGoods(PaymentOfGoodsType)

                                        'released retention
                                        ReleasedRetentionType = New CaltaDor.ReleasedRetentionType
                                        If Not modDatabase.ISDBNull(.Fields("Released Amount")) Then
                                            If IsNumeric(.Fields("Released Amount").Value.ToString) Then
                                                ReleasedRetentionType.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Released Amount").Value.ToString))
                                            End If
                                        End If
                                        ' As with goods above, the draft release flag depends only
                                        ' on Released Amount Check being non-null, not on whether
                                        ' Released Amount held a number.
                                        If Not modDatabase.ISDBNull(.Fields("Released Amount Check")) Then
                                            If .Fields("Released Amount Check").Value.ToString = "1" Then
                                                IsIncluded = True
                                            Else
                                                IsIncluded = False
                                            End If
                                            ReleasedRetentionType.AddIsIncluded(New Altova.Types.SchemaBoolean(IsIncluded))
                                        End If
                                        PaymentType.AddReleasedRetention(ReleasedRetentionType)

                                        'add it!
                                        ContractType.GetDraftForms.GetInterimCertificateAt(i).AddPayment(PaymentType)

                                        'valuation date
                                        If Not modDatabase.ISDBNull(.Fields("Valuation Date")) Then
                                            ContractType.GetDraftForms.GetInterimCertificateAt(i).AddValuationDate(New Altova.Types.SchemaString(.Fields("Valuation Date").Value.ToString))
                                        End If

                                        'vat
                                        VAT = New CaltaDor.VATType
                                        If Not modDatabase.ISDBNull(.Fields("VAT Check")) Then
                                            ' The same -1 test as for issued rows decides whether
                                            ' the rate and VATable amount are read and whether
                                            ' AltProvisions is True.
                                            If .Fields("VAT Check").Value.ToString = "-1" Then
                                                If Not modDatabase.ISDBNull(.Fields("VAT Rate")) Then
                                                    If IsNumeric(.Fields("VAT Rate").Value.ToString) Then
                                                        VAT.AddVATRate(New VATRateType(.Fields("VAT Rate").Value.ToString))
                                                    End If
                                                End If
                                                If Not modDatabase.ISDBNull(.Fields("Amount VATable")) Then
                                                    If IsNumeric(.Fields("Amount VATable").Value.ToString) Then
                                                        Amounts = New CaltaDor.MonetaryValueType
                                                        Amounts.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Amount VATable").Value.ToString))
                                                        VAT.AddVATAmount(Amounts)
                                                    End If
                                                End If
                                                VAT.AddAltProvisions(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                VAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            VAT.AddAltProvisions(New Altova.Types.SchemaBoolean(False))

                                        End If
                                        ' Attached to every matching draft, even when it holds
                                        ' only AltProvisions set to False.
                                        ContractType.GetDraftForms.GetInterimCertificateAt(i).AddVAT(VAT)
                                        'percent payable
                                        If Not modDatabase.ISDBNull(.Fields("Percent Payable")) Then
                                            If IsNumeric(.Fields("Percent Payable").Value.ToString) Then
                                                ContractType.GetDraftForms.GetInterimCertificateAt(i).AddPercentPayable(New Altova.Types.SchemaString(.Fields("Percent Payable").Value.ToString))
                                            End If
                                        End If

                                        ' RetPerc is shared with the issued branch, so if an
                                        ' issued row earlier in the recordset already made this
                                        ' update, draft rows skip it, and the reverse also holds.
                                        If Not modDatabase.ISDBNull(.Fields("Percent Payable")) And RetPerc = False Then
                                            CAFgenSpecialUpdateRetPerc(objCurrentContractDOM, .Fields("Percent Payable").Value.ToString())
                                            RetPerc = True
                                        End If

                                        ' As for issued certificates, both values are passed as
                                        ' raw text once they are non-null, with no numeric check.
                                        If Not modDatabase.ISDBNull(.Fields("Percent Payable")) And (Not modDatabase.ISDBNull(.Fields("Gross Valuation"))) Then
                                            'stamp in the actual retention amounts    
                                            CAFgenSpecialStampInPaymentCertRetentionAmount(ContractType, ContractType.GetDraftForms.GetInterimCertificateAt(i), .Fields("Percent Payable").Value.ToString(), .Fields("Gross Valuation").Value.ToString())
                                        End If

                                    End If
                                Next
                                End If
                            Catch ex As Exception
                            End Try

                            ' MoveNext sits outside the inner Try. A row that throws partway
                            ' through keeps whatever parts were already attached to its
                            ' certificates, and the loop moves on to the next row.
                            .MoveNext()
                        End With
                    Loop
                End If
            End If

            ' Reached only when no exception escapes to the outer handler below. An error caught
            ' there skips this close.
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                rs.Close()
            End If
            rs = Nothing

        Catch ex As Exception
        End Try

    End Sub


End Module
