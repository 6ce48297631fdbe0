' Moves statements of reimbursement and retention between a contract's draft and issued form sets,
' and rewrites the issue date on the statement whose interim certificate number matches a given
' number. Each routine scans the draft set first and then the issued set. In each set it acts only
' on the first match and stops there. The status routines reset the IsIssued flag before moving a
' statement, so the flag agrees with the set the statement lands in. Errors are rethrown
' unchanged, and two small structures hold listing strings.
Imports CAFgenConsts.modXML
Imports CAFProjectStore
Imports CaltaDor
Imports CAFgenConsts
Imports Altova.Types

Partial Public Module modConvert

    ''' <summary>
    ''' Puts the statement of reimbursement for intICCertNo into the set named by strLatestStatus.
    ''' In the draft pass, a match stays put when the status is STR_DRAFT; otherwise it is marked
    ''' issued and moved to the issued set. In the issued pass, a match stays put when the status is
    ''' STR_ISSUED; otherwise it is marked not issued and moved to the drafts. If there is no match,
    ''' or a set is absent, that pass does nothing.
    ''' </summary>
    Private Sub CAFgenSpecialSetLatestIssuedDraftStatusForSOReim(ByVal objContract As ContractType, ByVal intICCertNo As Integer, _
                                                                ByVal strLatestStatus As String)


        Dim iInc As Integer
        Dim oSOReim As StatementOfReimbursementType

        Try
            If objContract.HasDraftForms Then
                For iInc = 0 To objContract.GetDraftForms.GetStatementOfReimbursementCount - 1
                    ' Certificate numbers are compared as numbers, so "3" and "3.0" both match
                    ' 3. A value CDbl cannot convert throws, and the Catch passes it on to the
                    ' caller, so the later steps and the other set are not processed.
                    If CDbl(objContract.GetDraftForms.GetStatementOfReimbursementAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        If strLatestStatus = STR_DRAFT Then
                            Exit For
                        Else
                            oSOReim = objContract.GetDraftForms.GetStatementOfReimbursementAt(iInc)
                            ' Removing any existing flag first means the statement carries only
                            ' the new value, not the old one alongside it.
                            If oSOReim.HasIsIssued Then oSOReim.RemoveIsIssued()
                            oSOReim.AddIsIssued(New Altova.Types.SchemaBoolean(True))
                            objContract.GetIssuedForms.AddStatementOfReimbursement(oSOReim)
                            ' Removing at iInc shifts the later entries down, and the For bound
                            ' was fixed when the loop started. The Exit For that follows keeps the
                            ' loop from skipping an entry or indexing past the new end.
                            objContract.GetDraftForms.RemoveStatementOfReimbursementAt(iInc)
                            Exit For
                        End If

                    End If
                Next
            End If

            ' This pass runs after the draft pass. With STR_ISSUED, a statement just moved here is
            ' matched and left where it is. With a status equal to neither constant, the draft
            ' match is moved to issued and then the first issued match is sent back to the drafts.
            If objContract.HasIssuedForms Then
                For iInc = 0 To objContract.GetIssuedForms.GetStatementOfReimbursementCount - 1
                    If CDbl(objContract.GetIssuedForms.GetStatementOfReimbursementAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        If strLatestStatus = STR_ISSUED Then
                            Exit For
                        Else
                            oSOReim = objContract.GetIssuedForms.GetStatementOfReimbursementAt(iInc)
                            If oSOReim.HasIsIssued Then oSOReim.RemoveIsIssued()
                            oSOReim.AddIsIssued(New Altova.Types.SchemaBoolean(False))
                            objContract.GetDraftForms.AddStatementOfReimbursement(oSOReim)
                            objContract.GetIssuedForms.RemoveStatementOfReimbursementAt(iInc)
                            Exit For
                        End If

                    End If
                Next
            End If
        Catch ex As Exception
            ' A bare Throw rethrows the same exception with its original stack trace. Changes made
            ' before the failure stay in place.
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Writes strNewIssueDate onto the statement of retention for intICCertNo in both the draft and
    ''' issued sets, if either set holds a match. Only the first match in each set is changed. The
    ''' set a statement belongs to and its IsIssued flag are not touched.
    ''' </summary>
    Private Sub CAFgenSpecialUpdateIssueDateOnSORet(ByVal objContract As ContractType, ByVal intICCertNo As Integer, _
                                                    ByVal strNewIssueDate As String)
        Dim iInc As Integer
        Try
            'Set DRAFT Issue Date if applicable
            If objContract.HasDraftForms Then
                For iInc = 0 To objContract.GetDraftForms.GetStatementOfRetentionCount - 1
                    If CDbl(objContract.GetDraftForms.GetStatementOfRetentionAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        ' Removing and then adding replaces the date rather than adding a second
                        ' one. The string is stored exactly as given, with no date parsing or
                        ' format check.
                        If objContract.GetDraftForms.GetStatementOfRetentionAt(iInc).HasIssueDate Then
                            objContract.GetDraftForms.GetStatementOfRetentionAt(iInc).RemoveIssueDate()
                        End If
                        objContract.GetDraftForms.GetStatementOfRetentionAt(iInc).AddIssueDate(New Altova.Types.SchemaString(strNewIssueDate))
                        Exit For
                    End If
                Next
            End If
            'Set ISSUED Issue Date if applicable
            If objContract.HasIssuedForms Then
                For iInc = 0 To objContract.GetIssuedForms.GetStatementOfRetentionCount - 1
                    ' The issued set is searched on its own, so one call can date a match in each
                    ' set, one in drafts and one in issued.
                    If CDbl(objContract.GetIssuedForms.GetStatementOfRetentionAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        If objContract.GetIssuedForms.GetStatementOfRetentionAt(iInc).HasIssueDate Then
                            objContract.GetIssuedForms.GetStatementOfRetentionAt(iInc).RemoveIssueDate()
                        End If
                        objContract.GetIssuedForms.GetStatementOfRetentionAt(iInc).AddIssueDate(New Altova.Types.SchemaString(strNewIssueDate))
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Does for statements of reimbursement what the retention issue-date routine does: a
    ''' first-match-per-set replacement of the issue date, with no change to status or set.
    ''' </summary>
    Private Sub CAFgenSpecialUpdateIssueDateOnSOReim(ByVal objContract As ContractType, ByVal intICCertNo As Integer, _
                                                     ByVal strNewIssueDate As String)
        Dim iInc As Integer
        Try
            'Set DRAFT Issue Date if applicable
            If objContract.HasDraftForms Then
                For iInc = 0 To objContract.GetDraftForms.GetStatementOfReimbursementCount - 1
                    If CDbl(objContract.GetDraftForms.GetStatementOfReimbursementAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        If objContract.GetDraftForms.GetStatementOfReimbursementAt(iInc).HasIssueDate Then
                            objContract.GetDraftForms.GetStatementOfReimbursementAt(iInc).RemoveIssueDate()
                        End If
                        objContract.GetDraftForms.GetStatementOfReimbursementAt(iInc).AddIssueDate(New Altova.Types.SchemaString(strNewIssueDate))
                        Exit For
                    End If
                Next
            End If
            'Set ISSUED Issue Date if applicable
            If objContract.HasIssuedForms Then
                For iInc = 0 To objContract.GetIssuedForms.GetStatementOfReimbursementCount - 1
                    If CDbl(objContract.GetIssuedForms.GetStatementOfReimbursementAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        If objContract.GetIssuedForms.GetStatementOfReimbursementAt(iInc).HasIssueDate Then
                            objContract.GetIssuedForms.GetStatementOfReimbursementAt(iInc).RemoveIssueDate()
                        End If

                        ' The same remove-then-add replacement as the draft pass. The date string
                        ' is again stored unchanged.
                        objContract.GetIssuedForms.GetStatementOfReimbursementAt(iInc).AddIssueDate(New Altova.Types.SchemaString(strNewIssueDate))
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Counterpart of the reimbursement status routine for statements of retention. It uses the
    ''' same draft-then-issued order and the same outcomes for STR_DRAFT, STR_ISSUED and any other
    ''' value.
    ''' </summary>
    Private Sub CAFgenSpecialSetLatestIssuedDraftStatusForSORet(ByVal objContract As ContractType, ByVal intICCertNo As Integer, _
                                                               ByVal strLatestStatus As String)


        Dim iInc As Integer
        Dim oSORet As StatementOfRetentionType

        Try
            If objContract.HasDraftForms Then
                For iInc = 0 To objContract.GetDraftForms.GetStatementOfRetentionCount - 1
                    If CDbl(objContract.GetDraftForms.GetStatementOfRetentionAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        If strLatestStatus = STR_DRAFT Then
                            Exit For
                        Else
                            oSORet = objContract.GetDraftForms.GetStatementOfRetentionAt(iInc)
                            If oSORet.HasIsIssued Then oSORet.RemoveIsIssued()
                            oSORet.AddIsIssued(New Altova.Types.SchemaBoolean(True))
                            ' The statement is added to the issued set before it is removed from
                            ' the drafts. The loop then exits at once, because the draft list has
                            ' shifted and no longer matches the loop bound.
                            objContract.GetIssuedForms.AddStatementOfRetention(oSORet)
                            objContract.GetDraftForms.RemoveStatementOfRetentionAt(iInc)
                            Exit For
                        End If

                    End If
                Next
            End If

            If objContract.HasIssuedForms Then
                For iInc = 0 To objContract.GetIssuedForms.GetStatementOfRetentionCount - 1
                    If CDbl(objContract.GetIssuedForms.GetStatementOfRetentionAt(iInc).GetInterimCertNo.ToString) = intICCertNo Then
                        If strLatestStatus = STR_ISSUED Then
                            Exit For
                        Else
                            oSORet = objContract.GetIssuedForms.GetStatementOfRetentionAt(iInc)
                            If oSORet.HasIsIssued Then oSORet.RemoveIsIssued()
                            ' Resetting the flag to False before the move keeps a statement in the
                            ' draft set from still reading as issued.
                            oSORet.AddIsIssued(New Altova.Types.SchemaBoolean(False))
                            objContract.GetDraftForms.AddStatementOfRetention(oSORet)
                            objContract.GetIssuedForms.RemoveStatementOfRetentionAt(iInc)
                            Exit For
                        End If

                    End If
                Next
            End If
        Catch ex As Exception
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' Holds a job's reference and title as plain strings, with no behaviour of its own.
    ''' </summary>
    Public Structure OldDBJobListing
        Public Reference As String
        Public Title As String
    End Structure

    ''' <summary>
    ''' Holds a single company name string.
    ''' </summary>
    Public Structure OldDBCompanyListing
        Public CompanyName As String
    End Structure

End Module
