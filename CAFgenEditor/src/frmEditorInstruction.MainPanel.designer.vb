Partial Class frmEditorInstruction
    Inherits System.Windows.Forms.Form

    Public WithEvents pnlMain As System.Windows.Forms.Panel
End Class
