Imports Xunit

''' <summary>La lista de ausentes sin avisar (FrmAcaAsa): sus citas, su impresión y cortar una para pegarla en la agenda.</summary>
Public Class AusentesTests
    <Fact>
    Sub AusenteListadoImpresoYRecitadoEnLaAgenda()
        Preparar()
        Dim ayer = Today.AddDays(-1)
        NuevaCita(ayer, "10:00", "10:30", "AUSENTE RUIZ", llego:=6)
        NuevaCita(ayer, "11:00", "11:30", "VINO GOMEZ", llego:=2)
        Using lista As New FrmAcaAsa
            lista.Show()
            Esperar()
            Dim rejilla = Ctl(Of DataGridView)(lista, "DGV")
            Assert.Equal({"AUSENTE RUIZ"}, rejilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("nombre").Value)).ToArray)
            Assert.False(rejilla.Columns("horai").Visible)
            Dim desde = Now.AddSeconds(-1)
            Ctl(Of Button)(lista, "BtnImprimir").PerformClick()
            Assert.Contains("AUSENTE RUIZ", TextoImpreso(desde, "Listado 6-ASA"))
            rejilla.CurrentCell = rejilla.Rows(0).Cells("nombre")
            Ctl(Of Button)(lista, "BtnCortar").PerformClick()
        End Using
        ' Pegada en un hueco de la agenda del 16/1/2030 a las 9:30.
        Using cal = Calendario(New Date(2030, 1, 16))
            Hueco(cal, 30)
            Ctl(Of Button)(cal, "BtnPegar").PerformClick()
        End Using
        Assert.Equal("09:30-10:00", CStr(Consulta("SELECT horaI & '-' & horaF FROM Agenda_citacion WHERE Nombre='AUSENTE RUIZ'")))
        Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM Agenda_citacion")))
    End Sub
End Class
