Imports System.IO
Imports Xunit

''' <summary>El doble clic en la cabecera de una fila de los archivos asociados del paciente, con el ratón de verdad.</summary>
Public Class ArchivosAsociadosTests
    ' El doble clic en la cabecera de la segunda fila abre el archivo de esa fila (cada archivo, un guion que deja su marca).
    <Fact>
    Sub ArchivoAsociadoAbiertoPorLaCabeceraDeSuFila()
        Dim carpeta = Preparar()
        Dim dia = 1
        For Each archivo In {"analitica", "radiografia"}           ' la lista va por fecha
            File.WriteAllText(carpeta & archivo & ".sh", "#!/bin/sh" & vbLf & "touch '" & carpeta & archivo & ".abierto'" & vbLf)
            Process.Start("chmod", "+x " & carpeta & archivo & ".sh").WaitForExit()
            dia += 1
            Consulta("INSERT INTO asociados (fecha, ruta, tabla, descripcion, cp, id) VALUES (#3/" & dia & "/2026#, '" & carpeta & archivo & ".sh', 'PACIENTE', '" & archivo & "', 1, 0)")
        Next
        Using ficha As New FrmPaciente With {.CP = 1}
            ficha.Show() : Esperar()
            Dialogos.Contestar(Sub(asociados)
                                   Dim dgv = Ctl(Of DataGridView)(asociados, "DGV")
                                   Dim r = dgv.GetRowDisplayRectangle(1, False)
                                   Dim p = dgv.PointToScreen(New Point(5, r.Y + r.Height \ 2))
                                   Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click --repeat 2 --delay 80 1").WaitForExit()
                                   Esperar(1500)
                                   asociados.DialogResult = DialogResult.Cancel
                               End Sub)
            Dim boton = Ctl(Of Button)(ficha, "BtnAsociados")
            Dim b = boton.PointToScreen(New Point(boton.Width \ 2, boton.Height \ 2))
            Process.Start("xdotool", "mousemove " & b.X & " " & b.Y & " click 1").WaitForExit()
            Esperar()
        End Using
        Assert.Equal({False, True}, {File.Exists(carpeta & "analitica.abierto"), File.Exists(carpeta & "radiografia.abierto")})
    End Sub
End Class
