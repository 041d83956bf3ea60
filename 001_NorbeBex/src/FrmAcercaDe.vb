' About box that shows a version built from the executable's last-write date, plus an activation
' status taken from two public fields the caller must set before the form loads; when not
' activated, clicking the status opens the registration form.
Imports System.IO
Public Class FrmAcercaDe

    Public RegistradoOK As Boolean = False
    ''' <summary>
    ''' Only shown in the not-activated message.
    ''' </summary>
    Public DiasQuedan As Integer


    Private Sub FrmAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim infoReader As System.IO.FileInfo
        infoReader = New System.IO.FileInfo(Application.ExecutablePath)

        ' Two-digit year, then month and day without zero padding, so day 5 shows as "5", not
        ' "05".
        LabVer.Text = "Ver.: " & infoReader.LastWriteTime.Year.ToString.Substring(2, 2) & "." & infoReader.LastWriteTime.Month & "." & infoReader.LastWriteTime.Day

        If RegistradoOK Then
            LabRegistro.Text = "Aplicación activada"
            LabRegistro.ForeColor = Color.Green
        Else
            LabRegistro.Text = "Aplicación NO activada (Quedan " & DiasQuedan & " dias)"
            LabRegistro.ForeColor = Color.Red
        End If
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.proveedor.example")

        ' Switches the link to its visited colour.
        LinkLabel1.LinkVisited = True
    End Sub

    Private Sub LabRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabRegistro.Click
        If RegistradoOK Then
            MsgBox("¡Aplicación registrada correctamente!", vbInformation)
        Else
            ' Disposing the default instance makes the next reference create a fresh form, so the
            ' value below reaches a new instance.
            FrmRegistro.Dispose()
            FrmRegistro.valorAcodificar = pConfiguracion.VerticalClave("CIF", "?")
            FrmRegistro.Show()
        End If
    End Sub

    Private Sub LinManual_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinManual.LinkClicked
        System.Diagnostics.Process.Start("http://www.proveedor.example/proyectos/BrinoLix/ManualBrinoLix.pdf")

        LinManual.LinkVisited = True
    End Sub
End Class
