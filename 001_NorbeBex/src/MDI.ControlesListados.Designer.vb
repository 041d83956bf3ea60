Partial Class MDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents TexFechaFpaciente As System.Windows.Forms.TextBox
    Friend WithEvents TexFechaIpaciente As System.Windows.Forms.TextBox
    Friend WithEvents BtnAceptarPaciente As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarPaciente As System.Windows.Forms.Button
    Friend WithEvents PanExplotacion As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarExplotacion As System.Windows.Forms.Button
    Friend WithEvents BtnPaciente As System.Windows.Forms.Button
    Friend WithEvents BtnExplotacion As System.Windows.Forms.Button
    Friend WithEvents BtnMedicos As System.Windows.Forms.Button
    Friend WithEvents PanMedicos As System.Windows.Forms.Panel
    Friend WithEvents BtncancelarMedicos As System.Windows.Forms.Button
    Friend WithEvents BtnMedicoTodos As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MenComprasGatosPendientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenClientesDadosDeBaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnEntregaAcuentaTodas As System.Windows.Forms.Button
    Friend WithEvents BtnEntregaAcuenta As System.Windows.Forms.Button
    Friend WithEvents BtnCierresCaja As System.Windows.Forms.Button
    Friend WithEvents BtnListados As System.Windows.Forms.Button
    Friend WithEvents PanListados As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarListado As System.Windows.Forms.Button
    Friend WithEvents BtnListadoCierres As System.Windows.Forms.Button
    Friend WithEvents MenMedicos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanListadoFacturas As System.Windows.Forms.Panel
    Friend WithEvents BtnListadoFacNumeradas As System.Windows.Forms.Button
    Friend WithEvents BtnListadoFacNoNumeradas As System.Windows.Forms.Button
    Friend WithEvents BtnListadoFacTodas As System.Windows.Forms.Button
    Friend WithEvents BtnListadoFacturas As System.Windows.Forms.Button
    Friend WithEvents BtnFac347 As System.Windows.Forms.Button
    Friend WithEvents ActivarTodasLasFormasDeCobroATodosLosUsuariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnConfiguración As System.Windows.Forms.Button
    Friend WithEvents PanConfiguracion As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarConfiguracion As System.Windows.Forms.Button
    Friend WithEvents BtnEliminarDocumento As System.Windows.Forms.Button
    Friend WithEvents BtnConfiguracionVertical As System.Windows.Forms.Button
    Friend WithEvents BtnConfiguracionHorizontal As System.Windows.Forms.Button
    Friend WithEvents BtnOperarios As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents BtnTipoAlbTodos As System.Windows.Forms.Button
    Friend WithEvents BtnTipoAlb As System.Windows.Forms.Button
    Friend WithEvents LisDocumentos As System.Windows.Forms.ListBox
    Friend WithEvents LabPP As System.Windows.Forms.Label

End Class
