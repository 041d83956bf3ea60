Imports System.Data.Common
Imports System.IO

''' <summary>Una carpeta nueva de trabajo con Setup_Odonges.xml y Setup_NorbeBex.xml apuntando a ella: las dos bases de datos se crean ahí.</summary>
Module Entorno
    Function NuevaInstalacion() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "odonges_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta)
        Directory.SetCurrentDirectory(carpeta)
        TeclasEnEsperaConDoEvents()   ' como el arranque del programa (My.MyApplication)
        SalvarSetupPuestoXml(carpeta, "1")
        File.WriteAllText(carpeta & "Setup_NorbeBex.xml", "<configuracion><ruta>" & carpeta & "</ruta><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        CargarSetUpPuestoXml()
        CargarSetUpBrinoLixXml()
        Return carpeta
    End Function

    ''' <summary>
    ''' Una instalación nueva con un usuario y su agenda (lo que deja el primer arranque) y las variables globales que
    ''' MDI_Load y FrmClave dejan tras entrar ese usuario. La licencia no se toca: las pruebas llaman a los formularios.
    ''' </summary>
    Function Preparar() As String
        Dim carpeta As String = NuevaInstalacion()
        Consulta("INSERT INTO Agenda_Usuarios (Nombre,SoloFiliacion,Permitirmantenimiento,ControlUsuario,AgendaCitas,Recetas,PrimeraTabla,tanto) VALUES ('Doctor Uno',0,1,1,1,1,'VISITASG',100)")
        Consulta("INSERT INTO Agenda_Setup (C_Medico,C_Agenda,Agenda,HoraC1,HoraF1,Intervalo1,HoraC2,HoraF2,Intervalo2,SaltarDomingos,SaltarSabados) VALUES (1,1,'PRINCIPAL','09:00','13:00',15,'16:00','21:00',15,1,1)")
        pFabrica = CType(GetType(BasOdonGes).Assembly.GetType("System.Data.Common.DbProviderFactories").GetMethod("GetFactory", {GetType(String)}).Invoke(Nothing, {pProveedorDatosSQL}), DbProviderFactory)
        pMedicos = New ClaseMedicos
        pMedicos.EstablecerMedicoSeleccionado = 1
        pConfiguracion = New ClaseSetup
        pConfiguracion.CodigoOperario = 1
        CargarRutaImagenesOdontograma()
        pDtGruposTratamientosOdon = New DataTable
        Using da = pFabrica.CreateDataAdapter
            da.SelectCommand = pConexion.CreateCommand
            da.SelectCommand.CommandText = "SELECT * FROM o_tratamientos_grupos ORDER BY C_Grupo"
            da.Fill(pDtGruposTratamientosOdon)
        End Using
        pFabricaBrinoLix = pFabrica
        pConexionBrinoLix = pFabricaBrinoLix.CreateConnection
        pConexionBrinoLix.ConnectionString = pCadenaConexionBrinoLix
        pConexionBrinoLix.Open()
        pPaciente = New ClasePaciente
        pIdCitaCortar = 0 : pIidCitaCopiar = 0
        Return carpeta
    End Function

    Function NuevoPaciente(ByVal nombre As String, Optional ByVal alerta As String = "") As Long
        Consulta("INSERT INTO paciente (nombre, fechaN, movil, telefono, alerta1) VALUES ('" & nombre & "', #5/20/1980#, '600111222', '922000000', '" & alerta & "')")
        Return CLng(Consulta("SELECT MAX(cp) FROM paciente"))
    End Function

    ''' <summary>Lanza un evento de ratón del control como lo haría el usuario (MouseDown, MouseMove, MouseUp).</summary>
    Sub Raton(ByVal control As Control, ByVal evento As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal boton As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod("On" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {New MouseEventArgs(boton, 1, x, y, 0)})
    End Sub

    ''' <summary>Un clic (o "DoubleClick") en el control como el del usuario, aunque su ventana no se vea.</summary>
    Sub Pulsar(ByVal control As Control, Optional ByVal evento As String = "Click")
        GetType(Control).GetMethod("On" & evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>Una cita sin paciente en la agenda 1 del usuario 1; devuelve su IdCita.</summary>
    Function NuevaCita(ByVal fecha As Date, ByVal horaI As String, ByVal horaF As String, ByVal nombre As String, Optional ByVal movil As String = "600111222", Optional ByVal llego As Integer = 0) As Long
        Consulta("INSERT INTO Agenda_citacion (fecha,horaI,HoraF,cp,C_Medico,C_Agenda,llego,Nombre,Movil,Telefono,MotivoC,Notas) VALUES (#" & fechaUSA(fecha) & "#,'" & horaI & "','" & horaF & "',0,1,1," & llego & ",'" & nombre & "','" & movil & "','','','')")
        Return CLng(Consulta("SELECT MAX(IdCita) FROM Agenda_citacion"))
    End Function

    ''' <summary>La agenda del usuario 1 abierta en ese día.</summary>
    Function Calendario(ByVal dia As Date) As FrmCalendar
        Dim f As New FrmCalendar With {.C_Medico = 1, .C_Agenda = 1, .NombreMedico = "1-Doctor Uno", .FechaSel = dia}
        f.Show()
        Esperar()
        Return f
    End Function

    ''' <summary>Un clic en la rejilla del día (3 píxeles por minuto desde y0 = 15) y el doble clic que abre el panel de citar.</summary>
    Sub Hueco(ByVal f As FrmCalendar, ByVal minutos As Integer)
        Dim rejilla = Ctl(Of Panel)(f, "PanContenedor")
        Raton(rejilla, "MouseMove", 200, 15 + minutos * 3 + 1)
        Raton(rejilla, "MouseUp", 200, 15 + minutos * 3 + 1)
        Pulsar(rejilla, "DoubleClick")
    End Sub

    ''' <summary>
    ''' Los formularios que el código abre con ShowDialog y no libera: Recordar(acción) los anota al contestarlos y
    ''' LiberarModales los libera al final de la prueba (el finalizador de Mono los liberaría fuera de su hilo).
    ''' </summary>
    Private ReadOnly Modales As New List(Of Form)
    Function Recordar(ByVal accion As Action(Of Form)) As Action(Of Form)
        Return Sub(f)
                   Modales.Add(f)
                   accion(f)
               End Sub
    End Function

    Sub LiberarModales()
        Modales.ForEach(Sub(f) f.Dispose())
        Modales.Clear()
    End Sub

    ''' <summary>
    ''' Un contenedor MDI mostrado en lugar de la ventana principal (que no se muestra en las pruebas), con la ventana hija T
    ''' que abre ese botón de la principal: la hija, ya mostrada, está en su MdiChildren.
    ''' </summary>
    Function ContenedorDe(Of T As Form)(ByVal boton As String, Optional ByVal alto As Integer = 700) As Form
        Dim principal = Predeterminado(Of MDI)()
        Pulsar(Ctl(Of Button)(principal, boton))
        Dim contenedor As New Form With {.IsMdiContainer = True, .StartPosition = FormStartPosition.Manual, .Location = Point.Empty, .Size = New Size(1000, alto)}
        Dim f = principal.MdiChildren.OfType(Of T).Single
        contenedor.Show()
        f.MdiParent = contenedor
        f.Show()
        Esperar()
        Return contenedor
    End Function
End Module
