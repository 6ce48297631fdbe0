Imports SynoNia.frmEditTextDocument
Imports SpiceLogic.WinHTMLEditor
Imports CAFgenConsts.GeminiConsts
Imports SynoNia.CustomControlExtensions
Imports CAFgenConsts

Partial Public Class AiItem
    Inherits System.Windows.Forms.UserControl

End Class
