' Declares the controls, events and private state of a job-details editor form whose members are
' split across partial class files. Text boxes and labels sit in three panels: works address and
' contacts, contract conditions, and current financial status. Events let a hosting window react
' to edits, saves, currency switches, contract changes and job selection. Private fields hold the
' project, the contract, a colour palette and job-kind flags for the form's logic to read. The
' InvalidFields list is only declared here, so it starts as Nothing.
#Region "IMPORTS"

Imports SynoNia.modEnumerations
Imports CAFgenConsts.modConstants
Imports CAFgenConsts.modUtilityFunctions
Imports SynoNia.modBrushes
Imports SynoNia.modGraphicsFunctions
Imports CAFgenConsts.modStrings
Imports CAFgenConsts.modRegistry
Imports SynoNia.ModWin32
Imports System.Collections.Generic
Imports CaltaDor

#End Region


Public Partial Class frmEditorJobDetails
    Inherits System.Windows.Forms.Form

#Region "Controls"

    ''' <summary>
    ''' Container for non-visual components, in the usual designer style; it stays Nothing until
    ''' assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses, and Friend scope lets
    ''' other code in the same assembly reach them.
    ''' </summary>
    Friend WithEvents pnlWorks As System.Windows.Forms.Panel
    Friend WithEvents txtWorksFaxNo As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksPhoneNo As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksAddr4 As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksPostCode As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksAddr3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksAddr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksAddr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents pnlContractConditions As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtFullRetention As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtHalfRetention As System.Windows.Forms.TextBox
    Friend WithEvents chkVATAltProv As System.Windows.Forms.CheckBox
    Friend WithEvents txtContractSum As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtVATRate As System.Windows.Forms.TextBox
    Friend WithEvents txtRateofDamages As System.Windows.Forms.TextBox
    Friend WithEvents lblDamages As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' Amounts such as lblAdditions and lblAmountCertified are labels, not text boxes, so the user
    ''' cannot type into them and only code can set their Text.
    ''' </summary>
    Friend WithEvents pnlCurrentStatus As System.Windows.Forms.Panel
    Friend WithEvents lblAdditions As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblRevisedEstimatedContractSum As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol3 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol4 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol5 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol2 As System.Windows.Forms.Label
    Friend WithEvents lblMonetarySymbol1 As System.Windows.Forms.Label
    Friend WithEvents lblOmissions As System.Windows.Forms.Label
    Friend WithEvents txtDefectsPeriod As System.Windows.Forms.TextBox
    Friend WithEvents lblAmountCertified As System.Windows.Forms.Label
    Friend WithEvents lblDefectsLiabilityEnd As System.Windows.Forms.Label
    Friend WithEvents lblExtendedCompletionDate As System.Windows.Forms.Label
    Friend WithEvents txtAdvancePayment As System.Windows.Forms.TextBox

#End Region

#Region "Events"

    ''' <summary>
    ''' Raising any of these does nothing until a listener subscribes, either with AddHandler or
    ''' through a WithEvents reference to this form. The delegate type named after each event fixes
    ''' its handler signature.
    ''' </summary>
    Public Event WindowStateChanged As WindowStateChangedEventHandler

    Public Event RefreshBuilder As RefreshBuilderEventHandler
    Public Event Dirty As DirtyEventHandler
    Public Event JobTeamChangedEvent As JobTeamChangedEventEventHandler
    Public Event ToggleNSCs As ToggleNSCsEventHandler
    Public Event EditCompany As EditCompanyEventHandler
    Public Event SaveMe As SaveMeEventHandler
    Public Event FilterCAF As FilterCAFEventHandler
    Public Event CurrencyChanged As CurrencyChangedEventHandler
    Public Event ContractChanged As ContractChangedEventHandler
    Public Event SetActiveJob As SetActiveJobEventHandler

#End Region

#Region "Properties"

    ''' <summary>
    ''' The project and contract the form edits are both Nothing until assigned, so any code that
    ''' reads them needs them set first.
    ''' </summary>
    Private m_objProject As CaltaDor.ProjectType
    Private m_objContract As CaltaDor.ContractType
    Private m_objCP As SynoNia.ColourPalette
    ''' <summary>
    ''' These capability flags default to False, so the sectional and NSC options stay off unless
    ''' code sets them.
    ''' </summary>
    Private m_bCanHaveSectional As Boolean
    Private m_bCanHaveNSC As Boolean
    Private m_frmNew As frmJobInProgress
    Private m_bPrevPeriodFinalPaymentForPaymentCertsWarningNeeded As Integer
    ''' <summary>
    ''' This flag is kept apart from the dummy and archived flags below, and like them it starts as
    ''' False.
    ''' </summary>
    Private m_blnIsDemoOrArchive As Boolean

    Private _IsDummyJob As Boolean
    Private _IsArchivedJob As Boolean
    Private _IsConvertedJob As Boolean
    Private _IsJobInProgress As Boolean
    ''' <summary>
    ''' Holds the controls that failed validation. It is declared without New, so it is Nothing and
    ''' must be created before anything is added.
    ''' </summary>
    Private InvalidFields As System.Collections.Generic.List(Of System.Windows.Forms.Control)

#End Region

End Class
