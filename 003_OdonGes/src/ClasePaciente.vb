''' <summary>
''' Holds one patient's record from the paciente table and keeps it in memory. A patient is loaded
''' by setting CP, which reads the row for that code, or by BuscarPacientePorNombre, which copies
''' the fields from a single exact name match. Only the ID_cuenta and DNI setters write straight
''' back to the row of the current CP. The other setters change memory only. Nombre loads the row
''' lazily when no name is cached yet.
''' </summary>
Public Class ClasePaciente
    Private _ID_cuenta As Long
    Private _fechaN As Date
    Private _DNI As String
    Private _Antecedentes As String
    Private _Direccion As String
    Private _Telefono As String
    Private _Movil As String
    Private _tPacientesMismoNombre As DataTable
    Private _Nombre As String = ""
    Private _CP As Long = 0
    Private _Alertas As String = ""

    Public Property ID_cuenta() As Long
        Get
            ID_cuenta = _ID_cuenta
        End Get
        Set(ByVal Value As Long)
            _ID_cuenta = Value
            _SalvarCampo("id_cuenta", _ID_cuenta)
        End Set
    End Property

    ''' <summary>
    ''' The birth date is converted to its string form for _CalculaEdad. With no loaded date, the
    ''' Date default applies.
    ''' </summary>
    Public ReadOnly Property Edad()
        Get
            Edad = _CalculaEdad(_fechaN)
        End Get
    End Property

    Public Property CP() As Long
        Get
            CP = _CP
        End Get
        Set(ByVal Value As Long)
            ' Setting the same code again does nothing. If no row is found, _CargarPaciente has
            ' already reset _CP to 0 and cleared the fields before the beep. If the query throws,
            ' it returns False and _CP stays as it was.
            If Not (Value = _CP) Then
                If _CargarPaciente(Value) Then
                    _CP = Value
                Else
                    Beep()
                End If
            End If
        End Set
    End Property

    Public Property Nombre()
        Get
            ' An empty cached name triggers a reload by the current code, so with _CP at 0 this
            ' queries for cp=0.
            If _Nombre = "" Then _CargarPaciente(_CP)
            Nombre = _Nombre
        End Get
        Set(ByVal Value)
            _Nombre = Value
        End Set
    End Property

    Public Property DNI() As String
        Get
            DNI = _DNI
        End Get
        Set(ByVal Value As String)
            _DNI = Value
            _SalvarCampo("nif", _DNI)
        End Set
    End Property

    Public ReadOnly Property AñoNacimiento() As String
        Get
            Dim r As String
            r = _fechaN.Year.ToString
            ' A year shorter than four digits gives an empty string. For example, the Date default
            ' has year 1, giving "1", so this returns "".
            If r.Length = 4 Then Return r
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Updates one column of the row whose cp equals the current _CP. The column name is inserted
    ''' into the SQL text, while the value and code are passed as parameters.
    ''' </summary>
    Private Sub _SalvarCampo(ByVal NombreCampo As String, ByVal Valor As Object)
        Dim _cadenaSQL As String = "UPDATE paciente SET " & NombreCampo & "=? WHERE cp=?"
        Dim _conSQL As New OleDb.OleDbConnection(pCadenaConexion)
        Dim _cmdSQL As New OleDb.OleDbCommand
        _cmdSQL.Connection = _conSQL
        _cmdSQL.CommandText = _cadenaSQL
        ' OleDb binds ? markers by position, not by name, so the value must be added before the
        ' code to match the SQL order.
        _cmdSQL.Parameters.AddWithValue("@valor", Valor)
        _cmdSQL.Parameters.AddWithValue("@cp", _CP)

        _conSQL.Open()
        Try
            _cmdSQL.ExecuteNonQuery()
        Catch ex As Exception
            ' A failed update is passed to SalvarError and not rethrown, so the caller is never
            ' told whether it was saved.
            SalvarError(ex, "_salvarCampo")
        End Try
        _conSQL.Close()
    End Sub

    Public Property Alertas() As String
        Get
            Alertas = _Alertas
        End Get
        Set(ByVal Value As String)
            _Alertas = Value
        End Set
    End Property

    Public Property Antecedentes() As String
        Get
            Antecedentes = _Antecedentes
        End Get
        Set(ByVal Value As String)
            _Antecedentes = Value
        End Set
    End Property

    Public Property Direccion() As String
        Get
            Direccion = _Direccion
        End Get
        Set(ByVal Value As String)
            _Direccion = Value
        End Set
    End Property

    Public Property Telefono() As String
        Get
            Telefono = _Telefono
        End Get
        Set(ByVal Value As String)
            _Telefono = Value
        End Set
    End Property

    Public Property Movil() As String
        Get
            Movil = _Movil
        End Get
        Set(ByVal Value As String)
            _Movil = Value
        End Set
    End Property

    Public Property FechaNacimiento() As String
        Get
            FechaNacimiento = _fechaN.ToShortDateString
        End Get
        Set(ByVal Value As String)
            ' The string is implicitly converted to Date, so a text that cannot be read as a date
            ' throws here.
            _fechaN = Value
        End Set
    End Property

    Private Function _CalculaEdad(ByVal fechaSol As String) As String
        If Trim(fechaSol) = "" Then
            Return "?"
        Else
            Dim _edad As Integer
            Dim _fechaNac As Date = fechaSol
            ' DateDiff counts calendar-year boundaries only. The result is then lowered when this
            ' year's birthday has not come yet. For example, with a birth month of 8, a current
            ' month of 3 and 34 boundaries, 3-8=-5 gives 33.
            _edad = Math.Abs(DateDiff(DateInterval.Year, Now, _fechaNac))
            Dim _difMes As Integer = Month(Now) - Month(_fechaNac)
            If _difMes < 0 Then
                _edad = _edad - 1
            ElseIf _difMes = 0 Then
                Dim _hoy As Date = Now
                Dim _diasDiff As Integer = _hoy.Day - _fechaNac.Day
                If _diasDiff < 0 Then _edad -= 1

            End If
            Return Math.Abs(_edad)
        End If

    End Function

    ''' <summary>
    ''' Returns True after copying every column of the matching row into the fields. It returns
    ''' False when no row matches, and also when the query throws, since Exit Function leaves the
    ''' default False.
    ''' </summary>
    Private Function _CargarPaciente(ByVal CP As String) As Boolean
        Dim _conSQL As New OleDb.OleDbConnection(pCadenaConexion)
        Dim _cmd As New OleDb.OleDbCommand
        Dim _dr As OleDb.OleDbDataReader

        _cmd.Connection = _conSQL
        _cmd.CommandText = "SELECT * FROM paciente WHERE cp=" & CP
        _conSQL.Open()

        Try
            ' CloseConnection makes each later _dr.Close() also close the connection.
            _dr = _cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            SalvarError(ex, "_cargarPaciente")
            _conSQL.Close()
            Exit Function
        End Try


        If _dr.HasRows Then
            _dr.Read()
            _Nombre = _dr.Item("nombre")
            _DNI = "" & _dr.Item("nif")

            If IsDBNull(_dr.Item("fechaN")) Then
                ' A null birth date is stored as this fixed default rather than left empty.
                _fechaN = "01/01/1900"
            Else
                _fechaN = _dr.Item("fechaN")
            End If
            ' The four alert columns are joined with "@" even when empty. For example, with only
            ' alerta1 set to "x", the result is "x@@@".
            _Alertas = "" & _dr.Item("alerta1") & "@" & _dr.Item("alerta2") & "@" & _dr.Item("alerta3") & "@" & _dr.Item("alerta4")
            _Antecedentes = "" & _dr.Item("antecedentes")
            _Movil = "" & _dr.Item("movil")
            _Telefono = "" & _dr.Item("telefono")
            _Direccion = "" & _dr.Item("direccion")
            If IsDBNull(_dr.Item("ID_cuenta")) Then
                _ID_cuenta = 0
            Else
                _ID_cuenta = _dr.Item("ID_cuenta")
            End If
            _dr.Close()

            Return True
        Else
            _Nombre = ""
            _DNI = ""
            _Alertas = ""
            _Antecedentes = ""
            _CP = 0
            _dr.Close()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns 0 when no patient has this exact name, 1 when exactly one does, and 2 for two or
    ''' more. Only the single-match case changes the loaded patient. In every case the rows found
    ''' remain in PacientesMismoNombre. A null name is searched as "".
    ''' </summary>
    Public Function BuscarPacientePorNombre(ByVal nombre As String) As Integer
        Dim _conSQL As New OleDb.OleDbConnection(pCadenaConexion)
        _conSQL.Open()
        Dim _da As New OleDb.OleDbDataAdapter("SELECT * FROM paciente WHERE nombre=?", _conSQL)
        _da.SelectCommand.Parameters.AddWithValue("@nombre", If(nombre, ""))
        _tPacientesMismoNombre = New DataTable
        _da.Fill(_tPacientesMismoNombre)
        _conSQL.Close()

        Select Case _tPacientesMismoNombre.Rows.Count
            Case 0
                Return 0
            Case 1
                ' The fields are filled from the row already fetched, so the CP setter and its
                ' second query are not used here.
                _CP = _tPacientesMismoNombre.Rows(0)("cp")
                _Nombre = _tPacientesMismoNombre.Rows(0)("nombre")
                Try
                    ' A null date concatenates to "", which cannot convert to Date, so the catch
                    ' stores the same default as _CargarPaciente.
                    _fechaN = "" & _tPacientesMismoNombre.Rows(0)("fechaN")
                Catch ex As Exception
                    _fechaN = "01/01/1900"
                End Try

                _Movil = "" & _tPacientesMismoNombre.Rows(0)("movil")
                _Telefono = "" & _tPacientesMismoNombre.Rows(0)("telefono")
                _Direccion = "" & _tPacientesMismoNombre.Rows(0)("direccion")
                _Alertas = "" & _tPacientesMismoNombre.Rows(0)("alerta1") & "@" & _tPacientesMismoNombre.Rows(0)("alerta2") & "@" & _tPacientesMismoNombre.Rows(0)("alerta3") & "@" & _tPacientesMismoNombre.Rows(0)("alerta4")
                _Antecedentes = "" & _tPacientesMismoNombre.Rows(0)("antecedentes")
                _DNI = "" & _tPacientesMismoNombre.Rows(0)("nif")
                _ID_cuenta = If(IsDBNull(_tPacientesMismoNombre.Rows(0)("ID_cuenta")), 0, _tPacientesMismoNombre.Rows(0)("ID_cuenta"))
                Return 1
            Case Else
                Return 2
        End Select
    End Function

    ''' <summary>
    ''' Holds the rows from the last BuscarPacientePorNombre call, so a caller can choose among
    ''' duplicates after a result of 2. It is Nothing until that method has run.
    ''' </summary>
    Public ReadOnly Property PacientesMismoNombre() As DataTable
        Get
            Return _tPacientesMismoNombre
        End Get
    End Property

End Class
