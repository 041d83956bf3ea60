''' <summary>
''' An about dialog whose caller must set the public fields Cerrando, DiasQueda and RegistradoOK
''' before showing it, because the Load handler reads them once to set up the button, wait picture
''' and activation label. The version text comes from the executable's last-write timestamp.
''' Clicking the activation label either confirms registration or opens a fresh registration form
''' seeded with a configuration value.
''' </summary>
Public Class FrmAcercaDe
    Public Cerrando As Boolean = False
    Public DiasQueda As Short
    Public RegistradoOK As Boolean = False

    Private Sub FrmAcercaDe_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In closing mode the accept button is hidden so the dialog can't be dismissed, and the
        ' wait picture stays visible.
        If Cerrando = True Then
            Me.BtnAceptar.Visible = False
            Me.LabTitulo.Text = "Un momento...Cerrando"
        Else
            Me.PicWait.Visible = False
        End If
        Dim versiondll As New System.IO.FileInfo(Application.ExecutablePath)
        ' Mid from position 3 keeps the last two digits of the year; month and day are not
        ' zero-padded.
        Me.LabVer.Text = "Ver.: " & Mid(versiondll.LastWriteTime.Year, 3) & "." & versiondll.LastWriteTime.Month & "." & versiondll.LastWriteTime.Day
        Me.Location = New Point(200, 200)

        If Me.RegistradoOK = True Then
            Me.LabRegistro.Text = "Aplicación activada"
            Me.LabRegistro.ForeColor = Color.Green
        Else
            Me.LabRegistro.Text = "Aplicación NO activada (Quedan " & Me.DiasQueda & " dias)"
            Me.LabRegistro.ForeColor = Color.Red
        End If
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://www.softdental.example")
        LinkLabel1.LinkVisited = True
    End Sub

    Private Sub FrmAcercaDe_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim formRectangle As New Rectangle(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
        Using pen1 As New Pen(Color.DarkMagenta, 2.0F)
            e.Graphics.DrawRectangle(pen1, formRectangle)
        End Using
    End Sub

    Private Sub LabRegistro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabRegistro.Click
        If Me.RegistradoOK = True Then
            MsgBox("¡Aplicación registrada correctamente!", MsgBoxStyle.Information)
        Else
            ' Disposing the default instance makes the next My.Forms access create a new form, so
            ' valorAcodificar is set on that new instance before it is shown.
            My.Forms.FrmRegistro.Dispose()
            My.Forms.FrmRegistro.valorAcodificar = CStr(BasOdonGes.pConfiguracion.VerticalClave("CIF", "?"))
            My.Forms.FrmRegistro.Show()
        End If
    End Sub
End Class
