Partial Class MDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents ImprimirEtiquetasPreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImprimirEtiquetasDePreciosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuentaCorreoElectronicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CorreoElectronicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents BtnArticulosDadosBaja As System.Windows.Forms.Button
    Friend WithEvents RegistroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnEtiquetasPrecios As System.Windows.Forms.Button
    Friend WithEvents ColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnExplotacionCliente As System.Windows.Forms.Button
    Friend WithEvents PanSelCliente As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscarCliente As System.Windows.Forms.Button
    Friend WithEvents LabId_cliente As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TexFechaFcliente As System.Windows.Forms.TextBox
    Friend WithEvents TexFechaIcliente As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptarSelCliente As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TexNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarSelCliente As System.Windows.Forms.Button
    Friend WithEvents BtnentregasAcuentaTraspasos As System.Windows.Forms.Button
    Friend WithEvents BtnListadoMov As System.Windows.Forms.Button
    Friend WithEvents BtnBuscarDocumento As System.Windows.Forms.Button
    Friend WithEvents TexNumDoc As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BtnCalendarioFechaFinalCliente As System.Windows.Forms.Button
    Friend WithEvents BtnCalendarioFechaIniCliente As System.Windows.Forms.Button
    Friend WithEvents BtnCalendarioFechaFinalPaciente As System.Windows.Forms.Button
    Friend WithEvents BtnCalendarioFechaIniPaciente As System.Windows.Forms.Button
    Friend WithEvents PanFecha As System.Windows.Forms.Panel
    Friend WithEvents LabFechaSel As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarFecha As System.Windows.Forms.Button
    Friend WithEvents BtnAceptarFecha As System.Windows.Forms.Button
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents BtnAcercaDe As System.Windows.Forms.Button
    Friend WithEvents BtnCancelarListadoFacturas As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ModuloMontoroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
