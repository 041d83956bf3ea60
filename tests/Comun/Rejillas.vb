''' <summary>Ayudas de RejillasTests de los tres programas.</summary>
Public Module Rejillas
    ''' <summary>Llama a un método protegido de la rejilla (OnKeyDown, OnUserDeletingRow…), como lo hace su ventana.</summary>
    Public Sub Invocar(ByVal control As Control, ByVal metodo As String, ByVal args As Object)
        GetType(DataGridView).GetMethod(metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {args})
        Esperar()
    End Sub

    ''' <summary>Teclea en la celda actual de la rejilla de la ventana con ese título, con el teclado de X, y sale con Tab.</summary>
    Public Sub TeclearEnLaVentana(ByVal titulo As String, ByVal texto As String)
        Process.Start("xdotool", "search --name ^" & titulo & "$ windowfocus type " & texto).WaitForExit() : Esperar()
        Process.Start("xdotool", "key Tab").WaitForExit() : Esperar()
    End Sub

    ''' <summary>Escribe en una celda de la rejilla como el usuario y sale de ella con Tab.</summary>
    Public Sub Teclear(ByVal dgv As DataGridView, ByVal fila As Integer, ByVal columna As String, ByVal texto As String)
        dgv.CurrentCell = dgv.Rows(fila).Cells(columna)
        dgv.BeginEdit(True)
        dgv.EditingControl.Text = texto
        GetType(DataGridView).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dgv, {Keys.Tab})
    End Sub

    ''' <summary>
    ''' En FrmConfiVerticalListado, con dos claves nuevas y la primera como fila actual, se confirma el borrado de la segunda
    ''' (la rejilla de .NET avisa así por cada fila elegida). Devuelve las claves nuevas que quedan.
    ''' </summary>
    Public Function ClavesTrasBorrarLaQueNoEsLaActual() As String
        Consulta("INSERT INTO Confi_vertical (grupo, clave, valor1) VALUES ('PRUEBA', 'CLAVE A', 'a'), ('PRUEBA', 'CLAVE B', 'b')")
        Using f As New FrmConfiVerticalListado
            f.Show() : Esperar()
            Dim ajustes = Ctl(Of DataGridView)(f, "DGV")
            Dim filas = ajustes.Rows.Cast(Of DataGridViewRow).Where(Function(r) "" & r.Cells("grupo").Value = "PRUEBA").ToList
            ajustes.CurrentCell = filas(0).Cells("valor1")
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Invocar(ajustes, "OnUserDeletingRow", New DataGridViewRowCancelEventArgs(filas(1)))
        End Using
        Return CStr(Consulta("SELECT group_concat(clave) FROM Confi_vertical WHERE grupo='PRUEBA'"))
    End Function
    ''' <summary>Escribe en una caja de la ficha (FrmVistaV) y sale de ella, como el usuario: el valor pasa a la fila.</summary>
    Public Sub EscribirEnFicha(ByVal ficha As Form, ByVal caja As String, ByVal texto As String)
        Ctl(Of TextBox)(ficha, caja).Focus()
        Ctl(Of TextBox)(ficha, caja).Text = texto
        Ctl(Of Button)(ficha, "BtnAceptar").Focus()
    End Sub
End Module
