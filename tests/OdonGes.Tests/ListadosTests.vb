Imports Xunit

''' <summary>Las listas de FrmVistaH que abre la ventana principal: un registro elegido se abre para cambiarlo en FrmVistaV.</summary>
Public Class ListadosTests
    <Fact>
    Sub UsuarioDeLaListaSeAbreYSeCambia()
        Preparar()
        Dim principal = Predeterminado(Of MDI)()
        Pulsar(Ctl(Of Button)(principal, "BtnUsuarios"))
        Dim lista = principal.MdiChildren.OfType(Of FrmVistaH).Last
        Using contenedor As New Form With {.IsMdiContainer = True}
            contenedor.Show()                          ' la ventana principal no se muestra en las pruebas
            lista.MdiParent = contenedor
            lista.Show()
            Esperar()
            Dim rejilla = Ctl(Of DataGridView)(lista, "DGV")
            rejilla.CurrentCell = rejilla.Rows(0).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
            Ctl(Of Button)(lista, "BtnVista").PerformClick()
            Using ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
                Esperar()
                Dim nombre = Ctl(Of TextBox)(ficha, "_TexNombre")
                Assert.Equal("Doctor Uno", nombre.Text)
                nombre.Focus()
                nombre.Text = "Doctor Uno Ruiz"
                Ctl(Of Button)(ficha, "BtnAceptar").Focus()   ' al salir de la caja el valor pasa a la fila
                Ctl(Of Button)(ficha, "BtnAceptar").PerformClick()
            End Using
            lista.Dispose()
        End Using
        Assert.Equal("Doctor Uno Ruiz", CStr(Consulta("SELECT Nombre FROM Agenda_Usuarios WHERE C_Medico=1")))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM Agenda_Usuarios")))
    End Sub
End Class
