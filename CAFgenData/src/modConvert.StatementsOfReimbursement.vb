' Reads statement-of-reimbursement rows for one contract from an ADO database and turns them into
' statement-of-reimbursement forms and reimbursement lines in the contract's CaltaDor document. A
' first query joins each reimbursement row to its interim certificate or progress payment. For
' each certificate number it either creates one form or refreshes the issue date of a form already
' present. A new form goes among the issued forms when a matching issued interim certificate is
' already in the document, and among the draft forms otherwise. A second query re-reads the rows
' and appends a reimbursement line to every form whose sequence number equals the row's
' certificate number. The lookup helpers only search the draft and issued lists already held in
' the document.
Imports CAFgenConsts.modPublicValues
Imports CAFgenConsts.ExceptionLogging
Imports CAFgenConsts.modFiles
Imports CAFProjectStore
Imports CaltaDor
Imports ADODB

Partial Public Module modConvert


#Region "Script to create CaltaDor.xml populated with info extracted from table 'Statement of reimbursement'"

    ''' <summary>
    ''' Runs two passes over the same database, and their order matters: the first creates at most
    ''' one form per certificate number, and the second fills those forms with reimbursement lines.
    ''' Failures are not reported. A bad row is skipped by an inner Catch, and any other error ends
    ''' the method, keeping whatever was already added.
    ''' </summary>
    Friend Sub GetAllStatementOfReimbursementForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDorType)

        ' Declared outside the Try so the outer Catch can close whichever recordset is open when
        ' an error occurs.
        Dim objRecordSet As Recordset = Nothing
        Try
            Dim objSORType As StatementOfReimbursementType
            Dim objContract As ContractType = objCurrentContractDOM.GetProject().GetContract()
            ' The issued and draft form lists are fetched once and reused as the targets for new
            ' forms in the first pass.
            Dim objIssuedForms As FormLibType = objContract.GetIssuedForms()
            Dim objDraftForms As FormLibType = objContract.GetDraftForms()
            Dim intCurrentSORCounter As Integer
            ' Doubling each double quote keeps the reference inside the quoted SQL literals below;
            ' for example, a reference AB"1 becomes AB""1.
            Dim strCurrentContractReference As String = objCurrentContractDOM.GetProject().GetContract().GetReference().ToString().Replace("""", """""")
            Dim bIsStatusIFC As Boolean

            'JCT98 only contains Statement of reimbursement for each Statement of retention/Interim certificate 
            ' and maybe also additional ones added by the Contract Administrator (CA) in the Forms tab 
            ' JCT80 COmpliant ADDED SEPARATELY IN A DIFFERENT TABLE, using field Sub Contract (circa 20/06/2006)

            If IsContractJCT98(objContract) Or IsContractJCT80(objContract) Then
                '"Statement of reimbursement" TABLE contains many additional records from JCT80 compliant !!!!
                objRecordSet = objDBConn.Execute("SELECT DISTINCT SOR.*, IC.[Status],  IC.[Issue Date], IC.[Date Created] " &
                                                 "FROM [Interim Certificate]IC, [Statement of reimbursement] SOR " &
                                                 "WHERE SOR.[Job Reference]  =""" & strCurrentContractReference & """ AND IC.[Certificate Number] = SOR.[Certificate Number] " &
                                                 "AND IC.[Job Reference]  =""" & strCurrentContractReference & """ ", False)
            ElseIf IsContractIFC98(objContract) Or IsContractIFC84(objContract) Then
                ' IFC contracts keep their certificates in the [Interim/Progress Payment] table,
                ' so only the table name differs from the JCT query. For any other contract type
                ' neither query runs and the recordset stays Nothing. The EOF check below then
                ' raises, the outer Catch absorbs it, and no forms are added.
                objRecordSet = objDBConn.Execute("SELECT DISTINCT SOR.*, IC.[Status],  IC.[Issue Date], IC.[Date Created] " &
                                                   "FROM [Interim/Progress Payment]IC, [Statement of reimbursement] SOR " &
                                                   "WHERE SOR.[Job Reference]  =""" & strCurrentContractReference & """ AND IC.[Certificate Number] = SOR.[Certificate Number] " &
                                                   "AND IC.[Job Reference]  =""" & strCurrentContractReference & """ ", False)
            End If

            ' The join yields one row per reimbursement record, so a certificate with several
            ' sub-contract rows appears several times. Only its first row creates a form, because
            ' later rows find that form by its interim certificate number and take the update
            ' branch instead.
            While Not objRecordSet.EOF

                With objRecordSet

                    ' Errors in one row, such as a certificate number that CInt can't convert, are
                    ' swallowed here so the loop still reaches MoveNext and carries on with the
                    ' next row.
                    Try

                        ' Reset for every row so a previous certificate's issued state never
                        ' carries over.
                        bIsStatusIFC = False
                        ' A certificate counts as issued only if it exists among the document's
                        ' draft or issued interim certificates and GetIsICIssued then finds it
                        ' among the issued ones. Otherwise the row is treated as a draft.
                        If HasICWithThisNumber(objContract, CInt(.Fields("Certificate Number").Value.ToString())) = True Then

                            ' The raw field text is passed, and GetIsICIssued compares it with the
                            ' sequence number as text, not as a number.
                            bIsStatusIFC = GetIsICIssued(objContract, .Fields("Certificate Number").Value.ToString())
                        End If

                        If bIsStatusIFC = True Then

                            ' Add new Statement of reimbursement if not already present 
                            ' using only Certificate reference
                            If Not HasStatementOfReimbursementForThisIC(objContract, CInt(.Fields("Certificate Number").Value.ToString())) Then

                                If HasICWithThisNumber(objContract, CInt(.Fields("Certificate Number").Value.ToString())) = True Then

                                    'add SOR
                                    objSORType = New StatementOfReimbursementType

                                    ' The True argument tells BuildStatementOfReimbursement it is
                                    ' building an issued form; the draft branch below passes
                                    ' False.
                                    objSORType = BuildStatementOfReimbursement(objRecordSet, objContract, objSORType, True)
                                    ' HasStatementOfReimbursementForThisIC matches on the interim
                                    ' certificate number set here, so later rows for the same
                                    ' certificate find this form rather than creating another.
                                    objSORType.AddInterimCertNo(New Altova.Types.SchemaString(.Fields("Certificate Number").Value.ToString()))
                                    If objSORType IsNot Nothing Then objIssuedForms.AddStatementOfReimbursement(objSORType)
                                    objSORType = Nothing

                                End If

                            Else

                                ' An existing form only has its issue date refreshed from the
                                ' certificate row; its other content is left as it was.
                                CAFgenSpecialUpdateIssueDateOnSOReim(objContract, CInt(.Fields("Certificate Number").Value.ToString),
                                                                     .Fields("IC.Issue Date").Value.ToString)

                            End If

                        Else

                            ' Certificates that are absent from the document, or present but not
                            ' among the issued interim certificates, produce a form in the draft
                            ' forms list.
                            If Not HasStatementOfReimbursementForThisIC(objContract, CInt(.Fields("Certificate Number").Value.ToString())) Then

                                objSORType = New StatementOfReimbursementType
                                objSORType = BuildStatementOfReimbursement(objRecordSet, objContract, objSORType, False)
                                objSORType.AddInterimCertNo(New Altova.Types.SchemaString(.Fields("Certificate Number").Value.ToString()))
                                If objSORType IsNot Nothing Then objDraftForms.AddStatementOfReimbursement(objSORType)
                                objSORType = Nothing

                            Else

                                CAFgenSpecialUpdateIssueDateOnSOReim(objContract, CInt(.Fields("Certificate Number").Value.ToString),
                                                                     .Fields("IC.Issue Date").Value.ToString)

                            End If


                        End If

                    Catch ex As Exception
                    End Try

                    ' MoveNext sits outside the inner Try, so even a failed row advances the
                    ' cursor and the loop cannot stall on the same record.
                    .MoveNext()
                End With
            End While

            ' The first recordset is closed before the variable is reused for the second query,
            ' because the cleanup at the end only sees the second one.
            If objRecordSet IsNot Nothing AndAlso objRecordSet.State = ObjectStateEnum.adStateOpen Then
                objRecordSet.Close()
            End If

            ' Now get records that have no match in "Interim Certificate" table but could only be in "Statement of reimbursement" table
            objRecordSet = objDBConn.Execute("SELECT DISTINCT SOR.*, IC.[Status]  " &
                                            "FROM [Interim Certificate]IC, [Statement of reimbursement] SOR " &
                                            "WHERE SOR.[Job Reference]  = """ & objContract.GetReference().ToString().Replace("""", """""") & """ " &
                                            "AND IC.[Certificate Number] = SOR.[Certificate Number] " &
                                            "AND IC.[Job Reference] = SOR.[Job Reference]", False)

            ' RecordCount is -1 when the provider can't count rows, which still passes this check.
            ' These rows join certificates of this job only, and DISTINCT folds repeated matches
            ' into one row per reimbursement record.
            If objRecordSet IsNot Nothing AndAlso objRecordSet.RecordCount <> 0 Then
                ' The second query always joins [Interim Certificate], even for IFC contracts, so
                ' it only returns rows when that table holds matching certificates for this job.
                ' MoveFirst puts the cursor on the first row before the loop.
                objRecordSet.MoveFirst()

                While Not objRecordSet.EOF
                    With objRecordSet

                        Try

                            ' Each row is checked against every issued form, so one row can add
                            ' lines to several forms that share a sequence number. The upper bound
                            ' is evaluated once, and this loop only adds to existing forms, so the
                            ' count does not change during it.
                            For intCurrentSORCounter = 0 To objContract.GetIssuedForms().GetStatementOfReimbursementCount() - 1

                                ' Matching here uses the form's sequence number as text, not the
                                ' interim certificate number recorded in the first pass. For
                                ' example, sequence number 3 matches field text 3 but not 03.
                                If objContract.GetIssuedForms().GetStatementOfReimbursementAt(intCurrentSORCounter).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString() Then

                                    ' One new reimbursement line per matching form, built from the
                                    ' row's sub contract and four money columns.
                                    Dim objNewReimbursement As New ReimbursementType

                                    If Not ISDBNull(.Fields("Sub Contract")) Then
                                        objNewReimbursement.AddContractID(New Altova.Types.SchemaString(.Fields("Sub Contract").Value.ToString()))
                                    End If

                                    If Not ISDBNull(.Fields("Advance Payment")) Then
                                        ' IsNumeric screens each money value, so text that isn't a
                                        ' number leaves that amount out rather than failing the
                                        ' SchemaDecimal conversion.
                                        If IsNumeric(.Fields("Advance Payment").Value.ToString()) Then
                                            Dim objSubContractorAdvPayment As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorAdvPayment.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Advance Payment").Value.ToString()))
                                            objNewReimbursement.AddAdvancePayment(objSubContractorAdvPayment)

                                            ' CHANGED here 30 Dec 2005 as now Sub-Contractor Advance Payment field has been moved 
                                            ' to "Main" Sub-Contractor for JCT98 compliant contracts
                                            '(and in the Contract Conditions Section for JCT80 compliant)
                                            If objNewReimbursement.HasContractID Then
                                                ' When the sub contract is Main, compared without
                                                ' regard to case, the advance payment also becomes
                                                ' the main contractor advance payment in the
                                                ' contract conditions. Removing any existing value
                                                ' first keeps a single one, so the last Main row
                                                ' processed wins.
                                                If objNewReimbursement.GetContractID().ToString.ToLower() = "Main".ToLower() Then
                                                    If objContract.GetContractConditions().HasMainContractorAdvancePayment Then
                                                        objContract.GetContractConditions().RemoveMainContractorAdvancePayment()
                                                    End If
                                                    ' The same MonetaryValueType object that was added
                                                    ' to the reimbursement line above is passed here.
                                                    objContract.GetContractConditions().AddMainContractorAdvancePayment(objSubContractorAdvPayment)
                                                End If
                                            End If
                                        End If
                                    End If

                                    If Not ISDBNull(.Fields("Previously Certified")) Then
                                        If IsNumeric(.Fields("Previously Certified").Value.ToString()) Then
                                            Dim objSubContractorPrevReimb As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorPrevReimb.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previously Certified").Value.ToString()))
                                            objNewReimbursement.AddPreviousReimbursement(objSubContractorPrevReimb)
                                        End If
                                    End If

                                    If Not ISDBNull(.Fields("Reimbursement on this Certificate")) Then
                                        If IsNumeric(.Fields("Reimbursement on this Certificate").Value.ToString()) Then
                                            Dim objSubContractorThisCertReimb As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorThisCertReimb.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Reimbursement on this Certificate").Value.ToString()))
                                            objNewReimbursement.AddThisReimbursement(objSubContractorThisCertReimb)
                                        End If
                                    End If

                                    If Not ISDBNull(.Fields("Cumulative Reimbursement")) Then
                                        If IsNumeric(.Fields("Cumulative Reimbursement").Value.ToString()) Then
                                            Dim objSubContractorCumulativeReimb As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorCumulativeReimb.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Cumulative Reimbursement").Value.ToString()))
                                            objNewReimbursement.AddCumulativeReimbursement(objSubContractorCumulativeReimb)
                                        End If
                                    End If

                                    ' The line is attached to the form found by index in the
                                    ' issued forms list.
                                    objContract.GetIssuedForms().GetStatementOfReimbursementAt(intCurrentSORCounter).AddReimbursement(objNewReimbursement)

                                End If
                            Next

                            ' Same field mapping as the issued-forms loop, applied to draft forms;
                            ' one row can add lines to forms in both lists.
                            For intCurrentSORCounter = 0 To objContract.GetDraftForms().GetStatementOfReimbursementCount() - 1

                                If objContract.GetDraftForms().GetStatementOfReimbursementAt(intCurrentSORCounter).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString() Then

                                    Dim objNewReimbursement As New ReimbursementType

                                    If Not ISDBNull(.Fields("Sub Contract")) Then
                                        objNewReimbursement.AddContractID(New Altova.Types.SchemaString(.Fields("Sub Contract").Value.ToString()))
                                    End If

                                    If Not ISDBNull(.Fields("Advance Payment")) Then
                                        If IsNumeric(.Fields("Advance Payment").Value.ToString()) Then
                                            Dim objSubContractorAdvPayment As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorAdvPayment.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Advance Payment").Value.ToString()))
                                            objNewReimbursement.AddAdvancePayment(objSubContractorAdvPayment)

                                            ' CHANGED here 30 Dec 2005 as now Sub-Contractor Advance Payment field has been moved 
                                            ' to "Main" Sub-Contractor for JCT98 compliant contracts
                                            '(and in the Contract Conditions Section for JCT80 compliant)
                                            If objNewReimbursement.HasContractID Then
                                                If objNewReimbursement.GetContractID().ToString.ToLower() = "Main".ToLower() Then
                                                    If objContract.GetContractConditions().HasMainContractorAdvancePayment Then
                                                        objContract.GetContractConditions().RemoveMainContractorAdvancePayment()
                                                    End If
                                                    objContract.GetContractConditions().AddMainContractorAdvancePayment(objSubContractorAdvPayment)
                                                End If
                                            End If
                                        End If
                                    End If

                                    If Not ISDBNull(.Fields("Previously Certified")) Then
                                        If IsNumeric(.Fields("Previously Certified").Value.ToString()) Then
                                            Dim objSubContractorPrevReimb As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorPrevReimb.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Previously Certified").Value.ToString()))
                                            objNewReimbursement.AddPreviousReimbursement(objSubContractorPrevReimb)
                                        End If
                                    End If

                                    If Not ISDBNull(.Fields("Reimbursement on this Certificate")) Then
                                        If IsNumeric(.Fields("Reimbursement on this Certificate").Value.ToString()) Then
                                            Dim objSubContractorThisCertReimb As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorThisCertReimb.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Reimbursement on this Certificate").Value.ToString()))
                                            objNewReimbursement.AddThisReimbursement(objSubContractorThisCertReimb)
                                        End If
                                    End If

                                    If Not ISDBNull(.Fields("Cumulative Reimbursement")) Then
                                        If IsNumeric(.Fields("Cumulative Reimbursement").Value.ToString()) Then
                                            Dim objSubContractorCumulativeReimb As New MonetaryValueType ' with attribute "Currency"
                                            objSubContractorCumulativeReimb.AddAmount(New Altova.Types.SchemaDecimal(.Fields("Cumulative Reimbursement").Value.ToString()))
                                            objNewReimbursement.AddCumulativeReimbursement(objSubContractorCumulativeReimb)
                                        End If
                                    End If

                                    objContract.GetDraftForms().GetStatementOfReimbursementAt(intCurrentSORCounter).AddReimbursement(objNewReimbursement)

                                End If
                            Next

                        Catch ex As Exception
                        End Try

                        ' As in the first pass, the cursor advances even when the row failed.
                        .MoveNext()
                    End With ' end of With objRecordSet 
                End While

            End If

            ' Only the second recordset is open at this point; the first one was closed
            ' before the second query ran.
            If objRecordSet.State = ObjectStateEnum.adStateOpen Then
                objRecordSet.Close()
            End If
            objRecordSet = Nothing

        Catch ex As Exception
            ' Errors end the method silently. Only the open recordset is closed, and forms already
            ' added to the document stay there.
            If objRecordSet IsNot Nothing AndAlso objRecordSet.State = ObjectStateEnum.adStateOpen Then
                objRecordSet.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Looks for an interim certificate with the given number in the draft forms first, then in the
    ''' issued forms. Comparing the sequence number text with an Integer is numeric, so 03 matches
    ''' 3, unlike the text comparison in GetIsICIssued. Sequence number text that is not numeric
    ''' makes the comparison raise an error.
    ''' </summary>
    Friend Function HasICWithThisNumber(ByVal objContract As ContractType, ByVal intICNo As Integer) As Boolean

        Dim i As Integer

        ' NOTE: attributes can not use complex types (such as Reference) so we can not query on it !!!

        For i = 0 To objContract.GetDraftForms().GetInterimCertificateCount() - 1
            If objContract.GetDraftForms().GetInterimCertificateAt(i).GetSeqNumber().ToString() = intICNo Then
                Return True
            End If
        Next
        For i = 0 To objContract.GetIssuedForms().GetInterimCertificateCount() - 1
            If objContract.GetIssuedForms().GetInterimCertificateAt(i).GetSeqNumber().ToString() = intICNo Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' Reports whether a statement of retention in the draft or issued forms carries the given
    ''' interim certificate number. Each list is searched only if the contract has it, and each
    ''' search stops at its first hit. Either flag alone is enough to return True.
    ''' </summary>
    Friend Function HasStatementOfRetentionForThisIC(ByVal objContract As ContractType, ByVal intSORNo As Integer) As Boolean

        Dim i As Integer
        Dim bSORInIssuedForms As Boolean = False
        Dim bSORInDraftForms As Boolean = False

        ' loop thru' draft forms making sure that SORs  have a corresponding Interim certificate
        ' NOTE: attributes can not use complex types (such as Reference) so we can not query on it !!!
        '       The default is to work with DRAFT forms 
        If objContract.HasDraftForms Then

            For i = 0 To objContract.GetDraftForms().GetStatementOfRetentionCount() - 1
                ' Numeric comparison as in HasICWithThisNumber: interim certificate number text 3
                ' and 03 both match 3.
                If objContract.GetDraftForms().GetStatementOfRetentionAt(i).GetInterimCertNo().ToString() = intSORNo Then
                    bSORInDraftForms = True
                    Exit For
                End If
            Next

        End If
        If objContract.HasIssuedForms Then

            For i = 0 To objContract.GetIssuedForms().GetStatementOfRetentionCount() - 1
                If objContract.GetIssuedForms().GetStatementOfRetentionAt(i).GetInterimCertNo().ToString() = intSORNo Then
                    bSORInIssuedForms = True
                    Exit For
                End If
            Next

        End If


        Return (bSORInDraftForms Or bSORInIssuedForms)

    End Function

    ''' <summary>
    ''' Same search as HasStatementOfRetentionForThisIC but over statements of reimbursement. The
    ''' first pass uses it to choose between creating a form and only refreshing its issue date. It
    ''' is keyed on the interim certificate number added right after a form is built.
    ''' </summary>
    Friend Function HasStatementOfReimbursementForThisIC(ByVal objContract As ContractType, ByVal intSORNo As Integer) As Boolean

        Dim i As Integer
        Dim bSORInIssuedForms As Boolean = False
        Dim bSORInDraftForms As Boolean = False

        ' loop thru' draft forms making sure that SORs  have a corresponding Interim certificate
        ' NOTE: attributes can not use complex types (such as Reference) so we can not query on it !!!
        '       The default is to work with DRAFT forms 
        If objContract.HasDraftForms Then

            For i = 0 To objContract.GetDraftForms().GetStatementOfReimbursementCount() - 1
                ' A hit in the draft list already decides the result, but the issued list is still
                ' searched afterwards.
                If objContract.GetDraftForms().GetStatementOfReimbursementAt(i).GetInterimCertNo().ToString() = intSORNo Then
                    bSORInDraftForms = True
                    Exit For
                End If
            Next

        End If
        If objContract.HasIssuedForms Then

            For i = 0 To objContract.GetIssuedForms().GetStatementOfReimbursementCount() - 1
                If objContract.GetIssuedForms().GetStatementOfReimbursementAt(i).GetInterimCertNo().ToString() = intSORNo Then
                    bSORInIssuedForms = True
                    Exit For
                End If
            Next

        End If

        Return (bSORInDraftForms Or bSORInIssuedForms)

    End Function

    ''' <summary>
    ''' Searches only the issued interim certificates and skips any without a sequence number. It
    ''' compares the sequence number's value as text, so field text 3 matches but 03 does not.
    ''' Returns False when the contract has no issued forms.
    ''' </summary>
    Private Function GetIsICIssued(ByVal objContract As ContractType, ByVal strICNo As String) As Boolean

        Dim i As Integer

        If objContract.HasIssuedForms Then
            For i = 0 To objContract.GetIssuedForms().GetInterimCertificateCount() - 1
                ' AndAlso short-circuits, so GetSeqNumber is only called on certificates for which
                ' HasSeqNumber is True.
                If objContract.GetIssuedForms().GetInterimCertificateAt(i).HasSeqNumber AndAlso
                    objContract.GetIssuedForms().GetInterimCertificateAt(i).GetSeqNumber().Value.ToString() = strICNo Then
                    Return True
                End If
            Next
        End If

        Return False

    End Function


#End Region

End Module
