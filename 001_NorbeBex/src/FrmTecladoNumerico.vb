''' <summary>
''' Teclado numérico en pantalla para una caja de texto (hermano de FrmTecladoQ): parte del texto
''' de Caja y, al aceptar, lo devuelve a Caja. MostrarComa muestra la tecla de la coma decimal.
''' </summary>
Public Class FrmTecladoNumerico
    ''' <summary>
    ''' When Caja is Nothing the keypad still works but only edits its own box, and nothing is
    ''' written back.
    ''' </summary>
    Public Caja As TextBox
    Public MostrarComa As Boolean = False
    ''' <summary>
    ''' Reset on each load and set only by Aceptar, so after the form closes the caller can tell
    ''' acceptance from cancel or closing the window.
    ''' </summary>
    Public SeleccionOK As Boolean = False

    Private Sub FrmTecladoNumerico_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Location = New Point((Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2, (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2)
        SeleccionOK = False
        If Not IsNothing(Caja) Then TexNumero.Text = Caja.Text
        BtnComa.Visible = MostrarComa
    End Sub

    ''' <summary>
    ''' Also called from KeyPress with a throwaway Button whose Text is the typed character, so
    ''' mouse and keyboard share the single-comma rule.
    ''' </summary>
    Private Sub Tecla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnComa.Click
        Dim tecla As String = CType(sender, Button).Text
        ' Una sola coma decimal.
        If tecla = "," And TexNumero.Text.Contains(",") Then Beep() : Exit Sub
        TexNumero.Text &= tecla
    End Sub

    Private Sub BtnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBack.Click
        If TexNumero.Text.Length > 0 Then TexNumero.Text = TexNumero.Text.Substring(0, TexNumero.Text.Length - 1)
    End Sub

    Private Sub BtnBorrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnBorrar.Click
        TexNumero.Text = ""
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnAceptar.Click
        SeleccionOK = True
        ' Caja changes only here: cancelling leaves its text as it was.
        If Not IsNothing(Caja) Then Caja.Text = TexNumero.Text
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCancelar.Click
        SeleccionOK = False
        Me.Close()
    End Sub

    Private Sub FrmTecladoNumerico_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ","c
                ' A typed comma is ignored while the comma key is hidden.
                If e.KeyChar <> ","c Or MostrarComa Then Tecla_Click(New Button With {.Text = e.KeyChar}, e)
            Case ChrW(Keys.Back) : BtnBack.PerformClick()
            Case ChrW(Keys.Return) : BtnAceptar.PerformClick()
            Case ChrW(Keys.Escape) : BtnCancelar.PerformClick()
        End Select
        ' Every key is marked handled, including those no case matches.
        e.Handled = True
    End Sub
End Class
