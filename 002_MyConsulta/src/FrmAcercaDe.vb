''' <summary>
''' Shows an about box with a localized description, a version string taken from the executable
''' file's last write time, and an activation status that is green or red depending on RegistradoOK.
''' The caller must set RegistradoOK before the form loads. Clicking the status label either
''' confirms activation or opens a fresh registration form seeded with a configuration value, and
''' the link labels open web pages through the shell.
''' </summary>
Public Class FrmAcercaDe
    ''' <summary>
    ''' Read in Load and in the status label click; left False, the dialog reports the application
    ''' as not activated.
    ''' </summary>
    Public RegistradoOK As Boolean = False

    Private Sub FrmAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.LabAcercaDe.Text = My.Resources.Idioma.LabAcercaDe 'Programa para la gestión integral de la consulta

        Dim fiModulo As New System.IO.FileInfo(System.Windows.Forms.Application.ExecutablePath)
        ' The version shown is the executable's last modification timestamp in the current
        ' culture's format, so rebuilding or copying the file changes it.
        LabVer.Text = "Ver.: " & fiModulo.LastWriteTime

        If RegistradoOK = True Then
            LabRegistro.Text = My.Resources.Idioma.AplicacionActivada
            LabRegistro.ForeColor = Color.Green
        Else
            LabRegistro.Text = My.Resources.Idioma.AplicacionNoActivada
            LabRegistro.ForeColor = Color.Red
        End If

    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://www.nordania.com")
        LinkLabel1.LinkVisited = True
    End Sub

    Private Sub LabRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabRegistro.Click
        If RegistradoOK = True Then
            MsgBox("¡" & My.Resources.Idioma.AplicacionRegOK & "!", MsgBoxStyle.Information)
        Else
            ' Disposing the default instance first means the next access creates a new
            ' FrmRegistro, so no earlier registration state carries over.
            FrmRegistro.Dispose()
            ' Assigned before Show so the registration form already holds the value when it is
            ' displayed.
            FrmRegistro.valorAcodificar = pConfiguracion.VerticalClave("CIF", "?")
            FrmRegistro.Show()
        End If
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("http://www.nordania.com/proyectos/myConsulta/MyConsulta.pdf")
        LinkLabel2.LinkVisited = True
    End Sub
End Class
