Imports Xunit

''' <summary>El botón Borrar de Configuración Vertical.</summary>
Public Class ConfiguracionVerticalTests
    ' Herramientas > Configuración > Configuración Vertical con clics de verdad; un clic en la cabecera de una clave y otro en
    ' Borrar preguntan "¿Borrar la clave …?" y, con Sí, la clave sale de la base de datos.
    <Fact>
    Sub BorrarPreguntaYConSiBorraLaClave()
        Preparar()
        Consulta("INSERT INTO confi_vertical (clave, valor1) VALUES ('OCULTAR BOTON ECOGRAFIA', '0')")  ' la ventana principal de otra prueba no la siembra
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds
        Predeterminado(Of FrmUDP).Left = Screen.PrimaryScreen.Bounds.Width      ' su mensajería sale delante
        For Each nombre In {"MenHerramientas", "ConfiguracionLocalToolStripMenuItem", "ConfiguraciónVerticalToolStripMenuItem"}
            Dim item = CType(ventana.GetType.GetProperty(nombre, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripItem)
            Clic(item.Owner, item.Bounds.X + item.Width \ 2, item.Bounds.Y + item.Height \ 2)
        Next
        Dim lista = Predeterminado(Of FrmConfiVerticalListado)()
        Try
            Esperar(1000)
            lista.Location = Point.Empty        ' Mono escalona cada ventana nueva: tras otras pruebas su Borrar quedaba fuera de la pantalla
            Dim dgv = Ctl(Of DataGridView)(lista, "DGV")
            Dim fila = dgv.Rows.Cast(Of DataGridViewRow).First(Function(r) "" & r.Cells("clave").Value = "OCULTAR BOTON ECOGRAFIA").Index
            Clic(dgv, dgv.RowHeadersWidth \ 2, dgv.GetRowDisplayRectangle(fila, False).Y + dgv.Rows(fila).Height \ 2)     ' su cabecera
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Clic(Ctl(Of Button)(lista, "BtnBorrar"), 5, 5)
            Esperar(1000)
            Assert.Equal({"MyConsulta: Yes | No"}, Dialogos.Vistos)             ' ¿Borrar la clave OCULTAR BOTON ECOGRAFIA?
            Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM confi_vertical WHERE clave='OCULTAR BOTON ECOGRAFIA'")))
        Finally
            lista.Close()
        End Try
    End Sub
End Class
