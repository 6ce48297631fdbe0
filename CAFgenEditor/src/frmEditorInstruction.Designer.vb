<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.CLSCompliant(False)> _
Partial Class frmEditorInstruction
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlTopCentre As System.Windows.Forms.Panel
    Friend WithEvents lblContractDate As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblWorksAdd As System.Windows.Forms.Label
    Friend WithEvents lblWorks As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblContractorAdd As System.Windows.Forms.Label
    Friend WithEvents lblContractor As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblEmployerAdd As System.Windows.Forms.Label
    Friend WithEvents lblEmployer As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblIssuedByAdd As System.Windows.Forms.Label
    Friend WithEvents lblIssuedBy As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlTopRight As System.Windows.Forms.Panel
    Friend WithEvents lblDraftNo As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblDraft As System.Windows.Forms.Label
    Friend WithEvents lblIssueDate As System.Windows.Forms.Label
    Friend WithEvents lblInstruction As System.Windows.Forms.Label
    Friend WithEvents lblJobRef As System.Windows.Forms.Label
    Friend WithEvents lblIssueOrDraft As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFormHeading As System.Windows.Forms.Label
    Friend WithEvents pnlTopLeft As System.Windows.Forms.Panel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents pnlTerms As System.Windows.Forms.Panel
    Friend WithEvents lblTerms As System.Windows.Forms.Label
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlSum As System.Windows.Forms.Panel
    Friend WithEvents pnlSubSum As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblLine1 As System.Windows.Forms.Label
    Friend WithEvents txtFldAdjusted As System.Windows.Forms.TextBox
    Friend WithEvents txtFldThisIns As System.Windows.Forms.TextBox
    Friend WithEvents txtFldSubTotal As System.Windows.Forms.TextBox
    Friend WithEvents txtFldPreviousIns As System.Windows.Forms.TextBox
    Friend WithEvents txtFldContractSum As System.Windows.Forms.TextBox
    Friend WithEvents txtContractSum As System.Windows.Forms.Label
    Friend WithEvents txtAdjustedTotal As System.Windows.Forms.Label
    Friend WithEvents txtPreviousIns As System.Windows.Forms.Label
    Friend WithEvents txtThisIns As System.Windows.Forms.Label
    Friend WithEvents txtSubTotal As System.Windows.Forms.Label
    Friend WithEvents pnlMiddle As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlMiddleTop As System.Windows.Forms.Panel
    Friend WithEvents pnlOmitAdd As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblOmit As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblAdd As System.Windows.Forms.Label
    Friend WithEvents pnlItems As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlApproxCosts As System.Windows.Forms.Panel
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblApproxCosts As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents pnlSubtotal As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblSubtotal As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pnlTotalOmit As System.Windows.Forms.Panel
    Friend WithEvents txtFldTotalOmit As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pnlTotalAdd As System.Windows.Forms.Panel
    Friend WithEvents txtFldTotalAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents cmbCosts As System.Windows.Forms.ComboBox
    Friend WithEvents pnlDistribution As System.Windows.Forms.Panel
    Friend WithEvents chkEmpty2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkClerk As System.Windows.Forms.CheckBox
    Friend WithEvents chkSurveyor As System.Windows.Forms.CheckBox
    Friend WithEvents chkContractor As System.Windows.Forms.CheckBox
    Friend WithEvents chkFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmpty1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkConsultant As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubContractors As System.Windows.Forms.CheckBox
    Friend WithEvents chkOthers As System.Windows.Forms.CheckBox
    Friend WithEvents chkSupervisor As System.Windows.Forms.CheckBox
    Friend WithEvents chkEngineer As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployer As System.Windows.Forms.CheckBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents chkEmpty3 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlFoot As System.Windows.Forms.Panel
    Friend WithEvents txtFooterNote As System.Windows.Forms.Label
    Friend WithEvents txtRiba As System.Windows.Forms.Label
    Friend WithEvents picCrest As System.Windows.Forms.PictureBox
    Friend WithEvents pbxAddItem As System.Windows.Forms.PictureBox
    Friend WithEvents pbxDeleteItem As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label23 As System.Windows.Forms.Label

    Private m_clsData As clsCAFgenData
    Private m_colAIItem As Microsoft.VisualBasic.Collection
    Private m_strIssuedByName As String
    Private m_strIssuedByAdd As String
    Private m_strEmployerName As String
    Private m_strEmployerAdd As String
    Private m_strContractorName As String
    Private m_strContractorAdd As String
    Private m_strWorksName As String
    Private m_strWorksAdd As String
    Private m_strContractDate As String
    Private m_strOriginalText() As String
    Private m_blnSchedule2 As Boolean
    Private m_objCurrentActivatedAI As SynoNia.AiItem
    Private m_enuFormType As CAFgenConsts.modPublicValues.FormType
    Private m_objCP As SynoNia.ColourPalette
    Private m_objContract As CaltaDor.ContractType
    Private blnUsingProgressBar As Boolean
    Private m_blnFirstCall As Boolean
    Private intTotalAIItems As Integer
    Private m_objItem As SynoNia.AiItem
    Private RelFinished As Boolean
End Class
