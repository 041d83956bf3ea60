Partial Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form

End Class
