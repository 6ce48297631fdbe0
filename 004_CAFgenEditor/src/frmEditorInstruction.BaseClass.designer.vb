Partial Class frmEditorInstruction
    Inherits System.Windows.Forms.Form

End Class
