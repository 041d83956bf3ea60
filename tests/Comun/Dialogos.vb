''' <summary>
''' Contesta, en orden, los diálogos modales (MsgBox, InputBox, ShowDialog) que abre el código probado,
''' como lo haría el usuario: un temporizador del hilo de la interfaz busca el formulario modal abierto.
''' </summary>
Public Module Dialogos
    Private ReadOnly Pendientes As New Queue(Of Action(Of Form))
    Private ReadOnly Contestados As New HashSet(Of Form)
    Private Ultima As Date
    Private WithEvents Reloj As New Timer With {.Interval = 150}
    ''' <summary>Título y textos de cada diálogo contestado, en orden.</summary>
    Public ReadOnly Vistos As New List(Of String)
    ''' <summary>Título y textos de cada diálogo contestado que seguía abierto 20 s después de la última respuesta: se cierra (Cancelar).</summary>
    Private ReadOnly SinCerrar As New List(Of String)

    Public Sub Contestar(ParamArray acciones() As Action(Of Form))
        Pendientes.Clear() : Vistos.Clear() : Contestados.Clear() : SinCerrar.Clear()
        For Each a In acciones : Pendientes.Enqueue(a) : Next
        Reloj.Start()
    End Sub

    ''' <summary>Cierra el diálogo con ese resultado (Sí, No, Aceptar…).</summary>
    Public Function Resultado(ByVal r As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = r
    End Function

    ''' <summary>Escribe en la primera caja de texto del diálogo (InputBox) y acepta.</summary>
    Public Function Escribir(ByVal texto As String) As Action(Of Form)
        Return Sub(f)
                   Controles(f).OfType(Of TextBox).First.Text = texto
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Falla si un diálogo contestado se quedó abierto: dice cuál y sus textos.</summary>
    Public Sub NingunoSinCerrar()
        Xunit.Assert.True(SinCerrar.Count = 0, "Contestado y sin cerrar: " & String.Join(vbLf, SinCerrar))
    End Sub

    Public Function Controles(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(h) {h}.Concat(Controles(h)))
    End Function

    ''' <summary>El texto de un MsgBox: el de Mono lo dibuja, no es un control.</summary>
    Public Function TextoDelMensaje(ByVal f As Form) As String
        Return CStr(f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
    End Function

    Private Function Textos(ByVal f As Form) As String
        Return f.Text & ": " & String.Join(" | ", Controles(f).Select(Function(c) c.Text).Where(Function(t) t <> ""))
    End Function

    Private Sub Reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Reloj.Tick
        If Now > Ultima.AddSeconds(20) Then
            For Each f In Contestados.Where(Function(c) c.Modal AndAlso c.Visible).ToList
                SinCerrar.Add(Textos(f)) : f.DialogResult = DialogResult.Cancel : Ultima = Now
            Next
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not f.Modal OrElse Not f.Visible OrElse Contestados.Contains(f) Then Continue For
            Contestados.Add(f) : Ultima = Now
            Vistos.Add(Textos(f))
            If Pendientes.Count = 0 Then Reloj.Stop() : f.DialogResult = DialogResult.Cancel : Exit Sub
            Pendientes.Dequeue()(f)
            Ultima = Now
            Exit Sub
        Next
    End Sub
End Module
