' Reads a tab-separated file picked by the user, takes its first line as paciente's column names
' and inserts each further non-blank line as one row. One parameterized INSERT is built from that
' header and reused, with a new command and parameter set per line. A row that fails is logged and
' skipped. The label then compares the rows inserted with the number of data lines.
Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Imports patients from a tab-separated text file whose first line holds paciente's column
''' names (the form in which FrmVistaH copies a list), one patient per further line.
''' </summary>
Public Class FrmImportar
    Inherits Form
    Friend WithEvents BtnImportar As New Button
    Friend WithEvents BtnCerrar As New Button
    Friend LabResultado As New Label

    Public Sub New()
        Text = "Importar pacientes"
        Size = New Size(420, 150)
        BtnImportar.Text = "Importar fichero…"
        BtnImportar.SetBounds(12, 12, 150, 30)
        BtnCerrar.Text = "Cerrar"
        BtnCerrar.SetBounds(300, 12, 90, 30)
        LabResultado.SetBounds(12, 55, 380, 40)
        Controls.AddRange(New Control() {BtnImportar, BtnCerrar, LabResultado})
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrar.Click
        Close()
    End Sub

    Private Sub BtnImportar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnImportar.Click
        Dim Dialogo As New OpenFileDialog With {.Filter = "Texto (*.txt;*.csv)|*.txt;*.csv|Todos|*.*"}
        If Dialogo.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim Lineas() As String = File.ReadAllLines(Dialogo.FileName)
        ' An empty file or one with only a header has no rows to insert, so nothing happens.
        If Lineas.Length < 2 Then Exit Sub
        Dim Campos() As String = Lineas(0).Split(vbTab)
        ' For a header "Nombre<TAB>DNI" this builds INSERT INTO paciente ([Nombre],[DNI]) VALUES
        ' (?,?).
        Dim Sql As String = "INSERT INTO paciente ([" & String.Join("],[", Campos) & "]) VALUES (" & String.Join(",", Enumerable.Repeat("?", Campos.Length)) & ")"
        Dim Cn As New OleDbConnection(pCadenaConexion)
        Dim n As Integer = 0
        MVcursor(Me, Cursors.WaitCursor)
        Cn.Open()
        For i As Integer = 1 To Lineas.Length - 1
            If Lineas(i).Trim = "" Then Continue For
            Dim Valores() As String = Lineas(i).Split(vbTab)
            Dim Cmd As New OleDbCommand(Sql, Cn)
            For j As Integer = 0 To Campos.Length - 1
                ' OleDb binds by position, so values are added in header order. A missing trailing
                ' field or an empty one becomes NULL.
                Cmd.Parameters.AddWithValue("@" & Campos(j), If(j < Valores.Length AndAlso Valores(j) <> "", CObj(Valores(j)), DBNull.Value))
            Next
            Try
                n += Cmd.ExecuteNonQuery()
            Catch ex As Exception
                SalvarError(ex, "FrmImportar línea " & (i + 1))
            End Try
        Next
        Cn.Close()
        MVcursor(Me, Cursors.Default)
        ' The line count includes blank lines, which are skipped and never inserted.
        LabResultado.Text = n & " pacientes importados de " & Lineas.Length - 1 & " líneas."
    End Sub
End Class
