''' <summary>
''' Provides technician tools: it encrypts typed text with claseRegistro.Encriptar, or reads the
''' motherboard serial numbers through WMI. Either way, the result goes to the clipboard and the
''' form closes.
''' </summary>
Public Class FrmPanelTecnico

    Private Sub FrmPanelTecnico_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BtnEncriptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEncriptar.Click

        ' Empty or whitespace-only input does nothing and leaves the form open. The value is
        ' trimmed before it is encrypted.
        If Not TexAencriptar.Text.Trim = "" Then
            Dim registro As New claseRegistro
            Dim EnClaro As String = registro.Encriptar(TexAencriptar.Text.Trim)
            Clipboard.SetText(EnClaro)
            MsgBox("valor encriptado en el portapapeles")
            Me.Close()
        End If
    End Sub

    Private Sub BtnNumeroSerieMB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnNumeroSerieMB.Click
        Clipboard.SetText(SystemSerialNumber())
        MsgBox("valor serial en el portapapeles")
        Me.Close()
    End Sub

    Private Sub BtnCerrarCritico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Function SystemSerialNumber() As String
        ' Late-bound WMI access; InstancesOf returns every Win32_BaseBoard instance.
        Dim objWMIService As Object = GetObject("WinMgmts:")
        Dim objPCs As Object = objWMIService.InstancesOf("Win32_BaseBoard")
        Dim objPC As Object
        Dim aux As String = ""
        For Each objPC In objPCs
            ' Each serial gets a ", " prefix. With boards "A" and "B", aux becomes ", A, B", and
            ' Substring(2) then turns it into "A, B". With no boards, the result is an empty
            ' string.
            aux = aux + ", " & objPC.SerialNumber
        Next

        If aux.Length > 0 Then
            aux = aux.Substring(2)
        End If

        Return aux
    End Function

    Private Sub BtnCerrarCritico_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrarCritico.Click
        Me.Close()
    End Sub
End Class
