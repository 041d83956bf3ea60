' These tests call the shared routines directly: the first-run database, US date text,
' document-number syntax, date-box checking, multi-word search, bank balances and advance
' payments. Tests that start with NuevaInstalacion work on a new database and use Consulta to
' insert their rows and read the results back. The date and number checks in
' FechaUSAyNumerosDeDocumento and CompruebaFechaNormalizaYlimita run without a database.
Imports System.Data.Common
Imports System.IO
Imports Xunit

Public Class ModuleBasTests
    <Fact>
    Sub PrimeraEjecucionCreaLaBaseDeDatosConLosOperarios()
        Dim carpeta As String = NuevaInstalacion()
        ' The path is built by plain concatenation, so the returned folder and pNombreBD must
        ' together supply the separator.
        Assert.True(File.Exists(carpeta & pNombreBD))
        Assert.Equal("ADMINISTRADOR", CStr(Consulta("SELECT nombre FROM operarios WHERE id_operario=1")))
        ' A new install holds exactly 20 operators, and operator 1 is ADMINISTRADOR.
        Assert.Equal(20, CInt(Consulta("SELECT COUNT(*) FROM operarios")))
    End Sub

    <Fact>
    Sub FechaUSAyNumerosDeDocumento()
        ' fechaUSA gives month/day/year: 5 December 2026 gives "12/05/2026", whether it is passed
        ' as a Date or as the day-first text "05/12/2026".
        Assert.Equal("12/05/2026", fechaUSA(New Date(2026, 12, 5)))
        Assert.Equal("12/05/2026", fechaUSA("05/12/2026"))
        Assert.True(SintaxisDocumento9digitos("F24000123", False))
        Assert.True(SintaxisDocumento9digitos(New Windows.Forms.TextBox With {.Text = "00012/24"}, False))
        ' "F2400012" is one digit short, and "VD0001234" has nine characters but a two-letter
        ' prefix, so length alone does not make a number valid.
        Assert.False(SintaxisDocumento9digitos("F2400012", False))
        Assert.False(SintaxisDocumento9digitos("VD0001234", False))
    End Sub

    <Fact>
    Sub CompruebaFechaNormalizaYlimita()
        ' "5-12-2026" with "-" as separator comes back padded and slash-separated as "05/12/2026",
        ' and "05122026" without separators is accepted the same way.
        Dim caja As New TextBox With {.Text = "5-12-2026"}
        Assert.True(compruebaFecha(caja, "-", False, #1/1/2000#, #12/31/2030#))
        Assert.Equal("05/12/2026", caja.Text)
        caja.Text = "05122026"
        Assert.True(compruebaFecha(caja, "/", False, #1/1/2000#, #12/31/2030#))
        Assert.Equal("05/12/2026", caja.Text)
        ' The limits are month/day literals, so the last accepted day is 31 December 2030:
        ' 05/12/2031 is outside the range, and 31/02/2026 is not a real date.
        caja.Text = "05/12/2031"
        Assert.False(compruebaFecha(caja, "/", False, #1/1/2000#, #12/31/2030#))
        caja.Text = "31/02/2026"
        Assert.False(compruebaFecha(caja, "/", False, #1/1/2000#, #12/31/2030#))
    End Sub

    <Fact>
    Sub BusquedaTipoGoogleExigeCadaPalabraEnAlgunCampo()
        NuevaInstalacion()
        ' Search "garcia 555": GARCIA occurs in two names and 555 in every phone, so ANA PEREZ
        ' drops out, and ÁLVARO sorts before ANA because Á is ordered with A.
        Consulta("INSERT INTO cuentas (Nombre1, telefono, tipo) VALUES ('ANA GARCIA', '555111', 'C')")
        Consulta("INSERT INTO cuentas (Nombre1, telefono, tipo) VALUES ('ANA PEREZ', '555222', 'C')")
        Consulta("INSERT INTO cuentas (Nombre1, telefono, tipo) VALUES ('ÁLVARO MUÑOZ GARCIA', '555333', 'C')")
        Using cn As DbConnection = Conexion(pCadenaConexion)
            Dim ad As DbDataAdapter = pFabrica.CreateDataAdapter
            ad.SelectCommand = cn.CreateCommand
            Dim tabla As New DataTable
            Dim sql As String = "SELECT Id_cuenta, Nombre1, telefono FROM cuentas WHERE Id_cuenta>9 ORDER BY Nombre1"
            BusquedaTipoGoogle("garcia 555", "", tabla, cn, ad, "cuentas", sql, "Nombre1 telefono", False, "")
            Assert.Equal({"ÁLVARO MUÑOZ GARCIA", "ANA GARCIA"}, tabla.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Nombre1"))))   ' en el orden de Access (Á con la A)
            BusquedaTipoGoogle("muñoz", "", tabla, cn, ad, "cuentas", sql, "Nombre1 telefono", False, "")   ' sin distinguir mayúsculas, también la Ñ
            Assert.Equal(1, tabla.Rows.Count)
            ' "ana" matches both ANA rows, but "222" only matches 555222, so every word has to
            ' match for a row to stay.
            BusquedaTipoGoogle("ana 222", "", tabla, cn, ad, "cuentas", sql, "Nombre1 telefono", False, "")
            Assert.Equal("ANA PEREZ", CStr(tabla.Rows.Cast(Of DataRow).Single()("Nombre1")))
            BusquedaTipoGoogle("ana garcia", "", tabla, cn, ad, "cuentas", sql, "Nombre1", True, "")
            Assert.Equal(1, tabla.Rows.Count)
            ' Here the fields are separated by a semicolon instead of a space.
            BusquedaTipoGoogle("perez", "", tabla, cn, ad, "cuentas", "", "Nombre1;Nif", False, "")   ' sin SqlStringInicial (Buscar en todos del selector de cuentas)
            Assert.Equal("ANA PEREZ", CStr(tabla.Rows.Cast(Of DataRow).Single()("Nombre1")))
        End Using
    End Sub

    <Fact>
    Sub SaldoBancoSumaSusAsientosYabreElSaldoInicial()
        NuevaInstalacion()
        ' Asking for bank 11 with "SALDO INICIAL" gives 0 and leaves one opening row; the three
        ' rows counted afterwards are that one plus the two entries.
        Assert.Equal(0, SaldoBanco(11, "SALDO INICIAL"))
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM bancos_movimientos WHERE id_banco=11 AND concepto='SALDO INICIAL'")))
        AsientoBanco(11, Now, "INGRESO", "", "F26000001", 10.5)
        AsientoBanco(11, Now, "PAGO", "", "C26000001", -3)
        AsientoBanco(12, Now, "OTRO BANCO", "", "", 100)
        ' 10.5 − 3 = 7.5; the 100 entered for bank 12 does not count toward bank 11.
        Assert.Equal(7.5, SaldoBanco(11, ""))
        Assert.Equal(3, CInt(Consulta("SELECT COUNT(*) FROM bancos_movimientos WHERE id_banco=11")))
    End Sub

    <Fact>
    Sub EntregasAcuentaSaldoPorFormaDePago()
        NuevaInstalacion()
        ' For account 10: 50 + 20 − 15 = 55 in total, cash 50 − 15 = 35, card 20, and VALE has no
        ' rows so it reads 0; the 99 of account 11 is left out. The per-form values are read after
        ' the total has been computed.
        Dim e As New ModuleBas.ClaseEntregasAcuenta
        e.InsertarEntregaAcuentaBD(Now, 50, 0, 10, "", "ANA", "EFEC", "")
        e.InsertarEntregaAcuentaBD(Now, 20, 0, 10, "", "ANA", "TARJ", "")
        e.InsertarEntregaAcuentaBD(Now, 0, 15, 10, "F26000001", "ANA", "EFEC", "")
        e.InsertarEntregaAcuentaBD(Now, 99, 0, 11, "", "LUIS", "EFEC", "")
        Assert.Equal(55, e.SaldoTotalEntregasAcuenta(10))
        Assert.Equal(35, e("EFEC"))
        Assert.Equal(20, e("TARJ"))
        Assert.Equal(0, e("VALE"))
    End Sub
End Class
