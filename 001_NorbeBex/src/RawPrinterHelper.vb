''' <summary>
''' Envía bytes sin procesar (códigos ESC/POS: cajón, corte de papel) a la impresora indicada. En
''' este sistema la impresora es una cola de CUPS, y los bytes se le entregan con
''' "lp -d impresora -o raw".
''' </summary>
Public Class RawPrinterHelper
    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Dim bytes() As Byte = Text.Encoding.GetEncoding(28591).GetBytes(szString)
        Dim info As New ProcessStartInfo("lp", "-d """ & szPrinterName & """ -o raw")
        info.UseShellExecute = False
        info.RedirectStandardInput = True
        info.RedirectStandardOutput = True
        Using p As Process = Process.Start(info)
            p.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
            p.StandardInput.Close()
            p.WaitForExit()
            Return p.ExitCode = 0
        End Using
    End Function
End Class
