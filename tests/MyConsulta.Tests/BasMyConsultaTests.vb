Imports System.IO
Imports Xunit

Public Class BasMyConsultaTests
    <Fact>
    Sub PrimeraEjecucionCreaLaBaseDeDatosConUnMedico()
        Dim carpeta As String = NuevaInstalacion()
        Assert.True(File.Exists(carpeta & "MyConsulta.accdb"))
        Assert.True(CInt(Consulta("SELECT COUNT(*) FROM agenda_medicos WHERE ControlUsuario")) >= 1)
    End Sub

    <Fact>
    Sub EdadEnAñosCumplidos()
        Assert.Equal("30", calculaEdad(Today.AddYears(-30)))
        Assert.Equal("29", calculaEdad(Today.AddYears(-30).AddDays(1)))
    End Sub

    <Fact>
    Sub FotosDelPacienteEnSuTabla()
        Preparar()
        Consulta("INSERT INTO imagenes (cp, nombre, tabla) VALUES (1, 'foto.jpg', 'visitasG')")
        Assert.True(verSiHayFotos(1, "visitasG"))
        Assert.False(verSiHayFotos(1, "radiologia"))
        Assert.False(verSiHayFotos(2, "visitasG"))
    End Sub

    <Fact>
    Sub VentanaDeOpcionesAñadeLaFraseElegida()
        Preparar()
        Consulta("INSERT INTO opciones_predefinidas (ventana, campo, descripcion, grupo) VALUES ('FrmPrueba', 'Motivo', 'dolor de cabeza', '')")
        Dim f As New Form With {.Name = "FrmPrueba"}
        Dim caja As New TextBox With {.Name = "TexMotivo", .Text = "Acude por "}
        f.Controls.Add(caja)
        f.Show()
        Dim opciones As Form = Nothing
        Dialogos.Contestar(Sub(o)
                               opciones = o
                               Dim dgv = Ctl(Of DataGridView)(o, "DGV")
                               dgv.CurrentCell = dgv.Rows(0).Cells("descripcion")
                               Evento(dgv, "CellMouseUp", New DataGridViewCellMouseEventArgs(dgv.CurrentCell.ColumnIndex, 0, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
                           End Sub)
        MostarVentanaOpciones(caja, "Motivo", f)
        Assert.Equal("Acude por dolor de cabeza", caja.Text)
        opciones.Dispose()      ' los diálogos cerrados no se dejan al finalizador (Mono falla ahí)
        f.Close()
    End Sub

    <Fact>
    Sub SalvarErrorAnotaFechaLugarYMensaje()
        Dim log As String = Application.StartupPath & "/Errores_MyConsulta.txt"
        File.Delete(log)
        SalvarError(New Exception("fallo de prueba"), "FrmPrueba")
        Dim linea = File.ReadAllLines(log).Last
        Assert.Matches("^\d\d-\d\d-\d{4} \d\d:\d\d:\d\d\tFrmPrueba: fallo de prueba$", linea)
    End Sub
End Class
