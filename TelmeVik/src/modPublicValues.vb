' Holds the program's shared state as module-level fields: import and address book paths, main and
' editor window geometry, splitter and panel sizes, job explorer sort settings, toolbar and status
' bar visibility, assistant paths and startup flags. The module only declares these fields and
' runs no code, so every value is set and read elsewhere.
Imports CaltaDor
Module modPublicValues

    'Locations
    Friend ROOT_NAME_SPACE As String
    Friend g_strImportLocation As String
    Friend g_strQUAVOVEXAddressBookLocation As String

    'general variables
    Friend g_intWindowState As Int32
    ''' <summary>
    ''' These Int32 fields have no initialisers, so each reads 0 until something assigns it. Nothing
    ''' here keeps the width and height at or above the minimums declared below.
    ''' </summary>
    Friend g_intWindowLeft As Int32
    Friend g_intWindowTop As Int32
    Friend g_intWindowWidth As Int32
    Friend g_intWindowHeight As Int32
    Friend g_intBottomPanelHeight As Int32
    Friend g_intWindowMinWidth As Int32
    Friend g_intWindowMinHeight As Int32
    Friend g_intEditorWindowState As Int32
    Friend g_intBuilderWidth As Int32
    Friend g_intPreviousBuilderWidth As Int32
    Friend g_intBuilderReferencesHeight As Int32
    Friend g_intPreviousBuilderReferencesHeight As Int32
    Friend g_intGuidanceWidth As Int32
    Friend g_intCafPanelHeight As Int32
    Friend g_intPreviousGuidanceWidth As Int32
    Friend g_intGuidanceTopHeight As Int32
    Friend g_intPreviousGuidanceTopHeight As Int32
    Friend g_intSplitterDistance As Int32
    Friend g_intJobExplorerSortType As Int32
    Friend g_intJobExplorerSortOrder As Int32
    Friend g_intActiveJobExplorerSortType As Int32
    Friend g_intActiveJobExplorerSortOrder As Int32

    ''' <summary>
    ''' This is the only field created when the module loads; the others start as Nothing, 0 or
    ''' False. A VB Collection indexes from 1, not 0.
    ''' </summary>
    Friend g_colFileName As New Collection

    Friend g_bIsStatusBarVisible As Boolean
    Friend g_bIsToolBarVisible As Boolean
    'What type of content are we showing?
    Public g_intShowingJobsType As Int32

    Friend g_strQUAVOVEXAssistantExeLocation As String
    Friend g_strQUAVOVEXAssistantProjectsLocation As String
    Friend g_bShowingDemo As Boolean
    Friend g_blnNearlyEndOfLicenceWarningCheckbox As Boolean
    Friend g_strStartUpPage As String

End Module
