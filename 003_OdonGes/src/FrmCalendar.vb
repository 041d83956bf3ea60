' Declares the designer-side half of a Windows Forms form: the control fields, the state fields,
' the constructor and the disposal override. The constructor calls InitializeComponent, which
' creates the controls held in the WithEvents fields, so those fields stay Nothing until it has
' run. Field initializers, such as the PrintDocument and the default numbers, run before that
' call. Dispose releases the designer's components container first and then the base form.
Imports System.Data.OleDb
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmCalendar
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components container throws.
        Try
            ' disposing is False when this is reached from the finalizer, and then managed
            ' components are left alone; components can also be Nothing if the designer added
            ' none.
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
    ''' WithEvents lets methods attach to these controls' events through Handles clauses, and each
    ''' field is Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents TexBuscarCitas As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnBuscarCitas As System.Windows.Forms.Button
    Friend WithEvents BtnHoraF_15_menos As System.Windows.Forms.Button
    Friend WithEvents BtnHoraF_15_mas As System.Windows.Forms.Button
    Friend WithEvents BtnHoraI_15_menos As System.Windows.Forms.Button
    Friend WithEvents BtnHoraI_15_mas As System.Windows.Forms.Button
    Friend WithEvents LabLLego As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DGVmes As System.Windows.Forms.DataGridView
    Friend WithEvents PanDn As System.Windows.Forms.Panel
    Friend WithEvents DGVimprimir As System.Windows.Forms.DataGridView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego7 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego6 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego5 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego4 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego3 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego2 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego1 As System.Windows.Forms.Label
    Friend WithEvents LabSelLLego0 As System.Windows.Forms.Label
    Friend WithEvents PanLLego As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TexNotasDia As System.Windows.Forms.TextBox
    Friend WithEvents BtnSMStodos As System.Windows.Forms.Button
    Friend WithEvents DGVsms As System.Windows.Forms.DataGridView
    Friend WithEvents nombreSMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents movilSMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mensajeSMS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnSMS As System.Windows.Forms.Button
    Friend WithEvents TexMovil As System.Windows.Forms.TextBox
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnDn As System.Windows.Forms.Button

    ''' <summary>
    ''' These are Public, so other code can set them before the form is shown; both start at 1.
    ''' </summary>
    Public C_Medico As UShort = 1
    Public C_Agenda As UShort = 1
    ''' <summary>
    ''' Assigning Nothing to a Date gives Date's default value, not a null reference, so an unset
    ''' FechaSel compares equal to that default.
    ''' </summary>
    Public FechaSel As Date = Nothing
    Public NombreMedico As String
    Private drSetup As DataRow
    Private _vFechaSel As Date
    Private _vFechaLunes As Date
    Private IdCita As Long
    Private PicCitaSel As PictureBox
    ''' <summary>
    ''' With no As clause, a field is typed Object, so this one holds a new DataTable but calls on
    ''' its members are late-bound.
    ''' </summary>
    Private dtGrupos = New DataTable
    Private dtCitas As DataTable
    Private dtFestivos As DataTable
    Private AltoTotalPixels As Integer
    Private HuecosTotales As UShort
    Private PrincipioZona2Pixeles As Integer
    Private FranjaSeleccionada As Integer

    Private anchoBM As Integer = 200

    'Vista Semana
    Private anchoHoras As Integer = 66
    Private anchoSubHoras As Integer = 16
    Private puntoIni As Point
    Private anchoDia As Integer
    Private NoEjecutar As Boolean = True

    Private Rectangulo As Rectangle
    Private PanCitarPoint As Point

    Private pG As Graphics
    Private pBM As Bitmap
    ''' <summary>
    ''' A new PrintDocument is created for each form instance, and WithEvents allows handlers such
    ''' as PrintPage to be bound with Handles.
    ''' </summary>
    Private WithEvents PD As New Printing.PrintDocument
    Private y0 As Integer = 15

    Private TotalMinutos As Integer
    Private HayCambiosNota As Boolean = False

    ''' <summary>
    ''' This single declaration gives both p1 and p2 the Point type, and each starts at (0,0).
    ''' </summary>
    Private p1, p2 As Point

End Class
