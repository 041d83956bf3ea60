' Stand-in for the Access database engine (OLE DB provider Microsoft.ACE.OLEDB.12.0), which Mono lacks: the
' connection opens the file named by Data Source with SQLite (Mono.Data.Sqlite). All OleDbConnections of this
' process on one file share one SQLite connection, so that several connections, readers and transactions at
' once do not lock each other out.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private Class Compartida
            Public Sqlite As SqliteConnection
            Public Usos As Integer
            Public ReadOnly Lectores As New List(Of OleDbDataReader)
        End Class
        Private Shared ReadOnly Abiertas As New Dictionary(Of String, Compartida)
        Private Shared NumTransaccion As Integer

        Private _cadena As String = ""
        Private _ruta As String = ""
        Private _compartida As Compartida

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
                Dim b As New DbConnectionStringBuilder With {.ConnectionString = _cadena}
                Dim origen As Object = Nothing
                If b.TryGetValue("Data Source", origen) Then _ruta = CStr(origen) Else _ruta = ""
            End Set
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return _ruta
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "12.0"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(_compartida Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ''' <summary>The SQLite connection this one hands on to (open). A reader left open keeps its statement, and with
        ''' it the whole SQLite connection, on the file as it was when the reader began (its WAL snapshot): so the
        ''' readers begun on it first read their remaining rows ahead, and what runs next sees what other programs have
        ''' committed since, as with Access, whatever readers the program leaves open.</summary>
        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If _compartida Is Nothing Then Throw New InvalidOperationException("La conexión no está abierta.")
                SyncLock _compartida.Lectores
                    For Each l In _compartida.Lectores
                        l.LeerResto()
                    Next
                    _compartida.Lectores.Clear()
                End SyncLock
                Return _compartida.Sqlite
            End Get
        End Property

        Friend Sub Anotar(lector As OleDbDataReader)
            SyncLock _compartida.Lectores
                _compartida.Lectores.Add(lector)
            End SyncLock
        End Sub

        Public Overrides Sub Open()
            If _compartida IsNot Nothing Then Throw New InvalidOperationException("La conexión ya está abierta.")
            If _ruta.Trim = "" Then Throw New InvalidOperationException("La propiedad ConnectionString no se ha inicializado.")
            Dim ruta = RutaLocal(_ruta)
            If Not File.Exists(ruta) Then Throw New OleDbException("No se encuentra el archivo '" & _ruta & "'.")
            AccessSql.RegistrarFunciones()
            ' An empty file is a new database: no connection or journal of an earlier file of that name is its own.
            Dim nueva = New FileInfo(ruta).Length = 0
            SyncLock Abiertas
                Dim c As Compartida = Nothing
                If nueva OrElse Not Abiertas.TryGetValue(ruta, c) Then
                    If nueva Then
                        For Each resto In {"-wal", "-shm"}
                            If File.Exists(ruta & resto) Then File.Delete(ruta & resto)
                        Next
                    End If
                    c = New Compartida With {.Sqlite = New SqliteConnection("Data Source=" & ruta & ";Journal Mode=Wal;Default Timeout=20")}
                    c.Sqlite.Open()
                    ' Other programs write into this file too: WAL lets them write while a reader of ours is open,
                    ' and a checkpoint after each commit keeps the file itself current (for copies of it).
                    For Each pragma In {"busy_timeout = 20000", "wal_autocheckpoint = 1"}
                        Using cm = c.Sqlite.CreateCommand()
                            cm.CommandText = "PRAGMA " & pragma
                            cm.ExecuteNonQuery()
                        End Using
                    Next
                    Abiertas(ruta) = c
                End If
                c.Usos += 1
                _compartida = c
                _rutaAbierta = ruta
            End SyncLock
        End Sub
        Private _rutaAbierta As String

        Public Overrides Sub Close()
            If _compartida Is Nothing Then Exit Sub
            SyncLock Abiertas
                _compartida.Usos -= 1
                If _compartida.Usos = 0 Then
                    Dim actual As Compartida = Nothing
                    If Abiertas.TryGetValue(_rutaAbierta, actual) AndAlso actual Is _compartida Then Abiertas.Remove(_rutaAbierta)
                    Try
                        _compartida.Sqlite.Close()
                    Catch
                    End Try
                End If
                _compartida = Nothing
            End SyncLock
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Try
                If disposing Then Close()
            Catch
            End Try
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return CType(BeginDbTransaction(IsolationLevel.Unspecified), OleDbTransaction)
        End Function

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' A savepoint opens a transaction, or nests in the one another connection of the file holds.
            NumTransaccion += 1
            Dim t As New OleDbTransaction(Me, "t" & NumTransaccion)
            Ejecutar("SAVEPOINT " & t.Nombre)
            Return t
        End Function

        Friend Sub Ejecutar(sql As String)
            Using cm = Sqlite.CreateCommand()
                cm.CommandText = sql
                cm.ExecuteNonQuery()
            End Using
        End Sub

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        ''' <summary>OLE DB schema rowsets: only Tables (TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME, TABLE_TYPE…).</summary>
        Public Function GetOleDbSchemaTable(schema As Guid, restrictions As Object()) As DataTable
            If schema <> OleDbSchemaGuid.Tables Then Throw New NotSupportedException(schema.ToString)
            Dim dt As New DataTable("Tables")
            For Each c In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE", "TABLE_GUID", "DESCRIPTION", "TABLE_PROPID", "DATE_CREATED", "DATE_MODIFIED"}
                dt.Columns.Add(c, If(c.StartsWith("DATE"), GetType(DateTime), If(c = "TABLE_GUID", GetType(Guid), If(c = "TABLE_PROPID", GetType(Long), GetType(String)))))
            Next
            Dim nombre = If(restrictions IsNot Nothing AndAlso restrictions.Length > 2, restrictions(2), Nothing)
            Dim tipo = If(restrictions IsNot Nothing AndAlso restrictions.Length > 3, restrictions(3), Nothing)
            Using cm = Sqlite.CreateCommand()
                cm.CommandText = "SELECT name, upper(type) FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite\_%' ESCAPE '\' ORDER BY name"
                Using r = cm.ExecuteReader()
                    While r.Read()
                        If nombre IsNot Nothing AndAlso Not String.Equals(CStr(nombre), r.GetString(0), StringComparison.OrdinalIgnoreCase) Then Continue While
                        If tipo IsNot Nothing AndAlso CStr(tipo) <> r.GetString(1) Then Continue While
                        dt.Rows.Add(Nothing, Nothing, r.GetString(0), r.GetString(1))
                    End While
                End Using
            End Using
            Return dt
        End Function

        ''' <summary>Data Source as a path of this machine: '\' as '/', no drive letter, relative to the current
        ''' folder, each part found whatever its case (as Windows does).</summary>
        Private Shared Function RutaLocal(ruta As String) As String
            ruta = ruta.Trim.Trim(""""c).Replace("\"c, "/"c)
            If ruta.Length > 1 AndAlso ruta(1) = ":"c Then ruta = ruta.Substring(2)
            ruta = Path.GetFullPath(ruta)
            If File.Exists(ruta) Then Return ruta
            Dim actual = "/"
            For Each parte In ruta.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim siguiente = Path.Combine(actual, parte)
                If Not File.Exists(siguiente) AndAlso Not Directory.Exists(siguiente) AndAlso Directory.Exists(actual) Then
                    For Each e In Directory.GetFileSystemEntries(actual)
                        If String.Equals(Path.GetFileName(e), parte, StringComparison.OrdinalIgnoreCase) Then siguiente = e : Exit For
                    Next
                End If
                actual = siguiente
            Next
            Return actual
        End Function
    End Class

    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction

        Private _conexion As OleDbConnection
        Friend ReadOnly Nombre As String

        Friend Sub New(conexion As OleDbConnection, nombre As String)
            _conexion = conexion
            Me.Nombre = nombre
        End Sub

        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return _conexion
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _conexion
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return IsolationLevel.ReadCommitted
            End Get
        End Property

        Public Overrides Sub Commit()
            Terminar("RELEASE " & Nombre)
        End Sub

        Public Overrides Sub Rollback()
            Terminar("ROLLBACK TO " & Nombre, "RELEASE " & Nombre)
        End Sub

        Private Sub Terminar(ParamArray sql As String())
            If _conexion Is Nothing Then Throw New InvalidOperationException("La transacción ya ha terminado.")
            Try
                For Each s In sql
                    _conexion.Ejecutar(s)
                Next
            Catch ex As SqliteException When ex.Message.Contains("no such savepoint")
                ' An enclosing transaction of the same file has already ended it.
            End Try
            _conexion = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            Try
                If disposing AndAlso _conexion IsNot Nothing AndAlso _conexion.State = ConnectionState.Open Then Rollback()
            Catch
            End Try
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public NotInheritable Class OleDbFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New OleDbFactory

        Public Overrides Function CreateConnection() As DbConnection
            Return New OleDbConnection
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New OleDbCommand
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New OleDbDataAdapter
        End Function

        Public Overrides Function CreateParameter() As DbParameter
            Return New OleDbParameter
        End Function
    End Class

    Public NotInheritable Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    <Serializable>
    Public NotInheritable Class OleDbException
        Inherits DbException

        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Enum OleDbType
        Empty = 0
        [Integer] = 3
        [Date] = 7
        BigInt = 20
        LongVarChar = 201
        VarWChar = 202
        LongVarWChar = 203
    End Enum

End Namespace

Namespace Global.System.Data.Common

    ''' <summary>Stands in for the framework's DbProviderFactories: a provider whose stand-in is compiled into the
    ''' program (a DbProviderFactory in the namespace of that name, with a Shared Instance) is answered with it;
    ''' any other goes to the framework's own list.</summary>
    Public NotInheritable Class DbProviderFactories

        Public Shared Function GetFactory(providerInvariantName As String) As DbProviderFactory
            Dim tipos As Type()
            Try
                tipos = GetType(DbProviderFactories).Assembly.GetTypes()
            Catch ex As Reflection.ReflectionTypeLoadException
                tipos = ex.Types
            End Try
            For Each t In tipos
                If t IsNot Nothing AndAlso t.Namespace = providerInvariantName AndAlso GetType(DbProviderFactory).IsAssignableFrom(t) Then
                    Return CType(t.GetField("Instance").GetValue(Nothing), DbProviderFactory)
                End If
            Next
            Dim marco = GetType(DbProviderFactory).Assembly.GetType("System.Data.Common.DbProviderFactories")
            Try
                Return CType(marco.GetMethod("GetFactory", {GetType(String)}).Invoke(Nothing, {providerInvariantName}), DbProviderFactory)
            Catch ex As Reflection.TargetInvocationException
                Throw ex.InnerException
            End Try
        End Function
    End Class

End Namespace
