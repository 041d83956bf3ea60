' Declares part of the MDI form as a designer-generated partial class: controls declared
' WithEvents so that this class's methods can handle their events through Handles clauses, plus a
' few private and public fields that hold form-level state shared by the form's methods.
Imports System.Threading
Imports System.Data.OleDb
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PonerCerosIzquierdaFacturaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrimeraLineaFacturaComoConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasarDeNombreExtraAConceptoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TexId_cuentaC As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TexId_cuentaP As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents LisDoc As System.Windows.Forms.ListBox
    Friend WithEvents TexCP As System.Windows.Forms.TextBox
    Friend WithEvents BtnExplotacionClientesBis As System.Windows.Forms.Button

    ''' <summary>
    ''' Public, so code outside the form can read or set it; like any Boolean field it starts as
    ''' False.
    ''' </summary>
    Public RegistradoOK As Boolean
    ''' <summary>
    ''' Holds Nothing until assigned, so any code that uses it must run after it has been set.
    ''' </summary>
    Private Documento As ClaseDocumento
    Private DGVimprimir As DataGridView
    ''' <summary>
    ''' Integer fields start at 0 until they are set.
    ''' </summary>
    Private Id_Operario As Integer
    Private DiasQuedan As Integer

End Class
