Imports Xunit

''' <summary>Lo que otro programa escribe en la base mientras NorbeBex está abierto.</summary>
Public Class LectoresTests
    ''' <summary>
    ''' Con un lector sin cerrar (como el de NumeroDocumentosPendites al abrir un documento en el TPV), una factura que
    ''' otro programa escribe (aquí sqlite3) sale en la lista de facturas sin reiniciar, como con Access; el lector
    ''' sigue dando su fila.
    ''' </summary>
    <Fact>
    Sub LaListaDeFacturasVeLaQueOtroProgramaEscribeConUnLectorAbierto()
        Dim carpeta = Puesto()
        Dim doc = Factura("10")
        Dim cn = Conexion(pCadenaConexion)
        cn.Open()
        Dim cm = cn.CreateCommand
        cm.CommandText = "SELECT COUNT(id_cuenta) as total FROM v_pendientes_cobro WHERE id_cuenta=1"
        Dim dr = cm.ExecuteReader
        dr.Read()
        Dim otro = Process.Start("sqlite3", """" & carpeta & pNombreBD & """ ""INSERT INTO documentos (numdoc, tipod, añod, numd, fecha, id_cuenta, importe) SELECT 'F26000099', tipod, añod, 99, fecha, id_cuenta, 50 FROM documentos WHERE numdoc='" & doc.NumDoc & "'""")
        Assert.True(otro.WaitForExit(10000) AndAlso otro.ExitCode = 0)
        ' La lista de facturas de MDIevent (BtnTipoFacTodas)
        Dim lista As New FrmVistaH With {.SqlString = "SELECT * FROM V_facturas WHERE id_Cuenta <> 4   ORDER by Fecha, NumDoc", .Titulo = "Facturas",
            .NombreTabla = "V_facturas", .CampoClave = "Id_documento", .CamposOcultos = "id_documento;tipod;id_cuenta;id_maquina"}
        lista.Show() : Application.DoEvents()
        Assert.Equal({doc.NumDoc, "F26000099"}, Ctl(Of DataGridView)(lista, "DGV").Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("numdoc").Value)))
        lista.Close()
        Assert.Equal(1, CInt(dr("total")))
    End Sub
End Class
