Imports Xunit

''' <summary>Las listas de FrmVistaH que abre la ventana principal: un registro elegido se abre para cambiarlo en FrmVistaV.</summary>
Public Class ListadosTests
    <Fact>
    Sub UsuarioDeLaListaSeAbreYSeCambia()
        Preparar()
        Using contenedor As New Form With {.IsMdiContainer = True}
            Dim lista = ListaDeUsuarios(contenedor)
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

    ' F3 en la lista de usuarios, Nuevo, un nombre, dos casillas marcadas seguidas con el ratón en el mismo
    ' punto de cada una, un clic en el nombre y Ctrl+S: se guardan las dos (Mono daba el segundo clic por doble clic, que no
    ' da el foco, y la segunda casilla no pasaba su valor a la fila).
    <Fact>
    Sub DosCasillasMarcadasSeguidasEnUnUsuarioNuevoSeGuardan()
        Preparar()
        Using contenedor As New Form With {.IsMdiContainer = True, .Size = New Size(1000, 700)}
            Dim lista = ListaDeUsuarios(contenedor)
            Ctl(Of Button)(lista, "BtnVista").PerformClick() : Esperar()
            Dim ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
            ClicQueLlegue(Ctl(Of Button)(ficha, "BtnNuevo"), 10, 10)
            Dim nombre = Ctl(Of TextBox)(ficha, "_TexNombre")
            ClicQueLlegue(nombre, 5, 5)
            Process.Start("xdotool", "type --delay 30 ""Doctor Dos""").WaitForExit()
            Dim a = Ctl(Of CheckBox)(ficha, "_CheAgendaCitas").PointToScreen(New Point(6, 8)), r = Ctl(Of CheckBox)(ficha, "_CheRecetas").PointToScreen(New Point(6, 8))
            Process.Start("xdotool", String.Format("mousemove {0} {1} click 1 mousemove {2} {3} click 1", a.X, a.Y, r.X, r.Y)).WaitForExit()
            Esperar()
            ClicQueLlegue(nombre, 5, 5)
            Process.Start("xdotool", "key ctrl+s").WaitForExit()
            Esperar(1500)
            Assert.Equal("-1 -1", CStr(Consulta("SELECT AgendaCitas || ' ' || Recetas FROM Agenda_Usuarios WHERE Nombre='Doctor Dos'")))
            lista.Dispose()
        End Using
    End Sub

    ' La lista de usuarios que abre el botón de la ventana principal, dentro de ese contenedor.
    Private Function ListaDeUsuarios(ByVal contenedor As Form) As FrmVistaH
        Dim principal = Predeterminado(Of MDI)()
        Pulsar(Ctl(Of Button)(principal, "BtnUsuarios"))
        Dim lista = principal.MdiChildren.OfType(Of FrmVistaH).Last
        contenedor.Show()                          ' la ventana principal no se muestra en las pruebas
        lista.MdiParent = contenedor
        lista.Show()
        Esperar()
        Return lista
    End Function

    ' Al cerrar la lista de usuarios, los de la agenda pasan a los médicos de NorbeBex, también con un tanto con decimales.
    <Fact>
    Sub UsuariosConTantoDecimalPasanANorbeBex()
        Preparar()
        Consulta("UPDATE Agenda_Usuarios SET tanto=12.5 WHERE C_Medico=1")
        Consulta("INSERT INTO Agenda_Usuarios (Nombre,AgendaCitas,tanto) VALUES ('Doctor Dos',1,10)")
        Pulsar(Ctl(Of Button)(Predeterminado(Of MDI)(), "BtnUsuarios"))   ' sin la principal a la vista, la lista no espera
        Assert.Equal(12.5, CDbl(Consulta("SELECT tanto FROM medicos_externos WHERE c_medico=1", pCadenaConexionBrinoLix)))
        Assert.Equal(10.0, CDbl(Consulta("SELECT tanto FROM medicos_externos WHERE c_medico=2", pCadenaConexionBrinoLix)))
    End Sub

    ' Listados › Fase 4 sin facturar: los tratamientos terminados sin factura, con su total, y la lista impresa.
    <Fact>
    Sub Fase4SinFacturarConSuTotalEImpresa()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        For Each t In {"4, 11, 0, 'PR01'", "4, 21, 0, 'CO04'", "4, 22, 7, 'CO04'", "2, 23, 0, 'CO04'"}
            Consulta("INSERT INTO O_Tratamientos (cp, c_medico, fase, pieza, id_documento, codigo, fecha) VALUES (" & cp & ", 1, " & t & ", #1/10/2030#)")
        Next
        Dim principal = Predeterminado(Of MDI)()
        Pulsar(Ctl(Of Button)(principal, "BtnFase4sinFactura"))
        Dim lista = principal.MdiChildren.OfType(Of FrmVistaH).Last
        Using contenedor As New Form With {.IsMdiContainer = True}
            contenedor.Show()                          ' la ventana principal no se muestra en las pruebas
            lista.MdiParent = contenedor
            lista.Show()
            Esperar()
            Dim rejilla = Ctl(Of DataGridView)(lista, "DGV")
            Assert.Equal({"CORONA", "RECONSTRUCCION"}, rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("tratamiento").Value)).OrderBy(Function(x) x).ToArray)
            Assert.Contains("360", String.Join(" ", Controles(Ctl(Of Panel)(lista, "PanTotales")).Select(Function(c) c.Text)))
            Assert.Equal("Total registros: 2", Ctl(Of StatusStrip)(lista, "SS").Items("SSlabTotalRegistros").Text)
            Dim desde = Now.AddSeconds(-1)
            Dialogos.Contestar(Resultado(DialogResult.OK))
            Ctl(Of Button)(lista, "BtnImprimir").PerformClick()
            Assert.Contains("RECONSTRUCCION", TextoImpreso(desde, "Fase 4 sin Facturar"))
            lista.Dispose()
        End Using
    End Sub

    ' La configuración vertical (FrmConfiVerticalListado): un valor cambiado en la rejilla se guarda, Supr borra la clave; las claves ocultas no se listan.
    <Fact>
    Sub AjusteCambiadoEnLaConfiguracionVertical()
        Preparar()
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('AGENDA', 'SMS FRASE INICIAL RECORDATORIO CITA', 'Recuerde cita el')")
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('_OCULTO', 'PRUEBA OCULTA', 'x')")
        Using f As New FrmConfiVerticalListado
            f.Show()
            Esperar()
            Dim ajustes = Ctl(Of DataGridView)(f, "DGV")
            Assert.DoesNotContain("PRUEBA OCULTA", ajustes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("clave").Value)))
            Dim fila = ajustes.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("clave").Value) = "SMS FRASE INICIAL RECORDATORIO CITA")
            ajustes.CurrentCell = fila.Cells("valor1")
            ajustes.BeginEdit(True)
            ajustes.EditingControl.Text = "Le recordamos su cita el"
            ajustes.EndEdit()
            Assert.Equal("Le recordamos su cita el", CStr(Consulta("SELECT valor1 FROM Confi_vertical WHERE clave='SMS FRASE INICIAL RECORDATORIO CITA'")))
            ' Supr sobre la clave pregunta y la borra de la tabla
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            fila.Selected = True                 ' la fila elegida por su cabecera
            GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ajustes, {New KeyEventArgs(Keys.Delete)})
            Esperar()
            Assert.Single(Dialogos.Vistos)
        End Using
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM Confi_vertical WHERE clave='SMS FRASE INICIAL RECORDATORIO CITA'")))
    End Sub

    ' Una clave borrada que no es la fila actual (la rejilla de .NET avisa así por cada fila elegida): se borra esa.
    <Fact>
    Sub ClaveBorradaQueNoEsLaFilaActual()
        Preparar()
        Assert.Equal("CLAVE A", ClavesTrasBorrarLaQueNoEsLaActual())
    End Sub
End Class
