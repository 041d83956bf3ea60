Imports System.IO

''' <summary>
''' Arranca el programa de verdad (mono Programa.exe) en una carpeta, en la misma pantalla virtual que las
''' pruebas, y lo maneja con el teclado como un usuario (xdotool): sirve para los pasos que acaban con End.
''' </summary>
Public Class Programa
    Implements IDisposable
    Public ReadOnly Proceso As Process

    ''' <param name="entorno">Variables de entorno añadidas a las del programa (p. ej. http_proxy).</param>
    Public Sub New(ByVal exe As String, ByVal carpeta As String, Optional ByVal argumentos As String = "", Optional ByVal entorno As Dictionary(Of String, String) = Nothing)
        Dim inicio As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & argumentos) With {
            .WorkingDirectory = carpeta, .UseShellExecute = False}
        If entorno IsNot Nothing Then
            For Each v In entorno : inicio.EnvironmentVariables(v.Key) = v.Value : Next
        End If
        ' Sin gestor de ventanas las teclas van a la ventana bajo el ratón: al centro, donde salen sus diálogos
        ' (una prueba anterior que hizo clic lo deja en otro sitio).
        Xdotool("mousemove " & Screen.PrimaryScreen.Bounds.Width \ 2 & " " & Screen.PrimaryScreen.Bounds.Height \ 2)
        Proceso = Process.Start(inicio)
    End Sub

    ''' <summary>Espera a que haya una ventana visible cuyo título contenga el texto (xdotool search).</summary>
    Public Function EsperarVentana(ByVal titulo As String, Optional ByVal segundos As Integer = 30) As Boolean
        Dim limite = Now.AddSeconds(segundos)
        Do While Now < limite And Not Proceso.HasExited
            If Xdotool("search --onlyvisible --name """ & titulo & """").Trim <> "" Then Return True
            Threading.Thread.Sleep(300)
        Loop
        Return False
    End Function

    ''' <summary>Pulsa teclas (nombres de xdotool: Return, Tab, Escape, alt+s…) en la ventana que tiene el foco.</summary>
    Public Sub Teclas(ParamArray teclas() As String)
        For Each t In teclas
            Threading.Thread.Sleep(400)
            Xdotool("key " & t)
        Next
    End Sub

    Public Sub Escribir(ByVal texto As String)
        Threading.Thread.Sleep(400)
        Xdotool("type --delay 30 """ & texto & """")
    End Sub

    Public Function Terminado(Optional ByVal segundos As Integer = 30) As Boolean
        Return Proceso.WaitForExit(segundos * 1000)
    End Function

    Private Shared Function Xdotool(ByVal argumentos As String) As String
        Dim p = Process.Start(New ProcessStartInfo("xdotool", argumentos) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim salida = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        Return salida
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Proceso.HasExited Then Proceso.Kill()
    End Sub
End Class
