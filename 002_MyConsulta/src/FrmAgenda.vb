' Declares part of a Windows Forms form: its Dispose override, WithEvents references to its menu
' items, buttons, radio buttons, labels, grid columns and an SMS grid, and the fields the form
' keeps between calls. The state covers numeric doctor and agenda identifiers, a selected date, an
' OLE DB adapter and connection, a setup table, a hashtable, two sets of start, end, interval and
' excluded-hour values, per-weekday skip flags and slot counters. The constructor only calls
' InitializeComponent.
Imports word = Microsoft.Office.Interop.Word
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmAgenda
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), and only if
            ' it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on both the explicit and the finalizer path, so the Form's own cleanup is never
            ' skipped.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the partial class bind to these controls'
    ''' events, and Friend makes them reachable from other code in the assembly.
    ''' </summary>
    Friend WithEvents MenMarcarComoMulti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnMarcarComo As System.Windows.Forms.Button
    Friend WithEvents TexMarcarComoMotivo As System.Windows.Forms.TextBox
    Friend WithEvents LabMarcarComoTitulo As System.Windows.Forms.Label
    Friend WithEvents BtnMarcarTodoMotivo As System.Windows.Forms.Button
    Friend WithEvents LabMotivo As System.Windows.Forms.Label
    Friend WithEvents LabMarcarComo As System.Windows.Forms.Label
    Friend WithEvents ContextMenuCitarUno As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenCitarUno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenBorrarUno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenMarcarUno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenPegarCitaUno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PicLogoMarcarComo As System.Windows.Forms.PictureBox
    Friend WithEvents BtnImprimir As System.Windows.Forms.Button
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents LabNuevoPaciente As System.Windows.Forms.Label
    Friend WithEvents BtnDiaHoy As System.Windows.Forms.Button
    Friend WithEvents rbEnfermo As System.Windows.Forms.RadioButton
    Friend WithEvents rbCongreso As System.Windows.Forms.RadioButton
    Friend WithEvents rbFestivo As System.Windows.Forms.RadioButton
    Friend WithEvents rbComer As System.Windows.Forms.RadioButton
    Friend WithEvents rbNoCitar As System.Windows.Forms.RadioButton
    Friend WithEvents CheVerTodo As System.Windows.Forms.CheckBox
    Friend WithEvents BtnVisitas As System.Windows.Forms.Button
    Friend WithEvents PanFacturado As System.Windows.Forms.Panel
    Friend WithEvents LabBrinoLix As System.Windows.Forms.Label
    Friend WithEvents BtnCerrarFacturado As System.Windows.Forms.Button
    Friend WithEvents nif As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FechaN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents movil As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Telefono As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nombre As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EnviarSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DGVsms As System.Windows.Forms.DataGridView
    Friend WithEvents nombreSMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents movilSMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mensajeSMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnSMS As System.Windows.Forms.Button

    ''' <summary>
    ''' UShort holds 0 to 65535; both identifiers start at 1.
    ''' </summary>
    Public C_Medico As UShort = 1 'Siempre fijo, de momento
    Public C_Agenda As UShort = 1 'Siempre fijo, de momento

    ''' <summary>
    ''' Assigning Nothing to a Date gives Date.MinValue rather than a null, so an unset date must be
    ''' detected by comparing against that value.
    ''' </summary>
    Public FechaSel As Date = Nothing '20080330
    Dim _vFechaSel As Date
    Dim NombreMedico As String 'Nombre del médico para escribirlo en el título
    ''' <summary>
    ''' Counters start at zero; VB checks integer overflow by default, so adding past 65535 raises
    ''' OverflowException.
    ''' </summary>
    Dim xLLego As UShort = 0
    Dim xBorra As UShort = 0
    Dim rr As Rectangle


    ''' <summary>
    ''' The adapter and connection are not created here and stay Nothing until assigned.
    ''' </summary>
    Dim da As Data.OleDb.OleDbDataAdapter
    Dim cn As Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Created with New at declaration, so the table and hashtable exist before the constructor
    ''' body runs.
    ''' </summary>
    Dim tAgenda_Setup As New DataTable
    Dim HThoras As New Hashtable


    ''' <summary>
    ''' Two parallel sets of values; each Intervalo is a Byte, limited to 0 to 255.
    ''' </summary>
    Dim HoraC1 As String
    Dim HoraF1 As String
    Dim Intervalo1 As Byte
    Dim HorasExcluidas1 As New ArrayList
    Dim HoraC2 As String
    Dim HoraF2 As String
    Dim Intervalo2 As Byte
    Dim HorasExcluidas2 As New ArrayList

    Dim Franja1 As String
    Dim FRanja2 As String
    Dim FRanja3 As String


    ''' <summary>
    ''' All weekday flags default to False.
    ''' </summary>
    Dim SaltarLunes As Boolean = False
    Dim SaltarMartes As Boolean = False
    Dim SaltarMiercoles As Boolean = False
    Dim SaltarJueves As Boolean = False
    Dim SaltarViernes As Boolean = False
    Dim SaltarSabados As Boolean = False
    Dim SaltarDomingos As Boolean = False

    ''' <summary>
    ''' Slot counters default to zero and share the UShort overflow limit.
    ''' </summary>
    Dim HuecosTotales As UShort
    Dim HuecosOcupados As UShort
    Dim HanLLegado As UShort

    ''' <summary>
    ''' InitializeComponent is the Windows Forms designer routine and must run before code uses the
    ''' control fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
