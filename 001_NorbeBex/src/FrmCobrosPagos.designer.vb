<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCobrosPagos
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents BtnEfectivo As System.Windows.Forms.Button
    Friend WithEvents BtnTarjeta As System.Windows.Forms.Button
    Friend WithEvents ComCancelar As System.Windows.Forms.Button
    Friend WithEvents PanForma As System.Windows.Forms.Panel
    Friend WithEvents TexAdevolver As System.Windows.Forms.TextBox
    Friend WithEvents LabImportePendiente As System.Windows.Forms.Label
    Friend WithEvents TexEntregado As System.Windows.Forms.TextBox
    Friend WithEvents LabDescripcionAdevolver As System.Windows.Forms.Label
    Friend WithEvents LabFraseSuministrado As System.Windows.Forms.Label
    Friend WithEvents LabTituloTotalAcobrar As System.Windows.Forms.Label
    Friend WithEvents ComAceptarOperacion As System.Windows.Forms.Button
    Friend WithEvents ComCancelarOperacion As System.Windows.Forms.Button
    Friend WithEvents LabTituloSuministrado As System.Windows.Forms.Label
    Friend WithEvents CheNOticket As System.Windows.Forms.CheckBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents BtnTeclado As System.Windows.Forms.Button
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents LabAabonar As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TexNotas As System.Windows.Forms.TextBox
    Friend WithEvents BtnRecibo As System.Windows.Forms.Button
    Friend WithEvents BtnTransferencia As System.Windows.Forms.Button
    Friend WithEvents BtnTalon As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BtnAnular As System.Windows.Forms.Button
    Friend WithEvents BtnValeDevolucion As System.Windows.Forms.Button
    Friend WithEvents TexVale As System.Windows.Forms.TextBox
    Friend WithEvents PDvale As System.Drawing.Printing.PrintDocument
    Friend WithEvents BtnTecladoQ As System.Windows.Forms.Button
    Friend WithEvents BtnEntregasAcuenta As System.Windows.Forms.Button
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents LabRealizados As System.Windows.Forms.Label
    Friend WithEvents PanBancos As System.Windows.Forms.Panel
    Friend WithEvents BtnBanco0 As System.Windows.Forms.Button
    Friend WithEvents BtnBanco4 As System.Windows.Forms.Button
    Friend WithEvents BtnBanco3 As System.Windows.Forms.Button
    Friend WithEvents BtnBanco2 As System.Windows.Forms.Button
    Friend WithEvents BtnBanco1 As System.Windows.Forms.Button
    Friend WithEvents LabBanco As System.Windows.Forms.Label
    Friend WithEvents BtnFlechaDn As System.Windows.Forms.Button
    Friend WithEvents PanTPVs As System.Windows.Forms.Panel
    Friend WithEvents BtnCancelarTPV As System.Windows.Forms.Button
    Friend WithEvents BtnTPV5 As System.Windows.Forms.Button
    Friend WithEvents LabTituloTPVs As System.Windows.Forms.Label
    Friend WithEvents BtnTPV4 As System.Windows.Forms.Button
    Friend WithEvents BtnTPV3 As System.Windows.Forms.Button
    Friend WithEvents BtnTPV2 As System.Windows.Forms.Button
    Friend WithEvents BtnTPV1 As System.Windows.Forms.Button
    Friend WithEvents BtnTPV0 As System.Windows.Forms.Button
    Friend WithEvents BtnBorrarFila As System.Windows.Forms.Button
    Friend WithEvents PanEC As System.Windows.Forms.Panel
    Friend WithEvents BtnAceptarEC As System.Windows.Forms.Button
    Friend WithEvents BtnCancelarEC As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabTituloImportePendiente As System.Windows.Forms.Label
    Friend WithEvents TexECtarjeta As System.Windows.Forms.TextBox
    Friend WithEvents TexECefectivo As System.Windows.Forms.TextBox
    Friend WithEvents LabImportePendienteEC As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TexECrecibo As System.Windows.Forms.TextBox
    Friend WithEvents TexECtransferencia As System.Windows.Forms.TextBox
    Friend WithEvents TexECtalon As System.Windows.Forms.TextBox
    Friend WithEvents BtnECtecladoRecibo As System.Windows.Forms.Button
    Friend WithEvents BtnECtecladoTransferencia As System.Windows.Forms.Button
    Friend WithEvents BtnECtecladoTalon As System.Windows.Forms.Button
    Friend WithEvents BtnECtecladoEfectivo As System.Windows.Forms.Button
    Friend WithEvents BtnECefectivo As System.Windows.Forms.Button
    Friend WithEvents BtnECrecibo As System.Windows.Forms.Button
    Friend WithEvents BtnECtransferencia As System.Windows.Forms.Button
    Friend WithEvents BtnECtalon As System.Windows.Forms.Button
    Friend WithEvents BtnECtecladoTarjeta As System.Windows.Forms.Button
    Friend WithEvents BtnECtarjeta As System.Windows.Forms.Button
    Friend WithEvents LabTituloEC As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LabSaldoEC As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LabSuministradoEC As System.Windows.Forms.Label
    Friend WithEvents BtnECborrarRecibo As System.Windows.Forms.Button
    Friend WithEvents BtnECborrarTransferencia As System.Windows.Forms.Button
    Friend WithEvents BtnECborrarTalon As System.Windows.Forms.Button
    Friend WithEvents BtnECborrarTarjeta As System.Windows.Forms.Button
    Friend WithEvents BtnECborrarEfectivo As System.Windows.Forms.Button
    Friend WithEvents BtnDevolucionDesdePC As System.Windows.Forms.Button
    Friend WithEvents PanDevolucion As System.Windows.Forms.Panel
    Friend WithEvents LabPendienteCuenta As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabImporteAdevolver As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabRestaDevolucion As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents BtnAceptarDevolucion As System.Windows.Forms.Button
    Friend WithEvents BtnCancelarDevolucion As System.Windows.Forms.Button
    Friend WithEvents LabFecha As System.Windows.Forms.Label
    Friend WithEvents PanFecha As System.Windows.Forms.Panel
    Friend WithEvents LabFechaSel As System.Windows.Forms.Label
    Friend WithEvents BtnCancelarFecha As System.Windows.Forms.Button
    Friend WithEvents BtnAceptarFecha As System.Windows.Forms.Button
    Friend WithEvents MonthCalendar1 As System.Windows.Forms.MonthCalendar

    Private ElDocumento As ClaseDocumento
    Private EstaCuenta As ClaseCuenta
    Private EC As ModuleBas.ClaseEntregasAcuenta
    Public ImporteSuministrado As String
    Public Forma As String
End Class
