Partial Class FrmCalendar
    Inherits System.Windows.Forms.Form

    Friend WithEvents rbDia As System.Windows.Forms.RadioButton
    Friend WithEvents rbSemana As System.Windows.Forms.RadioButton
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents PanCitar As System.Windows.Forms.Panel
    Friend WithEvents TexNombre As System.Windows.Forms.TextBox
    Friend WithEvents TexMotivoC As System.Windows.Forms.TextBox
    Friend WithEvents TexTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BtnHoraF_5_menos As System.Windows.Forms.Button
    Friend WithEvents BtnHoraF_5_mas As System.Windows.Forms.Button
    Friend WithEvents LabHoraF As System.Windows.Forms.Label
    Friend WithEvents LabHoraI As System.Windows.Forms.Label
    Friend WithEvents LabFechaCita As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarPanelCitar As System.Windows.Forms.Button
    Friend WithEvents BtnAceptarPanelCitar As System.Windows.Forms.Button
    Friend WithEvents LisGrupos As System.Windows.Forms.ListBox
    Friend WithEvents PanContenedor As System.Windows.Forms.Panel
    Friend WithEvents LabMinutos As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnHoraI_5_menos As System.Windows.Forms.Button
    Friend WithEvents BtnHoraI_5_mas As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TexNotas As System.Windows.Forms.TextBox
    Friend WithEvents LabHora As System.Windows.Forms.Label
    Friend WithEvents BtnBorrarCita As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnPegar As System.Windows.Forms.Button
    Friend WithEvents BtnCopiar As System.Windows.Forms.Button
    Friend WithEvents BtnCortar As System.Windows.Forms.Button
    Friend WithEvents BtnDiaHoy As System.Windows.Forms.Button
    Friend WithEvents BtnDiaMas As System.Windows.Forms.Button
    Friend WithEvents BtnDiaMenos As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents LabCP As System.Windows.Forms.Label
    Friend WithEvents BtnColorFondo As System.Windows.Forms.Button
    Friend WithEvents BtnVisitas As System.Windows.Forms.Button
    Friend WithEvents BtnOdontograma As System.Windows.Forms.Button
    Friend WithEvents BtnPaciente As System.Windows.Forms.Button
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents rbPersonas As System.Windows.Forms.RadioButton
    Friend WithEvents PicManoAlzada As System.Windows.Forms.PictureBox

End Class
