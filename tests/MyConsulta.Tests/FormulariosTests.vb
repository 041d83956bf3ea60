' Smoke-tests every form in the program. Each form type with a public parameterless constructor is
' created, given the properties its callers set, shown, pumped once, closed and disposed. The
' three forms opened by the startup path are skipped. Failures from both the Catch block and
' Application.ThreadException go into one list. The single assertion at the end reports all of
' them together, so one broken form does not hide the others.
Imports Xunit

Public Class FormulariosTests
    ''' <summary>Cada formulario de MyConsulta se crea y se muestra (recursos de los diseñadores, Load); MDI, FrmClave (que acaba con End) y FrmUDP (cuyo hilo receptor sigue tras cerrarse) los abre el arranque (ArranqueTests, Principal).</summary>
    <Fact>
    Sub CadaFormularioSeCreaYseMuestra()
        Preparar()
        ' These tables let the specialty forms configured below with NombreTabla "Prueba" find
        ' their consultation and evolution data.
        Consulta("CREATE TABLE [ESP_Prueba] ([Id_Prueba] AUTOINCREMENT, [CP] LONG, [Fecha] DATETIME, [Motivo_Consulta] MEMO, [Exploracion] MEMO, [Pruebas_Complementarias] MEMO, [Diagnostico] MEMO, [Tratamiento] MEMO)")
        Consulta("CREATE TABLE [EVO_Prueba_EVOLUCION] ([id_evolucion] AUTOINCREMENT, [Id_Prueba] LONG, [fecha] DATETIME, [evolucion] MEMO, [tratamiento] MEMO)")
        ' Lo que sus llamadores ponen antes de Show (MDI, FrmAgenda, FrmAlmanaque, FrmReceta, FrmVistaH…).
        Dim antes As New Dictionary(Of String, Object()) From {
            {"FrmAlmanaque", {"C_Medico", 1, "C_Agenda", 1}},
            {"FrmFestivos", {"Fecha", Today}},
            {"FrmEspecialidad_Consulta", {"NombreTabla", "Prueba", "CP", 1L, "FormListaConsultasLLamante", New FrmEspecialidad_ListaConsulta With {.NombreTabla = "Prueba", .CP = 1}}},
            {"FrmEspecialidad_Evolucion", {"NombreTabla", "Prueba"}},
            {"FrmEspecialidad_ListaConsulta", {"NombreTabla", "Prueba", "CP", 1L}},
            {"FrmImpRecetaOficial", {"DGVmedicamentos", New DataGridView, "cp", "1"}},
            {"FrmPrintDGVopciones", {"availableFields", New List(Of String) From {"hora", "paciente"}, "Titulo", "Agenda"}},
            {"FrmSMSmensarioEnvioMasivo", {"DGVin", New DataGridView}},
            {"FrmListaEspera", {"Titulo", "Lista de espera"}},
            {"FrmVistaH", {"SqlString", "SELECT * FROM paciente", "NombreTabla", "paciente", "CampoClave", "cp", "Titulo", "Pacientes"}},
            {"FrmVistaV", {"SqlString", "SELECT * FROM paciente WHERE cp=1", "NombreTabla", "paciente", "CampoClave", "cp", "valorCampoClave", 1, "CamposOcultos", "", "CamposBloqueados", ""}}}
        Dim fallos As New List(Of String)
        Dim actual As String = ""
        ' Exceptions raised in event handlers while messages are pumped can reach this handler
        ' instead of the Catch. The actual variable tags each one with the form being tested.
        Dim errores As Threading.ThreadExceptionEventHandler = Sub(o, e) fallos.Add(actual & ": " & e.Exception.ToString)
        AddHandler Application.ThreadException, errores
        ' Forms are sorted by name so they run in a repeatable order.
        For Each tipo In GetType(BasMyConsulta).Assembly.GetTypes.Where(Function(t) GetType(Form).IsAssignableFrom(t) And Not t.IsAbstract And t.GetConstructor(Type.EmptyTypes) IsNot Nothing And t.Name <> "MDI" And t.Name <> "FrmClave" And t.Name <> "FrmUDP").OrderBy(Function(t) t.Name)
            actual = tipo.Name
            Try
                ' Four OK answers are queued for any message boxes the form shows while loading.
                Dialogos.Contestar(Resultado(DialogResult.OK), Resultado(DialogResult.OK), Resultado(DialogResult.OK), Resultado(DialogResult.OK))
                Dim f = CType(Activator.CreateInstance(tipo), Form)
                If antes.ContainsKey(tipo.Name) Then
                    ' Each entry lists name, value pairs. For example, FrmAlmanaque sets C_Medico
                    ' to 1 and then C_Agenda to 1 through CallByName.
                    For i = 0 To antes(tipo.Name).Length - 1 Step 2
                        CallByName(f, CStr(antes(tipo.Name)(i)), CallType.Let, antes(tipo.Name)(i + 1))
                    Next
                End If
                f.Show()
                Application.DoEvents()
                f.Close()
                f.Dispose()
            Catch ex As Exception
                ' Activator wraps constructor failures in an outer exception, so the inner one is
                ' reported when it exists.
                fallos.Add(tipo.Name & ": " & If(ex.InnerException, ex).ToString)
            End Try
        Next
        ' The handler is removed so it doesn't collect failures from later tests.
        RemoveHandler Application.ThreadException, errores
        Assert.True(fallos.Count = 0, String.Join(vbLf, fallos))
    End Sub
End Class
