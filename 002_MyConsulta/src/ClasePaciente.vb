Imports System.Data.OleDb
Public Class ClasePaciente

    Private _fechaN As Date
    Private _DNI As String
    Private _Antecedentes As String
    Private _Direccion As String
    Private _Telefono As String
    Private _aseguradora As String

    Private _tPacientesMismoNombre As DataTable
    Private _Nombre As String = ""
    Private _CP As Long = 0
    Private _Alertas As String = ""


    ''' <summary>
    ''' The age is recalculated against today's date on every read.
    ''' </summary>
    Public ReadOnly Property Edad()
        Get
            Return _CalculaEdad(_fechaN)
        End Get
    End Property

    Public Property CP() As Long
        'obtener y establecer el número de paciente
        Get
            Return _CP
        End Get
        Set(ByVal Value As Long)

            'Nuevo CP no válido: queda sin paciente (CP 0, datos vacíos)
            If Value <> _CP Then
                'Cargar paciente
                If _CargarPaciente(Value) Then
                    _CP = Value
                Else
                    'El nuevo CP es inválido: _CargarPaciente ha dejado CP en 0
                End If

            End If

        End Set
    End Property

    Public Property Nombre()
        Get
            ' An empty name triggers a reload from _CP, so a CP with no row queries the database
            ' on every read.
            If _Nombre = "" Then
                'Leer los datos del paciente
                _CargarPaciente(_CP)
            End If
            Return _Nombre
        End Get
        Set(ByVal Value)
            _Nombre = Value
        End Set
    End Property


    Public Property DNI() As String
        Get
            Return _DNI
        End Get
        Set(ByVal Value As String)
            _DNI = Value
            ' Each assignment is written at once to the row of the current CP. The other setters
            ' change memory only.
            _SalvarCampo("nif", _DNI)
        End Set
    End Property

    Private Sub _SalvarCampo(ByVal NombreCampo As String, ByVal Valor As Object)
        'Graba el campo 'NombreCampo' con el valor 'Valor' en la base de datos, realiza el update correspondiente

        'Creación de la cadena update para el campo NombreCampo
        Dim strSqlUpdate As String = "UPDATE paciente SET " & NombreCampo & "=? WHERE cp=" & _CP

        'Ahora la ejecución del update en la base de datos
        Dim cn As OleDbConnection
        Dim cm As OleDbCommand


        cn = New OleDbConnection(pCadenaConexion)
        cm = New OleDbCommand

        cm.Connection = cn
        cm.CommandText = (strSqlUpdate)
        cm.Parameters.AddWithValue("?", "" & Valor)
        cn.Open()
        Try
            cm.ExecuteNonQuery()
        Catch ex As Exception
            ' An update failure is logged and not rethrown, so the caller cannot tell the save
            ' failed.
            SalvarError(ex, "_salvarCampo")
        End Try
        cn.Close()
    End Sub
    Public Property Alertas() As String
        Get
            Return _Alertas
        End Get
        Set(ByVal Value As String)
            _Alertas = Value
        End Set
    End Property

    Public Property Antecedentes() As String
        Get
            Return _Antecedentes
        End Get
        Set(ByVal Value As String)
            _Antecedentes = Value
        End Set
    End Property

    Public Property Direccion() As String
        Get
            Return _Direccion
        End Get
        Set(ByVal Value As String)
            _Direccion = Value
        End Set
    End Property


    Public Property Telefono() As String
        Get
            Return _Telefono
        End Get
        Set(ByVal Value As String)
            _Telefono = Value
        End Set
    End Property


    Public Property Aseguradora() As String
        Get
            Return _aseguradora
        End Get

        Set(ByVal Value As String)
            _aseguradora = Value
        End Set
    End Property

    ''' <summary>Year of birth, as OdonGes's prescription forms print it.</summary>
    Public ReadOnly Property AñoNacimiento() As String
        Get
            Return _fechaN.Year.ToString
        End Get
    End Property

    Public Property FechaNacimiento() As String
        Get
            Return _fechaN.ToShortDateString
        End Get
        Set(ByVal Value As String)
            _fechaN = Value
        End Set
    End Property

    Private Function _CalculaEdad(ByVal fechaSol As String) As String
        'Calcula la edad a fecha de hoy a partir de la fechaSolicitud el campo 
        'fecha de nacimiento ha de estar en formato dd/mm/aaaa
        Dim mifecha As Date
        Dim edad As Integer
        Dim diferencia As Integer
        If Trim(fechaSol) = "" Then
            _CalculaEdad = "?"
        Else
            mifecha = CDate(fechaSol)
            'Calcular su edad: si la dif de meses es positiva
            'Si la diferencia es 0, miramos la de días, si es + que el día del pase, correcto, si es menor, entonces le quitamos 1 año porque todavía no ha cumplido ese año
            'Si la diferencia de meses es negativa, entonces todabía no ha cumplido años
            edad = Math.Abs(DateDiff(DateInterval.Year, Now(), mifecha))
            ' DateDiff counts calendar years crossed, so a birthday not yet reached this year
            ' takes one off. For example, born 15/06/1990 and today 10/03/2024 gives 34, and month
            ' difference -3 makes it 33.
            diferencia = Month(Now) - Month(mifecha)
            If diferencia < 0 Then
                edad = edad - 1
            ElseIf diferencia = 0 Then
                ' Same month falls back to the day. Born 20/03/1990 and today 10/03/2024 gives 34
                ' - 1 = 33.
                diferencia = Now.Day - mifecha.Day
                If diferencia < 0 Then
                    edad = edad - 1
                End If
            End If
            _CalculaEdad = Math.Abs(edad)
        End If
        Exit Function
    End Function
    Private Function _CargarPaciente(ByVal CP As String) As Boolean
        'Carga los datos que hay en la base de datos sobre el paciente indicado

        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cmCons As New OleDbCommand
        Dim Registro As OleDbDataReader

        'Leer los datos el paciente que tenga ese código (debe haber uno)
        cmCons.Connection = cn
        cmCons.CommandText = "SELECT * FROM paciente WHERE cp=" & CP
        cn.Open()
        Try
            Registro = cmCons.ExecuteReader()
        Catch ex As Exception
            SalvarError(ex, "_cargarPaciente")
            cn.Close()
            Return False
        End Try
        If Registro.HasRows Then
            Registro.Read()
            _Nombre = Registro("nombre")
            If IsDBNull(Registro("fechaN")) Then
                _fechaN = "01/01/1900"
            Else
                _fechaN = Registro("fechaN")
            End If
            ' The four alert columns keep their order and slot even when empty, so the string
            ' always holds three "@", e.g. "x@@@".
            _Alertas = "" & Registro("alerta1") & "@" & Registro("alerta2") & "@" & Registro("alerta3") & "@" & Registro("alerta4")
            ' The leading "" turns a DBNull column into an empty string.
            _Antecedentes = "" & Registro("antecedentes")
            _DNI = "" & Registro("nif")
            _aseguradora = "" & Registro("aseguradora")
            _Telefono = "" & Registro("telefono")
            _Direccion = "" & Registro("direccion")
            Registro.Close()
            cn.Close()
            Return True
        Else
            _Nombre = ""
            _fechaN = "01/02/1900"
            _Alertas = ""
            _Antecedentes = ""
            _DNI = ""
            _aseguradora = ""
            _Telefono = ""
            _Direccion = ""
            _CP = 0
            Registro.Close()
            cn.Close()
            Return False
        End If

    End Function
    Public Function BuscarPacientePorNombre(ByVal nombre As String) As Integer
        'Devuelve: 0 si no lo ha encontrado, 1 si es único, 2 si hay varios pacientes con ese mismo nombre
        Dim cn As New OleDbConnection(pCadenaConexion)
        cn.Open()
        Dim adp As OleDbDataAdapter
        adp = New OleDbDataAdapter("SELECT * FROM paciente WHERE nombre=?", cn)
        adp.SelectCommand.Parameters.AddWithValue("?", "" & nombre)
        _tPacientesMismoNombre = New DataTable
        adp.Fill(_tPacientesMismoNombre)
        cn.Close()
        ' The match is exact on the name. With no match or several matches, no field or CP is
        ' touched, and the previous patient stays loaded.
        Select Case _tPacientesMismoNombre.Rows.Count
            Case 0
                'El paciente no está en la BB.DD.
                Return 0
            Case 1
                'OK: paciente único
                _CP = _tPacientesMismoNombre.Rows.Item(0).Item("cp")
                _Nombre = _tPacientesMismoNombre.Rows.Item(0).Item("nombre")
                Try
                    ' A null birth date becomes "", which fails the Date conversion and falls back
                    ' to 01/01/1900.
                    _fechaN = "" & _tPacientesMismoNombre.Rows.Item(0).Item("fechaN")
                Catch ex As Exception
                    _fechaN = "01/01/1900"
                End Try

                _DNI = "" & _tPacientesMismoNombre.Rows.Item(0).Item("nif")
                _Telefono = "" & _tPacientesMismoNombre.Rows.Item(0).Item("telefono")
                _Direccion = "" & _tPacientesMismoNombre.Rows.Item(0).Item("direccion")
                _Alertas = "" & _tPacientesMismoNombre.Rows.Item(0).Item("alerta1") & "@" & _tPacientesMismoNombre.Rows.Item(0).Item("alerta2") & "@" & _tPacientesMismoNombre.Rows.Item(0).Item("alerta3") & "@" & _tPacientesMismoNombre.Rows.Item(0).Item("alerta4")
                _Antecedentes = "" & _tPacientesMismoNombre.Rows.Item(0).Item("antecedentes")
                _aseguradora = "" & _tPacientesMismoNombre.Rows.Item(0).Item("aseguradora")
                Return 1
            Case Else
                'Hay varios pacientes con el mismo nombre: hay que preguntar al usuario cuál de ellos
                Return 2

        End Select

    End Function
    ''' <summary>
    ''' This is Nothing until the first name search, and it is replaced by each search.
    ''' </summary>
    Public ReadOnly Property PacientesMismoNombre() As DataTable
        Get
            Return _tPacientesMismoNombre

        End Get
    End Property
End Class
