' Shows a modal dialog where the user chooses how a grid is printed: the title, which columns, all
' or only the selected rows, fitting to page width, and orientation. The caller must set Titulo
' and availableFields before showing it, because Load reads both. OK or Cancel sets DialogResult
' and closes the form. The caller then reads GetSelectedColumns, the read-only properties and
' Horizontal.
Imports System.Windows.Forms

Public Class FrmPrintDGVopciones
    Public Titulo As String 'Título de la impresión
    ''' <summary>
    ''' Must not be Nothing when the form loads, because Load enumerates it. Each entry becomes one
    ''' list item that starts checked.
    ''' </summary>
    Public availableFields As List(Of String)
    ''' <summary>
    ''' Stays False unless an orientation button raises CheckedChanged, since Load sets neither
    ''' button.
    ''' </summary>
    Public Horizontal As Boolean = False

    Private Sub PrintOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'idioma
        Me.Text = My.Resources.Idioma.OpcionesImpresion
        Labtitulo.Text = My.Resources.Idioma.TituloImpresion
        LabColumnasAimprimir.Text = My.Resources.Idioma.ColumnasAimprimir
        GrupoFilasAimprimir.Text = My.Resources.Idioma.FilasAimprimir
        rbTodas.Text = My.Resources.Idioma.Todas
        rbSoloSeleccion.Text = My.Resources.Idioma.SoloSeleccionadas
        cheAjustarAnchoPagina.Text = My.Resources.Idioma.AjustarAnchoPagina
        GrupoOrientacion.Text = My.Resources.Idioma.Orientacion
        RBvertical.Text = My.Resources.Idioma.Vertical
        RBapaisado.Text = My.Resources.Idioma.Apaisado

        ' With these defaults, PrintAllRows and FitToPageWidth return True if the user changes
        ' nothing.
        rbTodas.Checked = True
        cheAjustarAnchoPagina.Checked = True

        Textitulo.Text = Titulo

        For Each field As String In availableFields
            cheLista.Items.Add(field, True)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the checked item texts in list order. For example, with three fields and the middle
    ''' one unchecked, it yields the first and third. It returns an empty list if nothing is
    ''' checked.
    ''' </summary>
    Public Function GetSelectedColumns() As List(Of String)
        Dim list As New List(Of String)
        For Each obj As Object In cheLista.CheckedItems
            list.Add(obj.ToString)
        Next
        Return list
    End Function

    Public ReadOnly Property PrintTitle() As String
        Get
            Return Textitulo.Text
        End Get
    End Property

    Public ReadOnly Property PrintAllRows() As Boolean
        Get
            Return rbTodas.Checked
        End Get
    End Property

    Public ReadOnly Property FitToPageWidth() As Boolean
        Get
            Return cheAjustarAnchoPagina.Checked
        End Get
    End Property

    Private Sub BtnTodas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTodas.Click
        ' With zero items, the range 0 To -1 runs no iterations.
        For ES As Integer = 0 To cheLista.Items.Count - 1
            cheLista.SetItemChecked(ES, True)
        Next
    End Sub

    Private Sub BtnNinguna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNinguna.Click
        For ES As Integer = 0 To cheLista.Items.Count - 1
            cheLista.SetItemChecked(ES, False)
        Next
    End Sub

    Private Sub RBapaisado_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBapaisado.CheckedChanged
        Horizontal = True
    End Sub

    Private Sub RBvertical_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBvertical.CheckedChanged
        Horizontal = False
    End Sub

    ''' <summary>
    ''' Shown fires once, after Load has filled the controls.
    ''' </summary>
    Private Sub FrmPrintDGVopciones_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        MVcursor(Me, Cursors.Default)
    End Sub
End Class
