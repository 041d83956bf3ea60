Partial Class FrmPsiquiatria_Consulta
    Inherits System.Windows.Forms.Form

    Friend WithEvents DTPfechaC As System.Windows.Forms.DateTimePicker
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar
    Friend WithEvents LabPaciente As System.Windows.Forms.Label
    Friend WithEvents LabAlertas As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanTratamiento As System.Windows.Forms.Panel
    Friend WithEvents TexTratamiento_Farmacologico As System.Windows.Forms.TextBox
    Friend WithEvents LabTratamiento As System.Windows.Forms.Label
    Friend WithEvents BtnRecetas As System.Windows.Forms.Button
    Friend WithEvents BtnHoyTratamiento As System.Windows.Forms.Button
    Friend WithEvents BtnListaTratamiento As System.Windows.Forms.Button
    Friend WithEvents PanMotivo_Consulta As System.Windows.Forms.Panel
    Friend WithEvents LabMotivo_Consulta As System.Windows.Forms.Label
    Friend WithEvents TexMotivo_Consulta As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaMotivo_Consulta As System.Windows.Forms.Button
    Friend WithEvents BtnHoyMotivo_Consulta As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliarMotivo_Consulta As System.Windows.Forms.Button
    Friend WithEvents PanDiagnostico As System.Windows.Forms.Panel
    Friend WithEvents TexDiagnostico As System.Windows.Forms.TextBox
    Friend WithEvents LabDiagnostico As System.Windows.Forms.Label
    Friend WithEvents BtnListaDiagnostico As System.Windows.Forms.Button
    Friend WithEvents BtnHoyDiagnostico As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliaDiagnostico As System.Windows.Forms.Button
    Friend WithEvents BtnFotosDoble As System.Windows.Forms.Button
    Friend WithEvents BtnFotos As System.Windows.Forms.Button
    Friend WithEvents PanExploracion As System.Windows.Forms.Panel
    Friend WithEvents BtnHoyExploracion As System.Windows.Forms.Button
    Friend WithEvents TexExploracion_PsicoPatologica As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaExploracion As System.Windows.Forms.Button
    Friend WithEvents BtnApliarExploracion As System.Windows.Forms.Button
    Friend WithEvents LabExploracion As System.Windows.Forms.Label
    Friend WithEvents PanPruebas_Complementarias As System.Windows.Forms.Panel
    Friend WithEvents BtnHoyPruebas_Complementarias As System.Windows.Forms.Button
    Friend WithEvents TexPruebas_Complementarias As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaPruebas_Complementarias As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliarPruebas_Complementarias As System.Windows.Forms.Button
    Friend WithEvents LabPruebas_Complementarias As System.Windows.Forms.Label
    Friend WithEvents PanJuicio_clinico As System.Windows.Forms.Panel
    Friend WithEvents BtnHoyJuicio_clinico As System.Windows.Forms.Button
    Friend WithEvents TexJuicio_clinico As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaJuicio_clinico As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliarJuicio_clinico As System.Windows.Forms.Button
    Friend WithEvents LabJuicio_clinico As System.Windows.Forms.Label
    Friend WithEvents PanPlan_Terapeutico As System.Windows.Forms.Panel
    Friend WithEvents BtnHoyPlan_Terapeutico As System.Windows.Forms.Button
    Friend WithEvents TexPlan_Terapeutico As System.Windows.Forms.TextBox
    Friend WithEvents BtnListaPlan_Terapeutico As System.Windows.Forms.Button
    Friend WithEvents BtnAmpliarPlan_Terapeutico As System.Windows.Forms.Button
    Friend WithEvents LabPlan_Terapeutico As System.Windows.Forms.Label

End Class
