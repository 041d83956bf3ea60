Partial Class FrmTPV
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents TexCB As System.Windows.Forms.TextBox
    Friend WithEvents LabTotalConIgic As System.Windows.Forms.Label
    Friend WithEvents LabCB As System.Windows.Forms.Label
    Friend WithEvents PanDetalles As System.Windows.Forms.Panel
    Friend WithEvents TexDetalle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Friend WithEvents PicBorrar As System.Windows.Forms.PictureBox
    Friend WithEvents LisCliPro As System.Windows.Forms.ListBox
    Friend WithEvents PDticket As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents LabTotalDto As System.Windows.Forms.Label
    Friend WithEvents LabTotalIgic As System.Windows.Forms.Label
    Friend WithEvents LabTotalSinIgic As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabIGICdescripcion As System.Windows.Forms.Label
    Friend WithEvents LabBaseImpDescripcion As System.Windows.Forms.Label
    Friend WithEvents BtnAceptarDetalles As System.Windows.Forms.Button
    Friend WithEvents BtnCobroPago As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirDocumento As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirTicket As System.Windows.Forms.Button
    Friend WithEvents TexNombreExtra As System.Windows.Forms.TextBox
    Friend WithEvents TimerPreparaBotones As System.Windows.Forms.Timer
    Friend WithEvents LabTipoDoc As System.Windows.Forms.Label
    Friend WithEvents PicLineas As System.Windows.Forms.PictureBox
    Friend WithEvents PicLineasAzul As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCancelarDetalles As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirRecibo As System.Windows.Forms.Button
    Friend WithEvents LisOperarios As System.Windows.Forms.ListBox
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabOtrosPendientes As System.Windows.Forms.Label
    Friend WithEvents PanLinks As System.Windows.Forms.Panel
    Friend WithEvents LabBorrarFilas As System.Windows.Forms.Label
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents PanFecha As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarFecha As System.Windows.Forms.Button
    Friend WithEvents BtnAceptarFecha As System.Windows.Forms.Button
    Friend WithEvents LabFechaSel As System.Windows.Forms.Label
    Friend WithEvents LabFecha As System.Windows.Forms.Label
    Friend WithEvents LabNumDoc As System.Windows.Forms.Label
    Friend WithEvents LabFactura As System.Windows.Forms.Label
    Friend WithEvents LabOperario As System.Windows.Forms.Label
    Friend WithEvents LabAsociados As System.Windows.Forms.Label
    Friend WithEvents PanAsociados As System.Windows.Forms.Panel
    Friend WithEvents BtnAsociar As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TexAsociado As System.Windows.Forms.TextBox
End Class
