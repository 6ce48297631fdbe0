#Region "Option Statements..."

Option Explicit On
Option Strict On

#End Region

#Region "Imports statements"


Imports CAFgenConsts
Imports CaltaDor
Imports CAFProjectStore
Imports SynoNia.clsUtility
Imports CAFgenEditor.clsGeneral
Imports CAFgenEditor.clsMRU

#End Region

Partial Public Class frmEditorJobDetails
    Inherits System.Windows.Forms.Form

#Region "Member Variables"

#Region "Generic variables..."
#End Region


#Region "General Form Declarations."

    'A flag to indicate whether the form has been populated yet or not.
    Private m_bPopulated As Boolean = False
    'A flag for the specific case of the final payment date
    Private m_bPeriodFinalPaymentDirty As Boolean = False
    'A flag to indicate whether we are creating a new project or not
    Private m_bWeAreNew As Boolean = False
    'The location of the BLANK template
    Private m_strBlankPath As String = ""
    'The path of the template file needs checking
    Private m_bCheckForExistingPath As Boolean = False

    'Variables used to set and discover the state of our controls...
    Dim m_strCurrencySign As String = "£"
    Dim m_blnUserEmpChange As Boolean = False
    Dim m_blnUserConChange As Boolean = False

    Private _JobType As String = ""

#End Region

    Private mstrFullContractType As String = String.Empty

#End Region

#Region "CAFgen Generated Code"
    'Required by the Windows Form Designer

#End Region

#Region "Constructor"

    ''' <summary>
    ''' This attribute excludes the constructor from CLS-compliance checking, so languages that need
    ''' CLS-compliant members may not be able to call it.
    ''' </summary>
    <CLSCompliant(False)>
    Public Sub New(ByVal objPS As CAFProjectStore.ProjectStore, ByVal objProject As CaltaDor.ProjectType, ByVal blnIsDemoOrArchive As Boolean)
        InitializeComponent()
        ' InitializeCustom runs before the demo/archive flag is stored below, so anything it calls
        ' still sees m_blnIsDemoOrArchive as False. Keep this order in mind before moving code
        ' that reads the flag into InitializeCustom.
        InitializeCustom(objPS, objProject)
        m_blnIsDemoOrArchive = blnIsDemoOrArchive
    End Sub

#End Region

#Region "Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call. In that case the managed components
        ' may be released; on the finalizer path they are left alone.
        If disposing Then
            m_objProjectStore = Nothing ' a closed editor no longer answers the store's CompanyDetailsChanged
            ' components stays Nothing when the designer created no components, so it is checked
            ' before use.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call has to run on both paths so the form still releases its own window
        ' resources.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
