Partial Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

End Class
