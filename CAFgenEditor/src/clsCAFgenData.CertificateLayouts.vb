Imports CAFgenConsts.modPublicValues

''' <summary>clsCAFgenData: members the certificates' print layouts read.</summary>
Partial Public Class clsCAFgenData

    ''' <summary>
    ''' The form's own IsRIBACrestHidden node wins whenever it is present, even when it holds False.
    ''' Only a form without that node falls back to the same flag on the issued-by party.
    ''' </summary>
    Public ReadOnly Property GetIsRIBACrestHidden() As Boolean
        Get
            If HasNode(m_objForm, "IsRIBACrestHidden") Then Return GetBool(m_objForm, "IsRIBACrestHidden")
            Return GetBool(Party(AddressType.IssuedBy), "IsRIBACrestHidden")
        End Get
    End Property

    Public ReadOnly Property RetentionAmount() As Decimal
        Get
            ' This is the amount the interim save methods store on the form. JCT stores its
            ' retention here, IFC stores its decAmountPayable, and MW stores its deductions.
            Return GetMoney(m_objForm, "RetentionAmount")
        End Get
    End Property

    ''' <summary>Reimbursement of advance payment on this certificate.</summary>
    Public Function ReimbursementAmount(Optional ByVal blnUnused As Boolean = False) As Decimal
        ' Reads the same ThisReimbursement value as GetThisReimbursementAmount, whatever the
        ' argument.
        Return GetMoney(m_objForm, "ThisReimbursement")
    End Function

    Public ReadOnly Property IsHealthy() As Boolean
        Get
            ' The flag sits under the form's PracticalComp child, not on the form itself.
            Return GetBool(GetNode(m_objForm, "PracticalComp"), "IsHealthy")
        End Get
    End Property

    Public ReadOnly Property IssueReason() As String
        Get
            Return GetText(m_objForm, "IssueReason")
        End Get
    End Property

    Public Function JobReference(Optional ByVal objReference As Object = Nothing) As String
        ' A Nothing reference, or one whose ToString gives "", falls back to the contract's
        ' reference. For example, Nothing gives ContractReference, while "AB12" is returned
        ' unchanged.
        Dim s As String = If(objReference Is Nothing, "", objReference.ToString())
        If s = "" Then s = ContractReference
        Return s
    End Function

    Public ReadOnly Property FormReference() As String
        Get
            Return GetText(GetNode(m_objForm, "Form"), "FormRef")
        End Get
    End Property

    Public ReadOnly Property IsJobInProgress() As Boolean
        Get
            Return GetBool(m_objContract, "IsJobInProgress")
        End Get
    End Property

    Public ReadOnly Property HasIssuedFinalCertificate() As Boolean
        Get
            ' True when EarlierIssued, bounded at Integer.MaxValue, returns at least one
            ' FinalCertificate form.
            Return EarlierIssued("FinalCertificate", Integer.MaxValue).Count > 0
        End Get
    End Property

    ''' <summary>Additions less omissions of this instruction.</summary>
    Public Function GetTotalNetValueInForm() As Decimal
        ' For example, additions of 500 and omissions of 200 give 300; a form with no items gives
        ' 0.
        Return GetTotalAdditionsInForm() - GetTotalOmissionsInForm()
    End Function

    ''' <summary>Additions less omissions of the job's instructions.</summary>
    Public Function GetTotalNetValueInContract(Optional ByVal enuWhich As IncludeIssueOrDraft = IncludeIssueOrDraft.IssueOnly) As Decimal
        ' The same filter applies to both sums. The default, IssueOnly, leaves draft instructions
        ' out of both.
        Return GetTotalAdditionsInContract(enuWhich) - GetTotalOmissionsInContract(enuWhich)
    End Function

    Public ReadOnly Property PaymentOfGoods() As Decimal
        Get
            ' The amount of the PaymentOfGoods child of the Payment node; 0 when that child is
            ' absent.
            Return IncludedAmount("PaymentOfGoods")
        End Get
    End Property

    Private Function IsIncluded(ByVal strName As String) As Boolean
        ' Reads the IsIncluded flag that SetIncludedAmount writes: True exactly when the saved
        ' amount was non-zero.
        Return GetBool(GetNode(Payment, strName), "IsIncluded")
    End Function

    Public ReadOnly Property IsReleaseIncluded() As Boolean
        Get
            Return IsIncluded("ReleasedRetention")
        End Get
    End Property

    Public ReadOnly Property IsPaymentOfGoodsIncluded() As Boolean
        Get
            Return IsIncluded("PaymentOfGoods")
        End Get
    End Property

    Public ReadOnly Property IsPayableAmountIncluded() As Boolean
        Get
            ' Reads the PaymentOfGoods flag, the same child that PayableAmount reads its amount
            ' from.
            Return IsIncluded("PaymentOfGoods")
        End Get
    End Property

    ''' <summary>The issued-by box of the MW16 interim certificate (its one caller): the issuer, as GetClient.</summary>
    Public Function ClientName(Optional ByVal blnWithContact As Boolean = False) As String
        ' The contact is included only when blnWithContact is True; GetClient always passes False.
        Return IssuerName(blnWithContact)
    End Function

    Public Function GetClient() As String
        Return IssuerName(False)
    End Function

    Public ReadOnly Property ContactPerson() As String
        Get
            Return ContactName(False)
        End Get
    End Property

    ''' <summary>The main contractor: name, address, contract sum and date.</summary>
    Friend Function GetContractor() As sttContractorType
        Dim s As New sttContractorType
        ' The id "Main" is the one GetPreviousReimbursement treats as the main contractor. Any
        ' other non-empty id sends that method to the job-in-progress total.
        s.ContratorID = "Main"
        s.ContractorName = ContractorName
        s.ContractorAddress = GetFormAddress(AddressType.Contractor)
        s.ContractSum = ContractSum
        s.ContractDate = GetContractDate(DateType.LongDate)
        Return s
    End Function

End Class
