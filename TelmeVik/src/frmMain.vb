' Holds the main window's designer-created menu items, picture boxes and spelling control, along
' with form-level state: a database connection, the single editor tab child, a builder view, a
' guidance view, the active project, licence fields, progress and shield forms, and panel size
' percentages. Fields declared WithEvents let the class attach handlers with Handles clauses. The
' class also raises UpdateCheckFinished and imports SetActiveWindow from user32.dll.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Guidance menu items are declared WithEvents, so their Click handlers can be attached with
    ''' Handles clauses rather than AddHandler.
    ''' </summary>
    Friend WithEvents mnuViewGuidanceDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchSBC11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchSBC052 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchIC112 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchIC052 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchMW112 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchMW052 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchSBCSCOT112 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchSBCSCOT052 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchMWSCOT112 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchMWSCOT052 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceDB11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceDB05 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Interop wrapper from AxSPELLICANLib for an ActiveX control, hosted on the form like any
    ''' Windows Forms control.
    ''' </summary>
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl
    Friend WithEvents pbSupportIcon As System.Windows.Forms.PictureBox
    Friend WithEvents pbGuidanceIcon As System.Windows.Forms.PictureBox
    Friend WithEvents mnuViewGuidanceSearchSBC16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchIC16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchMW16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceSearchMWSCOT16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewGuidanceDB16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpShowStartUpHelpPage As System.Windows.Forms.ToolStripMenuItem
#End Region

#Region "Form Declarations"
    ''' <summary>
    ''' Class-level Dim fields are Private in Visual Basic, so these images and the other Dim fields
    ''' are visible only inside this class.
    ''' </summary>
    Dim Arrow As Drawing.Image
    Dim NoArrow As Drawing.Image
    Private m_strCurrentShortDateFormat As String
    Private thrUpdates As Threading.Thread
    'For updates
    Public Event UpdateCheckFinished As UpdateCheckFinishedEventHandler

#End Region

#Region "Global Data"
    Private m_objCAFTabDBConnection As CAFgenData.clsDatabaseConnection
    Private m_bIsSplashScreenHidden As Boolean
    'The one and only child
    Dim WithEvents m_frmEditorTab As CAFgenEditor.frmEditorTab
    Dim m_objBuilderView As CAFgenNavigator.clsBuilderView
    Dim WithEvents m_objGuidanceView As clsGuidanceView
    'The active project
    Dim m_objActiveProject As CaltaDor.ProjectType
    ''' <summary>
    ''' A single ToolTip instance can serve many controls, each with its own text.
    ''' </summary>
    Dim mTTButton As System.Windows.Forms.ToolTip
    Dim m_objLicMan As LicenceManager_dotnet.clsLicenceManager
    Dim m_bLicensed As Boolean

    Dim m_strStartPageLocation As String 'To show either the local (install) start page
    'until the DB is present, or the db web server one once it is set up.
    Dim m_bHasSetupNewDB As Boolean
    Dim m_strLicTokenName As String
    Dim m_boolIsWin98x As Boolean 'If running on win 98 or 95 etc



    ''' <summary>
    ''' Boolean fields start False and String fields start Nothing until assigned.
    ''' </summary>
    Dim m_bInsertingCAFs As Boolean
    Dim m_ActiveFormTitle As String
    Dim m_frmProgress As frmProgressBar
    Dim m_frmShield As frmShield

    Dim m_blnIsIssuerCA As Boolean  ' set when a new job is created; this will be True if, and only if, this CA is the card Issuer

    Dim m_strUpdateInfoUrl As String ' defined in strings resource

    ''' <summary>
    ''' Private Const, so this text is fixed at compile time and not visible outside the class.
    ''' </summary>
    Private Const STR_CA_STATUS As String = "Contract Administrator"
    Dim m_strSelectedJobID As String

    ''' <summary>
    ''' Panel proportions are stored as whole-number percentages, so any fractional part is lost
    ''' when assigned.
    ''' </summary>
    Dim FormsBottomPanelPercentage As Integer
    Dim FormsLeftPanelPercentage As Integer
    Dim FormsRightPanelPercentage As Integer
    Dim FormsCAFPanelPercentage As Integer
    Dim FormsGuidancePercentage As Integer
    Dim m_strFormType As String
    ''' <summary>
    ''' Integer fields start at 0 until first assigned.
    ''' </summary>
    Dim LeftOldWidth As Integer
    Dim RightOldWidth As Integer
    Dim BottomOldHeight As Integer
    Dim OldRow As Integer

#End Region

    ''' <summary>
    ''' Win32 SetActiveWindow activates a top-level window attached to the calling thread's message
    ''' queue and returns the handle of the previously active window, or IntPtr.Zero on failure.
    ''' </summary>
    Private Declare Function SetActiveWindow Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr

End Class
