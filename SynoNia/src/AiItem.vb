' A Windows Forms user control that shows one item of the AI tree, with a type combo box, number,
' title and body editors, and omit and add panels. Its fields hold the designer-created controls,
' and its events let a hosting form react to focus changes, dirty state, resizing, estimates,
' printing and saving. Private state tracks the mouse position, the HTML elements being edited,
' and the issued and dirty flags.
Option Explicit On
Imports CAFgenConsts.Consts.Enums

''' <summary>
''' A single Add, Omit or Instruction, including both Title and Body. A single item in the AI tree.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.CLSCompliant(False)> _
Partial Public Class AiItem
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlOmitBackdrop As System.Windows.Forms.Panel
    Friend WithEvents pnlAddBackdrop As System.Windows.Forms.Panel
    Friend WithEvents pnlNumber As System.Windows.Forms.Panel
    Friend WithEvents rtfNumber As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlColour As System.Windows.Forms.Panel
    Friend WithEvents pnlAIItem As System.Windows.Forms.Panel
    ''' <summary>
    ''' Title and body use the HTML editor, while the number, omit and add text use plain
    ''' RichTextBox controls.
    ''' </summary>
    Friend WithEvents rtfBody As SpiceLogic.WinHTMLEditor.HTMLEditor
    Friend WithEvents rtfTitle As SpiceLogic.WinHTMLEditor.HTMLEditor
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlOmitBack As System.Windows.Forms.Panel
    Friend WithEvents rtfOmit As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlLineOmit As System.Windows.Forms.Panel
    Friend WithEvents pnlAddBack As System.Windows.Forms.Panel
    Friend WithEvents rtfAdd As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlLineAdd As System.Windows.Forms.Panel
    Friend WithEvents AxSpellicanCtrl1 As AxSPELLICANLib.AxSpellicanCtrl
    Friend WithEvents CustomPanel1 As CustomPanel
    Friend WithEvents CustomPanel2 As CustomPanel
    Friend WithEvents CustomPanel3 As CustomPanel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can touch these controls
    ''' directly.
    ''' </summary>
    Friend WithEvents tmrPopulate As System.Windows.Forms.Timer

    ''' <summary>
    ''' Visual Basic allows only this class to raise these events, so a host can only subscribe to
    ''' them.
    ''' </summary>
    Public Event LostFocusOnOmit As LostFocusOnOmitEventHandler
    Public Event LostFocusOnAdd As LostFocusOnAddEventHandler
    Public Event EstimateRequired As EstimateRequiredEventHandler
    Public Event ShowInstructionTypeList As ShowInstructionTypeListEventHandler
    Public Event Dirty As DirtyEventHandler
    Public Event Activated As ActivatedEventHandler
    Public Event ResizeItemsPanel As ResizeItemsPanelEventHandler
    Public Event FilterBullets As FilterBulletsEventHandler
    Public Event HighlightFormatButtons As HighlightFormatButtonsEventHandler
    Public Event ThingResized As ThingResizedEventHandler
    Public Event PrintPreviewContractSumOnly As PrintPreviewContractSumOnlyEventHandler
    Public Event MakeClean As MakeCleanEventHandler
    Public Event SaveForm As SaveFormEventHandler
    Public Event PrintForm As PrintFormEventHandler

#Region " Variables "
    Private m_intMouseY As Integer   ' for working out splitter movement
    ''' <summary>
    ''' These fields cache an HtmlDocument and elements inside it, and stay Nothing until they are
    ''' assigned.
    ''' </summary>
    Private m_document As System.Windows.Forms.HtmlDocument
    Private m_body As System.Windows.Forms.HtmlElement
    Private m_spnTitle As System.Windows.Forms.HtmlElement
    Private m_divDescription As System.Windows.Forms.HtmlElement
    ''' <summary>
    ''' Both flags start False, as Boolean fields default to that.
    ''' </summary>
    Private m_blnIsIssued As Boolean
    Private m_blnIsDirty As Boolean

    Const STR_NONE As String = "None"

#End Region

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When the finalizer calls this method, disposing is False, so the container is not
        ' touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path and releases the control and its child controls.
        MyBase.Dispose(disposing)
    End Sub
End Class
