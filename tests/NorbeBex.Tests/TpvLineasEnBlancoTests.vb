Imports Xunit

''' <summary>La línea de más que dejaba Intro en la rejilla de una venta.</summary>
Public Class TpvLineasEnBlancoTests
    ''' <summary>
    ''' Intro dos veces en la rejilla de una factura desde su última línea: cada línea en blanco que deja tiene su fila de la
    ''' tabla; la B de la primera la marca sin error, "Portes envio" 6,50 tecleado en la última se guarda con Salvar (F9) como
    ''' una línea más, y la ventana sigue.
    ''' </summary>
    <Fact>
    Sub IntroEnLaRejillaDeUnaVentaDejaLineasQueSeBorranYseTeclean()
        Dim tpv = TpvTests.FacturaDeAna()
        Dim dgv = Ctl(Of DataGridView)(tpv, "DGV")
        TpvTests.Articulo(tpv, "A1")
        TpvTests.Articulo(tpv, "B1")
        TpvTests.ClicEnCelda(dgv, 1, "descripcion")
        Process.Start("xdotool", "key Return key Return").WaitForExit()
        EsperarA(Function() CType(dgv.DataSource, DataTable).Rows.Count = 4)
        AddHandler Application.ThreadException, AddressOf Application_ThreadException   ' como MDI_Load: el error, en un MsgBox
        Dialogos.Contestar()
        TpvTests.ClicEnCelda(dgv, 2, "ColumnaImgBorrar")
        Assert.Equal("SI", CType(dgv.DataSource, DataTable).Rows(2)("borrada"))
        Dim ultima = dgv.NewRowIndex - 1                     ' la línea en blanco de encima de la nueva
        TpvTests.ClicEnCelda(dgv, ultima, "descripcion")
        Process.Start("xdotool", "type --delay 30 ""Portes envio""").WaitForExit()
        TpvTests.ClicEnCelda(dgv, ultima, "precio")
        Process.Start("xdotool", "type --delay 30 6,50").WaitForExit()
        TpvTests.ClicEnCelda(dgv, 0, "descripcion")
        Process.Start("xdotool", "key F9").WaitForExit()    ' Salvar: guarda y abre el cobro (cancelado)
        Esperar(2000)
        RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
        Assert.Equal(1, Dialogos.Vistos.Count)              ' el cobro, ningún error
        Assert.Equal("CONSULTA 30|LIMPIEZA 10|Portes envio 6,5", String.Join("|", From r In CType(dgv.DataSource, DataTable).Rows.Cast(Of DataRow) Select r("descripcion") & " " & r("preciotag")))   ' las guardadas, vueltas a cargar
        tpv.Close()
    End Sub
End Class
