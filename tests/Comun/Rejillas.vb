''' <summary>Ayudas de RejillasTests de los tres programas.</summary>
Public Module Rejillas
    ''' <summary>Escribe en una caja de la ficha (FrmVistaV) y sale de ella, como el usuario: el valor pasa a la fila.</summary>
    Public Sub EscribirEnFicha(ByVal ficha As Form, ByVal caja As String, ByVal texto As String)
        Ctl(Of TextBox)(ficha, caja).Focus()
        Ctl(Of TextBox)(ficha, caja).Text = texto
        Ctl(Of Button)(ficha, "BtnAceptar").Focus()
    End Sub
End Module
