Imports Xunit

''' <summary>M7: la lista de psiquiatría, la cita vinculada a su paciente y la lista de espera.</summary>
Public Class M7Tests
    Private Shared Function Menu(ByVal f As Form, ByVal nombre As String) As ToolStripItem
        Return CType(f.GetType.GetProperty(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripItem)
    End Function

    ' Psiquiatría (botón de la ventana principal): la consulta nueva, guardada al cerrarla, sale en la lista al volver.
    <Fact>
    Sub LaListaDePsiquiatriaMuestraLaConsultaGuardada()
        Preparar()
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds       ' maximizada como en el escritorio: Xvfb no tiene gestor de ventanas
        ventana.mdiPaciente.CP = 1
        Menu(ventana, "ToolStripButtonPsiquiatria").PerformClick()
        Dim lista = Predeterminado(Of FrmPsiquiatria_ListaConsultas)()
        Ctl(Of Button)(lista, "BtnNueva").PerformClick()
        Esperar()
        Using consulta = ventana.MdiChildren.OfType(Of FrmPsiquiatria_Consulta).Last
            Ctl(Of TextBox)(consulta, "TexMotivo_Consulta").Text = "insomnio"
            Ctl(Of TextBox)(consulta, "TexPlan_Terapeutico").Text = "terapia semanal"
            consulta.Close()
        End Using
        Dim consultas = Ctl(Of Control)(lista, "PanFondo").Controls.OfType(Of DataGridView).ToList
        Assert.Equal("terapia semanal", CStr(Assert.Single(consultas).Rows(0).Cells("Plan_Terapeutico").Value))
        lista.Close()
    End Sub
End Class
