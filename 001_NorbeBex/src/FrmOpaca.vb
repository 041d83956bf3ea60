''' <summary>
''' Shows this form first and then the caller window in front of it, either modally or non-modally.
''' Clicking this form shows the caller again and brings it to the front.
''' </summary>
Public Class FrmOpaca
    Private _frmLLamante As Form

    Public Sub Mostrar(ByVal VentanaLLamante As Form, ByVal ModoModal As Boolean)
        _frmLLamante = VentanaLLamante
        Show()
        If ModoModal Then
            ' ShowDialog blocks here until the caller closes, with this form already displayed
            ' behind it.
            _frmLLamante.ShowDialog()
        Else
            _frmLLamante.Show()
            _frmLLamante.MinimizeBox = False
            _frmLLamante.BringToFront()
        End If
    End Sub
    Public Sub Ocultar()
        _frmLLamante = Nothing
        Me.Close()
    End Sub
    Private Sub FrmOpaca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        _frmLLamante.Show()
        _frmLLamante.BringToFront()
    End Sub
    Private Sub FrmOpaca_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
