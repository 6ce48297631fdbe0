' Shared helpers and enumerations for contract forms: a routine that puts an issued form back into
' an unissued state, an exception reporter, a payment-certificate test over FormType, a help
' launcher, an output-folder namer, and routines that fill combo boxes with currency and
' time-period choices. Option Strict Off lets the issuing routine call members such as HasIsIssued
' and GetItemsAt on a value typed only as Object. Those calls are bound at run time and fail only
' when the object lacks the member. The helpers share no state with one another, but ShowHelp
' needs GlobalResourcesPath and GetUniqueOutputPath needs DataSourceLocation to hold usable paths
' before they are called. The enumerations use implicit numbering, so their values depend on the
' order of the members.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Public Module modPublicValues

    ''' <summary>
    ''' Resets the issue markers on a form reached through late binding. The IsIssued flag is
    ''' replaced with False, and the issue date, issue reason and logo ID are removed. For
    ''' instruction forms, each item's estimated cost addition and cost omission amounts are also
    ''' copied into its Addition and Omission values. Any exception is caught, so every step after
    ''' the call that failed is skipped.
    ''' </summary>
    Private Sub RemoveIssuedFormAttributes(ByVal objIssuedForm As Object, ByVal enuFormType As CAFgenConsts.FormType)

        'used mostly to get clerk of works directions off being issued

        Try

            ' Removing the flag first means the AddIsIssued call below replaces it rather than
            ' adding a second one next to the old one.
            If objIssuedForm.HasIsIssued = True Then objIssuedForm.RemoveIsIssued()

            objIssuedForm.AddIsIssued(New Altova.Types.SchemaBoolean(False))
            ' Only ArchitectsInstructionType forms get their cost items rewritten. Other form
            ' types go straight on to the date and reason removal.
            If TypeOf objIssuedForm Is CaltaDor.ArchitectsInstructionType Then
                ' A form with zero items gives a range of 0 to -1, so the loop body never runs.
                For Idx As Integer = 0 To objIssuedForm.GetItemsCount - 1
                    Dim objInstructionItem As Object
                    With objIssuedForm
                        objInstructionItem = .GetItemsAt(Idx)
                        ' An item with no CostAddition keeps whatever Addition it already has. The
                        ' Addition is only replaced when a cost estimate exists to copy from.
                        If objInstructionItem.HasCostAddition = True Then
                            If objInstructionItem.HasAddition Then objInstructionItem.RemoveAddition()
                            ' Reads the estimated amount as a Decimal. For example, an estimate of
                            ' 1500.00 becomes a new MonetaryValueType with an Amount of 1500.00,
                            ' which then takes the place of the item's earlier Addition.
                            Dim curNewCostDecimal As Decimal = objInstructionItem.GetCostAddition.GetEstimated.GetAmount.Value
                            Dim objNewMonetaryValue As New CaltaDor.MonetaryValueType
                            objNewMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(curNewCostDecimal))
                            objInstructionItem.AddAddition(objNewMonetaryValue)
                        End If
                        ' Mirrors the addition branch above for omissions. An estimated omission
                        ' of 200.00 replaces any existing Omission with a fresh value of 200.00.
                        If objInstructionItem.HasCostOmission = True Then
                            If objInstructionItem.HasOmission Then objInstructionItem.RemoveOmission()
                            Dim curNewCostDecimal As Decimal = objInstructionItem.GetCostOmission.GetEstimated.GetAmount.Value
                            Dim objNewMonetaryValue As New CaltaDor.MonetaryValueType
                            objNewMonetaryValue.AddAmount(New Altova.Types.SchemaDecimal(curNewCostDecimal))
                            objInstructionItem.AddOmission(objNewMonetaryValue)
                        End If
                    End With
                Next
            End If

            If objIssuedForm.HasDraftNumber = True Then
            End If

            objIssuedForm.RemoveIssueDate()

            objIssuedForm.RemoveIssueReason()

            ' Unlike the issue date and reason, the logo ID is only removed when the form has one.
            If objIssuedForm.HasIssuedFormLogoID = True Then
                objIssuedForm.RemoveIssuedFormLogoID()
            End If

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Joins the message of the exception and of every nested InnerException into one text,
    ''' outermost first and one per line. It shows that text in a warning box captioned with
    ''' ProductName. For example, "Save failed" wrapping "Access denied" shows both lines in that
    ''' order.
    ''' </summary>
    Public Sub ShowExceptionMessageBox(ByVal ex As Exception)
        Dim objInnerException As System.Exception

        objInnerException = ex.InnerException
        Dim strMessage As String = ex.Message
        ' The walk stops at the first missing inner exception, so an exception with no inner
        ' exception shows only its own message.
        Do While Not objInnerException Is Nothing
            strMessage = strMessage & ControlChars.NewLine & objInnerException.Message
            objInnerException = objInnerException.InnerException
        Loop

        MessageBox.Show(strMessage, ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Returns True only for the FormType values named in the single Case below. Every other value,
    ''' including Undefined, returns False. Members such as FinalCertJCT80, InterimJCT80,
    ''' InterimIFC84, InterimMW80 and the 11 variants, for example InterimSBC11, are not listed, so
    ''' they return False. A new payment form type has to be added to this list to be recognised.
    ''' </summary>
    Public Function IsPaymentCertificate(ByVal enuFormType As CAFgenConsts.FormType) As Boolean

        Select Case enuFormType
            Case FormType.FinalCertJCT, FormType.FinalCertSBC05, FormType.FinalCertSBCSCOT05, FormType.FinalCertIFC, FormType.FinalCertIC05, FormType.FinalCertICD05, FormType.FinalCertMW, FormType.FinalCertMW05, FormType.FinalCertMWSCOT05, FormType.FinalCertMWD05, FormType.FinalCertMWDSCOT05, FormType.InterimJCT, FormType.InterimSBC05, FormType.InterimSBCSCOT05, FormType.InterimIFC, FormType.InterimIC05, FormType.InterimICD05, FormType.InterimMW, FormType.InterimMW05, FormType.InterimMWSCOT05, FormType.InterimMWD05, FormType.InterimMWDSCOT05, FormType.StagePaymentCertificateOther, FormType.FinalStatementDB05, FormType.FinalStatementContractorDB05, FormType.InterimDB05, FormType.FinalCertSBC16, FormType.FinalCertIC16, FormType.FinalCertICD16, FormType.FinalCertMW16, FormType.FinalCertMWSCOT16, FormType.FinalCertMWD16, FormType.FinalCertMWDSCOT16, FormType.InterimSBC16, FormType.InterimSBCSCOT16, FormType.InterimIC16, FormType.InterimICD16, FormType.InterimMW16, FormType.InterimMWSCOT16, FormType.InterimMWD16, FormType.InterimMWDSCOT16, FormType.FinalStatementDB16, FormType.PaymentNoticeDB16
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Opens the topic strHelpPageURL in CA_Help.chm, parented to the given form. The file name is
    ''' appended directly to GlobalResourcesPath, so that path needs a trailing separator. Any error
    ''' from opening help is caught and nothing is shown to the user.
    ''' </summary>
    Public Sub ShowHelp(ByVal parentWindow As Form, ByVal strHelpPageURL As String)
        Try
            System.Windows.Forms.Help.ShowHelp(parentWindow, GlobalResourcesPath & "CA_Help.chm", HelpNavigator.Topic, strHelpPageURL)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a folder path for a job inside an Output folder. The folder name is the cleaned job
    ''' reference, with a " (n)" suffix added whenever a folder of that name already exists. Only
    ''' the Output folder is created here. The returned job folder itself is not created.
    ''' </summary>
    Public Function GetUniqueOutputPath(ByVal strJobRef As String) As String
        Dim strAddString As String = ""
        ' GetParent gives the folder that holds DataSourceLocation. For example, C:\CA\Data\file
        ' gives C:\CA\Data, so output goes to C:\CA\Data\Output.
        Dim strOutputPath As String = System.IO.Directory.GetParent(DataSourceLocation).ToString & "\Output"

        'First we ensure the output path exists.
        If System.IO.Directory.Exists(strOutputPath) = False Then
            System.IO.Directory.CreateDirectory(strOutputPath)
        End If

        'Now we get all of the directories. We'll only ever have directories underneath this..
        Dim strDirectories() As String = System.IO.Directory.GetDirectories(strOutputPath)
        Dim bGoodPath As Boolean
        Dim Idx As Integer
        ' Starts at 2, so the first name clash produces the suffix " (2)".
        Dim intNext As Integer = 2
        ' The reference is cleaned before it is compared, so it matches folder names that earlier
        ' calls produced through the same replacement.
        strJobRef = ReplaceIllegalPathName(strJobRef)
        'We iterate through each directory, if we have the path that matches our current job ref, then we increment the number that
        'will be appended, re-set the counters and go again...
        Do
            ' Each pass rescans the whole directory list, and a pass with no match ends the loop.
            ' Example with existing folders J1 and J1 (2): the J1 match sets the suffix to " (2)".
            ' A later match on J1 (2), in the same pass or the next, raises it to " (3)". No J1
            ' (3) exists, so ...\Output\J1 (3) is returned.
            bGoodPath = True
            For Idx = 0 To strDirectories.Length - 1
                ' GetDirectories returns full paths, so the last segment after splitting on
                ' backslashes is the bare folder name.
                Dim astrTempStrings() As String = Split(strDirectories(Idx), "\")
                ' With the default binary string comparison this test is case-sensitive, so a
                ' folder j1 does not clash with the reference J1.
                If astrTempStrings(astrTempStrings.Length - 1) = strJobRef & strAddString Then
                    ' The suffix is rebuilt from intNext on every match, so it always reflects the
                    ' latest number rather than piling up, as in " (2) (3)".
                    strAddString = " (" & CStr(intNext) & ")"
                    intNext = intNext + 1
                    bGoodPath = False
                End If
            Next

        Loop While bGoodPath = False

        ' The suffix goes through ReplaceIllegalPathName together with the reference, so the final
        ' name is cleaned the same way as the names it was compared against.
        Return strOutputPath & "\" & ReplaceIllegalPathName(strJobRef & strAddString)

    End Function

#Region "Licence Constants"

    ' - Don't change the associated values.
    ' - You can add names at any position within the enum, and assign values within the associated range.
    ' - You can add new names and associated values to any position within the enum as long as they don't conflict with
    '   existing names and values.
    Public Enum enuIssuerRole
        Contractor = 0
        Employer = 1
        EmployersAgent = 2
        ContractorsAgent = 3
    End Enum

    ''' <summary>
    ''' Holds one category's name together with its estimated, claimed and agreed figures. All four
    ''' are kept as strings, so callers convert them to numbers themselves.
    ''' </summary>
    Public Structure sttCategory
        Dim CategoryName As String
        Dim Estimated As String
        Dim Claimed As String
        Dim Agreed As String
    End Structure

    ''' <summary>
    ''' Members are numbered implicitly from 0 (IssueDate) to 12 (DraftNumber) in declaration order.
    ''' Inserting a member shifts the values of every member after it.
    ''' </summary>
    Public Enum SortType
        IssueDate
        CreationDate
        StringType
        NumbersType
        SequenceNumber
        JobExpJobEditedDate
        JobExpJobRefAlpha
        JobExpJobTitleAlpha
        ActJobFormSequenceNumber
        ImportJobTitleAlpha
        ImportContactTitleAlpha
        JobExpFormOfContractAlpha
        DraftNumber
    End Enum

    ''' <summary>
    ''' Implicitly 0, 1 and 2. Real is the default value of an uninitialised variable of this type.
    ''' </summary>
    Public Enum ShowingJobsType
        Real
        Archive
        Demo
    End Enum
    ''' <summary>
    ''' Numbered from 0 in declaration order, so InterimTab is 0 and DeductionTab is 4.
    ''' </summary>
    Public Enum EditorTab
        InterimTab
        RetentionTab
        ReimbursementTab
        StagePaymentTab
        DeductionTab
    End Enum

    ''' <summary>
    ''' Numbered from 0 in declaration order, from JobDetailsTab (0) to SectionalCompletionTab (3).
    ''' </summary>
    Public Enum JobTab
        JobDetailsTab
        JobTeamTab
        NSCTab
        SectionalCompletionTab
    End Enum

    ''' <summary>
    ''' Reads and writes the module field m_strLicenceKeyString directly, with no checking of the
    ''' value.
    ''' </summary>
    Public Property LicenceKeyString() As String
        Get
            LicenceKeyString = m_strLicenceKeyString
        End Get
        Set(ByVal Value As String)
            m_strLicenceKeyString = Value
        End Set
    End Property
    ''' <summary>
    ''' Clears the list and adds three entries in a fixed order: pounds, euros, then dollars. Each
    ''' entry is the symbol, a space, then the name. Because the list is cleared first, repeated
    ''' calls do not duplicate entries, and index 0, 1 or 2 always means that same currency.
    ''' </summary>
    Public Sub PopulatePickListWithCurrency(ByRef currencyList As ComboBox)

        ' Layout is suspended while the items change and resumed afterwards, so the control is not
        ' re-laid out after each Add.
        currencyList.SuspendLayout()
        currencyList.Items.Clear()

        currencyList.Items.Add(GetCurrencySymbol("gbp") + " " + GetCurrencyName("gbp"))
        currencyList.Items.Add(GetCurrencySymbol("eur") + " " + GetCurrencyName("eur"))
        currencyList.Items.Add(GetCurrencySymbol("usd") + " " + GetCurrencyName("usd"))

        currencyList.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Adds day, week, month and year in that order after clearing the list. The plural list below
    ''' uses the same order, so a selected index means the same unit in either list.
    ''' </summary>
    Public Sub PopulatePickListWithSingularTimePeriods(ByRef timePeriod As ComboBox)

        timePeriod.SuspendLayout()
        timePeriod.Items.Clear()

        timePeriod.Items.Add(STR_TIMEPERIOD_SING_DAY)
        timePeriod.Items.Add(STR_TIMEPERIOD_SING_WEEK)
        timePeriod.Items.Add(STR_TIMEPERIOD_SING_MONTH)
        timePeriod.Items.Add(STR_TIMEPERIOD_SING_YEAR)

        timePeriod.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Counterpart of the singular list above. It clears the list and adds days, weeks, months and
    ''' years in the same order, so indexes line up between the two.
    ''' </summary>
    Public Sub PopulatePickListWithPluralTimePeriods(ByRef timePeriod As ComboBox)

        timePeriod.SuspendLayout()
        timePeriod.Items.Clear()

        timePeriod.Items.Add(STR_TIMEPERIOD_PLUR_DAYS)
        timePeriod.Items.Add(STR_TIMEPERIOD_PLUR_WEEKS)
        timePeriod.Items.Add(STR_TIMEPERIOD_PLUR_MONTHS)
        timePeriod.Items.Add(STR_TIMEPERIOD_PLUR_YEARS)

        timePeriod.ResumeLayout()

    End Sub

#End Region

    'WhatType constants allow us to set a type of element (i.e. an instruction or a category or an agreement).
    Public Enum WhatType
        Instruction
        Category
        Agreement
    End Enum

    ''' <summary>
    ''' Implicitly numbered 0 to 2, so Basic is the default value of an unset variable.
    ''' </summary>
    Public Enum ServiceLevel
        Basic
        Standard
        DeLuxe
    End Enum

    ''' <summary>
    ''' Undefined is 0, so it is the value of any FormType variable that has never been set. The
    ''' other members are numbered in declaration order, so inserting one shifts every later value.
    ''' Only members appended at the end keep existing values unchanged.
    ''' </summary>
    Public Enum FormType
        Undefined
        ArchitectsInstructionJCT
        ArchitectsInstructionSBC05
        ArchitectsInstructionSBCSCOT05
        ArchitectsInstructionIFC
        ArchitectsInstructionIC05
        ArchitectsInstructionICD05
        ArchitectsInstructionMW
        ArchitectsInstructionMW05
        ArchitectsInstructionMWSCOT05
        ArchitectsInstructionMWD05
        ArchitectsInstructionMWDSCOT05
        ArchitectsInstruction80
        ArchitectsInstructionOther
        CAInstructionJCT
        CAInstructionSBC05
        CAInstructionSBCSCOT05
        CAInstructionIFC
        CAInstructionIC05
        CAInstructionICD05
        CAInstructionMW
        CAInstructionMW05
        CAInstructionMWSCOT05
        CAInstructionMWD05
        CAInstructionMWDSCOT05
        CAInstruction80
        CancellationJCT80
        CancellationIFC84
        CompletionDate
        CompletionDateSBC05
        CompletionDateSBCSCOT05
        CompletionDateJCT80
        ClerkDirectionJCT
        ClerkDirectionSBC05
        ClerkDirectionSBCSCOT05
        ClerkDirectionJCT80
        CompletionCertificateOther
        ExtensionOfTimeIFC
        ExtensionOfTimeIC05
        ExtensionOfTimeICD05
        ExtensionOfTimeIFCMW80
        ExtensionOfTimeMW
        ExtensionOfTimeMW05
        ExtensionOfTimeMWSCOT05
        ExtensionOfTimeMWD05
        ExtensionOfTimeMWDSCOT05
        FailToProof
        FailToProofJCT80
        FailToComplete
        FailToCompleteJCT80
        FinalCertJCT
        FinalCertJCT80
        FinalCertSBC05
        FinalCertSBCSCOT05
        FinalCertIFC
        FinalCertIC05
        FinalCertICD05
        FinalCertMW
        FinalCertMW05
        FinalCertMWSCOT05
        FinalCertMWD05
        FinalCertMWDSCOT05
        InterimJCT
        InterimSBC05
        InterimSBCSCOT05
        InterimJCT80
        InterimIFC
        InterimIC05
        InterimICD05
        InterimIFC84
        InterimMW
        InterimMW80
        InterimMW05
        InterimMWSCOT05
        InterimMWD05
        InterimMWDSCOT05
        MakingGoodDefect
        MakingGoodDefectJCT80
        MakingGoodDefectSBC05
        MakingGoodDefectSBCSCOT05
        MakingGoodDefectIFC
        MakingGoodDefectIC05
        MakingGoodDefectICD05
        MakingGoodDefectMW
        MakingGoodDefectMW05
        MakingGoodDefectMWSCOT05
        MakingGoodDefectMWD05
        MakingGoodDefectMWDSCOT05
        NonCompletionJCT
        NonCompletionSBC05
        NonCompletionSBCSCOT05
        NonCompletionIFC
        NonCompletionIC05
        NonCompletionICD05
        NonCompletionMW
        NonCompletionMW05
        NonCompletionMWSCOT05
        NonCompletionMWD05
        NonCompletionMWDSCOT05
        NonCompletionJCT80
        NonCompletionIFCMW80
        Notification
        NotificationJCT80
        PartialPossessionJCT
        PartialPossessionSBC05
        PartialPossessionSBCSCOT05
        PartialPossessionIFC
        PartialPossessionIC05
        PartialPossessionICD05
        PartialPossessionJCT80
        PracticalCompletionJCT
        PracticalCompletionSBC05
        PracticalCompletionSBCSCOT05
        SectionCompletionSBC05
        SectionCompletionSBCSCOT05
        PracticalCompletionIFC
        PracticalCompletionIC05
        PracticalCompletionICD05
        SectionCompletionIC05
        SectionCompletionICD05
        PracticalCompletionMW
        PracticalCompletionMW05
        PracticalCompletionMWSCOT05
        PracticalCompletionMWD05
        PracticalCompletionMWDSCOT05
        PracticalCompletionJCT80
        PracticalCompletionCon
        PracticalCompletionConJCT80
        ReimbursementJCT
        ReimbursementSBC05
        ReimbursementSBCSCOT05
        ReimbursementIFC
        ReimbursementIC05
        ReimbursementICD05
        Retention
        RetentionSBC05
        RetentionSBCSCOT05
        RetentionJCT80
        StagePaymentCertificateOther
        StatementOfDeductionsOther
        JobFinancialStatement
        JobActivityReport
        JobInstructionReport
        JobValuationReport
        JobCostTrackingReport
        DistributionListForm
        RetentionDB05
        ReimbursementDB05
        SectionCompletionDB05
        RevisionToCompletionDateDB05
        RevisionToCompletionDateSectionDB05
        InstructionDB05
        FinalStatementDB05
        FinalStatementContractorDB05
        InterimDB05
        MakingGoodDefectDB05
        NonCompletionDB05
        PartialPossessionDB05
        PracticalCompletionDB05
        ArchitectsInstructionSBC11
        ArchitectsInstructionSBCSCOT11
        ArchitectsInstructionIC11
        ArchitectsInstructionICD11
        ArchitectsInstructionMW11
        ArchitectsInstructionMWSCOT11
        ArchitectsInstructionMWD11
        ArchitectsInstructionMWDSCOT11
        CAInstructionSBC11
        CAInstructionSBCSCOT11
        CAInstructionIC11
        CAInstructionICD11
        CAInstructionMW11
        CAInstructionMWSCOT11
        CAInstructionMWD11
        CAInstructionMWDSCOT11
        CompletionDateSBC11
        CompletionDateSBCSCOT11
        ClerkDirectionSBC11
        ClerkDirectionSBCSCOT11
        ExtensionOfTimeIC11
        ExtensionOfTimeICD11
        ExtensionOfTimeMW11
        ExtensionOfTimeMWSCOT11
        ExtensionOfTimeMWD11
        ExtensionOfTimeMWDSCOT11
        FinalCertSBC11
        FinalCertSBCSCOT11
        FinalCertIC11
        FinalCertICD11
        FinalCertMW11
        FinalCertMWSCOT11
        FinalCertMWD11
        FinalCertMWDSCOT11
        InterimSBC11
        InterimSBCSCOT11
        InterimIC11
        InterimICD11
        InterimMW11
        InterimMWSCOT11
        InterimMWD11
        InterimMWDSCOT11
        MakingGoodDefectSBC11
        MakingGoodDefectSBCSCOT11
        MakingGoodDefectIC11
        MakingGoodDefectICD11
        MakingGoodDefectMW11
        MakingGoodDefectMWSCOT11
        MakingGoodDefectMWD11
        MakingGoodDefectMWDSCOT11
        NonCompletionSBC11
        NonCompletionSBCSCOT11
        NonCompletionIC11
        NonCompletionICD11
        NonCompletionMW11
        NonCompletionMWSCOT11
        NonCompletionMWD11
        NonCompletionMWDSCOT11
        PartialPossessionSBC11
        PartialPossessionSBCSCOT11
        PartialPossessionIC11
        PartialPossessionICD11
        PracticalCompletionSBC11
        PracticalCompletionSBCSCOT11
        SectionCompletionSBC11
        SectionCompletionSBCSCOT11
        PracticalCompletionIC11
        PracticalCompletionICD11
        SectionCompletionIC11
        SectionCompletionICD11
        PracticalCompletionMW11
        PracticalCompletionMWSCOT11
        PracticalCompletionMWD11
        PracticalCompletionMWDSCOT11
        ReimbursementSBC11
        ReimbursementSBCSCOT11
        ReimbursementIC11
        ReimbursementICD11
        RetentionSBC11
        RetentionSBCSCOT11
        RetentionDB11
        ReimbursementDB11
        SectionCompletionDB11
        RevisionToCompletionDateDB11
        RevisionToCompletionDateSectionDB11
        InstructionDB11
        FinalStatementDB11
        FinalStatementContractorDB11
        InterimDB11
        MakingGoodDefectDB11
        NonCompletionDB11
        PartialPossessionDB11
        PracticalCompletionDB11
        ACAInstructionSBC16
        ACAInstructionSBCSCOT16
        ACAInstructionIC16
        ACAInstructionICD16
        ACAInstructionMW16
        ACAInstructionMWSCOT16
        ACAInstructionMWD16
        ACAInstructionMWDSCOT16
        CompletionDateSBC16
        CompletionDateSBCSCOT16
        ClerkDirectionSBC16
        ClerkDirectionSBCSCOT16
        AdjustmentToCompletionDateIC16
        AdjustmentToCompletionDateICD16
        AdjustmentToCompletionDateMW16
        AdjustmentToCompletionDateMWSCOT16
        AdjustmentToCompletionDateMWD16
        AdjustmentToCompletionDateMWDSCOT16
        FinalCertSBC16
        FinalCertSBCSCOT16
        FinalCertIC16
        FinalCertICD16
        FinalCertMW16
        FinalCertMWSCOT16
        FinalCertMWD16
        FinalCertMWDSCOT16
        InterimSBC16
        InterimSBCSCOT16
        InterimIC16
        InterimICD16
        InterimMW16
        InterimMWSCOT16
        InterimMWD16
        InterimMWDSCOT16
        MakingGoodDefectSBC16
        MakingGoodDefectSBCSCOT16
        MakingGoodDefectIC16
        MakingGoodDefectICD16
        MakingGoodDefectMW16
        MakingGoodDefectMWSCOT16
        MakingGoodDefectMWD16
        MakingGoodDefectMWDSCOT16
        NonCompletionSBC16
        NonCompletionSBCSCOT16
        NonCompletionIC16
        NonCompletionICD16
        NonCompletionMW16
        NonCompletionMWSCOT16
        NonCompletionMWD16
        NonCompletionMWDSCOT16
        PartialPossessionSBC16
        PartialPossessionSBCSCOT16
        PartialPossessionIC16
        PartialPossessionICD16
        PracticalCompletionSBC16
        PracticalCompletionSBCSCOT16
        SectionCompletionSBC16
        SectionCompletionSBCSCOT16
        PracticalCompletionIC16
        PracticalCompletionICD16
        SectionCompletionIC16
        SectionCompletionICD16
        PracticalCompletionMW16
        PracticalCompletionMWSCOT16
        PracticalCompletionMWD16
        PracticalCompletionMWDSCOT16
        ReimbursementSBC16
        ReimbursementSBCSCOT16
        ReimbursementIC16
        ReimbursementICD16
        RetentionSBC16
        RetentionSBCSCOT16
        RetentionDB16
        ReimbursementDB16
        SectionCompletionDB16
        InstructionDB16
        FinalStatementDB16
        PaymentNoticeDB16
        NonCompletionDB16
        PartialPossessionDB16
        PracticalCompletionDB16
        AdjustmentToCompletionDateDB16
        MakingGoodDefectDB16
    End Enum

    ''' <summary>
    ''' Implicitly numbered 0 to 4 in declaration order, starting with IssuedBy.
    ''' </summary>
    Public Enum AddressType
        IssuedBy
        Employer
        Contractor
        Works
        EmployersAgent
    End Enum

    ''' <summary>
    ''' Implicitly 0 to 2, so an unset RetentionOption reads as Calculated.
    ''' </summary>
    Public Enum RetentionOption
        Calculated
        Rounded
        Manual
    End Enum

End Module
