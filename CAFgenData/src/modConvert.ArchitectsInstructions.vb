' Loads a contract's architect's instructions (or contract administrator's instructions) from the
' practice database into the CaltaDor contract document. GetAllAIsForContract first reads the
' practice setting to pick the form name. It then turns each issued or draft instruction row into
' an ArchitectsInstructionType through BuildForm, and files it under the contract's issued or
' draft forms. After that, every instruction item row for the job is attached to the already-built
' instructions whose draft number matches the item's certificate number, so instructions must be
' loaded before their items. GetCorrectFormCode supplies the form code for each BuildForm call.
Imports System.Math
Imports System.Windows.Forms
Imports System.IO
Imports ADODB
Imports Altova.Types
Imports CaltaDor.Generic
Imports CAFProjectStore
Imports CAFgenData.modDatabase
Imports CAFgenData.modFile
Imports CAFgenConsts.modPublicValues

Partial Public Module modConvert

    'because we read these entries from the database as strings, the possiblity of mis-spleling them becomes very high
    'AND we get no error checking
    'declare constants for these entries in order to prevent program falures

    Friend Function GetCorrectFormCode(ByVal objContractCaltaDor As CaltaDor.CaltaDorType, _
                                       ByVal strFormName As String) As String
        'the form code may change according the form of contract type
        'this fucntion uses the form of contract to retrieve the correct form code fro the given form name

        Try
            Dim i As Integer
            Dim j As Integer
            Dim objSearchForm As CaltaDor.ContractFormType

            ' The outer loop looks for the first contract form entry whose form-of-contract type
            ' text equals that of the project's own contract. Only that entry's forms are searched
            ' for a title equal to strFormName, and the first match's code is returned. For
            ' example, with entries of types A and B and a contract of type B, only the forms
            ' under B are scanned.
            For i = 0 To objContractCaltaDor.GetContractFormCount - 1
                If objContractCaltaDor.GetContractFormAt(i).GetFormOfContractType.ToString = objContractCaltaDor.GetProject.GetContract.GetContractForm.GetFormOfContractType.ToString Then

                    objSearchForm = objContractCaltaDor.GetContractFormAt(i)
                    For j = 0 To objSearchForm.GetFormCount - 1
                        If objSearchForm.GetFormAt(j).GetFormTitle.ToString = strFormName Then

                            GetCorrectFormCode = objSearchForm.GetFormAt(j).GetFormCode.ToString
                            Exit Function

                        End If
                    Next j
                    ' The search stops at the first entry whose type matches. If that entry has no
                    ' form with the wanted title, no later entry with the same type is tried, and
                    ' the function falls through to return vbNullString.
                    Exit For

                End If
            Next i

            ' An empty result means no matching form was found. Any exception while walking the
            ' DOM also yields vbNullString, so callers cannot tell a lookup miss from a failure.
            GetCorrectFormCode = vbNullString
        Catch objException As Exception
            GetCorrectFormCode = vbNullString
        End Try
    End Function

    Friend Sub GetAllAIsForContract(ByVal objDBConn As clsDatabaseConnection, _
                                            ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)
        ' Both recordsets are declared outside the Try so the Finally block can still reach and
        ' close them if anything in the body throws.
        Dim rsListOfArchitectInstructions As Recordset = Nothing
        Dim rsListOfArchitectInstructionsItem As Recordset = Nothing
        Try
            Dim rsTempConnection As Recordset
            Dim rsInstructionDesc As Recordset = Nothing
            Dim objCurrentArchitectsInstruction As CaltaDor.ArchitectsInstructionType
            'get actual String for Architects Instruction
            Dim strFormNameArchitectInstruction As String
            Dim objCurrentContract As CaltaDor.ContractType
            Dim objIssuedForm As CaltaDor.FormLibType
            Dim objDraftForm As CaltaDor.FormLibType
            Dim i As Integer

            objCurrentContract = objCurrentContractDOM.GetProject.GetContract
            ' The default applies when the practice setting is DBNull. Only the exact text "2"
            ' switches to the contract administrator's name; any other value keeps the architect's
            ' name.
            strFormNameArchitectInstruction = STR_FORMNAME_ARCHITECTS_INSTRUCTION
            objIssuedForm = objCurrentContract.GetIssuedForms
            objDraftForm = objCurrentContract.GetDraftForms

            'check actual AI/CA -> contract => {'AI', 'CA', 2}
            rsTempConnection = objDBConn.Execute("SELECT [AI / CA] FROM [Practice Control File]", False)
            If Not ISDBNull(rsTempConnection(0)) Then
                If rsTempConnection(0).Value.ToString = "2" Then
                    strFormNameArchitectInstruction = STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION
                Else
                    strFormNameArchitectInstruction = STR_FORMNAME_ARCHITECTS_INSTRUCTION
                End If
            End If
            ' This setting recordset is closed straight away because only its first field of the
            ' current row is needed.
            If rsTempConnection.State = ADODB.ObjectStateEnum.adStateOpen Then rsTempConnection.Close()
            rsTempConnection = Nothing

            ' Any double quote in the job reference is doubled so the reference stays inside the
            ' double-quoted literal; for example, 12"A becomes 12""A. DISTINCT collapses the
            ' repeated AI rows produced by pairing each instruction with every qualifying Job
            ' Transactions row. The subquery always matches the architect's instruction
            ' description, whatever the AI/CA setting chose.
            rsListOfArchitectInstructions = objDBConn.Execute("SELECT DISTINCT  AI.* " & _
                                   "FROM [Job Transactions] JT, [Architects Instruction] AI " & _
                                   "WHERE AI.[Job Reference]  = """ & Replace(objCurrentContract.GetReference.ToString, """", """""") & """ AND " & _
                                   "JT.[Form Reference] IN " & _
                                      "(SELECT CFT.[Form Reference] " & _
                                       "FROM [CAFgen Form Types] CFT " & _
                                       "WHERE CFT.Description = """ & STR_FORMNAME_ARCHITECTS_INSTRUCTION & """)", False)

            ' Each row has its own Try with an empty Catch, so a row that fails to build is
            ' skipped and the loop carries on. MoveNext sits outside that Try, so the loop always
            ' advances and cannot stick on a bad row.
            While Not rsListOfArchitectInstructions.EOF
                Try
                    'so if the value of the record status is open
                    If Not ISDBNull(rsListOfArchitectInstructions("Status")) Then
                        ' Rows with a null status, or a status that is neither issued nor draft,
                        ' are ignored. Issued and draft rows differ only in the first flag passed
                        ' to BuildForm (True for issued, False for draft) and in which form list
                        ' receives the result.
                        If rsListOfArchitectInstructions("Status").Value.ToString = STR_ISSUED Then

                            objCurrentArchitectsInstruction = New CaltaDor.ArchitectsInstructionType()
                            ' A fresh instance is passed into BuildForm and then replaced by
                            ' whatever BuildForm returns. The form code is looked up again for
                            ' every row through GetCorrectFormCode.
                            objCurrentArchitectsInstruction = CType(BuildForm(rsListOfArchitectInstructions, _
                                                                              objCurrentContractDOM, _
                                                                              objCurrentContract, objCurrentArchitectsInstruction, _
                                                                                strFormNameArchitectInstruction, _
                                                                                GetCorrectFormCode(objCurrentContractDOM, strFormNameArchitectInstruction), _
                                                                                True, True), _
                                                                             CaltaDor.ArchitectsInstructionType)


                            ' BuildForm may return Nothing, in which case the row adds nothing.
                            ' The variable is cleared so the next row cannot pick up this
                            ' instance.
                            If objCurrentArchitectsInstruction IsNot Nothing Then objIssuedForm.AddArchitectsInstruction(objCurrentArchitectsInstruction)
                            objCurrentArchitectsInstruction = Nothing

                        ElseIf rsListOfArchitectInstructions("Status").Value.ToString = STR_DRAFT Then '' Architect instruction in draft

                            objCurrentArchitectsInstruction = New CaltaDor.ArchitectsInstructionType()
                            objCurrentArchitectsInstruction = CType(BuildForm(rsListOfArchitectInstructions, _
                                                                              objCurrentContractDOM, objCurrentContract, objCurrentArchitectsInstruction, strFormNameArchitectInstruction, _
                                                                              GetCorrectFormCode(objCurrentContractDOM, strFormNameArchitectInstruction), _
                                                                             False, True), _
                                                                             CaltaDor.ArchitectsInstructionType)


                            If objCurrentArchitectsInstruction IsNot Nothing Then objDraftForm.AddArchitectsInstruction(objCurrentArchitectsInstruction)
                            objCurrentArchitectsInstruction = Nothing
                        End If
                    End If
                Catch objException As Exception
                End Try

                rsListOfArchitectInstructions.MoveNext()
            End While

            ' All item rows for the job are read in one pass and matched in memory against the
            ' instructions built above. The job reference has its double quotes doubled in the
            ' same way as the instruction query.
            rsListOfArchitectInstructionsItem = objDBConn.Execute("SELECT DISTINCT AII.*  " & _
                                                                  "FROM [Architects Instruction Items] AII " & _
                                                                  "WHERE AII.[Job Reference]  = """ & Replace(objCurrentContract.GetReference.ToString, """", """""") & """ ", False)

            While Not rsListOfArchitectInstructionsItem.EOF
                Try

                    ' Each item row is compared with every issued instruction, and the match is
                    ' made on text: the instruction's draft number and the item's Certificate
                    ' Number must render identically. For example, "5" matches "5" but not "05".
                    ' An item can therefore be attached to several instructions, and it can land
                    ' in both the issued and the draft lists.
                    For i = 0 To objCurrentContract.GetIssuedForms().GetArchitectsInstructionCount - 1
                        If objCurrentContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetDraftNumber.ToString = rsListOfArchitectInstructionsItem("Certificate Number").Value.ToString Then

                            Dim objCurrentInstructionItemType As CaltaDor.InstructionItemType
                            'In case of hand writen AI items
                            Dim objCurrentItemType As New CaltaDor.ItemType
                            Dim objCurrentMonetaryValueType As CaltaDor.MonetaryValueType

                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Item number")) Then
                                objCurrentItemType.AddNumber(New SchemaString(rsListOfArchitectInstructionsItem("Item number").Value.ToString))
                            End If

                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Variation Type")) Then
                                objCurrentInstructionItemType = New CaltaDor.InstructionItemType( _
                                                                                            rsListOfArchitectInstructionsItem("Variation Type").Value.ToString)
                                objCurrentItemType.AddInstructionItemType(objCurrentInstructionItemType)
                            End If

                            ' The item text is fetched with its own query, keyed on job reference,
                            ' certificate number and item number. The job reference and item
                            ' number are single-quoted with embedded single quotes doubled, while
                            ' the certificate number is inserted without quotes, as a numeric
                            ' value. Only the first returned row's Item Text is used.
                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Item number")) Then

                                rsInstructionDesc = objDBConn.Execute("SELECT [Item Text] " & _
                                                       "From [Architects Instruction Items] " & _
                                                       "WHERE [Job Reference] = '" & Replace(objCurrentContract.GetReference.ToString, "'", "''") & _
                                                       "' AND [Certificate Number] = " & rsListOfArchitectInstructionsItem("Certificate Number").Value.ToString & _
                                                       " AND [Item Number] = '" & Replace(rsListOfArchitectInstructionsItem("Item Number").Value.ToString, "'", "''") & "' ", False)


                                objCurrentItemType.AddDesc(New SchemaString(rsInstructionDesc("Item Text").Value.ToString))
                            End If

                            ' rsInstructionDesc is closed and reset on every match. This means the
                            ' check only ever sees the recordset opened in this pass, and a row
                            ' without an item number does not close an earlier one twice.
                            If rsInstructionDesc IsNot Nothing AndAlso rsInstructionDesc.State = ADODB.ObjectStateEnum.adStateOpen Then
                                rsInstructionDesc.Close()
                            End If
                            rsInstructionDesc = Nothing

                            ' Only text that IsNumeric accepts becomes a decimal omission. For
                            ' example, "150.00" adds an omission of 150.00, while a non-numeric
                            ' value such as "n/a" adds no omission and raises no error.
                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Omit")) Then
                                If IsNumeric(rsListOfArchitectInstructionsItem("Omit").Value.ToString) Then
                                    objCurrentMonetaryValueType = New CaltaDor.MonetaryValueType
                                    objCurrentMonetaryValueType.AddAmount( _
                                    New SchemaDecimal(rsListOfArchitectInstructionsItem("Omit").Value.ToString))
                                    objCurrentItemType.AddOmission(objCurrentMonetaryValueType)
                                End If
                            End If

                            ' Additions follow the same rule as omissions. An item row can carry
                            ' both an omission and an addition, each wrapped in its own
                            ' MonetaryValueType.
                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Add")) Then
                                If IsNumeric(rsListOfArchitectInstructionsItem("Add").Value.ToString) Then
                                    objCurrentMonetaryValueType = New CaltaDor.MonetaryValueType
                                    objCurrentMonetaryValueType.AddAmount( _
                                    New SchemaDecimal(rsListOfArchitectInstructionsItem("Add").Value.ToString))
                                    objCurrentItemType.AddAddition(objCurrentMonetaryValueType)
                                End If
                            End If

                            objCurrentContract.GetIssuedForms().GetArchitectsInstructionAt(i).AddItems(objCurrentItemType)
                        End If
                    Next i

                    ' This block repeats the issued-form matching for draft instructions, field by
                    ' field. A change to how items are built must be made in both blocks to keep
                    ' issued and draft items consistent.
                    For i = 0 To objCurrentContract.GetDraftForms.GetArchitectsInstructionCount - 1
                        If objCurrentContract.GetDraftForms.GetArchitectsInstructionAt(i).GetDraftNumber.ToString = rsListOfArchitectInstructionsItem("Certificate Number").Value.ToString Then

                            Dim objCurrentInstructionItemType As CaltaDor.InstructionItemType
                            'In case of hand writen AI items
                            Dim objCurrentItemType As New CaltaDor.ItemType
                            Dim objCurrentMonetaryValueType As CaltaDor.MonetaryValueType

                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Item number")) Then
                                objCurrentItemType.AddNumber(New SchemaString(rsListOfArchitectInstructionsItem("Item number").Value.ToString))
                            End If

                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Variation Type")) Then
                                objCurrentInstructionItemType = New CaltaDor.InstructionItemType( _
                                                                                            rsListOfArchitectInstructionsItem("Variation Type").Value.ToString)
                                objCurrentItemType.AddInstructionItemType(objCurrentInstructionItemType)
                            End If

                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Item number")) Then

                                rsInstructionDesc = objDBConn.Execute("SELECT [Item Text] " & _
                                                       "From [Architects Instruction Items] " & _
                                                       "WHERE [Job Reference] = '" & Replace(objCurrentContract.GetReference.ToString, "'", "''") & _
                                                       "' AND [Certificate Number] = " & rsListOfArchitectInstructionsItem("Certificate Number").Value.ToString & _
                                                       " AND [Item Number] = '" & Replace(rsListOfArchitectInstructionsItem("Item Number").Value.ToString, "'", "''") & "' ", False)

                                objCurrentItemType.AddDesc(New SchemaString(rsInstructionDesc("Item Text").Value.ToString))

                            End If

                            If rsInstructionDesc IsNot Nothing AndAlso rsInstructionDesc.State = ADODB.ObjectStateEnum.adStateOpen Then
                                rsInstructionDesc.Close()
                            End If
                            rsInstructionDesc = Nothing


                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Omit")) Then
                                If IsNumeric(rsListOfArchitectInstructionsItem("Omit").Value.ToString) Then
                                    objCurrentMonetaryValueType = New CaltaDor.MonetaryValueType
                                    objCurrentMonetaryValueType.AddAmount( _
                                    New SchemaDecimal(rsListOfArchitectInstructionsItem("Omit").Value.ToString))
                                    objCurrentItemType.AddOmission(objCurrentMonetaryValueType)
                                End If
                            End If

                            If Not ISDBNull(rsListOfArchitectInstructionsItem("Add")) Then
                                If IsNumeric(rsListOfArchitectInstructionsItem("Add").Value.ToString) Then
                                    objCurrentMonetaryValueType = New CaltaDor.MonetaryValueType
                                    objCurrentMonetaryValueType.AddAmount( _
                                    New SchemaDecimal(rsListOfArchitectInstructionsItem("Add").Value.ToString))
                                    objCurrentItemType.AddAddition(objCurrentMonetaryValueType)
                                End If
                            End If

                            objCurrentContract.GetDraftForms().GetArchitectsInstructionAt(i).AddItems(objCurrentItemType)
                        End If
                    Next i

                Catch objException As Exception
                End Try
                ' As in the first loop, an error on one item row, including a failing description
                ' query, abandons only that row. The row may already have been attached to some
                ' instructions before the error.
                rsListOfArchitectInstructionsItem.MoveNext()
            End While

            ' Recordsets are closed on the normal path and then set to Nothing. This way the
            ' Finally checks see Nothing and do not try to close them a second time.
            If rsListOfArchitectInstructionsItem.State = ADODB.ObjectStateEnum.adStateOpen Then
                rsListOfArchitectInstructionsItem.Close()
            End If
            rsListOfArchitectInstructionsItem = Nothing

            If rsListOfArchitectInstructions.State = ADODB.ObjectStateEnum.adStateOpen Then
                rsListOfArchitectInstructions.Close()
            End If
            rsListOfArchitectInstructions = Nothing

        Catch objException As Exception
        Finally
            ' The Finally block covers the failure path. Because the outer Catch swallows every
            ' exception, callers receive the contract with whatever instructions and items were
            ' added before the failure, and no error is reported.
            If rsListOfArchitectInstructionsItem IsNot Nothing AndAlso rsListOfArchitectInstructionsItem.State = ADODB.ObjectStateEnum.adStateOpen Then
                rsListOfArchitectInstructionsItem.Close()
            End If
            If rsListOfArchitectInstructions IsNot Nothing AndAlso rsListOfArchitectInstructions.State = ADODB.ObjectStateEnum.adStateOpen Then
                rsListOfArchitectInstructions.Close()
            End If
        End Try
    End Sub
End Module
