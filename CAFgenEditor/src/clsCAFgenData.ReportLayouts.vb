Imports CAFgenConsts.modPublicValues

''' <summary>The kind of certificate a report asks previous amounts for.</summary>
Public Enum CertificateType
    eCertTypePeriodicInterim
End Enum

''' <summary>clsCAFgenData: the rest of what the print layouts and job reports read.</summary>
Partial Public Class clsCAFgenData

#Region "Form of contract and form code"
    ''' <summary>The job's form of contract as stored (e.g. "SBC 05").</summary>
    Public ReadOnly Property FormOfContract() As String
        Get
            Return GetText(GetNode(m_objContract, "ContractForm"), "FormOfContractType")
        End Get
    End Property

    ''' <summary>The form of contract in the job's revision: a 2011 job reads "05" as "11" (e.g. "SBC 11").</summary>
    Public ReadOnly Property FormOfContract2() As String
        Get
            If ContractRevision = "2011" Then Return FormOfContract.Replace("05", "11")
            Return FormOfContract
        End Get
    End Property

    ''' <summary>The form's code without its form of contract ("SBC 05 F509a" gives "F509a").</summary>
    Public ReadOnly Property FormCode() As String
        Get
            Dim s As String = GetText(GetNode(m_objForm, "Form"), "FormCode")
            Dim strContract As String = FormOfContract
            If strContract <> "" AndAlso s.StartsWith(strContract & " ") Then s = s.Substring(strContract.Length + 1)
            Return s
        End Get
    End Property
#End Region

#Region "Issuer under the names the reports use"
    ' Every one of these is the company issuing the form (IssuerName): blnWithContact puts the contact first.
    Public Function IssuedBy(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function IssuedByName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetIssuedBy(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetIssuedByName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetFormIssuedBy(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetFormIssuer(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function IssuerAbrev(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetIssueAuthorityName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetArchitectOnlyName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetFormConsultant(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function FormCreatedBy(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    ' The valuation, final 2016 and DB interim layouts print these in their "issued by" box.
    Public Function IssuedTo(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function IssueToName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetAddressee(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
#End Region

#Region "Instruction items for the layouts"
    ''' <summary>The items of this instruction, in order; Nothing when it has none.</summary>
    Friend Function SetInstructionItems() As AIItem()
        Dim lst As New List(Of AIItem)
        For Each it As CaltaDor.ItemType In Items(m_objForm)
            Dim s As New AIItem
            s.Number = GetText(it, "Number") : s.Type = GetText(it, "InstructionItemType")
            s.Title = GetText(it, "Title") : s.Description = GetText(it, "Desc")
            s.Addition = GetMoney(it, "Addition") : s.Omission = GetMoney(it, "Omission")
            lst.Add(s)
        Next
        If lst.Count = 0 Then Return Nothing
        Return lst.ToArray()
    End Function

    ''' <summary>One HTML page of an item: the title in bold on its own line, then the description (both HTML fragments).</summary>
    Public Function FormatHTMLForActiveReport(ByVal strTitle As String, ByVal strDescription As String) As String
        Dim strBody As String = BodyOf(strDescription)
        If BodyOf(strTitle).Trim() <> "" Then strBody = "<b>" & BodyOf(strTitle) & "</b><br>" & strBody
        Return "<html><body>" & strBody & "</body></html>"
    End Function

    Private Shared Function BodyOf(ByVal strHtml As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(If(strHtml, ""), "</?(html|body)\b[^>]*>", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
    End Function

    ''' <summary>The items of the issued instructions totalled by instruction type (first seen first); Nothing when none.</summary>
    Friend Function GetInstructionTypesInContract() As sttInstructionGroup()
        Dim lst As New List(Of sttInstructionGroup)
        For Each f As Object In InstructionsIn(IncludeIssueOrDraft.IssueOnly)
            For Each it As CaltaDor.ItemType In Items(f)
                Dim strType As String = GetText(it, "InstructionItemType")
                Dim i As Integer = lst.FindIndex(Function(g) g.GroupName = strType)
                If i < 0 Then
                    Dim g As New sttInstructionGroup
                    g.GroupName = strType
                    lst.Add(g)
                    i = lst.Count - 1
                End If
                Dim s As sttInstructionGroup = lst(i)
                s.Addition += GetMoney(it, "Addition")
                s.Omission += GetMoney(it, "Omission")
                s.NetAmount = s.Addition - s.Omission
                lst(i) = s
            Next
        Next
        If lst.Count = 0 Then Return Nothing
        Return lst.ToArray()
    End Function

    ''' <summary>
    ''' Net value (additions less omissions) of the instructions up to and including this one: an
    ''' issued instruction adds to the issued ones before it, a draft to every issued one.
    ''' </summary>
    Public Function GetCumulativeNetValueInForm() As Decimal
        If IsFormIssued Then Return GetAITotalPreviousValue() + GetTotalNetValueInForm()
        Return GetTotalNetValueInContract(IncludeIssueOrDraft.IssueOnly) + GetTotalNetValueInForm()
    End Function

    ''' <summary>The adjusted contract sum set in this instruction when saved, else contract sum plus the cumulative net value.</summary>
    Public Function GetSetAdjustedContractSumInForm() As Decimal
        If HasNode(m_objForm, "AdjustedContractSum") Then Return GetMoney(m_objForm, "AdjustedContractSum")
        Return ContractSum + GetCumulativeNetValueInForm()
    End Function
#End Region

#Region "Job reports: certified amounts and the job's state when taken over in progress"
    ''' <summary>Forms of a kind that the job-in-progress details hold (what was issued before the job came in).</summary>
    Private Function JIPForms(ByVal strKind As String) As List(Of Object)
        Dim lst As New List(Of Object)
        If m_objContract IsNot Nothing AndAlso m_objContract.HasJobInProgressForms Then AddForms(m_objContract.GetJobInProgressForms(), strKind, lst)
        Return lst
    End Function

    ''' <summary>Net value (additions less omissions) of the instructions issued before the job was taken over.</summary>
    Public Function GetPreviousCommitmentsForJIP() As Decimal
        Dim dec As Decimal
        For Each f As Object In JIPForms("ArchitectsInstruction")
            dec += SumItems(f, "Addition") - SumItems(f, "Omission")
        Next
        Return dec
    End Function

    ''' <summary>Additions ("Addition") or omissions ("Omission") of the instructions issued before the job was taken over.</summary>
    Public Function GetTotalItemsForJIP(ByVal strWhich As String) As Decimal
        Dim dec As Decimal
        For Each f As Object In JIPForms("ArchitectsInstruction")
            dec += SumItems(f, strWhich)
        Next
        Return dec
    End Function

    ''' <summary>
    ''' Amount certified before the job was taken over: for the main contractor ("" or "Main") the
    ''' net payments of its interim certificates, for a sub-contractor its balance on the statements of retention.
    ''' </summary>
    Public Function GetPreviousCertifiedAmountJIP(ByVal strID As String) As Decimal
        Dim dec As Decimal
        If String.IsNullOrEmpty(strID) OrElse strID = "Main" Then
            For Each f As Object In JIPForms("InterimCertificate")
                dec += GetMoney(GetNode(f, "Payment"), "NetPayment")
            Next
        Else
            For Each f As Object In JIPForms("StatementOfRetention")
                dec += GetMoney(RetentionEntry(f, strID), "BalDue")
            Next
        End If
        Return dec
    End Function

    ''' <summary>The amount this certificate certifies (its net payment).</summary>
    Public Function GetAmountCertified() As Decimal
        Return GetMoney(Payment, "NetPayment")
    End Function

    ''' <summary>Net valuation of a certificate: gross valuation less retention.</summary>
    Public Function GetJobValuationNetValuation(ByVal decGross As Decimal, ByVal decRetention As Decimal) As Decimal
        Return decGross - decRetention
    End Function

    ''' <summary>The adjusted contract sum a valuation is measured against: contract sum plus the issued instructions' net value.</summary>
    Public Function GetJobValuationAdjustedSum() As Decimal
        Return CalculateAdjustedContractSumInContract()
    End Function

    ''' <summary>Which payment day a final certificate (DB) is payable on: "1", "2" or "3" (14th, 21st, 28th).</summary>
    Public ReadOnly Property PayableOn() As String
        Get
            Return GetText(m_objForm, "PayableOn")
        End Get
    End Property
#End Region

End Class
