Imports Xunit

''' <summary>M10 (issue 46, puntos 3 y 4): Medicina G. tras buscar el paciente.</summary>
Public Class M10Tests
    ' Medicina G. sin paciente en pantalla abre el buscador; el paciente escogido (su nombre y Intro) abre sus visitas.
    <Fact>
    Sub MedicinaGeneralTrasBuscarAbreLasVisitasDelPaciente()
        Preparar()
        Consulta("INSERT INTO paciente (nombre, hc) VALUES ('MEDINA GIL ROSA', 0)")
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds
        Predeterminado(Of FrmUDP).Left = Screen.PrimaryScreen.Bounds.Width
        Dialogos.Contestar(Sub(buscador)
                               Clic(Ctl(Of TextBox)(buscador, "TexBuscar"), 5, 5)
                               Process.Start("xdotool", "type --delay 30 MEDINA").WaitForExit()
                               Process.Start("xdotool", "key Return").WaitForExit()
                           End Sub)
        Dim boton = CType(ventana.GetType.GetProperty("ToolStripButtonMedicinaGeneral", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem)
        Clic(boton.Owner, boton.Bounds.X + boton.Width \ 2, boton.Bounds.Y + boton.Height \ 2)
        Esperar(1500)
        Dim visitas = ventana.MdiChildren.OfType(Of FrmMedicinaG_ListaConsulta).Where(Function(f) f.Visible).ToList
        Assert.Equal("MEDINA GIL ROSA", Ctl(Of Label)(visitas.Single, "LabPaciente").Text)
        visitas.Single.Close()
    End Sub
End Class
