<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOdon
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PicO As System.Windows.Forms.PictureBox
    Friend WithEvents PanGrupos As System.Windows.Forms.Panel
    Friend WithEvents PanSubGrupos As System.Windows.Forms.Panel
    Friend WithEvents PicD3X As System.Windows.Forms.PictureBox
    Friend WithEvents PanDiente3X As System.Windows.Forms.Panel
    Friend WithEvents PicD3Xcolor As System.Windows.Forms.PictureBox
    Friend WithEvents BtnCerrarPic3X As System.Windows.Forms.Button
    Friend WithEvents LabMsg As System.Windows.Forms.Label
    Friend WithEvents Timer2Sgs As System.Windows.Forms.Timer
    Friend WithEvents BtnAceptarPic3X As System.Windows.Forms.Button
    Friend WithEvents TexBuscar As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStripX1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AusenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImplanteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminarTodosLosTratamientosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabNumPieza As System.Windows.Forms.Label
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents BtnPresupuestar As System.Windows.Forms.Button
    Friend WithEvents CheFase1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheFase4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheFase3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheFase2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LabTratamientoBis As System.Windows.Forms.Label
    Friend WithEvents Btnsalvar As System.Windows.Forms.Button
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button
    Friend WithEvents PanDGV As System.Windows.Forms.Panel
    Friend WithEvents PanCambioFaseDGV As System.Windows.Forms.Panel
    Friend WithEvents BtnCambioF4 As System.Windows.Forms.Button
    Friend WithEvents BtnCambioF3 As System.Windows.Forms.Button
    Friend WithEvents BtnCambioF2 As System.Windows.Forms.Button
    Friend WithEvents BtnCambioF1 As System.Windows.Forms.Button
    Friend WithEvents Timer400 As System.Windows.Forms.Timer
    Friend WithEvents LabTitulo As System.Windows.Forms.Label
    Friend WithEvents BtnCerrar As System.Windows.Forms.Button
    Friend WithEvents PicDiente2X As System.Windows.Forms.PictureBox
    Friend WithEvents BBtnCambioFcancelar As System.Windows.Forms.Button
    Friend WithEvents BtnFase4 As System.Windows.Forms.Button
    Friend WithEvents BtnFase3 As System.Windows.Forms.Button
    Friend WithEvents BtnFase2 As System.Windows.Forms.Button
    Friend WithEvents BtnFase1 As System.Windows.Forms.Button
    Friend WithEvents PanCambioFase As System.Windows.Forms.Panel
    Friend WithEvents BtnFacturar As System.Windows.Forms.Button
    Friend WithEvents CheFaseTodas As System.Windows.Forms.CheckBox
    Friend WithEvents TexNombre As System.Windows.Forms.TextBox
    Friend WithEvents LabCP As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panBoca As System.Windows.Forms.Panel
    Friend WithEvents CheInfantil As System.Windows.Forms.CheckBox
    Friend WithEvents PicOinfantil As System.Windows.Forms.PictureBox
    Friend WithEvents PicCuadrantes As System.Windows.Forms.PictureBox
    Friend WithEvents PanCuad As System.Windows.Forms.Panel
    Friend WithEvents CheCuad3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheCuad4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheCuad2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheCuad1 As System.Windows.Forms.CheckBox
    Friend WithEvents BtnAceptarCuad As System.Windows.Forms.Button
    Friend WithEvents BtnCancelarCuad As System.Windows.Forms.Button
    Friend WithEvents LabTttuloCuad As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents PanTitulos As System.Windows.Forms.Panel
    Friend WithEvents ChePRE As System.Windows.Forms.CheckBox
    Friend WithEvents CheFAC As System.Windows.Forms.CheckBox
    Friend WithEvents BtnRecetas As System.Windows.Forms.Button
    Friend WithEvents PanUpDn As System.Windows.Forms.Panel
    Friend WithEvents BtnDn As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents BtnCancelarUpDn As System.Windows.Forms.Button
    Friend WithEvents BtnBorrarBis As System.Windows.Forms.Button
    Friend WithEvents CmbPieza As System.Windows.Forms.ComboBox
    Friend WithEvents BtnExplotacion As System.Windows.Forms.Button

    Public c_medico As Short
    Public Medico As String
    Private ID_cuenta As Long
    Private OmitirEjecucion As Boolean = True
    Private soloUnaPieza As Short = 0
    Private pAmbito As String
    Private AltoBotonSubgrupo As Integer = 40
    Private anchoBotonSubgrupo As Integer = 300
    Private pDtCoorPicDientes As DataTable
    Private pDtTratamientos As DataTable
    Private pDrTrataSel As DataRow
    Private anchoD As Integer = 57
    Private altoD As Integer = 112
    Private pFase As Integer
    Private colorClick As Color
    Private pCoordenadasAreaStr As String
    Private pBM As Bitmap
    Private pG As Graphics
    Private pDiente1X As PictureBox
    Private area1 As Object = "31,26;83,2;136,26;120,42;46,42;31,26"
    Private area2 As Object = "136,26;158,77;136,129;120,111;120,42;136,26"
    Private area3 As Object = "136,129;83,152;31,129;46,111;120,111;136,129"
    Private area4 As Object = "31,26;46,42;46,111;31,129;8,77;31,26"
    Private area5 As Object = "46,42;120,42;120,111;46,111;46,42"
    Private area6 As Object = "31,129;72,316;84,326;95,316;136,129;83,152;31,129"
    Private area7 As Object = "31,129;23,313;34,326;47,316;83,152;31,129"
    Private area8 As Object = "83,152;120,315;133,326;144,313;136,129;83,152"
    Private area9 As Object = "31,129;18,295;29,304;41,297;65,144;31,129"
    Private area10 As Object = "65,144;71,317;83,327;95,317;101,144;83,152;65,144"
    Private area11 As Object = "101,144;126,297;139,304;149,295;136,129;101,144"
    Private antPiezaMouseUp As Short = 0
End Class
