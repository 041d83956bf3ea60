''' <summary>
''' Shows itself as a backdrop and then the given form on top, modal or not; clicking the backdrop
''' raises that form again, and Ocultar closes the backdrop.
''' </summary>
Public Class FrmOpaca
    Private _frmLLamante As Form

    Public Sub Mostrar(ByVal VentanaLLamante As Form, Optional ByVal Modal As Boolean = False)
        _frmLLamante = VentanaLLamante

        _frmLLamante.MinimizeBox = False
        Me.Show()
        If Modal Then
            ' With Modal set, this call blocks until the caller closes.
            _frmLLamante.ShowDialog()
        Else
            _frmLLamante.Show()
        End If
        _frmLLamante.BringToFront()

    End Sub

    Public Sub Ocultar()
        _frmLLamante = Nothing
        Me.Close()
    End Sub

    Private Sub FrmOpaca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        _frmLLamante.Show()
        _frmLLamante.BringToFront()
    End Sub

    Private Sub FrmOpaca_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
