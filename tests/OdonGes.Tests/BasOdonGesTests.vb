' Checks the shared helpers: a new install creating both Access databases with their seed rows,
' date formatting for Access, age calculation, date text normalization, patient alerts and the
' first visit. The tests that prepare a database read it back through Consulta.
Imports System.IO
Imports Xunit

Public Class BasOdonGesTests
    <Fact>
    Sub PrimeraEjecucionCreaLasDosBasesDeDatos()
        Dim carpeta As String = NuevaInstalacion()
        Assert.True(File.Exists(carpeta & "OdonGes.accdb"))
        Assert.True(File.Exists(carpeta & "NorbeBex.accdb"))
        Assert.Equal(0, CInt(Consulta("SELECT COUNT(*) FROM Agenda_Usuarios")))
        Assert.True(CInt(Consulta("SELECT COUNT(*) FROM O_Coordenadas")) >= 32)
        ' This query uses the second database's connection string instead of the default one.
        Assert.Equal(9, CInt(Consulta("SELECT COUNT(*) FROM cuentas WHERE id_cuenta<10", pCadenaConexionBrinoLix)))
    End Sub

    <Fact>
    Sub FechasParaAccessYEdad()
        ' Month comes first and no leading zeros are added: 5 December 2026 gives "12/5/2026".
        Assert.Equal("12/5/2026", fechaUSA(New Date(2026, 12, 5)))
        Assert.Equal("30", calculaEdad(Format(Today.AddYears(-30), "dd/MM/yyyy")))
        ' One day short of thirty years means the birthday has not arrived yet, so the age drops
        ' to 29.
        Assert.Equal("29", calculaEdad(Format(Today.AddYears(-30).AddDays(1), "dd/MM/yyyy")))
        Assert.Equal("", calculaEdad("no es fecha"))
    End Sub

    ' La fecha de nacimiento del paciente (FrmPaciente) se escribe con guiones o sin separador y queda dd/MM/yyyy.
    <Fact>
    Sub CompruebaFechaNormalizaYLimita()
        Dim caja As New TextBox With {.Text = "05-03-1980"}
        Assert.True(compruebaFecha(caja, "-", False, CDate("01/02/1903"), Now))
        Assert.Equal("05/03/1980", caja.Text)
        ' Eight digits with no separator are read as ddMMyyyy and rewritten with slashes.
        caja.Text = "24121999"
        Assert.True(compruebaFecha(caja, "-", False, CDate("01/02/1903"), Now))
        Assert.Equal("24/12/1999", caja.Text)
        caja.Text = Format(Today.AddDays(3), "dd-MM-yyyy")
        ' Three days ahead is later than the upper bound Now, so the date is rejected.
        Assert.False(compruebaFecha(caja, "-", False, CDate("01/02/1903"), Now))
        caja.Text = "31-02-1980"
        ' The text has the right shape but 31 February does not exist, so it is rejected.
        Assert.False(compruebaFecha(caja, "-", False, CDate("01/02/1903"), Now))
    End Sub

    <Fact>
    Sub AlertasYPrimeraVisitaDelPaciente()
        Preparar()
        Dim conAlerta As Long = NuevoPaciente("ALERGICO PEREZ", "Penicilina")
        Dim sinAlerta As Long = NuevoPaciente("SANO PEREZ")
        ' With alerta1 cleared, the alert now comes only from alerta4.
        Consulta("UPDATE paciente SET alerta1=NULL, alerta4='Latex' WHERE cp=" & conAlerta)
        Assert.True(verSiHayAlertas(conAlerta))
        Assert.False(verSiHayAlertas(sinAlerta))
        ' GenerarPrimeraVista takes the patient object, so its CP is set before the call.
        pPaciente.CP = sinAlerta
        Dim c_vg As Long = GenerarPrimeraVista(pPaciente)
        Assert.True(c_vg > 0)
        Assert.Equal(sinAlerta, CLng(Consulta("SELECT cp FROM VisitasG WHERE C_Vg=" & c_vg)))
        Assert.Equal(Today, CDate(Consulta("SELECT fechaC FROM VisitasG WHERE C_Vg=" & c_vg)))
    End Sub
End Class
