Public Class FrmPanelTecnico

    ' Panel que se muestra desde AcercaDe.vb desde CreaFacturas para encriptar entradas de registros y tambien el numero de serie de la placa base.


    Private Sub FrmPanelTecnico_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    Private Sub BtnEncriptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEncriptar.Click
        'codificar un valor de Registro
        If TexAencriptar.Text.Trim <> "" Then
            Dim Codificado As String
            Dim reg As claseRegistro = New claseRegistro
            Codificado = reg.Encriptar(TexAencriptar.Text.Trim)
            Clipboard.SetText(Codificado)
            MsgBox("valor encriptado en el portapapeles")
            Me.Close()
        End If
    End Sub

    Private Sub BtnNumeroSerieMB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNumeroSerieMB.Click
        'leer el n de serie de la Mother Board
        Clipboard.SetText(SystemSerialNumber())
        MsgBox("valor serial en el portapapeles")
        Me.Close()
    End Sub


    Private Sub BtnCerrarCritico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Function SystemSerialNumber() As String
        'regresa el numero de serie del equipo 
        'Camb el 27/09/18
        Dim WMI As Object
        Dim OSs As Object
        Dim strSystemSerialNumber As String
        Dim os As Object
        ' Late-bound WMI calls need Option Strict Off in this file.
        WMI = GetObject("WinMgmts:")
        strSystemSerialNumber = ""
        OSs = WMI.InstancesOf("Win32_BaseBoard")
        For Each os In OSs
            strSystemSerialNumber = strSystemSerialNumber & ", " & os.SerialNumber
        Next

        ' Each serial is prefixed with ", ", so the first two characters are dropped. Two boards
        ' "A" and "B" give ", A, B", which becomes "A, B". No boards leaves an empty string.
        If strSystemSerialNumber.Length > 0 Then strSystemSerialNumber = strSystemSerialNumber.Substring(2)
        Return strSystemSerialNumber

    End Function

    ''' <summary>
    ''' This is the handler wired to the Cerrar button.
    ''' </summary>
    Private Sub BtnCerrarCritico_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrarCritico.Click
        Me.Close()
    End Sub
End Class
