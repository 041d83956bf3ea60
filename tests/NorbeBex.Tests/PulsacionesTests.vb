Imports System.Reflection
Imports Xunit

''' <summary>Lo que el código hacía con PerformClick sobre un botón oculto (o en un panel oculto), que no hace nada.</summary>
Public Class PulsacionesTests
    ''' <summary>En un documento, un clic en el número de uno asociado (PanLinks) abre ese documento.</summary>
    <Fact>
    Sub ElDocumentoAsociadoSeAbreConUnClicEnSuNumero()
        Puesto()
        Dim a = Factura("10"), b = Factura("20")
        b.AsociarDocumento(a.NumDoc)
        Dim tpv As New FrmTPV With {.NumeroDocumento = b.NumDoc}
        tpv.Show() : Application.DoEvents()
        Dim enlace = Ctl(Of Panel)(tpv, "PanLinks").Controls.OfType(Of Label).Single(Function(l) l.Text = a.NumDoc)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(enlace, {EventArgs.Empty})
        Dim abierto = Predeterminado(Of MDI)().MdiChildren.OfType(Of FrmTPV).Single(Function(f) f.NumeroDocumento = a.NumDoc)
        abierto.Close() : tpv.Close()
    End Sub
End Class
