Imports CAFgenConsts.modPublicValues

''' <summary>clsCAFgenData: money, totals, VAT and the saving of instructions, payments and lists.</summary>
Partial Public Class clsCAFgenData

#Region "Contract money"
    ''' <summary>The symbol of the job's currency (e.g. "£").</summary>
    Public ReadOnly Property GetCurrency() As String
        Get
            ' With no contract, or a contract without a currency, the symbol for "gbp" is used.
            ' GetAmountInWords applies the same fallback.
            If m_objContract Is Nothing OrElse Not m_objContract.HasCurrency Then Return GetCurrencySymbol("gbp")
            Return GetCurrencySymbol(m_objContract.GetCurrency().Value)
        End Get
    End Property

    Public ReadOnly Property ContractSum() As Decimal
        Get
            Return GetMoney(Conditions, "ContractSum")
        End Get
    End Property

    Public ReadOnly Property AdvancePayment() As Decimal
        Get
            Return GetMoney(Conditions, "AdvancePayment")
        End Get
    End Property

    Public ReadOnly Property HasAdvancePayment() As Boolean
        Get
            Return AdvancePayment > 0D
        End Get
    End Property

    Public ReadOnly Property FullRetentionPercentage() As Decimal
        Get
            ' A rate on the form overrides the contract's; an empty text counts as not set on the
            ' form.
            Dim s As String = GetText(m_objForm, "FullRetentionPercentage")
            If s = "" Then s = GetText(Conditions, "FullRetentionPercentage")
            Return ToDec(s)
        End Get
    End Property

    Public ReadOnly Property HalfRetentionPercentage() As Decimal
        Get
            Dim s As String = GetText(m_objForm, "HalfRetentionPercentage")
            ' The contract's fallback field is named HalfRetention, while the form's is
            ' HalfRetentionPercentage.
            If s = "" Then s = GetText(Conditions, "HalfRetention")
            Return ToDec(s)
        End Get
    End Property

    ''' <summary>The percentage of the gross valuation a payment certificate pays: 100 less the contract's full retention rate.</summary>
    Public ReadOnly Property RetentionPercentage() As Decimal
        Get
            ' Reads only the contract's rate, so a FullRetentionPercentage kept on the form does
            ' not enter here. For example, a 5 percent retention gives 95.
            Return 100D - ToDec(GetText(Conditions, "FullRetentionPercentage"))
        End Get
    End Property

    ''' <summary>The VAT rate of the form, else of the contract (percent).</summary>
    Public ReadOnly Property VATRate() As Decimal
        Get
            ' The form's VAT child is read first, and the contract's rate only when that child has
            ' no rate text.
            Dim s As String = GetText(GetNode(m_objForm, "VAT"), "VATRate")
            If s = "" Then s = GetText(Conditions, "VATRate")
            Return ToDec(s)
        End Get
    End Property

    Public Function IsVATApplied(Optional ByVal blnUnused As Boolean = False) As Boolean
        ' A zero or negative rate counts as no VAT.
        Return VATRate > 0D
    End Function

    Public Function GetVATAmount(ByVal decNet As Decimal) As Decimal
        ' Rounds to pence with midpoints going away from zero. For example, a net of 0.50 at 5
        ' percent is 0.025, which becomes 0.03; a net of -0.50 gives -0.03.
        Return Math.Round(decNet * VATRate / 100D, 2, MidpointRounding.AwayFromZero)
    End Function

    Public Function GetVATPlusNetAmount(ByVal decNet As Decimal) As Decimal
        ' The total is the net plus the already rounded VAT. For example, 100 at 20 percent gives
        ' 120.
        Return decNet + GetVATAmount(decNet)
    End Function

    ''' <summary>An amount in words in the job's currency (the sign is dropped).</summary>
    Public Function GetAmountInWords(ByVal decAmount As Decimal, Optional ByVal blnUnused As Boolean = False) As String
        Dim strCurrency As String = "gbp"
        If m_objContract IsNot Nothing AndAlso m_objContract.HasCurrency Then strCurrency = m_objContract.GetCurrency().Value
        ' The sign is dropped and the amount is formatted to two decimals first, so -1234.5 is
        ' passed on as "1234.50".
        Return New clsConvertNumbersToWords().ConvertNumbersToWords(Math.Abs(decAmount).ToString("0.00"), GetCurrencySymbol(strCurrency))
    End Function
#End Region

#Region "Architect's instructions: items and totals"
    Private Function Items(ByVal f As Object) As List(Of CaltaDor.ItemType)
        Dim lst As New List(Of CaltaDor.ItemType)
        ' An empty list, never Nothing, comes back for a missing form or a form without Items, so
        ' every sum over it is 0.
        If f Is Nothing OrElse Not HasNode(f, "Items") Then Return lst
        ' The form is typed Object, so the count and each item are fetched by late-bound calls.
        ' Each element must cast to ItemType.
        Dim n As Integer = CInt(CallByName(f, "GetItemsCount", CallType.Method))
        For i As Integer = 0 To n - 1
            lst.Add(CType(CallByName(f, "GetItemsAt", CallType.Method, i), CaltaDor.ItemType))
        Next
        Return lst
    End Function

    Private Function SumItems(ByVal f As Object, ByVal strWhich As String) As Decimal
        ' Adds one money field over all the items, e.g. "Addition" or "Omission".
        Dim dec As Decimal
        For Each it As CaltaDor.ItemType In Items(f)
            dec += GetMoney(it, strWhich)
        Next
        Return dec
    End Function

    Public Function GetTotalAdditionsInForm() As Decimal
        Return SumItems(m_objForm, "Addition")
    End Function

    Public Function GetTotalOmissionsInForm() As Decimal
        Return SumItems(m_objForm, "Omission")
    End Function

    Public Function GetTotalAdditionsInContract(Optional ByVal enuWhich As IncludeIssueOrDraft = IncludeIssueOrDraft.IssueOnly) As Decimal
        Dim dec As Decimal
        For Each f As Object In InstructionsIn(enuWhich)
            dec += SumItems(f, "Addition")
        Next
        Return dec
    End Function

    Public Function GetTotalOmissionsInContract(Optional ByVal enuWhich As IncludeIssueOrDraft = IncludeIssueOrDraft.IssueOnly) As Decimal
        Dim dec As Decimal
        For Each f As Object In InstructionsIn(enuWhich)
            dec += SumItems(f, "Omission")
        Next
        Return dec
    End Function

    ''' <summary>Instructions issued (IsIssued) or draft, wherever the contract keeps them.</summary>
    Private Function InstructionsIn(ByVal enuWhich As IncludeIssueOrDraft) As List(Of Object)
        Dim lst As New List(Of Object)
        ' Every ArchitectsInstruction is fetched, drafts included, and the filter below does the
        ' selecting.
        For Each f As Object In FormsOf("ArchitectsInstruction", IncludeIssueOrDraft.IssueAndDraft)
            Dim blnIssued As Boolean = GetBool(f, "IsIssued")
            ' IssueAndDraft takes every form. Otherwise the comparison is True for IssueOnly, so
            ' issued forms match; any other value gives False, so only forms with IsIssued False
            ' match.
            If enuWhich = IncludeIssueOrDraft.IssueAndDraft OrElse (enuWhich = IncludeIssueOrDraft.IssueOnly) = blnIssued Then lst.Add(f)
        Next
        Return lst
    End Function

    ''' <summary>Contract sum plus the additions less the omissions of the issued instructions.</summary>
    Public Function CalculateAdjustedContractSumInContract() As Decimal
        ' Only issued instructions count. For example, a sum of 100000 with issued additions of
        ' 5000 and omissions of 2000 gives 103000.
        Return ContractSum + GetTotalAdditionsInContract(IncludeIssueOrDraft.IssueOnly) - GetTotalOmissionsInContract(IncludeIssueOrDraft.IssueOnly)
    End Function

    ''' <summary>Net value (additions less omissions) of the instructions issued before this one.</summary>
    Public Function GetAITotalPreviousValue(Optional ByVal objUnused As Object = Nothing) As Decimal
        Dim dec As Decimal
        ' The bound is this form's own number, so only instructions that EarlierIssued returns
        ' below it are summed. Each adds its additions less its omissions.
        For Each f As Object In EarlierIssued("ArchitectsInstruction", NumberOf(m_objForm))
            dec += SumItems(f, "Addition") - SumItems(f, "Omission")
        Next
        Return dec
    End Function

    Public Property HasCosting() As Boolean
        Get
            Return GetBool(m_objForm, "HasCosting")
        End Get
        Set(ByVal value As Boolean)
            SetBool(m_objForm, "HasCosting", value)
        End Set
    End Property

    Public ReadOnly Property GetAIItemCount() As Integer
        Get
            ' Items rebuilds the list on every call, and each indexed accessor below rebuilds it
            ' again. An index outside 0 to Count-1 throws.
            Return Items(m_objForm).Count
        End Get
    End Property

    Public Function AIItemNumber(ByVal i As Integer) As String
        Return GetText(Items(m_objForm)(i), "Number")
    End Function
    Public Function AIInstructionType(ByVal i As Integer) As String
        Return GetText(Items(m_objForm)(i), "InstructionItemType")
    End Function
    Public Function AIItemTitle(ByVal i As Integer) As String
        Return GetText(Items(m_objForm)(i), "Title")
    End Function
    Public Function AIItemDescription(ByVal i As Integer) As String
        Return GetText(Items(m_objForm)(i), "Desc")
    End Function
    Public Function GetAIOmissionItem(ByVal i As Integer) As Decimal
        Return GetMoney(Items(m_objForm)(i), "Omission")
    End Function
    Public Function GetAIAdditionItem(ByVal i As Integer) As Decimal
        Return GetMoney(Items(m_objForm)(i), "Addition")
    End Function

    ''' <summary>
    ''' Replaces the instruction's items with the editor's and stores the adjusted contract sum
    ''' (contract sum + issued additions - issued omissions + this form's, when not yet issued).
    ''' blnCostTracking marks the form as costed (the cost tracking window saves through here).
    ''' </summary>
    Public Sub SaveAIForm(ByVal arrItems() As sttItemType, Optional ByVal blnCostTracking As Boolean = False)
        ' The items are replaced first, so the totals below already see the new ones.
        WriteItems(arrItems, True)
        If blnCostTracking Then SetBool(m_objForm, "HasCosting", True)
        Dim decAdjusted As Decimal = CalculateAdjustedContractSumInContract()
        ' The contract totals count issued instructions only. A draft therefore adds its own net,
        ' e.g. 103000 + (1000 - 400) = 103600.
        If Not IsFormIssued Then decAdjusted += GetTotalAdditionsInForm() - GetTotalOmissionsInForm()
        SetMoney(m_objForm, "AdjustedContractSum", decAdjusted)
    End Sub

    ''' <summary>A clerk of works direction is a list of items (number, title, text).</summary>
    Public Sub SaveClerkOfWorksForm(ByVal arrItems() As sttItemType)
        ' A direction is written without money or cost nodes.
        WriteItems(arrItems, False)
    End Sub

    Public Function GetClerkOfWorksDetails() As sttItemType()
        Dim lst As New List(Of sttItemType)
        For Each it As CaltaDor.ItemType In Items(m_objForm)
            Dim s As New sttItemType
            ' Only the text fields are read back; money and cost nodes are not.
            s.Number = GetText(it, "Number") : s.Title = GetText(it, "Title") : s.Description = GetText(it, "Desc")
            s.Type = GetText(it, "InstructionItemType")
            lst.Add(s)
        Next
        Return lst.ToArray()
    End Function

    Private Sub WriteItems(ByVal arrItems() As sttItemType, ByVal blnWithMoney As Boolean)
        ' Removes the Items children until none are left, so each save replaces the list rather
        ' than appending to it.
        While HasNode(m_objForm, "Items")
            CallByName(m_objForm, "RemoveItems", CallType.Method)
        End While
        ' A Nothing array leaves the form with no items at all.
        If arrItems Is Nothing Then Exit Sub
        For Each s As sttItemType In arrItems
            Dim it As New CaltaDor.ItemType()
            it.AddNumber(New Altova.Types.SchemaString(If(s.Number, "")))
            ' An empty or Nothing type writes no InstructionItemType child.
            If Not String.IsNullOrEmpty(s.Type) Then it.AddInstructionItemType(New CaltaDor.InstructionItemType(s.Type))
            it.AddTitle(New Altova.Types.SchemaString(If(s.Title, "")))
            it.AddDesc(New Altova.Types.SchemaString(If(s.Description, "")))
            If blnWithMoney Then
                it.AddOmission(NewMoney(s.Omission))
                it.AddAddition(NewMoney(s.Addition))
                ' The cost tracking window's estimated, claimed and agreed amounts, where it gave them.
                If s.OmitEstimate & s.OmitClaimed & s.OmitAgreed <> "" Then it.AddCostOmission(NewCost(s.OmitEstimate, s.OmitClaimed, s.OmitAgreed))
                ' As on the omission side, a cost node is added when any of the three strings is
                ' non-empty; a Nothing string concatenates as "".
                If s.AddEstimate & s.AddClaimed & s.AddAgreed <> "" Then it.AddCostAddition(NewCost(s.AddEstimate, s.AddClaimed, s.AddAgreed))
            End If
            CallByName(m_objForm, "AddItems", CallType.Method, it)
        Next
    End Sub

    Private Function NewCost(ByVal strEstimated As String, ByVal strClaimed As String, ByVal strAgreed As String) As CaltaDor.CostType
        Dim objCost As New CaltaDor.CostType()
        ' Empty figures are skipped. Any figure that is given must convert with CDec, or the save
        ' throws before the item is added.
        If Not String.IsNullOrEmpty(strEstimated) Then objCost.AddEstimated(NewMoney(CDec(strEstimated)))
        If Not String.IsNullOrEmpty(strClaimed) Then objCost.AddClaimed(NewMoney(CDec(strClaimed)))
        If Not String.IsNullOrEmpty(strAgreed) Then objCost.AddAgreed(NewMoney(CDec(strAgreed)))
        Return objCost
    End Function
#End Region

#Region "Payment certificates"
    ''' <summary>
    ''' Payment returns Nothing when the node is absent, so the readers never create it. Writers go
    ''' through PaymentNode instead.
    ''' </summary>
    Private ReadOnly Property Payment() As Object
        Get
            Return GetNode(m_objForm, "Payment")
        End Get
    End Property

    Private Function PaymentNode() As Object
        ' Creates an empty Payment child on first use, so the setters always have a node to write
        ' into.
        If Not HasNode(m_objForm, "Payment") Then CallByName(m_objForm, "AddPayment", CallType.Method, New CaltaDor.PaymentType())
        Return GetNode(m_objForm, "Payment")
    End Function

    Private Function IncludedAmount(ByVal strName As String) As Decimal
        Dim o As Object = GetNode(Payment, strName)
        ' A missing Payment node or missing child reads as 0.
        If o Is Nothing Then Return 0D
        Return ToDec(GetText(o, "Amount"))
    End Function

    Private Sub SetIncludedAmount(ByVal strName As String, ByVal node As Object, ByVal decValue As Decimal)
        Dim p As Object = PaymentNode()
        ' Any earlier child of this name is removed, then the new node is filled and added.
        ' Callers therefore pass a fresh node on every save.
        If HasNode(p, strName) Then CallByName(p, "Remove" & strName, CallType.Method)
        CallByName(node, "AddAmount", CallType.Method, New Altova.Types.SchemaDecimal(decValue))
        ' IsIncluded follows the amount: 0 stores False, and any other value stores True.
        CallByName(node, "AddIsIncluded", CallType.Method, New Altova.Types.SchemaBoolean(decValue <> 0D))
        CallByName(p, "Add" & strName, CallType.Method, node)
    End Sub

    Public ReadOnly Property GrossValuation() As Decimal
        Get
            Return GetMoney(m_objForm, "GrossValuation")
        End Get
    End Property

    ''' <summary>Gross amount payable on this certificate (after retention).</summary>
    Public ReadOnly Property GetAmountPayable() As Decimal
        Get
            ' What GrossPayment holds depends on the save method. JCT stores gross less retention,
            ' IFC stores gross less decAmountPayable, and MW stores decAmountPayable itself.
            Return GetMoney(Payment, "GrossPayment")
        End Get
    End Property

    Public ReadOnly Property ReleaseAmount() As Decimal
        Get
            Return IncludedAmount("ReleasedRetention")
        End Get
    End Property

    Public ReadOnly Property PayableAmount() As Decimal
        Get
            Return IncludedAmount("PaymentOfGoods")
        End Get
    End Property

    ''' <summary>Payment notices amount stored on this certificate.</summary>
    Public ReadOnly Property GetPaymentNoticesAmount() As Decimal
        Get
            Return GetMoney(Payment, "PrevNoticeAmount")
        End Get
    End Property

    Public Function GetThisReimbursementAmount() As Decimal
        Return GetMoney(m_objForm, "ThisReimbursement")
    End Function

    Public ReadOnly Property IsInterimRetentionManual() As Boolean
        Get
            ' The presence of the node, not its value, marks the retention as entered by hand.
            Return HasNode(m_objForm, "RetentionAmountManual")
        End Get
    End Property

    Public ReadOnly Property UserDefinedClauseNumber() As String
        Get
            Return GetText(m_objForm, "UserDefinedClauseNumber")
        End Get
    End Property

    Public Function GetStageReached() As String
        Return GetText(m_objForm, "StageReached")
    End Function

    Public Function GetAccompanyingDocument() As String
        Return GetText(m_objForm, "AccompanyingDocument")
    End Function

    ''' <summary>Sum of the net payments of the interim certificates issued before certificate intNo.</summary>
    Public Function GetInterimPreviousCertifiedAmount(ByVal intNo As Integer, Optional ByVal blnUnused1 As Boolean = False, Optional ByVal objUnused As Object = Nothing) As Decimal
        Dim dec As Decimal
        ' Adds the NetPayment of each issued interim certificate that EarlierIssued returns below
        ' intNo.
        For Each f As Object In EarlierIssued("InterimCertificate", intNo)
            dec += GetMoney(GetNode(f, "Payment"), "NetPayment")
        Next
        Return dec
    End Function

    Public Function GetInterimPreviousCertifiedAmount2(ByVal intNo As Integer, Optional ByVal blnUnused1 As Boolean = False, Optional ByVal objUnused As Object = Nothing) As Decimal
        Return GetInterimPreviousCertifiedAmount(intNo)
    End Function

    Public Function GetPreviousCertAmount(ByVal intNo As Integer) As Decimal
        Return GetInterimPreviousCertifiedAmount(intNo)
    End Function

    ''' <summary>Reimbursements of advance payment on the interim certificates issued before this one (objContractorID: a sub-contractor's id, on its issued statements).</summary>
    Public Function GetPreviousReimbursement(Optional ByVal blnUnused1 As Boolean = True, Optional ByVal o1 As Object = Nothing, Optional ByVal blnUnused2 As Boolean = False, Optional ByVal objContractorID As Object = Nothing) As Decimal
        ' A string id other than "" or "Main" goes to the job-in-progress total for that id.
        ' Everything else sums the ThisReimbursement of the interims issued below this form's
        ' number.
        If TypeOf objContractorID Is String AndAlso CStr(objContractorID) <> "" AndAlso CStr(objContractorID) <> "Main" Then Return GetTotalReimbursementOfAdvancePaymentForJIP(CStr(objContractorID))
        Dim dec As Decimal
        For Each f As Object In EarlierIssued("InterimCertificate", NumberOf(m_objForm))
            dec += GetMoney(f, "ThisReimbursement")
        Next
        Return dec
    End Function

    ''' <summary>Net payments of all issued interim certificates of the job.</summary>
    Public Function GetTotalCertifiedAmountInJob() As Decimal
        Dim dec As Decimal
        ' Unlike the methods bounded by a number, this counts every issued interim certificate in
        ' the job, whatever its number.
        For Each f As Object In FormsOf("InterimCertificate", IncludeIssueOrDraft.IssueAndDraft)
            If GetBool(f, "IsIssued") Then dec += GetMoney(GetNode(f, "Payment"), "NetPayment")
        Next
        Return dec
    End Function

    Private Function LastIssuedInterim() As Object
        Dim lst As List(Of Object) = EarlierIssued("InterimCertificate", Integer.MaxValue)
        ' Nothing when no interim certificate is issued; otherwise the last entry of
        ' EarlierIssued's list.
        If lst.Count = 0 Then Return Nothing
        Return lst(lst.Count - 1)
    End Function

    Public ReadOnly Property GetPrevCertAmount() As String
        Get
            ' The same job-wide total as GetTotalCertifiedAmountInJob, returned as FormatValue
            ' text.
            Return FormatValue(GetTotalCertifiedAmountInJob())
        End Get
    End Property

    Public ReadOnly Property LastGrossDeductionAfterReimbursement() As Decimal
        Get
            Return GetMoney(GetNode(LastIssuedInterim(), "Payment"), "GrossPayment")
        End Get
    End Property

    Public ReadOnly Property LastReimbursementAmount() As Decimal
        Get
            Return GetMoney(LastIssuedInterim(), "CumulativeReimbursement")
        End Get
    End Property

    Public ReadOnly Property LastPreviousPaymentNoticeAmount() As Decimal
        Get
            Return GetMoney(GetNode(LastIssuedInterim(), "Payment"), "PrevNoticeAmount")
        End Get
    End Property

    ''' <summary>Issue date of the latest issued interim certificate (the earliest date a new one may carry).</summary>
    Public ReadOnly Property LastIssuedCertificateDate() As Date
        Get
            Dim s As String = GetText(LastIssuedInterim(), "IssueDate")
            ' No issued interim, or a date that does not parse, gives Date.MinValue, so any real
            ' date compares later.
            If IsDate(s) Then Return CDate(s)
            Return Date.MinValue
        End Get
    End Property

    ''' <summary>The final contract sum on a final certificate, else the adjusted contract sum.</summary>
    Public ReadOnly Property FinalContractSum() As Decimal
        Get
            ' The presence of ContractSum on the form decides the case; SaveFinalCertificate
            ' writes it.
            If HasNode(m_objForm, "ContractSum") Then Return GetMoney(m_objForm, "ContractSum")
            Return CalculateAdjustedContractSumInContract()
        End Get
    End Property

    ''' <summary>
    ''' A 2011 form, or a form of a 2016 contract, shows its date picker as the due date beside the
    ''' final payment text; the earlier editors and reports read the picker's date as the final date of payment.
    ''' </summary>
    Private ReadOnly Property HasFinalDateHint() As Boolean
        Get
            ' True for form version "2011", or when the form of contract ends in "16".
            Return FormVersion = "2011" OrElse FormOfContract.EndsWith("16")
        End Get
    End Property

    ''' <summary>Common payment fields of every interim certificate.</summary>
    Private Sub SavePaymentCommon(ByVal strValuationDate As String, ByVal decGross As Decimal, ByVal decNet As Decimal, ByVal decNotices As Decimal,
                                  ByVal strFinalDate As String, ByVal strIssueDate As String, ByVal strFinalDateHint As String)
        SetText(m_objForm, "ValuationDate", strValuationDate)
        SetMoney(m_objForm, "GrossValuation", decGross)
        Dim p As Object = PaymentNode()
        ' The NetPayment and the words for it come from the same decNet, so the two always agree.
        SetMoney(p, "NetPayment", decNet)
        SetText(p, "NetPaymentWords", GetAmountInWords(decNet))
        SetMoney(p, "PrevNoticeAmount", decNotices)
        SetText(m_objForm, "DueDate", strFinalDate)
        ' With the hint, FinalDateOfPayment gets the hint text (Nothing becomes ""). Without it,
        ' FinalDateOfPayment gets the same date as DueDate.
        SetText(m_objForm, "FinalDateOfPayment", If(HasFinalDateHint, If(strFinalDateHint, ""), strFinalDate))
        ' The issue date is written only before issue and only when one is given. An issued form
        ' keeps its date.
        If Not IsFormIssued AndAlso Not String.IsNullOrEmpty(strIssueDate) Then SetText(m_objForm, "IssueDate", strIssueDate)
        ' Removing the old VAT node first means VATRate on the next lines falls back to the
        ' contract's rate. The figures are then computed from decNet.
        If HasNode(m_objForm, "VAT") Then CallByName(m_objForm, "RemoveVAT", CallType.Method)
        Dim vat As New CaltaDor.VATType()
        vat.AddVATRate(New CaltaDor.VATRateType(VATRate))
        vat.AddVATAmount(NewMoney(GetVATAmount(decNet)))
        vat.AddBalanceDuePlusVAT(NewMoney(GetVATPlusNetAmount(decNet)))
        CallByName(m_objForm, "AddVAT", CallType.Method, vat)
    End Sub

    ''' <summary>JCT-family interim certificate / payment notice.</summary>
    Public Sub SaveInterimFormJCT(ByVal strValuationDate As String, ByVal decGross As Decimal, ByVal decRetention As Decimal, ByVal decReimbursement As Decimal,
                                  ByVal decNet As Decimal, ByVal strClauseNo As String, ByVal strStageReached As String, ByVal strDatePaymentDue As String,
                                  ByVal decNotices As Decimal, ByVal strAccompanyingDoc As String, ByVal strFinalDate As String, ByVal strIssueDate As String,
                                  ByVal strValuationDate2 As String, ByVal decSubTotal As Decimal, ByVal strFinalDateHint As String, ByVal decPreviousCertified As Decimal)
        ' The common fields come first, which also creates the Payment node written to below.
        SavePaymentCommon(strValuationDate, decGross, decNet, decNotices, strFinalDate, strIssueDate, strFinalDateHint)
        SetMoney(m_objForm, "RetentionAmount", decRetention)
        SetMoney(m_objForm, "ThisReimbursement", decReimbursement)
        ' The earlier issued reimbursements plus this one. For example, 2000 before and 500 now
        ' stores 2500.
        SetMoney(m_objForm, "CumulativeReimbursement", GetPreviousReimbursement() + decReimbursement)
        SetMoney(m_objForm, "SubTotal", decSubTotal)
        SetMoney(PaymentNode(), "PrevCertAmount", decPreviousCertified)
        ' For example, a gross of 50000 with retention of 1500 stores 48500.
        SetMoney(PaymentNode(), "GrossPayment", decGross - decRetention)
        SetText(m_objForm, "UserDefinedClauseNumber", strClauseNo)
        SetText(m_objForm, "StageReached", strStageReached)
        SetText(m_objForm, "DatePaymentDue", strDatePaymentDue)
        SetText(m_objForm, "AccompanyingDocument", strAccompanyingDoc)
    End Sub

    ''' <summary>IFC/IC-family interim certificate.</summary>
    Public Sub SaveInterimFormIFC(ByVal strValuationDate As String, ByVal decGross As Decimal, ByVal decAmountPayable As Decimal, ByVal decRelease As Decimal,
                                  ByVal decPayable As Decimal, ByVal decReimbursement As Decimal, ByVal decNet As Decimal, ByVal blnRetentionManual As Boolean,
                                  ByVal decNotices As Decimal, ByVal strFinalDate As String, ByVal strIssueDate As String, ByVal decSubTotal As Decimal,
                                  ByVal strFinalDateHint As String, ByVal decPreviousCertified As Decimal)
        SavePaymentCommon(strValuationDate, decGross, decNet, decNotices, strFinalDate, strIssueDate, strFinalDateHint)
        ' decAmountPayable is taken from gross here and stored as RetentionAmount below. For
        ' example, 40000 - 1000 stores 39000.
        SetMoney(PaymentNode(), "GrossPayment", decGross - decAmountPayable)
        SetIncludedAmount("ReleasedRetention", New CaltaDor.ReleasedRetentionType(), decRelease)
        SetIncludedAmount("PaymentOfGoods", New CaltaDor.PaymentOfGoodsType(), decPayable)
        SetMoney(m_objForm, "ThisReimbursement", decReimbursement)
        SetMoney(m_objForm, "CumulativeReimbursement", GetPreviousReimbursement() + decReimbursement)
        SetMoney(m_objForm, "SubTotal", decSubTotal)
        SetMoney(m_objForm, "RetentionAmount", decAmountPayable)
        SetMoney(PaymentNode(), "PrevCertAmount", decPreviousCertified)
        ' A manual retention is kept as a separate node holding the same amount. Unticking it
        ' removes the node, which IsInterimRetentionManual then reports as False.
        If blnRetentionManual Then SetMoney(m_objForm, "RetentionAmountManual", decAmountPayable) Else If HasNode(m_objForm, "RetentionAmountManual") Then CallByName(m_objForm, "RemoveRetentionAmountManual", CallType.Method)
    End Sub

    ''' <summary>Minor works interim certificate / progress payment.</summary>
    Public Sub SaveInterimFormMW(ByVal decGross As Decimal, ByVal decDeductions As Decimal, ByVal decNet As Decimal, ByVal blnRetentionManual As Boolean,
                                 ByVal decNotices As Decimal, ByVal strFinalDate As String, ByVal strIssueDate As String, ByVal strValuationDate As String,
                                 ByVal decAmountPayable As Decimal, ByVal strFinalDateHint As String)
        SavePaymentCommon(strValuationDate, decGross, decNet, decNotices, strFinalDate, strIssueDate, strFinalDateHint)
        ' The MW payable amount is stored as given, not derived from gross.
        SetMoney(PaymentNode(), "GrossPayment", decAmountPayable)
        SetMoney(m_objForm, "RetentionAmount", decDeductions)
        If blnRetentionManual Then SetMoney(m_objForm, "RetentionAmountManual", decDeductions) Else If HasNode(m_objForm, "RetentionAmountManual") Then CallByName(m_objForm, "RemoveRetentionAmountManual", CallType.Method)
    End Sub

    ''' <summary>Final certificate: adjusted contract sum, amount previously certified, dates.</summary>
    Public Sub SaveFinalCertificate(ByVal decContractSum As Decimal, ByVal decPreviouslyCertified As Decimal, ByVal strAccompanyingDoc As String,
                                    ByVal strFinalDate As String, ByVal strIssueDate As String, ByVal strFinalDateHint As String)
        SetMoney(m_objForm, "ContractSum", decContractSum)
        ' For example, 120000 less 118500 gives 1500, so ToContractor is True. Against 121000
        ' previously certified the balance is -1000, so ToContractor is False, and the words read
        ' "1000.00".
        Dim decBalance As Decimal = decContractSum - decPreviouslyCertified
        Dim p As Object = PaymentNode()
        SetMoney(p, "PrevCertAmount", decPreviouslyCertified)
        SetMoney(p, "NetPayment", decBalance)
        SetText(p, "NetPaymentWords", GetAmountInWords(decBalance))
        SetBool(m_objForm, "ToContractor", decBalance >= 0D)
        SetText(m_objForm, "AccompanyingDocument", strAccompanyingDoc)
        SetText(m_objForm, "DueDate", strFinalDate)
        ' The IFC final certificate's editor gives no payment text and, outside 2011, reads its date back from here.
        SetText(m_objForm, "FinalDateOfPayment", If(HasFinalDateHint AndAlso strFinalDateHint IsNot Nothing, strFinalDateHint, strFinalDate))
        ' As for interim certificates, an issued form keeps its issue date.
        If Not IsFormIssued AndAlso Not String.IsNullOrEmpty(strIssueDate) Then SetText(m_objForm, "IssueDate", strIssueDate)
    End Sub
#End Region

#Region "Distribution list"
    ''' <summary>One entry per party the form is issued to.</summary>
    Friend Function GetDistributionList() As sttDistribution()
        Dim lst As New List(Of sttDistribution)
        ' A form that already has recipients lists exactly those recipients.
        If m_objForm IsNot Nothing AndAlso HasNode(m_objForm, "IssuedTo") Then
            For i As Integer = 0 To CInt(CallByName(m_objForm, "GetIssuedToCount", CallType.Method)) - 1
                Dim t As CaltaDor.IssuedToType = CType(CallByName(m_objForm, "GetIssuedToAt", CallType.Method, i), CaltaDor.IssuedToType)
                Dim s As New sttDistribution
                s.IsSend = GetBool(t, "IsSend")
                ' The copies text goes through ToDec before CInt.
                s.HowMany = CInt(ToDec(GetText(t, "HowMany")))
                Dim c As Object = GetNode(t, "Company")
                s.CompanyName = GetText(c, "CompanyName")
                s.ContactName = GetText(c, "ContactName")
                s.Role = GetText(c, "CompanyRole")
                lst.Add(s)
            Next
        ElseIf CanHold(m_objForm, "IssuedTo") AndAlso m_objContract IsNot Nothing Then
            ' A new form lists the job's parties: the issuer (file copy), employer, contractor, team.
            Dim parties As New List(Of Object)({GetNode(m_objContract, "Issuer"), GetNode(Conditions, "Employer"), GetNode(Conditions, "Contractor")})
            ' A missing team adds no members, since the loop then runs from 0 to -1.
            Dim team As Object = GetNode(m_objContract, "JobTeam")
            For i As Integer = 0 To If(team Is Nothing, 0, CInt(team.GetTeamMemberCount())) - 1
                parties.Add(team.GetTeamMemberAt(i))
            Next
            For i As Integer = 0 To parties.Count - 1
                If parties(i) Is Nothing Then Continue For
                ' Position 0 is always the issuer, so its role is fixed as "Issuer" rather than
                ' read from the node.
                Dim s As New sttDistribution With {.IsSend = True, .HowMany = 1, .CompanyName = GetText(parties(i), "CompanyName"),
                        .ContactName = GetText(parties(i), "ContactName"), .Role = If(i = 0, "Issuer", GetText(parties(i), "CompanyRole"))}
                ' The team can hold the issuer, employer and contractor too: each party is listed once.
                If Not lst.Exists(Function(x) x.Role = s.Role AndAlso x.CompanyName = s.CompanyName) Then lst.Add(s)
            Next
        End If
        ' An empty array, never Nothing, when there is no form or it cannot hold recipients.
        Return lst.ToArray()
    End Function

    ''' <summary>Sets send flag and copies of each listed party, matched by role and company name.</summary>
    Friend Sub SaveDistributionList(ByVal arrList() As sttDistribution)
        If m_objForm Is Nothing OrElse arrList Is Nothing OrElse Not CanHold(m_objForm, "IssuedTo") Then Exit Sub
        ' On the first save the recipients are created from the list, with company, role and a
        ' contact only when given. The loop below then sets their flags.
        If Not HasNode(m_objForm, "IssuedTo") Then
            For Each s As sttDistribution In arrList
                Dim c As New CaltaDor.ContactType(), t As New CaltaDor.IssuedToType()
                c.AddCompanyName(New Altova.Types.SchemaString(If(s.CompanyName, "")))
                c.AddCompanyRole(New CaltaDor.Role(s.Role))
                If Not String.IsNullOrEmpty(s.ContactName) Then c.AddContactName(New Altova.Types.SchemaString(s.ContactName))
                t.AddCompany(c)
                CallByName(m_objForm, "AddIssuedTo", CallType.Method, t)
            Next
        End If
        ' Each stored recipient takes IsSend and HowMany from every list entry with the same
        ' company name and role, so with duplicates the last entry wins. Recipients with no
        ' matching entry are left unchanged.
        For i As Integer = 0 To CInt(CallByName(m_objForm, "GetIssuedToCount", CallType.Method)) - 1
            Dim t As CaltaDor.IssuedToType = CType(CallByName(m_objForm, "GetIssuedToAt", CallType.Method, i), CaltaDor.IssuedToType)
            Dim c As Object = GetNode(t, "Company")
            For Each s As sttDistribution In arrList
                If s.CompanyName = GetText(c, "CompanyName") AndAlso s.Role = GetText(c, "CompanyRole") Then
                    SetBool(t, "IsSend", s.IsSend)
                    ' HowMany is replaced rather than added a second time.
                    If HasNode(t, "HowMany") Then t.RemoveHowMany()
                    t.AddHowMany(New Altova.Types.SchemaLong(s.HowMany))
                End If
            Next
        Next
    End Sub
#End Region

End Class
