Imports Xunit

''' <summary>El menú de la ventana principal con el teclado.</summary>
Public Class MenusTests
    ' Mientras se espera con DoEvents (la espera de la prueba, como el bucle de una lista del programa), Alt+H despliega
    ' Herramientas y Esc lo recoge: el DoEvents de Mono no pasaba Alt con una letra por PreProcessMessage, ni daba las teclas
    ' al menú desplegado.
    <Fact>
    Sub AltHDespliegaHerramientasYEscLoRecogeMientrasSeEspera()
        Dim ventana = PrincipalEnPantalla()
        Dim menu = CType(ventana.GetType.GetProperty("MenHerramientas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripMenuItem)
        ventana.Focus() : Esperar()     ' el foco en la ventana, como un clic del usuario (el de otra prueba puede quedar en una ventana ya cerrada)
        Process.Start("xdotool", "key alt+h").WaitForExit() : Esperar()
        Assert.True(menu.DropDown.Visible)
        Process.Start("xdotool", "key Escape").WaitForExit() : Esperar()
        Assert.False(menu.DropDown.Visible)
        Process.Start("xdotool", "key Escape").WaitForExit() : Esperar()     ' y otro Esc deja la barra, que aún tenía las teclas
    End Sub

    ' En la espera, tras Alt+H y un Esc (la barra sigue con las teclas, como en Windows), un clic en una celda
    ' de Medicamentos acaba el modo menú, como en el bucle de mensajes, y lo tecleado llega a ella; el DoEvents de Mono
    ' dejaba las teclas en la barra hasta otro Esc.
    <Fact>
    Sub ClicEnUnaCeldaTrasAltHYEscLeDaLasTeclasMientrasSeEspera()
        Using m = MedicamentosEnPantalla()
            Dim dgv = Ctl(Of DataGridView)(m, "DGV")
            Dim escribir = Sub(columna As String, texto As String)
                               Dim celda = dgv.GetCellDisplayRectangle(dgv.Columns(columna).Index, 0, False)
                               Clic(dgv, celda.X + 5, celda.Y + celda.Height \ 2)
                               Process.Start("xdotool", "type " & texto).WaitForExit() : Esperar()
                           End Sub
            escribir("pauta", "p")
            Process.Start("xdotool", "key alt+h").WaitForExit() : Esperar()
            Process.Start("xdotool", "key Escape").WaitForExit() : Esperar()
            escribir("diagnostico", "d")
            Assert.Equal("d", dgv.CurrentCell.EditedFormattedValue)
        End Using
    End Sub
End Class
