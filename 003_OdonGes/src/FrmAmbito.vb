''' <summary>
''' Pregunta a qué parte de la boca se aplica un tratamiento (su ámbito) la primera vez que se usa
''' (FrmOdon). Ambito queda en BOCA, PIEZA, ZONA, 1 RAIZ, 2 RAIZ, 3 RAIZ o CUAD, o "" si se cancela.
''' </summary>
Public Class FrmAmbito
    Inherits System.Windows.Forms.Form
    Public Titulo As String = ""
    Public Ambito As String = ""

    Private LabTitulo As New Label

    Public Sub New()
        Dim panel As New FlowLayoutPanel
        panel.Dock = DockStyle.Fill
        panel.FlowDirection = FlowDirection.TopDown
        panel.Padding = New Padding(10)
        LabTitulo.AutoSize = True
        LabTitulo.Font = New Font("Tahoma", 10, FontStyle.Bold)
        panel.Controls.Add(LabTitulo)
        For Each opcion As String In New String() {"BOCA", "PIEZA", "ZONA", "1 RAIZ", "2 RAIZ", "3 RAIZ", "CUAD", ""}
            Dim boton As New Button
            boton.Text = If(opcion = "", "Cancelar", opcion)
            boton.Tag = opcion
            boton.Size = New Size(220, 30)
            AddHandler boton.Click, AddressOf Boton_Click
            panel.Controls.Add(boton)
        Next
        Controls.Add(panel)
        ClientSize = New Size(250, 330)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        KeyPreview = True
        Text = "Ámbito del tratamiento"
    End Sub

    Private Sub FrmAmbito_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Ambito = ""
        LabTitulo.Text = Titulo
    End Sub

    Private Sub Boton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Ambito = CType(sender, Button).Tag
        Close()
    End Sub

    Private Sub FrmAmbito_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub
End Class
