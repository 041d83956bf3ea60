' Stand-in for PDFCreator (the PDF virtual printer and its COM library PDFCreator.clsPDFCreator),
' with only the members FrmVisorConPdfCreator calls. The printer named "PDFCreator" is a CUPS
' queue with the cups-pdf backend, made by stubs/impresora-pdf.sh before the program starts (as
' PDFCreator's installer makes its printer; Mono reads the printer list once, at the start).
' cups-pdf writes the job into its output folder ("Out" in /etc/cups/cups-pdf.conf); this class
' then moves that PDF to AutosaveDirectory\AutosaveFilename.pdf, where the code expects it.
Imports System.IO
Imports System.Threading

Namespace PDFCreator

    Public Class clsPDFCreator
        Private ReadOnly Opciones As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Private Vigilante As Thread
        Private TrabajoAnterior As Integer
        Public cDefaultPrinter As String = "PDFCreator"

        Public Function cStart(ByVal Parametros As String, ByVal ForzarNuevaInstancia As Boolean) As Boolean
            Return Ejecutar("lpstat", "-p PDFCreator") = 0
        End Function

        Public Property cOption(ByVal Nombre As String) As Object
            Get
                Return If(Opciones.ContainsKey(Nombre), Opciones(Nombre), Nothing)
            End Get
            Set(ByVal value As Object)
                Opciones(Nombre) = value
            End Set
        End Property

        Public Sub cClearCache()
        End Sub

        ''' <summary>False lets the printer work: from here on the next job is collected.</summary>
        Public WriteOnly Property cPrinterStop As Boolean
            Set(ByVal value As Boolean)
                If value Or (Vigilante IsNot Nothing AndAlso Vigilante.IsAlive) Then Exit Property
                TrabajoAnterior = UltimoTrabajo()
                Vigilante = New Thread(AddressOf RecogerPdf) With {.IsBackground = True}
                Vigilante.Start()
            End Set
        End Property

        Public ReadOnly Property cProgramIsRunning As Boolean
            Get
                Return Vigilante IsNot Nothing AndAlso Vigilante.IsAlive
            End Get
        End Property

        Public Sub cClose()
        End Sub

        ' Waits up to a minute for the next job of the PDFCreator queue (cups-pdf names its file
        ' "…job_<id>.pdf") and moves that file to the autosave path.
        Private Sub RecogerPdf()
            Dim salida As String = CarpetaCupsPdf()
            Dim destino As String = Path.Combine("" & cOption("AutosaveDirectory"), cOption("AutosaveFilename") & ".pdf")
            For i As Integer = 1 To 120
                Thread.Sleep(500)
                Dim trabajo As Integer = UltimoTrabajo()
                If trabajo <= TrabajoAnterior OrElse Not Directory.Exists(salida) Then Continue For
                Dim f() As String = Directory.GetFiles(salida, "*job_" & trabajo & ".pdf")
                If f.Length = 0 Then Continue For
                Thread.Sleep(1000) ' cups-pdf ha terminado de escribir
                If File.Exists(destino) Then File.Delete(destino)
                File.Move(f(0), destino)
                Exit Sub
            Next
        End Sub

        ' The highest job id of the PDFCreator queue, from "lpstat -W all -o PDFCreator".
        Private Shared Function UltimoTrabajo() As Integer
            Dim mayor As Integer = 0
            Dim info As New ProcessStartInfo("lpstat", "-W all -o PDFCreator") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using p As Process = Process.Start(info)
                For Each linea As String In p.StandardOutput.ReadToEnd.Split(ControlChars.Lf)
                    Dim m = Text.RegularExpressions.Regex.Match(linea, "^PDFCreator-(\d+)\s")
                    If m.Success Then mayor = Math.Max(mayor, CInt(m.Groups(1).Value))
                Next
                p.WaitForExit()
            End Using
            Return mayor
        End Function

        Private Shared Function CarpetaCupsPdf() As String
            Dim home As String = Environment.GetEnvironmentVariable("HOME")
            Dim carpeta As String = "${HOME}/PDF"
            If File.Exists("/etc/cups/cups-pdf.conf") Then
                For Each linea As String In File.ReadAllLines("/etc/cups/cups-pdf.conf")
                    If linea.StartsWith("Out ") Then carpeta = linea.Substring(4).Trim
                Next
            End If
            Return carpeta.Replace("${HOME}", home)
        End Function

        Private Shared Function Ejecutar(ByVal Programa As String, ByVal Argumentos As String) As Integer
            Try
                Dim info As New ProcessStartInfo(Programa, Argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
                Using p As Process = Process.Start(info)
                    p.WaitForExit()
                    Return p.ExitCode
                End Using
            Catch
                Return -1
            End Try
        End Function
    End Class

    Public Class clsPDFCreatorOptions
    End Class

    Public Class clsPDFCreatorError
    End Class

End Namespace
