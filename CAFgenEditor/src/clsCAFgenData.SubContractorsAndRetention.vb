Imports CAFgenConsts.modPublicValues

''' <summary>clsCAFgenData: nominated sub-contractors, statements of retention and of reimbursement.</summary>
Partial Public Class clsCAFgenData

    ''' <summary>Every child X of node (node.GetXCount / GetXAt).</summary>
    Private Shared Function Children(ByVal node As Object, ByVal strName As String) As List(Of Object)
        ' Builds the list by late-bound calls to Get<name>Count and Get<name>At(i), so node must
        ' expose both methods for strName; for "Retention" that is GetRetentionCount, then
        ' GetRetentionAt(0) to GetRetentionAt(n-1). An empty list, not Nothing, comes back when
        ' HasNode finds no such child, so callers can loop without a null check.
        Dim lst As New List(Of Object)
        If Not HasNode(node, strName) Then Return lst
        ' The count is read once, so the returned list is a snapshot: later removals on the node
        ' do not change it, and its indexes match the node only until something is removed.
        For i As Integer = 0 To CInt(CallByName(node, "Get" & strName & "Count", CallType.Method)) - 1
            lst.Add(CallByName(node, "Get" & strName & "At", CallType.Method, i))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Calls Remove&lt;name&gt; until HasNode finds none left, so the loop ends only if each call
    ''' takes away a child that HasNode sees.
    ''' </summary>
    Private Shared Sub RemoveAll(ByVal node As Object, ByVal strName As String)
        While HasNode(node, strName)
            CallByName(node, "Remove" & strName, CallType.Method)
        End While
    End Sub

#Region "Nominated sub-contractors"
    ''' <summary>
    ''' Snapshot of the contract's nominated sub-contracts in contract order. With no contract
    ''' loaded the list is empty, so FindNSC, GetNSCCount and GetSubContractors all see zero
    ''' sub-contractors.
    ''' </summary>
    Private Function NSCs() As List(Of CaltaDor.NSCType)
        Dim lst As New List(Of CaltaDor.NSCType)
        If m_objContract Is Nothing Then Return lst
        For i As Integer = 0 To m_objContract.GetNominatedSubContractCount() - 1
            lst.Add(m_objContract.GetNominatedSubContractAt(i))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' Linear search on the Reference text. strID is trimmed and Nothing compares as an empty
    ''' string, while the stored Reference is compared as GetText returns it. The first match wins,
    ''' so a later sub-contract with a duplicate reference is never found.
    ''' </summary>
    Private Function FindNSC(ByVal strID As String) As CaltaDor.NSCType
        For Each n As CaltaDor.NSCType In NSCs()
            If GetText(n, "Reference") = Trim(If(strID, "")) Then Return n
        Next
        Return Nothing
    End Function

    Public Function GetNSCCount() As Integer
        Return NSCs().Count
    End Function

    ''' <summary>The job's sub-contractors as "id | name | works", Nothing when it has none.</summary>
    Public Function GetSubContractors() As String()
        Dim lst As New List(Of String)
        For Each n As CaltaDor.NSCType In NSCs()
            ' Each entry is reference, company name and works joined by " | ", for example "NSC1 |
            ' Name | Piling"; the name is read from the NominatedSubContractor child node.
            lst.Add(GetText(n, "Reference") & " | " & GetText(GetNode(n, "NominatedSubContractor"), "CompanyName") & " | " & GetText(n, "NSCWorks"))
        Next
        ' Nothing rather than an empty array when there are no sub-contractors, so callers must
        ' test for Nothing.
        If lst.Count = 0 Then Return Nothing
        Return lst.ToArray()
    End Function

    ''' <summary>Id, name, works, address, sum (adjusted sum when set) and start date of a sub-contractor.</summary>
    Friend Function GetNominatedSubContractorDetails(ByVal strID As String, Optional ByVal blnUnused As Boolean = False) As sttContractorType
        Dim s As New sttContractorType
        Dim n As CaltaDor.NSCType = FindNSC(strID)
        ' An unknown id returns the freshly created structure with every field at its default, not
        ' Nothing.
        If n Is Nothing Then Return s
        Dim c As Object = GetNode(n, "NominatedSubContractor")
        s.ContratorID = GetText(n, "Reference")
        s.ContractorName = GetText(c, "CompanyName")
        s.ContractorWorks = GetText(n, "NSCWorks")
        ' The address is built only when the NominatedSubContractor node exists. AddressLine
        ' entries that are blank after trimming are dropped and the rest are joined with CR LF, so
        ' lines "1 Road", "", "Town" give "1 Road" CR LF "Town".
        If c IsNot Nothing Then
            Dim lines As New List(Of String)
            Dim a As Object = GetNode(c, "FormAddress")
            For Each l As Object In Children(a, "AddressLine")
                If l.ToString().Trim() <> "" Then lines.Add(l.ToString())
            Next
            s.ContractorAddress = String.Join(vbCrLf, lines.ToArray())
        End If
        ' The adjusted sum wins whenever its node exists, even when its value is zero; only its
        ' absence falls back to NSCSum.
        s.ContractSum = If(HasNode(n, "AdjustedNSCSum"), GetMoney(n, "AdjustedNSCSum"), GetMoney(n, "NSCSum"))
        s.ContractDate = GetText(n, "ActualStartDate")
        Return s
    End Function

    Public Function GetNSCAdvancePayment(ByVal strID As String) As Decimal
        Return GetMoney(FindNSC(strID), "NSCAdvancePayment")
    End Function

    ''' <summary>The sub-contractor of an NSC form ("-" when none is chosen).</summary>
    Public ReadOnly Property NSCid() As String
        Get
            ' Three places are checked in turn: the form's own NSCID, then NSCID inside NSCPayment
            ' (written by SaveFailureToProvideProof), then NSCID inside PracticalComp. The first
            ' non-empty value wins, and "-" is the marker RemoveNSCInForm tests for.
            Dim s As String = GetText(m_objForm, "NSCID")
            If s = "" Then s = GetText(GetNode(m_objForm, "NSCPayment"), "NSCID")
            If s = "" Then s = GetText(GetNode(m_objForm, "PracticalComp"), "NSCID")
            If s = "" Then Return "-"
            Return s
        End Get
    End Property

    Public ReadOnly Property IsPartSubContractsWorks() As Boolean
        Get
            ' The IsPart node is written by SaveFailureToCompleteNSC; when it is absent the answer
            ' is False, otherwise its stored boolean value is converted with CBool.
            Dim p As Object = GetNode(m_objForm, "IsPart")
            If p Is Nothing Then Return False
            Return CBool(CType(p, CaltaDor.IsPartType).GetValue().Value)
        End Get
    End Property

    Public ReadOnly Property IsPartSubContractsNotes() As String
        Get
            Return GetText(GetNode(m_objForm, "IsPart"), "PartRef")
        End Get
    End Property

    ''' <summary>Failure to complete NSC works: the sub-contractor and whether only part of its works is late.</summary>
    Public Sub SaveFailureToCompleteNSC(ByVal strNSCid As String, ByVal blnIsPart As Boolean, ByVal strPartNamely As String)
        ' IsPart is removed before one new node is added, so the form never holds two. PartRef is
        ' always written: it is empty when blnIsPart is False, so an old note does not survive,
        ' and a Nothing note also becomes an empty string.
        SetText(m_objForm, "NSCID", strNSCid)
        RemoveAll(m_objForm, "IsPart")
        Dim p As New CaltaDor.IsPartType()
        p.setValue(New Altova.Types.SchemaBoolean(blnIsPart))
        p.AddPartRef(New Altova.Types.SchemaString(If(blnIsPart, If(strPartNamely, ""), "")))
        CallByName(m_objForm, "AddIsPart", CallType.Method, p)
    End Sub

    ''' <summary>Failure to provide proof of payment: the sub-contractor, the interim certificate and the amount directed on it.</summary>
    Public Sub SaveFailureToProvideProof(ByVal strNSCid As String, ByVal intCertNo As Integer)
        ' Any earlier NSCPayment is replaced. BalDue is copied from the issued statement of
        ' retention for intCertNo at save time, so a later change to that statement does not reach
        ' this form.
        RemoveAll(m_objForm, "NSCPayment")
        Dim p As New CaltaDor.NSCPaymentType()
        ' The certificate number is stored as text; 3 becomes "3", the form CertNoOf compares
        ' against.
        p.AddInterimCertNo(New Altova.Types.SchemaString(CStr(intCertNo)))
        p.AddNSCID(New Altova.Types.SchemaString(strNSCid))
        p.AddBalDue(NewMoney(GetNSCPayment(intCertNo, strNSCid)))
        p.AddIsInterim(New Altova.Types.SchemaBoolean(True))
        CallByName(m_objForm, "AddNSCPayment", CallType.Method, p)
    End Sub

    ''' <summary>Issued statements of retention of a certificate number (the NSC values of that interim certificate).</summary>
    Private Function RetentionStatementOf(ByVal intCertNo As Integer) As Object
        ' Forms in both states are scanned, but only issued ones whose certificate number matches
        ' count, and the first match in FormsOf order is returned. The comparison is on strings,
        ' so a stored "03" does not match 3.
        For Each f As Object In FormsOf("StatementOfRetention", IncludeIssueOrDraft.IssueAndDraft)
            If GetBool(f, "IsIssued") AndAlso (CertNoOf(f) = CStr(intCertNo)) Then Return f
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the InterimCertNo text when present, else the form's own number; a statement numbered 4
    ''' with no InterimCertNo gives "4". Both results are trimmed.
    ''' </summary>
    Private Shared Function CertNoOf(ByVal f As Object) As String
        Dim s As String = GetText(f, "InterimCertNo")
        If s = "" Then s = CStr(NumberOf(f))
        Return s.Trim()
    End Function

    ''' <summary>
    ''' Returns the first Retention row whose ContractID equals strID exactly, with no trimming; the
    ''' main contractor's row uses the id "Main".
    ''' </summary>
    Private Shared Function RetentionEntry(ByVal f As Object, ByVal strID As String) As Object
        For Each r As Object In Children(f, "Retention")
            If GetText(r, "ContractID") = strID Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>The balance due to a sub-contractor on the statement of interim certificate intCertNo.</summary>
    Public Function GetNSCPayment(ByVal intCertNo As Integer, ByVal strNSCid As String) As Decimal
        ' Chains three lookups: the issued statement for the certificate, that statement's row for
        ' the sub-contractor, then its BalDue.
        Return GetMoney(RetentionEntry(RetentionStatementOf(intCertNo), strNSCid), "BalDue")
    End Function

    ''' <summary>Issue date of interim certificate intCertNo.</summary>
    Public Function GetNSCInterimCertDate(ByVal intCertNo As Integer, Optional ByVal enuType As DateType = DateType.LongDate) As String
        ' The issued interim certificate's IssueDate is preferred. Failing that, the matching
        ' issued statement of retention's IssueDate is used, and "-" is returned when neither
        ' exists.
        For Each f As Object In FormsOf("InterimCertificate", IncludeIssueOrDraft.IssueAndDraft)
            If GetBool(f, "IsIssued") AndAlso CertNoOf(f) = CStr(intCertNo) Then Return FormatDate(GetText(f, "IssueDate"), enuType)
        Next
        Dim r As Object = RetentionStatementOf(intCertNo)
        If r IsNot Nothing Then Return FormatDate(GetText(r, "IssueDate"), enuType)
        Return "-"
    End Function

    ''' <summary>The issued interim certificates as "number | date", Nothing when none.</summary>
    Public Function GetIssuedInterimCertificates() As String()
        Dim lst As New List(Of String)
        ' Integer.MaxValue as the bound takes every issued interim certificate whatever its
        ' number, in the order EarlierIssued returns them; each entry looks like "5 | " followed
        ' by the long date.
        For Each f As Object In EarlierIssued("InterimCertificate", Integer.MaxValue)
            lst.Add(CertNoOf(f) & " | " & FormatDate(GetText(f, "IssueDate"), DateType.LongDate))
        Next
        If lst.Count = 0 Then Return Nothing
        Return lst.ToArray()
    End Function

    ''' <summary>Sum of the balances due to a sub-contractor on every issued statement of retention.</summary>
    Public Function GetNSCTotalCertifiedAmount(ByVal strID As String) As Decimal
        ' Adds BalDue from the sub-contractor's row on every issued statement, whatever its
        ' certificate number; draft statements are skipped.
        Dim dec As Decimal
        For Each f As Object In FormsOf("StatementOfRetention", IncludeIssueOrDraft.IssueAndDraft)
            If GetBool(f, "IsIssued") Then dec += GetMoney(RetentionEntry(f, strID), "BalDue")
        Next
        Return dec
    End Function

    ''' <summary>
    ''' Drops from this form every sub-contractor that the job no longer holds (retention and
    ''' reimbursement entries, the NSC of a notice). True when something was removed.
    ''' </summary>
    Public Function RemoveNSCInForm() As Boolean
        ' Issued forms are never changed, and with no form loaded there is nothing to do, so both
        ' cases return False.
        If m_objForm Is Nothing OrElse IsFormIssued Then Return False
        Dim blnRemoved As Boolean
        ' The same rule holds for both lists: a row with ContractID "Main" is kept, and any other
        ' row is kept only while FindNSC still finds its id on the current contract.
        For Each strList As String In New String() {"Retention", "Reimbursement"}
            Dim lst As List(Of Object) = Children(m_objForm, strList)
            ' Walks backwards so that removing index i does not shift the rows still to be
            ' visited, which keeps the snapshot's indexes valid; with stale rows at 0 and 2, index
            ' 2 goes first, then index 0.
            For i As Integer = lst.Count - 1 To 0 Step -1
                Dim strID As String = GetText(lst(i), "ContractID")
                If strID <> "Main" AndAlso FindNSC(strID) Is Nothing Then
                    CallByName(m_objForm, "Remove" & strList & "At", CallType.Method, i)
                    blnRemoved = True
                End If
            Next
        Next
        ' NSCid may come from NSCID, NSCPayment or PracticalComp, but only a top-level NSCID or an
        ' NSCPayment block is removed here, and NSCID is checked first.
        Dim strOwn As String = NSCid
        If strOwn <> "-" AndAlso FindNSC(strOwn) Is Nothing Then
            If HasNode(m_objForm, "NSCID") Then
                RemoveAll(m_objForm, "NSCID")
                blnRemoved = True
            ElseIf HasNode(m_objForm, "NSCPayment") Then
                RemoveAll(m_objForm, "NSCPayment")
                blnRemoved = True
            End If
        End If
        Return blnRemoved
    End Function
#End Region

#Region "Statement of retention"
    ''' <summary>
    ''' Fills the two ByRef strings and returns whether the id is known. "Main" gets a fixed label
    ''' and empty works without consulting the contract; for an unknown id n is Nothing and the
    ''' result is False.
    ''' </summary>
    Private Function ContractorLabel(ByVal strID As String, ByRef strName As String, ByRef strWorks As String) As Boolean
        If strID = "Main" Then
            strName = "Main Contractor" : strWorks = ""
            Return True
        End If
        Dim n As CaltaDor.NSCType = FindNSC(strID)
        strName = GetText(GetNode(n, "NominatedSubContractor"), "CompanyName")
        strWorks = GetText(n, "NSCWorks")
        Return n IsNot Nothing
    End Function

    ''' <summary>The latest issued statement of retention before this form.</summary>
    Private Function PreviousRetentionStatement() As Object
        ' This form's number is the bound, so only statements issued before it count; with no form
        ' loaded every issued statement counts. The last element of the list is taken as the
        ' latest.
        Dim lst As List(Of Object) = EarlierIssued("StatementOfRetention", If(m_objForm Is Nothing, Integer.MaxValue, NumberOf(m_objForm)))
        If lst.Count = 0 Then Return Nothing
        Return lst(lst.Count - 1)
    End Function

    ''' <summary>
    ''' The rows of a statement of retention (objRetention, else this form), main contractor first.
    ''' With blnWithPrevious each row carries the values of the previous issued statement, and a
    ''' form with no rows yet starts from the previous statement's contractors. Nothing when empty.
    ''' </summary>
    Friend Function GetRetentionDetails(ByVal objRetention As Object, ByVal blnWithPrevious As Boolean, Optional ByVal blnUnused As Boolean = False) As sttRetentionType()
        ' An explicit objRetention takes precedence over the current form.
        Dim f As Object = If(objRetention, m_objForm)
        ' Previous values are looked up only for the current form. When objRetention is given,
        ' prev stays Nothing, so no Prev* fields are filled and IsInPreviousStatement stays False.
        Dim prev As Object = If(blnWithPrevious AndAlso objRetention Is Nothing, PreviousRetentionStatement(), Nothing)
        Dim rows As List(Of Object) = Children(f, "Retention")
        ' Rows are carried over only for an unissued form that has no Retention rows while a
        ' previous statement exists; an issued form with no rows returns Nothing.
        Dim blnCarried As Boolean = (rows.Count = 0 AndAlso prev IsNot Nothing AndAlso Not GetBool(f, "IsIssued"))
        If blnCarried Then rows = Children(prev, "Retention")
        If rows.Count = 0 Then Return Nothing
        Dim lst As New List(Of sttRetentionType)
        For Each r As Object In rows
            Dim s As New sttRetentionType
            s.ContratorID = GetText(r, "ContractID")
            ContractorLabel(s.ContratorID, s.ContractorName, s.ContractorWorks)
            If blnCarried Then
                ' A carried row starts with zero gross and retention, so net is 0. A previous
                ' NetValue of 800 gives PreviouslyCertified 800 and BalanceDue 0 - 800 = -800, the
                ' same rule NewRetentionMoney applies when the row is saved.
                s.PreviouslyCertified = GetMoney(r, "NetValue")
                s.BalanceDue = -s.PreviouslyCertified
            Else
                s.GrossValuation = GetMoney(r, "GrossValue")
                s.FullRetention = GetMoney(r, "SubjectToFull")
                s.HalfRetention = GetMoney(r, "SubjectToHalf")
                s.NilRetention = GetMoney(r, "SubjectToNil")
                s.RetentionAmount = GetMoney(r, "RetAmount")
                s.NetValuation = GetMoney(r, "NetValue")
                s.PreviouslyCertified = GetMoney(r, "PrevCert")
                s.BalanceDue = GetMoney(r, "BalDue")
                ' The manual flag comes from whether the node is present, not from its value.
                s.IsRetentionManual = HasNode(r, "RetentionAmountManual")
                ' HasNullValues is set when any of the eight money nodes is missing, so a stored
                ' zero can be told apart from an absent value.
                For Each strName As String In New String() {"GrossValue", "SubjectToFull", "SubjectToHalf", "SubjectToNil", "RetAmount", "NetValue", "PrevCert", "BalDue"}
                    If Not HasNode(r, strName) Then s.HasNullValues = True
                Next
            End If
            ' The previous row is matched by ContractID; for carried rows every row matches, since
            ' the rows come from prev itself.
            Dim p As Object = RetentionEntry(prev, s.ContratorID)
            If p IsNot Nothing Then
                s.PrevGrossValuation = GetMoney(p, "GrossValue")
                s.PrevFullRetention = GetMoney(p, "SubjectToFull")
                s.PrevHalfRetention = GetMoney(p, "SubjectToHalf")
                s.PrevNilRetention = GetMoney(p, "SubjectToNil")
                s.PrevRetentionAmount = GetMoney(p, "RetAmount")
                s.IsInPreviousStatement = True
            End If
            ' The main contractor is moved to the front while other rows keep their stored order;
            ' a second "Main" row would also go to index 0, ahead of the first.
            If s.ContratorID = "Main" Then lst.Insert(0, s) Else lst.Add(s)
        Next
        Return lst.ToArray()
    End Function

    ''' <summary>
    ''' Amount previously certified for a contractor: the net valuation (gross less retention, both
    ''' cumulative) on the latest issued statement of retention before statement intNo (0: this form).
    ''' </summary>
    Public Function GetRetentionPreviousCertifiedAmount(ByVal strID As String, Optional ByVal intNo As Integer = 0) As Decimal
        ' A zero intNo means "before this form"; with no form loaded every issued statement is
        ' searched.
        If intNo = 0 Then intNo = If(m_objForm Is Nothing, Integer.MaxValue, NumberOf(m_objForm))
        Dim lst As List(Of Object) = EarlierIssued("StatementOfRetention", intNo)
        ' Searches from the latest statement backwards, so a contractor missing from the latest
        ' statement takes the NetValue of the most recent one that lists it; 0 when none does.
        For i As Integer = lst.Count - 1 To 0 Step -1
            Dim r As Object = RetentionEntry(lst(i), strID)
            If r IsNot Nothing Then Return GetMoney(r, "NetValue")
        Next
        Return 0D
    End Function

    ''' <summary>
    ''' Works on both a RetentionType row and the RetentionMoneyType total through late-bound Add*
    ''' calls, so T must have every one of these methods. Net and balance are worked out here, not
    ''' taken from the structure's NetValuation and BalanceDue: gross 1000, retention 50 and
    ''' previously certified 600 give NetValue 950 and BalDue 350.
    ''' </summary>
    Private Function NewRetentionMoney(Of T)(ByVal node As T, ByVal s As sttRetentionType) As T
        Dim decNet As Decimal = s.GrossValuation - s.RetentionAmount
        CallByName(node, "AddGrossValue", CallType.Method, NewMoney(s.GrossValuation))
        CallByName(node, "AddSubjectToHalf", CallType.Method, NewMoney(s.HalfRetention))
        CallByName(node, "AddSubjectToFull", CallType.Method, NewMoney(s.FullRetention))
        CallByName(node, "AddSubjectToNil", CallType.Method, NewMoney(s.NilRetention))
        CallByName(node, "AddRetAmount", CallType.Method, NewMoney(s.RetentionAmount))
        CallByName(node, "AddNetValue", CallType.Method, NewMoney(decNet))
        CallByName(node, "AddPrevCert", CallType.Method, NewMoney(s.PreviouslyCertified))
        CallByName(node, "AddBalDue", CallType.Method, NewMoney(decNet - s.PreviouslyCertified))
        ' RetentionAmountManual repeats RetAmount and is written only when the manual flag is set;
        ' GetRetentionDetails reads the flag back from whether this node is present.
        If s.IsRetentionManual Then CallByName(node, "AddRetentionAmountManual", CallType.Method, NewMoney(s.RetentionAmount))
        Return node
    End Function

    ''' <summary>
    ''' Writes the rows of a statement of retention (rows with no contractor are left out), their
    ''' total, the contract's retention rates and the other deductions. Net valuation is gross less
    ''' retention; balance due is net valuation less the amount previously certified.
    ''' </summary>
    Friend Sub SaveRetentionForm(ByVal arrData() As sttRetentionType, ByVal objDeductions As CaltaDor.Deductions)
        ' Rows and the total are rebuilt from scratch on every save, so the array passed in
        ' becomes the whole content.
        RemoveAll(m_objForm, "Retention")
        RemoveAll(m_objForm, "Total")
        Dim tot As New sttRetentionType
        If arrData IsNot Nothing Then
            For Each s As sttRetentionType In arrData
                ' Rows with no id, or with the id "Total", are skipped, so a total row in arrData
                ' is neither stored as a contractor nor counted twice.
                If String.IsNullOrEmpty(s.ContratorID) OrElse s.ContratorID = "Total" Then Continue For
                Dim r As New CaltaDor.RetentionType()
                r.AddContractID(New Altova.Types.SchemaString(s.ContratorID))
                CallByName(m_objForm, "AddRetention", CallType.Method, NewRetentionMoney(r, s))
                ' Totals are summed field by field. The total's net and balance then come from the
                ' summed gross, retention and previous amounts in NewRetentionMoney, so they equal
                ' the sums of the rows' own net and balance values.
                tot.GrossValuation += s.GrossValuation : tot.FullRetention += s.FullRetention
                tot.HalfRetention += s.HalfRetention : tot.NilRetention += s.NilRetention
                tot.RetentionAmount += s.RetentionAmount : tot.PreviouslyCertified += s.PreviouslyCertified
            Next
        End If
        ' The total is written even when arrData is Nothing, with every amount at zero.
        CallByName(m_objForm, "AddTotal", CallType.Method, NewRetentionMoney(New CaltaDor.RetentionMoneyType(), tot))
        RemoveAll(m_objForm, "FullRetentionPercentage")
        RemoveAll(m_objForm, "HalfRetentionPercentage")
        ' Both rates are taken from the contract conditions at save time, so the form keeps the
        ' rates in force when it was saved.
        CallByName(m_objForm, "AddFullRetentionPercentage", CallType.Method, New Altova.Types.SchemaDecimal(ToDec(GetText(Conditions, "FullRetentionPercentage"))))
        CallByName(m_objForm, "AddHalfRetentionPercentage", CallType.Method, New Altova.Types.SchemaDecimal(ToDec(GetText(Conditions, "HalfRetention"))))
        RemoveAll(m_objForm, "OtherDeductions")
        ' Any earlier OtherDeductions entry is removed; when objDeductions is Nothing the form is
        ' left without one.
        If objDeductions IsNot Nothing Then CallByName(m_objForm, "AddOtherDeductions", CallType.Method, objDeductions)
    End Sub

    Public Function GetOtherDeductionsDescription() As String
        ' Both deduction getters read the current form only, not any other statement.
        Return GetText(GetNode(m_objForm, "OtherDeductions"), "Description")
    End Function

    Public Function GetOtherDeductionsAmount() As Decimal
        Return GetMoney(GetNode(m_objForm, "OtherDeductions"), "Amount")
    End Function
#End Region

#Region "Statement of reimbursement of advance payment"
    ''' <summary>The main contractor's advance payment (its own entry, else the contract's).</summary>
    Public Function AdvancePaymentMainContractor(Optional ByVal objUnused As Object = Nothing) As Decimal
        ' The presence of the node decides, so a main contractor advance payment stored as zero
        ' still overrides the contract's AdvancePayment.
        If HasNode(Conditions, "MainContractorAdvancePayment") Then Return GetMoney(Conditions, "MainContractorAdvancePayment")
        Return AdvancePayment
    End Function

    Private Function ReimbursementEntry(ByVal f As Object, ByVal strID As String) As Object
        ' Returns the first Reimbursement row whose ContractID equals strID exactly, the same rule
        ' RetentionEntry uses for retention rows.
        For Each r As Object In Children(f, "Reimbursement")
            If GetText(r, "ContractID") = strID Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Reimbursement of a contractor's advance payment on the job-in-progress and issued statements
    ''' of reimbursement and, for the main contractor, on the issued interim certificates (cumulative to date).
    ''' </summary>
    Public Function GetTotalReimbursementOfAdvancePaymentForJIP(ByVal strID As String) As Decimal
        ' Sums three sources: issued statements of reimbursement other than the current form,
        ' job-in-progress statements, and, for "Main" only, issued interim certificates other than
        ' the current form, read from ThisReimbursement on the certificate itself. The current
        ' form is excluded by reference comparison.
        Dim dec As Decimal
        For Each f As Object In FormsOf("StatementOfReimbursement", IncludeIssueOrDraft.IssueAndDraft)
            If GetBool(f, "IsIssued") AndAlso f IsNot m_objForm Then dec += GetMoney(ReimbursementEntry(f, strID), "ThisReimbursement")
        Next
        For Each f As Object In JIPForms("StatementOfReimbursement")
            dec += GetMoney(ReimbursementEntry(f, strID), "ThisReimbursement")
        Next
        If strID = "Main" Then
            For Each f As Object In FormsOf("InterimCertificate", IncludeIssueOrDraft.IssueAndDraft)
                If GetBool(f, "IsIssued") AndAlso f IsNot m_objForm Then dec += GetMoney(f, "ThisReimbursement")
            Next
        End If
        Return dec
    End Function

    Private Function ReimbursementRow(ByVal r As Object) As sttReimbursementType
        ' Reads the four money fields of one row; IsInPreviousStatement is left for the caller to
        ' set.
        Dim s As New sttReimbursementType
        s.ContratorID = GetText(r, "ContractID")
        ContractorLabel(s.ContratorID, s.ContractorName, s.ContractorWorks)
        s.AdvancePayment = GetMoney(r, "AdvancePayment")
        s.PreviousReimbursement = GetMoney(r, "PreviousReimbursement")
        s.ThisReimbursement = GetMoney(r, "ThisReimbursement")
        s.CumulativeReimbursement = GetMoney(r, "CumulativeReimbursement")
        ' HasNullValues flags any of the four amounts missing from the row.
        For Each strName As String In New String() {"AdvancePayment", "PreviousReimbursement", "ThisReimbursement", "CumulativeReimbursement"}
            If Not HasNode(r, strName) Then s.HasNullValues = True
        Next
        Return s
    End Function

    ''' <summary>The saved rows of a statement of reimbursement (f, else this form), Nothing when none.</summary>
    Friend Function GetReimburseDetails(ByVal f As Object) As sttReimbursementType()
        ' Reads rows from f when given, else from the current form.
        Dim rows As List(Of Object) = Children(If(f, m_objForm), "Reimbursement")
        If rows.Count = 0 Then Return Nothing
        ' The previous statement is always found relative to the current form, even when f is
        ' another statement.
        Dim prev As Object = PreviousReimbursementStatement()
        Dim lst As New List(Of sttReimbursementType)
        For Each r As Object In rows
            Dim s As sttReimbursementType = ReimbursementRow(r)
            ' True when the previous statement has a row with the same ContractID.
            s.IsInPreviousStatement = ReimbursementEntry(prev, s.ContratorID) IsNot Nothing
            lst.Add(s)
        Next
        Return lst.ToArray()
    End Function

    Private Function PreviousReimbursementStatement() As Object
        ' Same rule as PreviousRetentionStatement: the last of the issued statements numbered
        ' before this form, or of all issued statements when no form is loaded.
        Dim lst As List(Of Object) = EarlierIssued("StatementOfReimbursement", If(m_objForm Is Nothing, Integer.MaxValue, NumberOf(m_objForm)))
        If lst.Count = 0 Then Return Nothing
        Return lst(lst.Count - 1)
    End Function

    ''' <summary>
    ''' The contractors of the previous issued statement, to start a new one: same advance payment,
    ''' previous reimbursement = that statement's cumulative reimbursement. Nothing when none.
    ''' </summary>
    Friend Function GetPreviousReimbursementItems() As sttReimbursementType()
        Dim rows As List(Of Object) = Children(PreviousReimbursementStatement(), "Reimbursement")
        If rows.Count = 0 Then Return Nothing
        Dim lst As New List(Of sttReimbursementType)
        For Each r As Object In rows
            Dim s As sttReimbursementType = ReimbursementRow(r)
            ' A previous row with advance 10000 and cumulative 4000 gives advance 10000, previous
            ' 4000 and this 0; the cumulative stays 4000, which equals previous plus this.
            s.PreviousReimbursement = s.CumulativeReimbursement
            s.ThisReimbursement = 0D
            s.IsInPreviousStatement = True
            lst.Add(s)
        Next
        Return lst.ToArray()
    End Function

    ''' <summary>Writes the rows (those with a contractor) and their total; cumulative = previous + this.</summary>
    Friend Sub SaveReimbursementForm(ByVal arrItems() As sttReimbursementType)
        ' Rows and the total are rebuilt from scratch on every save.
        RemoveAll(m_objForm, "Reimbursement")
        RemoveAll(m_objForm, "Total")
        Dim tot As New CaltaDor.ReimbursementType()
        Dim decAdv, decPrev, decThis As Decimal
        If arrItems IsNot Nothing Then
            For Each s As sttReimbursementType In arrItems
                ' Only rows with no id are skipped here; there is no "Total" id filter as in
                ' SaveRetentionForm.
                If String.IsNullOrEmpty(s.ContratorID) Then Continue For
                Dim r As New CaltaDor.ReimbursementType()
                r.AddContractID(New Altova.Types.SchemaString(s.ContratorID))
                r.AddAdvancePayment(NewMoney(s.AdvancePayment))
                r.AddPreviousReimbursement(NewMoney(s.PreviousReimbursement))
                r.AddThisReimbursement(NewMoney(s.ThisReimbursement))
                ' The cumulative is recomputed and the structure's own CumulativeReimbursement is
                ' ignored; previous 4000 and this 1500 store 5500.
                r.AddCumulativeReimbursement(NewMoney(s.PreviousReimbursement + s.ThisReimbursement))
                CallByName(m_objForm, "AddReimbursement", CallType.Method, r)
                decAdv += s.AdvancePayment : decPrev += s.PreviousReimbursement : decThis += s.ThisReimbursement
            Next
        End If
        ' The total's cumulative is decPrev + decThis, which equals the sum of the rows' stored
        ' cumulatives.
        tot.AddAdvancePayment(NewMoney(decAdv))
        tot.AddPreviousReimbursement(NewMoney(decPrev))
        tot.AddThisReimbursement(NewMoney(decThis))
        tot.AddCumulativeReimbursement(NewMoney(decPrev + decThis))
        CallByName(m_objForm, "AddTotal", CallType.Method, tot)
    End Sub

    ''' <summary>
    ''' Record of reimbursement (IFC): one row per issued record before record intNo, then this
    ''' form's row (saved values, else started from the last row: previous = its cumulative).
    ''' Amount outstanding = advance payment less cumulative reimbursement.
    ''' </summary>
    Friend Function GetRecordOfReimbursementDetails(ByVal intNo As Integer) As sttRecordOfReimbursementType()
        ' One row comes from each issued statement numbered before intNo, each marked issued, and
        ' the current form's row is added last.
        Dim lst As New List(Of sttRecordOfReimbursementType)
        For Each f As Object In EarlierIssued("StatementOfReimbursement", intNo)
            lst.Add(RecordRow(f, True))
        Next
        If m_objForm IsNot Nothing Then
            ' This row's issued flag follows the form's own state.
            Dim s As sttRecordOfReimbursementType = RecordRow(m_objForm, IsFormIssued)
            ' HasNullValues is set only when the form has no Reimbursement node. The row is then
            ' seeded from the last issued row, or from the main contractor's advance payment with
            ' previous 0; a last row with advance 10000 and cumulative 4000 gives previous 4000,
            ' this 0, cumulative 4000 and 6000 outstanding.
            If s.HasNullValues Then
                s.AdvancePayment = If(lst.Count > 0, lst(lst.Count - 1).AdvancePayment, AdvancePaymentMainContractor())
                s.PreviousReimbursement = If(lst.Count > 0, lst(lst.Count - 1).CumulativeReimbursement, 0D)
                s.ThisReimbursement = 0D
                s.CumulativeReimbursement = s.PreviousReimbursement
                s.AmountOutstanding = s.AdvancePayment - s.CumulativeReimbursement
            End If
            lst.Add(s)
        End If
        ' Nothing only when there are no earlier issued records and no form is loaded.
        If lst.Count = 0 Then Return Nothing
        Return lst.ToArray()
    End Function

    Private Function RecordRow(ByVal f As Object, ByVal blnIssued As Boolean) As sttRecordOfReimbursementType
        Dim s As New sttRecordOfReimbursementType
        ' A single Reimbursement node is read, with no ContractID filter.
        Dim r As Object = GetNode(f, "Reimbursement")
        s.IsIssued = blnIssued
        s.CertificateNumber = CertNoOf(f)
        s.CertificateDate = FormatDate(GetText(f, "IssueDate"), DateType.LongDate)
        s.AdvancePayment = GetMoney(r, "AdvancePayment")
        s.PreviousReimbursement = GetMoney(r, "PreviousReimbursement")
        s.ThisReimbursement = GetMoney(r, "ThisReimbursement")
        s.CumulativeReimbursement = GetMoney(r, "CumulativeReimbursement")
        ' The outstanding amount is computed here and never stored.
        s.AmountOutstanding = s.AdvancePayment - s.CumulativeReimbursement
        s.HasNullValues = (r Is Nothing)
        Return s
    End Function

    ''' <summary>Writes this form's record row (for the main contractor); cumulative = previous + this.</summary>
    Friend Sub SaveRecordOfReimbursementForm(ByVal s As sttRecordOfReimbursementType)
        ' One "Main" row replaces every Reimbursement row; unlike SaveReimbursementForm, no Total
        ' is written.
        RemoveAll(m_objForm, "Reimbursement")
        Dim r As New CaltaDor.ReimbursementType()
        r.AddContractID(New Altova.Types.SchemaString("Main"))
        r.AddAdvancePayment(NewMoney(s.AdvancePayment))
        r.AddPreviousReimbursement(NewMoney(s.PreviousReimbursement))
        r.AddThisReimbursement(NewMoney(s.ThisReimbursement))
        r.AddCumulativeReimbursement(NewMoney(s.PreviousReimbursement + s.ThisReimbursement))
        CallByName(m_objForm, "AddReimbursement", CallType.Method, r)
        ' InterimCertNo is set only for a real number; an empty value or "-" leaves the stored one
        ' as it is, and when none is stored CertNoOf falls back to the form number.
        If Not String.IsNullOrEmpty(s.CertificateNumber) AndAlso s.CertificateNumber <> "-" Then SetText(m_objForm, "InterimCertNo", s.CertificateNumber)
    End Sub
#End Region

End Class
