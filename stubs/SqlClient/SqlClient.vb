' Stand-in for SQL Server and its client (System.Data.SqlClient), which cannot be had here: NorbeBex
' reaches OdonGes's data through it (FrmTPV.CobroPago.vb, MDIevent.vb, FrmPacientesAsociados.vb). Whatever server
' and catalogue the connection string names, the statements go to OdonGes's database file on this machine,
' through the Access engine's stand-in (stubs/OleDb): the file that OdonGes's own setting names
' (Setup_Odonges.xml, <configuracion><cadenaConexion>, in the current folder), or without it
' OdonGes.accdb in the program's folder, as OdonGes does. Only the members NorbeBex calls; @name
' parameters are bound by position, as the OleDb stand-in does.
Imports System.Data.Common
Imports System.Data.OleDb

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Inherits DbConnection

        Friend ReadOnly Access As New OleDbConnection
        Private _cadena As String = ""

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _cadena
            End Get
            Set(value As String)
                _cadena = If(value, "")
            End Set
        End Property

        ''' <summary>The OdonGes database's connection string, as OdonGes reads it (BasOdonGes.CargarSetupOdonGesXml).</summary>
        Private Shared Function CadenaOdonGes() As String
            If IO.File.Exists("Setup_Odonges.xml") Then
                Dim doc As New Xml.XmlDocument With {.XmlResolver = Nothing}
                doc.Load("Setup_Odonges.xml")
                Dim nodo = doc.SelectSingleNode("configuracion/cadenaConexion")
                If nodo IsNot Nothing AndAlso nodo.InnerText.Trim <> "" Then Return nodo.InnerText.Trim
            End If
            Return "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Windows.Forms.Application.StartupPath & "\OdonGes.accdb;Persist Security Info=False;"
        End Function

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Access.DataSource
            End Get
        End Property

        ''' <summary>
        ''' Always "OdonGes", whatever catalogue the connection string names, whereas SqlClient
        ''' gives the name of the current database.
        ''' </summary>
        Public Overrides ReadOnly Property Database As String
            Get
                Return "OdonGes"
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Access.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Access.State
            End Get
        End Property

        Public Overrides Sub Open()
            Access.ConnectionString = CadenaOdonGes()
            Access.Open()
        End Sub

        Public Overrides Sub Close()
            Access.Close()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Access.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' This stub throws here, whereas SqlClient's ChangeDatabase switches the open connection
        ''' to another database.
        ''' </summary>
        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        ''' <summary>
        ''' This stub supports no transactions, whereas SqlClient's BeginTransaction starts one on
        ''' the server.
        ''' </summary>
        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SqlCommand("", Me)
        End Function
    End Class

    Public NotInheritable Class SqlCommand
        Inherits DbCommand

        Private ReadOnly Access As New OleDbCommand
        Private _conexion As SqlConnection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, Optional connection As SqlConnection = Nothing)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return Access.CommandText
            End Get
            Set(value As String)
                Access.CommandText = value
            End Set
        End Property

        ''' <summary>
        ''' Stored but never passed to the OleDb command, unlike SqlClient, where it limits how long
        ''' a command may run.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        Protected Overrides Property DbTransaction As DbTransaction

        Public Shadows Property Connection As SqlConnection
            Get
                Return _conexion
            End Get
            Set(value As SqlConnection)
                _conexion = value
                Access.Connection = If(value Is Nothing, Nothing, value.Access)
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conexion
            End Get
            Set(value As DbConnection)
                Connection = CType(value, SqlConnection)
            End Set
        End Property

        ''' <summary>The parameters (AddWithValue, Add) are the OleDb stand-in's, which binds them by position.</summary>
        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return Access.Parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return Access.Parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Access.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Access.ExecuteScalar()
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return Access.ExecuteReader(behavior)
        End Function
    End Class

    ''' <summary>Fills through the SqlCommand set as its SelectCommand (DbDataAdapter does the work).</summary>
    Public NotInheritable Class SqlDataAdapter
        Inherits DbDataAdapter
    End Class

    ''' <summary>What DbProviderFactories.GetFactory("System.Data.SqlClient") answers (stubs/OleDb finds it by its namespace).</summary>
    Public NotInheritable Class SqlClientFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New SqlClientFactory

        Public Overrides Function CreateConnection() As DbConnection
            Return New SqlConnection
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New SqlCommand
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New SqlDataAdapter
        End Function
    End Class

End Namespace
