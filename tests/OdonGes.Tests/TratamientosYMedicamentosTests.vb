Imports Xunit

''' <summary>El orden de los tratamientos de una pieza, el medicamento tecleado, el tratamiento tras el aviso del ámbito, el día impreso.</summary>
Public Class TratamientosYMedicamentosTests
    ''' <summary>Un clic del ratón de verdad (xdotool) en ese punto del control, o en su centro.</summary>
    Friend Shared Sub Clic(ByVal control As Control, Optional ByVal x As Integer = -1, Optional ByVal y As Integer = -1)
        Dim p = control.PointToScreen(If(x < 0, New Point(control.Width \ 2, control.Height \ 2), New Point(x, y)))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        Esperar()
    End Sub

    ''' <summary>Un clic en la celda de esa fila y columna.</summary>
    Friend Shared Sub ClicCelda(ByVal dgv As DataGridView, ByVal fila As Integer, ByVal columna As String)
        Dim r = dgv.GetCellDisplayRectangle(dgv.Columns(columna).Index, fila, False)
        Clic(dgv, r.X + 5, r.Y + r.Height \ 2)
    End Sub

    ''' <summary>Cada "columna|texto" tecleado de verdad (xdotool) en su celda de la fila, tras un clic en ella.</summary>
    Friend Shared Sub Teclear(ByVal dgv As DataGridView, ByVal fila As Integer, ParamArray celdas() As String)
        For Each celda In celdas
            ClicCelda(dgv, fila, celda.Split("|"c)(0))
            Process.Start("xdotool", "type --delay 30 """ & celda.Split("|"c)(1) & """").WaitForExit()
            Esperar()
        Next
    End Sub

    ' Un clic en la cabecera de la fila deja ver Subir/Bajar; Subir la pone antes y el orden queda guardado.
    <Fact>
    Sub TratamientoSubidoConElRaton()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 1, 11, #1/10/2026 10:00:00#, '01;', 'CO01')")
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 1, 11, #1/11/2026 10:00:00#, '02;', 'CO02')")
        pPaciente.CP = cp
        Using f As New FrmOdon With {.c_medico = 1, .Medico = "Doctor Uno"}
            f.Show() : f.Location = Point.Empty : Esperar()
            Clic(Ctl(Of PictureBox)(f, "PicO"), 485, 170)   ' la pieza 11 sola
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Dim r = dgv.GetRowDisplayRectangle(1, False)
            Clic(dgv, 5, r.Y + r.Height \ 2)
            Dim subir = Ctl(Of Button)(f, "BtnUp")
            Assert.True(subir.Visible)
            Clic(subir)
            Assert.Equal("CO01", CStr(dgv.Rows(0).Cells("codigo").Value))   ' la lista va de la más reciente a la más antigua
        End Using
        Assert.Equal("CO01", CStr(Consulta("SELECT TOP 1 codigo FROM O_Tratamientos WHERE cp=" & cp & " ORDER BY fecha DESC")))
    End Sub

    ' Un medicamento tecleado en la lista vacía y guardado sin cambiar de fila queda guardado con sus valores.
    <Fact>
    Sub MedicamentoTecleadoYGuardadoSinCambiarDeFila()
        Preparar()
        Using f As New FrmMedicamentos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            Teclear(dgv, 0, "medicamento|PARACETAMOL 1 G", "pauta|6 h")
            Dialogos.Contestar(Resultado(DialogResult.OK))          ' el aviso con el nombre del medicamento nuevo
            Dim salvar = Ctl(Of Button)(f, "BtnSalvar")
            Clic(salvar)
        End Using
        Assert.Equal("PARACETAMOL 1 G|6 h|1|1|1", CStr(Consulta("SELECT medicamento & '|' & pauta & '|' & numEnvases & '|' & unidades & '|' & ro FROM recetas")))
    End Sub

    ' Un tratamiento nuevo guardado sin ámbito avisa; con el ámbito elegido después, se guarda.
    <Fact>
    Sub TratamientoGuardadoTrasElAvisoDelAmbito()
        Preparar()
        Using f As New FrmPlantillasTratamientos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim grupos = Ctl(Of DataGridView)(f, "DGVgrupos")
            ClicCelda(grupos, grupos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("c_grupo").Value) = "CO").Index, "Grupo")
            Dim dgv = Ctl(Of DataGridView)(f, "DGVsubGrupos")
            Dim nueva = dgv.Rows.Count - 1
            Teclear(dgv, nueva, "c_SubGrupo|CO05", "SubGrupo|OBTURACION", "importe|40", "pc|5")
            ClicCelda(dgv, 0, "SubGrupo")
            Dim salvar = Ctl(Of Button)(f, "BtnSalvarSubGrupo")
            Dialogos.Contestar(Resultado(DialogResult.OK))
            Clic(salvar)
            Assert.Equal({"OdonGes: OK"}, Dialogos.Vistos)              ' "El ámbito de aplicación del tratamiento es obligatorio."
            ClicCelda(dgv, nueva, "ambito")
            Dim ambitos = Ctl(Of ListBox)(f, "LisAmbito")
            Clic(ambitos, 5, ambitos.GetItemRectangle(ambitos.Items.IndexOf("PIEZA")).Y + 5)
            Dialogos.Contestar()
            Clic(salvar)
            Assert.Empty(Dialogos.Vistos)
        End Using
        Assert.Equal("OBTURACION|CO|PIEZA|40", CStr(Consulta("SELECT SubGrupo & '|' & C_Grupo & '|' & ambito & '|' & CLng(importe) FROM O_Tratamientos_SubGrupos WHERE C_SubGrupo='CO05'")))
    End Sub
End Class
