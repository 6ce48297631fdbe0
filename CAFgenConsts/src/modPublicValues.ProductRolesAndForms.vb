' Holds the program's shared fixed values as module-level fields, with no methods. The values
' cover registry key paths, product and support text, role display names, and per-role integer
' tables for each certificate or notice type. They also cover instruction-type keys, form titles,
' form reference codes for each contract family and edition, short tokens for report names, and
' labels for reports, database sections and time periods. Every value comes from a field
' initializer, and these run in declaration order before first use, so a field built from another
' takes that field's value at that moment. Apart from INT_VAT_RATE, which is Const, all are
' variables, so any code can reassign the Public ones at run time.
Imports Scripting
Imports VB = Microsoft.VisualBasic

Partial Public Module modPublicValues


    ''' <summary>
    ''' Registry subkey path with no hive prefix, so it names a location only once combined with
    ''' whatever root key the opening code uses. It is Private, so only code inside modPublicValues,
    ''' across all its partial parts, can read it. REGLOC_PATHS and REGLOC_DISPLAY_SETTINGS below
    ''' are built from ProductRegistryName, not from this field directly.
    ''' </summary>
    Private m_strProductRegistryName As String = "Software\QUAVABEX Ltd.\QUAVOVEX Contract Administrator"
    ''' <summary>
    ''' Kept apart from the registry path above even though the same product text appears in both,
    ''' so editing one leaves the other unchanged.
    ''' </summary>
    Private m_strProductName As String = "QUAVOVEX Contract Administrator"
    ''' <summary>
    ''' Held as text rather than as a System.Version. An ordinal string comparison of two such
    ''' values compares character by character, so "3.0.10" sorts before "3.0.2".
    ''' </summary>
    Private m_strVersionNumber As String = "3.0.1"
    ''' <summary>
    ''' Plain text with no checking here; a reader gets the string exactly as written.
    ''' </summary>
    Private m_strFeedbackEmailAddress As String = "Feedback@contract-admin.example"
    Private m_strCompanyWebsite As String = "www.contract-admin.example"
    ''' <summary>
    ''' Private flag starting at True; being a variable, not a Const, code inside the module can
    ''' change it at run time.
    ''' </summary>
    Private m_bIsRelease As Boolean = True

    ''' <summary>
    ''' Evaluated once, when the module's initializers run, by appending "\Paths" to whatever
    ''' ProductRegistryName returns then. For example, a base of "Software\A" gives
    ''' "Software\A\Paths". A later change to the product registry value does not rebuild this
    ''' string.
    ''' </summary>
    Public REGLOC_PATHS As String = ProductRegistryName & "\Paths"
    ''' <summary>
    ''' Same rule as REGLOC_PATHS: the "\Display" suffix is joined to the ProductRegistryName value
    ''' once at module initialization and never recomputed.
    ''' </summary>
    Public REGLOC_DISPLAY_SETTINGS As String = ProductRegistryName & "\Display"
    ''' <summary>
    ''' Written out in full instead of being built from ProductRegistryName, so changing the product
    ''' registry name does not move this key. The settings key below shares the same base and
    ''' differs only in its last segment.
    ''' </summary>
    Public REGLOC_NBSASSISTANT_INSTALLATION As String = "Software\QUAVABEX Ltd.\QUAVOVEXAssistant\Installation"
    ''' <summary>
    ''' Sibling of the installation key: same base path, last segment "Settings" instead of
    ''' "Installation".
    ''' </summary>
    Public REGLOC_NBSASSISTANT_SETTINGS As String = "Software\QUAVABEX Ltd.\QUAVOVEXAssistant\Settings"
    ''' <summary>
    ''' Private flag that starts as False; only code within modPublicValues can set or read it.
    ''' </summary>
    Private m_blnInstructionTypeDirty As Boolean = False

    ''' <summary>
    ''' The only Const in the module, so its value is compiled into every caller. Code in another
    ''' assembly keeps the old figure until rebuilt. It holds the whole number 20, not 0.2, so
    ''' applying it as a percentage means dividing by 100: 1000 × 20 / 100 = 200.
    ''' </summary>
    Public Const INT_VAT_RATE As Decimal = 20
    ''' <summary>
    ''' Must stay declared above STR_SOFTWARE_SUPPORT_MESSAGE, because initializers run top to
    ''' bottom and the message reads this field while it is being built.
    ''' </summary>
    Public STR_SOFTWARE_SUPPORT_TELEPHONE As String = "01632 960 000"
    ''' <summary>
    ''' The telephone text is copied into this string once, at initialization. Assigning a new
    ''' STR_SOFTWARE_SUPPORT_TELEPHONE later leaves the message with the old number. If the two
    ''' declarations swapped places, the telephone would still be Nothing here. VB's &amp; treats
    ''' Nothing as an empty string, so the message would read "...on  for assistance." with no
    ''' number.
    ''' </summary>
    Public STR_SOFTWARE_SUPPORT_MESSAGE As String = "Please ring QUAVOVEX Software Support between 9am and 5pm Monday to Friday on " & STR_SOFTWARE_SUPPORT_TELEPHONE & " for assistance."

    '*************** WORD MANIPULATION COMMANDS
    '**************************************************************
    '****  COMMAND BUTTON NAVIGATION STRINGS
    '****  The following pseudoconstants are used only in conjunction with the WORD macros
    '**************************************************************

    Public g_cbfNavWrapFormat As System.Windows.Forms.DataFormats.Format = System.Windows.Forms.DataFormats.GetFormat("CAFgen_Navigator_Format")
    ''' <summary>
    ''' Role display names, plain text compared by value wherever they are matched. Any wording
    ''' change alters what matches. Not every name here has a ROLECOPY table below: Issuer,
    ''' Sub-Contractor, Architect, Contract Administrator and both Agents have none. The NSC table
    ''' has no STR_ROLENAME_ entry of its own.
    ''' </summary>
    Public STR_ROLENAME_ISSUER As String = "Issuer"
    Public STR_ROLENAME_CONTRACTOR As String = "Contractor"
    Public STR_ROLENAME_EMPLOYER As String = "Employer"
    Public STR_ROLENAME_SUBCONTRACTOR As String = "Sub-Contractor"
    ''' <summary>
    ''' Has a ROLECOPY table below whose values differ from the planning supervisor table only in
    ''' the CLERKOFWORKS entry.
    ''' </summary>
    Public STR_ROLENAME_CLERKOFWORKS As String = "Clerk of Works"
    ''' <summary>
    ''' Contains "&amp;". If this text is set as the caption of a Windows Forms Label or Button with
    ''' UseMnemonic on, the ampersand marks the next character as an access key. It would then
    ''' display as "ME" with the E underlined.
    ''' </summary>
    Public STR_ROLENAME_MECONSULTANT As String = "M&E Consultant"
    ''' <summary>
    ''' Contains " / ". If this text were ever used as part of a file or folder name, Windows would
    ''' treat the slash as a path separator.
    ''' </summary>
    Public STR_ROLENAME_PLANNING_SUPERVISOR As String = "Planning Supervisor / CDM Coordinator"
    Public STR_ROLENAME_STRUCTURAL_ENGINEER As String = "Structural Engineer"
    Public STR_ROLENAME_QUANTITY_SURVEYOR As String = "Quantity Surveyor"
    ''' <summary>
    ''' Same text as STR_REPORT_OTHER, so a string comparison cannot tell an undefined role from the
    ''' "Other" report label.
    ''' </summary>
    Public STR_ROLENAME_UNDEFINED As String = "Other"
    Public STR_ROLENAME_ARCHITECT As String = "Architect"
    Public STR_ROLENAME_CONTRACT_ADMINISTRATOR As String = "Contract Administrator"
    ''' <summary>
    ''' Contains an apostrophe, as does STR_FORMNAME_FINAL_STATEMENT_EMPLOYER. Text built into a
    ''' quoted literal, for example in a query, needs that quote escaped.
    ''' </summary>
    Public STR_ROLENAME_EMPLOYER_AGENT As String = "Employer's Agent"
    Public STR_ROLENAME_CONTRACTOR_AGENT As String = "Contractor's Agent"
    ''' <summary>
    ''' Its ROLECOPY table below holds exactly the same sixteen values as the planning supervisor
    ''' and structural engineer tables.
    ''' </summary>
    Public STR_ROLENAME_PRINCIPAL_DESIGNER As String = "Principal Designer"

    '**************************************************************
    ' This Group is used for the generation of one off reports...
    '**************************************************************
    Public STR_NSC_PREFIX As String = "NSC"
    ''' <summary>
    ''' Report label; note that the NSC prefix just above holds "NSC", while the NSC report label
    ''' below spells the role out in full.
    ''' </summary>
    Public STR_REPORT_FILE As String = "File"
    ''' <summary>
    ''' Same text as STR_ROLENAME_UNDEFINED; see that field.
    ''' </summary>
    Public STR_REPORT_OTHER As String = "Other"
    ''' <summary>
    ''' Hyphenated "Sub-Contractor" and singular, whereas STR_NSC uses "Nominated Sub Contracts", so
    ''' the two never compare equal.
    ''' </summary>
    Public STR_REPORT_NSC As String = "Nominated Sub-Contractor"

    ''' <summary>
    ''' Ten ROLECOPY tables follow: FILECOPY, CLERKOFWORKS, CONTRACTOR, EMPLOYER, NSC, MECONSULTANT,
    ''' PLANNING_SUPERVISOR, PRINCIPAL_DESIGNER, QUANTITY_SURVEYOR and STRUCTURAL_ENGINEER. Each has
    ''' the same sixteen form suffixes in the same order. Values range only from 0 to 2, and nothing
    ''' groups them into an array, so adding a role means adding sixteen separate fields. In this
    ''' FILECOPY table all sixteen are 1.
    ''' </summary>
    Public INT_ROLECOPY_FILECOPY_INTERIM_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_FILECOPY_STATEMENT_OF_RETENTION As Integer = 1
    ''' <summary>
    ''' Across the ten tables, NOTIFICATION_TO_NSC is 0 for CLERKOFWORKS, CONTRACTOR, MECONSULTANT,
    ''' PLANNING_SUPERVISOR, PRINCIPAL_DESIGNER and STRUCTURAL_ENGINEER, and 1 for the other four.
    ''' </summary>
    Public INT_ROLECOPY_FILECOPY_NOTIFICATION_TO_NSC As Integer = 1
    ''' <summary>
    ''' CERT_OF_COMPLETION_OF_MGD, REVISION_TO_COMPLETION_DATE, STATEMENT_OF_PARTIAL_POSSESSION,
    ''' both NOMINATED_SUBCONTRACT_WORKS suffixes, PRACTICAL_COMPLETION, NON_COMPLETION and
    ''' CANCELLATION_OF_NON_COMPLETION are 1 in every one of the ten tables.
    ''' </summary>
    Public INT_ROLECOPY_FILECOPY_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_FILECOPY_REVISION_TO_COMPLETION_DATE As Integer = 1
    ''' <summary>
    ''' ARCHITECTS_INSTRUCTION is never 0 in any table. Across the ten tables it adds up to 12,
    ''' because CONTRACTOR and QUANTITY_SURVEYOR hold 2.
    ''' </summary>
    Public INT_ROLECOPY_FILECOPY_ARCHITECTS_INSTRUCTION As Integer = 1
    Public INT_ROLECOPY_FILECOPY_CLERKOFWORKS As Integer = 1
    Public INT_ROLECOPY_FILECOPY_FAILURE_TO_PROVIDE_PROOF As Integer = 1
    Public INT_ROLECOPY_FILECOPY_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_FILECOPY_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_FILECOPY_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    ''' <summary>
    ''' FINAL_CERTIFICATE is 1 only for FILECOPY, CONTRACTOR, EMPLOYER and QUANTITY_SURVEYOR, so the
    ''' ten entries add up to 4.
    ''' </summary>
    Public INT_ROLECOPY_FILECOPY_FINAL_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_FILECOPY_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_FILECOPY_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_FILECOPY_RECORD_OF_REIMBURSEMENT As Integer = 1
    Public INT_ROLECOPY_FILECOPY_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Matches the planning supervisor table value for value except CLERKOFWORKS, which is 1 here.
    ''' The entries for interim certificate, retention, NSC notification, failure to provide proof,
    ''' final certificate and reimbursement are 0.
    ''' </summary>
    Public INT_ROLECOPY_CLERKOFWORKS_INTERIM_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_CLERKOFWORKS_STATEMENT_OF_RETENTION As Integer = 0
    Public INT_ROLECOPY_CLERKOFWORKS_NOTIFICATION_TO_NSC As Integer = 0
    Public INT_ROLECOPY_CLERKOFWORKS_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_ARCHITECTS_INSTRUCTION As Integer = 1
    ''' <summary>
    ''' The CLERKOFWORKS suffix is 1 only in the FILECOPY, CLERKOFWORKS and CONTRACTOR tables; every
    ''' other table holds 0 there.
    ''' </summary>
    Public INT_ROLECOPY_CLERKOFWORKS_CLERKOFWORKS As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_FAILURE_TO_PROVIDE_PROOF As Integer = 0
    Public INT_ROLECOPY_CLERKOFWORKS_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_FINAL_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_CLERKOFWORKS_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_CLERKOFWORKS_RECORD_OF_REIMBURSEMENT As Integer = 0
    Public INT_ROLECOPY_CLERKOFWORKS_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Every entry is 1 except NOTIFICATION_TO_NSC, which is 0, and ARCHITECTS_INSTRUCTION, which
    ''' is 2.
    ''' </summary>
    Public INT_ROLECOPY_CONTRACTOR_INTERIM_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_STATEMENT_OF_RETENTION As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_NOTIFICATION_TO_NSC As Integer = 0
    Public INT_ROLECOPY_CONTRACTOR_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_REVISION_TO_COMPLETION_DATE As Integer = 1
    ''' <summary>
    ''' One of only two entries above 1 in all ten tables; the other is
    ''' QUANTITY_SURVEYOR_ARCHITECTS_INSTRUCTION.
    ''' </summary>
    Public INT_ROLECOPY_CONTRACTOR_ARCHITECTS_INSTRUCTION As Integer = 2
    Public INT_ROLECOPY_CONTRACTOR_CLERKOFWORKS As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_FAILURE_TO_PROVIDE_PROOF As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_FINAL_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_RECORD_OF_REIMBURSEMENT As Integer = 1
    Public INT_ROLECOPY_CONTRACTOR_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Every entry is 1 except CLERKOFWORKS, which is 0.
    ''' </summary>
    Public INT_ROLECOPY_EMPLOYER_INTERIM_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_STATEMENT_OF_RETENTION As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_NOTIFICATION_TO_NSC As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_ARCHITECTS_INSTRUCTION As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_CLERKOFWORKS As Integer = 0
    Public INT_ROLECOPY_EMPLOYER_FAILURE_TO_PROVIDE_PROOF As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_FINAL_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_RECORD_OF_REIMBURSEMENT As Integer = 1
    Public INT_ROLECOPY_EMPLOYER_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Every entry is 1 except CLERKOFWORKS and FINAL_CERTIFICATE, which are 0.
    ''' </summary>
    Public INT_ROLECOPY_NSC_INTERIM_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_NSC_STATEMENT_OF_RETENTION As Integer = 1
    Public INT_ROLECOPY_NSC_NOTIFICATION_TO_NSC As Integer = 1
    Public INT_ROLECOPY_NSC_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_NSC_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_NSC_ARCHITECTS_INSTRUCTION As Integer = 1
    Public INT_ROLECOPY_NSC_CLERKOFWORKS As Integer = 0
    Public INT_ROLECOPY_NSC_FAILURE_TO_PROVIDE_PROOF As Integer = 1
    Public INT_ROLECOPY_NSC_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_NSC_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_NSC_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_NSC_FINAL_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_NSC_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_NSC_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_NSC_RECORD_OF_REIMBURSEMENT As Integer = 1
    Public INT_ROLECOPY_NSC_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Every entry is 1 except NOTIFICATION_TO_NSC, CLERKOFWORKS and FINAL_CERTIFICATE, which are
    ''' 0.
    ''' </summary>
    Public INT_ROLECOPY_MECONSULTANT_INTERIM_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_STATEMENT_OF_RETENTION As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_NOTIFICATION_TO_NSC As Integer = 0
    Public INT_ROLECOPY_MECONSULTANT_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_ARCHITECTS_INSTRUCTION As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_CLERKOFWORKS As Integer = 0
    Public INT_ROLECOPY_MECONSULTANT_FAILURE_TO_PROVIDE_PROOF As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_FINAL_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_MECONSULTANT_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_RECORD_OF_REIMBURSEMENT As Integer = 1
    Public INT_ROLECOPY_MECONSULTANT_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Seven entries are 0: interim certificate, retention, NSC notification, clerk of works,
    ''' failure to provide proof, final certificate and reimbursement. The other nine are 1. The
    ''' principal designer and structural engineer tables repeat these values exactly, so a change
    ''' meant for all three must be made three times.
    ''' </summary>
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_INTERIM_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_STATEMENT_OF_RETENTION As Integer = 0
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_NOTIFICATION_TO_NSC As Integer = 0
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_ARCHITECTS_INSTRUCTION As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_CLERKOFWORKS As Integer = 0
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_FAILURE_TO_PROVIDE_PROOF As Integer = 0
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_FINAL_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_RECORD_OF_REIMBURSEMENT As Integer = 0
    Public INT_ROLECOPY_PLANNING_SUPERVISOR_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Identical values to the planning supervisor table above.
    ''' </summary>
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_INTERIM_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_STATEMENT_OF_RETENTION As Integer = 0
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_NOTIFICATION_TO_NSC As Integer = 0
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_ARCHITECTS_INSTRUCTION As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_CLERKOFWORKS As Integer = 0
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_FAILURE_TO_PROVIDE_PROOF As Integer = 0
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_FINAL_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_RECORD_OF_REIMBURSEMENT As Integer = 0
    Public INT_ROLECOPY_PRINCIPAL_DESIGNER_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Every entry is 1 except ARCHITECTS_INSTRUCTION, which is 2, and CLERKOFWORKS, which is 0.
    ''' </summary>
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_INTERIM_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_STATEMENT_OF_RETENTION As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_NOTIFICATION_TO_NSC As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_ARCHITECTS_INSTRUCTION As Integer = 2
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_CLERKOFWORKS As Integer = 0
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_FAILURE_TO_PROVIDE_PROOF As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_FINAL_CERTIFICATE As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_RECORD_OF_REIMBURSEMENT As Integer = 1
    Public INT_ROLECOPY_QUANTITY_SURVEYOR_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    ''' <summary>
    ''' Identical values to the planning supervisor and principal designer tables.
    ''' </summary>
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_INTERIM_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_STATEMENT_OF_RETENTION As Integer = 0
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_NOTIFICATION_TO_NSC As Integer = 0
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_CERT_OF_COMPLETION_OF_MGD As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_REVISION_TO_COMPLETION_DATE As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_ARCHITECTS_INSTRUCTION As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_CLERKOFWORKS As Integer = 0
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_FAILURE_TO_PROVIDE_PROOF As Integer = 0
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_STATEMENT_OF_PARTIAL_POSSESSION As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_FINAL_CERTIFICATE As Integer = 0
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_PRACTICAL_COMPLETION As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_NON_COMPLETION As Integer = 1
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_RECORD_OF_REIMBURSEMENT As Integer = 0
    Public INT_ROLECOPY_STRUCTURAL_ENGINEER_CANCELLATION_OF_NON_COMPLETION As Integer = 1

    '******************************************************
    ' Form Types (enumeration [cbfRoles]) for instructions,
    ' used as the key for the Fees instruction tables
    '******************************************************
    Public STR_INSTRUCTIONTYPE_PCSUMS As String = "PC sums"
    ''' <summary>
    ''' Thirteen instruction types in all, counting PC sums above. Since the text itself is the key,
    ''' editing wording or even letter case means a key stored under the old text stops matching;
    ''' default VB string equality is case-sensitive.
    ''' </summary>
    Public STR_INSTRUCTIONTYPE_PROVISIONALSUMS As String = "Provisional sums"
    ''' <summary>
    ''' The trailing "etc." with its full stop is part of the key and must match exactly.
    ''' </summary>
    Public STR_INSTRUCTIONTYPE_DEMOLITION As String = "Demolition etc."
    Public STR_INSTRUCTIONTYPE_SUBSTRUCTURE As String = "Substructure"
    Public STR_INSTRUCTIONTYPE_SUPERSTRUCTURE As String = "Superstructure"
    Public STR_INSTRUCTIONTYPE_INTERNAL_FINISHES As String = "Internal finishes"
    Public STR_INSTRUCTIONTYPE_LOOSEEQUIPMENT As String = "Loose equipment"
    Public STR_INSTRUCTIONTYPE_EXTERNAL_SERVICES As String = "External services"
    Public STR_INSTRUCTIONTYPE_INTERNAL_SERVICES As String = "Internal services"
    Public STR_INSTRUCTIONTYPE_EXTERNAL_WORKS As String = "External works"
    Public STR_INSTRUCTIONTYPE_CLIENT_VARIATIONS As String = "Client variations"
    Public STR_INSTRUCTIONTYPE_PRELIMINARIES As String = "Preliminaries"
    ''' <summary>
    ''' Last of the thirteen instruction-type keys.
    ''' </summary>
    Public STR_INSTRUCTIONTYPE_MISCELLANEOUS As String = "Miscellaneous"

    '******************************************************
    ' JCT 98 and its derivatives (the first four paragraph
    ' options within JCT 98 have identical forms except
    ' they don't show retention).  This means that the
    ' instruction forms share the same form names etc.
    ' in every paragraph version.  However the certificate
    ' forms are paragraph specific
    '******************************************************

    Public STR_FORMNAME_ARCHITECTS_INSTRUCTION As String = "Architects Instruction"
    ''' <summary>
    ''' Separate title for the contract administrator's instruction; each instruction code family
    ''' below that has one pairs an F809 architect's code with an F821 contract administrator's
    ''' code, for instance "JCT 98 F809a" and "JCT 98 F821a".
    ''' </summary>
    Public STR_FORMNAME_CONTRACT_ADMINISTRATORS_INSTRUCTION As String = "Contract Administrators Instruction"
    ''' <summary>
    ''' Combined title covering both instruction kinds, distinct text from either single title, so
    ''' it does not equal either of them in a comparison.
    ''' </summary>
    Public STR_FORMNAME_ACA_INSTRUCTION As String = "Architects/Contract Administrators Instruction"
    Public STR_FORMNAME_INSTRUCTION_GENERIC As String = "Instruction" 'Used only for labels etc.

    ''' <summary>
    ''' Full title; the short form below drops " and Direction", so a report label will not equal
    ''' this title in a comparison.
    ''' </summary>
    Public STR_FORMNAME_INTERIM_CERTIFICATE As String = "Interim Certificate and Direction"
    Public STR_FORMNAME_INTERIM_CERTIFICATE_SHORT As String = "Interim Certificate" 'Used in reports
    ''' <summary>
    ''' Title paired by name with the INTERIM_PAYMENT codes, which appear for IFC 84, IFC 98, DB 05,
    ''' DB 11 and DB 16.
    ''' </summary>
    Public STR_FORMNAME_INTERIM_PAYMENT As String = "Interim Payment"
    Public STR_FORMNAME_PAYMENT_NOTICE As String = "Interim Payment Notice" 'Created under s110 of Housing Grants, Construction and Regeneration Act 1996
    Public STR_FORMNAME_PROGRESS_PAYMENT As String = "Progress Payment" 'Used in reports
    ''' <summary>
    ''' Label-only counterpart to STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC ("OTHER G501a").
    ''' </summary>
    Public STR_FORMNAME_STAGE_PAYMENT_CERTIFICATE_GENERIC As String = "Stage Payment Certificate" 'Used only for labels etc.

    ''' <summary>
    ''' Title paired by name with the STATEMENT_OF_RETENTION codes, which the form code groups give
    ''' for JCT 80, JCT 98, the SBC and SBC/SCOT editions and the DB editions.
    ''' </summary>
    Public STR_FORMNAME_STATEMENT_OF_RETENTION As String = "Statement of Retention"
    ''' <summary>
    ''' Label-only counterpart to STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC ("OTHER G502a").
    ''' </summary>
    Public STR_FORMNAME_STATEMENT_OF_DEDUCTIONS_GENERIC As String = "Statement of Deductions" 'Used only for labels etc.

    ''' <summary>
    ''' Code fields named STATEMENT_OF_REIMBURSEMENT belong to JCT 98, every SBC and SBC/SCOT
    ''' edition and DB 16; all use number 557 or 857.
    ''' </summary>
    Public STR_FORMNAME_STATEMENT_OF_REIMBURSEMENT As String = "Statement of Reimbursement"
    ''' <summary>
    ''' Code fields named RECORD_OF_REIMBURSEMENT belong to IFC 98, IC and ICD 05, 11 and 16, and DB
    ''' 05 and 11. DB 16 switches to the STATEMENT name for the same F557a number.
    ''' </summary>
    Public STR_FORMNAME_RECORD_OF_REIMBURSEMENT As String = "Record of Reimbursement"

    ''' <summary>
    ''' Certificate title, paired by name with the FINAL_CERTIFICATE codes, which number 552 or 852
    ''' in every family that has one.
    ''' </summary>
    Public STR_FORMNAME_FINAL_CERTIFICATE As String = "Final Certificate"
    ''' <summary>
    ''' FINAL_STATEMENT codes appear only in the DB groups, where "F552a" takes the slot that other
    ''' families give to the final certificate.
    ''' </summary>
    Public STR_FORMNAME_FINAL_STATEMENT As String = "Final Statement"
    Public STR_FORMNAME_FINAL_STATEMENT_EMPLOYER As String = "Final Statement by Employer / Employer's Agent"
    ''' <summary>
    ''' Paired by name with FINAL_STATEMENT_CONTRACTOR codes, which exist for DB 05 and DB 11 as
    ''' "F559a".
    ''' </summary>
    Public STR_FORMNAME_FINAL_STATEMENT_CONTRACTOR As String = "Final Statement by Contractor"

    ''' <summary>
    ''' Paired by name with CLERK_OF_WORKS_DIRECTION codes, numbered 810 or 510 with suffix "a".
    ''' </summary>
    Public STR_FORMNAME_CLERK_OF_WORKS As String = "Clerk of Works Direction"

    ''' <summary>
    ''' Four completion-date titles follow. REVISION names the 508/808 codes in the JCT 98, SBC and
    ''' SBC/SCOT 05 and 11 groups, and the DB 05 and DB 11 codes. ADJUSTMENT replaces it in every 16
    ''' edition. EXTENSION_OF_TIME names the 855 or 555 codes of the MW, MWD, IFC, IC and ICD groups
    ''' before 16.
    ''' </summary>
    Public STR_FORMNAME_REVISION_TO_COMPLETION_DATE As String = "Revision to Completion Date"
    Public STR_FORMNAME_ADJUSTMENT_TO_COMPLETION_DATE As String = "Adjustment of Completion Date"
    ''' <summary>
    ''' Section variant; its code fields appear only for DB 05 and DB 11, numbered F556c against
    ''' F555c for the whole-works revision.
    ''' </summary>
    Public STR_FORMNAME_REVISION_TO_COMPLETION_DATE_SECTION As String = "Revision to Completion Date Section"
    Public STR_FORMNAME_EXTENSION_OF_TIME As String = "Extension Of Time"

    ''' <summary>
    ''' Title for the STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER codes, numbered 812 or 512.
    ''' </summary>
    Public STR_FORMNAME_PARTIAL_POSSESSION_BY_EMPLOYER As String = "Partial Possession by the Employer"

    ''' <summary>
    ''' NSC-specific completion title; its codes exist only for JCT 80 and JCT 98, as "F815a".
    ''' </summary>
    Public STR_FORMNAME_PRACTICAL_COMPLETION_OF_NOMINATED_SUBCONTRACT_WORKS As String = "Practical Completion of Nominated Sub-Contract Works"
    Public STR_FORMNAME_PRACTICAL_COMPLETION As String = "Practical Completion"
    ''' <summary>
    ''' Paired by name with CERTIFICATE_OF_SECTION_COMPLETION and STATEMENT_OF_SECTION_COMPLETION
    ''' codes, numbered 858 or 558.
    ''' </summary>
    Public STR_FORMNAME_SECTION_COMPLETION As String = "Section Completion"
    ''' <summary>
    ''' Label-only counterpart to STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC ("OTHER G553a").
    ''' </summary>
    Public STR_FORMNAME_COMPLETION_CERTIFICATE_GENERIC As String = "Completion Certificate" 'Used only for labels etc.

    ''' <summary>
    ''' Three making-good titles with different wording. A lookup by title has to use the exact one;
    ''' none is a substring of another.
    ''' </summary>
    Public STR_FORMNAME_COMPLETION_OF_MAKING_GOOD_DEFECTS As String = "Completion Of Making Good Defects"
    Public STR_FORMNAME_CERTIFICATE_OF_MAKING_GOOD As String = "Certificate of Making Good"
    ''' <summary>
    ''' Its wording pairs by name with
    ''' STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16. DB 05 and DB 11 name the same
    ''' F507a slot as a STATEMENT.
    ''' </summary>
    Public STR_FORMNAME_NOTICE_OF_MAKING_GOOD As String = "Notice of Completion of Making Good"

    ''' <summary>
    ''' Paired by name with CERTIFICATE_OF_NON_COMPLETION codes, numbered 854 or 554 in every
    ''' family, and with the DB NOTICE_OF_NON_COMPLETION codes ("F554a").
    ''' </summary>
    Public STR_FORMNAME_NON_COMPLETION As String = "Non-Completion"

    '****** The following four are the *old* JCT 80 form names for these documents
    Public STR_FORMNAME_CANCELATION_OF_NON_COMPLETION As String = "Cancellation of Non-Completion"

    ''' <summary>
    ''' Paired by name with the JCT 80 and JCT 98 F816a codes.
    ''' </summary>
    Public STR_FORMNAME_FAILURE_TO_COMPLETE_NOMINATED_SUBCONTRACT_WORKS As String = "Failure to Complete Nominated Sub-Contract Works"
    ''' <summary>
    ''' Paired by name with the NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED codes, "F803a" for JCT 80 and
    ''' JCT 98.
    ''' </summary>
    Public STR_FORMNAME_NOTIFICATION_TO_SUBCONTRACTOR_OF_AMOUNT_INCLUDED As String = "Notification to Sub-Contractor of amount included"
    ''' <summary>
    ''' Paired by name with the JCT 80 and JCT 98 F811a codes.
    ''' </summary>
    Public STR_FORMNAME_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_TO_SUBCONTRACTOR As String = "Failure to Provide Proof of Discharge to Sub-Contractor"

    '******************************************************
    ' JCT80 FORM REFERENCES (disused, as before)
    '******************************************************

    Public STR_FORMCODE_INTERIM_CERTIFICATE_JCT80 As String = "JCT 80 F801a"
    ''' <summary>
    ''' Every form code below has the same shape: family and edition, a space, "F" (or "G" for the
    ''' generic set), a three-digit number and one letter. The same number and letter recur across
    ''' families and editions; "F802a" appears under JCT 80, JCT 98 and three SBC/SCOT editions. So
    ''' only the whole string identifies one form, and no code value repeats.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_JCT80 As String = "JCT 80 F802a"
    Public STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT80 As String = "JCT 80 F803a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT80 As String = "JCT 80 F807a"
    Public STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT80 As String = "JCT 80 F808a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT80 As String = "JCT 80 F809a"

    ''' <summary>
    ''' Clerk of works direction number 810 with suffix "a", repeated under JCT 98 and SBC/SCOT.
    ''' </summary>
    Public STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT80 As String = "JCT 80 F810a"

    Public STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT80 As String = "JCT 80 F811a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT80 As String = "JCT 80 F812a"

    '****** Constant numbering change because of FVR 13/12/04 note 4 (4)
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT80 As String = "JCT 80 F815a"
    ''' <summary>
    ''' 815 and 816 are the NSC completion numbers and occur only in the JCT 80 and JCT 98 groups.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT80 As String = "JCT 80 F816a"
    Public STR_FORMCODE_FINAL_CERTIFICATE_JCT80 As String = "JCT 80 F852a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT80 As String = "JCT 80 F853a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT80 As String = "JCT 80 F854a"
    ''' <summary>
    ''' Cancellation codes (856) occur only for JCT 80 and IFC 84.
    ''' </summary>
    Public STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_JCT80 As String = "JCT 80 F856a"
    ''' <summary>
    ''' The suffix letter follows the family throughout: "a" for JCT 80/98, SBC and DB, "b" for IFC,
    ''' IC and ICD, "c" for MW and MWD, as in these MW 80 codes.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW80 As String = "MW 80 F807c"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW80 As String = "MW 80 F809c"

    ''' <summary>
    ''' Progress payment number 851, shared with IFC's INTERIM_PAYMENT 851 but told apart by the "c"
    ''' versus "b" suffix and the family prefix.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW80 As String = "MW 80 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MW80 As String = "MW 80 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW80 As String = "MW 80 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW80 As String = "MW 80 F854c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW80 As String = "MW 80 F855c"

    ''' <summary>
    ''' IFC 84 codes use suffix "b" with the same numbers as the JCT 80 and MW 80 codes for the
    ''' matching forms: "F807b" here against "F807a" and "F807c".
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC84 As String = "IFC 84 F807b"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC84 As String = "IFC 84 F809b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC84 As String = "IFC 84 F812b"
    Public STR_FORMCODE_INTERIM_PAYMENT_IFC84 As String = "IFC 84 F851b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_IFC84 As String = "IFC 84 F852b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC84 As String = "IFC 84 F853b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC84 As String = "IFC 84 F854b"
    ''' <summary>
    ''' Extension-of-time number 855 appears here, under MW 80, and in later MW, IFC, IC and ICD
    ''' groups.
    ''' </summary>
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC84 As String = "IFC 84 F855b"
    Public STR_FORMCODE_CANCELATION_OF_CERTIFICATE_OF_NON_COMPLETION_IFC84 As String = "IFC 84 F856b"

    '******************************************************
    ' JCT98 forms (common to Minor Works, With, With Q etc.)
    '******************************************************

    Public STR_FORMCODE_INTERIM_CERTIFICATE_JCT98 As String = "JCT 98 F801a"
    ''' <summary>
    ''' JCT 98 reuses the JCT 80 numbers and suffixes; only the "80"/"98" part differs, e.g. "JCT 80
    ''' F802a" against "JCT 98 F802a".
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_JCT98 As String = "JCT 98 F802a"
    Public STR_FORMCODE_NOTIFICATION_TO_NSC_OF_AMOUNT_INCLUDED_JCT98 As String = "JCT 98 F803a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_JCT98 As String = "JCT 98 F807a"
    Public STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_JCT98 As String = "JCT 98 F808a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_JCT98 As String = "JCT 98 F809a"
    ''' <summary>
    ''' Contract administrator's instruction number 821 sits beside architect's instruction 809 in
    ''' each group that has both.
    ''' </summary>
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_JCT98 As String = "JCT 98 F821a"
    Public STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_JCT98 As String = "JCT 98 F810a"
    Public STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_PROVIDE_PROOF_OF_DISCHARGE_OF_PAYMENT_TO_NSC_JCT98 As String = "JCT 98 F811a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_JCT98 As String = "JCT 98 F812a"

    '****** Constant numbering change because of FVR 13/12/04 note 4 (4)
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_OF_NSC_JCT98 As String = "JCT 98 F815a"
    ''' <summary>
    ''' Same F816a number as in JCT 80.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_FAILURE_TO_COMPLETE_NSC_WORKS_JCT98 As String = "JCT 98 F816a"

    Public STR_FORMCODE_FINAL_CERTIFICATE_JCT98 As String = "JCT 98 F852a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_JCT98 As String = "JCT 98 F853a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_JCT98 As String = "JCT 98 F854a"
    ''' <summary>
    ''' Reimbursement number 857, with suffix "a" in this group.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_JCT98 As String = "JCT 98 F857a"

    '****** SBC
    Public STR_FORMCODE_INTERIM_CERTIFICATE_SBC05 As String = "SBC 05 F501a"
    ''' <summary>
    ''' SBC 05 uses 5xx numbers where JCT 98 uses 8xx. For the same form the number is 300 lower:
    ''' practical completion is "JCT 98 F853a" but "SBC 05 F553a", and 853 − 300 = 553. The MW, MWD,
    ''' IC and ICD groups from 05 on follow the same offset.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_SBC05 As String = "SBC 05 F502a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC05 As String = "SBC 05 F507a"
    Public STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC05 As String = "SBC 05 F508a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC05 As String = "SBC 05 F509a"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC05 As String = "SBC 05 F521a"
    ''' <summary>
    ''' Clerk of works direction: 510 here, 810 under JCT 98.
    ''' </summary>
    Public STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC05 As String = "SBC 05 F510a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC05 As String = "SBC 05 F512a"

    Public STR_FORMCODE_FINAL_CERTIFICATE_SBC05 As String = "SBC 05 F552a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC05 As String = "SBC 05 F553a"
    ''' <summary>
    ''' Section completion number 558; pre-05 groups have no section completion code.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC05 As String = "SBC 05 F558a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC05 As String = "SBC 05 F554a"
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC05 As String = "SBC 05 F557a"

    '****** SBCSCOT
    Public STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT05 As String = "SBC/SCOT 05 F801a"
    ''' <summary>
    ''' The SBC/SCOT groups keep the 8xx numbers while plain SBC uses 5xx, so interim certificates
    ''' are "SBC 05 F501a" but "SBC/SCOT 05 F801a". Also "SBC" is the start of "SBC/SCOT", so a test
    ''' by StartsWith("SBC") matches both families; "SBC " with the space matches only the plain
    ''' one.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT05 As String = "SBC/SCOT 05 F802a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT05 As String = "SBC/SCOT 05 F807a"
    Public STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT05 As String = "SBC/SCOT 05 F808a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT05 As String = "SBC/SCOT 05 F809a"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT05 As String = "SBC/SCOT 05 F821a"
    Public STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT05 As String = "SBC/SCOT 05 F810a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT05 As String = "SBC/SCOT 05 F812a"

    Public STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT05 As String = "SBC/SCOT 05 F852a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT05 As String = "SBC/SCOT 05 F853a"
    ''' <summary>
    ''' Section completion keeps the 8xx numbering as 858.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT05 As String = "SBC/SCOT 05 F858a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT05 As String = "SBC/SCOT 05 F854a"
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT05 As String = "SBC/SCOT 05 F857a"

    '****** SBC
    Public STR_FORMCODE_INTERIM_CERTIFICATE_SBC11 As String = "SBC 11 F501a"
    ''' <summary>
    ''' SBC 11 uses exactly the SBC 05 numbers and suffixes; the two groups differ only in "05"
    ''' versus "11".
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_SBC11 As String = "SBC 11 F502a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC11 As String = "SBC 11 F507a"
    Public STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBC11 As String = "SBC 11 F508a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC11 As String = "SBC 11 F509a"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC11 As String = "SBC 11 F521a"
    Public STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBC11 As String = "SBC 11 F510a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC11 As String = "SBC 11 F512a"

    Public STR_FORMCODE_FINAL_CERTIFICATE_SBC11 As String = "SBC 11 F552a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC11 As String = "SBC 11 F553a"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC11 As String = "SBC 11 F558a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC11 As String = "SBC 11 F554a"
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC11 As String = "SBC 11 F557a"

    '****** SBCSCOT
    Public STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT11 As String = "SBC/SCOT 11 F801a"
    ''' <summary>
    ''' SBC/SCOT 11 repeats the SBC/SCOT 05 numbers with "11" in place of "05".
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT11 As String = "SBC/SCOT 11 F802a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT11 As String = "SBC/SCOT 11 F807a"
    Public STR_FORMCODE_NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE_SBCSCOT11 As String = "SBC/SCOT 11 F808a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT11 As String = "SBC/SCOT 11 F809a"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT11 As String = "SBC/SCOT 11 F821a"
    Public STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT11 As String = "SBC/SCOT 11 F810a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT11 As String = "SBC/SCOT 11 F812a"

    Public STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT11 As String = "SBC/SCOT 11 F852a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT11 As String = "SBC/SCOT 11 F853a"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT11 As String = "SBC/SCOT 11 F858a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT11 As String = "SBC/SCOT 11 F854a"
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT11 As String = "SBC/SCOT 11 F857a"

    '****** Generic forms
    Public STR_FORMCODE_STAGE_PAYMENT_CERTIFICATE_GENERIC As String = "OTHER G501a"
    ''' <summary>
    ''' Generic codes start with "OTHER" and use "G" instead of "F", so a match on "F" after the
    ''' space misses them. Their numbers follow the 5xx scheme: G502a deductions next to F502a
    ''' retention, G509a instruction next to F509a.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_DEDUCTIONS_GENERIC As String = "OTHER G502a"
    Public STR_FORMCODE_INSTRUCTION_GENERIC As String = "OTHER G509a"
    Public STR_FORMCODE_COMPLETION_CERTIFICATE_GENERIC As String = "OTHER G553a"
    Public STR_FORMCODE_REIMBURSEMENT_GENERIC As String = "OTHER G557a"
    ''' <summary>
    ''' G508a pairs with the 508 revision codes; the other generic codes sit just above.
    ''' </summary>
    Public STR_FORMCODE_REVISION_TO_COMPLETION_DATE_GENERIC As String = "OTHER G508a"

    '******************************************************
    ' MWd98 forms
    '******************************************************

    '****** MW
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW98 As String = "MW 98 F807c"
    ''' <summary>
    ''' MW 98 uses the MW 80 numbers and "c" suffix, and adds "F821c" for the contract
    ''' administrator's instruction.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW98 As String = "MW 98 F809c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW98 As String = "MW 98 F821c"
    ''' <summary>
    ''' Progress payment under MW 98 stays at 851; from MW 05 on it becomes 551.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW98 As String = "MW 98 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MW98 As String = "MW 98 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW98 As String = "MW 98 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW98 As String = "MW 98 F854c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW98 As String = "MW 98 F855c"

    '****** MW
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW05 As String = "MW 05 F507c"
    ''' <summary>
    ''' MW 05 moves to 5xx numbers: "MW 98 F809c" becomes "MW 05 F509c". "MW" is also how "MWD" and
    ''' "MW/SCOT" begin, so a family test should include the following space: "MW " matches only
    ''' this family.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW05 As String = "MW 05 F509c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW05 As String = "MW 05 F521c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW05 As String = "MW 05 F551c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MW05 As String = "MW 05 F552c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW05 As String = "MW 05 F553c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW05 As String = "MW 05 F554c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW05 As String = "MW 05 F555c"

    '****** MWD
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD05 As String = "MWD 05 F507c"
    ''' <summary>
    ''' MWD 05 repeats every MW 05 number and suffix; only the "MWD" prefix tells them apart.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD05 As String = "MWD 05 F509c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD05 As String = "MWD 05 F521c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD05 As String = "MWD 05 F551c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWD05 As String = "MWD 05 F552c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD05 As String = "MWD 05 F553c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD05 As String = "MWD 05 F554c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD05 As String = "MWD 05 F555c"

    '****** MWSCOT
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT05 As String = "MW/SCOT 05 F807c"
    ''' <summary>
    ''' MW/SCOT 05 keeps 8xx numbers, so its codes match MW 98's apart from prefix and edition.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT05 As String = "MW/SCOT 05 F809c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT05 As String = "MW/SCOT 05 F821c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT05 As String = "MW/SCOT 05 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT05 As String = "MW/SCOT 05 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT05 As String = "MW/SCOT 05 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT05 As String = "MW/SCOT 05 F854c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT05 As String = "MW/SCOT 05 F855c"

    '****** MWDSCOT
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT05 As String = "MWD/SCOT 05 F807c"
    ''' <summary>
    ''' MWD/SCOT 05 mirrors MW/SCOT 05 number for number.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT05 As String = "MWD/SCOT 05 F809c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT05 As String = "MWD/SCOT 05 F821c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT05 As String = "MWD/SCOT 05 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT05 As String = "MWD/SCOT 05 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT05 As String = "MWD/SCOT 05 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT05 As String = "MWD/SCOT 05 F854c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT05 As String = "MWD/SCOT 05 F855c"

    '****** MW
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW11 As String = "MW 11 F507c"
    ''' <summary>
    ''' MW 11 repeats the MW 05 numbers with "11" in place of "05".
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW11 As String = "MW 11 F509c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MW11 As String = "MW 11 F521c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW11 As String = "MW 11 F551c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MW11 As String = "MW 11 F552c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW11 As String = "MW 11 F553c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW11 As String = "MW 11 F554c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MW11 As String = "MW 11 F555c"

    '****** MWD
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD11 As String = "MWD 11 F507c"
    ''' <summary>
    ''' MWD 11 repeats MWD 05 with "11" in place of "05".
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD11 As String = "MWD 11 F509c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWD11 As String = "MWD 11 F521c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD11 As String = "MWD 11 F551c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWD11 As String = "MWD 11 F552c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD11 As String = "MWD 11 F553c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD11 As String = "MWD 11 F554c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWD11 As String = "MWD 11 F555c"

    '****** MWSCOT
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT11 As String = "MW/SCOT 11 F807c"
    ''' <summary>
    ''' MW/SCOT 11 repeats MW/SCOT 05's 8xx numbers.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT11 As String = "MW/SCOT 11 F809c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWSCOT11 As String = "MW/SCOT 11 F821c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT11 As String = "MW/SCOT 11 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT11 As String = "MW/SCOT 11 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT11 As String = "MW/SCOT 11 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT11 As String = "MW/SCOT 11 F854c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWSCOT11 As String = "MW/SCOT 11 F855c"

    '****** MWDSCOT
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT11 As String = "MWD/SCOT 11 F807c"
    ''' <summary>
    ''' MWD/SCOT 11 repeats MWD/SCOT 05's 8xx numbers.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT11 As String = "MWD/SCOT 11 F809c"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_MWDSCOT11 As String = "MWD/SCOT 11 F821c"
    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT11 As String = "MWD/SCOT 11 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT11 As String = "MWD/SCOT 11 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT11 As String = "MWD/SCOT 11 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT11 As String = "MWD/SCOT 11 F854c"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_MWDSCOT11 As String = "MWD/SCOT 11 F855c"

    '******************************************************
    ' IFC98 forms
    '******************************************************

    '****** IFC98
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IFC98 As String = "IFC 98 F807b"
    ''' <summary>
    ''' IFC 98 keeps IFC 84 numbering with suffix "b" and adds "F821b" for the contract
    ''' administrator's instruction.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_IFC98 As String = "IFC 98 F809b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IFC98 As String = "IFC 98 F812b"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IFC98 As String = "IFC 98 F821b"
    Public STR_FORMCODE_INTERIM_PAYMENT_IFC98 As String = "IFC 98 F851b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_IFC98 As String = "IFC 98 F852b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IFC98 As String = "IFC 98 F853b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IFC98 As String = "IFC 98 F854b"

    ''' <summary>
    ''' Extension-of-time 855 with suffix "b".
    ''' </summary>
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IFC98 As String = "IFC 98 F855b" '[175]
    ''' <summary>
    ''' Reimbursement is named RECORD here, unlike JCT 98's STATEMENT, though the number 857 is the
    ''' same.
    ''' </summary>
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IFC98 As String = "IFC 98 F857b" '[121]

    ''' <summary>
    ''' IC 05 moves the IFC numbers to 5xx; "IC" is also how "ICD" begins, so a family test on "IC"
    ''' without the trailing space matches both.
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC05 As String = "IC 05 F507b"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC05 As String = "IC 05 F509b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC05 As String = "IC 05 F512b"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC05 As String = "IC 05 F521b"
    ''' <summary>
    ''' IC 05 names its 501 code INTERIM_CERTIFICATE, whereas IFC 98 names its 851 code
    ''' INTERIM_PAYMENT.
    ''' </summary>
    Public STR_FORMCODE_INTERIM_CERTIFICATE_IC05 As String = "IC 05 F501b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_IC05 As String = "IC 05 F552b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC05 As String = "IC 05 F553b"
    ''' <summary>
    ''' Section completion 558 with suffix "b".
    ''' </summary>
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC05 As String = "IC 05 F558b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC05 As String = "IC 05 F554b"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC05 As String = "IC 05 F555b"
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC05 As String = "IC 05 F557b"

    '****** ICD
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD05 As String = "ICD 05 F507b"
    ''' <summary>
    ''' ICD 05 mirrors IC 05 number for number; only the "ICD" prefix differs.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD05 As String = "ICD 05 F509b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD05 As String = "ICD 05 F512b"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD05 As String = "ICD 05 F521b"
    Public STR_FORMCODE_INTERIM_CERTIFICATE_ICD05 As String = "ICD 05 F501b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_ICD05 As String = "ICD 05 F552b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD05 As String = "ICD 05 F553b"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD05 As String = "ICD 05 F558b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD05 As String = "ICD 05 F554b"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD05 As String = "ICD 05 F555b"
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD05 As String = "ICD 05 F557b"

    '****** DB
    Public STR_FORMCODE_INTERIM_PAYMENT_DB05 As String = "DB 05 F501a"
    ''' <summary>
    ''' DB 05 codes use suffix "a" like JCT and SBC, with 5xx numbers.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_DB05 As String = "DB 05 F502a"
    ''' <summary>
    ''' Reimbursement here is RECORD with number 557.
    ''' </summary>
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB05 As String = "DB 05 F557a"

    '****** Don't confuse these certificates with those for 15b (section completion).
    '****** Note that there is no section completion in the Design and Build so no need for certificate numbers 15
    Public STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB05 As String = "DB 05 F507a"
    ''' <summary>
    ''' One INSTRUCTION code only, with no architect/contract administrator split, at number 509.
    ''' </summary>
    Public STR_FORMCODE_INSTRUCTION_DB05 As String = "DB 05 F509a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB05 As String = "DB 05 F512a"
    ''' <summary>
    ''' The DB groups name completion documents as statements rather than certificates, yet use the
    ''' same 553 and 558 numbers as SBC.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB05 As String = "DB 05 F553a"
    Public STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB05 As String = "DB 05 F558a"
    ''' <summary>
    ''' Revision to completion at 555 and its section variant at 556, the only 556 numbers in the
    ''' module.
    ''' </summary>
    Public STR_FORMCODE_REVISION_TO_COMPLETION_DB05 As String = "DB 05 F555c"
    Public STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB05 As String = "DB 05 F556c"
    ''' <summary>
    ''' A notice rather than a certificate of non-completion, but at the usual 554 number.
    ''' </summary>
    Public STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB05 As String = "DB 05 F554a" '[182]
    ''' <summary>
    ''' Final statement at 552; the contractor's final statement below takes 559, used nowhere else.
    ''' </summary>
    Public STR_FORMCODE_FINAL_STATEMENT_DB05 As String = "DB 05 F552a"
    Public STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB05 As String = "DB 05 F559a"

    '****** IC11
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC11 As String = "IC 11 F507b"
    ''' <summary>
    ''' IC 11 repeats the IC 05 numbers with "11" in place of "05".
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC11 As String = "IC 11 F509b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC11 As String = "IC 11 F512b"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_IC11 As String = "IC 11 F521b"
    Public STR_FORMCODE_INTERIM_CERTIFICATE_IC11 As String = "IC 11 F501b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_IC11 As String = "IC 11 F552b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC11 As String = "IC 11 F553b"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC11 As String = "IC 11 F558b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC11 As String = "IC 11 F554b"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_IC11 As String = "IC 11 F555b"
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC11 As String = "IC 11 F557b"

    '****** ICD11
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD11 As String = "ICD 11 F507b"
    ''' <summary>
    ''' ICD 11 repeats the ICD 05 numbers with "11" in place of "05".
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD11 As String = "ICD 11 F509b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD11 As String = "ICD 11 F512b"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_ICD11 As String = "ICD 11 F521b"
    Public STR_FORMCODE_INTERIM_CERTIFICATE_ICD11 As String = "ICD 11 F501b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_ICD11 As String = "ICD 11 F552b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD11 As String = "ICD 11 F553b"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD11 As String = "ICD 11 F558b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD11 As String = "ICD 11 F554b"
    Public STR_FORMCODE_NOTIFICATION_OF_AN_EXTENSION_OF_TIME_ICD11 As String = "ICD 11 F555b"
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD11 As String = "ICD 11 F557b"

    '****** DB
    Public STR_FORMCODE_INTERIM_PAYMENT_DB11 As String = "DB 11 F501a"
    ''' <summary>
    ''' DB 11 repeats the DB 05 numbers and names with "11" in place of "05".
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_DB11 As String = "DB 11 F502a"
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_DB11 As String = "DB 11 F557a"

    ''' <summary>
    ''' Same 507 to 559 layout as the DB 05 codes, field for field.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB11 As String = "DB 11 F507a"
    Public STR_FORMCODE_INSTRUCTION_DB11 As String = "DB 11 F509a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB11 As String = "DB 11 F512a"
    Public STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB11 As String = "DB 11 F553a"
    Public STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB11 As String = "DB 11 F558a"
    Public STR_FORMCODE_REVISION_TO_COMPLETION_DB11 As String = "DB 11 F555c"
    Public STR_FORMCODE_REVISION_TO_COMPLETION_SECTION_DB11 As String = "DB 11 F556c"
    Public STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB11 As String = "DB 11 F554a" '[182]
    Public STR_FORMCODE_FINAL_STATEMENT_DB11 As String = "DB 11 F552a"
    Public STR_FORMCODE_FINAL_STATEMENT_CONTRACTOR_DB11 As String = "DB 11 F559a"

    '******************************************************
    ' SBC16 forms
    '******************************************************

    '****** SBC 16
    Public STR_FORMCODE_INTERIM_CERTIFICATE_SBC16 As String = "SBC 16 F501a"
    ''' <summary>
    ''' SBC 16 keeps the SBC 11 numbers; the 508 slot is named ADJUSTMENT_TO_COMPLETION_DATE instead
    ''' of NOTIFICATION_OF_REVISION_OF_COMPLETION_DATE.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_SBC16 As String = "SBC 16 F502a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBC16 As String = "SBC 16 F507a"
    ''' <summary>
    ''' Same number 508 as the SBC 05 and 11 revision codes, under the new name.
    ''' </summary>
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBC16 As String = "SBC 16 F508a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBC16 As String = "SBC 16 F509a"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBC16 As String = "SBC 16 F521a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBC16 As String = "SBC 16 F512a"

    Public STR_FORMCODE_FINAL_CERTIFICATE_SBC16 As String = "SBC 16 F552a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBC16 As String = "SBC 16 F553a"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBC16 As String = "SBC 16 F558a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBC16 As String = "SBC 16 F554a"
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBC16 As String = "SBC 16 F557a"

    '****** SBCSCOT16
    Public STR_FORMCODE_INTERIM_CERTIFICATE_SBCSCOT16 As String = "SBC/SCOT 16 F801a"
    ''' <summary>
    ''' SBC/SCOT 16 keeps the 8xx numbers of the earlier SBC/SCOT groups.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_SBCSCOT16 As String = "SBC/SCOT 16 F802a"
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_SBCSCOT16 As String = "SBC/SCOT 16 F807a"
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_SBCSCOT16 As String = "SBC/SCOT 16 F808a"
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_SBCSCOT16 As String = "SBC/SCOT 16 F809a"
    Public STR_FORMCODE_CONTRACT_ADMINISTRATORS_INSTRUCTION_SBCSCOT16 As String = "SBC/SCOT 16 F821a"
    ''' <summary>
    ''' Clerk of works direction at 810, as in the earlier SBC/SCOT editions.
    ''' </summary>
    Public STR_FORMCODE_CLERK_OF_WORKS_DIRECTION_SBCSCOT16 As String = "SBC/SCOT 16 F810a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_SBCSCOT16 As String = "SBC/SCOT 16 F812a"

    Public STR_FORMCODE_FINAL_CERTIFICATE_SBCSCOT16 As String = "SBC/SCOT 16 F852a"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_SBCSCOT16 As String = "SBC/SCOT 16 F853a"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_SBCSCOT16 As String = "SBC/SCOT 16 F858a"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_SBCSCOT16 As String = "SBC/SCOT 16 F854a"
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_SBCSCOT16 As String = "SBC/SCOT 16 F857a"

    '******************************************************
    ' MW16 forms (previously called MW15 Prior to Pub)
    '******************************************************

    '****** MW
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MW16 As String = "MW 16 F507c"
    ''' <summary>
    ''' MW 16 keeps MW 11's 5xx numbers; the 555 slot that MW 11 names
    ''' NOTIFICATION_OF_AN_EXTENSION_OF_TIME is named ADJUSTMENT_TO_COMPLETION_DATE here.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MW16 As String = "MW 16 F509c"

    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MW16 As String = "MW 16 F551c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MW16 As String = "MW 16 F552c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MW16 As String = "MW 16 F553c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MW16 As String = "MW 16 F554c"
    ''' <summary>
    ''' Number 555 with suffix "c", the slot MW 11 uses for extension of time.
    ''' </summary>
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MW16 As String = "MW 16 F555c"

    '****** MWD
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWD16 As String = "MWD 16 F507c"
    ''' <summary>
    ''' MWD 16 mirrors MW 16 apart from the "MWD" prefix.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWD16 As String = "MWD 16 F509c"

    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWD16 As String = "MWD 16 F551c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWD16 As String = "MWD 16 F552c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWD16 As String = "MWD 16 F553c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWD16 As String = "MWD 16 F554c"
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWD16 As String = "MWD 16 F555c"

    '****** MWSCOT
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWSCOT16 As String = "MW/SCOT 16 F807c"
    ''' <summary>
    ''' MW/SCOT 16 keeps the 8xx numbers, with the 855 slot renamed ADJUSTMENT_TO_COMPLETION_DATE.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWSCOT16 As String = "MW/SCOT 16 F809c"

    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWSCOT16 As String = "MW/SCOT 16 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWSCOT16 As String = "MW/SCOT 16 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWSCOT16 As String = "MW/SCOT 16 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWSCOT16 As String = "MW/SCOT 16 F854c"
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWSCOT16 As String = "MW/SCOT 16 F855c"

    '****** MWDSCOT
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_MWDSCOT16 As String = "MWD/SCOT 16 F807c"
    ''' <summary>
    ''' MWD/SCOT 16 mirrors MW/SCOT 16 apart from the prefix.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_MWDSCOT16 As String = "MWD/SCOT 16 F809c"

    Public STR_FORMCODE_CERTIFICATE_FOR_PROGRESS_PAYMENT_MWDSCOT16 As String = "MWD/SCOT 16 F851c"
    Public STR_FORMCODE_FINAL_CERTIFICATE_MWDSCOT16 As String = "MWD/SCOT 16 F852c"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_MWDSCOT16 As String = "MWD/SCOT 16 F853c"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_MWDSCOT16 As String = "MWD/SCOT 16 F854c"
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_MWDSCOT16 As String = "MWD/SCOT 16 F855c"

    '****** IC16
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_IC16 As String = "IC 16 F507b"
    ''' <summary>
    ''' IC 16 keeps the IC 11 numbers; the 555 slot is renamed ADJUSTMENT_TO_COMPLETION_DATE.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_IC16 As String = "IC 16 F509b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_IC16 As String = "IC 16 F512b"
    Public STR_FORMCODE_INTERIM_CERTIFICATE_IC16 As String = "IC 16 F501b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_IC16 As String = "IC 16 F552b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_IC16 As String = "IC 16 F553b"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_IC16 As String = "IC 16 F558b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_IC16 As String = "IC 16 F554b"
    ''' <summary>
    ''' Suffix "b" at 555, replacing IC 11's extension-of-time code.
    ''' </summary>
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_IC16 As String = "IC 16 F555b"
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_IC16 As String = "IC 16 F557b"

    '****** ICD16
    Public STR_FORMCODE_CERTIFICATE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_ICD16 As String = "ICD 16 F507b"
    ''' <summary>
    ''' ICD 16 mirrors IC 16 apart from the "ICD" prefix.
    ''' </summary>
    Public STR_FORMCODE_ARCHITECTS_INSTRUCTION_ICD16 As String = "ICD 16 F509b"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_ICD16 As String = "ICD 16 F512b"
    Public STR_FORMCODE_INTERIM_CERTIFICATE_ICD16 As String = "ICD 16 F501b"
    Public STR_FORMCODE_FINAL_CERTIFICATE_ICD16 As String = "ICD 16 F552b"
    Public STR_FORMCODE_CERTIFICATE_OF_PRACTICAL_COMPLETION_ICD16 As String = "ICD 16 F553b"
    Public STR_FORMCODE_CERTIFICATE_OF_SECTION_COMPLETION_ICD16 As String = "ICD 16 F558b"
    Public STR_FORMCODE_CERTIFICATE_OF_NON_COMPLETION_ICD16 As String = "ICD 16 F554b"
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_ICD16 As String = "ICD 16 F555b"
    Public STR_FORMCODE_RECORD_OF_REIMBURSEMENT_ICD16 As String = "ICD 16 F557b"

    '****** DB16
    Public STR_FORMCODE_INTERIM_PAYMENT_DB16 As String = "DB 16 F501a"
    ''' <summary>
    ''' DB 16 keeps the DB 11 numbers for the forms it declares.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_RETENTION_DB16 As String = "DB 16 F502a"
    ''' <summary>
    ''' Named STATEMENT_OF_REIMBURSEMENT, whereas DB 05 and DB 11 call the same F557a slot
    ''' RECORD_OF_REIMBURSEMENT.
    ''' </summary>
    Public STR_FORMCODE_STATEMENT_OF_REIMBURSEMENT_DB16 As String = "DB 16 F557a"

    Public STR_FORMCODE_INSTRUCTION_DB16 As String = "DB 16 F509a"
    Public STR_FORMCODE_STATEMENT_OF_PARTIAL_POSSESSION_BY_EMPLOYER_DB16 As String = "DB 16 F512a"
    Public STR_FORMCODE_STATEMENT_OF_PRACTICAL_COMPLETION_DB16 As String = "DB 16 F553a"
    Public STR_FORMCODE_STATEMENT_OF_SECTION_COMPLETION_DB16 As String = "DB 16 F558a"
    ''' <summary>
    ''' Takes the 555 number and suffix of the DB 05 and DB 11 REVISION_TO_COMPLETION codes.
    ''' </summary>
    Public STR_FORMCODE_ADJUSTMENT_TO_COMPLETION_DATE_DB16 As String = "DB 16 F555c"
    Public STR_FORMCODE_NOTICE_OF_NON_COMPLETION_DB16 As String = "DB 16 F554a" '[182]
    Public STR_FORMCODE_FINAL_STATEMENT_DB16 As String = "DB 16 F552a"
    ''' <summary>
    ''' Named NOTICE, whereas DB 05 and DB 11 name the same F507a slot
    ''' STATEMENT_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS.
    ''' </summary>
    Public STR_FORMCODE_NOTICE_OF_COMPLETION_OF_MAKING_GOOD_DEFECTS_DB16 As String = "DB 16 F507a"

    '********* SHORT FORM NAMES FOR MULTIPURPOSE REPORTS
    Public STR_SHORT_ARCHITECT_INSTRUCTION As String = "_ArchitectsInstruction_"
    ''' <summary>
    ''' Each form token starts and ends with "_", so if tokens are searched for inside longer names,
    ''' one token does not turn up inside another. "_PracticalCompletion_" is not found in
    ''' "_PracticalCompletionNSC_", because there "Completion" is followed by "N", not "_".
    ''' </summary>
    Public STR_SHORT_CA_INSTRUCTION As String = "_CAInstruction_"
    Public STR_SHORT_INTERIM As String = "_Interim_"
    Public STR_SHORT_PROGRESS_PAYMENT As String = "_ProgressPayment_"
    Public STR_SHORT_RETENTION As String = "_Retention_"
    Public STR_SHORT_NOTIFICATION_NSC As String = "_NotificationNSC_"
    ''' <summary>
    ''' Singular "Defect", so it differs from the form titles' "Defects" spelling.
    ''' </summary>
    Public STR_SHORT_MAKE_GOOD_DEFECTS As String = "_MakeGoodDefect_"
    Public STR_SHORT_REVISION_TO_COMPLETION As String = "_RevisionToCompletionDate_"
    Public STR_SHORT_CLERK_DIRECTION As String = "_ClerkOfWorksDirection_"
    Public STR_SHORT_FAIL_TO_PROOF As String = "_FailToProofNSC_"
    Public STR_SHORT_PARTIAL_POSSESSION As String = "_Partial_"
    Public STR_SHORT_PRACTICAL_COMPLETION_NSC As String = "_PracticalCompletionNSC_"
    ''' <summary>
    ''' Distinct from the NSC token above by the trailing "_": "_PracticalCompletion_" versus
    ''' "_PracticalCompletionNSC_".
    ''' </summary>
    Public STR_SHORT_PRACTICAL_COMPLETION As String = "_PracticalCompletion_"
    Public STR_SHORT_SECTION_COMPLETION As String = "_SectionCompletion_"
    Public STR_SHORT_FAIL_TO_COMPLETE As String = "_FailToCompleteNSC_"
    Public STR_SHORT_FINAL_CERT As String = "_FinalCertificate_"
    Public STR_SHORT_FINAL_STATEMENT As String = "_FinalStatement_"
    Public STR_SHORT_NON_COMPLETION As String = "_NonCompletion_"
    ''' <summary>
    ''' Extension of time and adjusted date have separate tokens, matching the separate
    ''' EXTENSION_OF_TIME and ADJUSTMENT_TO_COMPLETION_DATE code names.
    ''' </summary>
    Public STR_SHORT_EXTENSION_OF_TIME As String = "_ExtensionTime_"
    Public STR_SHORT_ADJUSTED_DATE As String = "_AdjustedDate_"
    Public STR_SHORT_REIMBURSEMENT As String = "_Reimbursement_"
    Public STR_SHORT_CANCELLATION As String = "_Cancellation_"

    ''' <summary>
    ''' The five job report tokens have a leading "_" only, unlike the form tokens above. Removing
    ''' spaces from STR_JOB_INSTRUCTIONS_REPORT gives "JobInstructionsReport", not
    ''' "JobInstructionReport", so one cannot be derived from the other.
    ''' </summary>
    Public STR_SHORT_JOB_INSTRUCTION As String = "_JobInstructionReport" '[240]
    Public STR_SHORT_JOB_ACTIVITY As String = "_JobActivityReport" '[241]
    Public STR_SHORT_JOB_VALUATION As String = "_JobValuationReport" '[242]
    Public STR_SHORT_JOB_FINANCIAL As String = "_JobFinancialReport" '[243]
    Public STR_SHORT_JOB_COST_TRACKING As String = "_JobCostTrackingReport" '[304]

    '********* SHORT FORM NAMES FOR CONTRACT ADMIN ONLY
    Public STR_SHORT_INSTRUCTION As String = "_Instruction_"
    ''' <summary>
    ''' Contract-admin tokens, matching the generic labels and the generic "OTHER" codes.
    ''' </summary>
    Public STR_SHORT_STAGE_PAYMENT As String = "_StagePayment_"
    Public STR_SHORT_DEDUCTIONS As String = "_Deductions_"
    ''' <summary>
    ''' Thanks to its leading "_", "_Completion_" is not found inside "_PracticalCompletion_",
    ''' "_SectionCompletion_" or "_NonCompletion_", where "Completion" follows a letter instead.
    ''' </summary>
    Public STR_SHORT_COMPLETION As String = "_Completion_"

    '********* FOLDER DIRECTORY NAMES
    Public STR_DIRECTORY_CAF As String = "CAFs"

    '********* REPORT FORM NAMES
    '********* Reports folder

    '********* Instructions
    Public STR_JOB_INSTRUCTIONS_REPORT As String = "Job Instructions Report"

    '********* Valuations
    Public STR_JOB_ACTIVITY_REPORT As String = "Job Activity Report"
    ''' <summary>
    ''' Title differs from its short token "_JobValuationReport", since "and Certificates" appears
    ''' only here.
    ''' </summary>
    Public STR_JOB_VALUATION_REPORT As String = "Job Valuation and Certificates Report"
    ''' <summary>
    ''' Paired with the short token "_JobFinancialReport".
    ''' </summary>
    Public STR_JOB_FINANCIAL_REPORT As String = "Job Financial Report"

    ''' <summary>
    ''' Paired with the short token "_JobCostTrackingReport".
    ''' </summary>
    Public STR_JOB_COST_TRACKING_REPORT As String = "Job Cost Tracking Report"

    '********* DATABASE NAMES
    '********* Job Details
    Public STR_JOB_DETAILS As String = "Job Details"
    ''' <summary>
    ''' Single word "Team", with nothing from STR_JOB_DETAILS in it.
    ''' </summary>
    Public STR_JOB_TEAM As String = "Team"
    ''' <summary>
    ''' Spelled "Sub Contracts" without a hyphen, unlike STR_REPORT_NSC and the role and form titles
    ''' that use "Sub-Contract".
    ''' </summary>
    Public STR_NSC As String = "Nominated Sub Contracts"
    ''' <summary>
    ''' Same words as the start of no form title; STR_FORMNAME_SECTION_COMPLETION reads "Section
    ''' Completion", not "Sectional".
    ''' </summary>
    Public STR_SECTIONAL As String = "Sectional Completion"

    '********* TIME PERIOD NAMES
    Public STR_TIMEPERIOD_PLUR_YEARS As String = "Years"
    ''' <summary>
    ''' Plural labels listed in the order years, months, weeks, days; the singular set below uses
    ''' the same order.
    ''' </summary>
    Public STR_TIMEPERIOD_PLUR_MONTHS As String = "Months"
    Public STR_TIMEPERIOD_PLUR_WEEKS As String = "Weeks"
    Public STR_TIMEPERIOD_PLUR_DAYS As String = "Days"
    ''' <summary>
    ''' Each singular label is its plural without the final "s", e.g. "Days" and "Day".
    ''' </summary>
    Public STR_TIMEPERIOD_SING_YEAR As String = "Year"
    Public STR_TIMEPERIOD_SING_MONTH As String = "Month"
    Public STR_TIMEPERIOD_SING_WEEK As String = "Week"
    Public STR_TIMEPERIOD_SING_DAY As String = "Day"

End Module
