' Code-behind declarations for an article editing form, covering prices with and without IGIC,
' stock control, warehouse stock, a date and an image with a context menu. The form's caller can
' set the public Id_articulo and IGICincluidoEnPrecio fields from outside. The private flags hold
' the form's own edit state. Dispose releases the designer's component container before handing
' off to the base form.
Imports System
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmArticulosEdicion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything reads the control fields below, since each
    ''' stays Nothing until it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the components throws, so
        ' the form's own handle is still released.
        Try
            ' When disposing is False the call comes from finalization, and managed objects must
            ' not be touched then; components is also Nothing when the designer added no
            ' non-visual components.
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
    ''' Public and starting at 0, so code outside the form can assign it before the form is shown.
    ''' </summary>
    Public Id_articulo As Long = 0
    ''' <summary>
    ''' Public flag, False until a caller or other form code sets it.
    ''' </summary>
    Public IGICincluidoEnPrecio As Boolean = False
    ''' <summary>
    ''' WithEvents lets methods in any part of this partial class attach to these controls' events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtnCortarImagen As System.Windows.Forms.Button
    Friend WithEvents BtnPegar As System.Windows.Forms.Button
    Friend WithEvents BtnEliminarImagen As System.Windows.Forms.Button
    Friend WithEvents CheControlStock As System.Windows.Forms.CheckBox
    Friend WithEvents TexCantMinima As System.Windows.Forms.TextBox
    Friend WithEvents LabCantidadmin As System.Windows.Forms.Label
    Friend WithEvents DTPfechaC As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabfechaC As System.Windows.Forms.Label
    Friend WithEvents BtnNuevo As System.Windows.Forms.Button
    Friend WithEvents BtnAceptar As System.Windows.Forms.Button
    Friend WithEvents BtnCancelar As System.Windows.Forms.Button
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnTamaño As System.Windows.Forms.Button
    Friend WithEvents LabObsoleto As System.Windows.Forms.Label
    Friend WithEvents TexCantidad As System.Windows.Forms.TextBox
    Friend WithEvents LabExistencias As System.Windows.Forms.Label
    Friend WithEvents CmbAlmacen As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PicEnBlanco As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCodigo As System.Windows.Forms.Button
    Friend WithEvents LabImagen As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripImagen As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PegarImagenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LocalizarImagenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EliminarImagenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ZoomImagenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CuatroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CeroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MostrarRutaImagenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabPCconIGICdesc As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TexPVPconIGIC As System.Windows.Forms.TextBox
    Friend WithEvents TexPCconIGIC As System.Windows.Forms.TextBox
    Friend WithEvents LabIGICincluido As System.Windows.Forms.Label
    Friend WithEvents TexPVP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TexPVP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TexPVP3 As System.Windows.Forms.TextBox

    Private HayCambios As Boolean  'Indica si se ha producido cambios o no
    Private HayCambiosCB As Boolean  'Indica si se han producido cabios en el codigoBarra
    ''' <summary>
    ''' A Rectangle is a structure, so until assigned this holds all zeros (Rectangle.Empty) rather
    ''' than Nothing.
    ''' </summary>
    Private rectanguloImagen As System.Drawing.Rectangle
    'Variable para no ejecutar el evento Change
    Dim NoEjecutarChangeEvent = False
    ''' <summary>
    ''' Private and False by default until form code sets it.
    ''' </summary>
    Private PermitirModificarExistenciasAlmacen As Boolean
End Class
