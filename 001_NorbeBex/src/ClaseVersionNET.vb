Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Versiones de .NET Framework instaladas en el ordenador, leídas de las carpetas donde están
''' instaladas: la carpeta que contiene la del framework en uso (en Windows
''' %windir%\Microsoft.NET\Framework con v2.0.50727, v4.0.30319…; con Mono /usr/lib/mono con
''' 2.0-api, 4.5…). Resultado las da en la forma "vX.Y", separadas por espacios.
''' </summary>
Public Class ClaseVersionNET
    Public ReadOnly Resultado As String = ""

    Public Sub New()
        Dim carpeta As String = Path.GetDirectoryName(Path.GetDirectoryName(GetType(Object).Assembly.Location))
        Dim versiones As New List(Of String)
        For Each subcarpeta As String In Directory.GetDirectories(carpeta)
            Dim m As Match = Regex.Match(Path.GetFileName(subcarpeta), "^v?(\d+\.\d+)")
            If m.Success AndAlso Not versiones.Contains("v" & m.Groups(1).Value) Then versiones.Add("v" & m.Groups(1).Value)
        Next
        Resultado = String.Join(" ", versiones)
    End Sub
End Class
