Imports System.Data.OleDb
Imports System.text

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form


    '   **************************************************************
    '   *** DECLARACION DE HERENCIAS QUE RECIBE DE FrmVista
    Public SqlString As String
    Public NombreTabla As String
    Public NombreTablaParaDelete As String = ""
    Public CampoClave As String
    Public valorCampoClave As String
    ''' <summary>
    ''' Stays Nothing unless the caller sets it.
    ''' </summary>
    Public FrmVistaHllamante As FrmVistaH = Nothing
    '   *** Otras form. Variables
    Public SqlStringInicial As String = ""
    Public SqlStringVista As String = ""
    Public Titulo As String         'Titulo del formulario
    Public AlineacionBotonesDerecha As Boolean = False

    Public PermitirModificar As Boolean = False
    Public PermitirAñadir As Boolean = False
    Public PermitirBorrar As Boolean = False
    Public ColorFondo As Color = Color.LightGray
    ''' <summary>
    ''' Assigning Nothing to a Color structure gives Color.Empty, so IsEmpty is True until a caller
    ''' sets a real color.
    ''' </summary>
    Public ColorMutiSeleccion As Color = Nothing
    Public ColorPrimerPlano As Color = Color.Black
    Public CampoOrdenadoPor As String = ""
    Public BotonesAltoFilaVisibles As Boolean = False
    Public PanelFechasVisibles As Boolean = False
    Public CampoFecha As String
    ''' <summary>
    ''' UShort limits the width to 0..65535, so a negative width cannot be passed.
    ''' </summary>
    Public Ancho As UShort = 0              'Ancho del Formulario. Si se pasa a "0" será el ancho de pantalla
    Public Alto As UShort = 0               'Alto del Formulario. Si se pasa a "0" será el alto de pantalla

    Public WindowsEstado As Integer = 0           '0 - Normal  - 1 - Minimizado - 2 - Maximixado
    ''' <summary>
    ''' 0 is a valid pixel position, so these use Integer and -1 as the default marker. Ancho and
    ''' Alto use UShort and 0 instead.
    ''' </summary>
    Public Izquierda As Integer = -1           'Posición en pixel. El -1 es la posición por defecto
    Public Arriba As Integer = -1              'Posición en pixel. El -1 es la posición por defecto

    Public OcultarBotonVista As Boolean
    Public OcultarBotonImprimir As Boolean
    Public AltoFilaInicial As Integer = 1
    Public BotonMultiSelect As EXTBotonProgramable

    'CamposOcultos:
    'Delimitador ;
    'Debe especificarse el titulo normal de la columna  añadiendo en ultimo lugar : y el ancho de la columna a mostrar
    'Si el ancho supera el tamaño del TEXTO se igualará a ese tamaño
    'Por defecto ancho no especificado será 1
    'Ejemplo FormacionesProfesorales;AulasCursos:1
    Public CamposOcultos As String = ""
    ''' <summary>
    ''' Holds no array until assigned.
    ''' </summary>
    Private mCamposOcultos As String()

    'CamposBloqueados:
    'Delimitador ;
    Public CamposBloqueados As String = ""
    ''' <summary>
    ''' Holds no array until assigned.
    ''' </summary>
    Private mCamposBloqueados As String()
    Public TotalizarColumnas As String = ""

    ''' <summary>
    ''' These tables are declared without New, so they stay Nothing until the caller assigns them.
    ''' String keys are compared case-sensitively by default.
    ''' </summary>
    Public ValoresPredefinidos As Hashtable
    Public TitulosColumnas As Hashtable
    Public AnchosColumnas As Hashtable
    Public EstilosColumnas As Hashtable


    'Para hacer búsquedas en el DGV
    Public TextoAbuscar As String = ""
    Public NoBuscarSiTextoAbuscarVacio As Boolean
    Public CamposEnLosQueBuscar As String

    '  Para enlace de datos directo desde el formulario de la Vista.
    '  Un boton de otro formulario manda información a una caja en el formulario.
    '  ¿Quién realiza los enlaces entre estos botones y cajas?
    '  ¿el formulario de la vista o el formulario desde el que se llama?

    Public BotonRetornaFila As Button
    ''' <summary>
    ''' Stays Nothing unless the caller sets it.
    ''' </summary>
    Public BotonRetornaDGV As Button
    Public SalirAlPulsarBotonRetorna As Boolean = False
    ''' <summary>
    ''' Stays Nothing unless the caller sets it.
    ''' </summary>
    Public BotonCajaRetorno As Button
    ''' <summary>
    ''' Typed Object, so members used on it are resolved at run time and not checked by the
    ''' compiler. A wrong member name fails only when that line executes.
    ''' </summary>
    Public CajaTextoRetorno As Object
    Public ColumnaRetornoCajaTexto As String

    ''' <summary>
    ''' Same rule as CajaTextoRetorno: declared Object, so members used on it are resolved at run
    ''' time.
    ''' </summary>
    Public CajaTextoRetorno2 As Object
    Public ColumnaRetornoCajaTexto2 As String


    '   *** Parámetros de edición de valores de una columna completa
    Public EntrComilladoAutomatico As Boolean = False   'Opcion ¡muy! peligrosa


    '   **************************************************************************
    '   * Formulario llamado desde el botón editar. Formulario con el que se va
    '      a interactuar.
    '     Propiedades en Public Sub Diseñado
    Public FormularioEditable As Form = Nothing

    '   **************************************************************************
    '   *** Parámetros de un BotonProgramable(Nombre, color, imagen...)
    Public BotonProgramable As EXTBotonProgramable

    '   **************************************************************************
    '   ***  Valores devueltos por el formulario
    Public SeleccionOK As Boolean = False
    '   *** Fila devuelta por el formularios
    Public FilaDevuelta As DataGridViewRow
    ''' <summary>
    ''' Stays Nothing until assigned.
    ''' </summary>
    Public DGVdevuelta As DataGridView


    '   **************************************************************************
    '   ***  Para la programación del formulario
    Public Presente As Boolean = False
    ''' <summary>
    ''' DT, DA and CN start as Nothing and stay so until assigned.
    ''' </summary>
    Private DT As DataTable
    Private DA As OleDbDataAdapter
    Private CN As OleDbConnection
    ''' <summary>
    ''' No initializer, so this starts at 0.
    ''' </summary>
    Private AltoCeldasMinimo As Integer


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any control field is touched, because until then every
    ''' WithEvents control is Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' Components are only released on an explicit Dispose call, not when disposing is
            ' False. The container can be Nothing when the form holds no components that need one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PanUnMomento As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanBotones As System.Windows.Forms.Panel
#End Region

End Class
