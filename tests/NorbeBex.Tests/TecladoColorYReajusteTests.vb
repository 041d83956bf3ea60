' Three tests drive dialogs through Dialogos.Contestar: the numeric keypad of an advance payment,
' the application colour dialog and the renumbering of invoices. Pulsar builds the answer: an
' action that takes the opened form and clicks its buttons by caption, in the given order. The
' answer is registered before the click that opens the dialog. The results are then checked on the
' form and in the database.
Imports Xunit

''' <summary>El teclado numérico, el color de la aplicación y el reajuste de facturas.</summary>
Public Class TecladoColorYReajusteTests
    ''' <summary>
    ''' Each caption needs a matching button, because First throws when no button has that text.
    ''' </summary>
    Private Shared Function Pulsar(ParamArray teclas() As String) As Action(Of Form)
        Return Sub(f)
                   For Each t In teclas
                       Controles(f).OfType(Of Button).First(Function(b) b.Text = t).PerformClick()
                   Next
               End Sub
    End Function

    <Fact>
    Sub TecladoNumericoLlenaElImporteDeLaEntregaAcuenta()
        Puesto()
        Dim entrega As New FrmEntregasAcuenta
        entrega.Show() : Application.DoEvents()
        Dim importe = Ctl(Of TextBox)(entrega, "TexImporte")
        ' The box starts at "7", and "C" clears it; the keys then give "12,5", so the second comma
        ' adds nothing. A later "9" followed by Cancelar leaves "12,5" unchanged.
        importe.Text = "7"
        Dialogos.Contestar(Pulsar("C", "1", "2", ",", "5", ",", "Aceptar"))
        Ctl(Of Button)(entrega, "BtnTecladoImporte").PerformClick()
        Assert.Equal("12,5", importe.Text)
        Dialogos.Contestar(Pulsar("9", "Cancelar"))
        Ctl(Of Button)(entrega, "BtnTecladoImporte").PerformClick()
        Assert.Equal("12,5", importe.Text)
        entrega.Close()
    End Sub

    <Fact>
    Sub ColorElegidoSeGuardaYloLeeLaSiguienteApertura()
        Puesto()
        Dim verde = Drawing.Color.FromArgb(0, 128, 0)
        ' Sets the first panel of the dialog to green before pressing Aceptar. The colour is
        ' stored in confi_vertical as the text of its ARGB integer.
        Dialogos.Contestar(Sub(f)
                               Controles(f).OfType(Of Panel).First.BackColor = verde
                               Pulsar("Aceptar")(f)
                           End Sub)
        Dim frm As New FrmColor
        frm.ShowDialog()
        Assert.Equal(verde.ToArgb, frm.colorNuevo.ToArgb)
        Assert.Equal(verde.ToArgb.ToString, CStr(Consulta("SELECT valor1 FROM confi_vertical WHERE clave='COLOR DE LA APLICACION'")))
        ' When the dialog is cancelled on a second opening, colorActual still returns the saved
        ' green.
        Dialogos.Contestar(Pulsar("Cancelar"))
        frm.ShowDialog()
        Assert.Equal(verde.ToArgb, frm.colorActual.ToArgb)
    End Sub

    <Fact>
    Sub ReajusteRenumeraLasFacturasDelAñoSinHuecos()
        Puesto()
        Dim año = Now.Year
        Dim aa = Format(año Mod 100, "00")
        Dim docs = {Factura("10"), Factura("20"), Factura("30"), Factura("40")}
        ' Three invoices carry this year's numbers 3, 1 and 7 and are dated 10, 11 and 12 January.
        ' The fourth, dated 13 January, carries last year's suffix.
        Dim numeros = {"00003/" & aa, "00001/" & aa, "00007/" & aa, "00001/" & Format((año - 1) Mod 100, "00")}
        For i = 0 To 3
            Consulta("UPDATE documentos SET factura='" & numeros(i) & "', fecha=#" & fechaUSA(New Date(año, 1, 10 + i)) & "# WHERE numdoc='" & docs(i).NumDoc & "'")
        Next
        Dim reajuste As New FrmSollelix With {.Año = CStr(año)}
        reajuste.Show() : Application.DoEvents()
        ' The answers are given in order: Yes to the confirmation, then OK to the next dialog.
        Dialogos.Contestar(Resultado(DialogResult.Yes), Resultado(DialogResult.OK))
        Controles(reajuste).OfType(Of Button).First(Function(b) b.Text = "Reajustar").PerformClick()
        Dim nuevos = docs.Select(Function(d) CStr(Consulta("SELECT factura FROM documentos WHERE numdoc='" & d.NumDoc & "'"))).ToArray
        ' This year's invoices are renumbered 1, 2 and 3 in date order, and the invoice with last
        ' year's number keeps it; the counter is left at 3.
        Assert.Equal({"00001/" & aa, "00002/" & aa, "00003/" & aa, numeros(3)}, nuevos)
        Assert.Equal(3, CInt(Consulta("SELECT NumFacO FROM contadores WHERE Id_contador=1")))
        reajuste.Close()
    End Sub
End Class
