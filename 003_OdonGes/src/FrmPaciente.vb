' Holds the fields and native bindings of a Windows Forms window: control fields declared
' WithEvents so event handlers can attach to them, a few Boolean state flags, and the constants
' and user32/avicap32 declarations needed to drive a video-capture child window through window
' messages. Dispose releases the components container and then the base form. The constructor
' builds the controls through InitializeComponent. The capture code shares the device index in
' iDevice and the capture window handle in hHwnd.
Imports Microsoft.VisualBasic
Imports System
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPaciente
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure base disposal still runs even if disposing the components
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnNumero As System.Windows.Forms.Button
    Friend WithEvents ToolStripButtonBorrarPaciente As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TexMovil As System.Windows.Forms.TextBox
    Friend WithEvents DGV2 As System.Windows.Forms.DataGridView
    Friend WithEvents LabTotal2 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents fecha As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents importe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BtnFotos As System.Windows.Forms.Button
    Friend WithEvents PanFotos As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarFotos As System.Windows.Forms.Button
    Friend WithEvents BtnImagenesDerma As System.Windows.Forms.Button
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents Timer400 As System.Windows.Forms.Timer
    Friend WithEvents LabAlertas As System.Windows.Forms.Label
    Friend WithEvents PicOculta2 As System.Windows.Forms.PictureBox
    Friend WithEvents PicOculta As System.Windows.Forms.PictureBox
    Friend WithEvents TexFechaN As System.Windows.Forms.TextBox
    Friend WithEvents TexCP As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabBuscarOtroPaciente As System.Windows.Forms.Label
    Friend WithEvents TexBuscarPaciente As System.Windows.Forms.TextBox
    Friend WithEvents BtnBorrarPaciente As System.Windows.Forms.Button
    Friend WithEvents LabBorrando As System.Windows.Forms.Label
    Friend WithEvents BtnRecetas As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents BtnOdontograma As System.Windows.Forms.Button
    Friend WithEvents picCapture As System.Windows.Forms.PictureBox
    Friend WithEvents lstDevices As System.Windows.Forms.ListBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnStop As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents sfdImage As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PicPaciente As System.Windows.Forms.PictureBox
    Friend WithEvents TexDto As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents LabID_cuenta As System.Windows.Forms.Label
    Friend WithEvents BtnSalvarDatos As System.Windows.Forms.Button

    ''' <summary>
    ''' Starts False. Being Public lets code outside the form set it before the form is shown.
    ''' </summary>
    Public VieneDeLaAgenda As Boolean = False

    Dim CajaTextoConFoco As TextBox

    Dim SaleConEscape As Boolean = False

    Dim ErrorAlCargarPaciente As Boolean = False

    Dim _hayCambios As Boolean = False

    Private PacienteBorrado As Boolean = False

    ''' <summary>
    ''' Capture messages are offsets from this base: for example, WM_CAP_DRIVER_CONNECT is 1024 + 10
    ''' = 1034, and WM_CAP_SET_PREVIEW is 1024 + 50 = 1074.
    ''' </summary>
    Const WM_CAP As Short = 1024
    Const WM_CAP_DRIVER_CONNECT As Integer = 1034
    Const WM_CAP_DRIVER_DISCONNECT As Integer = 1035
    Const WM_CAP_EDIT_COPY As Integer = 1054
    Const WM_CAP_SET_PREVIEW As Integer = 1074
    Const WM_CAP_SET_PREVIEWRATE As Integer = 1076
    Const WM_CAP_SET_SCALE As Integer = 1077
    ''' <summary>
    ''' WS_CHILD is &amp;H40000000 and WS_VISIBLE is &amp;H10000000. Combining them with Or gives
    ''' &amp;H50000000, a visible child window inside its parent.
    ''' </summary>
    Const WS_CHILD As Integer = 1073741824
    Const WS_VISIBLE As Integer = 268435456
    ''' <summary>
    ''' The SWP flags are single bits (2, 1 and 4), so Or-ing them together keeps the window's
    ''' position, size and z-order unchanged.
    ''' </summary>
    Const SWP_NOMOVE As Short = 2
    Const SWP_NOSIZE As Short = 1
    Const SWP_NOZORDER As Short = 4
    Const HWND_BOTTOM As Short = 1
    ''' <summary>
    ''' Starts at 0, the first capture driver index.
    ''' </summary>
    Dim iDevice As Integer = 0
    ''' <summary>
    ''' Holds the capture window handle used by the SendMessage and DestroyWindow calls below.
    ''' Because it is an Integer, the handle is stored as a 32-bit value.
    ''' </summary>
    Dim hHwnd As Integer

    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, _
        ByVal wMsg As Integer, _
        ByVal wParam As Integer, _
        ByVal lParam As Object) As Integer
    Public Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hwnd As Integer, _
        ByVal hWndInsertAfter As Integer, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        ByVal cx As Integer, _
        ByVal cy As Integer, _
        ByVal wFlags As Integer) As Integer
    Public Declare Function DestroyWindow Lib "user32" (ByVal hndw As Integer) As Boolean
    ''' <summary>
    ''' Because nHeight is declared as Short, the height passed in must fit in 16 bits, with a
    ''' maximum of 32767.
    ''' </summary>
    Public Declare Function capCreateCaptureWindowA Lib "avicap32.dll" (ByVal lpszWindowName As String, _
        ByVal dwStyle As Integer, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        ByVal nWidth As Integer, _
        ByVal nHeight As Short, _
        ByVal hWndParent As Integer, _
        ByVal nID As Integer) As Integer
    ''' <summary>
    ''' The caller must pass string buffers already sized to at least cbName and cbVer characters.
    ''' The function fills them in and returns False when there is no driver at index wDriver.
    ''' </summary>
    Public Declare Function capGetDriverDescriptionA Lib "avicap32.dll" (ByVal wDriver As Short, _
        ByVal lpszName As String, _
        ByVal cbName As Integer, _
        ByVal lpszVer As String, _
        ByVal cbVer As Integer) As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
