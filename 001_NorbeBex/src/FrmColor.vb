''' <summary>
''' Color de la aplicación (clave "COLOR DE LA APLICACION", valor ToArgb, que MDI_Load aplica
''' al arrancar). colorActual es el guardado al abrir y colorNuevo el elegido.
''' </summary>
Public Class FrmColor
    Inherits System.Windows.Forms.Form
    Public colorActual As Color
    Public colorNuevo As Color
    Private WithEvents PanColor As New Panel With {.Location = New Point(12, 12), .Size = New Size(260, 80), .BorderStyle = BorderStyle.FixedSingle}
    Private WithEvents BtnCambiar As New Button With {.Text = "Cambiar color...", .Location = New Point(12, 104), .Size = New Size(120, 30)}
    Private WithEvents BtnAceptar As New Button With {.Text = "Aceptar", .Location = New Point(142, 104), .Size = New Size(62, 30)}
    Private WithEvents BtnCancelar As New Button With {.Text = "Cancelar", .Location = New Point(210, 104), .Size = New Size(62, 30)}

    Public Sub New()
        Me.Text = "Color de la aplicación"
        Me.ClientSize = New Size(284, 146)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.AcceptButton = BtnAceptar
        Me.CancelButton = BtnCancelar
        Me.Controls.AddRange(New Control() {PanColor, BtnCambiar, BtnAceptar, BtnCancelar})
    End Sub

    Private Sub FrmColor_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        ' Se lee cada vez que se abre (la instancia por defecto se reutiliza), con el mismo color por defecto que MDI_Load.
        colorActual = Color.FromArgb(CInt(pConfiguracion.VerticalClave("COLOR DE LA APLICACION", Color.FromArgb(192, 192, 255).ToArgb)))
        colorNuevo = colorActual
        PanColor.BackColor = colorActual
    End Sub

    Private Sub BtnCambiar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCambiar.Click
        Dim dlg As New ColorDialog With {.Color = PanColor.BackColor, .FullOpen = True}
        If dlg.ShowDialog() = DialogResult.OK Then PanColor.BackColor = dlg.Color
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAceptar.Click
        colorNuevo = PanColor.BackColor
        pConfiguracion.VerticalSet("COLOR DE LA APLICACION") = colorNuevo.ToArgb
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancelar.Click
        colorNuevo = colorActual
        Me.Close()
    End Sub
End Class
