Imports Xunit

''' <summary>A15 (issue 73): el menú de la ventana principal con el teclado.</summary>
Public Class MenusTests
    ' Mientras se espera con DoEvents (la espera de la prueba, como el bucle de una lista del programa), Alt+H despliega
    ' Herramientas y Esc lo recoge: el DoEvents de Mono no pasaba Alt con una letra por PreProcessMessage, ni daba las teclas
    ' al menú desplegado.
    <Fact>
    Sub AltHDespliegaHerramientasYEscLoRecogeMientrasSeEspera()
        Preparar()
        Dim ventana = Principal()
        ventana.Bounds = Screen.PrimaryScreen.Bounds
        Predeterminado(Of FrmUDP).Left = Screen.PrimaryScreen.Bounds.Width      ' su mensajería sale delante
        Dim menu = CType(ventana.GetType.GetProperty("MenHerramientas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(ventana), ToolStripMenuItem)
        ventana.Focus() : Esperar()     ' el foco en la ventana, como un clic del usuario (el de otra prueba puede quedar en una ventana ya cerrada)
        Process.Start("xdotool", "key alt+h").WaitForExit() : Esperar()
        Assert.True(menu.DropDown.Visible)
        Process.Start("xdotool", "key Escape").WaitForExit() : Esperar()
        Assert.False(menu.DropDown.Visible)
        Process.Start("xdotool", "key Escape").WaitForExit() : Esperar()     ' y otro Esc deja la barra, que aún tenía las teclas
    End Sub
End Class
