' Builds converted form objects from one ADODB recordset row plus the contract's data, then gives
' them a distribution list. Both builder functions first compare the row's "Job Reference" with
' the contract's reference and return Nothing when they differ. On a match they add a descriptor
' with a new GUID reference, the dates, sequence or draft numbers, the parties and flags to the
' late-bound objForm, and return that same object. BuildForm then calls
' BuildDistributionListForForm, which reads the IsConvertedForm and IsIssued flags, so both must
' be set before it runs. GetHowManyForconvert supplies the copy count for each recipient.
Imports ADODB
Imports CaltaDor
Imports CAFgenConsts.modPublicValues


Partial Public Module modConvert

    ''' <summary>
    ''' Fills objForm for the reimbursement statement or record and returns that same object on a
    ''' match, or Nothing otherwise. objForm is late-bound, so any generated form type with these
    ''' Add methods is accepted, and with no As clause the function returns Object.
    ''' </summary>
    Friend Function BuildStatementOfReimbursement(ByVal rsResults As ADODB.Recordset, ByVal objContract As ContractType, ByVal objForm As Object, ByVal bIssued As Boolean)
        '********************************************************************
        '
        '   Routine:    BuildStatementOfReimbursement
        '
        '   Package:    modConvert
        '
        '   Desc:       Returns a filled DOM form
        '
        '********************************************************************
        Dim objFormDesc As CaltaDor.FormDescriptor
        Dim strFormCode As String
        Dim strFormTitle As String


        With rsResults
            ' A null Job Reference cannot be matched, so the result is Nothing, whereas BuildForm
            ' treats a null here as an empty string and still compares.
            If Not ISDBNull(.Fields("Job Reference")) Then
                If objContract.GetReference.ToString = .Fields("Job Reference").Value.ToString() Then
                    strFormCode = ""
                    strFormTitle = ""
                    ' The contract's form type picks the code and title: "JCT 98" gives the
                    ' statement, "IFC 98" gives the record, and any other type leaves both empty
                    ' while the descriptor is still added.
                    If objContract.GetContractForm.GetFormOfContractType.ToString = "JCT 98" Then
                        strFormCode = STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98
                        strFormTitle = STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT
                    ElseIf objContract.GetContractForm.GetFormOfContractType.ToString = "IFC 98" Then
                        strFormCode = STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98
                        strFormTitle = STR_FORMNAME_RECORD_OF_REIMBURSEMENT
                    End If
                    'Adds FormCode and FormRef
                    objFormDesc = New CaltaDor.FormDescriptor
                    objFormDesc.AddFormCode(New Altova.Types.SchemaString(strFormCode))
                    ' GetGuid is called once per build, so each form built gets its own reference.
                    objFormDesc.AddFormRef(New Altova.Types.SchemaString(GetGuid))
                    objFormDesc.AddFormTitle(New Altova.Types.SchemaString(strFormTitle))
                    objForm.addform(objFormDesc)
                    objFormDesc = Nothing

                    ' Issued forms take their date from the "IC.Issue Date" column and drafts take
                    ' it from "Date Created". When the column is null, the value goes through
                    ' AddDateOfIssue with an empty string instead.
                    If bIssued Then
                        ' Each field sits in its own Try with an empty Catch, so an exception on
                        ' one field, such as a missing column or a failed conversion, skips only
                        ' that field and the later fields are still filled.
                        Try
                            If Not ISDBNull(.Fields("IC.Issue Date")) Then
                                objForm.AddIssueDate(New Altova.Types.SchemaString(.Fields("IC.Issue Date").Value.ToString()))
                            Else
                                objForm.AddDateOfIssue(New Altova.Types.SchemaString(""))
                            End If
                        Catch Excep As Exception
                        End Try
                    Else
                        Try
                            If Not ISDBNull(.Fields("Date Created")) Then
                                objForm.AddIssueDate(New Altova.Types.SchemaString(.Fields("Date Created").Value.ToString()))
                            Else
                                objForm.AddDateOfIssue(New Altova.Types.SchemaString(""))
                            End If
                        Catch Excep As Exception
                        End Try
                    End If
                    ' Every form built here is flagged as converted; BuildDistributionListForForm
                    ' tests this flag before adding the issuer.
                    objForm.AddIsConvertedForm(New Altova.Types.SchemaBoolean(True))

                    Try
                        If Not ISDBNull(.Fields("Certificate Number")) Then
                            ' The SchemaLong is built from the field's text, so a certificate
                            ' number of 12 is passed as "12".
                            objForm.AddSeqNumber(New Altova.Types.SchemaLong(.Fields("Certificate Number").Value.ToString()))
                        Else
                            objForm.AddSeqNumber(New Altova.Types.SchemaLong(""))
                        End If
                    Catch Excep As Exception
                    End Try

                    Try
                        If objContract.HasIssuer Then
                            objForm.AddIssuedBy(New CaltaDor.ContactType(objContract.GetIssuer))
                        End If
                    Catch Excep As Exception
                    End Try

                    Try
                        If objContract.HasWorks Then
                            objForm.AddWorks(objContract.GetWorks)
                        End If
                    Catch Excep As Exception
                    End Try

                    ' Contractor, employer and contract date each have their own Try, so a failure
                    ' reading one still lets the other two be added.
                    Try
                        If objContract.HasContractConditions Then
                            If objContract.GetContractConditions.HasContractor Then
                                objForm.AddContractor(objContract.GetContractConditions.GetContractor)
                            End If
                        End If
                    Catch Excep As Exception
                    End Try

                    Try
                        If objContract.HasContractConditions Then
                            If objContract.GetContractConditions.HasEmployer Then
                                objForm.AddEmployer(objContract.GetContractConditions.GetEmployer)
                            End If
                        End If
                    Catch Excep As Exception
                    End Try

                    Try
                        If objContract.HasContractConditions Then
                            If objContract.GetContractConditions.HasDated Then
                                objForm.AddContractDated(objContract.GetContractConditions.GetDated)
                            End If
                        End If
                    Catch Excep As Exception
                    End Try

                    Try
                        If Not ISDBNull(.Fields("Job Reference")) Then
                            objForm.AddContractReference(New Altova.Types.SchemaString(.Fields("Job Reference").Value.ToString()))
                        Else
                            objForm.AddContractReference(New Altova.Types.SchemaString(""))
                        End If
                    Catch Excep As Exception
                    End Try

                    Try
                        If Not ISDBNull(.Fields("Date Created")) Then
                            objForm.AddDateCreated(New Altova.Types.SchemaString(.Fields("Date Created").Value.ToString()))
                        Else
                            objForm.AddDateCreated(New Altova.Types.SchemaString(""))
                        End If
                    Catch Excep As Exception
                    End Try

                    ' No distribution list is built in this function, unlike BuildForm.
                    objForm.AddIsIssued(New Altova.Types.SchemaBoolean(bIssued))
                    BuildStatementOfReimbursement = objForm
                Else
                    BuildStatementOfReimbursement = Nothing
                End If
            Else
                BuildStatementOfReimbursement = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' General form builder where the caller supplies the title and code, and bDraftKey chooses
    ''' between a draft number and a sequence number. Only the two date steps are wrapped in Try, so
    ''' an exception from the number, party, reference or distribution steps reaches the caller.
    ''' </summary>
    Friend Function BuildForm(ByVal rsResults As ADODB.Recordset, ByVal objContractDOM As CaltaDor.CaltaDorType, ByVal objContract As ContractType, ByVal objForm As Object, ByVal strFormTitle As String, ByVal strFormCode As String, ByVal bIssued As Boolean, Optional ByVal bDraftKey As Boolean = False)
        '********************************************************************
        '
        '   Routine:    BuildForm
        '
        '   Package:    modConvert
        '
        '   Desc:       Returns a filled DOM form
        '
        '********************************************************************
        Dim objFormDesc As CaltaDor.FormDescriptor

        Dim strReference As String

        With rsResults
            ' A null Job Reference becomes an empty string, so the match then depends only on
            ' whether the contract's reference text is also empty.
            If Not ISDBNull(.Fields("Job Reference")) Then
                strReference = .Fields("Job Reference").Value.ToString()
            Else
                strReference = ""
            End If
            If objContract.GetReference.ToString = strReference Then

                objFormDesc = New CaltaDor.FormDescriptor
                objFormDesc.AddFormRef(New Altova.Types.SchemaString(GetGuid))
                objFormDesc.AddFormCode(New Altova.Types.SchemaString(strFormCode))
                objFormDesc.AddFormTitle(New Altova.Types.SchemaString(strFormTitle))
                objForm.addform(objFormDesc)
                objFormDesc = Nothing

                If bIssued Then
                    Try
                        ' The issued branch here reads the "Issue Date" column, not "IC.Issue
                        ' Date" as the reimbursement builder does.
                        If Not ISDBNull(.Fields("Issue Date")) Then
                            objForm.AddIssueDate(New Altova.Types.SchemaString(.Fields("Issue Date").Value.ToString()))
                        Else
                            objForm.AddDateOfIssue(New Altova.Types.SchemaString(""))
                        End If
                    Catch Excep As Exception
                    End Try
                Else
                    Try
                        If Not ISDBNull(.Fields("Date Created")) Then
                            objForm.AddIssueDate(New Altova.Types.SchemaString(.Fields("Date Created").Value.ToString()))
                        Else
                            objForm.AddDateOfIssue(New Altova.Types.SchemaString(""))
                        End If
                    Catch Excep As Exception
                    End Try
                End If

                objForm.AddIsConvertedForm(New Altova.Types.SchemaBoolean(True))

                ' Worked example with Certificate Number 7: draft key and issued gives draft 7 and
                ' sequence 7; draft key and not issued gives draft 7 only; no draft key gives
                ' sequence 7 only, whatever bIssued is.
                If bDraftKey Then
                    If bIssued Then
                        If Not ISDBNull(.Fields("Certificate Number")) Then
                            objForm.AddDraftNumber(New Altova.Types.SchemaLong(.Fields("Certificate Number").Value.ToString()))
                            objForm.AddSeqNumber(New Altova.Types.SchemaLong(.Fields("Certificate Number").Value.ToString()))
                        Else
                            objForm.AddDraftNumber(New Altova.Types.SchemaLong(""))
                            objForm.AddSeqNumber(New Altova.Types.SchemaLong(""))
                        End If
                    Else
                        If Not ISDBNull(.Fields("Certificate Number")) Then
                            objForm.AddDraftNumber(New Altova.Types.SchemaLong(.Fields("Certificate Number").Value.ToString()))
                        Else
                            objForm.AddDraftNumber(New Altova.Types.SchemaLong(""))
                        End If
                    End If
                Else
                    If Not ISDBNull(.Fields("Certificate Number")) Then
                        objForm.AddSeqNumber(New Altova.Types.SchemaLong(.Fields("Certificate Number").Value.ToString()))
                    Else
                        objForm.AddSeqNumber(New Altova.Types.SchemaLong(""))
                    End If
                End If

                ' Parties are copied straight from the contract; each is added only when its Has
                ' check is true, so a missing party leaves that element out rather than empty.
                If objContract.HasIssuer Then
                    objForm.AddIssuedBy(New CaltaDor.ContactType(objContract.GetIssuer))
                End If

                If objContract.HasWorks Then
                    objForm.AddWorks(objContract.GetWorks)
                End If

                If objContract.HasContractConditions Then
                    If objContract.GetContractConditions.HasContractor Then
                        objForm.AddContractor(objContract.GetContractConditions.GetContractor)
                    End If
                End If

                If objContract.HasContractConditions Then
                    If objContract.GetContractConditions.HasEmployer Then
                        objForm.AddEmployer(objContract.GetContractConditions.GetEmployer)
                    End If
                End If

                If objContract.HasContractConditions Then
                    If objContract.GetContractConditions.HasDated Then
                        objForm.AddContractDated(objContract.GetContractConditions.GetDated)
                    End If
                End If

                If Not ISDBNull(.Fields("Job Reference")) Then
                    objForm.AddContractReference(New Altova.Types.SchemaString(.Fields("Job Reference").Value.ToString()))
                Else
                    objForm.AddContractReference(New Altova.Types.SchemaString(""))
                End If


                If Not ISDBNull(.Fields("Date Created")) Then
                    objForm.AddDateCreated(New Altova.Types.SchemaString(.Fields("Date Created").Value.ToString()))
                Else
                    objForm.AddDateCreated(New Altova.Types.SchemaString(""))
                End If

                ' IsIssued has to be set before the next call, because the distribution list adds
                ' the issuer only when this flag and IsConvertedForm are both true.
                objForm.AddIsIssued(New Altova.Types.SchemaBoolean(bIssued))

                Call BuildDistributionListForForm(objContractDOM, objForm)

                BuildForm = objForm
            Else
                BuildForm = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' Appends issued-to entries to objForm: one for each team member whose company role passes
    ''' IsRoleJobCritical, in team order, then one for the contract issuer on converted, issued
    ''' forms. Every entry is marked to send, with its copy count from GetHowManyForconvert for that
    ''' role and the form's code.
    ''' </summary>
    Friend Sub BuildDistributionListForForm(ByVal objContractDOM As CaltaDor.CaltaDorType, ByVal objForm As Object)
        Dim objIssued As IssuedToType
        Dim i As Integer
        Dim strRole As String
        ' The upper bound is evaluated once when the For loop starts, and with zero team members
        ' the body never runs.
        For i = 0 To objContractDOM.GetProject.GetContract.GetJobTeam.GetTeamMemberCount - 1
            strRole = objContractDOM.GetProject.GetContract.GetJobTeam.GetTeamMemberAt(i).GetCompanyRole.ToString
            If IsRoleJobCritical(strRole) Then
                objIssued = New IssuedToType
                objIssued.AddCompany(objContractDOM.GetProject.GetContract.GetJobTeam.GetTeamMemberAt(i))
                ' The copy count depends on both the member's role and the form code already set
                ' on objForm, so the descriptor must be added before this sub is called.
                objIssued.AddHowMany(New Altova.Types.SchemaLong(CLng(GetHowManyForconvert(objContractDOM, strRole, objForm))))
                objIssued.AddIsSend(New Altova.Types.SchemaBoolean(True))
                objForm.addissuedTo(objIssued)
            End If
        Next
        ' Has is checked before Get so that neither value is read when it is absent, and AndAlso
        ' stops at the first false test.
        If objForm.HasIsConvertedForm = True AndAlso objForm.HasIsIssued = True Then
            If objForm.GetIsConvertedForm.Value = True AndAlso objForm.GetIsIssued.Value = True Then
                objIssued = New IssuedToType
                ' The issuer is added without checking the team entries, so a company that is both
                ' issuer and job-critical team member gets two entries.
                objIssued.AddCompany(objContractDOM.GetProject.GetContract.GetIssuer)
                objIssued.AddHowMany(New Altova.Types.SchemaLong(CLng(GetHowManyForconvert(objContractDOM, objContractDOM.GetProject.GetContract.GetIssuer.GetCompanyRole.ToString, objForm))))
                objIssued.AddIsSend(New Altova.Types.SchemaBoolean(True))
                objForm.addissuedTo(objIssued)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Scans the DOM's role-form table for the first entry whose role equals strRole, then that
    ''' entry's forms for the first whose code equals objForm's form code, and returns its HowMany.
    ''' For example, a matching form with HowMany "3" gives 3. If any step throws, the Catch falls
    ''' through and the Integer default of 0 is returned.
    ''' </summary>
    Friend Function GetHowManyForconvert(ByVal objContractDOM As CaltaDor.CaltaDorType, ByVal strRole As String, ByVal objForm As Object) As Integer
        Try
            Dim iCount As Integer
            Dim iCount2 As Integer
            For iCount = 0 To objContractDOM.GetRoleFormCount - 1
                ' Only the first matching form in a matching role returns; a role that matches but
                ' lacks the form lets the scan go on to later role entries.
                If objContractDOM.GetRoleFormAt(iCount).GetRole.ToString = strRole Then
                    For iCount2 = 0 To objContractDOM.GetRoleFormAt(iCount).GetFormCount - 1
                        If objContractDOM.GetRoleFormAt(iCount).GetFormAt(iCount2).GetFormCode.ToString = objForm.getform.getformcode.ToString Then
                            ' CInt converts the HowMany text, so non-numeric text throws and ends
                            ' in the Catch.
                            Return CInt(objContractDOM.GetRoleFormAt(iCount).GetFormAt(iCount2).GetHowMany.ToString)
                        End If
                    Next
                End If
            Next
            ' When the role or the form code is not listed, one copy is assumed.
            Return 1
        Catch Excep As Exception
        End Try
    End Function
End Module
