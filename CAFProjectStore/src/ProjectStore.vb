' Declares a Windows Forms user control that holds the OleDb commands and data adapters for the
' project database, together with the shared names of the database file, its tables, its fields
' and its contract form codes. The old field names are private, so only this class can use them
' when reading a database laid out the earlier way. The DataTable fields hold tables taken from
' the loaded dataset, so other members of the class can reach a table without querying the
' database again. Under Option Compare Binary, string comparisons made with = or Like in this file
' compare character codes, so "Forms" and "forms" are different names.
Option Compare Binary
Option Explicit On
Option Strict On
Imports CAFgenConsts.CAFCommon
Imports CAFProjectStore.ProjectsDataSet
Imports Altova.RaptureUtils.MSXMLUtils
Imports System.IO
Imports System.Data.OleDb
Imports ADOX


<CLSCompliant(True)>
Partial Public Class ProjectStore
    Inherits System.Windows.Forms.UserControl

#Region "Component declarations"

    'Required by the Windows Form Designer
    Friend WithEvents OleDbUpdateCommand1 As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these fields, and assigning a new object to a
    ''' field moves the handlers to it. The commands are declared in select/insert/update/delete
    ''' groups, but the numeric suffixes within a group differ (Select10 sits with Insert17,
    ''' Update17 and Delete17). Find a command's adapter by where the command is assigned, not by
    ''' its number.
    ''' </summary>
    Friend WithEvents OleDbDeleteCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand15 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand13 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand17 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand14 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand16 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand15 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand15 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand15 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbSelectCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand7 As System.Data.OleDb.OleDbCommand
    ''' <summary>
    ''' Shares the "FormsInProject" part of its name with FormsInProjectAdapter2 and
    ''' m_FormsInProjectTable, but nothing declared here links them to each other.
    ''' </summary>
    Friend WithEvents AIFormsInProjectAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents AiCostTracking1 As AICostTracking
    ''' <summary>
    ''' Delete18 is declared apart from this group, at the end of the region. Update the group as a
    ''' whole if the set of commands changes.
    ''' </summary>
    Friend WithEvents OleDbSelectCommand18 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbInsertCommand18 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbUpdateCommand18 As System.Data.OleDb.OleDbCommand
    Friend WithEvents FormsInProjectAdapter2 As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' The four unnumbered-role commands after FormsInProjectAdapter2 belong to no
    ''' select/insert/update/delete naming pattern. Only where they are assigned shows their role,
    ''' and the same holds for OleDbCommand5 to 8 after FormRefInProjectAdapter.
    ''' </summary>
    Friend WithEvents OleDbCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents FormRefInProjectAdapter As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbDeleteCommand18 As System.Data.OleDb.OleDbCommand
#End Region

    Public Const STR_DBPWORD As String = "DB_PASSWORD_PLACEHOLDER"
    ''' <summary>
    ''' The suffix of this file name is the same text as STR_DB_EXTENSION. If one changes and the
    ''' other does not, a name built from the extension will no longer match this title.
    ''' </summary>
    Public Const STR_DB_TITLE As String = "CAFtab.cadb"
    ''' <summary>
    ''' Has the same base name as STR_DB_TITLE but a different suffix, so the two names differ only
    ''' after the dot.
    ''' </summary>
    Public Const STR_OLD_DB_TITLE As String = "CAFtab.mdb"

    ' DB Related constants
    '   Should be only one copy of each of these.  NO-ONE else should declare an identical - implying
    '   a dependence on the field/table rather than reference to this dependencey
    '   quite apart from risk of being out of sync

    ' Run-time demo options
    Public Const STR_DEMO_JOBFILE_PREFIX As String = "QUAVOVEXDemoJob"

    '
    '
    '
    '
    '
    '

    ' Principal Designer (DB05)

    '
    ' Also used for DB05
    '

    Public Const STR_DB_EXTENSION As String = ".cadb"

    ' Language generic DB values
    '
    ' Table Names
    Public Const STR_DBTABLENAME_ADMIN As String = "Admin"
    ''' <summary>
    ''' Table names are matched exactly, including case, in any comparison made in this file.
    ''' </summary>
    Public Const STR_DBTABLENAME_USERS As String = "Users"
    Public Const STR_DBTABLENAME_ISSUER As String = "Issuer"
    Public Const STR_DBTABLENAME_PROJECTS As String = "Projects"

    ' not used any more deprecated by db version 1.9.1= 2.1.0
    Public Const STR_DBTABLENAME_CONTRACTFORMS As String = "Contract Forms"
    ' not used any more deprecated by db version 1.9.1= 2.1.0
    Public Const STR_DBTABLENAME_ROLEFORMS As String = "Role Forms"
    '
    Public Const STR_DBTABLENAME_FORMS As String = "Forms"
    ''' <summary>
    ''' When these names are built into Jet/Access SQL text, a name containing spaces, such as
    ''' "Instruction Item Types", must be enclosed in square brackets.
    ''' </summary>
    Public Const STR_DBTABLENAME_INSTRUCTIONTYPES As String = "Instruction Item Types"
    Public Const STR_DBTABLENAME_COMPANIES As String = "Companies"
    Public Const STR_DBTABLENAME_PROJECTSFORMS As String = "Projects_and_Forms"
    Public Const STR_DBTABLENAME_ARCHIVEFORMS As String = "Archive_and_Forms"

    Public Const STR_DBTABLENAME_COMPANIESROLES As String = "Companies_and_Roles"
    Public Const STR_DBTABLENAME_COMPANIESCONTACTS As String = "Companies_and_Contacts"
    Public Const STR_DBTABLENAME_CUSTOM_LOGOS As String = "Custom Logos"
    ''' <summary>
    ''' Holds "Archive", which differs from STR_DBTABLENAME_ARCHIVEFORMS ("Archive_and_Forms").
    ''' Don't take one for the other when building a join.
    ''' </summary>
    Public Const STR_DBTABLENAME_ARCHIVED_PROJECTS As String = "Archive"

    ' Table entries
    Public Const STR_DBFIELDNAME_ID As String = "ID"
    ''' <summary>
    ''' "ID" is a generic column name, so it may be used as the key column name in more than one
    ''' table.
    ''' </summary>
    Public Const STR_DBFIELDNAME_CONTENT As String = "Content"

    Public Const STR_DBISCUSTOM As String = "IsCustom"

    Public Const STR_DBFIELDNAME_JOBTITLE As String = "Job Title"
    Public Const STR_DBFIELDNAME_JOBREF As String = "Job Ref"
    ''' <summary>
    ''' The string "IsDemo" is also held by the private STR_DBFIELDNAME_DEMOCOMPANY. Renaming the
    ''' column in one table means changing only the constant that belongs to that table.
    ''' </summary>
    Public Const STR_DBFIELDNAME_ISDEMOJOB As String = "IsDemo"
    Public Const STR_DBFIELDNAME_ISCONVERTEDJOB As String = "IsConverted"
    Public Const STR_DBFIELDNAME_ISJOBINPROGRESS As String = "IsJIP"
    ''' <summary>
    ''' The current name has a space. The old name, STR_DBFIELDNAME_EDITEDDATE ("LastEdited"), has
    ''' none, so the two differ only by that space.
    ''' </summary>
    Public Const STR_DBFIELDNAME_LASTEDITED As String = "Last Edited"

    ' Timestamp Table
    Public Const STR_DBFIELDNAME_MACHINEID As String = "Machine ID"
    Public Const STR_DBFIELDNAME_RECORDID As String = "Record ID"
    Public Const STR_DBFIELDNAME_RECORDTYPE As String = "Record Type"
    ''' <summary>
    ''' The constant is named TIMESTAMP, but the column it names is "Time Last Used".
    ''' </summary>
    Public Const STR_DBFIELDNAME_TIMESTAMP As String = "Time Last Used"

    ' Settings Table
    Public Const STR_DBFIELDNAME_VERSIONNO As String = "Version Number"
    ''' <summary>
    ''' "Serial Number" and "Serial Prefix" are separate columns, so any value that combines them is
    ''' built outside the table.
    ''' </summary>
    Public Const STR_DBFIELDNAME_SERIALNO As String = "Serial Number"
    Public Const STR_DBFIELDNAME_SERIALPREFIX As String = "Serial Prefix"
    Public Const STR_DBFIELDNAME_CURRENCY As String = "Currency"
    Public Const STR_DBFIELDNAME_OUTPUT_DIRECTORY As String = "Output Directory"
    Public Const STR_DBFIELDNAME_BINARY As String = "Binary"

    ' Form Table
    Public Const STR_NODE_FORM As String = "Form"
    ''' <summary>
    ''' These are node names, not column names, yet "FormTitle", "FormRef" and "DateCreated" are
    ''' also held by the private old field names below. Changing a node name does not change the
    ''' matching field constant.
    ''' </summary>
    Public Const STR_NODE_FORM_TITLE As String = "FormTitle"
    Public Const STR_NODE_FORM_CODE As String = "FormCode"
    Public Const STR_NODE_DRAFT_NUMBER As String = "DraftNumber"
    Public Const STR_NODE_DATE_CREATED As String = "DateCreated"
    Public Const STR_NODE_SEQUENCE_NUMBER As String = "SeqNumber"
    Public Const STR_NODE_FORM_REF As String = "FormRef"
    ' Issued Form Table

    ' Old Table and Field Names for upgrade purpose
    ' Contract Table
    Private Const STR_DBFIELDNAME_CONTRACTTYPE As String = "FormOfContractType"
    ''' <summary>
    ''' Being private, these old names can be used only by code in this class.
    ''' </summary>
    Private Const STR_DBFIELDNAME_SHORTFORMCODE As String = "ShortFormCode"
    Private Const STR_DBFIELDNAME_FORMTITLE As String = "FormTitle"
    Private Const STR_DBFIELDNAME_FORMREF As String = "FormRef"
    ' Projects Table
    Private Const STR_DBFIELDNAME_PROJECTID As String = "ProjectID"

    ''' <summary>
    ''' "FormNo" is kept separate from the node name STR_NODE_SEQUENCE_NUMBER ("SeqNumber"), so
    ''' neither string follows the other.
    ''' </summary>
    Private Const STR_DBFIELDNAME_FORMNO As String = "FormNo"


    Private Const STR_DBFIELDNAME_DATECREATED As String = "DateCreated"
    ' Projects and Forms Table
    Private Const STR_DBFIELDNAME_FORMSTATUS As String = "FormStatus"
    Private Const STR_DBFIELDNAME_CONTRACTREF As String = "ContractReference"
    Private Const STR_DBFIELDNAME_WORKSNAME As String = "WorksName"
    ''' <summary>
    ''' Compare with the public STR_DBFIELDNAME_LASTEDITED: "LastEdited" here and "Last Edited"
    ''' there.
    ''' </summary>
    Private Const STR_DBFIELDNAME_EDITEDDATE As String = "LastEdited"
    ' Settings Table
    Private Const STR_DBFIELDNAME_OUTPUTDIRPROJECTS As String = "OutputDirectory"
    ''' <summary>
    ''' Grouped under the Settings table heading, yet the name reads as a flag ("IsRecallable").
    ''' Check the old schema before reusing it.
    ''' </summary>
    Private Const STR_DBFIELDNAME_RECALL As String = "IsRecallable"
    ' Projects Table
    Private Const STR_DBFIELDNAME_PROJECTTYPE As String = "ProjectType"
    Private Const STR_DBFIELDNAME_CONTRACTREV As String = "ContractVersion"

    ' Table entries
    Public Const STR_DBFIELDNAME_COMPANYNAME As String = "CompanyName"
    ''' <summary>
    ''' Only CompanyName in this block is public. The contact, issuer, demo, ID and role names stay
    ''' private to this class.
    ''' </summary>
    Private Const STR_DBFIELDNAME_CONTACTNAME As String = "ContactName"
    Private Const STR_DBFIELDNAME_ISSUER As String = "IsIssuer"
    Private Const STR_DBFIELDNAME_DEMOCOMPANY As String = "IsDemo"
    Private Const STR_DBFIELDNAME_COMPANYID As String = "CompanyID"
    Private Const STR_DBFIELDNAME_COMPANYROLE As String = "CompanyRole"

#Region "ConstantsRemovedOrRenamed"

    ''' <summary>
    ''' Each form code is a family name, a space and a year code, such as "MW 98" or "JCT 80".
    ''' Matching is exact, so the spacing must be kept.
    ''' </summary>
    Public Const STR_CONTRACTFORM_MW98 As String = "MW 98"
    Public Const STR_CONTRACTFORM_IFC98 As String = "IFC 98"
    Public Const STR_CONTRACTFORM_JCT98 As String = "JCT 98"
    Public Const STR_CONTRACTFORM_MW80 As String = "MW 80"
    Public Const STR_CONTRACTFORM_IFC84 As String = "IFC 84"
    Public Const STR_CONTRACTFORM_JCT80 As String = "JCT 80"
    Public Const STR_CONTRACTFORM_MW05 As String = "MW 05"
    Public Const STR_CONTRACTFORM_IC05 As String = "IC 05"
    Public Const STR_CONTRACTFORM_ICD05 As String = "ICD 05"
    ''' <summary>
    ''' The "/SCOT" variants put "/SCOT" between the family and the year. For example, "SBC 05"
    ''' becomes "SBC/SCOT 05".
    ''' </summary>
    Public Const STR_CONTRACTFORM_SBC05 As String = "SBC 05"
    Public Const STR_CONTRACTFORM_MWD05 As String = "MWD 05"
    Public Const STR_CONTRACTFORM_OTHER As String = "OTHER"
    Public Const STR_CONTRACTFORM_SBCSCOT05 As String = "SBC/SCOT 05"
    Public Const STR_CONTRACTFORM_MWSCOT05 As String = "MW/SCOT 05"
    Public Const STR_CONTRACTFORM_MWDSCOT05 As String = "MWD/SCOT 05"
    ' DB05 added 25-02-10
    Public Const STR_CONTRACTFORM_DB05 As String = "DB 05"
    ''' <summary>
    ''' Each 05/11 code is the matching 05 code with "/11" added. For example, "MW 05" becomes "MW
    ''' 05/11" and "SBC/SCOT 05" becomes "SBC/SCOT 05/11", so a prefix test on "MW 05" matches both.
    ''' </summary>
    Public Const STR_CONTRACTFORM_MW0511 As String = "MW 05/11"
    Public Const STR_CONTRACTFORM_IC0511 As String = "IC 05/11"
    Public Const STR_CONTRACTFORM_ICD0511 As String = "ICD 05/11"
    Public Const STR_CONTRACTFORM_SBC0511 As String = "SBC 05/11"
    Public Const STR_CONTRACTFORM_MWD0511 As String = "MWD 05/11"
    Public Const STR_CONTRACTFORM_SBCSCOT0511 As String = "SBC/SCOT 05/11"
    Public Const STR_CONTRACTFORM_MWSCOT0511 As String = "MW/SCOT 05/11"
    Public Const STR_CONTRACTFORM_MWDSCOT0511 As String = "MWD/SCOT 05/11"
    Public Const STR_CONTRACTFORM_DB0511 As String = "DB 05/11"

#End Region

#Region "Constants"
    ''' <summary>
    ''' The text ends with "rollback...", so it serves as the message shown before an upgrade is
    ''' undone.
    ''' </summary>
    Public Const STR_DATABASE_UPGRADE_FAILED As String = "Database upgrade failed - rollback..."
    ''' <summary>
    ''' These are plain key strings. Title and Description each have a paired "HTML" key, so each
    ''' has two forms kept under separate keys.
    ''' </summary>
    Public Const STR_NUMBER As String = "Number"
    Public Const STR_TYPE As String = "Type"
    Public Const STR_TITLE As String = "Title"
    Public Const STR_TITLE_HTML As String = "TitleHTML"
    Public Const STR_DESC As String = "Description"
    Public Const STR_DESC_HTML As String = "DescriptionHTML"
    ''' <summary>
    ''' "Addition" and "Omission" are the two sides that the six amount keys below split into.
    ''' </summary>
    Public Const STR_ADDITION As String = "Addition"
    Public Const STR_OMISSION As String = "Omission"

    ''' <summary>
    ''' These six keys are the two sides (Omit, Add) crossed with three stages (Estimated, Claimed,
    ''' Agreed), giving 2 × 3 = 6. A new stage needs one key for each side.
    ''' </summary>
    Public Const STR_OMIT_ESTIMATED As String = "OmitEstimated"
    Public Const STR_OMIT_CLAIMED As String = "OmitClaimed"
    Public Const STR_OMIT_AGREED As String = "OmitAgreed"
    Public Const STR_ADD_ESTIMATED As String = "AddEstimated"
    Public Const STR_ADD_CLAIMED As String = "AddClaimed"
    Public Const STR_ADD_AGREED As String = "AddAgreed"


#End Region

#Region "Form level variable declarations"
    ''' <summary>
    ''' Private, so only this class reads it. It is written in the same three-part dotted form as
    ''' the versions in the deprecation notes above, "1.9.1" and "2.1.0".
    ''' </summary>
    Private Const STR_VERSION_NUMBER As String = "2.3.0"

    ' Database
    Private m_Location As String

    ' Stash the tables from the dataset here
    Private m_ContractFormsTable As DataTable       ' Contract Form Table - deprecated 1.9.1 = 2.1.0
    ''' <summary>
    ''' Each of these fields refers to a table taken from the dataset. Until a table is assigned,
    ''' its field is Nothing, so code reading a field must run after that assignment.
    ''' </summary>
    Private m_ProjectsTable As DataTable
    Private m_CompaniesTable As DataTable
    Private m_InstructionTypesTable As DataTable
    ''' <summary>
    ''' The flagged row marks which contract's forms are in the instance. Code that filters by it
    ''' should expect at most one contract to carry the flag.
    ''' </summary>
    Private m_FormsInProjectTable As DataTable      ' All forms of all contracts in all projects.
    ' Note: the contract (one only) that has its forms in the instance
    '       is marked by row.item("FormInstanceFlag")

    Private m_FormsInProjectTableFiltered As DataTable ' All forms of contracts with instance in
    ' this project
    Private m_FormsInProjectTable2 As DataTable            ' Temp Copy 
    ''' <summary>
    ''' Holds the forms of the single instance. It is kept apart from m_FormsInProjectTableFiltered,
    ''' which covers every contract that has an instance in the project.
    ''' </summary>
    Private m_FormsInContractTable As DataTable   ' Forms in an instance - a class would be better
    ''' <summary>
    ''' Filled from the "Role Forms" data. The "Role Forms" table name is marked deprecated above,
    ''' so this field matters only for databases that still hold that table.
    ''' </summary>
    Private m_RoleFormsTable As DataTable         ' Table Read in from Database

    ''' <summary>
    ''' Named for the table in STR_DBTABLENAME_USERS.
    ''' </summary>
    Private m_UsersTable As DataTable

    ' Used on project opening and fast reference to a Form.
    Private m_FormOfContractTypes As DataTable

#End Region

    ''' <summary>
    ''' Starts False as a Boolean field, so code that depends on the address book must check this
    ''' flag before assuming it has loaded.
    ''' </summary>
    Private m_blnIsAddressBookInitialised As Boolean    ' True if an instance of the Address Book has been created and loaded results.

    ''' <summary>
    ''' A public event, so any holder of the control can subscribe with a handler of type
    ''' UpgradeDatabaseStatusReportEventHandler. Handlers run only when code in this class raises
    ''' the event.
    ''' </summary>
    Public Event UpgradeDatabaseStatusReport As UpgradeDatabaseStatusReportEventHandler

End Class
