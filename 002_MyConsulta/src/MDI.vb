' Declares a Windows Forms window's controls and some fields of its state, along with the
' construction and teardown that the designer pattern needs. Because the fields are declared
' WithEvents, methods of this class can attach to their events with Handles clauses. The
' constructor runs InitializeComponent to build the controls before the form is used. Dispose
' releases the components container and then hands off to the base Form. Option Strict Off permits
' late binding and implicit narrowing conversions throughout the file.
Option Strict Off
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Office.Interop
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form's Dispose still runs if disposing the
        ' container throws.
        Try
            ' Owned components are released only on explicit disposal, when disposing is True. The
            ' Nothing check covers a form whose designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' For a WithEvents field, assigning a new instance detaches the Handles-bound handlers from
    ''' the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ToolStripButtonRadiografia As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonAsociados As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonInformePsiquiatria As System.Windows.Forms.ToolStripButton
    Friend WithEvents ListadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PacientesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AgendaCitasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ManualUsuarioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonMedicinaGeneral As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparatorMedicinaG As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabDias As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ActivaciónDelProgramaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelTécnicoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanLeft As System.Windows.Forms.Panel
    Friend WithEvents BtnAgenda0 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ConfiguracionDeAgendasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneradorDeEspecialidadesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PanOculto As System.Windows.Forms.Panel
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox0 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripDropDownButtonAgenda As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripButtonListaEspera As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button2 As System.Windows.Forms.Button

    ''' <summary>
    ''' RegistradoOK starts as False until code sets it.
    ''' </summary>
    Dim RegistradoOK As Boolean
    ''' <summary>
    ''' This field is created together with the form and is Public, so any code holding a reference
    ''' to the form can read it or replace it.
    ''' </summary>
    Public mdiPaciente As New ClasePaciente
    ''' <summary>
    ''' Starts as an empty string rather than Nothing.
    ''' </summary>
    Dim VentanaLLamante As String = ""
    Private ElBoton1Sg As ToolStripButton
    ''' <summary>
    ''' Both Date fields start at Date.MinValue, and elapsed_time starts at TimeSpan.Zero, until
    ''' they are assigned.
    ''' </summary>
    Dim start_time, stop_time As Date
    Dim elapsed_time As TimeSpan
    ''' <summary>
    ''' This field stays Nothing until it is assigned. Its ArrayList holds untyped Object items.
    ''' </summary>
    Private listaUSR As ArrayList
    ''' <summary>
    ''' This counter starts at zero.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, or those fields are still
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
