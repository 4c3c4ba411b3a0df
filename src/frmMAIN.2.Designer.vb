Partial Class frmMAIN
    Inherits System.Windows.Forms.Form

End Class
