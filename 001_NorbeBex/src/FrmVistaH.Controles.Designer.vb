Partial Class FrmVistaH
    Inherits System.Windows.Forms.Form

    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents TexBuscar As System.Windows.Forms.TextBox
    Friend WithEvents BtnBuscar As System.Windows.Forms.Button
    Friend WithEvents BtnRetornarFila As System.Windows.Forms.Button
    Friend WithEvents BtnVista As System.Windows.Forms.Button
    Friend WithEvents BtnProgramButton As System.Windows.Forms.Button
    Friend WithEvents PicEditar As System.Windows.Forms.PictureBox
    Friend WithEvents BtnUltimo As System.Windows.Forms.Button
    Friend WithEvents BtnSiguiente As System.Windows.Forms.Button
    Friend WithEvents BtnPrevio As System.Windows.Forms.Button
    Friend WithEvents BtnPrimero As System.Windows.Forms.Button
    Friend WithEvents BtnAñadir As System.Windows.Forms.Button
    Friend WithEvents BtnRetornaTexto As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnCeldaMas As System.Windows.Forms.Button
    Friend WithEvents BtnCeldaMenos As System.Windows.Forms.Button
    Friend WithEvents BtnRetornaDGV As System.Windows.Forms.Button
    Friend WithEvents PanFechas As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents PanCampos As System.Windows.Forms.Panel
    Friend WithEvents CheBuscarEnTodos As System.Windows.Forms.CheckBox
    Friend WithEvents LabCampoSel As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenCortar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenPegar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenEliminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenTotalizar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabColumna As System.Windows.Forms.Label
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents BtnCopiarPP As System.Windows.Forms.Button
    Friend WithEvents BtnExcel As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanUnMomento As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LabFecha2 As System.Windows.Forms.Label
    Friend WithEvents LabFecha1 As System.Windows.Forms.Label
End Class
