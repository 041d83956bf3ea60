''' <summary>
''' Small browser window of the toolbar's hidden "Web" button (MDI.Especialidades.vb): an address box
''' and the page.
''' </summary>
Public Class FrmWebBrowser
    Inherits Form
    Friend WithEvents TexDireccion As New TextBox
    Friend WithEvents Navegador As New WebBrowser

    Public Sub New()
        Text = "Web"
        Size = New Size(900, 650)
        TexDireccion.Dock = DockStyle.Top
        Navegador.Dock = DockStyle.Fill
        ' Navegador is added before TexDireccion because docking is laid out from the last-added
        ' control, so the address box takes its top strip first and the page fills what remains.
        Controls.Add(Navegador)
        Controls.Add(TexDireccion)
    End Sub

    Private Sub TexDireccion_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TexDireccion.KeyDown
        If e.KeyCode = Keys.Enter AndAlso TexDireccion.Text.Trim <> "" Then
            Navegador.Navigate(TexDireccion.Text.Trim)
            ' This keeps the Enter key from reaching the single-line box, which would beep.
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub Navegador_Navigated(ByVal sender As Object, ByVal e As WebBrowserNavigatedEventArgs) Handles Navegador.Navigated
        ' Links followed inside the page also update the box.
        TexDireccion.Text = e.Url.ToString
    End Sub
End Class
