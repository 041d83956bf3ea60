' Shows, in a read-only grid, the patients whose id_cuenta equals the form's Id_cuenta. The work
' starts when the form is first shown. It picks a connection string, either a fixed one for one
' machine name or one read from Setup_Odonges.xml. It then runs a parameterized query through a
' provider factory and binds the result to DGV. LabUnMomento shows progress first, then any error
' or empty-result message.
Imports System.Data.Common
Imports System.Xml

Public Class FrmPacientesAsociados
    'lista los pacientes asotiados a la cuenta indicada de Todos los que esten en Odonges
    Public Id_cuenta As String

    Private Sub FrmPacientesAsociados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub


    Private Sub FrmPacientesAsociados_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        LabUnMomento.Show()
        ' DoEvents lets the label paint before the query blocks the UI thread.
        Application.DoEvents()
        Me.Cursor = Cursors.WaitCursor
        Dim Cadenad As String
        Dim fabrica As DbProviderFactory = DbProviderFactories.GetFactory("System.Data.SqlClient") 'obj System.Data.SqlClient
        If My.Computer.Name.ToUpper = "LENOVO" Then
            Cadenad = "Data Source=LENOVO\SQLEXPRESS;Initial Catalog=OdonGes;Integrated Security=True"
        Else
            ' Elements must appear in the order configuracion, cadenaConexion,
            ' C_UsuarioPorDefectoPrograma; any other layout throws, which reaches the catch.
            Dim reader As XmlTextReader = New XmlTextReader("Setup_Odonges.xml")
            Try
                reader.Read()
                reader.ReadStartElement("configuracion")
                reader.ReadStartElement("cadenaConexion")
                Cadenad = reader.ReadString()
                reader.Read()
                reader.ReadStartElement("C_UsuarioPorDefectoPrograma")
                pC_UsuarioPorDefectoPrograma = reader.ReadString()
                reader.Close()
            Catch ex As Exception
                reader.Close()
                Me.Cursor = Cursors.Default
                LabUnMomento.Text = "No se ha podido abrir Setup_Odonges.xml"
                Exit Sub
            End Try
        End If
        Dim conexion As DbConnection = fabrica.CreateConnection()
        conexion.ConnectionString = Cadenad
        Dim comando As DbCommand = fabrica.CreateCommand()
        comando.Connection = conexion
        comando.CommandText = "SELECT CP,Nombre,FechaN,NiF FROM paciente WHERE id_cuenta=@id_cuenta"
        Dim parametro As DbParameter = comando.CreateParameter()
        parametro.ParameterName = "@id_cuenta"
        parametro.Value = Id_cuenta
        comando.Parameters.Add(parametro)
        Dim adaptador As DbDataAdapter = fabrica.CreateDataAdapter
        adaptador.SelectCommand = comando
        Dim tabla As New DataTable
        Try
            ' Fill opens and closes the connection itself; if it fails, the message replaces the
            ' label text and the grid stays unbound.
            adaptador.Fill(tabla)
        Catch error1 As Exception
            Me.Cursor = Cursors.Default
            LabUnMomento.Text = "No se ha podido conectar con OdonGes"
            Exit Sub
        End Try
        conexion.Close()
        DGV.DataSource = tabla
        DGV.Columns("cp").Width = 50
        DGV.Columns("nombre").Width = 300
        DGV.Columns("fechaN").Width = 90
        DGV.ReadOnly = True
        If tabla.Rows.Count = 0 Then
            Me.Cursor = Cursors.Default
            LabUnMomento.Text = "No se han econtrado pacientes"
        Else
            ' The label is hidden only when rows were found.
            LabUnMomento.Visible = False
        End If
        Me.Cursor = Cursors.Default

    End Sub
End Class
