' Collects the shared constants the application refers to by name: contract form names in four
' generations, node names, registry value names for window layout and preferences, help page and
' compiled help library names for each form, and job explorer labels. It also holds a few private
' fields of session state. Because it is a Public Module, its Public Const members can be used
' anywhere in the project without qualification. Const values are copied into the referencing code
' when it is compiled, so code in another assembly keeps the old value until it is rebuilt.
Option Strict On
Option Explicit On

Partial Public Module modPublicValues

    '''' <summary>Value 14 Final payment after the defects rectification period ends and the Architect ascertains and certifies costs incurred and expenses reasonably
    '''' </summary>
    Public Const INT_PERIOD_FINALPAYMENT_PAYMENTCERTS As Integer = 14

    ''''   <summary>User Trap error messages.
    ''''   </summary>
    Public Const STR_ERROR_INVALID_DATABASE As String = "An error has occurred.  This could be due to" _
            & " QUAVOVEX Contract Administrator attempting to open an invalid database."

    ''' <summary>The old name of the database file, renamed '*.cadb'
    ''' </summary>
    Public Const STR_OLD_DB_TITLE As String = "CAFtab.mdb"

    ''' <summary>The file extension of the database file
    ''' </summary>
    Public Const STR_DB_EXTENSION As String = ".cadb"

    ''' <summary>Name of the contract form IFC 98
    ''' </summary>
    Public Const STR_CONTRACTFORM_IFC98 As String = "IFC 98"
    '''' <summary>Name of the contract form JCT 98
    '''' </summary>
    Public Const STR_CONTRACTFORM_JCT98 As String = "JCT 98"
    ''' <summary>
    ''' Each constant is the exact form name text, including spaces and slashes. A comparison
    ''' against stored text must match it character for character; "MW 98" and "MW98" are different
    ''' strings.
    ''' </summary>
    Public Const STR_CONTRACTFORM_MW98 As String = "MW 98"
    Public Const STR_CONTRACTFORM_JCT80 As String = "JCT 80"
    Public Const STR_CONTRACTFORM_MW80 As String = "MW 80"
    Public Const STR_CONTRACTFORM_IFC84 As String = "IFC 84"
    Public Const STR_CONTRACTFORM_IC05 As String = "IC 05"
    Public Const STR_CONTRACTFORM_MW05 As String = "MW 05"
    ''' <summary>
    ''' The "/SCOT" forms are variants of their base form. The matching help library names drop both
    ''' the slash and the space, so "MW/SCOT 05" pairs with "MWSCOT05.chm", and stripping only the
    ''' space does not give a library name.
    ''' </summary>
    Public Const STR_CONTRACTFORM_MWSCOT05 As String = "MW/SCOT 05"
    Public Const STR_CONTRACTFORM_ICD05 As String = "ICD 05"
    Public Const STR_CONTRACTFORM_MWD05 As String = "MWD 05"
    Public Const STR_CONTRACTFORM_MWDSCOT05 As String = "MWD/SCOT 05"
    Public Const STR_CONTRACTFORM_SBC05 As String = "SBC 05"
    ''' <summary>
    ''' GEN07, GEN11 and GEN16 all hold "OTHER". Code that compares a form name against these three
    ''' cannot tell which generation the text came from.
    ''' </summary>
    Public Const STR_CONTRACTFORM_GEN07 As String = "OTHER"
    Public Const STR_CONTRACTFORM_SBCSCOT05 As String = "SBC/SCOT 05"
    Public Const STR_CONTRACTFORM_DB05 As String = "DB 05"
    Public Const STR_CONTRACTFORM_IC11 As String = "IC 11"

    ''' <summary>
    ''' This 11 generation repeats the 05 set one for one. Only the suffix changes, and the general
    ''' form again maps to "OTHER".
    ''' </summary>
    Public Const STR_CONTRACTFORM_MW11 As String = "MW 11"
    Public Const STR_CONTRACTFORM_MWSCOT11 As String = "MW/SCOT 11"
    Public Const STR_CONTRACTFORM_ICD11 As String = "ICD 11"
    Public Const STR_CONTRACTFORM_MWD11 As String = "MWD 11"
    Public Const STR_CONTRACTFORM_MWDSCOT11 As String = "MWD/SCOT 11"
    Public Const STR_CONTRACTFORM_SBC11 As String = "SBC 11"
    Public Const STR_CONTRACTFORM_SBCSCOT11 As String = "SBC/SCOT 11"
    Public Const STR_CONTRACTFORM_DB11 As String = "DB 11"
    Public Const STR_CONTRACTFORM_GEN11 As String = "OTHER"

    ''' <summary>
    ''' This 16 generation mirrors the 11 set exactly. A new generation would need a full matching
    ''' block here, plus its help pages and libraries further down.
    ''' </summary>
    Public Const STR_CONTRACTFORM_IC16 As String = "IC 16"
    Public Const STR_CONTRACTFORM_MW16 As String = "MW 16"
    Public Const STR_CONTRACTFORM_MWSCOT16 As String = "MW/SCOT 16"
    Public Const STR_CONTRACTFORM_ICD16 As String = "ICD 16"
    Public Const STR_CONTRACTFORM_MWD16 As String = "MWD 16"
    Public Const STR_CONTRACTFORM_MWDSCOT16 As String = "MWD/SCOT 16"
    Public Const STR_CONTRACTFORM_SBC16 As String = "SBC 16"
    Public Const STR_CONTRACTFORM_SBCSCOT16 As String = "SBC/SCOT 16"
    Public Const STR_CONTRACTFORM_DB16 As String = "DB 16"
    Public Const STR_CONTRACTFORM_GEN16 As String = "OTHER"

    Public Const STR_MAIN As String = "Main"
    Public Const STR_NODE_SEQUENCE_NUMBER As String = "SeqNumber"
    ''' <summary>
    ''' STR_NODE_DRAFT_NUMBER and STR_NODE_DRAFT_NUM hold the same text, "DraftNumber". Either
    ''' constant names the same node, so changing one without the other splits lookups that now
    ''' agree.
    ''' </summary>
    Public Const STR_NODE_DRAFT_NUMBER As String = "DraftNumber"
    Public Const STR_NODE_DATE_CREATED As String = "DateCreated"
    Public Const STR_NODE_CONTRACT_REFERENCE As String = "ContractReference"
    Public Const STR_NODE_FORM As String = "Form"
    Public Const STR_NODE_FORM_TITLE As String = "FormTitle"
    Public Const STR_NODE_FORM_CODE As String = "FormCode"
    Public Const STR_NODE_FORM_REF As String = "FormRef"
    Public Const STR_NODE_DRAFT_NUM As String = "DraftNumber"

    ''' <summary>
    ''' The two literals are joined at compile time, so the constant is one string and the line
    ''' break exists only in the source.
    ''' </summary>
    Public Const STR_GUIDANCE_HOME As String = "Home - " _
        & "Guidance and support - QUAVOVEX Contract Administrator"

    ' Registry key name to view/save the data file path
    Public Const REGNAME_DATASOURCE_PATH As String = "Datasource"
    ' Registry key name to view/save the import data folder path
    Public Const REGNAME_IMPORT_PATH As String = "Import"

    ' Registry value names.
    Public Const REGNAME_WINDOW_STATE As String = "WindowState"
    ''' <summary>
    ''' Four values hold the window position and size, alongside the window state value above.
    ''' Renaming any of them makes previously saved settings unreadable, because registry values are
    ''' looked up by name.
    ''' </summary>
    Public Const REGNAME_WINDOW_LEFT As String = "WindowLeft"
    Public Const REGNAME_WINDOW_TOP As String = "WindowTop"
    Public Const REGNAME_WINDOW_HEIGHT As String = "WindowHeight"
    Public Const REGNAME_WINDOW_WIDTH As String = "WindowWidth"
    Public Const REGNAME_WINDOW_DIAG As String = "WindowDiag"
    Public Const REGNAME_GUIDANCE_WIDTH As String = "GuidanceWidth"
    Public Const REGNAME_GUIDANCE_TOP_HEIGHT As String = "GuidanceTopHeight"
    Public Const REGNAME_BUILDER_WIDTH As String = "BuilderWidth"
    Public Const REGNAME_BUILDER_REFERENCES_HEIGHT As String = "BuilderReferencesHeight"
    Public Const REGNAME_CAF_HEIGHT As String = "CAFHeight"
    ''' <summary>
    ''' Sort type and sort order are stored as separate values, one pair for each of the two
    ''' explorers.
    ''' </summary>
    Public Const REGNAME_JOBEXPSORTTYPE As String = "JobSortType"
    Public Const REGNAME_JOBEXPLORER_SORTORDER As String = "JobSortOrder"
    Public Const REGNAME_ACTIVEJOBEXPLORER_SORTTYPE As String = "ActiveJobSortType"
    Public Const REGNAME_ACTIVEJOBEXPLORER_SORTORDER As String = "ActiveJobSortOrder"
    Public Const REGNAME_SPLITTER_DISTANCE As String = "SplitterDistance"
    Public Const REGNAME_BOTTOMPANEL_HEIGHT As String = "BottomHeight"
    Public Const REGNAME_TOOLBAR_VISIBLE As String = "ToolBarVisible"
    Public Const REGNAME_STATUSBAR_VISIBLE As String = "StatusBarVisible"
    Public Const REGNAME_SHOWINGJOBSTYPE As String = "ShowingJobsType"
    Public Const REGNAME_SHOWING_DEMOS As String = "ShowingDemos"
    Public Const REGNAME_THEME_COLOR_LIGHT As String = "ColorLight"
    Public Const REGNAME_THEME_COLOR_DARK As String = "ColorDark"
    Public Const REGNAME_EDITOR_WINDOW_STATE As String = "EditorWindowState"
    ''' <summary>
    ''' This value name contains a space, which registry value names allow. It must be matched with
    ''' the space included.
    ''' </summary>
    Public Const REGNAME_INSTALL_PATH As String = "Install Path"
    Public Const REGNAME_PROJECTS_PATH As String = "ProjectsFolder"
    Public Const REGNAME_WARNING_BOX As String = "WarningBox"
    Public Const REGNAME_PRODUCT_VERSION As String = "CurrentVersion"

    ''' <summary>
    ''' Many form topic pages below also hold "HelpHome". For those forms the topics page and the
    ''' contents page are the same page.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_CONTENTS As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_BLANK As String = "blank"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_SBC05 As String = "HelpHome"
    ''' <summary>
    ''' Page names are paths inside a help library. They are paired with a library file name from
    ''' the libraries listed further down.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_TOPICS_JCT As String = "Topics/JCTTopics"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_MW As String = "Topics/MWTopics"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_IFC As String = "Topics/IFCTopics"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_IC05 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_GEN07 As String = "Topics/GENTopics"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_SBCSCOT05 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_MWSCOT05 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_DB05 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_MW05 As String = "HelpHome"

    ''' <summary>
    ''' The editorial pages all follow the pattern "Events/&lt;name&gt;Events".
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_SBC As String = "Events/SBCEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_JCT As String = "Events/JCTEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_MW As String = "Events/MWEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_IFC As String = "Events/IFCEvents"
    ''' <summary>
    ''' The IC editorial page is the same for 05, 11 and 16, and so is the GEN page. The SCOT
    ''' variants are the only editorial pages whose names carry the generation, for example
    ''' "Events/MWSCOT11Events".
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_IC05 As String = "Events/ICEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_GEN07 As String = "Events/GENEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_SBCSCOT05 As String = "Events/SBCSCOT05Events"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_MWSCOT05 As String = "Events/MWSCOT05Events"

    ''' <summary>
    ''' These job level pages carry no form or generation in their names, so the same name is used
    ''' whatever form the job uses.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_JOBGUIDANCE As String = "JobDetails"
    Public Const STR_GUIDANCELIBPAGE_JOBGUIDANCE_EDITORIAL As String = "JobDetailsEd"
    Public Const STR_GUIDANCELIBPAGE_JOBTEAM As String = "JobTeam"
    Public Const STR_GUIDANCELIBPAGE_JOBSECTION As String = "JobSectionCompletion"

    ''' <summary>
    ''' These are compiled HTML Help (.chm) file names. Each is the form name with its spaces and
    ''' slashes removed, followed by the extension.
    ''' </summary>
    Public Const STR_GUIDANCE_LIBNAME_JCT98 As String = "JCT98.chm"
    Public Const STR_GUIDANCE_LIBNAME_IFC98 As String = "IFC98.chm"
    Public Const STR_GUIDANCE_LIBNAME_MW98 As String = "MW98.chm"
    Public Const STR_GUIDANCE_LIBNAME_SBC05 As String = "SBC05.chm"
    Public Const STR_GUIDANCE_LIBNAME_IC05 As String = "IC05.chm"
    Public Const STR_GUIDANCE_LIBNAME_MW05 As String = "MW05.chm"
    Public Const STR_GUIDANCE_LIBNAME_GEN07 As String = "GEN07.chm"
    Public Const STR_GUIDANCE_LIBNAME_SBCSCOT05 As String = "SBCSCOT05.chm"
    Public Const STR_GUIDANCE_LIBNAME_MWSCOT05 As String = "MWSCOT05.chm"
    Public Const STR_GUIDANCE_LIBNAME_DB05 As String = "DB05.chm"

    ''' <summary>
    ''' This value equals the contents page, so the topics view for this form opens the help home
    ''' page.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_TOPICS_SBC11 As String = "HelpHome"

    Public Const STR_GUIDANCELIBPAGE_TOPICS_IC11 As String = "HelpHome"

    ''' <summary>
    ''' The GEN topics page keeps the same path in every generation. Only the library file,
    ''' GEN11.chm here, tells the generations apart.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_TOPICS_GEN11 As String = "Topics/GENTopics"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_SBCSCOT11 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_MWSCOT11 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_DB11 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_MW11 As String = "HelpHome"

    ''' <summary>
    ''' Here the SCOT editorial page names change with the generation, while the IC and GEN names
    ''' are reused unchanged.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_IC11 As String = "Events/ICEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_GEN11 As String = "Events/GENEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_SBCSCOT11 As String = "Events/SBCSCOT11Events"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_MWSCOT11 As String = "Events/MWSCOT11Events"

    ''' <summary>
    ''' The 11 libraries follow the same naming rule as the 05 ones; for example, SBC/SCOT 11
    ''' becomes SBCSCOT11.chm.
    ''' </summary>
    Public Const STR_GUIDANCE_LIBNAME_SBC11 As String = "SBC11.chm"
    Public Const STR_GUIDANCE_LIBNAME_IC11 As String = "IC11.chm"
    Public Const STR_GUIDANCE_LIBNAME_MW11 As String = "MW11.chm"
    Public Const STR_GUIDANCE_LIBNAME_GEN11 As String = "GEN11.chm"
    Public Const STR_GUIDANCE_LIBNAME_SBCSCOT11 As String = "SBCSCOT11.chm"
    Public Const STR_GUIDANCE_LIBNAME_MWSCOT11 As String = "MWSCOT11.chm"
    Public Const STR_GUIDANCE_LIBNAME_DB11 As String = "DB11.chm"


    ''' <summary>
    ''' The 16 topic page values are identical to the 11 ones. Only the library file chosen for the
    ''' form decides which help content is shown.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_TOPICS_SBC16 As String = "HelpHome"

    Public Const STR_GUIDANCELIBPAGE_TOPICS_IC16 As String = "HelpHome"

    Public Const STR_GUIDANCELIBPAGE_TOPICS_GEN16 As String = "Topics/GENTopics"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_SBCSCOT16 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_MWSCOT16 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_DB16 As String = "HelpHome"
    Public Const STR_GUIDANCELIBPAGE_TOPICS_MW16 As String = "HelpHome"

    ''' <summary>
    ''' As in the 11 set, only the SCOT editorial pages carry "16" in their names.
    ''' </summary>
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_IC16 As String = "Events/ICEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_GEN16 As String = "Events/GENEvents"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_SBCSCOT16 As String = "Events/SBCSCOT16Events"
    Public Const STR_GUIDANCELIBPAGE_EDITORIAL_MWSCOT16 As String = "Events/MWSCOT16Events"

    ''' <summary>
    ''' There is one 16 library per form variant listed for that generation, each named by the same
    ''' space and slash stripping rule.
    ''' </summary>
    Public Const STR_GUIDANCE_LIBNAME_SBC16 As String = "SBC16.chm"
    Public Const STR_GUIDANCE_LIBNAME_IC16 As String = "IC16.chm"
    Public Const STR_GUIDANCE_LIBNAME_MW16 As String = "MW16.chm"
    Public Const STR_GUIDANCE_LIBNAME_GEN16 As String = "GEN16.chm"
    Public Const STR_GUIDANCE_LIBNAME_SBCSCOT16 As String = "SBCSCOT16.chm"
    Public Const STR_GUIDANCE_LIBNAME_MWSCOT16 As String = "MWSCOT16.chm"
    Public Const STR_GUIDANCE_LIBNAME_DB16 As String = "DB16.chm"

    ' Demo's
    Public Const STR_DEMO_JOBFILE_PREFIX As String = "QUAVOVEXDemoJob"

    ' Jobs Explorer labels
    Public Const STR_JOBEXPLORER_TITLE As String = "Job Explorer"
    ''' <summary>
    ''' These are the parenthesised labels for the real, demo and archived job lists, each kept
    ''' apart from the explorer title above.
    ''' </summary>
    Public Const STR_REAL_JOBS_TITLE As String = "(Real Jobs)"
    Public Const STR_DEMO_JOBS_TITLE As String = "(Demo Jobs)"
    Public Const STR_ARCHIVED_JOBS_TITLE As String = "(Archived Jobs)"

    ''' <summary>
    ''' These private fields can be reached only by code inside modPublicValues, which Partial
    ''' allows to span several source files. Until assigned, the fields hold the default values for
    ''' their types: zero for the enum, False, Nothing.
    ''' </summary>
    Private m_enServiceLevel As ServiceLevel
    Private m_bIsRecallable As Boolean
    ''' <summary>
    ''' This holds an XML node reference, which is Nothing until it is set. Code reading it must
    ''' handle Nothing.
    ''' </summary>
    Private m_objLatestForm As System.Xml.XmlNode
    ''' <summary>
    ''' Strings declared without an initialiser start as Nothing, not as empty strings. String
    ''' functions from the Visual Basic runtime treat Nothing as empty, but calling instance methods
    ''' on Nothing throws an exception.
    ''' </summary>
    Private m_strCurrencyChar As String
    Private m_strLicenceKeyString As String

    ''' <summary>
    ''' This is kept separately from the data source registry value name above. It holds the
    ''' location itself rather than the name it is stored under.
    ''' </summary>
    Private m_strDataSourceLocation As String

End Module
