Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Class Idioma
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("MyConsulta.Idioma", GetType(Idioma).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property Abril() As String
            Get
                Return ResourceManager.GetString("Abril", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Acciones() As String
            Get
                Return ResourceManager.GetString("Acciones", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AcercaDe() As String
            Get
                Return ResourceManager.GetString("AcercaDe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ActivacionPrograma() As String
            Get
                Return ResourceManager.GetString("ActivacionPrograma", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddNuevoPaciente() As String
            Get
                Return ResourceManager.GetString("AddNuevoPaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AfectaA() As String
            Get
                Return ResourceManager.GetString("AfectaA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Agenda() As String
            Get
                Return ResourceManager.GetString("Agenda", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AgendaDeCitas() As String
            Get
                Return ResourceManager.GetString("AgendaDeCitas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Agendas() As String
            Get
                Return ResourceManager.GetString("Agendas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Agosto() As String
            Get
                Return ResourceManager.GetString("Agosto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AjustarAnchoPagina() As String
            Get
                Return ResourceManager.GetString("AjustarAnchoPagina", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property aLas() As String
            Get
                Return ResourceManager.GetString("aLas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Almanaque() As String
            Get
                Return ResourceManager.GetString("Almanaque", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AlmanaqueCalendario() As String
            Get
                Return ResourceManager.GetString("AlmanaqueCalendario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Antecedentes() As String
            Get
                Return ResourceManager.GetString("Antecedentes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AntecedentesFamiliares() As String
            Get
                Return ResourceManager.GetString("AntecedentesFamiliares", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AntecedentesPersonales() As String
            Get
                Return ResourceManager.GetString("AntecedentesPersonales", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AntesEntrarAltaPaciente() As String
            Get
                Return ResourceManager.GetString("AntesEntrarAltaPaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Apaisado() As String
            Get
                Return ResourceManager.GetString("Apaisado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ApellidosYnombre() As String
            Get
                Return ResourceManager.GetString("ApellidosYnombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AplicacionActivada() As String
            Get
                Return ResourceManager.GetString("AplicacionActivada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AplicacionNoActivada() As String
            Get
                Return ResourceManager.GetString("AplicacionNoActivada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AplicacionRegOK() As String
            Get
                Return ResourceManager.GetString("AplicacionRegOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ArchivosAsociados() As String
            Get
                Return ResourceManager.GetString("ArchivosAsociados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Aseguradora() As String
            Get
                Return ResourceManager.GetString("Aseguradora", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Atencion() As String
            Get
                Return ResourceManager.GetString("Atencion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AvanzaDia() As String
            Get
                Return ResourceManager.GetString("AvanzaDia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ayuda() As String
            Get
                Return ResourceManager.GetString("Ayuda", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Borrar() As String
            Get
                Return ResourceManager.GetString("Borrar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarAgendaCitas() As String
            Get
                Return ResourceManager.GetString("BorrarAgendaCitas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarBaseDatos() As String
            Get
                Return ResourceManager.GetString("BorrarBaseDatos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarCitasAnterioresA() As String
            Get
                Return ResourceManager.GetString("BorrarCitasAnterioresA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarCitasAntiguas() As String
            Get
                Return ResourceManager.GetString("BorrarCitasAntiguas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarEcografia() As String
            Get
                Return ResourceManager.GetString("BorrarEcografia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarEvolucionDia() As String
            Get
                Return ResourceManager.GetString("BorrarEvolucionDia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarFila() As String
            Get
                Return ResourceManager.GetString("BorrarFila", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarFilas() As String
            Get
                Return ResourceManager.GetString("BorrarFilas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarIntervalo() As String
            Get
                Return ResourceManager.GetString("BorrarIntervalo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarLaCita() As String
            Get
                Return ResourceManager.GetString("BorrarLaCita", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarNota() As String
            Get
                Return ResourceManager.GetString("BorrarNota", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BorrarProcesoActual() As String
            Get
                Return ResourceManager.GetString("BorrarProcesoActual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Buscar() As String
            Get
                Return ResourceManager.GetString("Buscar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BuscarPacienteAñadir() As String
            Get
                Return ResourceManager.GetString("BuscarPacienteAñadir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property BuscarPorCodigo() As String
            Get
                Return ResourceManager.GetString("BuscarPorCodigo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CIF() As String
            Get
                Return ResourceManager.GetString("CIF", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Citar() As String
            Get
                Return ResourceManager.GetString("Citar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Citas() As String
            Get
                Return ResourceManager.GetString("Citas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CitasBorradas() As String
            Get
                Return ResourceManager.GetString("CitasBorradas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Clave() As String
            Get
                Return ResourceManager.GetString("Clave", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ClaveErronea() As String
            Get
                Return ResourceManager.GetString("ClaveErronea", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Cobrado() As String
            Get
                Return ResourceManager.GetString("Cobrado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Codigo() As String
            Get
                Return ResourceManager.GetString("Codigo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CodigoPostal() As String
            Get
                Return ResourceManager.GetString("CodigoPostal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Coger() As String
            Get
                Return ResourceManager.GetString("Coger", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CogerRecetaSeleccionada() As String
            Get
                Return ResourceManager.GetString("CogerRecetaSeleccionada", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Colegiado() As String
            Get
                Return ResourceManager.GetString("Colegiado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Color() As String
            Get
                Return ResourceManager.GetString("Color", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ColorCita() As String
            Get
                Return ResourceManager.GetString("ColorCita", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ColorPiloto() As String
            Get
                Return ResourceManager.GetString("ColorPiloto", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ColumnasAimprimir() As String
            Get
                Return ResourceManager.GetString("ColumnasAimprimir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Comer() As String
            Get
                Return ResourceManager.GetString("Comer", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Conclusion() As String
            Get
                Return ResourceManager.GetString("Conclusion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Configuracion() As String
            Get
                Return ResourceManager.GetString("Configuracion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConfiguracionComun() As String
            Get
                Return ResourceManager.GetString("ConfiguracionComun", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConfiguracionMultiple() As String
            Get
                Return ResourceManager.GetString("ConfiguracionMultiple", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Confirmar() As String
            Get
                Return ResourceManager.GetString("Confirmar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConfirmarPacienteCitado() As String
            Get
                Return ResourceManager.GetString("ConfirmarPacienteCitado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Congreso() As String
            Get
                Return ResourceManager.GetString("Congreso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Consulta() As String
            Get
                Return ResourceManager.GetString("Consulta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConsultaEcografia() As String
            Get
                Return ResourceManager.GetString("ConsultaEcografia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConsultaPsiquiatria() As String
            Get
                Return ResourceManager.GetString("ConsultaPsiquiatria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConsultaRadiologia() As String
            Get
                Return ResourceManager.GetString("ConsultaRadiologia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CorreoElectronico() As String
            Get
                Return ResourceManager.GetString("CorreoElectronico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property cPostal() As String
            Get
                Return ResourceManager.GetString("cPostal", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DatosBiologicos() As String
            Get
                Return ResourceManager.GetString("DatosBiologicos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DatosIncompletos() As String
            Get
                Return ResourceManager.GetString("DatosIncompletos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DatosNecesarios() As String
            Get
                Return ResourceManager.GetString("DatosNecesarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DatosParaFactura() As String
            Get
                Return ResourceManager.GetString("DatosParaFactura", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property de() As String
            Get
                Return ResourceManager.GetString("de", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DebeEscribirAlgoEn() As String
            Get
                Return ResourceManager.GetString("DebeEscribirAlgoEn", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DebeSeleccionarAlmenos() As String
            Get
                Return ResourceManager.GetString("DebeSeleccionarAlmenos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DebesIndicarApellidosY() As String
            Get
                Return ResourceManager.GetString("DebesIndicarApellidosY", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DescripcioArchivoAsociado() As String
            Get
                Return ResourceManager.GetString("DescripcioArchivoAsociado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Desde() As String
            Get
                Return ResourceManager.GetString("Desde", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DetalleVisita() As String
            Get
                Return ResourceManager.GetString("DetalleVisita", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DI1() As String
            Get
                Return ResourceManager.GetString("DI1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DI2() As String
            Get
                Return ResourceManager.GetString("DI2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DI3() As String
            Get
                Return ResourceManager.GetString("DI3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Diagonostico() As String
            Get
                Return ResourceManager.GetString("Diagonostico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DiasFinalicePeriodoPruebas() As String
            Get
                Return ResourceManager.GetString("DiasFinalicePeriodoPruebas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Diciembre() As String
            Get
                Return ResourceManager.GetString("Diciembre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Direccion() As String
            Get
                Return ResourceManager.GetString("Direccion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DNI() As String
            Get
                Return ResourceManager.GetString("DNI", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DNIobligatorio() As String
            Get
                Return ResourceManager.GetString("DNIobligatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Documentos() As String
            Get
                Return ResourceManager.GetString("Documentos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DocumentosAsociados() As String
            Get
                Return ResourceManager.GetString("DocumentosAsociados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Domingo() As String
            Get
                Return ResourceManager.GetString("Domingo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ecografia() As String
            Get
                Return ResourceManager.GetString("Ecografia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Edad() As String
            Get
                Return ResourceManager.GetString("Edad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EdicionCita() As String
            Get
                Return ResourceManager.GetString("EdicionCita", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Editar() As String
            Get
                Return ResourceManager.GetString("Editar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ElPacienteNoExisteOhaSidoBorrado() As String
            Get
                Return ResourceManager.GetString("ElPacienteNoExisteOhaSidoBorrado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnConsulta() As String
            Get
                Return ResourceManager.GetString("EnConsulta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Enero() As String
            Get
                Return ResourceManager.GetString("Enero", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Enfermo() As String
            Get
                Return ResourceManager.GetString("Enfermo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviarSMS() As String
            Get
                Return ResourceManager.GetString("EnviarSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnviarSMSrecordatorio() As String
            Get
                Return ResourceManager.GetString("EnviarSMSrecordatorio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioInmediato() As String
            Get
                Return ResourceManager.GetString("EnvioInmediato", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EnvioMasivoSMS() As String
            Get
                Return ResourceManager.GetString("EnvioMasivoSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ErrorLicenciaUso() As String
            Get
                Return ResourceManager.GetString("ErrorLicenciaUso", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Especialidad() As String
            Get
                Return ResourceManager.GetString("Especialidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EsPrimeraVez() As String
            Get
                Return ResourceManager.GetString("EsPrimeraVez", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property EstadoCita() As String
            Get
                Return ResourceManager.GetString("EstadoCita", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Evolucion() As String
            Get
                Return ResourceManager.GetString("Evolucion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Exploracion() As String
            Get
                Return ResourceManager.GetString("Exploracion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ExtrasCita() As String
            Get
                Return ResourceManager.GetString("ExtrasCita", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Facturar() As String
            Get
                Return ResourceManager.GetString("Facturar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FaltaApellidosYnombre() As String
            Get
                Return ResourceManager.GetString("FaltaApellidosYnombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FaltaDNIpaciente() As String
            Get
                Return ResourceManager.GetString("FaltaDNIpaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FaltaIndicarArchivoAsociar() As String
            Get
                Return ResourceManager.GetString("FaltaIndicarArchivoAsociar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FaltaIndicarRutaArchivoAsociar() As String
            Get
                Return ResourceManager.GetString("FaltaIndicarRutaArchivoAsociar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FaltaMotivo() As String
            Get
                Return ResourceManager.GetString("FaltaMotivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FaltaNombre() As String
            Get
                Return ResourceManager.GetString("FaltaNombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FaltaParametrosSMS() As String
            Get
                Return ResourceManager.GetString("FaltaParametrosSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Febrero() As String
            Get
                Return ResourceManager.GetString("Febrero", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fecha() As String
            Get
                Return ResourceManager.GetString("Fecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaHastaMenorDesde() As String
            Get
                Return ResourceManager.GetString("FechaHastaMenorDesde", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FechaNacimento() As String
            Get
                Return ResourceManager.GetString("FechaNacimento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Festivo() As String
            Get
                Return ResourceManager.GetString("Festivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FestivosDiasInhabil() As String
            Get
                Return ResourceManager.GetString("FestivosDiasInhabil", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FilasAimprimir() As String
            Get
                Return ResourceManager.GetString("FilasAimprimir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Fnacimiento() As String
            Get
                Return ResourceManager.GetString("Fnacimiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrasePredefinidasDelantera() As String
            Get
                Return ResourceManager.GetString("FrasePredefinidasDelantera", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrasePredefinidasTrasera() As String
            Get
                Return ResourceManager.GetString("FrasePredefinidasTrasera", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Grupo() As String
            Get
                Return ResourceManager.GetString("Grupo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hasta() As String
            Get
                Return ResourceManager.GetString("Hasta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HayRecetasPendientes() As String
            Get
                Return ResourceManager.GetString("HayRecetasPendientes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HayRecetasPendientesconfirmar() As String
            Get
                Return ResourceManager.GetString("HayRecetasPendientesconfirmar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Herramientas() As String
            Get
                Return ResourceManager.GetString("Herramientas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property horas() As String
            Get
                Return ResourceManager.GetString("horas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Hoy() As String
            Get
                Return ResourceManager.GetString("Hoy", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property HoyMuestraAgenda() As String
            Get
                Return ResourceManager.GetString("HoyMuestraAgenda", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImportesFacturados() As String
            Get
                Return ResourceManager.GetString("ImportesFacturados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImprimirDelantera() As String
            Get
                Return ResourceManager.GetString("ImprimirDelantera", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImprimirReceta() As String
            Get
                Return ResourceManager.GetString("ImprimirReceta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ImprimirTrasera() As String
            Get
                Return ResourceManager.GetString("ImprimirTrasera", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Informes() As String
            Get
                Return ResourceManager.GetString("Informes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntentaloNuevo() As String
            Get
                Return ResourceManager.GetString("IntentaloNuevo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroduceNumeroMovilPulsaEnviar() As String
            Get
                Return ResourceManager.GetString("IntroduceNumeroMovilPulsaEnviar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property IntroducirCodigoRegistro() As String
            Get
                Return ResourceManager.GetString("IntroducirCodigoRegistro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Jueves() As String
            Get
                Return ResourceManager.GetString("Jueves", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property JuicioClinico() As String
            Get
                Return ResourceManager.GetString("JuicioClinico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Julio() As String
            Get
                Return ResourceManager.GetString("Julio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Junio() As String
            Get
                Return ResourceManager.GetString("Junio", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabAcercaDe() As String
            Get
                Return ResourceManager.GetString("LabAcercaDe", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabAgendas() As String
            Get
                Return ResourceManager.GetString("LabAgendas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabBuscar() As String
            Get
                Return ResourceManager.GetString("LabBuscar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabBrinoLix() As String
            Get
                Return ResourceManager.GetString("LabBrinoLix", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property labEsperando() As String
            Get
                Return ResourceManager.GetString("labEsperando", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabHayVarios() As String
            Get
                Return ResourceManager.GetString("LabHayVarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabHuecosLibres() As String
            Get
                Return ResourceManager.GetString("LabHuecosLibres", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property labLibres() As String
            Get
                Return ResourceManager.GetString("labLibres", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabMarcaComo() As String
            Get
                Return ResourceManager.GetString("LabMarcaComo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabMotivo() As String
            Get
                Return ResourceManager.GetString("LabMotivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabNuevoPaciente() As String
            Get
                Return ResourceManager.GetString("LabNuevoPaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property labOcupadas() As String
            Get
                Return ResourceManager.GetString("labOcupadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabSelecionePaciente() As String
            Get
                Return ResourceManager.GetString("LabSelecionePaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LabVerificar() As String
            Get
                Return ResourceManager.GetString("LabVerificar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Listados() As String
            Get
                Return ResourceManager.GetString("Listados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaEcografias() As String
            Get
                Return ResourceManager.GetString("ListaEcografias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaEspera() As String
            Get
                Return ResourceManager.GetString("ListaEspera", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaProcesosPsiquiatria() As String
            Get
                Return ResourceManager.GetString("ListaProcesosPsiquiatria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ListaProcesosRadiologia() As String
            Get
                Return ResourceManager.GetString("ListaProcesosRadiologia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Localidad() As String
            Get
                Return ResourceManager.GetString("Localidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LongitudMotivo() As String
            Get
                Return ResourceManager.GetString("LongitudMotivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property LongitudPaciente() As String
            Get
                Return ResourceManager.GetString("LongitudPaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Lunes() As String
            Get
                Return ResourceManager.GetString("Lunes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ManualUsuario() As String
            Get
                Return ResourceManager.GetString("ManualUsuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Marcar() As String
            Get
                Return ResourceManager.GetString("Marcar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MarcarComo() As String
            Get
                Return ResourceManager.GetString("MarcarComo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MarcarSMS() As String
            Get
                Return ResourceManager.GetString("MarcarSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Martes() As String
            Get
                Return ResourceManager.GetString("Martes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Marzo() As String
            Get
                Return ResourceManager.GetString("Marzo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mayo() As String
            Get
                Return ResourceManager.GetString("Mayo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MedicacionActual() As String
            Get
                Return ResourceManager.GetString("MedicacionActual", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Medicamentos() As String
            Get
                Return ResourceManager.GetString("Medicamentos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mensaje() As String
            Get
                Return ResourceManager.GetString("Mensaje", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Mensajeria() As String
            Get
                Return ResourceManager.GetString("Mensajeria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MensajesEnviados() As String
            Get
                Return ResourceManager.GetString("MensajesEnviados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Menu() As String
            Get
                Return ResourceManager.GetString("Menu", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MGeneral() As String
            Get
                Return ResourceManager.GetString("MGeneral", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Miercoles() As String
            Get
                Return ResourceManager.GetString("Miercoles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property minutos() As String
            Get
                Return ResourceManager.GetString("minutos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Motivo() As String
            Get
                Return ResourceManager.GetString("Motivo", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MotivoConsulta() As String
            Get
                Return ResourceManager.GetString("MotivoConsulta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MovilSMS() As String
            Get
                Return ResourceManager.GetString("MovilSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NHC() As String
            Get
                Return ResourceManager.GetString("NHC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoCitar() As String
            Get
                Return ResourceManager.GetString("NoCitar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoDefinida() As String
            Get
                Return ResourceManager.GetString("NoDefinida", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoDefinidoParametros() As String
            Get
                Return ResourceManager.GetString("NoDefinidoParametros", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoEsfecha() As String
            Get
                Return ResourceManager.GetString("NoEsfecha", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoHayColumnasVisibles() As String
            Get
                Return ResourceManager.GetString("NoHayColumnasVisibles", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoHayNigunUsuarioEntrar() As String
            Get
                Return ResourceManager.GetString("NoHayNigunUsuarioEntrar", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Nombre() As String
            Get
                Return ResourceManager.GetString("Nombre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoPuedeContinuarSinDatosTitular() As String
            Get
                Return ResourceManager.GetString("NoPuedeContinuarSinDatosTitular", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoSeleccionDestinatario() As String
            Get
                Return ResourceManager.GetString("NoSeleccionDestinatario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NoSeleccionRecetaOficial() As String
            Get
                Return ResourceManager.GetString("NoSeleccionRecetaOficial", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Notas() As String
            Get
                Return ResourceManager.GetString("Notas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Noviembre() As String
            Get
                Return ResourceManager.GetString("Noviembre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NuevaAsociacion() As String
            Get
                Return ResourceManager.GetString("NuevaAsociacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NuevaEcografia() As String
            Get
                Return ResourceManager.GetString("NuevaEcografia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumeroMovil() As String
            Get
                Return ResourceManager.GetString("NumeroMovil", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumeroMovil9digitos() As String
            Get
                Return ResourceManager.GetString("NumeroMovil9digitos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property NumeroMovilSoloNumeros() As String
            Get
                Return ResourceManager.GetString("NumeroMovilSoloNumeros", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Octubre() As String
            Get
                Return ResourceManager.GetString("Octubre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OpcionesImpresion() As String
            Get
                Return ResourceManager.GetString("OpcionesImpresion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Orientacion() As String
            Get
                Return ResourceManager.GetString("Orientacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Paciente() As String
            Get
                Return ResourceManager.GetString("Paciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PacienteComienzePor() As String
            Get
                Return ResourceManager.GetString("PacienteComienzePor", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PacienteContenga() As String
            Get
                Return ResourceManager.GetString("PacienteContenga", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Pacientes() As String
            Get
                Return ResourceManager.GetString("Pacientes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PanelTecnico() As String
            Get
                Return ResourceManager.GetString("PanelTecnico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ParteDelanteraReceta() As String
            Get
                Return ResourceManager.GetString("ParteDelanteraReceta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ParteTraseraReceta() As String
            Get
                Return ResourceManager.GetString("ParteTraseraReceta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PendienteCobro() As String
            Get
                Return ResourceManager.GetString("PendienteCobro", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PeriodoPruebasFinalizadoDebeAdquirir() As String
            Get
                Return ResourceManager.GetString("PeriodoPruebasFinalizadoDebeAdquirir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlanTerapeutico() As String
            Get
                Return ResourceManager.GetString("PlanTerapeutico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PonerComoPP() As String
            Get
                Return ResourceManager.GetString("PonerComoPP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PonerMedicamentosPautados() As String
            Get
                Return ResourceManager.GetString("PonerMedicamentosPautados", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PosponerEnvioA() As String
            Get
                Return ResourceManager.GetString("PosponerEnvioA", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP1() As String
            Get
                Return ResourceManager.GetString("PP1", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP10() As String
            Get
                Return ResourceManager.GetString("PP10", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP11() As String
            Get
                Return ResourceManager.GetString("PP11", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP12() As String
            Get
                Return ResourceManager.GetString("PP12", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP2() As String
            Get
                Return ResourceManager.GetString("PP2", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP3() As String
            Get
                Return ResourceManager.GetString("PP3", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP4() As String
            Get
                Return ResourceManager.GetString("PP4", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP5() As String
            Get
                Return ResourceManager.GetString("PP5", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP6() As String
            Get
                Return ResourceManager.GetString("PP6", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP7() As String
            Get
                Return ResourceManager.GetString("PP7", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP8() As String
            Get
                Return ResourceManager.GetString("PP8", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PP9() As String
            Get
                Return ResourceManager.GetString("PP9", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ProcesoBorrado() As String
            Get
                Return ResourceManager.GetString("ProcesoBorrado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Profesion() As String
            Get
                Return ResourceManager.GetString("Profesion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Provincia() As String
            Get
                Return ResourceManager.GetString("Provincia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PruebasComplementarias() As String
            Get
                Return ResourceManager.GetString("PruebasComplementarias", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Psiquiatria() As String
            Get
                Return ResourceManager.GetString("Psiquiatria", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PuedeAdquirir() As String
            Get
                Return ResourceManager.GetString("PuedeAdquirir", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PulseAceptarCerrarPrograma() As String
            Get
                Return ResourceManager.GetString("PulseAceptarCerrarPrograma", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PulseNOcogerPaciente() As String
            Get
                Return ResourceManager.GetString("PulseNOcogerPaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PulseSIcogerPaciente() As String
            Get
                Return ResourceManager.GetString("PulseSIcogerPaciente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property QueContenga() As String
            Get
                Return ResourceManager.GetString("QueContenga", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Quedan() As String
            Get
                Return ResourceManager.GetString("Quedan", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property QueNombreDeseaDarEspecialidad() As String
            Get
                Return ResourceManager.GetString("QueNombreDeseaDarEspecialidad", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property QuiereHCautomatico() As String
            Get
                Return ResourceManager.GetString("QuiereHCautomatico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property QuitarAsociacion() As String
            Get
                Return ResourceManager.GetString("QuitarAsociacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Radiologia() As String
            Get
                Return ResourceManager.GetString("Radiologia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Recetas() As String
            Get
                Return ResourceManager.GetString("Recetas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RefrescarAgenda() As String
            Get
                Return ResourceManager.GetString("RefrescarAgenda", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RegistroActualizadoCorrectamente() As String
            Get
                Return ResourceManager.GetString("RegistroActualizadoCorrectamente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RegistroInsertadoCorrectamente() As String
            Get
                Return ResourceManager.GetString("RegistroInsertadoCorrectamente", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RegistroPrograma() As String
            Get
                Return ResourceManager.GetString("RegistroPrograma", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RenumerarHC() As String
            Get
                Return ResourceManager.GetString("RenumerarHC", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RetrocederDia() As String
            Get
                Return ResourceManager.GetString("RetrocederDia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RutabaseDatos() As String
            Get
                Return ResourceManager.GetString("RutabaseDatos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RutaYusuario() As String
            Get
                Return ResourceManager.GetString("RutaYusuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Sabado() As String
            Get
                Return ResourceManager.GetString("Sabado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SalaEspera() As String
            Get
                Return ResourceManager.GetString("SalaEspera", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SaldoSMS() As String
            Get
                Return ResourceManager.GetString("SaldoSMS", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SalvarCambios() As String
            Get
                Return ResourceManager.GetString("SalvarCambios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionarMedicamentos() As String
            Get
                Return ResourceManager.GetString("SeleccionarMedicamentos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccioneFila() As String
            Get
                Return ResourceManager.GetString("SeleccioneFila", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionMedico() As String
            Get
                Return ResourceManager.GetString("SeleccionMedico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SeleccionMedicoInforme() As String
            Get
                Return ResourceManager.GetString("SeleccionMedicoInforme", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SePerderanDatosAnteriores() As String
            Get
                Return ResourceManager.GetString("SePerderanDatosAnteriores", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Septiembre() As String
            Get
                Return ResourceManager.GetString("Septiembre", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SMStravesPlataformaWeb() As String
            Get
                Return ResourceManager.GetString("SMStravesPlataformaWeb", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SoloSeleccionadas() As String
            Get
                Return ResourceManager.GetString("SoloSeleccionadas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property SoloSePermiteBorrado() As String
            Get
                Return ResourceManager.GetString("SoloSePermiteBorrado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Telefonos() As String
            Get
                Return ResourceManager.GetString("Telefonos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TipoConsulta() As String
            Get
                Return ResourceManager.GetString("TipoConsulta", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TituloImpresion() As String
            Get
                Return ResourceManager.GetString("TituloImpresion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Todas() As String
            Get
                Return ResourceManager.GetString("Todas", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property todos() As String
            Get
                Return ResourceManager.GetString("todos", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TotalFacturado() As String
            Get
                Return ResourceManager.GetString("TotalFacturado", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Tratamiento() As String
            Get
                Return ResourceManager.GetString("Tratamiento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property TratamientoFarmacologico() As String
            Get
                Return ResourceManager.GetString("TratamientoFarmacologico", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UnMomento() As String
            Get
                Return ResourceManager.GetString("UnMomento", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Usuario() As String
            Get
                Return ResourceManager.GetString("Usuario", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Usuarios() As String
            Get
                Return ResourceManager.GetString("Usuarios", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ValoresSalvadosOK() As String
            Get
                Return ResourceManager.GetString("ValoresSalvadosOK", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Ventana() As String
            Get
                Return ResourceManager.GetString("Ventana", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VerEditarEcografia() As String
            Get
                Return ResourceManager.GetString("VerEditarEcografia", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VerFiliacion() As String
            Get
                Return ResourceManager.GetString("VerFiliacion", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VerPP() As String
            Get
                Return ResourceManager.GetString("VerPP", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Vertical() As String
            Get
                Return ResourceManager.GetString("Vertical", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Viernes() As String
            Get
                Return ResourceManager.GetString("Viernes", resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property VisitasPaciente() As String
            Get
                Return ResourceManager.GetString("VisitasPaciente", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
