Partial Class frmEditorJobDetails
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmdBaseDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents pnlJobDetails As System.Windows.Forms.Panel
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents cmdPickContractForm As System.Windows.Forms.ComboBox
    Friend WithEvents txtJobRef As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksShortDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdJobInProgress As System.Windows.Forms.Button
    Friend WithEvents chkRetentionBond As System.Windows.Forms.CheckBox
    Friend WithEvents rdbPeriodic As System.Windows.Forms.RadioButton
    Friend WithEvents lblPeriodic As System.Windows.Forms.Label
    Friend WithEvents rdbStaged As System.Windows.Forms.RadioButton
    Friend WithEvents lblStagePayments As System.Windows.Forms.Label
    Friend WithEvents cboContractRevision As System.Windows.Forms.ComboBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents lblWorksHeading As System.Windows.Forms.Label
    Friend WithEvents lblOptionsHeading As System.Windows.Forms.Label
    Friend WithEvents txtOutputLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtLogoLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtWorksAddr5 As System.Windows.Forms.TextBox
    Friend WithEvents ContractorRequired As System.Windows.Forms.Label
    Friend WithEvents EmployerRequired As System.Windows.Forms.Label
    Friend WithEvents OtherRequired As System.Windows.Forms.Label
    Friend WithEvents JobRefRequired As System.Windows.Forms.Label
    Friend WithEvents JobTitleRequired As System.Windows.Forms.Label
    Friend WithEvents formOfContractRequired As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlOptions As System.Windows.Forms.Panel
End Class
