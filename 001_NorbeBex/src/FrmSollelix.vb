Imports System.Data.OleDb

''' <summary>
''' Modulo Reajustes (Herramientas › Operaciones delicadas, clave "api"): vuelve a numerar de
''' forma correlativa, por fecha, las facturas (documentos.factura "nnnnn/aa") del año Año, para
''' cerrar los huecos que dejan las facturas anuladas (un número de otro año no se puede
''' devolver al contador). Si el año es el actual, el contador NumFacO sigue al último número.
''' </summary>
Public Class FrmSollelix
    Inherits System.Windows.Forms.Form
    Public Año As String
    Private Tabla As DataTable
    Private WithEvents DGV As New DataGridView With {.Location = New Point(8, 40), .Size = New Size(560, 360), .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Private WithEvents LabTitulo As New Label With {.Location = New Point(8, 8), .Size = New Size(560, 28), .Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)}
    Private WithEvents BtnReajustar As New Button With {.Text = "Reajustar", .Location = New Point(388, 408), .Size = New Size(88, 30)}
    Private WithEvents BtnCerrar As New Button With {.Text = "Cerrar", .Location = New Point(480, 408), .Size = New Size(88, 30)}

    Public Sub New()
        Me.ClientSize = New Size(576, 446)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Controls.AddRange(New Control() {LabTitulo, DGV, BtnReajustar, BtnCerrar})
    End Sub

    Private Sub FrmSollelix_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = "Modulo Reajustes " & Año
        CargarFacturas()
    End Sub

    ''' <summary>Las facturas del año, por fecha, con su número actual y el nuevo.</summary>
    Private Sub CargarFacturas()
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim da As New OleDbDataAdapter("SELECT ID_Documento, NumDoc, fecha, factura FROM documentos WHERE factura LIKE ? ORDER BY fecha, ID_Documento", cn)
        da.SelectCommand.Parameters.AddWithValue("@factura", "%/" & Strings.Right(Año, 2))
        Tabla = New DataTable
        da.Fill(Tabla)
        Tabla.Columns.Add("nueva", GetType(String))
        Dim cambios As Integer = 0
        For i As Integer = 0 To Tabla.Rows.Count - 1
            Tabla.Rows(i)("nueva") = Format(i + 1, "00000") & "/" & Strings.Right(Año, 2)
            If Tabla.Rows(i)("nueva") <> "" & Tabla.Rows(i)("factura") Then cambios += 1
        Next
        DGV.DataSource = Tabla
        DGV.Columns(0).Visible = False ' ID_Documento
        LabTitulo.Text = "Facturas de " & Año & ": " & Tabla.Rows.Count & ". A renumerar: " & cambios
        BtnReajustar.Enabled = cambios > 0
    End Sub

    Private Sub BtnReajustar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnReajustar.Click
        If MsgBox("¿Renumerar las facturas de " & Año & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.Yes Then Exit Sub
        Dim cn As New OleDbConnection(pCadenaConexion)
        cn.Open()
        Dim t As OleDbTransaction = cn.BeginTransaction
        Try
            For Each fila As DataRow In Tabla.Rows
                Dim cmd As New OleDbCommand("UPDATE documentos SET factura=? WHERE ID_Documento=?", cn, t)
                cmd.Parameters.AddWithValue("@factura", fila("nueva"))
                cmd.Parameters.AddWithValue("@id", fila("ID_Documento"))
                cmd.ExecuteNonQuery()
            Next
            If Año = CStr(Now.Year) Then
                ' Numeración sin huecos: el contador sigue al último y no quedan números devueltos.
                Dim cmd As New OleDbCommand("UPDATE contadores SET NumFacO=? WHERE Id_contador=1", cn, t)
                cmd.Parameters.AddWithValue("@num", Tabla.Rows.Count)
                cmd.ExecuteNonQuery()
                cmd = New OleDbCommand("UPDATE contadores SET NumFacO=0 WHERE Id_contador<>1", cn, t)
                cmd.ExecuteNonQuery()
            End If
            t.Commit()
            MsgBox(Tabla.Rows.Count & " facturas reajustadas.", MsgBoxStyle.Information)
        Catch ex As Exception
            t.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        cn.Close()
        CargarFacturas()
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub
End Class
