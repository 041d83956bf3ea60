Partial Class MDI
    Inherits System.Windows.Forms.Form

    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuHerramientas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents BtnDocumentos As System.Windows.Forms.Button
    Friend WithEvents BtnClientes As System.Windows.Forms.Button
    Friend WithEvents BtnProveedores As System.Windows.Forms.Button
    Friend WithEvents MenClientes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenProveedores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenCompras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenAlmacen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenConfiguracion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnAlmacen As System.Windows.Forms.Button
    Friend WithEvents MenExplotacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenMovimientos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnAcceso As System.Windows.Forms.Button
    Friend WithEvents PDtickets As System.Drawing.Printing.PrintDocument
    Friend WithEvents MenArticulosBajoMinimo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenFacturacion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacturadoPorAñoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenFacturadoPorAñoOperarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenFacturadoPorAñoTotal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenFacturadoPorMesOperario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PorOperariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenFacturadoMesTotal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenDiarioCorto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanTipoDoc As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarTipoDoc As System.Windows.Forms.Button
    Friend WithEvents BtnTipoGas As System.Windows.Forms.Button
    Friend WithEvents BtnTipoCom As System.Windows.Forms.Button
    Friend WithEvents BtnTipoPre As System.Windows.Forms.Button
    Friend WithEvents BtnTipoFac As System.Windows.Forms.Button
    Friend WithEvents MenBancosYcajas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FacturadoPorDiaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenFacturadoDiaPorOprarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenFacturadoDiaTotal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnCerrarCaja As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MenArticulosBaja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenDePagosRealizados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeCobrosRealizadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
