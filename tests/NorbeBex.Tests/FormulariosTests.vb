Imports Xunit

Public Class FormulariosTests
    ''' <summary>Cada formulario de NorbeBex se crea y se muestra (recursos de los diseñadores, Load); MDI lo abre ArranqueTests.</summary>
    <Fact>
    Sub CadaFormularioSeCreaYseMuestra()
        Puesto()
        Dim fallos As New List(Of String)
        ' Lo que sus llamadores ponen antes de Show (FrmVistaH.BuscarActualizar, FrmVistaV, MDI.ExplotacionCliente).
        Dim antes As New Dictionary(Of String, Object()) From {
            {"FrmVistaH", {"SqlString", "SELECT * FROM cuentas", "NombreTabla", "cuentas", "CampoClave", "id_cuenta", "CamposOcultos", "", "CamposBloqueados", ""}},
            {"FrmVistaV", {"SqlString", "SELECT * FROM cuentas WHERE id_cuenta=1", "NombreTabla", "cuentas", "CampoClave", "id_cuenta", "valorCampoClave", 1, "CamposOcultos", "", "CamposBloqueados", ""}},
            {"FrmOpciones", {"Ventana", "FrmCuentas", "Campo", "provincia"}},
            {"FrmSaldoCuenta", {"Id_cuenta", 1L}}}
        For Each tipo In GetType(ModuleBas).Assembly.GetTypes.Where(Function(t) GetType(Form).IsAssignableFrom(t) And Not t.IsAbstract And t.GetConstructor(Type.EmptyTypes) IsNot Nothing And t.Name <> "MDI").OrderBy(Function(t) t.Name)
            Try
                Dialogos.Contestar()
                Dim f = CType(Activator.CreateInstance(tipo), Form)
                If antes.ContainsKey(tipo.Name) Then
                    For i = 0 To antes(tipo.Name).Length - 1 Step 2
                        CallByName(f, CStr(antes(tipo.Name)(i)), CallType.Let, antes(tipo.Name)(i + 1))
                    Next
                End If
                f.Show()
                Application.DoEvents()
                f.Close()
                f.Dispose()
            Catch ex As Exception
                fallos.Add(tipo.Name & ": " & If(ex.InnerException, ex).ToString)
            End Try
        Next
        Assert.True(fallos.Count = 0, String.Join(vbLf, fallos))
    End Sub

    ''' <summary>
    ''' Opciones predefinidas en modo edición: la opción cambiada se guarda en su fila, sin duplicarse, y la escrita en la
    ''' fila vacía se añade.
    ''' </summary>
    <Fact>
    Sub OpcionesEditadaYnuevaSeGuardan()
        Puesto()
        Consulta("INSERT INTO Opciones_Predefinidas (ventana, campo, descripcion, grupo) VALUES ('FrmCuentas', 'provincia', 'MADRID', '')")
        Dim opciones As New FrmOpciones With {.Ventana = "FrmCuentas", .Campo = "provincia"}
        opciones.Show() : Application.DoEvents()
        Ctl(Of CheckBox)(opciones, "CheEditar").Checked = True
        Dim dgv = Ctl(Of DataGridView)(opciones, "DGV")
        Dim fin = GetType(FrmOpciones).GetMethod("DGV_CellEndEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each fila In {0, 1}   ' la opción guardada y la fila vacía
            dgv.CurrentCell = dgv.Rows(fila).Cells("descripcion")
            dgv.CurrentCell.Value = If(fila = 0, "MADRID CAPITAL", "TOLEDO")
            fin.Invoke(opciones, {dgv, New DataGridViewCellEventArgs(dgv.CurrentCell.ColumnIndex, fila)})
        Next
        opciones.Close()
        Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM Opciones_Predefinidas")))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM Opciones_Predefinidas WHERE descripcion='MADRID CAPITAL'")))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM Opciones_Predefinidas WHERE descripcion='TOLEDO'")))
    End Sub

    ''' <summary>MDI_Load habilita los botones del panel según los derechos del operario que entra.</summary>
    <Fact>
    Sub MenusSegunLosDerechosDelOperario()
        Puesto()
        Dim mdi As New MDI
        Dim botones = {"BtnClientes", "BtnProveedores", "BtnAlmacen", "BtnDocumentos", "BtnTipoFac"}
        mdi.CargarOperarioYbloquearMenus(2)   ' USUARIO1: sin derechos
        Assert.All(botones, Sub(b) Assert.False(Ctl(Of Button)(mdi, b).Enabled, b))
        mdi.CargarOperarioYbloquearMenus(1)   ' ADMINISTRADOR
        Assert.All(botones, Sub(b) Assert.True(Ctl(Of Button)(mdi, b).Enabled, b))
    End Sub

    ''' <summary>Una clave con un punto (y sin número delante) entra con el usuario elegido.</summary>
    <Fact>
    Sub ClaveConPuntoEntraConElUsuarioElegido()
        Puesto()
        Consulta("UPDATE operarios SET clave='ana.2020' WHERE Id_Operario=1")
        Dim clave As New FrmClaveEntrada
        Dialogos.Contestar()
        clave.Show() : Application.DoEvents()
        Ctl(Of TextBox)(clave, "Texclave").Text = "ana.2020"
        Ctl(Of Button)(clave, "BtnAceptar").PerformClick()
        Assert.True(clave.ClaveOK)
        Assert.Equal(1, clave.Id_OperarioRetornado)
    End Sub

    ''' <summary>Al cerrar una cuenta nueva con cambios, Sí a salvar y sin nombre: la ventana sigue a la vista para corregirla.</summary>
    <Fact>
    Sub CuentaQueNoSeGuardaAlCerrarSigueALaVista()
        Puesto()
        Dim cuenta As New FrmCuentas With {.tipo = "C"}
        cuenta.Show() : Application.DoEvents()
        Ctl(Of Button)(cuenta, "BtnNuevo").PerformClick()
        Ctl(Of TextBox)(cuenta, "TexTelefono").Text = "555"
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))   ' ¿Salvar cambios?, falta el nombre
        cuenta.Close()
        Assert.Equal(2, Dialogos.Vistos.Count)
        Assert.True(cuenta.Visible)
        cuenta.Dispose()
    End Sub

    ''' <summary>Borrar todo (FrmBorradoBD) vacía también documentos_asociados, como el botón Documentos.</summary>
    <Fact>
    Sub BorrarTodoVaciaLosDocumentosAsociados()
        Puesto()
        Consulta("INSERT INTO documentos_asociados (numdoc, numdocasociado) VALUES ('F00000001', 'A00000001')")
        Dim borrado As New FrmBorradoBD   ' sin mostrarla: al cerrarse tras borrar, el programa acaba (End)
        borrado.BorrrarToda()
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM documentos_asociados")))
        borrado.Dispose()
    End Sub
End Class
