' Acts as a backdrop form shown behind a caller form, keeping the caller in front of it. Mostrar
' stores the caller, then shows this form and the caller on top, and a click on the backdrop
' raises the caller again. Ocultar clears the reference and closes the backdrop.
Imports System.Windows.Forms

Public Class FrmOpaca
    Private _frmLLamante As Form 'Variable privada para almacenar la ventana LLamante.

    '------------------------------------------- Muestra La ventana  Opaca y la Ventana LLamante ----------------------------------
    Public Sub Mostrar(ByVal VentanaLLamante As Form)
        _frmLLamante = VentanaLLamante
        ' Showing this form before the caller lets the caller open above it.
        Me.Show()
        _frmLLamante.Show()
        _frmLLamante.MinimizeBox = False
        _frmLLamante.BringToFront()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------------

    '------------------------------------------------ Oculta La Ventana  Opaca     ------------------------------------------------
    Public Sub Ocultar()
        _frmLLamante = Nothing
        Me.Close()
    End Sub
    '------------------------------------------------------------------------------------------------------------------------------

    Private Sub FrmOpaca_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        ' Relies on Mostrar having stored the caller first.
        _frmLLamante.Show()
        _frmLLamante.BringToFront()
    End Sub

    Private Sub FrmOpaca_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Plays the system sound each time the backdrop loads.
        Beep()
    End Sub
End Class
