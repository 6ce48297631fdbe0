Imports Altova.Types
Imports CaltaDor
Imports CAFgenConsts.modPublicValues

''' <summary>
''' Payment editors: interim certificates, statements of retention and reimbursement,
''' final certificates. A job made by the test gets a new form added as frmMain adds it
''' (ucActiveJob.InsertCAF into the drafts), the editor opens in frmEditorTab, values are entered,
''' Save checks the job into the store and the stored job is read back.
''' </summary>
Public Class PaymentEditorTests

    ''' <summary>A job of a form of contract with the details frmMain asks for: sum 100,000, retention 5%, VAT 20%.</summary>
    Friend Shared Function NewJob(ByVal t As TestStore, ByVal strContractForm As String, Optional ByVal decAdvance As Decimal = 0D) As String
        ' Makes a job in the test store and checks its project out under the current user and
        ' machine so the contract can be changed; CheckInProject at 34 writes the changes back,
        ' and the returned id is what EditorHost and Stored reopen later.
        Dim id As String = t.NewJob("Library").GetProjectID.ToString
        Dim p As ProjectType = t.Store.CheckOutProject(id, GetCurrentUser(), GetMachineID)
        Dim c As ContractType = p.GetContract
        ' The old contract form is removed before the store's form of the requested kind is added,
        ' so the contract carries only that one form, whose form list AddForms searches for
        ' titles.
        c.RemoveContractForm()
        c.AddContractForm(t.Store.ContractForm(strContractForm))
        ' The conditions are built in full and attached to the contract at 33 in one step. A 5%
        ' full retention is why the interim editor later shows 95 as the percentage paid.
        Dim cc As New ContractConditionsType()
        cc.AddEmployer(TestStore.NewCompany("Client Ltd", STR_ROLENAME_EMPLOYER))
        cc.AddContractor(TestStore.NewCompany("Builder Ltd", STR_ROLENAME_CONTRACTOR))
        cc.AddDated(New SchemaString(New Date(2024, 1, 10).ToShortDateString))
        cc.AddOriginalCompletionDate(New SchemaString(New Date(2024, 12, 20).ToShortDateString))
        cc.AddContractSum(Money(100000D))
        ' The advance payment is written only when it is nonzero. The reimbursement test passes
        ' 10,000, which the editor then shows as 10,000.00.
        If decAdvance <> 0D Then cc.AddAdvancePayment(Money(decAdvance))
        cc.AddVATRate(New VATRateType("20"))
        cc.AddFullRetentionPercentage(New FullRetentionPercentageType("5"))
        cc.AddHalfRetention(New HalfRetentionType("2.5"))
        cc.AddNominatedSubContractorsAllowed(New SchemaBoolean(False))
        cc.AddSectionalCompletionAllowed(New SchemaBoolean(False))
        c.AddContractConditions(cc)
        ' The project is checked back in so the id returned below opens a job that already has
        ' these conditions.
        t.Store.CheckInProject(p, False, False, Nothing)
        Return id
    End Function

    ''' <summary>
    ''' Wraps a decimal as a monetary value holding just that one amount.
    ''' </summary>
    Private Shared Function Money(ByVal dec As Decimal) As MonetaryValueType
        Dim m As New MonetaryValueType()
        m.AddAmount(New SchemaDecimal(dec))
        Return m
    End Function

    ''' <summary>frmMain.InsertWithPaymentPackageLogic: the active job list inserts each form of the package into the drafts; the first is opened.</summary>
    Private Shared Function AddForms(ByVal t As TestStore, ByVal p As ProjectType, ByVal ParamArray codes() As String) As Object
        ' first stays Nothing until the first form is inserted, so only the form made for the
        ' first code is returned.
        Dim cf As ContractFormType = p.GetContract.GetContractForm, first As Object = Nothing
        ' frmMain.PerformDraftLogic makes the job's draft and issued lists first.
        If Not p.GetContract.HasDraftForms Then p.GetContract.AddDraftForms(New FormLibType)
        If Not p.GetContract.HasIssuedForms Then p.GetContract.AddIssuedForms(New FormLibType)
        ' Each code's title is taken from the contract form's list by a linear scan. The loop does
        ' not stop at a match, so a repeated code would give the last title, and a code with no
        ' match keeps a blank title.
        For Each strCode As String In codes
            Dim title As String = ""
            For i As Integer = 0 To cf.GetFormCount - 1
                If cf.GetFormAt(i).GetFormCode.ToString = strCode Then title = cf.GetFormAt(i).GetFormTitle.ToString
            Next
            ' A fresh active-job control is used for each code and disposed after its insert. It
            ' is given the test store before InsertCAF runs against the project's contract.
            Using uc As New CAFgenNavigator.ucActiveJob()
                uc.ProjectStore = t.Store
                Dim f As Object = uc.InsertCAF(New CAFgenNavigator.clsNavWrapper With {.FormCode = strCode, .FormTitle = title}, p.GetContract, False)
                ' With several codes, the first form is the one the host opens, and the later
                ' forms sit beside it in the drafts.
                If first Is Nothing Then first = f
            End Using
        Next
        Return first
    End Function

    ''' <summary>
    ''' The codes are captured in a lambda so that the forms are added to the project the host
    ''' itself checks out, not to a separate copy.
    ''' </summary>
    Friend Shared Function Editor(ByVal t As TestStore, ByVal id As String, ByVal ParamArray codes() As String) As EditorHost
        Return New EditorHost(t, id, Function(p) AddForms(t, p, codes))
    End Function

    ''' <summary>The stored job's draft or issued form of a kind with the given sequence number.</summary>
    Private Shared Function Stored(ByVal h As EditorHost, ByVal strKind As String, Optional ByVal intNo As Integer = 1) As Object
        ' The job is read back from the store through the host. Drafts are searched before issued
        ' forms, so a draft with the wanted sequence number is found before an issued one with the
        ' same number.
        Dim c As ContractType = h.Stored().GetContract
        ' A list the contract lacks becomes Nothing in this array and is skipped at 72.
        For Each fl As FormLibType In {If(c.HasDraftForms, c.GetDraftForms, Nothing), If(c.HasIssuedForms, c.GetIssuedForms, Nothing)}
            If fl Is Nothing Then Continue For
            ' The member names are built from the kind, so "InterimCertificate" calls
            ' GetInterimCertificateCount and GetInterimCertificateAt by late binding. One helper
            ' serves every kind, but a misspelt kind fails only at run time.
            For i As Integer = 0 To CInt(CallByName(fl, "Get" & strKind & "Count", CallType.Method)) - 1
                Dim f As Object = CallByName(fl, "Get" & strKind & "At", CallType.Method, i)
                If CInt(f.GetSeqNumber.Value) = intNo Then Return f
            Next
        Next
        ' Nothing comes back when no form has the number, so a caller's next member call on the
        ' result throws.
        Return Nothing
    End Function

    ''' <summary>Text typed into a box and the box left (its LostFocus checks and recalculates).</summary>
    Friend Shared Sub Type(ByVal tb As TextBoxBase, ByVal strText As String)
        ' Setting Text alone raises no LostFocus. OnLostFocus is protected on Control, so it is
        ' found by reflection with non-public instance flags and invoked as if the user had left
        ' the box.
        tb.Text = strText
        GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tb, {EventArgs.Empty})
        ' Pending window messages are run before the test reads the recalculated boxes.
        Application.DoEvents()
    End Sub

    ''' <summary>A date picked from a picker's drop-down: the value, then CloseUp.</summary>
    Private Shared Sub PickDate(ByVal dtp As DateTimePicker, ByVal d As Date)
        ' Handlers tied to the drop-down closing run only through OnCloseUp, which is protected,
        ' so it is invoked by reflection after the value is set.
        dtp.Value = d
        GetType(DateTimePicker).GetMethod("OnCloseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dtp, {EventArgs.Empty})
    End Sub

    ''' <summary>An IC16 interim certificate with this gross valuation and a due date, saved and issued.</summary>
    Friend Shared Sub IssueInterimIC16(ByVal t As TestStore, ByVal id As String, ByVal decGross As Decimal)
        Using h As EditorHost = Editor(t, id, STR_FORMCODE_INTERIM_CERTIFICATE_IC16)
            Dim ed As CAFgenEditor.frmEditorInterimIC16 = h.Editor(Of CAFgenEditor.frmEditorInterimIC16)()
            Type(EditorHost.Ctl(Of TextBox)(ed, "txtFldGrossValuation"), decGross.ToString)
            PickDate(EditorHost.Ctl(Of DateTimePicker)(ed, "dpFinalDate"), New Date(2024, 6, 30))
            ' The host's answer is set before IssueForm so it is already in place when issuing
            ' asks for one.
            h.Answer = "Yes"
            ' The serial number is read before issuing; 110 and 111 check that the certificate
            ' took exactly this number and that the store has moved past it.
            Dim strSerial As String = t.Store.GetPaymentSerialNumber()
            h.Tab.IssueForm()
            ' The host's messages are joined with bars as the failure text, so a refused issue
            ' shows its reason.
            Assert.True(h.Tab.IsReadOnly, String.Join("|", h.Messages))
            ' Issued: moved from the drafts to the issued forms (the host's form with it), with the store's next serial number.
            Dim c As ContractType = h.Stored().GetContract
            ' Each call adds one draft and issues it, so no interim draft remains afterwards.
            Assert.Equal(0, c.GetDraftForms.GetInterimCertificateCount)
            ' The certificate just issued is taken as the last entry in the issued list.
            Dim ic As InterimCertificateType = c.GetIssuedForms.GetInterimCertificateAt(c.GetIssuedForms.GetInterimCertificateCount - 1)
            Assert.Equal(h.Tab.Form.GetForm.GetFormRef.ToString, ic.GetForm.GetFormRef.ToString)
            ' Assert.Same on the DOM nodes shows that the host's form now hangs under its
            ' project's issued list, so it was moved rather than copied.
            Assert.Same(h.Project.GetContract.GetIssuedForms.getDOMNode, h.Tab.Form.getDOMNode.ParentNode)
            Assert.Equal(strSerial, ic.GetPayment.GetSerialNumber.ToString)
            Assert.NotEqual(strSerial, t.Store.GetPaymentSerialNumber())
        End Using
    End Sub

    <Fact>
    Public Sub InterimIC16_ThirdCertificate_AmountDueAfterRetentionAndPreviousCertificates()
        Using t As New TestStore()
            Dim id As String = NewJob(t, STR_CONTRACTFORM_IC16)
            ' Two earlier certificates: 95% of 10,000 and of 20,000, i.e. 9,500 then 9,500 more.
            IssueInterimIC16(t, id, 10000D)
            IssueInterimIC16(t, id, 20000D)
            Using h As EditorHost = Editor(t, id, STR_FORMCODE_INTERIM_CERTIFICATE_IC16)
                Dim ed As CAFgenEditor.frmEditorInterimIC16 = h.Editor(Of CAFgenEditor.frmEditorInterimIC16)()
                Assert.Equal("95", EditorHost.Ctl(Of TextBox)(ed, "txtFldRetentionPercentage").Text)
                Type(EditorHost.Ctl(Of TextBox)(ed, "txtFldGrossValuation"), "30000")
                ' Previously certified is the total of the two earlier net payments. Gross payment
                ' is 95% of 30,000 = 28,500, retention is 1,500, and the amount due is 28,500 −
                ' 19,000 = 9,500.
                Assert.Equal("19,000.00", EditorHost.Ctl(Of Label)(ed, "txtFldPreviousCertified").Text)
                Assert.Equal("9,500.00", EditorHost.Ctl(Of Label)(ed, "txtFldNetAmount").Text)
                h.ClickSave()
                Assert.Equal(1, h.Saves)

                ' The two issued certificates hold sequence numbers 1 and 2, so the new draft is
                ' number 3.
                Dim ic As InterimCertificateType = CType(Stored(h, "InterimCertificate", 3), InterimCertificateType)
                Assert.Equal(30000D, ic.GetGrossValuation.GetAmount.Value)
                Assert.Equal(9500D, ic.GetPayment.GetNetPayment.GetAmount.Value)
                Assert.Equal(28500D, ic.GetPayment.GetGrossPayment.GetAmount.Value)
                Assert.Equal(1500D, ic.GetRetentionAmount.GetAmount.Value)
                ' VAT at the job's 20% on the amount due.
                Assert.Equal(1900D, ic.GetVAT.GetVATAmount.GetAmount.Value)
                Assert.Equal(11400D, ic.GetVAT.GetBalanceDuePlusVAT.GetAmount.Value)
                ' Only the opening of the amount in words is checked, not its ending.
                Assert.StartsWith("Nine Thousand, Five Hundred Pounds", ic.GetPayment.GetNetPaymentWords.ToString)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub InterimIC16_ManualRetentionFromOptionsDialog_KeptWhenReopened()
        Using t As New TestStore()
            Dim id As String = NewJob(t, STR_CONTRACTFORM_IC16)
            Using h As EditorHost = Editor(t, id, STR_FORMCODE_INTERIM_CERTIFICATE_IC16)
                Dim ed As CAFgenEditor.frmEditorInterimIC16 = h.Editor(Of CAFgenEditor.frmEditorInterimIC16)()
                Type(EditorHost.Ctl(Of TextBox)(ed, "txtFldGrossValuation"), "20000")
                ' The options dialog (button beside the amount payable): manual amount 18,000 instead of 95% = 19,000.
                Dim hostTimer As Timer = EditorHost.Field(Of Timer)(h, "_m_timer")
                hostTimer.Stop()
                ' ShowRetentionOptionsForm blocks until its dialog closes, so a 20 ms timer ticks
                ' inside the dialog's message loop to drive it. It returns early until the dialog
                ' is visible, then stops itself so it acts only once.
                Dim tm As New Timer With {.Interval = 20}
                AddHandler tm.Tick, Sub()
                                        Dim dlg As Form = Application.OpenForms.OfType(Of CAFgenEditor.frmEditorRetentionOptions)().FirstOrDefault()
                                        If dlg Is Nothing OrElse Not dlg.Visible Then Return
                                        tm.Stop()
                                        ' The calculated amount is 95% of 20,000. Choosing manual
                                        ' 18,000 and pressing OK closes the dialog, and control
                                        ' returns to 166.
                                        Assert.Equal("19,000.00", EditorHost.Ctl(Of TextBox)(dlg, "txtCalculated").Text)
                                        EditorHost.Ctl(Of RadioButton)(dlg, "radManual").Checked = True
                                        EditorHost.Ctl(Of TextBox)(dlg, "txtManual").Text = "18000"
                                        EditorHost.Ctl(Of Button)(dlg, "btnOK").PerformClick()
                                    End Sub
                tm.Start()
                EditorHost.CallPrivate(ed, "ShowRetentionOptionsForm")
                tm.Dispose()
                hostTimer.Start()
                Assert.Equal("18,000.00", EditorHost.Ctl(Of Label)(ed, "txtFldNetAmount").Text)
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim ic As InterimCertificateType = CType(Stored(h, "InterimCertificate"), InterimCertificateType)
                Assert.Equal(18000D, ic.GetPayment.GetNetPayment.GetAmount.Value)
                ' Retention is the gross minus the manual amount: 20,000 − 18,000 = 2,000.
                Assert.Equal(2000D, ic.GetRetentionAmount.GetAmount.Value)
                Assert.True(ic.HasRetentionAmountManual)
            End Using
            ' Reopened from the store, the manual amount stays (not recalculated to 95%).
            Using h As New EditorHost(t, id, Function(p) p.GetContract.GetDraftForms.GetInterimCertificateAt(0))
                Dim ed As CAFgenEditor.frmEditorInterimIC16 = h.Editor(Of CAFgenEditor.frmEditorInterimIC16)()
                Assert.Equal("18,000.00", EditorHost.Ctl(Of SynoNia.CAFgen_Button)(ed, "txtFldGrossAfterDeduct").Caption)
                Assert.Equal("18,000.00", EditorHost.Ctl(Of Label)(ed, "txtFldNetAmount").Text)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub InterimIC16_IssueWithoutDueDate_Refused()
        ' No due date is picked before issuing, so the issue is refused: the form stays editable
        ' and nothing is saved.
        Using t As New TestStore(), h As EditorHost = Editor(t, NewJob(t, STR_CONTRACTFORM_IC16), STR_FORMCODE_INTERIM_CERTIFICATE_IC16)
            Dim ed As CAFgenEditor.frmEditorInterimIC16 = h.Editor(Of CAFgenEditor.frmEditorInterimIC16)()
            Type(EditorHost.Ctl(Of TextBox)(ed, "txtFldGrossValuation"), "5000")
            h.Tab.IssueForm()
            Assert.Contains(h.Messages, Function(m) m.Contains("select a Due Date"))
            Assert.False(h.Tab.IsReadOnly)
            Assert.Equal(0, h.Saves)
        End Using
    End Sub

    <Fact>
    Public Sub InterimJCT_StatementOfRetention_RefusesRetentionAboveGross_GivesCertificateGrossAndRetention()
        ' The certificate and its statement of retention are both added as drafts, so saving
        ' stores both.
        Using t As New TestStore(), h As EditorHost = Editor(t, NewJob(t, STR_CONTRACTFORM_JCT98), STR_FORMCODE_INTERIM_CERTIFICATE_JCT98, STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98)
            ' The certificate opens with its statement of retention beside it.
            Dim sr As CAFgenEditor.frmEditorRetention = h.Editor(Of CAFgenEditor.frmEditorRetention)()
            Dim main As SynoNia.RetentionItem = EditorHost.Ctl(Of SynoNia.RetentionItem)(sr, "ucRetentionMain")
            Type(EditorHost.Ctl(Of TextBox)(main, "txtGrossValuation"), "50000")
            ' A retention base of 60,000 is above the 50,000 gross and is refused. At 206 a base
            ' of 50,000 at 5% gives 2,500.
            Type(EditorHost.Ctl(Of TextBox)(main, "txtFullRetention"), "60000")
            Assert.Contains(h.Messages, Function(m) m.Contains("cannot exceed the amount of Gross valuation"))
            Type(EditorHost.Ctl(Of TextBox)(main, "txtFullRetention"), "50000")
            Assert.Equal("2,500.00", EditorHost.Ctl(Of SynoNia.CAFgen_Button)(main, "txtTotalRetention").Caption)
            h.ClickSave()
            Assert.Equal(1, h.Saves)

            Dim st As StatementOfRetentionType = CType(Stored(h, "StatementOfRetention"), StatementOfRetentionType)
            Assert.Equal(50000D, st.GetTotal.GetGrossValue.GetAmount.Value)
            Assert.Equal(2500D, st.GetTotal.GetRetAmount.GetAmount.Value)
            ' The certificate takes its gross and retention from the statement, with no earlier
            ' certificates: 50,000 − 2,500 = 47,500.
            Dim ic As InterimCertificateType = CType(Stored(h, "InterimCertificate"), InterimCertificateType)
            Assert.Equal(50000D, ic.GetGrossValuation.GetAmount.Value)
            Assert.Equal(2500D, ic.GetRetentionAmount.GetAmount.Value)
            Assert.Equal(47500D, ic.GetPayment.GetNetPayment.GetAmount.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ReimbursementJCT_RefusesText_SavesThisAndCumulativeReimbursement()
        ' With an advance payment frmMain adds the certificate, then the statement of reimbursement (opened here from the job).
        Using t As New TestStore(), h As New EditorHost(t, NewJob(t, STR_CONTRACTFORM_JCT98, 10000D),
                                                         Function(p)
                                                             AddForms(t, p, STR_FORMCODE_INTERIM_CERTIFICATE_JCT98)
                                                             Return AddForms(t, p, STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98)
                                                         End Function)
            Dim ed As CAFgenEditor.frmEditorReimburseJCT = h.Editor(Of CAFgenEditor.frmEditorReimburseJCT)()
            Dim main As SynoNia.ReimbursementItem = EditorHost.Ctl(Of SynoNia.ReimbursementItem)(ed, "ucReimburseMain")
            Assert.Equal("10,000.00", EditorHost.Ctl(Of TextBox)(main, "txtAdvancePayment").Text)
            ' Text that is not a number is refused with a message before the valid 2,500 is
            ' entered.
            Type(EditorHost.Ctl(Of TextBox)(main, "txtThisReimburse"), "two thousand")
            Assert.Contains(h.Messages, Function(m) m.Contains("Please enter a numeric value"))
            Type(EditorHost.Ctl(Of TextBox)(main, "txtThisReimburse"), "2500")
            ' With no earlier reimbursement, the cumulative total equals this reimbursement.
            Assert.Equal(2500D, ed.TotalCumulativeReimbursement)
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            ' Stored returns Object, so the first reimbursement row and its members are reached by
            ' late binding.
            Dim r As Object = Stored(h, "StatementOfReimbursement").GetReimbursementAt(0)
            Assert.Equal("Main", r.GetContractID.ToString)
            Assert.Equal(10000D, CDec(r.GetAdvancePayment.GetAmount.Value))
            Assert.Equal(2500D, CDec(r.GetThisReimbursement.GetAmount.Value))
            Assert.Equal(2500D, CDec(r.GetCumulativeReimbursement.GetAmount.Value))
        End Using
    End Sub

    <Fact>
    Public Sub FinalCertificate16_BalanceAfterIssuedCertificates()
        Using t As New TestStore()
            Dim id As String = NewJob(t, STR_CONTRACTFORM_IC16)
            IssueInterimIC16(t, id, 10000D)
            IssueInterimIC16(t, id, 20000D)
            Using h As EditorHost = Editor(t, id, STR_FORMCODE_FINAL_CERTIFICATE_IC16)
                Dim ed As CAFgenEditor.frmEditorFinalCertificate16 = h.Editor(Of CAFgenEditor.frmEditorFinalCertificate16)()
                ' The last certificate paid 95% of 20,000 in all; the final sum is the contract sum, adjusted by the user.
                Assert.Equal("19,000.00", EditorHost.Ctl(Of TextBox)(ed, "txtFldAmountPreviouslyCertified").Text)
                Assert.Equal("100,000.00", EditorHost.Ctl(Of TextBox)(ed, "txtFldContractSumAdjusted").Text)
                Type(EditorHost.Ctl(Of TextBox)(ed, "txtFldContractSumAdjusted"), "98000")
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Dim fc As Object = Stored(h, "FinalCertificate")
                Assert.Equal(98000D, CDec(fc.GetContractSum.GetAmount.Value))
                Assert.Equal(19000D, CDec(fc.GetPayment.GetPrevCertAmount.GetAmount.Value))
                Assert.Equal(79000D, CDec(fc.GetPayment.GetNetPayment.GetAmount.Value))
                Assert.True(CBool(fc.GetToContractor.Value))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub InterimMW16_PrintFailsOnTextInAmount_LaterEditStillSaved()
        Using t As New TestStore(), h As EditorHost = Editor(t, NewJob(t, STR_CONTRACTFORM_MW16), STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16)
            Dim ed As CAFgenEditor.frmEditorInterimMW16 = h.Editor(Of CAFgenEditor.frmEditorInterimMW16)()
            Dim gross As TextBox = EditorHost.Ctl(Of TextBox)(ed, "txtFldGrossValuation")
            ' frmMain prints the copy the host's PrintForm event hands it.
            AddHandler h.Tab.PrintForm, Sub(f As Object, blnDist As Boolean, blnRet As Boolean, blnReimb As Boolean) Exit Sub
            ' Print pressed while the box still holds text that is no amount: the print copy cannot be made.
            gross.Text = "10000x"
            Assert.ThrowsAny(Of Exception)(Sub() h.Tab.RaisePrintFormEvent())
            ' The valid value goes through Type, and the save still stores it after the failed
            ' print.
            Type(gross, "10000")
            h.ClickSave()
            Assert.Equal(1, h.Saves)
            Assert.Equal(10000D, CType(Stored(h, "InterimCertificate"), InterimCertificateType).GetGrossValuation.GetAmount.Value)
        End Using
    End Sub

    <Fact>
    Public Sub FinalCertificateICAndMW_PrintFailsOnTextInSum_LaterEditStillSaved()
        ' Each contract form and final-certificate code pair runs the same steps against its own
        ' new store.
        For Each pair As String() In {New String() {STR_CONTRACTFORM_IC05, STR_FORMCODE_FINAL_CERTIFICATE_IC05}, New String() {STR_CONTRACTFORM_MW05, STR_FORMCODE_FINAL_CERTIFICATE_MW05}}
            Using t As New TestStore(), h As EditorHost = Editor(t, NewJob(t, pair(0)), pair(1))
                ' The box is looked up from the host's tab rather than from a typed editor, so one
                ' lookup serves both contract forms.
                Dim sum As TextBox = EditorHost.Ctl(Of TextBox)(h.Tab, "txtFldContractSumAdjusted")
                AddHandler h.Tab.PrintForm, Sub(f As Object, blnDist As Boolean, blnRet As Boolean, blnReimb As Boolean) Exit Sub
                sum.Text = "98000x"
                Assert.ThrowsAny(Of Exception)(Sub() h.Tab.RaisePrintFormEvent())
                Type(sum, "98000")
                h.ClickSave()
                Assert.Equal(1, h.Saves)
                Assert.Equal(98000D, CDec(Stored(h, "FinalCertificate").GetContractSum.GetAmount.Value))
            End Using
        Next
    End Sub

End Class
