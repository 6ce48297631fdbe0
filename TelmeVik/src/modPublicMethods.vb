' Shared helpers that find data in the CaltaDor document model (a project, a company, or an issued
' or draft form by number), load embedded resources, and load and save user preferences in the
' registry. InitializeGlobalValues sets the module-level window, panel and sort globals from the
' screen size and fixed numbers. It then calls ReadValuesFromRegistry, which replaces them with
' stored values that pass its checks. PersistGlobalVariables writes the same globals back, so the
' key names used for reading and writing must stay paired. Option Compare Text makes every string
' = and <> here case-insensitive, including ID, title and empty-string tests.
Option Compare Text

Imports CAFgenConsts.modPublicValues
Imports CaltaDor
Imports TelmeVik.modPublicValues
Imports System.Windows.Forms.Screen
Imports Microsoft.Win32

Friend Module modPublicMethods


    ''' <summary>
    ''' Primary-screen height, set only by InitializeGlobalValues and read by ReadValuesFromRegistry
    ''' for the maximized-window guidance height. If ReadValuesFromRegistry runs before
    ''' InitializeGlobalValues, this is still 0 and the maximized default becomes CInt(0 / 2 - 22) =
    ''' -22.
    ''' </summary>
    Private g_ScreenHeight As Integer = 0

    ''' <summary>
    ''' Linear search over the document's projects, returning the first one whose ID text equals
    ''' strID. With Option Compare Text the match ignores case, so "ab12" finds a project whose ID
    ''' prints as "AB12". Returns Nothing when there are no projects or no match. Any exception,
    ''' including one from a Nothing objCaltaDor, is swallowed and also yields Nothing, so callers
    ''' cannot tell a failure from a missing project.
    ''' </summary>
    Public Function FindProject(ByVal objCaltaDor As CaltaDorType, ByVal strID As String) As ProjectType
        Try
            ' Skipping the loop when HasProject is false means the count and index accessors are
            ' only used when projects exist.
            If objCaltaDor.HasProject() Then
                For i As Integer = 0 To objCaltaDor.GetProjectCount() - 1
                    ' The ID is turned into text before comparing, so strID must be in the same
                    ' printed form the ID type produces.
                    If objCaltaDor.GetProjectAt(i).GetProjectID().ToString() = strID Then
                        Return objCaltaDor.GetProjectAt(i)
                    End If
                Next
            End If

            Return Nothing

        Catch objException As Exception

            ' Errors are reported as "not found" rather than raised.
            Return Nothing

        End Try
    End Function

    Friend Function GetFormIcon() As System.Drawing.Icon

        ' The file name is joined to ROOT_NAME_SPACE below, so the embedded icon must sit in the
        ' root namespace with exactly this name.
        Dim strIconName As String = "quavovex_ca.ico"

        ' Manifest resource names are the root namespace, a dot, then the file name. For example,
        ' with a root namespace of "X" this asks for "X.quavovex_ca.ico".
        Dim IconStream As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(ROOT_NAME_SPACE & "." & strIconName)

        ' GetManifestResourceStream returns Nothing when no resource has that name. The method
        ' then returns Nothing, so callers assigning this to Form.Icon must allow for that.
        If IconStream Is Nothing Then
            Return Nothing
        Else
            ' The icon is built straight from the resource stream, so the stream is passed to the
            ' Icon constructor rather than copied to a file first.
            Return New System.Drawing.Icon(IconStream)
        End If

    End Function


    ''' <summary>
    ''' Looks up one form by its number within a contract, searching the issued forms before the
    ''' draft forms. Many contract-edition variants of FormType share one collection, so the Select
    ''' reduces enFormType to a form family and searches that family's list. The result is typed
    ''' Object because each family returns a different form type, so callers must cast by the type
    ''' they asked for. Returns Nothing for an unlisted form type, no match, or any exception.
    ''' </summary>
    Public Function FindAForm(objContract As ContractType, enFormType As CAFgenConsts.modPublicValues.FormType, intSeqNo As Integer) As Object
        Try

            ' Each Case lists every enum member that is stored in the same collection. A new
            ' FormType member must be added to the right Case, or lookups for it silently fall
            ' through and return Nothing.
            Select Case enFormType
                Case CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionJCT, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIFC, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.ArchitectsInstruction80, _
                    CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBC11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionIC11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionICD11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMW11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWSCOT11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWD11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionMWDSCOT11, CAFgenConsts.modPublicValues.FormType.ArchitectsInstructionOther, CAFgenConsts.modPublicValues.FormType.InstructionDB05, CAFgenConsts.modPublicValues.FormType.InstructionDB11, CAFgenConsts.modPublicValues.FormType.InstructionDB16
                    ' Issued forms are searched first and the method returns on the first hit. If
                    ' an issued and a draft form share a number, the issued one is always
                    ' returned.
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasArchitectsInstruction() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetArchitectsInstructionCount() - 1
                            ' Instructions are matched on their draft number, not a sequence
                            ' number, and entries without a draft number are skipped so that
                            ' GetDraftNumber is only called when a value is present.
                            If objContract.GetIssuedForms().GetArchitectsInstructionAt(i).HasDraftNumber() Then
                                ' The number is converted through its text with CDbl and compared
                                ' with the integer, so "3" matches intSeqNo = 3. A draft number
                                ' whose text is not numeric makes CDbl throw, which ends the whole
                                ' lookup with Nothing even if a later entry would have matched.
                                If CDbl(objContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetDraftNumber().ToString()) = intSeqNo Then
                                    ' Architect's, ACA and contract administrator's instructions
                                    ' all live in the ArchitectsInstruction collection, and only
                                    ' the form title tells them apart. This family accepts either
                                    ' the architect's or the generic instruction title, compared
                                    ' case-insensitively under Option Compare Text.
                                    If objContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_ARCHITECTS_INSTRUCTION _
                                        OrElse objContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_INSTRUCTION_GENERIC Then
                                        Return objContract.GetIssuedForms().GetArchitectsInstructionAt(i)
                                    End If
                                End If
                            End If
                        Next
                    End If
                    ' Drafts are reached only when no issued instruction matched, and the same
                    ' draft-number and title rules apply as above.
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasArchitectsInstruction() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetArchitectsInstructionCount() - 1
                            If objContract.GetDraftForms().GetArchitectsInstructionAt(i).HasDraftNumber() Then
                                If CDbl(objContract.GetDraftForms().GetArchitectsInstructionAt(i).GetDraftNumber().ToString()) = intSeqNo Then
                                    If objContract.GetDraftForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_ARCHITECTS_INSTRUCTION _
                                         OrElse objContract.GetDraftForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_INSTRUCTION_GENERIC Then
                                        Return objContract.GetDraftForms().GetArchitectsInstructionAt(i)
                                    End If
                                End If
                            End If
                        Next
                    End If

                ' ACA-instruction editions use the same ArchitectsInstruction collection as the
                ' Case above but accept only the ACA title. An ACA form type therefore never
                ' returns an architect's instruction with the same number, and the reverse also
                ' holds.
                Case CAFgenConsts.modPublicValues.FormType.ACAInstructionSBC16, CAFgenConsts.modPublicValues.FormType.ACAInstructionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.ACAInstructionIC16, CAFgenConsts.modPublicValues.FormType.ACAInstructionICD16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMW16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMWSCOT16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMWD16, CAFgenConsts.modPublicValues.FormType.ACAInstructionMWDSCOT16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasArchitectsInstruction() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetArchitectsInstructionCount() - 1
                            If objContract.GetIssuedForms().GetArchitectsInstructionAt(i).HasDraftNumber() Then
                                ' AndAlso means the title is read only after the number matches,
                                ' so entries with other numbers never have their form title read.
                                If CDbl(objContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetDraftNumber().ToString()) = intSeqNo AndAlso _
                                    objContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_ACA_INSTRUCTION Then

                                    Return objContract.GetIssuedForms().GetArchitectsInstructionAt(i)

                                End If
                            End If
                        Next
                    End If
                    ' Same draft search as the issued block above, with the ACA title still
                    ' required.
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasArchitectsInstruction() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetArchitectsInstructionCount() - 1
                            If objContract.GetDraftForms().GetArchitectsInstructionAt(i).HasDraftNumber() Then
                                If CDbl(objContract.GetDraftForms().GetArchitectsInstructionAt(i).GetDraftNumber().ToString()) = intSeqNo AndAlso _
                                    objContract.GetDraftForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_ACA_INSTRUCTION Then

                                    Return objContract.GetDraftForms().GetArchitectsInstructionAt(i)

                                End If
                            End If
                        Next
                    End If

                ' Contract administrator's instruction editions again share the
                ' ArchitectsInstruction collection and are separated only by the contract
                ' administrator's instruction title.
                Case CAFgenConsts.modPublicValues.FormType.CAInstructionJCT, CAFgenConsts.modPublicValues.FormType.CAInstructionSBC05, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionIFC, CAFgenConsts.modPublicValues.FormType.CAInstructionIC05, CAFgenConsts.modPublicValues.FormType.CAInstructionICD05, CAFgenConsts.modPublicValues.FormType.CAInstructionMW, CAFgenConsts.modPublicValues.FormType.CAInstructionMW05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWD05, CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.CAInstruction80, CAFgenConsts.modPublicValues.FormType.CAInstructionSBC11, CAFgenConsts.modPublicValues.FormType.CAInstructionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.CAInstructionIC11, CAFgenConsts.modPublicValues.FormType.CAInstructionICD11, CAFgenConsts.modPublicValues.FormType.CAInstructionMW11, CAFgenConsts.modPublicValues.FormType.CAInstructionMWSCOT11, CAFgenConsts.modPublicValues.FormType.CAInstructionMWD11, CAFgenConsts.modPublicValues.FormType.CAInstructionMWDSCOT11
                    ' For example, with intSeqNo = 2, an issued entry with draft number 2 and the
                    ' architect's title is skipped here, and the search moves on to the drafts.
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasArchitectsInstruction() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetArchitectsInstructionCount() - 1
                            If objContract.GetIssuedForms().GetArchitectsInstructionAt(i).HasDraftNumber() Then
                                If CDbl(objContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetDraftNumber().ToString()) = intSeqNo AndAlso _
                                    objContract.GetIssuedForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION Then
                                    Return objContract.GetIssuedForms().GetArchitectsInstructionAt(i)
                                End If
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasArchitectsInstruction() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetArchitectsInstructionCount() - 1
                            If objContract.GetDraftForms().GetArchitectsInstructionAt(i).HasDraftNumber() Then
                                If CDbl(objContract.GetDraftForms().GetArchitectsInstructionAt(i).GetDraftNumber().ToString()) = intSeqNo AndAlso _
                                    objContract.GetDraftForms().GetArchitectsInstructionAt(i).GetForm().GetFormTitle().ToString() = STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION Then
                                    Return objContract.GetDraftForms().GetArchitectsInstructionAt(i)
                                End If
                            End If
                        Next
                    End If

                ' Interim certificates, the payment notice and the "Other" stage payment
                ' certificate all live in the InterimCertificate collection. Unlike instructions,
                ' they are matched on sequence number alone, with no draft-number guard and no
                ' title filter.
                Case CAFgenConsts.modPublicValues.FormType.InterimJCT, CAFgenConsts.modPublicValues.FormType.InterimSBC05, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT05, CAFgenConsts.modPublicValues.FormType.InterimJCT80, CAFgenConsts.modPublicValues.FormType.InterimIFC, CAFgenConsts.modPublicValues.FormType.InterimIC05, CAFgenConsts.modPublicValues.FormType.InterimICD05, CAFgenConsts.modPublicValues.FormType.InterimIFC84, CAFgenConsts.modPublicValues.FormType.InterimMW, CAFgenConsts.modPublicValues.FormType.InterimMW80, CAFgenConsts.modPublicValues.FormType.InterimMW05, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT05, CAFgenConsts.modPublicValues.FormType.InterimMWD05, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT05, CAFgenConsts.modPublicValues.FormType.InterimDB05, CAFgenConsts.modPublicValues.FormType.InterimSBC11, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT11, _
                CAFgenConsts.modPublicValues.FormType.InterimIC11, CAFgenConsts.modPublicValues.FormType.InterimICD11, CAFgenConsts.modPublicValues.FormType.InterimMW11, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT11, CAFgenConsts.modPublicValues.FormType.InterimMWD11, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT11, CAFgenConsts.modPublicValues.FormType.InterimDB11, CAFgenConsts.modPublicValues.FormType.InterimSBC16, CAFgenConsts.modPublicValues.FormType.InterimSBCSCOT16, CAFgenConsts.modPublicValues.FormType.InterimIC16, CAFgenConsts.modPublicValues.FormType.InterimICD16, CAFgenConsts.modPublicValues.FormType.InterimMW16, CAFgenConsts.modPublicValues.FormType.InterimMWSCOT16, CAFgenConsts.modPublicValues.FormType.InterimMWD16, CAFgenConsts.modPublicValues.FormType.InterimMWDSCOT16, CAFgenConsts.modPublicValues.FormType.PaymentNoticeDB16, CAFgenConsts.modPublicValues.FormType.StagePaymentCertificateOther
                    ' The first issued certificate whose sequence number equals intSeqNo is
                    ' returned. A matching draft is never looked at if an issued one matches.
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasInterimCertificate() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetInterimCertificateCount() - 1
                            ' CDbl on the text of the sequence number gives the same numeric
                            ' comparison used for instructions. For example, a stored "10" equals
                            ' intSeqNo 10.
                            If CDbl(objContract.GetIssuedForms().GetInterimCertificateAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetInterimCertificateAt(i)
                            End If
                        Next
                    End If
                    ' Drafts are searched only after every issued interim certificate has been
                    ' checked without a match.
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasInterimCertificate() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetInterimCertificateCount() - 1
                            If CDbl(objContract.GetDraftForms().GetInterimCertificateAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetInterimCertificateAt(i)
                            End If
                        Next
                    End If

                ' Retention statements for every edition, plus the "Other" statement of
                ' deductions, are kept in the StatementOfRetention collection and matched by
                ' sequence number.
                Case CAFgenConsts.modPublicValues.FormType.Retention, CAFgenConsts.modPublicValues.FormType.RetentionSBC05, CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.RetentionJCT80, CAFgenConsts.modPublicValues.FormType.RetentionDB05, CAFgenConsts.modPublicValues.FormType.RetentionSBC11, CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.RetentionDB11, CAFgenConsts.modPublicValues.FormType.RetentionSBC16, CAFgenConsts.modPublicValues.FormType.RetentionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.RetentionDB16, CAFgenConsts.modPublicValues.FormType.StatementOfDeductionsOther
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasStatementOfRetention() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetStatementOfRetentionCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetStatementOfRetentionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetStatementOfRetentionAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasStatementOfRetention() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetStatementOfRetentionCount() - 1
                            If CDbl(objContract.GetDraftForms().GetStatementOfRetentionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetStatementOfRetentionAt(i)
                            End If
                        Next
                    End If

                ' Every reimbursement edition maps to the StatementOfReimbursement collection. The
                ' search is issued first, then drafts, matched on sequence number.
                Case CAFgenConsts.modPublicValues.FormType.ReimbursementJCT, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC05, CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ReimbursementIFC, CAFgenConsts.modPublicValues.FormType.ReimbursementIC05, CAFgenConsts.modPublicValues.FormType.ReimbursementICD05, CAFgenConsts.modPublicValues.FormType.ReimbursementDB05, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC11, CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT11, CAFgenConsts.modPublicValues.FormType.ReimbursementIC11, CAFgenConsts.modPublicValues.FormType.ReimbursementICD11, CAFgenConsts.modPublicValues.FormType.ReimbursementDB11, CAFgenConsts.modPublicValues.FormType.ReimbursementSBC16, CAFgenConsts.modPublicValues.FormType.ReimbursementSBCSCOT16, CAFgenConsts.modPublicValues.FormType.ReimbursementIC16, CAFgenConsts.modPublicValues.FormType.ReimbursementICD16, CAFgenConsts.modPublicValues.FormType.ReimbursementDB16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasStatementOfReimbursement() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetStatementOfReimbursementCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetStatementOfReimbursementAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetStatementOfReimbursementAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasStatementOfReimbursement() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetStatementOfReimbursementCount() - 1
                            If CDbl(objContract.GetDraftForms().GetStatementOfReimbursementAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetStatementOfReimbursementAt(i)
                            End If
                        Next
                    End If

                ' Clerk of works direction editions share the ClerkOfWorksDirection collection,
                ' using the same issued-then-draft, sequence-number search.
                Case CAFgenConsts.modPublicValues.FormType.ClerkDirectionJCT, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBC05, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.ClerkDirectionJCT80, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBC11, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBC16, CAFgenConsts.modPublicValues.FormType.ClerkDirectionSBCSCOT16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasClerkOfWorksDirection() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetClerkOfWorksDirectionCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetClerkOfWorksDirectionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetClerkOfWorksDirectionAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasClerkOfWorksDirection() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetClerkOfWorksDirectionCount() - 1
                            If CDbl(objContract.GetDraftForms().GetClerkOfWorksDirectionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetClerkOfWorksDirectionAt(i)
                            End If
                        Next
                    End If

                ' All practical completion editions, including the design-and-build ones and the
                ' "Other" completion certificate, are stored together in
                ' CertificateOfPracticalCompletion.
                Case CAFgenConsts.modPublicValues.FormType.PracticalCompletionJCT, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIFC, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionJCT80, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB05, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB11, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBC16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionSBCSCOT16, _
                     CAFgenConsts.modPublicValues.FormType.PracticalCompletionIC16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionICD16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMW16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWD16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionMWDSCOT16, CAFgenConsts.modPublicValues.FormType.PracticalCompletionDB16, _
                     CAFgenConsts.modPublicValues.FormType.CompletionCertificateOther
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasCertificateOfPracticalCompletion() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetCertificateOfPracticalCompletionCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetCertificateOfPracticalCompletionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetCertificateOfPracticalCompletionAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasCertificateOfPracticalCompletion() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetCertificateOfPracticalCompletionCount() - 1
                            If CDbl(objContract.GetDraftForms().GetCertificateOfPracticalCompletionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetCertificateOfPracticalCompletionAt(i)
                            End If
                        Next
                    End If

                ' NSC notifications are matched on their draft number, like instructions, but with
                ' no HasDraftNumber check before GetDraftNumber is called.
                Case CAFgenConsts.modPublicValues.FormType.Notification, CAFgenConsts.modPublicValues.FormType.NotificationJCT80
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasNotificationToNSC() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetNotificationToNSCCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetNotificationToNSCAt(i).GetDraftNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetNotificationToNSCAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasNotificationToNSC() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetNotificationToNSCCount() - 1
                            If CDbl(objContract.GetDraftForms().GetNotificationToNSCAt(i).GetDraftNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetNotificationToNSCAt(i)
                            End If
                        Next
                    End If

                ' Failure-to-provide-proof-of-payment forms for both editions share one
                ' collection, matched on sequence number.
                Case CAFgenConsts.modPublicValues.FormType.FailToProof, CAFgenConsts.modPublicValues.FormType.FailToProofJCT80
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasFailureToProvideProofOfPaymentToNSC() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetFailureToProvideProofOfPaymentToNSCCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetFailureToProvideProofOfPaymentToNSCAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetFailureToProvideProofOfPaymentToNSCAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasFailureToProvideProofOfPaymentToNSC() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetFailureToProvideProofOfPaymentToNSCCount() - 1
                            If CDbl(objContract.GetDraftForms().GetFailureToProvideProofOfPaymentToNSCAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetFailureToProvideProofOfPaymentToNSCAt(i)
                            End If
                        Next
                    End If

                ' Failure-to-complete NSC works forms for both editions share one collection,
                ' matched on sequence number.
                Case CAFgenConsts.modPublicValues.FormType.FailToComplete, CAFgenConsts.modPublicValues.FormType.FailToCompleteJCT80
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasFailureToCompleteNSCWorks() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetFailureToCompleteNSCWorksCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetFailureToCompleteNSCWorksAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetFailureToCompleteNSCWorksAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasFailureToCompleteNSCWorks() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetFailureToCompleteNSCWorksCount() - 1
                            If CDbl(objContract.GetDraftForms().GetFailureToCompleteNSCWorksAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetFailureToCompleteNSCWorksAt(i)
                            End If
                        Next
                    End If

                ' Section completion certificates are kept with the nominated sub-contract works' ones (as Add Form and Recall keep them).
                Case CAFgenConsts.modPublicValues.FormType.PracticalCompletionCon, _
                    CAFgenConsts.modPublicValues.FormType.PracticalCompletionConJCT80, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBC05, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.SectionCompletionIC05, CAFgenConsts.modPublicValues.FormType.SectionCompletionICD05, CAFgenConsts.modPublicValues.FormType.SectionCompletionDB05, _
                    CAFgenConsts.modPublicValues.FormType.SectionCompletionSBC11, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.SectionCompletionIC11, CAFgenConsts.modPublicValues.FormType.SectionCompletionICD11, CAFgenConsts.modPublicValues.FormType.SectionCompletionDB11, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBC16, CAFgenConsts.modPublicValues.FormType.SectionCompletionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.SectionCompletionIC16, CAFgenConsts.modPublicValues.FormType.SectionCompletionICD16, CAFgenConsts.modPublicValues.FormType.SectionCompletionDB16
                    ' Issued certificates in the PracticalCompletionNSCWorks collection are
                    ' searched first, then drafts below, matched on sequence number.
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasPracticalCompletionNSCWorks() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetPracticalCompletionNSCWorksCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetPracticalCompletionNSCWorksAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetPracticalCompletionNSCWorksAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasPracticalCompletionNSCWorks() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetPracticalCompletionNSCWorksCount() - 1
                            If CDbl(objContract.GetDraftForms().GetPracticalCompletionNSCWorksAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetPracticalCompletionNSCWorksAt(i)
                            End If
                        Next
                    End If

                ' Final certificates for every edition share the FinalCertificate collection, as
                ' do the design-and-build final statements, including the contractor's versions. A
                ' contractor's final statement and an employer's one with the same number are
                ' therefore not told apart here.
                Case CAFgenConsts.modPublicValues.FormType.FinalCertJCT, CAFgenConsts.modPublicValues.FormType.FinalCertJCT80, CAFgenConsts.modPublicValues.FormType.FinalCertSBC05, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertIFC, CAFgenConsts.modPublicValues.FormType.FinalCertIC05, CAFgenConsts.modPublicValues.FormType.FinalCertICD05, CAFgenConsts.modPublicValues.FormType.FinalCertMW, CAFgenConsts.modPublicValues.FormType.FinalCertMW05, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertMWD05, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT05, CAFgenConsts.modPublicValues.FormType.FinalCertSBC11, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertIC11, CAFgenConsts.modPublicValues.FormType.FinalCertICD11, CAFgenConsts.modPublicValues.FormType.FinalCertMW11, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertMWD11, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT11, CAFgenConsts.modPublicValues.FormType.FinalCertSBC16, CAFgenConsts.modPublicValues.FormType.FinalCertSBCSCOT16, CAFgenConsts.modPublicValues.FormType.FinalCertIC16, CAFgenConsts.modPublicValues.FormType.FinalCertICD16, CAFgenConsts.modPublicValues.FormType.FinalCertMW16, CAFgenConsts.modPublicValues.FormType.FinalCertMWSCOT16, CAFgenConsts.modPublicValues.FormType.FinalCertMWD16, CAFgenConsts.modPublicValues.FormType.FinalCertMWDSCOT16, CAFgenConsts.modPublicValues.FormType.FinalStatementDB05, CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB05, CAFgenConsts.modPublicValues.FormType.FinalStatementDB11, CAFgenConsts.modPublicValues.FormType.FinalStatementContractorDB11, CAFgenConsts.modPublicValues.FormType.FinalStatementDB16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasFinalCertificate() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetFinalCertificateCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetFinalCertificateAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetFinalCertificateAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasFinalCertificate() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetFinalCertificateCount() - 1
                            If CDbl(objContract.GetDraftForms().GetFinalCertificateAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetFinalCertificateAt(i)
                            End If
                        Next
                    End If

                ' All non-completion certificate editions, including the combined IFC/MW 80 one,
                ' share CertificateOfNonCompletion and are matched by sequence number.
                Case CAFgenConsts.modPublicValues.FormType.NonCompletionJCT, CAFgenConsts.modPublicValues.FormType.NonCompletionSBC05, CAFgenConsts.modPublicValues.FormType.NonCompletionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.NonCompletionIFC, CAFgenConsts.modPublicValues.FormType.NonCompletionIC05, CAFgenConsts.modPublicValues.FormType.NonCompletionICD05, CAFgenConsts.modPublicValues.FormType.NonCompletionMW, _
                     CAFgenConsts.modPublicValues.FormType.NonCompletionMW05, CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT05, CAFgenConsts.modPublicValues.FormType.NonCompletionMWD05, CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT05, CAFgenConsts.modPublicValues.FormType.NonCompletionJCT80, CAFgenConsts.modPublicValues.FormType.NonCompletionIFCMW80, CAFgenConsts.modPublicValues.FormType.NonCompletionDB05, _
                     CAFgenConsts.modPublicValues.FormType.NonCompletionSBC11, CAFgenConsts.modPublicValues.FormType.NonCompletionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.NonCompletionIC11, CAFgenConsts.modPublicValues.FormType.NonCompletionICD11, CAFgenConsts.modPublicValues.FormType.NonCompletionMW11, CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT11, _
                     CAFgenConsts.modPublicValues.FormType.NonCompletionMWD11, CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT11, CAFgenConsts.modPublicValues.FormType.NonCompletionDB11, CAFgenConsts.modPublicValues.FormType.NonCompletionSBC16, CAFgenConsts.modPublicValues.FormType.NonCompletionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.NonCompletionIC16, _
                     CAFgenConsts.modPublicValues.FormType.NonCompletionICD16, CAFgenConsts.modPublicValues.FormType.NonCompletionMW16, CAFgenConsts.modPublicValues.FormType.NonCompletionMWSCOT16, CAFgenConsts.modPublicValues.FormType.NonCompletionMWD16, CAFgenConsts.modPublicValues.FormType.NonCompletionMWDSCOT16, CAFgenConsts.modPublicValues.FormType.NonCompletionDB16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasCertificateOfNonCompletion() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetCertificateOfNonCompletionCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetCertificateOfNonCompletionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetCertificateOfNonCompletionAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasCertificateOfNonCompletion() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetCertificateOfNonCompletionCount() - 1
                            If CDbl(objContract.GetDraftForms().GetCertificateOfNonCompletionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetCertificateOfNonCompletionAt(i)
                            End If
                        Next
                    End If

                ' Making-good-defects certificates for every edition are searched in
                ' CertificateOfCompletionOfMakingGoodDefects, issued before draft.
                Case CAFgenConsts.modPublicValues.FormType.MakingGoodDefect, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectJCT80, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIFC, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB05, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB11, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBC16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectSBCSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectIC16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectICD16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMW16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWD16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectMWDSCOT16, CAFgenConsts.modPublicValues.FormType.MakingGoodDefectDB16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasCertificateOfCompletionOfMakingGoodDefects() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetCertificateOfCompletionOfMakingGoodDefectsCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetCertificateOfCompletionOfMakingGoodDefectsAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetCertificateOfCompletionOfMakingGoodDefectsAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasCertificateOfCompletionOfMakingGoodDefects() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetCertificateOfCompletionOfMakingGoodDefectsCount() - 1
                            If CDbl(objContract.GetDraftForms().GetCertificateOfCompletionOfMakingGoodDefectsAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetCertificateOfCompletionOfMakingGoodDefectsAt(i)
                            End If
                        Next
                    End If


                ' Completion date notices, extensions of time, design-and-build revisions and the
                ' adjustments to the completion date all share the RevisionToCompletionDate
                ' collection. Numbering across these form kinds is therefore one sequence as far
                ' as this lookup is concerned.
                Case CAFgenConsts.modPublicValues.FormType.CompletionDate, CAFgenConsts.modPublicValues.FormType.CompletionDateSBC05, CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT05, CAFgenConsts.modPublicValues.FormType.CompletionDateJCT80, CAFgenConsts.modPublicValues.FormType.CompletionDateSBC11, CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT11, CAFgenConsts.modPublicValues.FormType.CompletionDateSBC16, CAFgenConsts.modPublicValues.FormType.CompletionDateSBCSCOT16, CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateDB05, CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateDB11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIFC, _
                     CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIC05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeICD05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIFCMW80, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMW, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMW05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWSCOT05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWD05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWDSCOT05, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeIC11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeICD11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMW11, _
                     CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWSCOT11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWD11, CAFgenConsts.modPublicValues.FormType.ExtensionOfTimeMWDSCOT11, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateIC16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateICD16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMW16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMWSCOT16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMWD16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateMWDSCOT16, CAFgenConsts.modPublicValues.FormType.AdjustmentToCompletionDateDB16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasRevisionToCompletionDate() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetRevisionToCompletionDateCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetRevisionToCompletionDateAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasRevisionToCompletionDate() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetRevisionToCompletionDateCount() - 1
                            If CDbl(objContract.GetDraftForms().GetRevisionToCompletionDateAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetRevisionToCompletionDateAt(i)
                            End If
                        Next
                    End If

                ' Partial possession editions share the PartialPossessionByEmployer collection and
                ' are matched by sequence number.
                Case CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC05, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT05, CAFgenConsts.modPublicValues.FormType.PartialPossessionIFC, CAFgenConsts.modPublicValues.FormType.PartialPossessionIC05, CAFgenConsts.modPublicValues.FormType.PartialPossessionICD05, CAFgenConsts.modPublicValues.FormType.PartialPossessionJCT80, CAFgenConsts.modPublicValues.FormType.PartialPossessionDB05, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC11, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT11, CAFgenConsts.modPublicValues.FormType.PartialPossessionIC11, CAFgenConsts.modPublicValues.FormType.PartialPossessionICD11, CAFgenConsts.modPublicValues.FormType.PartialPossessionDB11, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBC16, CAFgenConsts.modPublicValues.FormType.PartialPossessionSBCSCOT16, CAFgenConsts.modPublicValues.FormType.PartialPossessionIC16, CAFgenConsts.modPublicValues.FormType.PartialPossessionICD16, CAFgenConsts.modPublicValues.FormType.PartialPossessionDB16
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasPartialPossessionByEmployer() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetPartialPossessionByEmployerCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetPartialPossessionByEmployerAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetPartialPossessionByEmployerAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasPartialPossessionByEmployer() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetPartialPossessionByEmployerCount() - 1
                            If CDbl(objContract.GetDraftForms().GetPartialPossessionByEmployerAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetPartialPossessionByEmployerAt(i)
                            End If
                        Next
                    End If

                ' Only the two cancellation editions listed map to CancellationNonCompletion, so
                ' other cancellation form types fall through and return Nothing.
                Case CAFgenConsts.modPublicValues.FormType.CancellationJCT80, CAFgenConsts.modPublicValues.FormType.CancellationIFC84
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasCancellationNonCompletion() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetCancellationNonCompletionCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetCancellationNonCompletionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetCancellationNonCompletionAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasCancellationNonCompletion() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetCancellationNonCompletionCount() - 1
                            If CDbl(objContract.GetDraftForms().GetCancellationNonCompletionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetCancellationNonCompletionAt(i)
                            End If
                        Next
                    End If

                ' Section-level completion date revisions for design-and-build use their own
                ' collection, separate from the whole-contract revisions handled above.
                Case CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateSectionDB05, CAFgenConsts.modPublicValues.FormType.RevisionToCompletionDateSectionDB11
                    If objContract.HasIssuedForms() AndAlso objContract.GetIssuedForms().HasRevisionToCompletionDateSection() Then
                        For i As Integer = 0 To objContract.GetIssuedForms().GetRevisionToCompletionDateSectionCount() - 1
                            If CDbl(objContract.GetIssuedForms().GetRevisionToCompletionDateSectionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetIssuedForms().GetRevisionToCompletionDateSectionAt(i)
                            End If
                        Next
                    End If
                    If objContract.HasDraftForms() AndAlso objContract.GetDraftForms().HasRevisionToCompletionDateSection() Then
                        For i As Integer = 0 To objContract.GetDraftForms().GetRevisionToCompletionDateSectionCount() - 1
                            If CDbl(objContract.GetDraftForms().GetRevisionToCompletionDateSectionAt(i).GetSeqNumber().ToString()) = intSeqNo Then
                                Return objContract.GetDraftForms().GetRevisionToCompletionDateSectionAt(i)
                            End If
                        Next
                    End If

            End Select

            ' This line is reached when enFormType is in no Case, or when its family holds no
            ' issued or draft form with the requested number.
            Return Nothing

        Catch objException As Exception

            ' Exceptions from the document accessors or from CDbl end the search with Nothing
            ' rather than reaching the caller.
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' Returns the first company whose global ID text equals strID, ignoring case under Option
    ''' Compare Text, or Nothing when none matches. There is no Try block, so an exception here,
    ''' such as from a Nothing objOutlineDOM, goes to the caller.
    ''' </summary>
    Friend Function FindACompany(ByVal objOutlineDOM As CaltaDor.CaltaDorType, ByVal strID As String) As CaltaDor.ContactType
        For i As Integer = 0 To objOutlineDOM.GetCompanyCount() - 1
            If objOutlineDOM.GetCompanyAt(i).GetGlobalID().ToString() = strID Then
                Return objOutlineDOM.GetCompanyAt(i)
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Sets the default layout and job-list globals, then overlays stored user values by calling
    ''' ReadValuesFromRegistry. This order matters: some settings, such as window left and top and
    ''' the builder references height, are only replaced when a stored value passes its check, so
    ''' they keep the defaults set here. This method also records g_ScreenHeight, which
    ''' ReadValuesFromRegistry needs.
    ''' </summary>
    Friend Sub InitializeGlobalValues()

        ' This default never survives, because ReadValuesFromRegistry sets g_intWindowState in
        ' both of its branches.
        g_intWindowState = FormWindowState.Maximized

        g_intWindowLeft = 0
        g_intWindowTop = 0

        ' Only the primary screen's full bounds are used, not its working area, so a taskbar is
        ' included in these sizes.
        Dim rect As System.Drawing.Rectangle = PrimaryScreen.Bounds

        Dim screenWidth As Integer = rect.Width
        Dim screenHeight As Integer = rect.Height

        ' The default width depends on the screen. For example, a 1920-pixel screen gives 760,
        ' while a 640-pixel screen gives 600. A screen exactly 760 wide also gets 600 because the
        ' test is strictly greater.
        If screenWidth > 760 Then
            g_intWindowWidth = 760
        Else
            g_intWindowWidth = 600
        End If

        ' Same rule for height: a 1080-pixel screen gives 560, a 480-pixel screen gives 440, and
        ' exactly 560 gives 440.
        If screenHeight > 560 Then
            g_intWindowHeight = 560
        Else
            g_intWindowHeight = 440
        End If

        g_ScreenHeight = screenHeight

        ' These minimums are plain assignments here; nothing in this method checks the chosen
        ' width and height against them.
        g_intWindowMinWidth = 560
        g_intWindowMinHeight = 440

        ' Starting sizes for the builder and guidance panels, replaced later when
        ' ReadValuesFromRegistry finds stored values.
        g_intBuilderWidth = 200
        g_intBuilderReferencesHeight = 400

        g_intGuidanceWidth = 200

        ' The "previous" sizes are only given defaults here; this module neither reads them from
        ' nor writes them to the registry.
        g_intPreviousBuilderWidth = 150
        g_intPreviousBuilderReferencesHeight = 150
        g_intPreviousGuidanceWidth = 150
        g_intPreviousGuidanceTopHeight = 400

        ' The splitter sits 160 pixels above the bottom of the default window. For example, 560 -
        ' 160 = 400, or 440 - 160 = 280 on a small screen.
        g_intSplitterDistance = g_intWindowHeight - 160

        g_bIsStatusBarVisible = True
        g_bIsToolBarVisible = True
        g_bShowingDemo = False

        ' Sort type 2 is also the fallback ReadValuesFromRegistry uses when no valid stored sort
        ' type is found.
        g_intJobExplorerSortType = 2
        g_intShowingJobsType = ShowingJobsType.Real

        ' Empty import path; ReadValuesFromRegistry only replaces it when the registry holds a
        ' non-empty value.
        g_strImportLocation = ""

        'Do not use gCAFgenMainForm - user settings are always defaults
        ReadValuesFromRegistry()

    End Sub

    ''' <summary>
    ''' Returns the ProjectsFolder value from the current user's assistant settings key, or the
    ''' empty string the variable starts with if ReadRegistry supplies nothing else.
    ''' </summary>
    Friend Function GetQUAVOVEXParentProjectLocation() As String

        Dim strQUAVOVEXAssistantWorkspaceLocation As String = ""

        ReadRegistry(Registry.CurrentUser, REGLOC_NBSASSISTANT_SETTINGS, "ProjectsFolder", strQUAVOVEXAssistantWorkspaceLocation)


        Return strQUAVOVEXAssistantWorkspaceLocation

    End Function

#Region "User Preferences...."

    ''' <summary>
    ''' Reads the "WarningBox" flag that WriteValuesToRegistry stores from
    ''' g_blnNearlyEndOfLicenceWarningCheckbox, so the two keep a round trip. A missing value gives
    ''' False, and so does any failure, such as CBool on a stored string that is not a Boolean.
    ''' </summary>
    Friend Function ReadValuesFromRegistryForLicenceWarningCheckbox() As Boolean
        Try
            'read value from Registry to tell use whether to show Licence warning screen or not - (default is True with key value of 0)

            Dim blnNearlyEndOfLicenceWarningCheckbox As Boolean = False

            Dim objValue As Object = Nothing
            ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WarningBox", objValue)
            ' ReadRegistry is passed Nothing, so a Nothing result here means no usable stored
            ' value and the False default is kept.
            If objValue Is Nothing Then
                'default is show warning
                blnNearlyEndOfLicenceWarningCheckbox = False
            Else
                ' CBool accepts stored text such as "True" or "False", or a number, where 0 gives
                ' False and anything else gives True.
                blnNearlyEndOfLicenceWarningCheckbox = CBool(objValue)
            End If

            'Default value is false
            Return blnNearlyEndOfLicenceWarningCheckbox

        Catch objException As Exception

            Return False

        End Try
    End Function

    ''' <summary>
    ''' Loads every stored display and path preference into the module globals. Each value is
    ''' validated and given a fallback, so a missing or out-of-range entry never leaves a global
    ''' unset, except for the few settings that have no Else and keep their previous value. Most
    ''' reads preload -1 or "" into objValue and treat Nothing or that value as "absent". The
    ''' comparisons on objValue are late-bound, so stored strings and numbers are both compared
    ''' numerically where possible.
    ''' </summary>
    Public Sub ReadValuesFromRegistry()
        'g_intWindowState must be read first to find current value

        Dim MIN_SCREEN_WIDTH As Integer = 40 'if screen is mimimised, this is the screen width

        Dim MIN_WINDOW_WIDTH As Integer = 200
        Dim MIN_WINDOW_HEIGHT As Integer = 160

        Dim rect As System.Drawing.Rectangle
        Dim screenWidth As Integer
        Dim screenheight As Integer

        rect = PrimaryScreen.Bounds

        screenWidth = rect.Width
        screenheight = rect.Height

        'Get Datasource from the registry
        Dim objValue As Object = ""
        ' With Option Compare Text, a Nothing result compares equal to "", so a missing Datasource
        ' value takes the Else branch and clears DataSourceLocation.
        ReadRegistry(Registry.CurrentUser, REGLOC_PATHS, "Datasource", objValue)
        If objValue <> "" Then
            'default is to read from the registry in the CP Datasource project method (in CaltaDor)
            DataSourceLocation = CStr(objValue)
        Else
            'meed it for ReadCAIValues (if the registry is empty) - cleared for production code
            DataSourceLocation = ""
        End If

        'Get the import directory from the registry
        objValue = ""
        ' The import folder is only replaced when non-empty; otherwise it keeps the value set
        ' before this call, which InitializeGlobalValues sets to "".
        ReadRegistry(Registry.CurrentUser, REGLOC_PATHS, "Import", objValue)
        If objValue <> "" Then
            'default is ""
            g_strImportLocation = CStr(objValue)
        End If

        g_strQUAVOVEXAddressBookLocation = ConvertToUNC("C:\TEST")

        'read in window state
        objValue = -1
        ' A stored state of 0 or more is taken as is, so a stored Minimized value would be
        ' restored here. A missing value gives Normal, which also replaces the Maximized default
        ' from InitializeGlobalValues.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowState", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intWindowState = CInt(objValue)
        Else
            g_intWindowState = FormWindowState.Normal
        End If

        'read in window left
        objValue = -1
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowLeft", objValue)

        ' A left value is accepted only from 0 to screenWidth - 41. For example, on a 1920-pixel
        ' screen, 1879 is kept but 1880 or -5 is ignored, and the earlier value, 0 from
        ' InitializeGlobalValues, stays.
        If Not objValue Is Nothing AndAlso objValue > -1 _
            AndAlso objValue < screenWidth - MIN_SCREEN_WIDTH Then
            g_intWindowLeft = CInt(objValue)
        End If

        'read in window top
        objValue = -1
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowTop", objValue)
        ' Same rule against screen height: on a 1080-pixel screen, top values from 0 to 1039 are
        ' accepted.
        If Not objValue Is Nothing AndAlso objValue > -1 _
            AndAlso objValue < screenheight - MIN_SCREEN_WIDTH Then
            g_intWindowTop = CInt(objValue)
        End If


        'read in window width
        objValue = -1
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowWidth", objValue)
        ' Missing width gives 800, larger than the 760 default chosen earlier from the screen
        ' size. A stored value must be above 200 to be used, so 150 and 200 both become 200, while
        ' 201 is kept.
        If objValue Is Nothing OrElse objValue = -1 Then
            g_intWindowWidth = 800
        ElseIf objValue > MIN_WINDOW_WIDTH Then
            g_intWindowWidth = CInt(objValue)
        Else
            g_intWindowWidth = MIN_WINDOW_WIDTH
        End If

        'read in window height
        objValue = -1
        ' Missing height gives 600; stored values of 160 or less are raised to 160, and anything
        ' larger is kept.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowHeight", objValue)
        If objValue Is Nothing OrElse objValue = -1 Then
            g_intWindowHeight = 600
        ElseIf objValue > MIN_WINDOW_HEIGHT Then
            g_intWindowHeight = CInt(objValue)
        Else
            g_intWindowHeight = MIN_WINDOW_HEIGHT
        End If

        'default guidance top height to slightly below the middle of the form
        If g_intWindowState = FormWindowState.Maximized Then
            ' Maximized windows use the screen height: with g_ScreenHeight = 1080, CInt(540 - 22)
            ' = 518. This value is replaced below when a stored GuidanceTopHeight exists.
            g_intGuidanceTopHeight = CInt(g_ScreenHeight / 2 - 22)
        Else
            ' A normal window uses its own height: 600 gives CInt(300 - 56) = 244, and the minimum
            ' height 160 gives 24.
            g_intGuidanceTopHeight = CInt(g_intWindowHeight / 2 - 56)
        End If

        'set overview width in the registry
        objValue = -1
        ' Any stored width of 0 or more is kept; without one, the width is a fifth of the window
        ' width, so 800 gives 160.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "GuidanceWidth", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intGuidanceWidth = CInt(objValue)
        Else
            g_intGuidanceWidth = CInt(0.2 * g_intWindowWidth)
        End If

        'set cafPanel height in the registry
        objValue = -1
        ' The CAF panel height falls back to a fifth of the window height, so 600 gives 120. CInt
        ' rounds halves to even, so a height of 603 gives 120.6, which rounds to 121.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "CAFHeight", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intCafPanelHeight = CInt(objValue)
        Else
            g_intCafPanelHeight = CInt(0.2 * g_intWindowHeight)
        End If

        'set splitter distance height in the registry
        objValue = -1
        ' Without a stored value, the splitter is placed 160 pixels above the window height chosen
        ' above, so a 600-pixel window gives 440.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "SplitterDistance", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intSplitterDistance = CInt(objValue)
        Else
            g_intSplitterDistance = g_intWindowHeight - 160
        End If

        'set guidance top height in the registry
        objValue = -1
        ' A stored GuidanceTopHeight replaces the default computed above. Otherwise the same
        ' maximized or normal formula is applied again, so the result matches the earlier default.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "GuidanceTopHeight", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intGuidanceTopHeight = CInt(objValue)
        Else
            'default guidance top height to slightly below the middle of the form
            If g_intWindowState = FormWindowState.Maximized Then
                g_intGuidanceTopHeight = CInt(g_ScreenHeight / 2 - 22)
            Else
                g_intGuidanceTopHeight = CInt(g_intWindowHeight / 2 - 56)
            End If
        End If

        'set designer width in the registry
        objValue = -1
        ' The builder width falls back to a fifth of the window height, for example 600 gives 120,
        ' and not the 200 set in InitializeGlobalValues.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "BuilderWidth", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intBuilderWidth = CInt(objValue)
        Else
            g_intBuilderWidth = CInt(0.2 * g_intWindowHeight)
        End If

        'set designerReferences height in the registry
        objValue = -1
        ' There is no Else, so when no value is stored, the builder references height keeps its
        ' earlier value, 400 after InitializeGlobalValues.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "BuilderReferencesHeight", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intBuilderReferencesHeight = CInt(objValue)
        End If

        'set sorting type in the registry
        Dim objOldValue As Object = -1
        ' Both sort-type keys are read into separate objects preloaded with -1, so "missing" can
        ' be detected for each one independently below.
        Dim objNewValue As Object = -1

        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "JobSortType", objOldValue)
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ActiveJobSortType", objNewValue)

        ' When both keys exist and the older JobSortType is 0 to 3, it is used directly; for
        ' example, stored values of 1 and 5 give a sort type of 1.
        If objNewValue > -1 AndAlso objOldValue > -1 AndAlso objOldValue <= 3 Then
            g_intJobExplorerSortType = CInt(objOldValue)
        Else
            ' When the newer key is missing or the older value is above 3, the older value is
            ' assigned, but the Select below overwrites it in every branch. Active sort types 5, 6
            ' and 7 map to 2, 0 and 1, and anything else gives 2.
            If objOldValue > -1 Then
                g_intJobExplorerSortType = CInt(objOldValue)
                Select Case g_intActiveJobExplorerSortType
                    Case 5 : g_intJobExplorerSortType = 2
                    Case 6 : g_intJobExplorerSortType = 0
                    Case 7 : g_intJobExplorerSortType = 1
                    Case Else : g_intJobExplorerSortType = 2
                End Select
            Else
                ' Neither key usable gives the same default of 2 that InitializeGlobalValues uses.
                g_intJobExplorerSortType = 2
            End If
        End If

        'set sorting type in the registry
        'should be 1 or 2 (i.e not <1)
        objValue = -1
        ' Any stored order of 0 or more is kept, and a missing one gives 2.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "JobSortOrder", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intJobExplorerSortOrder = CInt(objValue)
        Else
            g_intJobExplorerSortOrder = 2
        End If

        'set sorting type in the registry
        'should be 2 or 3 (i.e not >3)
        objValue = -1
        ' ActiveJobSortType is read again here, this time into its own global, with 3 as the
        ' fallback when absent or negative.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ActiveJobSortType", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intActiveJobExplorerSortType = CInt(objValue)
        Else
            g_intActiveJobExplorerSortType = 3
        End If

        'set sorting type in the registry
        'should be 1 or 2 (i.e not <1)
        objValue = -1
        ' Any stored active sort order of 0 or more is kept, and a missing one gives 2.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ActiveJobSortOrder", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intActiveJobExplorerSortOrder = CInt(objValue)
        Else
            g_intActiveJobExplorerSortOrder = 2
        End If

        'read in Is ToolBarVisible from registry and SET
        objValue = ""
        ' The preloaded "" detects absence. A stored value is converted with CBool, so "True" or
        ' "False" text round-trips with what WriteValuesToRegistry writes.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ToolBarVisible", objValue)
        If objValue <> "" Then
            g_bIsToolBarVisible = CBool(objValue)
        Else
            g_bIsToolBarVisible = True
        End If
        g_bIsToolBarVisible = False
        'read and set  in which jobs to show (live or active)
        objValue = -1
        ' Any stored value of 0 or more is cast to the jobs-type global; a missing one falls back
        ' to the Real setting.
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ShowingJobsType", objValue)
        If Not objValue Is Nothing AndAlso objValue > -1 Then
            g_intShowingJobsType = CInt(objValue)
        Else
            g_intShowingJobsType = ShowingJobsType.Real
        End If

        'read editor window state in from registry and set r
        objValue = -1
        ReadRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "EditorWindowState", objValue)
        ' Only 0 and 2 are accepted, which are FormWindowState.Normal and Maximized, so a stored
        ' Minimized (1) or a missing -1 leaves g_intEditorWindowState unchanged.
        If objValue = 0 Or objValue = 2 Then
            g_intEditorWindowState = CInt(objValue)
        End If

        objValue = ""
        ' The install path is read from the machine-wide hive, not the user hive. A missing or
        ' empty value sets the path to "".
        ReadRegistry(Registry.LocalMachine, REGLOC_NBSASSISTANT_INSTALLATION, "Install Path", objValue)
        If objValue = "" Then
            g_strQUAVOVEXAssistantExeLocation = ""
        Else
            g_strQUAVOVEXAssistantExeLocation = CStr(objValue)
        End If

        ' The diagnostic flag is stored as "True" after each read, and WriteValuesToRegistry
        ' stores "False" at its end. So between a read and the next save, the registry shows
        ' "True".
        WriteWindowDiagIntoRegistry(True)

    End Sub

    ''' <summary>
    ''' Public entry point for saving preferences; it delegates to the private writer so callers do
    ''' not depend on its key layout.
    ''' </summary>
    Friend Sub PersistGlobalVariables()
        'Do not use gCAFgenMainForm - user settings are always defaults

        WriteValuesToRegistry()

    End Sub


    ''' <summary>
    ''' Writes the globals back under the same key names ReadValuesFromRegistry reads. "JobSortType"
    ''' and "ActiveJobSortType" feed the sort-type choice there, so renaming a key on one side
    ''' breaks restoring it on the other.
    ''' </summary>
    Private Sub WriteValuesToRegistry()

        WriteRegistry(Registry.CurrentUser, REGLOC_PATHS, "Datasource", DataSourceLocation)

        WriteRegistry(Registry.CurrentUser, REGLOC_PATHS, "Import", g_strImportLocation)

        ' When minimized, the state and bounds are not written, so the last non-minimized state
        ' saved earlier is what is restored next time.
        If Not g_intWindowState = FormWindowState.Minimized Then
            WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowState", g_intWindowState)
            ' Bounds are saved only for a normal window. A maximized session keeps the earlier
            ' normal-size bounds in the registry, so un-maximizing after a restart returns to
            ' them.
            If g_intWindowState = FormWindowState.Normal Then
                WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowLeft", g_intWindowLeft)
                WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowTop", g_intWindowTop)
                WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowWidth", g_intWindowWidth)
                WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowHeight", g_intWindowHeight)
            End If
        End If

        ' Panel sizes are written regardless of window state, so they always reflect the latest
        ' values in the globals.
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "BuilderWidth", g_intBuilderWidth)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "BuilderReferencesHeight", g_intBuilderReferencesHeight)   'designerReferencesHeight
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "GuidanceWidth", g_intGuidanceWidth)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "GuidanceTopHeight", g_intGuidanceTopHeight)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ToolBarVisible", g_bIsToolBarVisible)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "SplitterDistance", g_intSplitterDistance)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "CAFHeight", g_intCafPanelHeight)

        ' Sort settings are written as integers, which the late-bound checks in
        ' ReadValuesFromRegistry compare against -1 and 3 when reading them back.
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "JobSortType", g_intJobExplorerSortType)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "JobSortOrder", g_intJobExplorerSortOrder)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ActiveJobSortType", g_intActiveJobExplorerSortType)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ActiveJobSortOrder", g_intActiveJobExplorerSortOrder)

        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ShowingDemos", g_bShowingDemo)
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "ShowingJobsType", g_intShowingJobsType)

        ' As with the main window, a minimized editor state is not saved, matching the read side
        ' that accepts only 0 and 2.
        If Not g_intEditorWindowState = FormWindowState.Minimized Then
            WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "EditorWindowState", g_intEditorWindowState)
        End If

        ' This is the key that ReadValuesFromRegistryForLicenceWarningCheckbox reads back.
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WarningBox", g_blnNearlyEndOfLicenceWarningCheckbox)
        ' Stores the version reported by GetProductVersion under "CurrentVersion".
        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "CurrentVersion", GetProductVersion())

        ' Resets the diagnostic flag to "False" as the last step of a save, pairing with the
        ' "True" written when values are read.
        WriteWindowDiagIntoRegistry(False)

    End Sub
#End Region

    ''' <summary>
    ''' Stores the flag as the text "True" or "False" (Boolean.ToString), not as a number.
    ''' </summary>
    Public Sub WriteWindowDiagIntoRegistry(ByVal blnValue As Boolean)

        WriteRegistry(Registry.CurrentUser, REGLOC_DISPLAY_SETTINGS, "WindowDiag", blnValue.ToString)

    End Sub

    ''' <summary>
    ''' Copies an embedded text resource, named relative to ROOT_NAME_SPACE, into a new temporary
    ''' file and returns that file's path. The caller owns the file and must delete it.
    ''' </summary>
    Public Function GetResTempPath(ByVal resName As String) As String

        Dim reader As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(ROOT_NAME_SPACE & "." & resName)
        ' GetTempFileName creates an empty file with a unique name; it is deleted and then
        ' recreated by the StreamWriter below, keeping the unique name.
        Dim resPath As String = System.IO.Path.GetTempFileName

        If System.IO.File.Exists(resPath) Then System.IO.File.Delete(resPath)
        Using objReader As New System.IO.StreamReader(reader)
            Using objWriter As New System.IO.StreamWriter(resPath)

                ' Copying is done line by line as text, so line endings become Environment.NewLine
                ' and the output always ends with a line break. The StreamWriter uses its default
                ' UTF-8 encoding, so only text resources should be copied this way.
                While objReader.Peek > -1
                    objWriter.WriteLine(objReader.ReadLine())
                End While
                objWriter.Close()
            End Using
        End Using

        Return resPath
    End Function

    ''' <summary>
    ''' Returns True as soon as any advance payment amount is above zero, checking the main
    ''' contractor's payment first and then each nominated sub-contract in order. Payments without
    ''' an amount, and amounts of zero or below, count as none, so a job with only a 0.00 advance
    ''' gives False.
    ''' </summary>
    Friend Function DoesJobHaveAnyAdvancePayment(ByVal objContract As ContractType) As Boolean

        If objContract.GetContractConditions.HasMainContractorAdvancePayment Then
            If objContract.GetContractConditions.GetMainContractorAdvancePayment.HasAmount Then
                ' Decimal.Compare gives a positive result only for amounts strictly greater than
                ' 0, so 0.01 counts but 0 does not.
                If Decimal.Compare(objContract.GetContractConditions.GetMainContractorAdvancePayment.GetAmount.Value, 0) > 0 Then
                    Return True
                End If
            End If
        End If

        ' An empty nominated sub-contract list skips the loop and falls through to False.
        For i As Integer = 0 To objContract.GetNominatedSubContractCount() - 1
            If objContract.GetNominatedSubContractAt(i).HasNSCAdvancePayment() Then
                If objContract.GetNominatedSubContractAt(i).GetNSCAdvancePayment().HasAmount() Then
                    If Decimal.Compare(objContract.GetNominatedSubContractAt(i).GetNSCAdvancePayment().GetAmount().Value, 0) > 0 Then
                        Return True
                    End If
                End If
            End If
        Next

        Return False

    End Function

    'methods to get and set values held in the Registry
    'consts are Dont_ShowAgain, and Val
    Function GetRegistryItem(ByRef vstr_Keyname As String, ByVal vstr_DefaultValue As String) As String

        ' Returns the stored text for vstr_Keyname from the DontShowAgain options subkey under
        ' HKEY_CURRENT_USER. If the subkey does not exist yet, it is created and seeded with
        ' vstr_DefaultValue. A missing or empty stored value also returns the default, though only
        ' the first-creation path writes that default into the registry.
        Dim objRegistryKey As RegistryKey
        Dim str_KeyValue As String

        'make sure subkey exists
        objRegistryKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", True)
        ' OpenSubKey returns Nothing when the subkey is absent, which is the only case in which
        ' the default is written.
        If objRegistryKey Is Nothing Then
            objRegistryKey = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain")
            objRegistryKey.SetValue(vstr_Keyname, vstr_DefaultValue)
        End If
        ' The writable handle is closed before reopening read-only, so only a read-only handle is
        ' held while reading.
        objRegistryKey.Close()

        'Saved reg values
        objRegistryKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", False)

        'Get the value from the Registry
        str_KeyValue = objRegistryKey.GetValue(vstr_Keyname)
        ' GetValue returns Nothing for an absent name; assigning that to a String gives Nothing,
        ' which the next check treats as empty.
        objRegistryKey.Close()

        If String.IsNullOrEmpty(str_KeyValue) Then
            str_KeyValue = vstr_DefaultValue
        End If

        Return str_KeyValue

    End Function

    ''' <summary>
    ''' Writes vstr_KeyValue under vstr_Keyname in the same DontShowAgain subkey read by
    ''' GetRegistryItem, creating the subkey first if needed. The value is stored as a string, and
    ''' the ByRef arguments are not changed.
    ''' </summary>
    Sub SetRegistryItem(ByRef vstr_Keyname As String, ByRef vstr_KeyValue As String)

        Dim vobj_RegistryKey As RegistryKey
        ' The key is opened writable because SetValue on a read-only handle would throw.
        vobj_RegistryKey = Registry.CurrentUser.OpenSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain", True)

        'Create the key if it does not exist
        If vobj_RegistryKey Is Nothing Then
            ' CreateSubKey returns a writable handle, so the value can be set straight away in
            ' both branches.
            vobj_RegistryKey = Registry.CurrentUser.CreateSubKey("Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator\Options\DontShowAgain")
            vobj_RegistryKey.SetValue(vstr_Keyname, vstr_KeyValue)
        Else
            vobj_RegistryKey.SetValue(vstr_Keyname, vstr_KeyValue)
        End If
        ' The handle is closed after either branch, so the write is handed to the registry before
        ' the method returns.
        vobj_RegistryKey.Close()

    End Sub


End Module
