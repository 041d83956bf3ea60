Imports Xunit

''' <summary>Cada formulario del programa se crea y se muestra sin error de recursos.</summary>
Public Class FormulariosTests
    <Fact>
    Sub CadaFormularioSeCreaYSeMuestra()
        Preparar()
        pPaciente.CP = NuevoPaciente("PEREZ ANA")
        Dim fallos As New List(Of String)
        Dim tipos = GetType(BasOdonGes).Assembly.GetTypes.Where(Function(t) t.IsSubclassOf(GetType(Form)) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing)
        Dim actual As String = ""
        Dim enEventos As Threading.ThreadExceptionEventHandler = Sub(o, e) fallos.Add(actual & ": " & e.Exception.Message & " " & e.Exception.StackTrace.Split(CChar(vbLf)).FirstOrDefault(Function(l) l.Contains(" OdonGes.")))
        AddHandler Application.ThreadException, enEventos          ' lo que falle en Load, Paint…
        ' Sin lo que solo sus llamadores les dan (la rejilla, la consulta, los médicos…), que sus trabajos prueban.
        Dim deLlamador = {"MDI", "FrmImpRecetaOficial", "FrmSelMedico", "FrmVistaV", "FrmSMSmensarioEnvioMasivo", "FrmVisor"}
        For Each tipo In tipos.Where(Function(t) Not deLlamador.Contains(t.Name))
            actual = tipo.Name
            Try
                Using f = CType(Activator.CreateInstance(tipo), Form)
                    ' lo que sus llamadores fijan antes de mostrarlos
                    If TypeOf f Is FrmCalendar Then CType(f, FrmCalendar).FechaSel = Today
                    If TypeOf f Is FrmVistaH Then
                        CType(f, FrmVistaH).SqlString = "SELECT * FROM Confi_Horizontal"
                        CType(f, FrmVistaH).NombreTabla = "Confi_Horizontal"
                        CType(f, FrmVistaH).CampoClave = "estacion"
                    End If
                    Dialogos.Contestar(Enumerable.Repeat(Resultado(DialogResult.Cancel), 4).ToArray)   ' los avisos que abra, cancelados
                    If tipo.Name <> "FrmClave" Then f.Show()   ' FrmClave cierra el programa si se cierra sin clave
                    Esperar(100)
                End Using
            Catch ex As Exception
                fallos.Add(tipo.Name & ": " & If(ex.InnerException, ex).Message)
            End Try
        Next
        RemoveHandler Application.ThreadException, enEventos
        Assert.True(tipos.Count > 40)
        Assert.True(fallos.Count = 0, String.Join(vbLf, fallos))
    End Sub
End Class
