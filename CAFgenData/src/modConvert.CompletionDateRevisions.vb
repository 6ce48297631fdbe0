' Loads completion date revisions and extensions of time for one contract from the database into
' the issued and draft form libraries of a CaltaDor document. Each method runs one query keyed by
' the contract reference and then makes two passes over its recordset. The first pass builds a
' form for each row through BuildForm and files it by the row's Status. The second pass rewinds
' and copies section, date and note columns onto each form whose sequence number equals the row's
' Certificate Number, so it can only enrich forms the first pass has already added. Both kinds of
' record are stored as revision to completion date entries, so they share the same two
' collections.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Linq

Imports CAFgenConsts

Partial Public Module modConvert

    ''' <summary>
    ''' This method gets all the Revision to Completition Date Registrations and populates it into a CaltaDor.
    ''' </summary>
    Friend Sub GetAllRevisionToCompletionDateForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

        ' This works in two passes over one recordset. The first pass builds a form for each
        ' issued or draft row and adds it to the matching library. The second rewinds and copies
        ' section, completion dates, notes and B choice flags onto the forms whose sequence number
        ' equals the row's Certificate Number. An exception outside a single row ends the load
        ' and is passed on to the caller once the recordset is closed.
        Dim objRecordset As ADODB.Recordset = Nothing
        ' The recordset is declared outside the Try so that the Catch below can still close it
        ' when the query or a later step throws.
        Try
            Dim objRevisionToCompletionDate As CaltaDor.RevisionToCompletionDateType
            Dim objIssuedForms As CaltaDor.FormLibType
            Dim objDraftForms As CaltaDor.FormLibType
            Dim i As Integer

            Dim objContract As CaltaDor.ContractType

            ' Forms built in the first pass are added to these two libraries, and the second pass
            ' looks them up again through the same contract object.
            objContract = objCurrentContractDOM.GetProject().GetContract()
            objIssuedForms = objContract.GetIssuedForms()
            objDraftForms = objContract.GetDraftForms()

            '1. Populate all the revisions to completion date registered.
            objRecordset = objDBConn.Execute("SELECT DISTINCT  RTC.* " & _
                 "FROM [Job Transactions] JT, [Completion Date] RTC " & _
                 "WHERE RTC.[Job Reference]  = """ & Replace(objContract.GetReference().ToString(), """", """""") & """ AND JT.[Form Reference] IN " & _
                     "(SELECT CFT.[Form Reference] " & _
                         "FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE & """)" _
                , False)

            ' The query above picks completion date rows by job reference only. Job Transactions
            ' is joined with no condition tying it to those rows, so each row repeats once for
            ' every transaction whose form reference is a revision to completion date type.
            ' DISTINCT folds the repeats back to one row, and no rows come back when no such
            ' transaction exists. Double quotes in the reference are doubled so the value stays
            ' inside its quoted literal.
            While Not objRecordset.EOF() 'Step through the returned records and add each revision to completion date form to either the issued or draft lib.


                With objRecordset
                    ' A failure while building one row's form is swallowed without logging and the
                    ' loop carries on, so a bad row simply leaves no form behind.
                    Try
                        ' Rows with a null Status are skipped, as are rows whose Status is neither
                        ' STR_ISSUED nor STR_DRAFT; none of them produce a form.
                        If Not ISDBNull(.Fields("Status")) Then


                            If .Fields("Status").Value.ToString() = STR_ISSUED Then
                                ' The new instance is handed to BuildForm, which fills it from the
                                ' current row and returns the form to keep. The True argument and
                                ' the target library are the only differences from the draft
                                ' branch below.
                                objRevisionToCompletionDate = New CaltaDor.RevisionToCompletionDateType

                                'Assign all the values available in the database
                                objRevisionToCompletionDate = BuildForm(objRecordset, objCurrentContractDOM, objContract, objRevisionToCompletionDate, CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE, GetCorrectFormCode(objCurrentContractDOM, CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE), True, False)

                                ' BuildForm may return Nothing, in which case the row yields no
                                ' issued form and the second pass finds nothing to enrich for it.
                                If objRevisionToCompletionDate IsNot Nothing Then
                                    objIssuedForms.AddRevisionToCompletionDate(objRevisionToCompletionDate)
                                End If

                                objRevisionToCompletionDate = Nothing
                            ElseIf .Fields("Status").Value.ToString() = STR_DRAFT Then
                                ' Same as the issued branch, but BuildForm gets False and the
                                ' result goes to the draft library.
                                objRevisionToCompletionDate = New CaltaDor.RevisionToCompletionDateType

                                'Assign all the values available in the database
                                objRevisionToCompletionDate = BuildForm(objRecordset, objCurrentContractDOM, objContract, objRevisionToCompletionDate, CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE, GetCorrectFormCode(objCurrentContractDOM, CAFgenConsts.modPublicValues.STR_FORMNAME_REVISION_TO_COMPLETION_DATE), False, False)

                                If objRevisionToCompletionDate IsNot Nothing Then
                                    objDraftForms.AddRevisionToCompletionDate(objRevisionToCompletionDate)
                                End If

                                objRevisionToCompletionDate = Nothing
                            End If

                        End If
                    Catch ex As Exception
                    End Try


                End With
                ' MoveNext sits outside the row Try, so the cursor advances even after a row
                ' fails; without it a failing row would repeat forever.
                objRecordset.MoveNext()
            End While

            'We have all the RTCs available in the DOM now.
            'Set all the sections for all these RTCs

            If objRecordset IsNot Nothing Then
                ' RecordCount is checked before MoveFirst because ADO raises an error when
                ' rewinding an empty recordset. A provider that cannot count returns -1, which
                ' also passes this test and still rewinds.
                If objRecordset.RecordCount <> 0 Then
                    ' The first pass left the cursor at EOF, so it must be rewound before the rows
                    ' can be read again.
                    objRecordset.MoveFirst()
                    'Loop through each recordset (row) that there is information for.
                    While Not objRecordset.EOF()
                        With objRecordset
                            ' Unlike the first pass, a failure here is logged, and only the rest
                            ' of this row is skipped; changes already made to a form for this row
                            ' stay in place.
                            Try
                                ' Every issued form is compared with the row, so a row reaches all
                                ' forms that share its sequence number. A form is updated once for
                                ' each row whose Certificate Number matches it. If
                                ' GetAllExtensionOfTimeForContract has filled the same contract,
                                ' its forms sit in this collection too and are matched the same
                                ' way.
                                For i = 0 To objContract.GetIssuedForms().GetRevisionToCompletionDateCount() - 1
                                    ' The match compares text: sequence number 7 matches a
                                    ' Certificate Number of "7" but not "07". The Status test
                                    ' keeps an issued form from taking data from a draft row with
                                    ' the same number.
                                    If objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString() AndAlso .Fields("Status").Value.ToString() = STR_ISSUED Then

                                        Dim objSection As New CaltaDor.SectionType

                                        'Check section and add values as necessary

                                        If Not ISDBNull(.Fields("Section YN")) Then
                                            ' Only the value 2 marks a sectional form, so "2" and
                                            ' "2.0" both count, while 0 or 1 do not. A non-numeric
                                            ' value counts as not sectional, like 0 or 1.
                                            If IsNumeric(.Fields("Section YN").Value.ToString()) AndAlso CDbl(.Fields("Section YN").Value.ToString()) = 2 Then
                                                ' With Section YN at 2 and Section number "S1", the
                                                ' section gets reference S1 and IsSection true. A
                                                ' null Section number still gives IsSection true,
                                                ' just with no reference.
                                                If Not ISDBNull(.Fields("Section number")) Then
                                                    objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString()))
                                                End If
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            ' A null Section YN is treated like any non-sectional
                                            ' value, so each matched form still receives a section
                                            ' with IsSection set.
                                            objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        ' The section is attached even when it holds only
                                        ' IsSection false.
                                        objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddSection(objSection)

                                        ' Dates are passed on as the text of the field value, so
                                        ' their format follows ToString for the column's type,
                                        ' which depends on the current culture for a date value. A
                                        ' null date adds nothing.
                                        If Not ISDBNull(.Fields("Previous completion date")) Then
                                            objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddOrigCompDate(New Altova.Types.SchemaString(.Fields("Previous completion date").Value.ToString()))
                                        End If

                                        If Not ISDBNull(.Fields("New completion date")) Then
                                            objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddNewCompDate(New Altova.Types.SchemaString(.Fields("New completion date").Value.ToString()))
                                        End If


                                        ' B1 Text is used twice: here it becomes the form's notes,
                                        ' and below it also becomes the related event description
                                        ' when B Choice 1 is true.
                                        If Not ISDBNull(.Fields("B1 Text")) Then
                                            objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddNotes(New Altova.Types.SchemaString(.Fields("B1 Text").Value.ToString()))

                                        End If

                                        ' The choice is lower-cased before it is compared with
                                        ' STR_TRUE, so any casing of the stored text matches as
                                        ' long as STR_TRUE is itself lower case. The form gets an
                                        ' IsRelEvent element only when the choice reads true; a
                                        ' null or other value leaves the form without one.
                                        If Not ISDBNull(.Fields("B Choice 1")) Then
                                            Dim objIsRelEventType As New CaltaDor.IsRelEventType
                                            If .Fields("B Choice 1").Value.ToString().ToLower() = STR_TRUE Then
                                                objIsRelEventType.setValue(New Altova.Types.SchemaBoolean(True))
                                                ' An empty or null B1 Text gives a true flag with no
                                                ' description.
                                                If Not ISDBNull(.Fields("B1 Text")) Then
                                                    If .Fields("B1 Text").Value.ToString() <> "" Then
                                                        objIsRelEventType.Adddescription(New Altova.Types.SchemaString(.Fields("B1 Text").Value.ToString()))
                                                    End If
                                                End If
                                                objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddIsRelEvent(objIsRelEventType)
                                            Else
                                                objIsRelEventType.setValue(New Altova.Types.SchemaBoolean(False))
                                            End If

                                        End If

                                        ' B Choice 2 follows the same pattern as B Choice 1, with
                                        ' B2 Text as the description and an IsInstruction element
                                        ' attached only when true.
                                        If Not ISDBNull(.Fields("B Choice 2")) Then
                                            Dim objIsInstruction As New CaltaDor.IsInstructionType
                                            If .Fields("B Choice 2").Value.ToString().ToLower() = STR_TRUE Then
                                                objIsInstruction.setValue(New Altova.Types.SchemaBoolean(True))
                                                If Not ISDBNull(.Fields("B2 Text")) Then
                                                    If .Fields("B2 Text").Value.ToString() <> "" Then
                                                        objIsInstruction.Adddescription(New Altova.Types.SchemaString(.Fields("B2 Text").Value.ToString()))
                                                    End If
                                                End If
                                                objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddIsInstruction(objIsInstruction)
                                            Else
                                                objIsInstruction.setValue(New Altova.Types.SchemaBoolean(False))
                                            End If

                                        End If

                                        ' B Choice 3 adds IsReviewed only when it reads true; a
                                        ' false or null value adds no element at all.
                                        If Not ISDBNull(.Fields("B Choice 3")) Then

                                            If .Fields("B Choice 3").Value.ToString().ToLower() = STR_TRUE Then
                                                objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddIsReviewed(New Altova.Types.SchemaBoolean(True))
                                            End If

                                        End If

                                    End If
                                Next i

                                'Drafts
                                For i = 0 To objContract.GetDraftForms().GetRevisionToCompletionDateCount() - 1
                                    ' The draft loop repeats the issued mapping against the draft
                                    ' library and requires STR_DRAFT on the row, so any one row
                                    ' updates forms in one library at most.
                                    If objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString() AndAlso .Fields("Status").Value.ToString() = STR_DRAFT Then

                                        Dim objSection As New CaltaDor.SectionType

                                        'Check section and add values as necessary

                                        If Not ISDBNull(.Fields("Section YN")) Then
                                            If IsNumeric(.Fields("Section YN").Value.ToString()) AndAlso CDbl(.Fields("Section YN").Value.ToString()) = 2 Then
                                                If Not ISDBNull(.Fields("Section number")) Then
                                                    objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString()))
                                                End If
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddSection(objSection)

                                        If Not ISDBNull(.Fields("Previous completion date")) Then
                                            objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddOrigCompDate(New Altova.Types.SchemaString(.Fields("Previous completion date").Value.ToString()))
                                        End If

                                        If Not ISDBNull(.Fields("New completion date")) Then
                                            objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddNewCompDate(New Altova.Types.SchemaString(.Fields("New completion date").Value.ToString()))
                                        End If


                                        If Not ISDBNull(.Fields("B1 Text")) Then
                                            objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddNotes(New Altova.Types.SchemaString(.Fields("B1 Text").Value.ToString()))

                                        End If

                                        If Not ISDBNull(.Fields("B Choice 1")) Then
                                            Dim objIsRelEventType As New CaltaDor.IsRelEventType
                                            If .Fields("B Choice 1").Value.ToString().ToLower() = STR_TRUE Then
                                                objIsRelEventType.setValue(New Altova.Types.SchemaBoolean(True))
                                                If Not ISDBNull(.Fields("B1 Text")) Then
                                                    If .Fields("B1 Text").Value.ToString() <> "" Then
                                                        objIsRelEventType.Adddescription(New Altova.Types.SchemaString(.Fields("B1 Text").Value.ToString()))
                                                    End If
                                                End If
                                                objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddIsRelEvent(objIsRelEventType)
                                            Else
                                                objIsRelEventType.setValue(New Altova.Types.SchemaBoolean(False))
                                            End If

                                        End If

                                        If Not ISDBNull(.Fields("B Choice 2")) Then
                                            Dim objIsInstruction As New CaltaDor.IsInstructionType
                                            If .Fields("B Choice 2").Value.ToString().ToLower() = STR_TRUE Then
                                                objIsInstruction.setValue(New Altova.Types.SchemaBoolean(True))
                                                If Not ISDBNull(.Fields("B2 Text")) Then
                                                    If .Fields("B2 Text").Value.ToString() <> "" Then
                                                        objIsInstruction.Adddescription(New Altova.Types.SchemaString(.Fields("B2 Text").Value.ToString()))
                                                    End If
                                                End If
                                                objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddIsInstruction(objIsInstruction)
                                            Else
                                                objIsInstruction.setValue(New Altova.Types.SchemaBoolean(False))
                                            End If

                                        End If

                                        If Not ISDBNull(.Fields("B Choice 3")) Then

                                            If .Fields("B Choice 3").Value.ToString().ToLower() = STR_TRUE Then
                                                objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddIsReviewed(New Altova.Types.SchemaBoolean(True))
                                            End If

                                        End If

                                    End If
                                Next i
                            Catch ex As Exception
                                ' ex.ToString() includes the stack trace in the traced message;
                                ' mapping then continues with the next row.
                                System.Diagnostics.Trace.TraceError("Mapping a completion date row failed: " & ex.ToString())
                            End Try

                        End With
                        ' Advancing outside the Try keeps the second pass moving past a row that
                        ' failed.
                        objRecordset.MoveNext()
                    End While

                End If
            End If

            ' Close is called only on an open recordset, since ADO raises an error when closing
            ' one that is already closed.
            If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRecordset.Close()
            End If
            objRecordset = Nothing
        Catch ex As Exception
            ' Any failure outside the per-row handlers ends up here, including a failing query.
            ' The recordset may still be Nothing at that point, so it is checked before its State
            ' is read.
            System.Diagnostics.Trace.TraceError("Loading completion date forms failed: " & ex.ToString())
            If objRecordset IsNot Nothing AndAlso objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRecordset.Close()
            End If
            ' The bare Throw that follows rethrows the same exception with its stack trace, so the
            ' caller sees the original failure after logging and cleanup.
            objRecordset = Nothing
            'pass the error on to the caller
            Throw
        End Try


    End Sub

    ''' <summary>
    ''' This method gets all the Extension of Time Registrations and populates it into a CaltaDor.
    ''' </summary>
    Friend Sub GetAllExtensionOfTimeForContract(ByVal objDBConn As clsDatabaseConnection, ByVal objCurrentContractDOM As CaltaDor.CaltaDorType)

        ' Mirrors the completion date loader step for step, but reads the Extension of time table
        ' with the extension of time form name and code. It maps the Notes column in place of B1
        ' Text and sets no B choice flags.
        Dim objRecordset As ADODB.Recordset = Nothing
        Try
            Dim objRevisionToCompletionDate As CaltaDor.RevisionToCompletionDateType
            Dim objIssuedForms As CaltaDor.FormLibType
            Dim objDraftForms As CaltaDor.FormLibType
            Dim i As Integer

            Dim objContract As CaltaDor.ContractType

            ' Extensions of time are built as revision to completion date entries, so they land in
            ' the same issued and draft collections that the completion date loader fills.
            objContract = objCurrentContractDOM.GetProject().GetContract()
            objIssuedForms = objContract.GetIssuedForms()
            objDraftForms = objContract.GetDraftForms()

            '1. Populate all the EOTs registered.
            objRecordset = objDBConn.Execute("SELECT DISTINCT  EOT.* " & _
                 "FROM [Job Transactions] JT, [Extension of time] EOT " & _
                 "WHERE EOT.[Job Reference]  = """ & Replace(objContract.GetReference().ToString(), """", """""") & """ AND JT.[Form Reference] IN " & _
                     "(SELECT CFT.[Form Reference] " & _
                         "FROM [CAFgen Form Types] CFT WHERE CFT.Description = """ & CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME & """)" _
                , False)

            ' The query uses the same unconditioned join against Job Transactions as the
            ' completion date query. DISTINCT removes the repeats, and the result is empty when no
            ' transaction uses the extension of time form type.
            While Not objRecordset.EOF() 'Step through the returned records and add each revision to completion date form to either the issued or draft lib.


                With objRecordset
                    ' A failing row is skipped silently here too, leaving no form for it.
                    Try
                        If Not ISDBNull(.Fields("Status")) Then


                            ' The object built here is a RevisionToCompletionDateType even though
                            ' BuildForm receives the extension of time form name and code.
                            If .Fields("Status").Value.ToString() = STR_ISSUED Then
                                objRevisionToCompletionDate = New CaltaDor.RevisionToCompletionDateType

                                'Assign all the values available in the database
                                objRevisionToCompletionDate = BuildForm(objRecordset, objCurrentContractDOM, objContract, objRevisionToCompletionDate, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, GetCorrectFormCode(objCurrentContractDOM, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME), True, False)

                                ' A Nothing result from BuildForm means this row adds no form.
                                If objRevisionToCompletionDate IsNot Nothing Then
                                    objIssuedForms.AddRevisionToCompletionDate(objRevisionToCompletionDate)
                                End If

                                objRevisionToCompletionDate = Nothing
                            ElseIf .Fields("Status").Value.ToString() = STR_DRAFT Then
                                objRevisionToCompletionDate = New CaltaDor.RevisionToCompletionDateType

                                'Assign all the values available in the database
                                objRevisionToCompletionDate = BuildForm(objRecordset, objCurrentContractDOM, objContract, objRevisionToCompletionDate, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME, GetCorrectFormCode(objCurrentContractDOM, CAFgenConsts.modPublicValues.STR_FORMNAME_EXTENSION_OF_TIME), False, False)

                                If objRevisionToCompletionDate IsNot Nothing Then
                                    objDraftForms.AddRevisionToCompletionDate(objRevisionToCompletionDate)
                                End If

                                objRevisionToCompletionDate = Nothing
                            End If

                        End If
                    Catch ex As Exception
                    End Try


                End With
                ' Advances outside the Try so that a failed row cannot stall the loop.
                objRecordset.MoveNext()
            End While

            'We have all the RTCs available in the DOM now.
            'Set all the sections for all these EOTs

            If objRecordset IsNot Nothing Then
                ' The same RecordCount guard applies: an empty result skips the rewind, while -1
                ' from a provider that cannot count still rewinds.
                If objRecordset.RecordCount <> 0 Then
                    objRecordset.MoveFirst()
                    'Loop through each recordset (row) that there is information for.
                    While Not objRecordset.EOF()
                        With objRecordset
                            Try
                                ' This loop visits every entry in the issued collection, including
                                ' forms the completion date loader added if it ran on this
                                ' contract. Such a form with the same sequence number as an issued
                                ' extension row is updated from that row too.
                                For i = 0 To objContract.GetIssuedForms().GetRevisionToCompletionDateCount() - 1
                                    If objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString() AndAlso .Fields("Status").Value.ToString() = STR_ISSUED Then

                                        ' A new section is built for each matching pair of row and
                                        ' form, using the Section YN rule below.
                                        Dim objSection As New CaltaDor.SectionType

                                        'Check section and add values as necessary

                                        If Not ISDBNull(.Fields("Section YN")) Then
                                            ' Only the value 2 marks a sectional form. A
                                            ' non-numeric value counts as not sectional.
                                            If IsNumeric(.Fields("Section YN").Value.ToString()) AndAlso CDbl(.Fields("Section YN").Value.ToString()) = 2 Then
                                                If Not ISDBNull(.Fields("Section number")) Then
                                                    objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString()))
                                                End If
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        ' The section is added whatever its flag, so each matched
                                        ' form carries one.
                                        objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddSection(objSection)

                                        ' Both dates are passed on as the text of the field value;
                                        ' a null date adds nothing.
                                        If Not ISDBNull(.Fields("Previous completion date")) Then
                                            objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddOrigCompDate(New Altova.Types.SchemaString(.Fields("Previous completion date").Value.ToString()))
                                        End If

                                        If Not ISDBNull(.Fields("New completion date")) Then
                                            objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddNewCompDate(New Altova.Types.SchemaString(.Fields("New completion date").Value.ToString()))
                                        End If


                                        ' Notes come from the Notes column here, and no related
                                        ' event, instruction or reviewed flags are set.
                                        If Not ISDBNull(.Fields("Notes")) Then
                                            objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).AddNotes(New Altova.Types.SchemaString(.Fields("Notes").Value.ToString()))
                                        End If

                                    End If
                                Next i

                                'Drafts
                                For i = 0 To objContract.GetDraftForms().GetRevisionToCompletionDateCount() - 1
                                    ' Draft forms are matched the same way, with STR_DRAFT
                                    ' required on the row.
                                    If objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).GetSeqNumber().ToString() = .Fields("Certificate Number").Value.ToString() AndAlso .Fields("Status").Value.ToString() = STR_DRAFT Then

                                        Dim objSection As New CaltaDor.SectionType

                                        'Check section and add values as necessary

                                        If Not ISDBNull(.Fields("Section YN")) Then
                                            If IsNumeric(.Fields("Section YN").Value.ToString()) AndAlso CDbl(.Fields("Section YN").Value.ToString()) = 2 Then
                                                If Not ISDBNull(.Fields("Section number")) Then
                                                    objSection.AddsectionRef(New Altova.Types.SchemaString(.Fields("Section number").Value.ToString()))
                                                End If
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(True))
                                            Else
                                                objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                            End If
                                        Else
                                            objSection.AddIsSection(New Altova.Types.SchemaBoolean(False))
                                        End If

                                        objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddSection(objSection)

                                        If Not ISDBNull(.Fields("Previous completion date")) Then
                                            objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddOrigCompDate(New Altova.Types.SchemaString(.Fields("Previous completion date").Value.ToString()))
                                        End If

                                        If Not ISDBNull(.Fields("New completion date")) Then
                                            objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddNewCompDate(New Altova.Types.SchemaString(.Fields("New completion date").Value.ToString()))
                                        End If


                                        If Not ISDBNull(.Fields("Notes")) Then
                                            objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).AddNotes(New Altova.Types.SchemaString(.Fields("Notes").Value.ToString()))
                                        End If

                                    End If
                                Next i
                            Catch ex As Exception
                                ' The row's error is traced with its stack trace, and mapping
                                ' continues with the next row.
                                System.Diagnostics.Trace.TraceError("Mapping an extension of time row failed: " & ex.ToString())
                            End Try

                        End With
                        ' Advancing outside the Try lets the second pass move past a row that
                        ' failed.
                        objRecordset.MoveNext()
                    End While

                End If
            End If

            ' Closing only when the recordset is open avoids the error ADO raises on closing a
            ' closed recordset.
            If objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRecordset.Close()
            End If
            objRecordset = Nothing
        Catch ex As Exception
            ' Failures outside the per-row handlers, including a failing query, come here; the
            ' Nothing check covers a recordset that was never assigned.
            System.Diagnostics.Trace.TraceError("Loading extension of time forms failed: " & ex.ToString())
            If objRecordset IsNot Nothing AndAlso objRecordset.State = ADODB.ObjectStateEnum.adStateOpen Then
                objRecordset.Close()
            End If
            ' The bare Throw that follows passes the original exception and stack trace on to the
            ' caller after cleanup.
            objRecordset = Nothing
            'pass the error on to the caller
            Throw
        End Try


    End Sub

End Module
