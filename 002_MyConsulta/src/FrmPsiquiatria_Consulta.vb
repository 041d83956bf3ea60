' Partial Windows Forms class for a consultation window: it declares the designer-managed child
' controls with WithEvents, shared form fields such as identifiers and seven height values, a
' constructor that builds the controls, and a disposal override. The constructor must run
' InitializeComponent before any of the declared controls can be used.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPsiquiatria_Consulta
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanMovil As System.Windows.Forms.Panel
    Friend WithEvents BtnAmpliarTratamiento As System.Windows.Forms.Button
    Friend WithEvents DGVevo As System.Windows.Forms.DataGridView
    Friend WithEvents BtnAntecedentes As System.Windows.Forms.Button
    Friend WithEvents BtnEvolucion As System.Windows.Forms.Button
    Friend WithEvents BtnInforme As System.Windows.Forms.Button
    Friend WithEvents BtnAsociados As System.Windows.Forms.Button
    Friend WithEvents BtnAsociadosTodos As System.Windows.Forms.Button
    Friend WithEvents BtnBorrar As System.Windows.Forms.Button

    'Datos generales
    Public ID_Psiquiatria, CP As Long
    Dim HayCambios As Boolean
    ''' <summary>
    ''' All seven height fields start at the same value, 79.
    ''' </summary>
    Dim _AltoMotivo_Consulta = 79
    Dim _AltoExploracion = 79
    Dim _AltoPruebas_Complementarias = 79
    Dim _AltoJuicio_Clinico = 79
    Dim _AltoDiagnostico = 79
    Dim _AltoPlan_Terapeutico = 79
    Dim _AltoTratamiento = 79
    Dim FactorI As Single
    Dim TopI As UInt16
    Dim fRecetas As FrmReceta
    Dim dtEvo As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing components throws.
        Try
            ' Managed components are released only on explicit disposal, not from the finalizer
            ' path, and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
