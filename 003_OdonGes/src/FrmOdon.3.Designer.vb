Partial Class FrmOdon
    Inherits System.Windows.Forms.Form

End Class
