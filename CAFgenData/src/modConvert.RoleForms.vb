' Reads role and form records from the database through clsDatabaseConnection and copies them into
' a CaltaDorType tree. GetAllRoleForms runs two queries in order: the first creates one
' RoleFormType per row, tagged with its role text, and the second attaches FormDescriptor entries
' to every role form whose role appears in that row's role columns. GetAllForms runs a separate
' query and adds each row as a FormDescriptor directly on the CaltaDorType, with no role attached.
' Both build a descriptor the same way, joining two columns into the form code, taking the
' reference from GetGuid and the title from the description column. Errors inside a single row are
' swallowed so the row is skipped, while a query failure closes the recordset and is rethrown.
Option Strict Off
Option Explicit On

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports Altova.Types

Partial Public Module modConvert




    ''' <summary>
    ''' Builds the role forms first and then places forms under them, so the second pass only ever
    ''' sees role forms that already exist in objCaltaDor; forms are placed purely by matching role
    ''' text.
    ''' </summary>
    Friend Sub GetAllRoleForms(ByVal objDBConn As clsDatabaseConnection, ByVal objCaltaDor As CaltaDorType)

        ' Any failure outside the per-row Try blocks, such as a failed query, ends the method
        ' and is passed on to the caller once the recordset is closed.
        Dim objRS As ADODB.Recordset = Nothing
        Try
            Dim intLoopIndex1 As Integer
            Dim objRoleForm As RoleFormType

            ' First pass: one RoleFormType per row of the roles query.
            objRS = objDBConn.Execute(STR_SQL_CONVERT_GET_ROLES, False)

            Do While Not objRS.EOF
                With objRS
                    objRoleForm = New RoleFormType
                    ' The role form is added before its role is read, so a row whose Company Type
                    ' read throws still leaves a role form in objCaltaDor with no Role added.
                    objCaltaDor.AddRoleForm(objRoleForm)
                    Try
                        If .Fields("Company Type") IsNot Nothing Then
                            objRoleForm.AddRole(New Role(.Fields("Company Type").Value.ToString))
                        Else
                            objRoleForm.AddRole(New Role(""))
                        End If
                    Catch ex As Exception
                    End Try
                    ' Outside the Try, so a row that throws still advances the recordset and the
                    ' loop cannot stall on it.
                    .MoveNext()
                End With
            Loop

            ' Closed before objRS is reused for the second query; only an open recordset is
            ' closed.
            If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
            objRS = Nothing
            objRoleForm = Nothing

            Dim objForm As FormDescriptor

            ' Second pass: each row describes one form and names, in the columns Original,
            ' Duplicate and Copy 1 to Copy 6, the roles that should receive it.
            objRS = objDBConn.Execute(STR_SQL_CONVERT_GET_ROLEFORMS, False)

            Do While Not objRS.EOF
                With objRS
                    ' Every role form in objCaltaDor is checked against the row, including any
                    ' added before this method was called.
                    For intLoopIndex1 = 0 To objCaltaDor.GetRoleFormCount - 1

                        ' Each role column has its own Try, so an unreadable column or role skips
                        ' only that one comparison and the other columns are still checked.
                        Try
                            ' Plain string equality on the role text. Example: a row with Original
                            ' and Copy 2 both equal to one role adds two separate FormDescriptors
                            ' to that role form, each from its own GetGuid call.
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Original").Value.ToString Then
                                objForm = New FormDescriptor
                                ' The code is the two columns joined by one space, so Contract
                                ' Form A with Form Reference 12 gives A 12.
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                ' GetGuid is called once per match, so the same row attached to
                                ' several role forms gets its own reference value in each.
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                ' Forms are appended in recordset order and, within one row, in
                                ' column order Original, Duplicate, Copy 1 to Copy 6.
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            ' The following six blocks repeat the Original block with only the
                            ' compared column changed, so any change to how a form is built has to
                            ' be made in all seven.
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Duplicate").Value.ToString Then
                                objForm = New FormDescriptor
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Copy 1").Value.ToString Then
                                objForm = New FormDescriptor
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Copy 2").Value.ToString Then
                                objForm = New FormDescriptor
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Copy 3").Value.ToString Then
                                objForm = New FormDescriptor
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Copy 4").Value.ToString Then
                                objForm = New FormDescriptor
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                        Try
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Copy 5").Value.ToString Then
                                objForm = New FormDescriptor
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                        ' Last role column; after this block the row has been checked against this
                        ' role form.
                        Try
                            If objCaltaDor.GetRoleFormAt(intLoopIndex1).GetRole.ToString = .Fields("Copy 6").Value.ToString Then
                                objForm = New FormDescriptor
                                objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                                objForm.AddFormRef(New SchemaString(GetGuid))
                                If .Fields("Description") IsNot Nothing Then
                                    objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                                Else
                                    objForm.AddFormTitle(New SchemaString(""))
                                End If
                                objCaltaDor.GetRoleFormAt(intLoopIndex1).AddForm(objForm)
                            End If
                        Catch ex As Exception
                        End Try

                    Next
                    ' Moved only after every role form has been compared with the current row.
                    .MoveNext()
                End With
            Loop

            If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
            objRS = Nothing
            ' Both recordset and form variables are cleared once the second pass is done, leaving
            ' objCaltaDor as the only holder of the built objects.
            objForm = Nothing

        Catch ex As Exception
            ' objRS is still Nothing if the first Execute threw, hence the Nothing check before
            ' testing its state.
            If objRS IsNot Nothing AndAlso objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
            'pass the error on to the caller
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Adds one FormDescriptor per row of the all-forms query directly on objCaltaDor, built
    ''' exactly as in GetAllRoleForms but independent of any role.
    ''' </summary>
    Friend Sub GetAllForms(ByVal objDBConn As clsDatabaseConnection, ByVal objCaltaDor As CaltaDorType)

        Dim objRS As ADODB.Recordset = Nothing
        Try
            ' Unlike GetAllRoleForms this reads a single query, so it needs no role forms to exist
            ' and can run before or after it.
            objRS = objDBConn.Execute(STR_SQL_CONVERT_GET_ALLFORMS, False)

            Do While Not objRS.EOF
                Dim objForm As FormDescriptor

                With objRS
                    objForm = New FormDescriptor

                    ' A row that throws while being built is skipped whole: AddForm is the last
                    ' step, so no partly filled descriptor reaches objCaltaDor.
                    Try
                        objForm = New FormDescriptor
                        ' Same code format as the role forms, the two columns joined by one space.
                        objForm.AddFormCode(New SchemaString(.Fields("Contract Form").Value.ToString & " " & .Fields("Form Reference").Value.ToString))
                        objForm.AddFormRef(New SchemaString(GetGuid))
                        If .Fields("Description") IsNot Nothing Then
                            objForm.AddFormTitle(New SchemaString(.Fields("Description").Value.ToString))
                        Else
                            objForm.AddFormTitle(New SchemaString(""))
                        End If
                        ' Added to the top-level form list of objCaltaDor, not to any role form.
                        objCaltaDor.AddForm(objForm)
                    Catch ex As Exception
                    End Try

                    ' Kept outside the Try so a failing row still advances the recordset.
                    .MoveNext()
                End With
            Loop

            ' Closed only if still open, then released so nothing holds the recordset after the
            ' method returns.
            If objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
            objRS = Nothing

        Catch ex As Exception
            ' Same cleanup as GetAllRoleForms: close only an open recordset, then rethrow the
            ' original exception unchanged.
            If objRS IsNot Nothing AndAlso objRS.State = ADODB.ObjectStateEnum.adStateOpen Then objRS.Close()
            'pass the error on to the caller
            Throw
        End Try

    End Sub

End Module
