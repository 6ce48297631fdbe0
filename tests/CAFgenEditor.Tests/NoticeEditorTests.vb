Imports Altova.Types
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Notice and certificate editors: a job made by the test gets a new form added as
''' frmMain adds it (ucActiveJob.InsertCAF into the drafts), the editor opens in frmEditorTab,
''' values are entered, Save checks the job into the store and the stored job is read back.
''' </summary>
Public Class NoticeEditorTests

    ''' <summary>A job of the given form of contract with the details frmMain asks for before forms are added.</summary>
    Friend Shared Function NewJob(ByVal t As TestStore, ByVal strContractForm As String, Optional ByVal blnNSC As Boolean = False, Optional ByVal blnJIP As Boolean = False) As String
        ' The job is checked out, given the chosen form of contract and fixed conditions, and
        ' checked in before any editor opens. Editors therefore load these values from the store.
        Dim id As String = t.NewJob("Hall").GetProjectID.ToString
        Dim p As ProjectType = t.Store.CheckOutProject(id, GetCurrentUser(), GetMachineID)
        Dim c As ContractType = p.GetContract
        ' RemoveContractForm comes first so the contract holds one form. t.Store.ContractForm
        ' supplies it by its form-of-contract name constant.
        c.RemoveContractForm()
        c.AddContractForm(t.Store.ContractForm(strContractForm))
        Dim cc As New ContractConditionsType()
        cc.AddEmployer(TestStore.NewCompany("Client Ltd", STR_ROLENAME_EMPLOYER))
        cc.AddContractor(TestStore.NewCompany("Builder Ltd", STR_ROLENAME_CONTRACTOR))
        ' Dates are stored as short date strings in the current culture. The contract is dated 10
        ' January 2024, possession is 1 February and original completion is 20 December 2024, with
        ' the revised completion date empty. Readers parse them back with CDate under the same
        ' culture.
        cc.AddDated(New SchemaString(New Date(2024, 1, 10).ToShortDateString))
        cc.AddPossessionDate(New SchemaString(New Date(2024, 2, 1).ToShortDateString))
        cc.AddOriginalCompletionDate(New SchemaString(New Date(2024, 12, 20).ToShortDateString))
        cc.AddRevisedCompletionDate(New SchemaString(""))
        ' The contract sum of 100000 is the base the adjusted contract sums in these tests are
        ' built on.
        Dim sum As New MonetaryValueType()
        sum.AddAmount(New SchemaDecimal(100000D))
        cc.AddContractSum(sum)
        cc.AddVATRate(New VATRateType("20"))
        cc.AddFullRetentionPercentage(New FullRetentionPercentageType("5"))
        cc.AddHalfRetention(New HalfRetentionType("2.5"))
        ' blnNSC alone sets whether sub-contractors are allowed. Sectional completion is always
        ' off for these jobs.
        cc.AddNominatedSubContractorsAllowed(New SchemaBoolean(blnNSC))
        cc.AddSectionalCompletionAllowed(New SchemaBoolean(False))
        c.AddContractConditions(cc)
        ' IsJobInProgress is removed and then added so it holds the single value blnJIP.
        c.RemoveIsJobInProgress()
        c.AddIsJobInProgress(New SchemaBoolean(blnJIP))
        ' Check-in writes the project back to the store. Both check-ins in this file pass the same
        ' trailing arguments.
        t.Store.CheckInProject(p, False, False, Nothing)
        Return id
    End Function

    ''' <summary>frmMain.InsertWithPaymentPackageLogic: the active job list inserts the form into the drafts.</summary>
    Friend Shared Function AddForm(ByVal t As TestStore, ByVal p As ProjectType, ByVal strCode As String) As Object
        ' The title is looked up by form code in the contract's form list. If several forms match,
        ' the last one wins; if none matches, the title stays "".
        Dim cf As ContractFormType = p.GetContract.GetContractForm, title As String = ""
        For i As Integer = 0 To cf.GetFormCount - 1
            If cf.GetFormAt(i).GetFormCode.ToString = strCode Then title = cf.GetFormAt(i).GetFormTitle.ToString
        Next
        ' The ucActiveJob exists only for its InsertCAF call and is disposed after it. It is given
        ' the test store first.
        Using uc As New CAFgenNavigator.ucActiveJob()
            uc.ProjectStore = t.Store
            ' InsertCAF gets the code and title wrapped in a clsNavWrapper, plus the job's
            ' contract. Its result is returned to EditorHost through the callback.
            Return uc.InsertCAF(New CAFgenNavigator.clsNavWrapper With {.FormCode = strCode, .FormTitle = title}, p.GetContract, False)
        End Using
    End Function

    Friend Shared Function Editor(ByVal st As TestStore, ByVal strContractForm As String, ByVal strCode As String) As EditorHost
        ' A new job of the given form of contract is made, and the host is opened with a callback
        ' that inserts the form strCode into that job.
        Return New EditorHost(st, NewJob(st, strContractForm), Function(p) AddForm(st, p, strCode))
    End Function

    ''' <summary>The stored job's first draft of a kind (GetDraftForms.GetX(0)).</summary>
    Private Shared Function Draft(ByVal h As EditorHost, ByVal strKind As String) As Object
        ' The call is late-bound: strKind "ArchitectsInstruction" calls
        ' GetDraftForms.GetArchitectsInstructionAt(0) on the stored job. Returning Object lets
        ' callers chain further late-bound calls such as GetNewCompDate.
        Return CallByName(h.Stored().GetContract.GetDraftForms, "Get" & strKind & "At", CallType.Method, 0)
    End Function

    <Fact>
    Public Sub Instruction_ItemsWithCostSaved_AdjustedContractSum()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16)
            Dim ed As CAFgenEditor.frmEditorInstruction = h.Editor(Of CAFgenEditor.frmEditorInstruction)()
            ' A new instruction opens with one blank item; the user adds a second.
            ed.AddAIItem()
            ' m_colAIItem is a VB Collection, so indexes start at 1: items(1) is the first item
            ' and items(2) is the one just added.
            Dim items As Microsoft.VisualBasic.Collection = EditorHost.Field(Of Microsoft.VisualBasic.Collection)(ed, "m_colAIItem")
            Dim first As SynoNia.AiItem = CType(items(1), SynoNia.AiItem), second As SynoNia.AiItem = CType(items(2), SynoNia.AiItem)
            ' The title carries <b> tags. The check below uses Contains, so it holds whether the
            ' tags are kept or stripped.
            first.ItemTitle = "<b>Extra door</b>"
            first.ItemDescription = "Fit a door to the store"
            first.ItemAddition = 2500D
            second.ItemTitle = "Omit shelving"
            second.ItemOmission = 500D
            h.ClickSave()

            Assert.Equal(1, h.Saves)
            Dim ai As ArchitectsInstructionType = CType(Draft(h, "ArchitectsInstruction"), ArchitectsInstructionType)
            Assert.Equal(2, ai.GetItemsCount)
            Assert.Contains("Extra door", ai.GetItemsAt(0).GetTitle.ToString)
            Assert.Contains("Fit a door", ai.GetItemsAt(0).GetDesc.ToString)
            Assert.Equal(2500D, ai.GetItemsAt(0).GetAddition.GetAmount.Value)
            Assert.Equal(500D, ai.GetItemsAt(1).GetOmission.GetAmount.Value)
            ' 100000 contract sum + 2500 addition − 500 omission = 102000, which the editor shows
            ' as "102,000.00".
            Assert.Equal(102000D, ai.GetAdjustedContractSum.GetAmount.Value)
            Assert.Equal("102,000.00", EditorHost.Ctl(Of TextBox)(ed, "txtFldAdjusted").Text)
        End Using
    End Sub

    <Fact>
    Public Sub AdjustmentToCompletionDate_RefusesDateNotAfterCompletion_SavesLaterDate()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16)
            Dim ed As CAFgenEditor.frmEditorExtensionOfTime16 = h.Editor(Of CAFgenEditor.frmEditorExtensionOfTime16)()
            ' The same picker is used for the refused date and the accepted one.
            Dim dtp As DateTimePicker = EditorHost.Ctl(Of DateTimePicker)(ed, "txtfldExpiryDate")
            ' On the job's completion date (20 December 2024): refused, nothing checked in.
            PickDate(dtp, New Date(2024, 12, 20))
            h.ClickSave()
            Assert.Equal(0, h.Saves)
            Assert.Contains(h.Messages, Function(m) m.Contains("should never be earlier than"))

            ' 31 January 2025 is after the 20 December completion date, so the save goes through.
            ' The draft's new completion date reads back as that date.
            PickDate(dtp, New Date(2025, 1, 31))
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Assert.Equal(New Date(2025, 1, 31), CDate(Draft(h, "RevisionToCompletionDate").GetNewCompDate.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub NonCompletionMW16_ShowsJobCompletionDate_Saves()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16)
            Dim ed As CAFgenEditor.frmEditorNonCompletionMW16 = h.Editor(Of CAFgenEditor.frmEditorNonCompletionMW16)()
            ' The editor shows the job's original completion date, 20 December 2024. NewJob left
            ' the revised date empty.
            Assert.Equal(New Date(2024, 12, 20), CDate(EditorHost.Ctl(Of Control)(ed, "txtDate").Text))
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Assert.NotNull(Draft(h, "CertificateOfNonCompletion"))
        End Using
    End Sub

    <Fact>
    Public Sub PracticalCompletion16_DateAndSuppliedSaved()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16)
            Dim ed As CAFgenEditor.frmEditorPracticalCompletionMain16 = h.Editor(Of CAFgenEditor.frmEditorPracticalCompletionMain16)()
            ' Tabbing through the blank picker chooses no date: none is saved and the form is not changed.
            Dim dtp As DateTimePicker = EditorHost.Ctl(Of DateTimePicker)(ed, "dtpPracticalCompletionDate")
            ' Focus and then SelectNextControl forward move focus off the picker as Tab would.
            ' DoEvents lets the focus messages run before the dirty flag is read.
            dtp.Focus()
            ed.SelectNextControl(dtp, True, True, True, True)
            Application.DoEvents()
            ' m_blnDirty is read from the editor tab by its field name and must still be False
            ' after tabbing through.
            Assert.False(EditorHost.Field(Of Boolean)(h.Tab, "m_blnDirty"))
            ' This save counts, since two saves are expected by the end. A save with nothing
            ' changed still checks the job in, storing an empty achieved date.
            h.ClickSave()
            Assert.Equal("", Draft(h, "CertificateOfPracticalCompletion").GetPracticalComp.GetDateAcheived.ToString)
            PickDate(dtp, New Date(2024, 12, 18))
            EditorHost.Ctl(Of CheckBox)(ed, "chkSupplied").Checked = True
            h.ClickSave()
            Assert.Equal(2, h.Saves)
            ' GetPracticalComp and the reads after it are late-bound through Draft's Object
            ' result.
            Dim pc As Object = Draft(h, "CertificateOfPracticalCompletion").GetPracticalComp
            Assert.Equal(New Date(2024, 12, 18), CDate(pc.GetDateAcheived.ToString))
            Assert.True(CBool(pc.GetIsSupplied.Value))
        End Using
    End Sub

    <Fact>
    Public Sub MakingGoodDefectsMW16_RefusesMissingDate_SavesDischargeDate()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16)
            Dim ed As CAFgenEditor.frmEditorMakingGoodDefectsMW16 = h.Editor(Of CAFgenEditor.frmEditorMakingGoodDefectsMW16)()
            ' With no discharge date chosen, the save is refused and the message names the missing
            ' date.
            h.ClickSave()
            Assert.Equal(0, h.Saves)
            Assert.Contains(h.Messages, Function(m) m.Contains("date of discharge"))
            PickDate(EditorHost.Ctl(Of DateTimePicker)(ed, "dpMakingGoodDate"), New Date(2025, 6, 30))
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Assert.Equal(New Date(2025, 6, 30), CDate(Draft(h, "CertificateOfCompletionOfMakingGoodDefects").GetCompletionDate.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub ClerkOfWorksDirection_ItemSaved_DistributionListFromJob()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_JCT98, STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98)
            Dim ed As CAFgenEditor.frmEditorClerkOfWorks = h.Editor(Of CAFgenEditor.frmEditorClerkOfWorks)()
            ' cmdAdd adds a direction, and the new one is the last ucClerkOfWorksDirection in the
            ' editor.
            EditorHost.Ctl(Of Button)(ed, "cmdAdd").PerformClick()
            Dim d As SynoNia.ucClerkOfWorksDirection = EditorHost.All(ed).OfType(Of SynoNia.ucClerkOfWorksDirection)().Last()
            d.Number = "1"
            d.Direction = "Open up the drain run for inspection"
            ' The distribution tab lists the job's parties; the contractor gets no copy.
            Dim lv As SynoNia.ucListBox = EditorHost.All(h.Editor(Of CAFgenEditor.frmEditorDistributionList)()).OfType(Of SynoNia.ucListBox)().First()
            ' The roles come in the order File Copy, Employer, Contractor. Index 2 is the
            ' contractor, the row unticked next.
            Assert.Equal({"File Copy", "Employer", "Contractor"}, Enumerable.Range(0, lv.Items.Count).Select(Function(i) lv.GetRole(i)).ToArray())
            lv.Items(2).Checked = False
            h.ClickSave()

            Assert.Equal(1, h.Saves)
            Dim f As ClerkOfWorksDirectionType = CType(Draft(h, "ClerkOfWorksDirection"), ClerkOfWorksDirectionType)
            Assert.Equal("Open up the drain run for inspection", f.GetItemsAt(0).GetDesc.ToString)
            ' All three parties stay in the issued-to list. The unticked contractor, Builder Ltd,
            ' is kept with IsSend False.
            Assert.Equal(3, f.GetIssuedToCount)
            Assert.Equal("Builder Ltd", f.GetIssuedToAt(2).GetCompany.GetCompanyName.ToString)
            Assert.False(CBool(f.GetIssuedToAt(2).GetIsSend.Value))
        End Using
    End Sub

    <Fact>
    Public Sub PartialPossession16_PartAndDateSaved()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_IC16, STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16)
            Dim ed As CAFgenEditor.frmEditorPartialPossession16 = h.Editor(Of CAFgenEditor.frmEditorPartialPossession16)()
            ' rtfPartOfWorks is reached as a plain Control and given its text directly.
            EditorHost.Ctl(Of Control)(ed, "rtfPartOfWorks").Text = "The east wing"
            PickDate(EditorHost.Ctl(Of DateTimePicker)(ed, "cbPossessionDate"), New Date(2024, 9, 2))
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Dim f As Object = Draft(h, "PartialPossessionByEmployer")
            Assert.Equal("The east wing", f.GetPartOfWorks.ToString)
            Assert.Equal(New Date(2024, 9, 2), CDate(f.GetPossessionDate.ToString))
        End Using
    End Sub

    <Fact>
    Public Sub ChangeLogo_RefusesMissingFile_CustomLogoSavedWithJob()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16)
            ' The instruction's crest opens the dialog on the job's issuer (frmEditorInstruction.pic_Click).
            Using dlg As New CAFgenEditor.frmChangeLogo(h.Project.GetContract.GetIssuer)
                ' Show, not ShowDialog, so the test keeps running and can work the dialog's
                ' controls.
                dlg.Show()
                EditorHost.Ctl(Of RadioButton)(dlg, "rdbLogoCustom").Checked = True
                Dim txt As TextBox = EditorHost.Ctl(Of TextBox)(dlg, "txtFileLocation")
                ' none.png is not created here, so OK is refused with a "does not exist" message
                ' and the issuer gains no custom-logo element.
                txt.Text = IO.Path.Combine(t.Folder, "none.png")
                EditorHost.Ctl(Of Button)(dlg, "cmdOk").PerformClick()
                Assert.Contains(h.Messages, Function(m) m.Contains("does not exist"))
                Assert.False(h.Project.GetContract.GetIssuer.HasIsCustomLogo)

                ' A 20 by 10 PNG is written to the test folder so that the second OK finds a real
                ' file.
                Using bmp As New Drawing.Bitmap(20, 10)
                    bmp.Save(IO.Path.Combine(t.Folder, "logo.png"), Drawing.Imaging.ImageFormat.Png)
                End Using
                txt.Text = IO.Path.Combine(t.Folder, "logo.png")
                EditorHost.Ctl(Of Button)(dlg, "cmdOk").PerformClick()
            End Using
            ' The dialog worked on h.Project's issuer. After this save the stored issuer carries
            ' the custom-logo flag and the file path.
            h.ClickSave()
            Dim logo As IsCustomLogoType = h.Stored().GetContract.GetIssuer.GetIsCustomLogo
            Assert.True(CBool(logo.GetValue.Value))
            Assert.Equal(IO.Path.Combine(t.Folder, "logo.png"), logo.GetFileLocation.ToString)
        End Using
    End Sub

    ''' <summary>
    ''' A JCT 98 job allowing sub-contractors, with one added as the user adds it: the job editor's
    ''' sub-contractors tab, "yes", Add, the company picked from the address book, works, Save.
    ''' </summary>
    Friend Shared Function NSCJob(ByVal t As TestStore) As String
        ' True sets NominatedSubContractorsAllowed on the JCT 98 job.
        Dim id As String = NewJob(t, STR_CONTRACTFORM_JCT98, True)
        Dim nsc As ContactType = TestStore.NewCompany("Glazing Ltd", STR_ROLENAME_SUBCONTRACTOR)
        ' The sub-contractor is put in the address book before the editor opens, so the picker can
        ' list it.
        t.Store.UpdateCompany(nsc, False)
        Using h As New EditorHost(t, id)
            ' m_frmSubContract is the tab's sub-contract form, read by field name so that its
            ' controls can be found.
            Dim sc As Form = EditorHost.Field(Of Form)(h.Tab, "m_frmSubContract")
            h.Tab.SwitchToNSC()
            EditorHost.Ctl(Of RadioButton)(sc, "radYesNSC").Checked = True
            ClickButton(EditorHost.Ctl(Of SynoNia.CAFgen_Button)(sc, "cmdAddNSC"))
            Dim uc As CAFgenEditor.ucNomSubContract = EditorHost.All(sc).OfType(Of CAFgenEditor.ucNomSubContract)().Single()
            ' SelectedValue is set to the company's global ID instead of picking by text, matching
            ' the picker, whose values are global IDs.
            EditorHost.Ctl(Of ComboBox)(uc, "cmdPickContractor").SelectedValue = nsc.GetGlobalID.ToString
            EditorHost.Ctl(Of TextBox)(uc, "txtNSCWorks").Text = "Roof glazing"
            ' The saved sub-contract has reference NSC001, which the certificate tests pick by.
            h.ClickSave()
            Assert.Equal(1, h.Saves)
        End Using
        Return id
    End Function

    <Fact>
    Public Sub FailureToCompleteNSCWorks_SubContractorAndPartSaved()
        Using t As New TestStore()
            Dim id As String = NSCJob(t)
            Using h As New EditorHost(t, id, Function(p) AddForm(t, p, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98))
                Dim ed As CAFgenEditor.frmEditorFailToComplete = h.Editor(Of CAFgenEditor.frmEditorFailToComplete)()
                ' Pick chooses the list entry beginning "NSC001".
                Pick(ed, EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "lblFldNSC"), "NSC001")
                ' A company is edited in the address book while the certificate is open.
                h.UpdateCompany(TestStore.NewCompany("Surveyors Ltd", STR_ROLENAME_EMPLOYER))
                ' After the address-book update the button still shows the chosen reference and
                ' sub-contractor, "NSC001 | Glazing Ltd", so the refresh kept the choice.
                Assert.Equal("NSC001 | Glazing Ltd", EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "lblFldNSC").Caption)
                EditorHost.Ctl(Of RadioButton)(ed, "rdbPartOfWorks").Checked = True
                EditorHost.Ctl(Of Control)(ed, "rtfWorksPart").Text = "North elevation glazing"
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim f As FailureToCompleteNSCWorksType = CType(Draft(h, "FailureToCompleteNSCWorks"), FailureToCompleteNSCWorksType)
                Assert.Equal("NSC001", f.GetNSCID.ToString)
                ' Choosing part of the works stores IsPart True, with the typed text as PartRef.
                Assert.True(CBool(f.GetIsPart.GetValue.Value))
                Assert.Equal("North elevation glazing", f.GetIsPart.GetPartRef.ToString)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub FailureToProvideProof_RefusesNoChoice_SavesBalanceOfChosenCertificate()
        Using t As New TestStore()
            Dim id As String = ProofJob(t)
            Using h As New EditorHost(t, id, Function(pr) AddForm(t, pr, STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98))
                Dim ed As CAFgenEditor.frmEditorFailureToProvideProof = h.Editor(Of CAFgenEditor.frmEditorFailureToProvideProof)()
                ' With no certificate and no sub-contract chosen, the save is refused.
                h.ClickSave()
                Assert.Equal(0, h.Saves)
                Assert.Contains(h.Messages, Function(m) m.Contains("have not chosen"))

                ' Certificate "1" is the interim certificate ProofJob issued, and NSC001 is its
                ' sub-contract.
                Pick(ed, EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "txtFldCertificateNo"), "1")
                Pick(ed, EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "lblFldNSC"), "NSC001")
                ' A company is edited in the address book while the certificate is open.
                h.UpdateCompany(TestStore.NewCompany("Surveyors Ltd", STR_ROLENAME_EMPLOYER))
                ' The payment shown is the 4000 due to NSC001 in the statement of retention, shown
                ' as "4,000.00". It is still shown after the address-book update.
                Assert.Equal("4,000.00", EditorHost.Ctl(Of Control)(ed, "txtFldPayment").Text)
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim f As FailureToProvideProofOfPaymentToNSCType = CType(Draft(h, "FailureToProvideProofOfPaymentToNSC"), FailureToProvideProofOfPaymentToNSCType)
                Assert.Equal("NSC001", f.GetNSCPayment.GetNSCID.ToString)
                Assert.Equal("1", f.GetNSCPayment.GetInterimCertNo.ToString)
                Assert.Equal(4000D, f.GetNSCPayment.GetBalDue.GetAmount.Value)
            End Using
        End Using
    End Sub

    ''' <summary>The sub-contractor job with interim certificate 1 and its statement of retention issued.</summary>
    Friend Shared Function ProofJob(ByVal t As TestStore) As String
        ' NSCJob supplies sub-contract NSC001. The issued forms added here give the proof
        ' certificate a certificate to choose.
        Dim id As String = NSCJob(t)
        ' Interim certificate 1 and its statement of retention, issued, owing the sub-contractor 4,000.
        Dim p As ProjectType = t.Store.CheckOutProject(id, GetCurrentUser(), GetMachineID)
        Dim issued As New FormLibType()
        ' Both forms pass through IssuedNo1, so each is numbered 1 and marked issued.
        issued.AddInterimCertificate(IssuedNo1(New InterimCertificateType(), STR_FORMCODE_INTERIM_CERTIFICATE_JCT98))
        Dim sr As StatementOfRetentionType = IssuedNo1(New StatementOfRetentionType(), STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98)
        Dim r As New RetentionType(), bal As New MonetaryValueType()
        bal.AddAmount(New SchemaDecimal(4000D))
        ' The retention's ContractID matches the sub-contract reference NSC001, with 4000 due.
        r.AddContractID(New SchemaString("NSC001")) : r.AddBalDue(bal)
        sr.AddRetention(r)
        issued.AddStatementOfRetention(sr)
        ' The forms go into the contract's issued forms, not its drafts.
        p.GetContract.AddIssuedForms(issued)
        t.Store.CheckInProject(p, False, False, Nothing)
        Return id
    End Function

    ''' <summary>A form numbered 1 and issued on 5 June 2024, as the store keeps issued forms.</summary>
    Private Shared Function IssuedNo1(ByVal f As Object, ByVal strCode As String) As Object
        ' f is late-bound, so each AddX call is resolved at run time for both form types passed
        ' in. The title is set to the form code itself.
        Dim d As New FormDescriptor()
        d.AddFormCode(New SchemaString(strCode)) : d.AddFormTitle(New SchemaString(strCode)) : d.AddFormRef(New SchemaString(Guid.NewGuid.ToString))
        ' Each form is created 1 June and issued 5 June 2024, with the dates as short date
        ' strings, and has sequence number 1.
        f.AddForm(d) : f.AddDateCreated(New SchemaString(New Date(2024, 6, 1).ToShortDateString))
        f.AddSeqNumber(New SchemaLong(1)) : f.AddIsIssued(New SchemaBoolean(True)) : f.AddIssueDate(New SchemaString(New Date(2024, 6, 5).ToShortDateString))
        Return f
    End Function

    <Fact>
    Public Sub JobInProgress_TotalsAndCompletionDateSavedWithJob()
        Using t As New TestStore()
            ' The final True sets IsJobInProgress on the job.
            Dim id As String = NewJob(t, STR_CONTRACTFORM_JCT98, False, True)
            Using h As New EditorHost(t, id)
                ' The dialog the job details' button opens, filled in and closed with OK.
                h.OnDialog = Sub(d)
                                 ' OnDialog receives the dialog the button opens, and fills in the
                                 ' totals, the yes answer and the completion date.
                                 EditorHost.Ctl(Of TextBox)(d, "txtTotEstAdditions").Text = "5000"
                                 EditorHost.Ctl(Of TextBox)(d, "txtTotEstOmmissions").Text = "1000"
                                 EditorHost.Ctl(Of TextBox)(d, "txtAmountCertToDate").Text = "20000"
                                 EditorHost.Ctl(Of RadioButton)(d, "radCDYes").Checked = True
                                 PickDate(EditorHost.Ctl(Of DateTimePicker)(d, "dpCompletionDate"), New Date(2025, 2, 14))
                             End Sub
                ' No ClickSave follows, yet the stored job is read right after. Handling the
                ' dialog is what stores the values.
                EditorHost.Ctl(Of Button)(h.Tab.JobDetails, "cmdJobInProgress").PerformClick()
                Assert.Contains(h.Messages, Function(m) m.Contains("frmJobInProgress"))

                Dim c As ContractType = h.Stored().GetContract
                Dim jip As FormLibType = c.GetJobInProgressForms
                ' The estimates become the first item of a job-in-progress instruction: 100000 +
                ' 5000 − 1000 = 104000 adjusted. The 20000 certified to date becomes the interim
                ' certificate's net payment, and "yes" sets the revised completion date to 14
                ' February 2025.
                Assert.Equal(5000D, jip.GetArchitectsInstruction.GetItemsAt(0).GetAddition.GetAmount.Value)
                Assert.Equal(1000D, jip.GetArchitectsInstruction.GetItemsAt(0).GetOmission.GetAmount.Value)
                Assert.Equal(104000D, jip.GetArchitectsInstruction.GetAdjustedContractSum.GetAmount.Value)
                Assert.Equal(20000D, jip.GetInterimCertificate.GetPayment.GetNetPayment.GetAmount.Value)
                Assert.Equal(New Date(2025, 2, 14), CDate(c.GetContractConditions.GetRevisedCompletionDate.ToString))
            End Using
            ' Reopened, the dialog shows the saved values, and OK saves them again.
            Using h As New EditorHost(t, id)
                Dim shown As String = ""
                ' The three boxes' texts are joined with "|" so that one comparison checks all of
                ' them and their order.
                h.OnDialog = Sub(d) shown = String.Join("|", {"txtTotEstAdditions", "txtTotEstOmmissions", "txtAmountCertToDate"}.Select(Function(n) EditorHost.Ctl(Of TextBox)(d, n).Text))
                EditorHost.Ctl(Of Button)(h.Tab.JobDetails, "cmdJobInProgress").PerformClick()
                ' FormatValue comes from modPublicValues. The boxes must show exactly what it
                ' makes of 5000, 1000 and 20000.
                Assert.Equal(String.Join("|", {5000D, 1000D, 20000D}.Select(Function(v) FormatValue(v))), shown)
                ' Going through the dialog again without changes leaves the stored totals as they
                ' were.
                Dim jip As FormLibType = h.Stored().GetContract.GetJobInProgressForms
                Assert.Equal(5000D, jip.GetArchitectsInstruction.GetItemsAt(0).GetAddition.GetAmount.Value)
                Assert.Equal(20000D, jip.GetInterimCertificate.GetPayment.GetNetPayment.GetAmount.Value)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ReportConfig_TickedReportPrintsOnItsOwn()
        Using t As New TestStore(), h As EditorHost = Editor(t, STR_CONTRACTFORM_MW16, STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16)
            ' Both dialogs are built from h.Project's contract. This one ticks the first final
            ' report and closes with OK; the next reopens it to check that the choice stuck.
            Using dlg As New CAFgenEditor.frmReportConfig(h.Project.GetContract)
                dlg.Show()
                EditorHost.Ctl(Of ListView)(dlg, "lstFinal").Items(0).Checked = True
                EditorHost.Ctl(Of Button)(dlg, "btnOK").PerformClick()
            End Using
            Using dlg As New CAFgenEditor.frmReportConfig(h.Project.GetContract)
                dlg.Show()
                ' A report printing on its own shows as a blue row.
                Assert.Equal(Drawing.Color.Blue, EditorHost.Ctl(Of ListView)(dlg, "lstFinal").Items(0).ForeColor)
                Assert.Equal(Drawing.Color.Black, EditorHost.Ctl(Of ListView)(dlg, "lstLatent").Items(0).ForeColor)
                ' The saved choice is ticked again.
                Assert.True(EditorHost.Ctl(Of ListView)(dlg, "lstFinal").Items(0).Checked)
                Assert.False(EditorHost.Ctl(Of ListView)(dlg, "lstLatent").Items(0).Checked)
                EditorHost.Ctl(Of ListView)(dlg, "lstFinal").Items(0).Checked = False
                EditorHost.Ctl(Of Button)(dlg, "btnApply").PerformClick()
            End Using
            ' Unticking and pressing Apply must leave "False" for this report's setting, read back
            ' from the registry through clsRegistry under REGLOC_SETTINGS.
            Assert.Equal("False", CAFgenEditor.clsRegistry.ReadRegistry(CAFgenEditor.clsRegistry.REGLOC_SETTINGS, "PrintAutoFinalIFC05"))
        End Using
    End Sub

    ''' <summary>A picker button clicked and the entry beginning with strItem chosen from the list it opens.</summary>
    Friend Shared Sub Pick(ByVal ed As Control, ByVal b As SynoNia.CAFgen_Button, ByVal strItem As String)
        ' The button is clicked to open its picker. The whole editor is then searched for the
        ' first visible ucPickerList, and the first entry in its lvList starting with strItem is
        ' selected. First throws if no entry matches.
        ClickButton(b)
        Dim lv As ListView = EditorHost.Ctl(Of ListView)(EditorHost.All(ed).OfType(Of CAFgenEditor.ucPickerList)().First(Function(x) x.Visible), "lvList")
        lv.Items.Cast(Of ListViewItem)().First(Function(i) i.Text.StartsWith(strItem)).Selected = True
        Application.DoEvents()
    End Sub

    Private Shared Sub ClickButton(ByVal b As SynoNia.CAFgen_Button)
        ' lblBody_Click is the private handler behind the button's label, called by reflection
        ' with the button as sender. DoEvents lets whatever the click opens finish showing.
        EditorHost.CallPrivate(b, "lblBody_Click", b, EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ''' <summary>A date picked from a picker's drop-down: the value, then CloseUp (the editors' handlers show the date).</summary>
    Friend Shared Sub PickDate(ByVal dtp As DateTimePicker, ByVal d As Date)
        ' Value is set first so the CloseUp handlers see the new date. OnCloseUp is protected, so
        ' it is invoked by reflection to raise CloseUp. If the date equals the current value,
        ' ValueChanged is not raised but CloseUp still is.
        dtp.Value = d
        GetType(DateTimePicker).GetMethod("OnCloseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dtp, {EventArgs.Empty})
    End Sub

End Class
