Imports Xunit

''' <summary>Las rejillas de NorbeBex bajo el DataGridView de Mono: la ficha (F3) de una lista y la tecla Supr.</summary>
Public Class RejillasTests
    ''' <summary>Una lista de FrmVistaH abierta como la abre el menú.</summary>
    Private Function Lista(ByVal f As FrmVistaH) As DataGridView
        f.Show() : Esperar()
        Return Ctl(Of DataGridView)(f, "DGV")
    End Function

    <Fact>
    Sub FichaDeUnaListaAñadeYCambiaYLaListaLoMuestra()
        Puesto()
        ' Mantenimiento › Bancos y cajas (MDI.Consultas)
        Dim f As New FrmVistaH With {.Titulo = "Bancos y Cajas", .SqlString = "SELECT * FROM bancos", .NombreTabla = "bancos", .CampoClave = "id_banco",
            .CamposBloqueados = "id_banco", .PermitirAñadir = True, .PermitirModificar = True, .TextoAbuscar = ""}
        Dim dgv = Lista(f)
        dgv.CurrentCell = dgv.Rows(1).Cells("banco")
        Ctl(Of Button)(f, "BtnVista").PerformClick() : Esperar()
        Dim ficha = Application.OpenForms.OfType(Of FrmVistaV).Single
        EscribirEnFicha(ficha, "_Texbanco", "TPV BAR")
        Ctl(Of Button)(ficha, "BtnAceptar").PerformClick() : Esperar(1500)
        Assert.Equal("TPV BAR", CStr(Consulta("SELECT banco FROM bancos WHERE id_banco=1")))
        Assert.True(dgv.Visible)
        Assert.Equal("TPV BAR", CStr(dgv.Rows(1).Cells("banco").Value))
        f.Close()
    End Sub
    ''' <summary>La tecla Supr pulsada en la rejilla (su KeyDown y después el proceso de teclas del DataGridView).</summary>
    Private Sub Supr(ByVal dgv As DataGridView)
        GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {New KeyEventArgs(Keys.Delete)})
        Esperar()
    End Sub

    <Fact>
    Sub TeclaSuprPreguntaYBorraEnLaBase()
        Puesto()
        ' Los cobros de una factura (FrmCobrosPagos): se borra el segundo
        Dim doc = Factura("100", "30")
        doc.NuevoMovimiento("20", "TARJ", "", Now.ToString, 1, 1, 0)
        Dim cobros As New FrmCobrosPagos(doc)
        Dim dgv = Ctl(Of DataGridView)(cobros, "DGV")
        cobros.Show() : Esperar()
        dgv.CurrentCell = dgv.Rows(1).Cells("fecha")
        Dialogos.Contestar(Resultado(DialogResult.Yes))
        Supr(dgv)
        Assert.Equal({"Confirmar: Yes | No"}, Dialogos.Vistos)
        Assert.Equal({"EFEC"}, {CStr(Consulta("SELECT forma FROM V_MOVIMIENTOS WHERE numdoc='" & doc.NumDoc & "'"))})
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM V_MOVIMIENTOS WHERE numdoc='" & doc.NumDoc & "'")))
        cobros.Close()
        ' Las entregas a cuenta (MDIevent): No la deja, Sí la borra
        Consulta("INSERT INTO entregas_a_cuenta (fecha, entrada, id_cuenta, nombre, forma) VALUES (Now(), 50, 1, 'ANA', 'EFEC')")
        Consulta("INSERT INTO entregas_a_cuenta (fecha, entrada, id_cuenta, nombre, forma) VALUES (Now(), 70, 1, 'LUIS', 'EFEC')")
        Dim f = ListaDeEntregas()
        Dim rejilla = Lista(f)
        rejilla.CurrentCell = rejilla.Rows(1).Cells("nombre")
        Dialogos.Contestar(Resultado(DialogResult.No))
        Supr(rejilla)
        Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM entregas_a_cuenta")))
        Assert.Equal(2, rejilla.Rows.Count)
        rejilla.CurrentCell = rejilla.Rows(1).Cells("nombre")
        Dialogos.Contestar(Resultado(DialogResult.Yes))
        Supr(rejilla)
        Assert.Equal({"Confirmar borrado: Yes | No"}, Dialogos.Vistos)
        Assert.Equal("ANA", CStr(Consulta("SELECT nombre FROM entregas_a_cuenta")))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM entregas_a_cuenta")))
        f.Close()
    End Sub

    ''' <summary>Las entregas a cuenta como las abre MDIevent: solo se pueden borrar.</summary>
    Private Shared Function ListaDeEntregas() As FrmVistaH
        Return New FrmVistaH With {.SqlString = "SELECT * FROM entregas_a_cuenta ", .SqlStringInicial = "SELECT * FROM entregas_a_cuenta  ORDER by id_entrega", .Titulo = "Estregas a cuenta",
            .NombreTabla = "entregas_a_cuenta", .CampoClave = "id_entrega", .CamposOcultos = "id_entrega;id_cuenta;liberada", .CamposEnLosQueBuscar = "nombre", .PermitirBorrar = True}
    End Function

    ' Lo tecleado en una celda de las entregas a cuenta no se guarda, tampoco al cerrar la lista.
    <Fact>
    Sub EntregaTecleadaEnSuListaNoSeGuarda()
        Puesto()
        Consulta("INSERT INTO entregas_a_cuenta (fecha, entrada, id_cuenta, nombre, forma) VALUES (Now(), 50, 1, 'ANA', 'EFEC')")
        Dim f = ListaDeEntregas()
        Dim rejilla = Lista(f)
        rejilla.CurrentCell = rejilla.Rows(0).Cells("nombre") : rejilla.Focus() : Esperar()
        TeclearEnLaVentana("Estregas.a.cuenta", "X")
        f.Close()
        Assert.Equal("ANA", CStr(Consulta("SELECT nombre FROM entregas_a_cuenta")))
    End Sub

    Private Shared Function ListaDeVales() As FrmVistaH
        Return New FrmVistaH With {.Titulo = "Vales", .SqlString = "SELECT * FROM VALES_DEVOLUCIONES", .NombreTabla = "VALES_DEVOLUCIONES", .CampoClave = "id_vale",
                                   .PermitirAñadir = True, .PermitirModificar = True, .PermitirBorrar = True}
    End Function

    ' Un vale escrito en su lista con la fecha vacía (la columna no tiene valor por defecto) se guarda con la fecha nula.
    <Fact>
    Sub ValeConFechaVaciaEscritoEnLaLista()
        Puesto()
        Consulta("INSERT INTO VALES_DEVOLUCIONES (id_cuenta, nombre, importe, fecha) VALUES (1, 'ANA GARCIA', 10, #1/10/2030#)")
        Using f = ListaDeVales()
            Dim dgv = Lista(f)
            Teclear(dgv, 1, "nombre", "LUIS PEREZ")
            Teclear(dgv, 1, "importe", "5")
            dgv.CurrentCell = dgv.Rows(0).Cells("nombre") : Esperar()
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM VALES_DEVOLUCIONES WHERE nombre='LUIS PEREZ' AND fecha IS NULL")))
    End Sub

    ' Cambiado el nombre de un vale en su lista, la fecha y hora del vale siguen como estaban.
    <Fact>
    Sub ValeCambiadoEnLaListaGuardaSuHora()
        Puesto()
        Consulta("INSERT INTO VALES_DEVOLUCIONES (id_cuenta, nombre, importe, fecha) VALUES (1, 'ANA GARCIA', 10, #1/10/2030 10:05:00#)")
        Using f = ListaDeVales()
            Dim dgv = Lista(f)
            Teclear(dgv, 0, "nombre", "ANA PEREZ")
            dgv.CurrentCell = dgv.Rows(1).Cells("nombre") : Esperar()
        End Using
        Assert.Equal("ANA PEREZ", CStr(Consulta("SELECT nombre FROM VALES_DEVOLUCIONES")))
        Assert.Equal(New Date(2030, 1, 10, 10, 5, 0), CDate(Consulta("SELECT fecha FROM VALES_DEVOLUCIONES")))
    End Sub

    ' Una clave de la configuración vertical borrada que no es la fila actual (la rejilla de .NET avisa así por cada fila
    ' elegida): se borra esa.
    <Fact>
    Sub ClaveBorradaQueNoEsLaFilaActual()
        Puesto()
        Assert.Equal("CLAVE A", ClavesTrasBorrarLaQueNoEsLaActual())
    End Sub
End Class
