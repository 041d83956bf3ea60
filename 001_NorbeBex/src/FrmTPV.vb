' Declares the controls and form-level state of a Windows Forms form. The constructor builds the
' controls and Dispose releases them. The public fields default to zero, empty strings or False.
' The private fields hold document, account, data and print objects.
Imports System.IO
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and
    ''' assigning a new control to a field moves those bindings to it.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnBorrarAsociado As System.Windows.Forms.Button
    Friend WithEvents LisAsociados As System.Windows.Forms.ListBox
    Friend WithEvents BtnCancelarAsociar As System.Windows.Forms.Button
    Friend WithEvents BtnPegarDoc As System.Windows.Forms.Button
    Friend WithEvents LabBorrarDetalle As System.Windows.Forms.Label
    Friend WithEvents LabNotas As System.Windows.Forms.Label
    Friend WithEvents PanObservaciones As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TexNotasInternas As System.Windows.Forms.TextBox
    Friend WithEvents BtnCancelarNota As System.Windows.Forms.Button
    Friend WithEvents BtnSalvarNota As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TexNotasPublicas As System.Windows.Forms.TextBox
    Friend WithEvents TimerNotas As System.Windows.Forms.Timer
    Friend WithEvents BtnPredefinidos As System.Windows.Forms.Button
    Friend WithEvents BtnPredefinidosI As System.Windows.Forms.Button
    Friend WithEvents BtnArticulos As System.Windows.Forms.Button
    Friend WithEvents PanRecibo As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarRecibo As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirReciboPorSuministrado As System.Windows.Forms.Button
    Friend WithEvents BtnImprimirReciboPorTotal As System.Windows.Forms.Button
    Friend WithEvents BtnClonar As System.Windows.Forms.Button
    Friend WithEvents CheAlbaranSinprecios As System.Windows.Forms.CheckBox
    Friend WithEvents LabMsgMomentaneo As System.Windows.Forms.Label
    Friend WithEvents TimerMsgMomentaneo As System.Windows.Forms.Timer
    Friend WithEvents TexReciboX As System.Windows.Forms.TextBox
    Friend WithEvents BtnImprimirReciboX As System.Windows.Forms.Button
    Friend WithEvents LabSaldo As System.Windows.Forms.Label
    Friend WithEvents LabId_cuenta As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFecharecibo As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Public, so code outside the form can read and set these values. Each starts at zero, an
    ''' empty string or False.
    ''' </summary>
    Public Comando As Integer = 0
    Public NumeroDocumento As String = ""
    Public NombreExtra As String = ""
    Public ModoTPV As Boolean = False
    Public C_Cuenta As String = ""
    Public Id_Operario As String = ""


    ''' <summary>
    ''' Single holds only about seven significant digits, so large amounts can lose their smallest
    ''' fractions.
    ''' </summary>
    Public ImporteInicial As Single = 0
    Public ArticuloInicial As String = ""

    Private SalirSinVerificar As Boolean = False

    Private streamToPrint As StreamReader
    Private printFont As Font
    Private EsteDocumento As ClaseDocumento
    Private EstaCuenta As ClaseCuenta
    Private DS As New DataSet
    ''' <summary>
    ''' Eight column names in one comma-separated string.
    ''' </summary>
    Private sqlCamposCompra As String = "Id_Articulo,CodArt,Descripcion,PC,IGICcompra,Detalles,Similares,Id_grupo"
    Dim sqlCampos As String
    ''' <summary>
    ''' Declared As Object even though it is given a string.
    ''' </summary>
    Dim sqlTabla As Object = "V_ARTICULOS_ALTA"
    ''' <summary>
    ''' Created with the form, so it is empty but never Nothing.
    ''' </summary>
    Dim HToperarios As New Hashtable
    Dim Suministrado As String
    Dim MensajeFinal As Boolean = True
    Dim DetallesLineas As String = ""

    ''' <summary>
    ''' InitializeComponent must run before any use of the WithEvents fields, which stay Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only on an explicit Dispose call. components can be Nothing, so the
        ' check avoids a null reference.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must still run in both cases so the form's own resources are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
