Imports Altova.Types
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

''' <summary>
''' A stored form code goes through GetFormType and RunReport's choice to the report class
''' that prints it, and each job-report command reaches its report. frmMain starts behind the
''' licence check and opens a job made by the test (SetActiveProject); the report's class is read
''' from what RunReport gives out: the exported PDF's title or the preview's report.
''' </summary>
<Collection("frmMain")>
Public Class FormTypeTests

    ''' <summary>(stored form code, contract revision, report class): every form family once.</summary>
    Private Shared ReadOnly Rows As String(,) = {
        {STR_FORMCODE_INSTRUCTION_GENERIC, "", "ActiveReportInstruction"},
        {STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16, "", "ActiveReportInstruction16"},
        {STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT80, "", "ActiveReportInstruction80"},
        {STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, "", "ActiveReportInterim"},
        {STR_FORMCODE_INTERIM_CERTIFICATE_SBC05, "2011", "ActiveReportInterim11"},
        {STR_FORMCODE_INTERIM_PAYMENT_DB16, "", "ActiveReportInterimDB16"},
        {STR_FORMCODE_INTERIM_CERTIFICATE_IC16, "", "ActiveReportInterimIC16"},
        {STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05, "", "ActiveReportProgress"},
        {STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16, "", "ActiveReportInterimMW16"},
        {STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16, "", "ActiveReportRetention"},
        {STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98, "", "ActiveReportReimburse"},
        {STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05, "", "ActiveReportReimburseIFC"},
        {STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05, "", "ActiveReportDirection"},
        {STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98, "", "ActiveReportProof"},
        {STR_FORMCODE_FINAL_CERTIFICATE_IFC98, "", "ActiveReportFinalIFC"},
        {STR_FORMCODE_FINAL_STATEMENT_DB05, "", "ActiveReportFinalDB"},
        {STR_FORMCODE_FINAL_CERTIFICATE_MWD05, "2011", "ActiveReportFinalMW11"},
        {STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98, "", "ActiveReportFailComplete"},
        {STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05, "", "ActiveReportNonCompletion"},
        {STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16, "", "ActiveReportNonCompletionMW16"},
        {STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98, "", "ActiveReportPractical"},
        {STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16, "", "ActiveReportPractical16"},
        {STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16, "", "ActiveReportSection16"},
        {STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98, "", "ActiveReportPracticalContractor"},
        {STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05, "", "ActiveReportDefect"},
        {STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16, "", "ActiveReportDefectMW16"},
        {STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05, "", "ActiveReportExtensionIFC"},
        {STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05, "", "ActiveReportCompletion"},
        {STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_IFC84, "", "ActiveReportCancellation"},
        {STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16, "", "ActiveReportPartial16"}}

    ''' <summary>The Job menu's job-report command handlers and the report each shows.</summary>
    Private Shared ReadOnly Commands As String(,) = {
        {"mnuJobJobInstructionsReport2_Click", "ActiveReportJobInstructions"},
        {"mnuJobJobActivityReport2_Click", "ActiveReportJobActivity"},
        {"mnuJobJobValuationReport2_Click", "ActiveReportJobValuation"},
        {"mnuJobJobFinancialReport2_Click", "ActiveReportJobFinancial"},
        {"mnuJobJobCostTrackingReport2_Click", "ActiveReportJobAICostTracking"}}

    ''' <summary>A job with the details frmMain asks for before forms are added, open in frmMain.</summary>
    Private Shared Function OpenJob(ByVal t As TestStore, ByVal s As StartBehindLicence) As ProjectType
        Dim id As String = t.NewJob("Hall").GetProjectID.ToString
        Dim p As ProjectType = t.Store.CheckOutProject(id, GetCurrentUser(), GetMachineID)
        Dim cc As New ContractConditionsType()
        cc.AddEmployer(TestStore.NewCompany("Client Ltd", STR_ROLENAME_EMPLOYER))
        cc.AddContractor(TestStore.NewCompany("Builder Ltd", STR_ROLENAME_CONTRACTOR))
        cc.AddDated(New SchemaString(New Date(2024, 1, 10).ToShortDateString))
        cc.AddPossessionDate(New SchemaString(New Date(2024, 2, 1).ToShortDateString))
        cc.AddOriginalCompletionDate(New SchemaString(New Date(2024, 12, 20).ToShortDateString))
        Dim sum As New MonetaryValueType()
        sum.AddAmount(New SchemaDecimal(100000D))
        cc.AddContractSum(sum)
        cc.AddNominatedSubContractorsAllowed(New SchemaBoolean(False))
        cc.AddSectionalCompletionAllowed(New SchemaBoolean(False))
        p.GetContract.AddContractConditions(cc)
        p.GetContract.AddContractForm(t.Store.ContractForm(STR_CONTRACTFORM_SBC16))
        p.GetContract.AddIssuedForms(New FormLibType())
        t.Store.CheckInProject(p, False, False, Nothing)
        Assert.True(s.RunStart())
        ' The job list's selection, then frmMain checks the job out (SetActiveProject).
        s.Main.GetType().GetField("m_strSelectedJobID", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(s.Main, id)
        s.Call("SetActiveProject", True)
        Return CType(s.Field("m_objActiveProject"), ProjectType)
    End Function

    ''' <summary>
    ''' A new form, inserted as frmMain inserts it (the active job list's InsertCAF); JCT 80 and IFC 84
    ''' forms, which come only with converted jobs, are built by the list's own BuildForm.
    ''' </summary>
    Private Shared Function NewForm(ByVal s As StartBehindLicence, ByVal c As ContractType, ByVal strCode As String) As Object
        Dim uc As CAFgenNavigator.ucActiveJob = CType(s.Field("UcActiveJob1"), CAFgenNavigator.ucActiveJob)
        Dim w As New CAFgenNavigator.clsNavWrapper With {.FormCode = strCode, .FormTitle = "Form"}
        Dim old As Object = Nothing
        If strCode = STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT80 Then old = New ArchitectsInstructionType()
        If strCode = STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_IFC84 Then old = New CancellationNonCompletionType()
        If old Is Nothing Then Return uc.InsertCAF(w, c, False)
        Return GetType(CAFgenNavigator.ucActiveJob).GetMethod("BuildForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(uc, {old, w, True, -1})
    End Function

    <Fact>
    Public Sub StoredFormCode_RunReport_BuildsTheReportOfItsFamily()
        Using t As New TestStore(), s As New StartBehindLicence(t.Path), d As New WindowDriver(Function(f) False)
            Dim c As ContractType = OpenJob(t, s).GetContract
            Dim strOut As String = IO.Path.Combine(t.Folder, STR_DIRECTORY_CAF)
            Dim wrong As New List(Of String)
            For i As Integer = 0 To Rows.GetLength(0) - 1
                Dim strCode As String = Rows(i, 0)
                ' The job is of the form's contract and revision, as a job of that edition is.
                c.RemoveContractForm()
                c.AddContractForm(t.Store.ContractForm(strCode.Substring(0, strCode.LastIndexOf(" "))))
                ' A job of another form of contract is given its contract's name in the job details.
                If strCode.StartsWith("OTHER") Then c.GetContractForm.AddGenericContractName(New SchemaString("Agreement"))
                c.RemoveContractRevision()
                c.AddContractRevision(New SchemaString(Rows(i, 1)))
                If IO.Directory.Exists(strOut) Then IO.Directory.Delete(strOut, True)
                IO.Directory.CreateDirectory(strOut)
                Dim strGot As String
                Try
                    Dim form As Object = NewForm(s, c, strCode)
                    s.Call("RunReport", GetFormType(strCode), form, False, True, False, False, False, False)
                    strGot = String.Join(",", IO.Directory.GetFiles(strOut, "*.pdf").Select(Function(f) PdfSharp.Pdf.IO.PdfReader.Open(f, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import).Info.Title))
                Catch ex As Exception
                    If TypeOf ex Is TargetInvocationException Then ex = ex.InnerException
                    strGot = ex.GetType.Name & " " & ex.Message & " " & ex.StackTrace.Split({vbLf}, StringSplitOptions.None)(0)
                End Try
                If strGot <> Rows(i, 2) Then wrong.Add(strCode & " (" & GetFormType(strCode).ToString & "): " & strGot)
            Next
            Assert.True(wrong.Count = 0, String.Join(vbLf, wrong))
        End Using
    End Sub

    <Fact>
    Public Sub JobReportCommands_EachPreviewsItsReport()
        Dim shown As New List(Of String)
        ' The preview is modal: the driver notes its report, then closes it.
        Dim note As Func(Of Form, Boolean) = Function(f)
                                                 If f.GetType.Name = "frmPreview" Then shown.Add(f.GetType.GetField("_m_report", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f).GetType.Name)
                                                 Return False
                                             End Function
        Using t As New TestStore(), s As New StartBehindLicence(t.Path), d As New WindowDriver(note)
            OpenJob(t, s)
            For i As Integer = 0 To Commands.GetLength(0) - 1
                shown.Clear()
                s.Call(Commands(i, 0), Nothing, EventArgs.Empty)
                Assert.Equal({Commands(i, 1)}, shown)
            Next
        End Using
    End Sub

End Class
