' Declares the public events of this form, each typed by its named delegate type, so that a form
' holding an instance can subscribe with WithEvents or AddHandler; the region groups them as
' notifications for the parent to process.
Option Explicit On
Option Infer Off
Option Strict On


Imports CAFgenConsts
Imports CaltaDor
Imports SynoNia

Partial Public Class frmEditorInstruction
    Inherits System.Windows.Forms.Form

#Region "Events Sent to Parent Form for Processing"

    ''' <summary>
    ''' RaiseEvent on any of these events does nothing when no handler is attached, so this form can
    ''' also run without a parent subscribing.
    ''' </summary>
    Public Event Dirty As DirtyEventHandler
    Public Event HighlightFormatButtons As HighlightFormatButtonsEventHandler

    Public Event SwitchToDistribution As SwitchToDistributionEventHandler

    Public Event SetFormCaption As SetFormCaptionEventHandler
    Public Event ShowCostTracking As ShowCostTrackingEventHandler
    Public Event pnlMainHeightChange As pnlMainHeightChangeEventHandler

    Public Event ScrollToBottom As ScrollToBottomEventHandler
    Public Event ScrollToTop As ScrollToTopEventHandler

    Public Event PrintPreviewContractSumOnly As PrintPreviewContractSumOnlyEventHandler
    Public Event ItemCountChanged As ItemCountChangedEventHandler

    Public Event Clean As CleanEventHandler

    Public Event SaveFormViaShortcut As SaveFormViaShortcutEventHandler
    Public Event PrintFormViaShortcut As PrintFormViaShortcutEventHandler

    Public Event ShowAIProgressBar As ShowAIProgressBarEventHandler
#End Region

End Class
