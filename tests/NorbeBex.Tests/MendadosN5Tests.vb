Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>Los caminos que N5 unió o enmendó.</summary>
Public Class MendadosN5Tests
    Private Shared Sub Tecla(ByVal c As Control, ByVal k As Keys)
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New KeyEventArgs(k)})
    End Sub

    <Fact>
    Sub FacturaDeUnaCitaDeMyConsultaDevuelveElDocumentoASuAgenda()
        Dim carpeta = Puesto()
        Consulta("INSERT INTO articulos (codArt, descripcion, pvp, igic) VALUES ('A1', 'CONSULTA GENERAL', 30, 0)")
        ' La base de MyConsulta que SetupMyConsulta.xml señala, con la cita 5 sin documento.
        File.WriteAllText(carpeta & "SetupMyConsulta.xml", "<configuracion><ruta>" & carpeta & "</ruta><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        File.WriteAllBytes(carpeta & "MyConsulta.accdb", {})
        Using cn = Conexion("Data Source=" & carpeta & "MyConsulta.accdb")
            cn.Open()
            Dim cmd = cn.CreateCommand
            For Each orden In {"CREATE TABLE agenda_citacion (IDcita LONG, Id_Documento LONG)", "CREATE TABLE medidas (id_Medida COUNTER PRIMARY KEY, cp TEXT, fecha DATETIME, medida DOUBLE, id_documento LONG)", "INSERT INTO agenda_citacion VALUES (5, 0)"}
                cmd.CommandText = orden : cmd.ExecuteNonQuery()
            Next
        End Using
        ' Lo que LineaComandos hace con /comando=3 /codoper=1 /cp=77 /idcita=5 /nombre=ANA@GARCIA /dni=123 /telefono=555
        Codigo_Externo = "77" : IDcita = 5
        Dim cuenta = New ClaseCuenta().CrearNuevaCuenta("C", "ANA GARCIA", "123", "555", "", "", "", "", Codigo_Externo)
        Dim tpv As New FrmTPV With {.Comando = 3, .ModoTPV = True, .NumeroDocumento = "F", .C_Cuenta = cuenta, .Id_Operario = "1"}
        Dialogos.Contestar(Resultado(DialogResult.OK))
        tpv.Show() : Application.DoEvents()
        Dim caja = Ctl(Of TextBox)(tpv, "TexCB")
        caja.Text = "A1"
        Tecla(caja, Keys.Enter)
        Application.DoEvents()
        Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.OK))
        tpv.Close()
        Application.DoEvents()
        Dim idDoc = Consulta("SELECT MAX(id_documento) FROM documentos")
        Assert.Equal(30.0, CDbl(Consulta("SELECT importe FROM documentos WHERE id_documento=" & idDoc.ToString)))
        Using cn = Conexion("Data Source=" & carpeta & "MyConsulta.accdb")
            cn.Open()
            Dim cmd = cn.CreateCommand
            cmd.CommandText = "SELECT Id_Documento FROM agenda_citacion WHERE IDcita=5"
            Assert.Equal(CLng(idDoc), CLng(cmd.ExecuteScalar))
            cmd.CommandText = "SELECT cp FROM medidas WHERE id_documento=" & idDoc
            Assert.Equal("77", CStr(cmd.ExecuteScalar))
        End Using
    End Sub
End Class
