Imports Xunit

''' <summary>O9: el orden de los tratamientos de una pieza, el medicamento tecleado, el tratamiento tras el aviso del ámbito, el día impreso.</summary>
Public Class O9Tests
    ''' <summary>Un clic del ratón de verdad (xdotool) en ese punto del control.</summary>
    Private Shared Sub Clic(ByVal control As Control, ByVal x As Integer, ByVal y As Integer)
        Dim p = control.PointToScreen(New Point(x, y))
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        Esperar()
    End Sub

    ''' <summary>Teclas de verdad (xdotool): un texto, o "key" y sus nombres (Tab, Return…).</summary>
    Private Shared Sub Teclas(ByVal argumentos As String)
        Process.Start("xdotool", argumentos).WaitForExit()
        Esperar()
    End Sub

    ' O9.1: un clic en la cabecera de la fila deja ver Subir/Bajar; Subir la pone antes y el orden queda guardado.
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
            Clic(subir, subir.Width \ 2, subir.Height \ 2)
            Assert.Equal("CO01", CStr(dgv.Rows(0).Cells("codigo").Value))   ' la lista va de la más reciente a la más antigua
        End Using
        Assert.Equal("CO01", CStr(Consulta("SELECT TOP 1 codigo FROM O_Tratamientos WHERE cp=" & cp & " ORDER BY fecha DESC")))
    End Sub
    ' O9.2: un medicamento tecleado en la lista vacía y guardado sin cambiar de fila queda guardado con sus valores.
    <Fact>
    Sub MedicamentoTecleadoYGuardadoSinCambiarDeFila()
        Preparar()
        Using f As New FrmMedicamentos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim dgv = Ctl(Of DataGridView)(f, "DGV")
            For Each celda In {"medicamento|PARACETAMOL 1 G", "pauta|6 h"}
                Dim r = dgv.GetCellDisplayRectangle(dgv.Columns(celda.Split("|"c)(0)).Index, 0, False)
                Clic(dgv, r.X + 5, r.Y + 5)
                Teclas("type --delay 30 """ & celda.Split("|"c)(1) & """")
            Next
            Dialogos.Contestar(Resultado(DialogResult.OK))          ' el aviso con el nombre del medicamento nuevo
            Dim salvar = Ctl(Of Button)(f, "BtnSalvar")
            Clic(salvar, salvar.Width \ 2, salvar.Height \ 2)
        End Using
        Assert.Equal("PARACETAMOL 1 G|6 h|1|1|1", CStr(Consulta("SELECT medicamento & '|' & pauta & '|' & numEnvases & '|' & unidades & '|' & ro FROM recetas")))
    End Sub

    ''' <summary>Un clic de verdad en la celda de esa fila y columna.</summary>
    Private Shared Sub ClicCelda(ByVal dgv As DataGridView, ByVal fila As Integer, ByVal columna As String)
        Dim r = dgv.GetCellDisplayRectangle(dgv.Columns(columna).Index, fila, False)
        Clic(dgv, r.X + 5, r.Y + r.Height \ 2)
    End Sub

    ' O9.3: un tratamiento nuevo guardado sin ámbito avisa; con el ámbito elegido después, se guarda.
    <Fact>
    Sub TratamientoGuardadoTrasElAvisoDelAmbito()
        Preparar()
        Using f As New FrmPlantillasTratamientos
            f.Show() : f.Location = Point.Empty : Esperar()
            Dim grupos = Ctl(Of DataGridView)(f, "DGVgrupos")
            ClicCelda(grupos, grupos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("c_grupo").Value) = "CO").Index, "Grupo")
            Dim dgv = Ctl(Of DataGridView)(f, "DGVsubGrupos")
            Dim nueva = dgv.Rows.Count - 1
            For Each celda In {"c_SubGrupo|CO05", "SubGrupo|OBTURACION", "importe|40", "pc|5"}
                ClicCelda(dgv, nueva, celda.Split("|"c)(0))
                Teclas("type --delay 30 """ & celda.Split("|"c)(1) & """")
            Next
            ClicCelda(dgv, 0, "SubGrupo")
            Dim salvar = Ctl(Of Button)(f, "BtnSalvarSubGrupo")
            Dialogos.Contestar(Resultado(DialogResult.OK))
            Clic(salvar, salvar.Width \ 2, salvar.Height \ 2)
            Assert.Equal({"OdonGes: OK"}, Dialogos.Vistos)              ' "El ámbito de aplicación del tratamiento es obligatorio."
            ClicCelda(dgv, nueva, "ambito")
            Dim ambitos = Ctl(Of ListBox)(f, "LisAmbito")
            Clic(ambitos, 5, ambitos.GetItemRectangle(ambitos.Items.IndexOf("PIEZA")).Y + 5)
            Dialogos.Contestar()
            Clic(salvar, salvar.Width \ 2, salvar.Height \ 2)
            Assert.Empty(Dialogos.Vistos)
        End Using
        Assert.Equal("OBTURACION|CO|PIEZA|40", CStr(Consulta("SELECT SubGrupo & '|' & C_Grupo & '|' & ambito & '|' & CLng(importe) FROM O_Tratamientos_SubGrupos WHERE C_SubGrupo='CO05'")))
    End Sub
End Class
