' Stand-in for the Access database engine (OLE DB provider Microsoft.ACE.OLEDB.12.0): commands, parameters, data
' adapter and reader hand on to SQLite (Mono.Data.Sqlite) through the translation in AccessSql.vb, and give back
' the .NET types Access gives (Long -> Int32, Yes/No -> Boolean, Date/Time -> DateTime, Currency -> Decimal).
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private _conexion As OleDbConnection
        Private _transaccion As OleDbTransaction
        Private ReadOnly _parametros As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            _conexion = connection
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection, transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            _transaccion = transaction
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        ''' <summary>
        ''' CommandType is stored but never read in this stub, so every text runs as plain SQL
        ''' through the translation; the real OleDbCommand also honours StoredProcedure and
        ''' TableDirect.
        ''' </summary>
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _conexion
            End Get
            Set(value As OleDbConnection)
                _conexion = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conexion
            End Get
            Set(value As DbConnection)
                _conexion = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return _transaccion
            End Get
            Set(value As OleDbTransaction)
                _transaccion = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaccion
            End Get
            Set(value As DbTransaction)
                _transaccion = CType(value, OleDbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parametros
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parametros
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        ''' <summary>
        ''' Does nothing in this stub. The real Prepare creates a prepared version of the command at
        ''' the data source and throws InvalidOperationException when the connection is not open.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        ''' <summary>
        ''' Does nothing in this stub, whereas the real Cancel tries to stop a command that is
        ''' running.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>The SQLite commands of the text, with the Nth placeholder bound to the Nth parameter.</summary>
        Private Function Preparar() As List(Of SqliteCommand)
            If _conexion Is Nothing OrElse _conexion.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("La conexión no está abierta.")
            End If
            Dim usados As New List(Of List(Of Integer))
            Dim sentencias = AccessSql.Traducir(CommandText, usados)
            Dim lista As New List(Of SqliteCommand)
            For s = 0 To sentencias.Count - 1
                Dim cm = _conexion.Sqlite.CreateCommand()
                cm.CommandText = sentencias(s)
                cm.CommandTimeout = CommandTimeout
                For Each n In usados(s)
                    If n >= _parametros.Count Then Throw New OleDbException("No se ha especificado valor para algunos de los parámetros requeridos.")
                    Dim p = CType(_parametros(n), OleDbParameter)
                    Dim esFecha = p.OleDbType = OleDbType.Date OrElse p.DbType = DbType.Date OrElse p.DbType = DbType.DateTime
                    cm.Parameters.Add(New SqliteParameter("@p" & n, AccessSql.ValorSqlite(p.Value, esFecha)))
                Next
                lista.Add(cm)
            Next
            Return lista
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim total = 0
            Try
                For Each cm In Preparar()
                    Using cm
                        Dim n = cm.ExecuteNonQuery()
                        If n > 0 Then total += n
                    End Using
                Next
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message & " [" & CommandText & "]", ex)
            End Try
            Return total
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
            End Using
            Return Nothing
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Try
                Dim lista = Preparar()
                For k = 0 To lista.Count - 2
                    lista(k).ExecuteNonQuery() : lista(k).Dispose()
                Next
                ' An empty text gives OleDbException here, whereas the real command throws
                ' InvalidOperationException when CommandText has not been set.
                If lista.Count = 0 Then Throw New OleDbException("La instrucción SQL está vacía.")
                Dim r = New OleDbDataReader(lista(lista.Count - 1).ExecuteReader(behavior And Not CommandBehavior.CloseConnection), If((behavior And CommandBehavior.CloseConnection) <> 0, _conexion, Nothing))
                _conexion.Anotar(r)
                Return r
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message & " [" & CommandText & "]", ex)
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter

        Private _oleDbType As OleDbType = OleDbType.VarWChar
        Private _dbType As DbType = DbType.String

        Public Sub New()
        End Sub

        Public Sub New(name As String, value As Object)
            ParameterName = name
            ' Here the value sets no type, so OleDbType stays VarWChar and DbType stays String,
            ' and Preparar does not treat a DateTime passed this way as a date. The real
            ' constructor infers both types from the value's .NET type.
            Me.Value = value
        End Sub

        Public Sub New(name As String, dataType As OleDbType, Optional size As Integer = 0, Optional srcColumn As String = Nothing)
            ParameterName = name
            OleDbType = dataType
            Me.Size = size
            SourceColumn = srcColumn
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return _oleDbType
            End Get
            Set(value As OleDbType)
                _oleDbType = value
                ' Here only Date, Integer and BigInt get a DbType of their own, and every other
                ' OleDbType gives DbType.String. The real provider maps each OleDbType to its
                ' matching DbType.
                _dbType = If(value = OleDbType.Date, DbType.Date, If(value = OleDbType.Integer, DbType.Int32, If(value = OleDbType.BigInt, DbType.Int64, DbType.String)))
            End Set
        End Property

        Public Overrides Property DbType As DbType
            Get
                Return _dbType
            End Get
            Set(value As DbType)
                ' Setting DbType here leaves OleDbType unchanged, whereas the real parameter also
                ' sets OleDbType to match.
                _dbType = value
            End Set
        End Property

        Public Overrides Sub ResetDbType()
            OleDbType = OleDbType.VarWChar
        End Sub

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _lista As New List(Of OleDbParameter)

        Public Overloads Function Add(value As OleDbParameter) As OleDbParameter
            _lista.Add(value)
            Return value
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType))
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType, size As Integer) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType, size))
        End Function

        Public Overloads Function Add(name As String, dataType As OleDbType, size As Integer, sourceColumn As String) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType, size, sourceColumn))
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Return Add(New OleDbParameter(name, value))
        End Function

        Public Overloads Overrides Function Add(value As Object) As Integer
            ' Here Nothing is added without complaint, whereas the real collection throws
            ' ArgumentNullException.
            _lista.Add(CType(value, OleDbParameter))
            Return _lista.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _lista.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _lista
            End Get
        End Property

        Public Overrides Sub Clear()
            _lista.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _lista.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_lista, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _lista.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _lista.IndexOf(TryCast(value, OleDbParameter))
        End Function

        ''' <summary>By name, with or without the leading @, in any case.</summary>
        Public Overrides Function IndexOf(parameterName As String) As Integer
            Return _lista.FindIndex(Function(p) String.Equals(p.ParameterName.TrimStart("@"c), parameterName.TrimStart("@"c), StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _lista.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _lista.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _lista.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            ' A name that is not found gives IndexOf -1, so List.RemoveAt throws
            ' ArgumentOutOfRangeException here, whereas the real collection throws
            ' IndexOutOfRangeException.
            _lista.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _lista(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Dim i = IndexOf(parameterName)
            If i < 0 Then Throw New IndexOutOfRangeException(parameterName)
            Return _lista(i)
        End Function

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _lista(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            ' A name that is not found gives index -1, so the List indexer throws
            ' ArgumentOutOfRangeException here, whereas the real collection throws
            ' IndexOutOfRangeException.
            _lista(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            Me.New(New OleDbCommand(selectCommandText, selectConnection))
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            Me.New(New OleDbCommand(selectCommandText, New OleDbConnection(selectConnectionString)))
        End Sub

        Public Shadows Property SelectCommand As OleDbCommand
            Get
                Return CType(MyBase.SelectCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.SelectCommand = value
            End Set
        End Property

        Public Shadows Property InsertCommand As OleDbCommand
            Get
                Return CType(MyBase.InsertCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.InsertCommand = value
            End Set
        End Property

        Public Shadows Property UpdateCommand As OleDbCommand
            Get
                Return CType(MyBase.UpdateCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.UpdateCommand = value
            End Set
        End Property

        Public Shadows Property DeleteCommand As OleDbCommand
            Get
                Return CType(MyBase.DeleteCommand, OleDbCommand)
            End Get
            Set(value As OleDbCommand)
                MyBase.DeleteCommand = value
            End Set
        End Property
    End Class

    ''' <summary>Reads through a SQLite reader and gives each column the .NET type Access gives it, from the column's
    ''' declared type (a computed column: by its value; whole numbers as Int32, stored dates as DateTime).</summary>
    Public NotInheritable Class OleDbDataReader
        Inherits DbDataReader

        Private ReadOnly _r As SqliteDataReader
        Private _conexion As OleDbConnection
        Private ReadOnly _tipos As Type()
        Private ReadOnly _nombres As String()
        ' Rows read ahead (LeerResto): the current one and those still to come, each as its columns' values as SQLite
        ' gives them followed by SQLite's type of each.
        Private _fila As Object()
        Private _resto As Queue(Of Object())
        Private _enFila As Boolean

        Friend Sub New(r As SqliteDataReader, cerrarConexion As OleDbConnection)
            _r = r
            _conexion = cerrarConexion
            ReDim _tipos(r.FieldCount - 1)
            ' SQLite names a column of a parenthesised join "importe:1" when both tables have it; Access gives the
            ' bare name when the result holds no other column of that name.
            _nombres = Enumerable.Range(0, r.FieldCount).Select(Function(k) r.GetName(k)).ToArray
            Dim nombres = _nombres.Select(Function(n) System.Text.RegularExpressions.Regex.Replace(n, ":\d+$", "")).ToArray
            For i = 0 To r.FieldCount - 1
                Dim n = nombres(i)
                If Enumerable.Range(0, nombres.Length).All(Function(k) k = i OrElse Not String.Equals(nombres(k), n, StringComparison.OrdinalIgnoreCase)) Then _nombres(i) = n
                Dim d = If(r.GetDataTypeName(i), "").ToUpperInvariant
                If d.Contains("(") Then d = d.Substring(0, d.IndexOf("("c)).Trim
                Select Case d
                    Case "INTEGER", "INT", "LONG", "COUNTER", "AUTOINCREMENT" : _tipos(i) = GetType(Integer)
                    Case "SMALLINT", "SHORT" : _tipos(i) = GetType(Short)
                    Case "TINYINT", "BYTE" : _tipos(i) = GetType(Byte)
                    Case "BIGINT" : _tipos(i) = GetType(Long)
                    Case "DOUBLE", "FLOAT", "REAL", "SINGLE" : _tipos(i) = GetType(Double)
                    Case "CURRENCY", "MONEY", "DECIMAL", "NUMERIC" : _tipos(i) = GetType(Decimal)
                    Case "DATETIME", "DATE", "TIME" : _tipos(i) = GetType(DateTime)
                    Case "YESNO", "BIT", "BOOLEAN", "LOGICAL" : _tipos(i) = GetType(Boolean)
                    Case "" : _tipos(i) = Nothing
                    Case Else : _tipos(i) = GetType(String)
                End Select
            Next
        End Sub

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            If _tipos(ordinal) IsNot Nothing Then Return _tipos(ordinal)
            ' A computed column: a number as Double (so that later rows with decimals keep them), a stored date
            ' as DateTime, judged by the row at hand.
            Dim t = If(_fila Is Nothing, _r.GetFieldType(ordinal), CType(_fila(FieldCount + ordinal), Type))
            If t Is GetType(Long) Then Return GetType(Double)
            Try
                If t Is GetType(String) AndAlso TypeOf GetValue(ordinal) Is DateTime Then Return GetType(DateTime)
            Catch
            End Try
            Return t
        End Function

        ''' <summary>The column's value as SQLite gives it (DBNull for Null).</summary>
        Private Function Crudo(ordinal As Integer) As Object
            If _resto IsNot Nothing Then Return _fila(ordinal)
            If _r.IsDBNull(ordinal) Then Return DBNull.Value
            Try
                Return _r.GetValue(ordinal)
            Catch ex As FormatException
                Return _r.GetString(ordinal)
            End Try
        End Function

        ''' <summary>Reads the current row and the rest into memory: that ends the SQLite statement, and the snapshot of
        ''' the file it holds; the reader goes on from memory.</summary>
        Friend Sub LeerResto()
            If _resto IsNot Nothing OrElse _r.IsClosed Then Exit Sub
            Dim fila = Function() Enumerable.Range(0, FieldCount).Select(Function(i) Crudo(i)).Concat(Enumerable.Range(0, FieldCount).Select(Function(i) _r.GetFieldType(i))).ToArray
            Dim actual = If(_enFila, fila(), Nothing)
            Dim resto As New Queue(Of Object())
            While _r.Read()
                resto.Enqueue(fila())
            End While
            _fila = actual : _resto = resto
        End Sub

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Dim v = Crudo(ordinal)
            If TypeOf v Is DBNull Then Return v
            Dim t = _tipos(ordinal)
            Try
                If t Is GetType(DateTime) Then
                    Return If(AccessSql.LeerFecha(v), DBNull.Value)
                ElseIf t Is GetType(Boolean) Then
                    Return If(TypeOf v Is String, CBool(v), Convert.ToDouble(v) <> 0)
                ElseIf t IsNot Nothing Then
                    Return Convert.ChangeType(v, t)
                ElseIf TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then
                    Return CInt(v)
                ElseIf TypeOf v Is String AndAlso System.Text.RegularExpressions.Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then
                    Return AccessSql.LeerFecha(v)
                End If
            Catch ex As Exception When TypeOf ex Is InvalidCastException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException
                If TypeOf v Is String AndAlso CStr(v).Trim = "" Then Return DBNull.Value
            End Try
            Return v
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Dim st = _r.GetSchemaTable()
            For Each fila As DataRow In st.Rows
                Dim i = CInt(fila("ColumnOrdinal"))
                If i < _tipos.Length AndAlso _tipos(i) IsNot Nothing Then fila("DataType") = _tipos(i)
                If fila("DataType") Is GetType(Long) Then fila("DataType") = GetType(Double)
                If i < _nombres.Length Then fila("ColumnName") = _nombres(i)
            Next
            Return st
        End Function

        Public Overrides Function GetValues(values As Object()) As Integer
            Dim n = Math.Min(values.Length, FieldCount)
            For i = 0 To n - 1
                values(i) = GetValue(i)
            Next
            Return n
        End Function

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            If _resto Is Nothing Then _enFila = _r.Read() : Return _enFila
            _fila = If(_resto.Count > 0, _resto.Dequeue(), Nothing)
            Return _fila IsNot Nothing
        End Function

        Public Overrides Function NextResult() As Boolean
            Return _r.NextResult()
        End Function

        Public Overrides Sub Close()
            _r.Close()
            If _conexion IsNot Nothing Then _conexion.Close() : _conexion = Nothing
        End Sub

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _r.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property VisibleFieldCount As Integer
            Get
                Return _r.VisibleFieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return If(_resto Is Nothing, _r.HasRows, _fila IsNot Nothing OrElse _resto.Count > 0)
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _r.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _r.RecordsAffected
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property

        Public Overrides Function GetName(ordinal As Integer) As String
            Return _nombres(ordinal)
        End Function

        Public Overrides Function GetOrdinal(name As String) As Integer
            Dim i = Array.FindIndex(_nombres, Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            Return If(i >= 0, i, _r.GetOrdinal(name))
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return GetFieldType(ordinal).Name
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return TypeOf GetValue(ordinal) Is DBNull
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return CBool(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return CByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return CChar(GetValue(ordinal))
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return CDate(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return CDec(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return CDbl(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return CSng(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return _r.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return CShort(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return CInt(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return CLng(GetValue(ordinal))
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return CStr(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer As Byte(), bufferOffset As Integer, length As Integer) As Long
            Return _r.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer As Char(), bufferOffset As Integer, length As Integer) As Long
            Return _r.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
    End Class

End Namespace
