Public Module modPublicValues

#Region "Public constants..."

    ''' <summary>
    ''' The data store password.
    ''' </summary>
    Public Const STR_DBPWORD As String = "<DB_PASSWORD>"

    ''' <summary>
    ''' The title of the DB
    ''' </summary>
    Public Const STR_DB_TITLE As String = "CAFtab.cadb"

    ''' <summary>
    ''' The file name BrowseToOldDatasource looks for. That function writes the name literally,
    ''' so changing it here alone does not change the search.
    ''' </summary>
    Public Const STR_OLD_DB_TITLE As String = "CAFtab.mdb"

    ''' <summary>
    ''' The file extension for the data store
    ''' </summary>
    Public Const STR_DB_EXTENSION As String = ".cadb"

    Public Const STR_DBTABLENAME_ADMIN As String = "Admin"

    ''' <summary>
    ''' Each row of this table is one record lock. modDatabase names [Users] literally in its
    ''' queries rather than using this constant.
    ''' </summary>
    Public Const STR_DBTABLENAME_USERS As String = "Users"

    Public Const STR_DBTABLENAME_ISSUER As String = "Issuer"

    Public Const STR_DBTABLENAME_PROJECTS As String = "Projects"

    ''' <summary>
    ''' The forms the user chooses to use in this project for each contract.
    ''' </summary>
    ''' <remarks>There may be more than one form for the contents of each box,
    ''' but notice how it doesn't include the actual instructions.</remarks>
    Public Const STR_DBTABLENAME_CONTRACTFORMS As String = "Contract Forms"

    Public Const STR_DBTABLENAME_ROLEFORMS As String = "Role Forms"

    ''' <summary>
    ''' All possible forms
    ''' </summary>
    Public Const STR_DBTABLENAME_FORMS As String = "Forms"

    ''' <summary>
    ''' SetInstructionItemInDB names this table literally, so a rename has to be made there as
    ''' well.
    ''' </summary>
    Public Const STR_DBTABLENAME_INSTRUCTIONTYPES As String = "Instruction Item Types"

    ''' <summary>
    ''' GetAllCompaniesFromDBAsNBSVCard names this table literally.
    ''' </summary>
    Public Const STR_DBTABLENAME_COMPANIES As String = "Companies"

    Public Const STR_DBTABLENAME_ARCHIVED_PROJECTS As String = "Archive"

#Region "Table Fieldnames"

    ''' <summary>
    ''' "ID"
    ''' </summary>
    Public Const STR_DBFIELDNAME_ID As String = "ID"

    ''' <summary>
    ''' "Content"
    ''' </summary>
    Public Const STR_DBFIELDNAME_CONTENT As String = "Content"

    ''' <summary>
    ''' The ADODB field for the job title
    ''' </summary>
    Public Const STR_DBFIELDNAME_JOBTITLE As String = "Job Title"

    ''' <summary>
    ''' The ADODB field for the job reference
    ''' </summary>
    Public Const STR_DBFIELDNAME_JOBREF As String = "Job Ref"

    ''' <summary>
    ''' The ADODB field for the demo project flag.
    ''' </summary>
    Public Const STR_DBFIELDNAME_ISDEMOJOB As String = "IsDemo"

    ''' <summary>
    ''' The ADODB field for the converted project flag.
    ''' </summary>
    Public Const STR_DBFIELDNAME_ISCONVERTEDJOB As String = "IsConverted"

    ''' <summary>
    ''' The ADODB field for the Job In Progress flag.
    ''' </summary>
    Public Const STR_DBFIELDNAME_ISJOBINPROGRESS As String = "IsJIP"

    ''' <summary>
    ''' The ADODB field for the time the project or company was last edited on this machine.
    ''' </summary>
    Public Const STR_DBFIELDNAME_LASTEDITED As String = "Last Edited"

    ''' <summary>
    ''' The ADODB field for the form of contract.
    ''' </summary>
    Public Const STR_DBFIELDNAME_FORMOFCONTRACT As String = "Form of Contract"

    ''' <summary>
    ''' The ADODB field for a border's form of contract index.
    ''' </summary>
    Public Const STR_DBFIELDNAME_CONTRACTID As String = "ContractID"

    ''' <summary>
    ''' "Machine ID"
    ''' </summary>
    Public Const STR_DBFIELDNAME_MACHINEID As String = "Machine ID"

    ''' <summary>
    ''' "Record ID"
    ''' </summary>
    Public Const STR_DBFIELDNAME_RECORDID As String = "Record ID"

    ''' <summary>
    ''' "Record Type"
    ''' </summary>
    Public Const STR_DBFIELDNAME_RECORDTYPE As String = "Record Type"

    ''' <summary>
    ''' "Time Last Used"
    ''' </summary>
    Public Const STR_DBFIELDNAME_TIMESTAMP As String = "Time Last Used"

    ''' <summary>
    ''' "Version Number"
    ''' </summary>
    Public Const STR_DBFIELDNAME_VERSIONNO As String = "Version Number"

    ''' <summary>
    ''' A string version of the serial part of a job or doc ref.
    ''' </summary>
    Public Const STR_DBFIELDNAME_SERIALNO As String = "Serial Number"

    ''' <summary>
    ''' The prefix for the serial number part of a project or document reference
    ''' </summary>
    Public Const STR_DBFIELDNAME_SERIALPREFIX As String = "Serial Prefix"

#End Region

#End Region

End Module
