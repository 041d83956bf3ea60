' Declares the designer-generated partial form class that holds the state of a data view window.
' The state covers the OleDb connection, adapter and DataTable, the configuration fields a caller
' assigns, and the fields that carry results back. The class also has a Dispose override and a
' constructor that only calls InitializeComponent. Every public field starts at its declared
' default until something assigns it.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmVistaH
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container can be Nothing, and it is released only on an explicit dispose, not
            ' during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TimerTotalizar As System.Windows.Forms.Timer
    Friend WithEvents PanBotton As System.Windows.Forms.Panel
    Friend WithEvents PanTotales As System.Windows.Forms.Panel
    Friend WithEvents SSlabTotalRegistros As System.Windows.Forms.Label

    ''' <summary>
    ''' These three data objects are declared without instances, so each stays Nothing until
    ''' assigned.
    ''' </summary>
    Dim DT As DataTable
    Dim DA As OleDbDataAdapter
    Dim CN As OleDbConnection
    Dim AltoCeldasMinimo As Integer '// Control seleccion o no selección multiple
    ''' <summary>
    ''' Row indexes start at 0, so -1 means no row has been clicked yet.
    ''' </summary>
    Dim IndiceFilaUltimoClic As Integer = -1 '// Para realizar la acción al soltar el ratón
    Public BotonMultiSelect As EXTBotonProgramable
    ''' <summary>
    ''' Declared without a size, so the array is Nothing until it is assigned.
    ''' </summary>
    Dim mCamposOcultos() As String
    Dim mCamposBloqueados() As String
    Public ImpresionDGVapaisado As Boolean = False
    Dim CamposTotalizadosTitulos() As String
    Dim CamposTotalizadosValores() As String


#Region "/// VARIABLES PUBLICAS QUE HAY QUE DAR VALOR"

    Public SqlString As String
    Public NombreTabla As String
    ''' <summary>
    ''' Starts as an empty string rather than Nothing.
    ''' </summary>
    Public NombreTablaParaDelete As String = ""
    Public CampoClave As String
    Public valorCampoClave As String
    Public SqlStringInicial As String = ""
    Public SqlStringVista As String = ""
    Public ValoresPredefinidos As Hashtable
    Public Titulo As String
    ''' <summary>
    ''' Default short title is the literal "MISMO".
    ''' </summary>
    Public TituloCorto As String = "MISMO"
    Public RetornarFilaSiSoloUna As Boolean = False
    Public PermitirModificar As Boolean = False
    Public PermitirAñadir As Boolean = False
    Public PermitirBorrar As Boolean = False
    Public ColorFondo As Color = Color.LightGray
    Public ColorMutiSeleccion As Color
    Public ColorPrimerPlano As Color = Color.Black
    Public CamposOcultos As String = ""
    Public CamposBloqueados As String = ""
    Public TotalizarColumnas As String = ""
    Public CampoOrdenadoPor As String = ""
    Public BotonesAltoFilaVisibles As Boolean = False
    Public PanelFechasVisibles As Boolean = False
    Public CampoFecha As String
    Public FechaDesde As String = ""
    Public FechaHasta As String = ""
    Public TitulosColumnas As Hashtable
    Public AnchosColumnas As Hashtable
    Public EstilosColumnas As Hashtable
    ''' <summary>
    ''' UShort limits width and height to 0 through 65535, and both start at 0.
    ''' </summary>
    Public Ancho As UShort = 0
    Public Alto As UShort = 0
    Public WindowsEstado As Int32 = 0
    ''' <summary>
    ''' Both position fields start at -1.
    ''' </summary>
    Public Izquierda As Integer = -1
    Public Arriba As Integer = -1
    ''' <summary>
    ''' These Booleans have no initializer, so they start as False.
    ''' </summary>
    Public OcultarBotonVista As Boolean
    Public OcultarBotonImprimir As Boolean
    Public OcultarBotonBuscar As Boolean
    ''' <summary>
    ''' The initial row height setting starts at 1.
    ''' </summary>
    Public AltoFilaInicial As Integer = 1
    Public TextoAbuscar As String = ""
    Public NoBuscarSiTextoAbuscarVacio As Boolean
    Public CamposEnLosQueBuscar As String

#End Region


#Region "/// VARIABLES PUBLICAS PARA RETORNAR RESULTADOS"

    ''' <summary>
    ''' These button references start as Nothing.
    ''' </summary>
    Public BotonRetornaFila As Button
    Public BotonRetornaDGV As Button
    Public SalirAlPulsarBotonRetorna As Boolean = False
    Public BotonCajaRetorno As Windows.Forms.Button
    ''' <summary>
    ''' Typed as Object, so the return target is not limited to one control type.
    ''' </summary>
    Public CajaTextoRetorno As Object
    Public ColumnaRetornoCajaTexto As String
    Public CajaTextoRetorno2 As Object
    Public ColumnaRetornoCajaTexto2 As String
    Public EntrComilladoAutomatico As Boolean = False

#End Region

#Region " // FORMULARIO EDITABLE ASOCIADO"

    Public FormularioEditable As Windows.Forms.Form
    Public FormularioEditableMDI As Windows.Forms.Form
    Public FormularioEditableModal As Boolean

#End Region

#Region " // BOTON PROGRAMABLE"
    Public BotonProgramable As EXTBotonProgramable

#End Region


#Region " // VARIABLES PUBLICAS SELECCIONA REGISTRO MESA"
    Public SeleccionOK As Boolean = False
    Public FilaDevuelta As DataGridViewRow
    Public DGVdevuelta As DataGridView
    Public Presente As Boolean = False
#End Region

    ''' <summary>
    ''' The constructor only builds the designer controls; it assigns none of the public fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
