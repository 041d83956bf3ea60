Imports Xunit

''' <summary>M9: el botón derecho en B/C/E de la agenda.</summary>
Public Class M9Tests
    ' Un clic en la casilla de esa columna y fila de la rejilla.
    Private Shared Sub ClicCasilla(ByVal dgv As DataGridView, ByVal columna As String, ByVal fila As Integer, Optional ByVal boton As Integer = 1)
        Dim r = dgv.GetCellDisplayRectangle(dgv.Columns(columna).Index, fila, False)
        Clic(dgv, r.X + r.Width \ 2, r.Y + r.Height \ 2, boton)
    End Sub

    ' La agenda del médico sembrado, abierta con su botón de la ventana principal (el día de hoy).
    Private Shared Function AbrirAgenda() As FrmAgenda
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds
        Predeterminado(Of FrmUDP).Left = Screen.PrimaryScreen.Bounds.Width      ' su mensajería sale delante
        Dim medico = CStr(Consulta("SELECT nombre FROM agenda_medicos WHERE C_Medico=1"))
        Dim boton = Ctl(Of Control)(ventana, "PanLeft").Controls.OfType(Of Button).First(Function(b) b.Text = medico)
        Clic(boton, 10, 10)
        Esperar(1000)
        Return ventana.MdiChildren.OfType(Of FrmAgenda).Last
    End Function

    Private Shared Sub Citar(ByVal dia As Date, ByVal hora As String, ByVal nombre As String)
        Consulta("INSERT INTO agenda_citacion (fecha, hora, C_Medico, C_Agenda, Nombre, EstadoFinal) VALUES (#" & dia.Month & "/" & dia.Day & "/" & dia.Year & "#, '" & hora & "', 1, 1, '" & nombre & "', '0')")
    End Sub

    ' Botón derecho en B, C y E de una cita: solo el menú; el izquierdo pasa el estado, abre las notas y borra.
    <Fact>
    Sub ElBotonDerechoEnLasColumnasBCESoloAbreElMenu()
        Preparar()
        Citar(Today, "12:00", "ROS VIDAL PIA")
        Dim agenda = AbrirAgenda()
        Try
            Dim dgv = Ctl(Of DataGridView)(agenda, "DGV")
            Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("hora").Value = "12:00").Index
            Dim cita = Function() Consulta("SELECT EstadoFinal FROM agenda_citacion") & "/" & Consulta("SELECT Year(fecha) FROM agenda_citacion")
            Dialogos.Contestar(Resultado(DialogResult.Cancel), Resultado(DialogResult.Cancel), Resultado(DialogResult.Cancel))
            Dim menu = CType(agenda.GetType.GetProperty("ContextMenuYaCitado", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(agenda), ContextMenuStrip)
            For Each columna In {"llego", "ColorLedBtn", "borrar"}
                ClicCasilla(dgv, columna, fila, 3)
                Assert.True(menu.Visible)
                menu.Close()
            Next
            Assert.Empty(Dialogos.Vistos)
            Assert.Equal("0/" & Today.Year, cita())
            Dialogos.Contestar(Resultado(DialogResult.Cancel), Resultado(DialogResult.Yes))
            For Each columna In {"llego", "ColorLedBtn", "borrar"}
                ClicCasilla(dgv, columna, fila)
            Next
            Assert.Equal(2, Dialogos.Vistos.Count)              ' las notas y "Borrar la cita"
            Assert.Equal("1/" & (Today.Year - 1000), cita())
        Finally
            agenda.Close()
        End Try
    End Sub

End Class
