Partial Class frmEditRule
    Inherits System.Windows.Forms.Form

End Class
