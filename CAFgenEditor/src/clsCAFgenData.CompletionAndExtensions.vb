Imports CAFgenConsts.modPublicValues

''' <summary>clsCAFgenData: completion dates, extensions, practical completion, possession, defects, logos and texts.</summary>
Partial Public Class clsCAFgenData

    ''' <summary>True when node's type has child X at all (node.AddX exists).</summary>
    Private Shared Function CanHold(ByVal node As Object, ByVal strName As String) As Boolean
        Return node IsNot Nothing AndAlso node.GetType().GetMethod("Add" & strName) IsNot Nothing
    End Function

    ''' <summary>A Value-attribute child (IsRelEvent, IsPart, ...): True when present and set.</summary>
    Private Shared Function GetFlag(ByVal node As Object, ByVal strName As String) As Boolean
        Dim o As Object = GetNode(node, strName)
        If o Is Nothing Then Return False
        Return CBool(CallByName(o, "GetValue", CallType.Method).Value)
    End Function

#Region "Section of a form"
    ''' <summary>The form's section node (its own, else that of its practical completion part).</summary>
    Private Function FormSection() As Object
        Dim s As Object = GetNode(m_objForm, "Section")
        If s Is Nothing Then s = GetNode(GetNode(m_objForm, "PracticalComp"), "Section")
        Return s
    End Function

    Public ReadOnly Property IsSection() As Boolean
        Get
            Return GetBool(FormSection(), "IsSection")
        End Get
    End Property

    ''' <summary>The form's section number ("-" when it has none).</summary>
    Public ReadOnly Property SectionNo() As String
        Get
            Dim s As String = GetText(FormSection(), "sectionRef")
            If s = "" Then Return "-"
            Return s
        End Get
    End Property

    Private Shared Function NewSection(ByVal blnIsSection As Boolean, ByVal strSectionNo As String) As CaltaDor.SectionType
        Dim sec As New CaltaDor.SectionType()
        sec.AddIsSection(New Altova.Types.SchemaBoolean(blnIsSection))
        sec.AddsectionRef(New Altova.Types.SchemaString(If(blnIsSection, If(strSectionNo, ""), "")))
        Return sec
    End Function

    Private Sub SetSection(ByVal node As Object, ByVal blnIsSection As Boolean, ByVal strSectionNo As String)
        RemoveAll(node, "Section")
        CallByName(node, "AddSection", CallType.Method, NewSection(blnIsSection, strSectionNo))
    End Sub
#End Region

#Region "Extension of time, revision of completion date, non-completion"
    ''' <summary>The new date; "" when none was picked (an empty picker's text is a space, which the store keeps as "").</summary>
    Public ReadOnly Property NewCompletionDate() As String
        Get
            Return GetText(m_objForm, "NewCompDate").Trim()
        End Get
    End Property

    Public ReadOnly Property Reasons() As String
        Get
            Return GetText(m_objForm, "Notes")
        End Get
    End Property

    ' Revision forms of a section name their flags IsRelEventSection / IsInstructionSection.
    Private Function RelNode() As String
        Return If(CanHold(m_objForm, "IsRelEventSection"), "IsRelEventSection", "IsRelEvent")
    End Function
    Private Function InstrNode() As String
        Return If(CanHold(m_objForm, "IsInstructionSection"), "IsInstructionSection", "IsInstruction")
    End Function

    Public ReadOnly Property IsRelevant() As Boolean
        Get
            Return GetFlag(m_objForm, RelNode())
        End Get
    End Property

    Public ReadOnly Property RelevantEvents() As String
        Get
            Return GetText(GetNode(m_objForm, RelNode()), "description")
        End Get
    End Property

    Public ReadOnly Property IsInstruction() As Boolean
        Get
            Return GetFlag(m_objForm, InstrNode())
        End Get
    End Property

    Public ReadOnly Property InstructionDescription() As String
        Get
            Return GetText(GetNode(m_objForm, InstrNode()), "description")
        End Get
    End Property

    Public ReadOnly Property IsReviewed() As Boolean
        Get
            Return GetBool(m_objForm, "IsReviewed")
        End Get
    End Property

    ''' <summary>Which of later / earlier / confirmed the revision fixes (later when none is set).</summary>
    Public Function GetIsLaterIsEarlierOrConfirmed() As enuIsLaterOrWhat
        If GetBool(m_objForm, "IsEarlier") Then Return enuIsLaterOrWhat.IsEarlier
        If GetBool(m_objForm, "IsConfirmed") Then Return enuIsLaterOrWhat.IsConfirmed
        Return enuIsLaterOrWhat.IsLater
    End Function

    ''' <summary>Extension of time: new completion date, works or section, and the reasons.</summary>
    Public Sub SaveExtensionOfTimeForm(ByVal strNewDate As String, ByVal blnIsSection As Boolean, ByVal strSectionNo As String, ByVal strReasons As String, Optional ByVal blnIsMW As Boolean = False)
        SetText(m_objForm, "NewCompDate", strNewDate)
        SetSection(m_objForm, blnIsSection, strSectionNo)
        SetText(m_objForm, "Notes", strReasons)
    End Sub

    Private Sub SetDescribedFlag(ByVal strName As String, ByVal blnValue As Boolean, ByVal strText As String)
        RemoveAll(m_objForm, strName)
        Dim o As Object = Activator.CreateInstance(Type.GetType("CaltaDor." & strName & "Type, CaltaDor"))
        CallByName(o, "setValue", CallType.Method, New Altova.Types.SchemaBoolean(blnValue))
        CallByName(o, "Adddescription", CallType.Method, New Altova.Types.SchemaString(If(strText, "")))
        CallByName(m_objForm, "Add" & strName, CallType.Method, o)
    End Sub

    ''' <summary>
    ''' Revision of the completion date: works or section, later / earlier / confirmed, the new
    ''' date, relevant events, instructions (omissions) and review. The job's dates change only on
    ''' issue (SetCompletionDateRevisedOf*).
    ''' </summary>
    Public Sub SaveRevisionToCompletionDate(ByVal blnIsSection As Boolean, ByVal strSectionNo As String, ByVal enuState As enuIsLaterOrWhat, ByVal strNewDate As String,
                                            ByVal blnRelevant As Boolean, ByVal strRelevant As String, ByVal blnInstruction As Boolean, ByVal strInstruction As String,
                                            ByVal blnReviewed As Boolean, Optional ByVal blnDontCheckDates As Boolean = False)
        SetSection(m_objForm, blnIsSection, strSectionNo)
        SetBool(m_objForm, "IsLater", enuState = enuIsLaterOrWhat.IsLater)
        SetBool(m_objForm, "IsEarlier", enuState = enuIsLaterOrWhat.IsEarlier)
        SetBool(m_objForm, "IsConfirmed", enuState = enuIsLaterOrWhat.IsConfirmed)
        SetText(m_objForm, "NewCompDate", strNewDate)
        SetDescribedFlag(RelNode(), blnRelevant, strRelevant)
        SetDescribedFlag(InstrNode(), blnInstruction, strInstruction)
        SetBool(m_objForm, "IsReviewed", blnReviewed)
    End Sub

    ''' <summary>The completion date a revision or extension starts from, kept on the form when it is issued.</summary>
    Public Sub SetExtensionOfTimeOriginalCompletionDate(ByVal strDate As String)
        SetText(m_objForm, "OrigCompDate", strDate)
    End Sub

    ''' <summary>The date the works (or section) should have been completed by.</summary>
    Public ReadOnly Property NonCompletionDate() As String
        Get
            Dim s As String = GetText(m_objForm, "CompletionDate")
            If s = "" Then s = GetPreviousCompletionDate(IsSection, SectionNo)
            Return s
        End Get
    End Property

    Public Sub SetNonCompletionDate(ByVal strDate As String)
        SetText(m_objForm, If(CanHold(m_objForm, "CompletionDate"), "CompletionDate", "OrigCompDate"), strDate)
    End Sub

    Public Sub SaveNonCompletion(ByVal blnIsSection As Boolean, ByVal strSectionNo As String)
        SetSection(m_objForm, blnIsSection, strSectionNo)
    End Sub

    ''' <summary>
    ''' After a revision of the completion date is recalled: the job's (or the section's) revised
    ''' completion date goes back to the date the recalled form started from.
    ''' </summary>
    Public Sub SetPreviousRevisedCompletionDate(ByVal objRecalledForm As Object)
        If objRecalledForm Is Nothing OrElse Not HasNode(objRecalledForm, "OrigCompDate") Then Exit Sub
        Dim strDate As String = GetText(objRecalledForm, "OrigCompDate")
        ' "-" is how GetPreviousCompletionDate answers a job that had no completion date.
        If strDate = "-" Then strDate = ""
        Dim sec As Object = GetNode(objRecalledForm, "Section")
        If GetBool(sec, "IsSection") Then
            SetCompletionDateRevisedOfSection(GetText(sec, "sectionRef"), strDate)
        Else
            SetCompletionDateRevisedOfJob(strDate)
        End If
    End Sub
#End Region

#Region "Practical completion, partial possession, defects"
    Private Function PracticalComp() As Object
        If Not HasNode(m_objForm, "PracticalComp") AndAlso CanHold(m_objForm, "PracticalComp") Then CallByName(m_objForm, "AddPracticalComp", CallType.Method, New CaltaDor.PracCompType())
        Return GetNode(m_objForm, "PracticalComp")
    End Function

    Public ReadOnly Property PracticalCompletionDate() As String
        Get
            Return GetText(GetNode(m_objForm, "PracticalComp"), "DateAcheived")
        End Get
    End Property

    Public ReadOnly Property PracticalCompletionItem() As String
        Get
            Return GetText(GetNode(m_objForm, "PracticalComp"), "OutstandingItem")
        End Get
    End Property

    Public ReadOnly Property IsSupplied() As Boolean
        Get
            Return GetBool(GetNode(m_objForm, "PracticalComp"), "IsSupplied")
        End Get
    End Property

    Public Sub SavePracticalCompletion(ByVal blnIsSection As Boolean, ByVal strSectionNo As String, ByVal blnIsSupplied As Boolean, ByVal strDateAchieved As String, ByVal strOutstanding As String)
        Dim pc As Object = PracticalComp()
        SetSection(pc, blnIsSection, strSectionNo)
        SetBool(pc, "IsSupplied", blnIsSupplied)
        SetText(pc, "DateAcheived", strDateAchieved)
        SetText(pc, "OutstandingItem", strOutstanding)
    End Sub

    ''' <summary>The defects (rectification) period of the works or of a section, e.g. "6 months".</summary>
    Public Function DefectsLiabilityPeriod(ByVal strSectionNo As String) As String
        Dim d As Object = GetNode(FindSection(strSectionNo), "Defects")
        If d IsNot Nothing AndAlso GetText(d, "Amount") <> "" Then Return (GetText(d, "Amount") & " " & GetText(d, "TimePeriod")).Trim()
        Dim s As String = GetText(Conditions, "DefectsLiabilityPeriod")
        If s = "" Then Return ""
        Return s & " months"
    End Function

    Public ReadOnly Property PeriodDefectsLiability() As String
        Get
            Return DefectsLiabilityPeriod("")
        End Get
    End Property

    ''' <summary>A date plus the defects period of the works or section ("" when either is unknown).</summary>
    Private Function EndOfDefectsPeriod(ByVal strFrom As String, ByVal strSectionNo As String) As String
        If Not IsDate(strFrom) Then Return ""
        Dim parts() As String = Split(DefectsLiabilityPeriod(strSectionNo), " ")
        If Not IsNumeric(parts(0)) Then Return ""
        Dim n As Integer = CInt(parts(0))
        Dim strUnit As String = If(parts.Length > 1, parts(1).ToLower(), "months")
        Dim d As Date = CDate(strFrom)
        If strUnit.StartsWith("week") Then
            d = d.AddDays(7 * n)
        ElseIf strUnit.StartsWith("day") Then
            d = d.AddDays(n)
        ElseIf strUnit.StartsWith("year") Then
            d = d.AddYears(n)
        Else
            d = d.AddMonths(n)
        End If
        Return FormatDate(d.ToString(), DateType.LongDate)
    End Function

    ''' <summary>End of the defects period: date of practical completion plus the period.</summary>
    Public Function DefectsLiabilityDate(ByVal strSectionNo As String) As String
        Return EndOfDefectsPeriod(PracticalCompletionDate, strSectionNo)
    End Function

    Public ReadOnly Property PartOfWorks() As String
        Get
            Return GetText(m_objForm, "PartOfWorks")
        End Get
    End Property

    Public ReadOnly Property PossessionDate() As String
        Get
            Return GetText(m_objForm, "PossessionDate")
        End Get
    End Property

    ''' <summary>End of the defects period of a part taken into possession: possession date plus the period.</summary>
    Public ReadOnly Property PartialDefectsLiabilityDate() As String
        Get
            Return EndOfDefectsPeriod(PossessionDate, "")
        End Get
    End Property

    Public Sub SavePartialPossession(ByVal strPartOfWorks As String, ByVal strPossessionDate As String)
        SetText(m_objForm, "PartOfWorks", strPartOfWorks)
        SetText(m_objForm, "PossessionDate", strPossessionDate)
    End Sub

    ''' <summary>Issue date of the job's latest issued practical completion certificate of the works ("" when none).</summary>
    Public ReadOnly Property PracticalCompletionIssuedDate() As String
        Get
            Dim s As String = ""
            For Each f As Object In EarlierIssued("CertificateOfPracticalCompletion", Integer.MaxValue)
                If Not GetBool(GetNode(GetNode(f, "PracticalComp"), "Section"), "IsSection") Then s = FormatDate(GetText(f, "IssueDate"), DateType.ShortDate)
            Next
            Return s
        End Get
    End Property

    ''' <summary>Issued certificates of a kind as "number | date", filtered by section ("" = works), Nothing when none.</summary>
    Private Function IssuedList(ByVal strKind As String, ByVal strSection As String, ByVal blnAnySection As Boolean) As String()
        Dim lst As New List(Of String)
        For Each f As Object In EarlierIssued(strKind, Integer.MaxValue)
            Dim sec As Object = GetNode(f, "Section")
            If sec Is Nothing Then sec = GetNode(GetNode(f, "PracticalComp"), "Section")
            Dim blnSec As Boolean = GetBool(sec, "IsSection")
            If blnAnySection OrElse (strSection = "" AndAlso Not blnSec) OrElse (strSection <> "" AndAlso blnSec AndAlso GetText(sec, "sectionRef").Trim() = strSection.Trim()) Then
                lst.Add(NumberOf(f) & " | " & FormatDate(GetText(f, "IssueDate"), DateType.LongDate))
            End If
        Next
        If lst.Count = 0 Then Return Nothing
        Return lst.ToArray()
    End Function

    Public Function GetIssuedPracticalCompletionWorks() As String()
        Return IssuedList("CertificateOfPracticalCompletion", "", False)
    End Function

    Public Function GetIssuedPracticalCompletionSection(ByVal strSectionNo As String) As String()
        Return IssuedList("CertificateOfPracticalCompletion", If(strSectionNo, ""), False)
    End Function

    ''' <summary>Section completion certificates are practical completion certificates of a section.</summary>
    Public Function GetIssuedSectionCompletion(ByVal strSectionNo As String) As String()
        Return IssuedList("CertificateOfPracticalCompletion", If(strSectionNo, ""), False)
    End Function

    Public Function GetIssuedPartialPossession() As String()
        Return IssuedList("PartialPossessionByEmployer", "", True)
    End Function

    Private Shared Function CertRef(ByVal node As Object, ByRef strNo As String) As String
        strNo = GetText(node, "CertNo")
        If strNo = "" Then strNo = "0"
        Dim s As String = GetText(node, "IssueDate")
        Return If(s = "", "-", s)
    End Function

    Friend Function GetMakingGoodDefectsDetails() As sttMakingGoodDefects
        Dim s As New sttMakingGoodDefects
        s.IsWorks = GetBool(m_objForm, "IsWorks")
        s.WorksDate = CertRef(GetNode(m_objForm, "WorksCert"), s.WorksCertNo)
        Dim sec As Object = GetNode(m_objForm, "Section")
        s.IsSection = GetBool(sec, "IsSection")
        s.SectionNo = If(GetText(sec, "sectionRef") = "", "-", GetText(sec, "sectionRef"))
        s.PCSectionDate = CertRef(GetNode(m_objForm, "SectionCert"), s.PCSectionCertNo)
        s.IsPartial = GetBool(m_objForm, "IsPartOfWorks")
        s.PartialDate = CertRef(GetNode(m_objForm, "PartOfWorksCert"), s.PartialNo)
        s.CompletionDate = GetText(m_objForm, "CompletionDate")
        Return s
    End Function

    Private Sub SetCertRef(ByVal strName As String, ByVal strNo As String, ByVal strDate As String)
        RemoveAll(m_objForm, strName)
        Dim c As New CaltaDor.CertRefType()
        c.AddCertNo(New Altova.Types.SchemaLong(CLng(ToDec(strNo))))
        c.AddIssueDate(New Altova.Types.SchemaString(If(strDate, "-")))
        CallByName(m_objForm, "Add" & strName, CallType.Method, c)
    End Sub

    ''' <summary>Making good defects: the certificates (works, section, part) it follows and the date of completion.</summary>
    Friend Sub SaveMakingGoodDefectsForm(ByVal s As sttMakingGoodDefects)
        SetBool(m_objForm, "IsWorks", s.IsWorks)
        SetCertRef("WorksCert", s.WorksCertNo, s.WorksDate)
        SetSection(m_objForm, s.IsSection, If(s.SectionNo = "-", "", s.SectionNo))
        SetCertRef("SectionCert", s.PCSectionCertNo, s.PCSectionDate)
        SetBool(m_objForm, "IsPartOfWorks", s.IsPartial)
        SetCertRef("PartOfWorksCert", s.PartialNo, s.PartialDate)
        SetText(m_objForm, "CompletionDate", s.CompletionDate)
    End Sub

    Public Function GetMakingGoodDefectsDetailsMW() As String
        Return GetText(m_objForm, "CompletionDate")
    End Function

    Public Sub SaveMakingGoodDefectsMWForm(ByVal strDate As String)
        SetText(m_objForm, "CompletionDate", strDate)
    End Sub
#End Region

#Region "Payment certificates: draft, penultimate, CIS"
    ''' <summary>A draft interim certificate other than this form is in the job.</summary>
    Public ReadOnly Property HasDraftPaymentCertificate() As Boolean
        Get
            For Each f As Object In FormsOf("InterimCertificate", IncludeIssueOrDraft.IssueAndDraft)
                If f IsNot m_objForm AndAlso Not GetBool(f, "IsIssued") Then Return True
            Next
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The penultimate certificate is the first one after practical completion is certified: a
    ''' completion certificate is issued and no interim certificate was issued on or after its date.
    ''' </summary>
    Public ReadOnly Property IsPenultimateCertificate() As Boolean
        Get
            Dim s As String = PracticalCompletionIssuedDate
            If Not IsDate(s) Then Return False
            For Each f As Object In EarlierIssued("InterimCertificate", Integer.MaxValue)
                Dim strIssued As String = GetText(f, "IssueDate")
                If f IsNot m_objForm AndAlso IsDate(strIssued) AndAlso CDate(strIssued) >= CDate(s) Then Return False
            Next
            Return True
        End Get
    End Property

    ''' <summary>The penultimate clause (release of half the retention) applies when the job keeps retention.</summary>
    Public ReadOnly Property IsPenultimateClauseRequired() As Boolean
        Get
            Return ToDec(GetText(Conditions, "FullRetentionPercentage")) > 0D
        End Get
    End Property

    ' The job's data holds no Construction Industry Scheme entry: read where a form or job may carry one.
    Public Function IsConstructionIndustryScheme() As Boolean
        Return GetBool(m_objForm, "IsCIS") OrElse GetBool(Conditions, "IsCIS")
    End Function

    Public Function GetCISScheme() As String
        Dim s As String = GetText(m_objForm, "CISScheme")
        If s = "" Then s = GetText(Conditions, "CISScheme")
        Return s
    End Function
#End Region

#Region "Issuer, logo and texts"
    ''' <summary>The name of the company of the kind asked for (issuer, employer or contractor, by the value's name).</summary>
    Public Function GetCompany(ByVal enuWhich As Object) As String
        Dim strWhich As String = If(enuWhich Is Nothing, "", enuWhich.ToString().ToLower())
        If strWhich.Contains("employer") Then Return EmployerName
        If strWhich.Contains("contractor") Then Return ContractorName
        Return IssuerName(False)
    End Function

    ''' <summary>The name the header of an NSC form shows as its issuer.</summary>
    Public Function GetSubcontractObjectContractor(Optional ByVal blnWithContact As Boolean = False) As String
        Return IssuerName(blnWithContact)
    End Function

    Public Function GetFormHeading() As String
        Return FormDescription
    End Function

    Public Function GetIsBRIROVIOCrestHidden() As Boolean
        Return GetBool(Party(AddressType.IssuedBy), "IsBRIROVIOCrestHidden")
    End Function

    ''' <summary>True and the picture when the issuer uses its own logo file and the file can be read.</summary>
    Public Function GetIsCustomLogo(ByRef imgLogo As System.Drawing.Image, Optional ByRef strFilePath As String = "") As Boolean
        Dim logo As Object = GetNode(Party(AddressType.IssuedBy), "IsCustomLogo")
        If logo Is Nothing OrElse Not GetFlag(Party(AddressType.IssuedBy), "IsCustomLogo") Then Return False
        Dim strFile As String = GetText(logo, "FileLocation")
        If strFile = "" OrElse Not IO.File.Exists(strFile) Then Return False
        strFilePath = strFile
        Using fs As New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read)
            imgLogo = New System.Drawing.Bitmap(System.Drawing.Image.FromStream(fs))
        End Using
        Return True
    End Function

    ''' <summary>The opening words of a certificate ("Under the terms of the Contract dated ...").</summary>
    Public Function GetClauseWords(ByVal enuFormType As FormType, Optional ByVal blnPenultimate As Boolean = False, Optional ByVal strContractDate As String = "") As String
        Dim s As String = "Under the terms of the Contract"
        If Not String.IsNullOrEmpty(strContractDate) AndAlso strContractDate <> "-" Then s &= " dated " & strContractDate
        s &= ","
        If blnPenultimate Then s = "This is the penultimate certificate. " & s
        Return s
    End Function

    ''' <summary>
    ''' Pasted text: bullet marks at the start of lines are taken off; strType becomes "Bullet"
    ''' when any were found.
    ''' </summary>
    Public Sub FilterBullets(ByRef strText As String, ByRef strType As String)
        If String.IsNullOrEmpty(strText) Then Exit Sub
        Dim lines() As String = strText.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
        Dim blnFound As Boolean
        For i As Integer = 0 To lines.Length - 1
            Dim t As String = lines(i).TrimStart()
            If t.Length > 0 AndAlso "•·▪◦○■□–*".IndexOf(t(0)) >= 0 OrElse t.StartsWith(ChrW(&HF0B7)) OrElse t.StartsWith("o" & vbTab) Then
                lines(i) = t.Substring(1).TrimStart()
                blnFound = True
            End If
        Next
        strText = String.Join(vbCrLf, lines)
        If blnFound Then strType = "Bullet"
    End Sub
#End Region

End Class
