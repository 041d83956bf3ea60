' Stand-in for WMI, the Windows management service that GetObject("WinMgmts:") binds to, which cannot be
' had here: only what FrmPanelTecnico (001, 002) reads, InstancesOf("Win32_BaseBoard") and each board's
' SerialNumber, taken from the firmware table of this machine (/sys/class/dmi/id/board_serial, which only root
' may read). Without it there is no board to list. Compiled into the program, this GetObject comes before
' Visual Basic's own, which gets every other call.
Imports System.IO

Public Module WinMgmts

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If [Class] Is Nothing AndAlso String.Equals(PathName, "WinMgmts:", StringComparison.OrdinalIgnoreCase) Then Return New ServicioWMI
        Return Interaction.GetObject(PathName, [Class])
    End Function

    Public Class ServicioWMI
        Public Function InstancesOf(clase As String) As List(Of Object)
            Dim placas As New List(Of Object)
            Const Serie As String = "/sys/class/dmi/id/board_serial"
            If String.Equals(clase, "Win32_BaseBoard", StringComparison.OrdinalIgnoreCase) AndAlso File.Exists(Serie) Then
                placas.Add(New PlacaBase With {.SerialNumber = File.ReadAllText(Serie).Trim})
            End If
            Return placas
        End Function
    End Class

    Public Class PlacaBase
        Public Property SerialNumber As String
    End Class

End Module
