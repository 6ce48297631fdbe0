Imports CAFgenConsts.modPublicValues

''' <summary>
''' The data behind every editor and report: reads a form of a contract (Form) and the contract's
''' details, computes the amounts, dates and totals the certificates show, and writes an editor's
''' values back into the form (Save*). Forms are CaltaDor nodes of many types with the same member
''' names (GetIssueDate, GetEmployer, ...), so they are read late-bound.
''' This file: construction, common access helpers, names, addresses, dates and form identity.
''' </summary>
Partial Public Class clsCAFgenData

    ''' <summary>
    ''' Chooses how FormatDate renders a date held as text; RawString hands the stored text back
    ''' unchanged, even when it is a valid date.
    ''' </summary>
    Public Enum DateType
        LongDate
        ShortDate
        RawString
        DateAndTime
    End Enum

    ''' <summary>
    ''' Selects which of the contract's two form libraries FormsOf reads. Issued forms are added to
    ''' the list before drafts.
    ''' </summary>
    Public Enum IncludeIssueOrDraft
        IssueOnly
        DraftOnly
        IssueAndDraft
    End Enum

    Public Enum enuIsLaterOrWhat
        IsLater
        IsEarlier
        IsConfirmed
    End Enum

    ''' <summary>Same order as CAFgenConsts.modPublicValues.AddressType, so either may be passed.</summary>
    Public Enum AddressType
        IssuedBy
        Employer
        Contractor
        Works
        EmployersAgent
    End Enum

    ''' <summary>
    ''' All three are set once by the constructor. With no contract, every reader below falls back
    ''' to an empty string, zero, False or Nothing rather than failing.
    ''' </summary>
    Private m_objContract As CaltaDor.ContractType
    Private m_objPS As CAFProjectStore.ProjectStore
    Private m_blnVersioned As Boolean
    ''' <summary>
    ''' The current form, held as Object because forms are nodes of many generated types and are
    ''' read only through the late-bound helpers below.
    ''' </summary>
    Private m_objForm As Object

    ''' <summary>
    ''' Every argument is optional, so an instance can be built with no contract or store and still
    ''' answer (with empty values) before Form is set.
    ''' </summary>
    Public Sub New(Optional ByVal contract As CaltaDor.ContractType = Nothing, Optional ByVal ps As CAFProjectStore.ProjectStore = Nothing, Optional ByVal blnVersioned As Boolean = False)
        m_objContract = contract
        m_objPS = ps
        m_blnVersioned = blnVersioned
    End Sub

    Public Property Form() As Object
        Get
            Return m_objForm
        End Get
        Set(ByVal value As Object)
            m_objForm = value
        End Set
    End Property

    Public ReadOnly Property Contract() As CaltaDor.ContractType
        Get
            Return m_objContract
        End Get
    End Property

#Region "Late-bound node helpers"
    ''' <summary>True when node is set and has child X (node.HasX()).</summary>
    Private Shared Function HasNode(ByVal node As Object, ByVal strName As String) As Boolean
        If node Is Nothing Then Return False
        Try
            Return CBool(CallByName(node, "Has" & strName, CallType.Method))
        Catch ex As MissingMemberException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' GetX is called only after HasX said True, so a form type without member X yields Nothing
    ''' instead of throwing.
    ''' </summary>
    Private Shared Function GetNode(ByVal node As Object, ByVal strName As String) As Object
        If Not HasNode(node, strName) Then Return Nothing
        Return CallByName(node, "Get" & strName, CallType.Method)
    End Function

    ''' <summary>Text of node.GetX(), "" when absent.</summary>
    Private Shared Function GetText(ByVal node As Object, ByVal strName As String) As String
        ' Because GetNode returns Nothing for a Nothing node, a chain such as
        ' GetText(GetNode(form, "Payment"), "SerialNumber") gives "" at whichever step is missing.
        Dim o As Object = GetNode(node, strName)
        If o Is Nothing Then Return ""
        Return o.ToString()
    End Function

    Private Shared Function GetBool(ByVal node As Object, ByVal strName As String) As Boolean
        Dim o As Object = GetNode(node, strName)
        If o Is Nothing Then Return False
        ' Value is read late-bound from the schema boolean wrapper; an absent child counts as
        ' False.
        Return CBool(o.Value)
    End Function

    ''' <summary>Amount of a MonetaryValueType child (or a plain decimal child), 0 when absent.</summary>
    Private Shared Function GetMoney(ByVal node As Object, ByVal strName As String) As Decimal
        Dim o As Object = GetNode(node, strName)
        If o Is Nothing Then Return 0D
        If TypeOf o Is CaltaDor.MonetaryValueType Then
            ' A monetary node that is present but has no amount counts as 0, just like an absent
            ' one.
            If Not CType(o, CaltaDor.MonetaryValueType).HasAmount Then Return 0D
            Return CType(o, CaltaDor.MonetaryValueType).GetAmount().Value
        End If
        ' Any other child type goes through its text, so a child whose text is "12.50" gives 12.50
        ' and one whose text is "n/a" gives 0.
        Return ToDec(o.ToString())
    End Function

    Private Shared Function ToDec(ByVal s As String) As Decimal
        ' IsNumeric guards CDec, so blank, Nothing or non-numeric text gives 0 instead of an
        ' exception. That keeps NumberOf and GetMoney free of error handling.
        If s Is Nothing OrElse Not IsNumeric(s) Then Return 0D
        Return CDec(s)
    End Function

    ''' <summary>Replaces child X of node with a string value (RemoveX then AddX).</summary>
    Private Shared Sub SetText(ByVal node As Object, ByVal strName As String, ByVal strValue As String)
        ' The child is removed before it is added, so a node never ends up holding two children of
        ' the same name.
        If HasNode(node, strName) Then CallByName(node, "Remove" & strName, CallType.Method)
        ' Text that is blank or only spaces is stored as an empty string. VB's Trim also treats
        ' Nothing as empty, so a Nothing value is stored as "".
        CallByName(node, "Add" & strName, CallType.Method, New Altova.Types.SchemaString(If(Trim(strValue) = "", "", strValue)))
    End Sub

    Private Shared Sub SetBool(ByVal node As Object, ByVal strName As String, ByVal blnValue As Boolean)
        If HasNode(node, strName) Then CallByName(node, "Remove" & strName, CallType.Method)
        CallByName(node, "Add" & strName, CallType.Method, New Altova.Types.SchemaBoolean(blnValue))
    End Sub

    Private Sub SetMoney(ByVal node As Object, ByVal strName As String, ByVal decValue As Decimal)
        If HasNode(node, strName) Then CallByName(node, "Remove" & strName, CallType.Method)
        ' Same remove-then-add order as SetText, so the form keeps a single money child.
        CallByName(node, "Add" & strName, CallType.Method, NewMoney(decValue))
    End Sub

    Private Function NewMoney(ByVal decValue As Decimal) As CaltaDor.MonetaryValueType
        Dim objMoney As New CaltaDor.MonetaryValueType()
        objMoney.AddAmount(New Altova.Types.SchemaDecimal(decValue))
        ' The new amount takes the contract's currency when the contract has one; otherwise the
        ' value is written with no currency.
        If m_objContract IsNot Nothing AndAlso m_objContract.HasCurrency Then objMoney.AddCurrency(New CaltaDor.CurrencyEnum(m_objContract.GetCurrency().Value))
        Return objMoney
    End Function

    Private ReadOnly Property Conditions() As CaltaDor.ContractConditionsType
        Get
            ' Returns Nothing when there is no contract or no conditions. The helpers accept a
            ' Nothing node, so callers such as GetContractDate can pass this straight to GetText.
            If m_objContract Is Nothing OrElse Not m_objContract.HasContractConditions Then Return Nothing
            Return m_objContract.GetContractConditions()
        End Get
    End Property

    ''' <summary>A date held as text in the format asked for; text that is no date is returned as is.</summary>
    Private Shared Function FormatDate(ByVal strDate As String, ByVal enuType As DateType) As String
        ' Blank text, Nothing and non-date text are returned as they are (Nothing as ""), so an
        ' editor can show whatever the user typed.
        If enuType = DateType.RawString OrElse strDate Is Nothing OrElse Not IsDate(strDate) Then Return If(strDate, "")
        Dim d As Date = CDate(strDate)
        Select Case enuType
            Case DateType.ShortDate : Return d.ToShortDateString()
            ' Renders two-digit day, full month name, four-digit year and 24-hour time.
            Case DateType.DateAndTime : Return d.ToString("dd MMMM yyyy HH:mm")
            Case Else : Return CAFgenConsts.modPublicValues.FormatDate(d)
        End Select
    End Function
#End Region

#Region "Form identity"
    Public ReadOnly Property IsFormIssued() As Boolean
        Get
            ' A form with no IsIssued child, or no form at all, reads as a draft.
            Return GetBool(m_objForm, "IsIssued")
        End Get
    End Property

    ''' <summary>The form's number as text: its draft number when set, else its sequence number.</summary>
    Public ReadOnly Property InstructionNo() As String
        Get
            ' Both this and DraftNo come from NumberOf, so they always agree; this one is just its
            ' text.
            Return NumberOf(m_objForm).ToString()
        End Get
    End Property

    Public ReadOnly Property DraftNo() As Integer
        Get
            Return NumberOf(m_objForm)
        End Get
    End Property

    Public ReadOnly Property InterimCertificateNo() As String
        Get
            ' Falls back in order: the form's own InterimCertNo, then the InterimCertNo inside an
            ' NSCPayment child, then InstructionNo.
            Dim s As String = GetText(m_objForm, "InterimCertNo")
            ' The colon places the "-" assignment inside the same Then. So "-" is used only when
            ' the NSCPayment route was taken and gave nothing, and then the InstructionNo fallback
            ' on the next line does not apply.
            If s = "" AndAlso CanHold(m_objForm, "NSCPayment") Then s = GetText(GetNode(m_objForm, "NSCPayment"), "InterimCertNo") : If s = "" Then s = "-"
            If s = "" Then s = InstructionNo.ToString()
            Return s
        End Get
    End Property

    ''' <summary>The serial number printed on a payment form (given at issue; empty on a draft).</summary>
    Public ReadOnly Property SerialNo() As String
        Get
            ' A form with no Payment child, or a payment without a serial, gives "".
            Return GetText(GetNode(m_objForm, "Payment"), "SerialNumber")
        End Get
    End Property

    Public ReadOnly Property FormDescription() As String
        Get
            ' Returns Nothing rather than "" when no form is set or the form is not a schema node.
            If Not TypeOf m_objForm Is Altova.Node Then Return Nothing
            Return GetText(GetNode(m_objForm, "Form"), "FormTitle")
        End Get
    End Property

    Public ReadOnly Property ContractRevision() As String
        Get
            If m_objContract Is Nothing OrElse Not m_objContract.HasContractRevision Then Return ""
            Return m_objContract.GetContractRevision().ToString()
        End Get
    End Property

    ''' <summary>The edition of the form (e.g. "2011", "2016"); the contract revision when the form has none.</summary>
    Public ReadOnly Property FormVersion() As String
        Get
            ' A form that has no FormVersion child, or a blank one, takes the contract revision;
            ' with neither, the result is "".
            Dim s As String = GetText(m_objForm, "FormVersion")
            If s = "" Then s = ContractRevision
            Return s
        End Get
    End Property

    Public ReadOnly Property ContractReference() As String
        Get
            ' The form's own reference wins; the contract's reference is used only when the form's
            ' is blank.
            Dim s As String = GetText(m_objForm, "ContractReference")
            If s = "" AndAlso m_objContract IsNot Nothing AndAlso m_objContract.HasReference Then s = m_objContract.GetReference().ToString()
            Return s
        End Get
    End Property

    Public ReadOnly Property AgreementText() As String
        Get
            Return ContractReference
        End Get
    End Property

    Public ReadOnly Property IsIssuedFormsExistInContract() As Boolean
        Get
            If m_objContract Is Nothing OrElse Not m_objContract.HasIssuedForms Then Return False
            ' Counts every kind of form in the issued library, not only the kind of the current
            ' form.
            Return CountForms(m_objContract.GetIssuedForms()) > 0
        End Get
    End Property

    Private Shared Function CountForms(ByVal objLib As CaltaDor.FormLibType) As Integer
        Dim n As Integer
        ' Reflection finds each parameterless GetXCount method of the form library and adds up
        ' their results. MaxCount and MinCount are left out, so only real counts are summed. For
        ' example, two interim certificates and one final certificate give 3.
        For Each mi As Reflection.MethodInfo In GetType(CaltaDor.FormLibType).GetMethods()
            If mi.Name.StartsWith("Get") AndAlso mi.Name.EndsWith("Count") AndAlso Not mi.Name.EndsWith("MaxCount") AndAlso Not mi.Name.EndsWith("MinCount") AndAlso mi.GetParameters().Length = 0 Then
                n += CInt(mi.Invoke(objLib, Nothing))
            End If
        Next
        Return n
    End Function

    ''' <summary>Every form of one kind (e.g. "InterimCertificate") in the issued and/or draft lists.</summary>
    Private Function FormsOf(ByVal strKind As String, ByVal enuWhich As IncludeIssueOrDraft) As List(Of Object)
        Dim lst As New List(Of Object)
        If m_objContract Is Nothing Then Return lst
        ' Kind names are turned into late-bound method names, so strKind must match the library's
        ' member names exactly.
        If enuWhich <> IncludeIssueOrDraft.DraftOnly AndAlso m_objContract.HasIssuedForms Then AddForms(m_objContract.GetIssuedForms(), strKind, lst)
        If enuWhich <> IncludeIssueOrDraft.IssueOnly AndAlso m_objContract.HasDraftForms Then AddForms(m_objContract.GetDraftForms(), strKind, lst)
        Return lst
    End Function

    Private Shared Sub AddForms(ByVal objLib As CaltaDor.FormLibType, ByVal strKind As String, ByVal lst As List(Of Object))
        ' Calls Get<kind>Count and then Get<kind>At(i) for each index. An unknown kind raises from
        ' CallByName rather than giving an empty list.
        Dim n As Integer = CInt(CallByName(objLib, "Get" & strKind & "Count", CallType.Method))
        For i As Integer = 0 To n - 1
            lst.Add(CallByName(objLib, "Get" & strKind & "At", CallType.Method, i))
        Next
    End Sub

    ''' <summary>Issued forms of a kind with a lower number than this form (the earlier certificates).</summary>
    Private Function EarlierIssued(ByVal strKind As String, ByVal intNo As Integer) As List(Of Object)
        Dim lst As New List(Of Object)
        For Each f As Object In FormsOf(strKind, IncludeIssueOrDraft.IssueAndDraft)
            ' Both lists are read, but only forms marked issued are kept. The current form is left
            ' out by reference, even if its number is lower.
            If GetBool(f, "IsIssued") AndAlso f IsNot m_objForm AndAlso NumberOf(f) < intNo Then lst.Add(f)
        Next
        ' Sorted by number in ascending order. For example, issued forms numbered 3, 1 and 2,
        ' asked for with intNo 3, give [1, 2].
        lst.Sort(Function(a, b) NumberOf(a).CompareTo(NumberOf(b)))
        Return lst
    End Function

    Private Shared Function NumberOf(ByVal f As Object) As Integer
        ' A draft number other than 0 takes priority. A blank or non-numeric DraftNumber reads as
        ' 0, so the SeqNumber is used; if both are missing the result is 0.
        Dim intDraft As Integer = CInt(ToDec(GetText(f, "DraftNumber")))
        If intDraft <> 0 Then Return intDraft
        Return CInt(ToDec(GetText(f, "SeqNumber")))
    End Function

    ''' <summary>
    ''' Stamps the form as issued: issue date (given, else today), reason, the issuer's logo
    ''' choice and, for a payment form (ps given), the store's next serial number; then moves it
    ''' from the contract's draft forms to its issued forms (the mirror of RecallLastIssuedForm;
    ''' Form stays the moved form). The editor then saves and the host checks the project in.
    ''' </summary>
    Public Sub IssueForm(ByVal enuFormType As FormType, ByVal intNo As Integer, ByVal ps As CAFProjectStore.ProjectStore, Optional ByVal strReason As String = "", Optional ByVal strIssueDate As String = "")
        ' The order of steps matters: date, reason and flag are stamped first, then the sequence
        ' number, logo and serial number, and only then is the node moved, so everything written
        ' travels with it.
        If m_objForm Is Nothing Then Exit Sub
        ' Any valid date is normalised to the short date form of the current culture. A blank or
        ' unparseable date becomes today.
        If strIssueDate = "" OrElse Not IsDate(strIssueDate) Then strIssueDate = Today.ToShortDateString() Else strIssueDate = CDate(strIssueDate).ToShortDateString()
        SetText(m_objForm, "IssueDate", strIssueDate)
        SetText(m_objForm, "IssueReason", strReason)
        SetBool(m_objForm, "IsIssued", True)
        ' intNo is written only when the form has no SeqNumber yet, so issuing again never
        ' renumbers a form.
        If CanHold(m_objForm, "SeqNumber") AndAlso Not HasNode(m_objForm, "SeqNumber") Then CallByName(m_objForm, "AddSeqNumber", CallType.Method, New Altova.Types.SchemaLong(intNo))
        If m_objContract IsNot Nothing AndAlso m_objContract.HasIssuer AndAlso m_objContract.GetIssuer().HasGlobalID Then
            ' Form types without an IssuedFormLogoID member throw MissingMemberException from
            ' SetText; that is caught so the rest of the issue still runs.
            Try
                SetText(m_objForm, "IssuedFormLogoID", m_objContract.GetIssuer().GetGlobalID().ToString())
            Catch ex As MissingMemberException
            End Try
        End If
        If ps IsNot Nothing AndAlso CanHold(m_objForm, "Payment") Then
            ' The store's current serial number is read first and then incremented. The form
            ' therefore takes the current number and the next form gets the following one.
            SetText(PaymentNode(), "SerialNumber", ps.GetPaymentSerialNumber())
            ps.IncrementSerialNumber()
        End If
        ' Assumes the form is a schema node. The cast fails for any other object, after the stamps
        ' above have already been written.
        Dim objNode As Xml.XmlNode = CType(m_objForm, Altova.Node).getDOMNode()
        ' The DOM parent check means a form that is not a direct child of the draft library, for
        ' example one already issued, is stamped but not moved.
        If m_objContract IsNot Nothing AndAlso m_objContract.HasDraftForms AndAlso objNode.ParentNode Is m_objContract.GetDraftForms().getDOMNode() Then
            If Not m_objContract.HasIssuedForms Then m_objContract.AddIssuedForms(New CaltaDor.FormLibType())
            ' The form's element name picks the Add method of the issued library, so an
            ' InterimCertificate element goes through AddInterimCertificate.
            CallByName(m_objContract.GetIssuedForms(), "Add" & objNode.LocalName, CallType.Method, m_objForm)
            ' The node is detached from the draft library after being added to the issued one,
            ' using the parent captured before the add.
            objNode.ParentNode.RemoveChild(objNode)
        End If
    End Sub

    Public Sub UpdateDateOfIssue(ByVal strIssueDate As String)
        ' Once a form is issued its date is fixed; this only changes drafts.
        If m_objForm Is Nothing OrElse IsFormIssued Then Exit Sub
        SetText(m_objForm, "IssueDate", strIssueDate)
    End Sub
#End Region

#Region "Parties and addresses"
    ''' <summary>
    ''' The form's own contact is used only when it has a non-blank company name; otherwise the
    ''' contract's party is used. EmployersAgent has no entry in either Select, so it always gives
    ''' Nothing.
    ''' </summary>
    Private Function Party(ByVal enuType As AddressType) As CaltaDor.ContactType
        Dim strFormMember As String = Nothing
        Select Case enuType
            Case AddressType.IssuedBy : strFormMember = "IssuedBy"
            Case AddressType.Employer : strFormMember = "Employer"
            Case AddressType.Contractor : strFormMember = "Contractor"
            Case AddressType.Works : strFormMember = "Works"
        End Select
        Dim c As Object = If(strFormMember Is Nothing, Nothing, GetNode(m_objForm, strFormMember))
        If c IsNot Nothing AndAlso GetText(c, "CompanyName") <> "" Then Return CType(c, CaltaDor.ContactType)
        If m_objContract Is Nothing Then Return Nothing
        Select Case enuType
            ' The issuer and works contacts sit on the contract itself, while employer and
            ' contractor sit in its conditions.
            Case AddressType.IssuedBy : If m_objContract.HasIssuer Then Return m_objContract.GetIssuer()
            Case AddressType.Works : If m_objContract.HasWorks Then Return m_objContract.GetWorks()
            Case AddressType.Employer : If Conditions IsNot Nothing AndAlso Conditions.HasEmployer Then Return Conditions.GetEmployer()
            Case AddressType.Contractor : If Conditions IsNot Nothing AndAlso Conditions.HasContractor Then Return Conditions.GetContractor()
        End Select
        Return Nothing
    End Function

    Private Function PartyName(ByVal enuType As AddressType) As String
        Return GetText(Party(enuType), "CompanyName")
    End Function

    ''' <summary>Address lines of a party, one a line; with blnIncludeName the company name first.</summary>
    Public Function GetFormAddress(Optional ByVal enuType As Object = AddressType.IssuedBy, Optional ByVal blnIncludeName As Boolean = False) As String
        ' A Boolean in the first argument is treated as IssuedBy. CInt then allows either this
        ' enum or the matching public enum to be passed.
        If TypeOf enuType Is Boolean Then enuType = AddressType.IssuedBy
        Dim c As CaltaDor.ContactType = Party(CType(CInt(enuType), AddressType))
        ' With no matching party, for example EmployersAgent or no contract, the result is "".
        If c Is Nothing Then Return ""
        Dim lines As New List(Of String)
        If blnIncludeName AndAlso c.HasCompanyName Then lines.Add(c.GetCompanyName().ToString())
        If c.HasFormAddress Then
            For i As Integer = 0 To c.GetFormAddress().GetAddressLineCount() - 1
                Dim s As String = c.GetFormAddress().GetAddressLineAt(i).ToString()
                ' Blank address lines are dropped. A name plus the lines "A", " ", "B" therefore
                ' gives three lines joined by CR LF.
                If s.Trim() <> "" Then lines.Add(s)
            Next
        End If
        Return String.Join(vbCrLf, lines.ToArray())
    End Function

    Public ReadOnly Property EmployerName() As String
        Get
            Return PartyName(AddressType.Employer)
        End Get
    End Property

    Public ReadOnly Property ContractorName() As String
        Get
            Return PartyName(AddressType.Contractor)
        End Get
    End Property

    Public ReadOnly Property WorksName() As String
        Get
            Return PartyName(AddressType.Works)
        End Get
    End Property

    ''' <summary>The issuer's company name (the form's IssuedBy, else the job's issuer).</summary>
    Public Function IssuerName(Optional ByVal blnWithContact As Boolean = False) As String
        Dim c As CaltaDor.ContactType = Party(AddressType.IssuedBy)
        Dim s As String = GetText(c, "CompanyName")
        ' With the contact option, the text becomes "contact, company"; with no contact name, only
        ' the company name is returned.
        If blnWithContact AndAlso GetText(c, "ContactName") <> "" Then s = GetText(c, "ContactName") & ", " & s
        Return s
    End Function

    ''' <summary>The default member: m_clsData(False) is the issuer's company name.</summary>
    Default Public ReadOnly Property Item(ByVal blnWithContact As Boolean) As String
        Get
            Return IssuerName(blnWithContact)
        End Get
    End Property

    ' The editors name the issuer's company under several names; all give IssuerName.
    Public Function Issuer(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function IssuerCompanyName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetIssuerName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetFormIssuedByName(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function GetFormFrom(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    ''' <summary>
    ''' Returns the issuer's company name, like the other aliases here. The contract's reference is
    ''' ContractReference.
    ''' </summary>
    Public Function GetReference(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public Function Value(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function
    Public ReadOnly Property CompanyName() As String
        Get
            Return IssuerName(False)
        End Get
    End Property
    Public ReadOnly Property FormIssuedBy() As String
        Get
            Return IssuerName(False)
        End Get
    End Property

    ''' <summary>The issuer's contact person (blnWithCompany adds the company).</summary>
    Public Function ContactName(Optional ByVal blnWithCompany As Boolean = False) As String
        Dim c As CaltaDor.ContactType = Party(AddressType.IssuedBy)
        Dim s As String = GetText(c, "ContactName")
        ' Trimming commas and spaces from both ends means a missing contact gives just the
        ' company, and a missing company gives just the contact, with no stray ", ".
        If blnWithCompany Then s = (s & ", " & GetText(c, "CompanyName")).Trim(","c, " "c)
        Return s
    End Function

    ''' <summary>Company name and address of the issuer in one text.</summary>
    Public ReadOnly Property IssuerFullString() As String
        Get
            Return GetFormAddress(AddressType.IssuedBy, True)
        End Get
    End Property

    Public ReadOnly Property IssuerAdd() As String
        Get
            Return GetFormAddress(AddressType.IssuedBy)
        End Get
    End Property
    Public ReadOnly Property EmployerAdd() As String
        Get
            Return GetFormAddress(AddressType.Employer)
        End Get
    End Property
    Public ReadOnly Property ContractorAdd() As String
        Get
            Return GetFormAddress(AddressType.Contractor)
        End Get
    End Property
    Public ReadOnly Property WorksAdd() As String
        Get
            Return GetFormAddress(AddressType.Works)
        End Get
    End Property
    Public ReadOnly Property Issuer_Address() As String
        Get
            Return IssuerAdd
        End Get
    End Property
    Public ReadOnly Property Employer_Address() As String
        Get
            Return EmployerAdd
        End Get
    End Property
    Public ReadOnly Property Contractor_Address() As String
        Get
            Return ContractorAdd
        End Get
    End Property
    Public ReadOnly Property Works_Address() As String
        Get
            Return WorksAdd
        End Get
    End Property

    ''' <summary>Writes the chosen contact person of a company into the job's copy of it.</summary>
    Public Sub UpdateCompanyContact(ByVal objCompany As Object, ByVal objContact As Object)
        ' A company given as a String is only a name with no node to write into, so it is skipped.
        If objCompany Is Nothing OrElse TypeOf objCompany Is String Then Exit Sub
        ' The contact may be a contact node, whose ContactName is copied, or any other value,
        ' which is converted with CStr; Nothing gives an empty contact name.
        Dim strName As String = If(TypeOf objContact Is CaltaDor.ContactType, GetText(objContact, "ContactName"), CStr(If(objContact, "")))
        SetText(objCompany, "ContactName", strName)
    End Sub
#End Region

#Region "Dates"
    Public Function GetIssueDate(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Return FormatDate(GetText(m_objForm, "IssueDate"), enuType)
    End Function

    Public Function GetIssueOrCreationDate(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Dim s As String = GetText(m_objForm, "IssueDate")
        ' A form that has not been issued yet shows its creation date instead.
        If s = "" Then s = GetText(m_objForm, "DateCreated")
        Return FormatDate(s, enuType)
    End Function

    Public Function GetContractDate(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Dim s As String = GetText(m_objForm, "ContractDated")
        ' The form's own contract date wins; otherwise the date comes from the contract
        ' conditions.
        If s = "" Then s = GetText(Conditions, "Dated")
        Return FormatDate(s, enuType)
    End Function

    Public ReadOnly Property ContractDate() As String
        Get
            Return GetContractDate(DateType.LongDate)
        End Get
    End Property

    Public Function GetValuationDate(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Return FormatDate(GetText(m_objForm, "ValuationDate"), enuType)
    End Function

    Public Function GetDueDate(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Return FormatDate(GetText(m_objForm, "DueDate"), enuType)
    End Function

    Public Function GetFinalDateOfPayment(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Return FormatDate(GetText(m_objForm, "FinalDateOfPayment"), enuType)
    End Function

    Public Function GetDatePaymentDue(Optional ByVal enuType As DateType = DateType.ShortDate) As String
        Return FormatDate(GetText(m_objForm, "DatePaymentDue"), enuType)
    End Function

    Public Function GetTodayDateTime(Optional ByVal enuType As DateType = DateType.DateAndTime) As String
        ' The current time is turned into text and then parsed back by FormatDate, so the result
        ' follows the same date rules as stored dates.
        Return FormatDate(Now.ToString(), enuType)
    End Function

    Public Function GetPossessionDate(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Return FormatDate(GetText(Conditions, "PossessionDate"), enuType)
    End Function

    Public Function GetCompletionDateOriginalOfJob(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Return FormatDate(GetText(Conditions, "OriginalCompletionDate"), enuType)
    End Function

    ''' <summary>The job's revised completion date, else its original one.</summary>
    Public Function GetCompletionDateRevisedOfJob(Optional ByVal enuType As DateType = DateType.LongDate) As String
        Dim s As String = GetText(Conditions, "RevisedCompletionDate")
        ' The original date is used when no revised date is set, so this always gives the current
        ' completion date of the job.
        If s = "" Then s = GetText(Conditions, "OriginalCompletionDate")
        Return FormatDate(s, enuType)
    End Function

    Public Sub SetCompletionDateRevisedOfJob(ByVal strDate As String)
        ' With no conditions the call does nothing.
        If Conditions IsNot Nothing Then SetText(Conditions, "RevisedCompletionDate", strDate)
    End Sub

    ''' <summary>Sets a section's revised completion date (sections are numbered 1, 2, ... in contract order).</summary>
    Public Sub SetCompletionDateRevisedOfSection(ByVal strSectionNo As String, ByVal strDate As String)
        Dim sec As Object = FindSection(strSectionNo)
        ' An unknown section number is ignored without error.
        If sec IsNot Nothing Then SetText(sec, "RevisedCompletion", strDate)
    End Sub

    Private Function FindSection(ByVal strSectionNo As String) As Object
        If m_objContract Is Nothing Then Return Nothing
        ' Takes the text before any "|", so both "2" and the "2 | title" lines from
        ' GetContractSections find the second section. The match is on position in the contract,
        ' not on any stored number.
        Dim strNo As String = Split(If(strSectionNo, ""), "|")(0).Trim()
        For i As Integer = 0 To m_objContract.GetContractSectionCount() - 1
            If CStr(i + 1) = strNo Then Return m_objContract.GetContractSectionAt(i)
        Next
        Return Nothing
    End Function

    ''' <summary>The completion date a revision of the job (or a section) starts from; "-" when there is none, as the editors test before comparing dates.</summary>
    Public Function GetPreviousCompletionDate(ByVal blnIsSection As Boolean, Optional ByVal strSectionNo As String = "") As String
        Dim s As String
        If blnIsSection Then
            Dim sec As Object = FindSection(strSectionNo)
            ' A section's revised date wins over its programmed date. A section that is not found
            ' gives "" from both reads, and so "-".
            s = GetText(sec, "RevisedCompletion")
            If s = "" Then s = GetText(sec, "ProgrammedCompletion")
            s = FormatDate(s, DateType.LongDate)
        Else
            s = GetCompletionDateRevisedOfJob(DateType.LongDate)
        End If
        ' Blank results become "-" for both the job and a section.
        Return If(s.Trim() = "", "-", s)
    End Function

    Public Function GetCompletionDate(Optional ByVal blnIsSection As Boolean = False, Optional ByVal strSectionNo As String = "") As String
        ' A completion date already on the form is shown in long form. Otherwise the previous date
        ' is shown, which may be "-".
        Dim s As String = GetText(m_objForm, "CompletionDate")
        If s <> "" Then Return FormatDate(s, DateType.LongDate)
        Return GetPreviousCompletionDate(blnIsSection, strSectionNo)
    End Function

    ''' <summary>The sections of the contract as "number | title" lines.</summary>
    Public Function GetContractSections() As String()
        Dim lst As New List(Of String)
        If m_objContract IsNot Nothing Then
            For i As Integer = 0 To m_objContract.GetContractSectionCount() - 1
                ' Each line numbers the section by its position plus one, which is what
                ' FindSection matches, so these lines can be passed straight back to it.
                lst.Add(CStr(i + 1) & " | " & GetText(m_objContract.GetContractSectionAt(i), "Description"))
            Next
        End If
        Return lst.ToArray()
    End Function
#End Region

End Class
