' Loads the Agenda_Usuarios table once, when the object is built, into two in-memory tables: every
' row, and only the rows whose agendacitas column is true. Lookups by c_medico search the full
' table. Setting EstablecerMedicoSeleccionado copies the matching row into a Shared hashtable, and
' the Seleccionado_ properties read from it, so that setter must run before them. Because the
' hashtable is Shared, the last selection made through any instance is what every instance reads.
Imports System.Data.OleDb


Public Class ClaseMedicos

    ''' <summary>
    ''' Filled only by the constructor and never reloaded, so later database changes are not seen.
    ''' </summary>
    Private _tMedicos As DataTable
    Private _C_medico As Long

    Public Shared _HTusuarioPordefectoPrograma As Hashtable

    Private _tMedicosAgendaCitas As DataTable


    Sub New()

        Dim cmd As New OleDbCommand
        Dim cnnf As New OleDbConnection(pCadenaConexion)

        cmd.Connection = cnnf
        cnnf.Open()

        Dim da As New OleDbDataAdapter("SELECT * FROM Agenda_Usuarios", cnnf)


        _tMedicos = New DataTable
        da.Fill(_tMedicos)

        ' agendacitas is a Boolean column, so it can stand alone as the WHERE condition.
        da = New OleDbDataAdapter("SELECT * FROM Agenda_Usuarios WHERE agendacitas", cnnf)

        _tMedicosAgendaCitas = New DataTable
        da.Fill(_tMedicosAgendaCitas)

        cnnf.Close()

    End Sub

    ''' <summary>
    ''' Stores the code even if no row matches. In that case the shared hashtable is left as Nothing.
    ''' </summary>
    WriteOnly Property EstablecerMedicoSeleccionado() As Long
        Set(ByVal Value As Long)
            _C_medico = Value
            _HTusuarioPordefectoPrograma = Nothing

            Dim inicio As Integer = 0
            Dim inicio2 As Integer

            ' Rows are scanned in order and the first match wins, so any later row with the same
            ' code is ignored.
            For inicio2 = inicio To _tMedicos.Rows.Count - 1
                If _tMedicos.Rows(inicio2)("c_medico") = _C_medico Then
                    _HTusuarioPordefectoPrograma = New Hashtable
                    _HTusuarioPordefectoPrograma.Clear()

                    For inicio = 0 To _tMedicos.Columns.Count - 1
                        ' Keys are lower-cased so the Seleccionado_ properties can use fixed
                        ' lower-case names whatever the column casing. Two columns whose names
                        ' differ only in case would make Add throw.
                        _HTusuarioPordefectoPrograma.Add(_tMedicos.Columns(inicio).ColumnName.ToLower, _tMedicos.Rows(inicio2)(_tMedicos.Columns(inicio).ColumnName))
                    Next

                    Exit For
                End If
            Next

            If IsNothing(_HTusuarioPordefectoPrograma) Then

            End If

        End Set
    End Property
    Public ReadOnly Property Todos() As DataTable
        Get
            Return _tMedicos
        End Get
    End Property

    Default Public ReadOnly Property NombreMedico(ByVal c_medico As String) As String

        Get

            ' The code is concatenated into the filter expression, so it must be a literal the
            ' expression can compare, e.g. "12" gives "c_medico=12".
            Dim filas() As DataRow = _tMedicos.Select("c_medico=" & c_medico)

            ' Zero matches and duplicate matches both give an empty name.
            If filas.Length = 1 Then
                Return filas(0).Item("nombre")
            Else
                Return ""
            End If

        End Get
    End Property

    ReadOnly Property TieneAgendaDeCitasElMedico(ByVal c_medico As String) As Boolean

        Get

            Dim filas() As DataRow = _tMedicos.Select("c_medico=" & c_medico)

            If filas.Length = 1 Then
                ' Returns False when zero or several rows match.
                Return filas(0).Item("agendacitas")
            Else
                Return False
            End If

        End Get
    End Property

    Public ReadOnly Property ConAgenda() As DataTable
        Get
            Return _tMedicosAgendaCitas
        End Get
    End Property

    Public ReadOnly Property Seleccionado_C_medico() As Long
        Get
            Return _C_medico
        End Get
    End Property

    Public ReadOnly Property Seleccionado_PrimeraTabla() As String
        Get
            ' No Try here, so this throws if nothing is selected or the column is missing.
            Return _HTusuarioPordefectoPrograma("primeratabla").ToString
        End Get
    End Property

    Public ReadOnly Property Seleccionado_TablasAcceso() As String
        Get
            Return _HTusuarioPordefectoPrograma("tablasacceso").ToString
        End Get
    End Property

    Public ReadOnly Property Seleccionado_TieneAgendaDeCitas() As Boolean
        Get
            Try
                ' A DBNull value or a missing selection makes this line throw, which the Catch
                ' turns into False. The other Boolean Seleccionado_ properties work the same way.
                If CBool(_HTusuarioPordefectoPrograma("agendacitas")) = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Public ReadOnly Property Seleccionado_SoloFiliacion() As Boolean
        Get
            Try
                If CBool(_HTusuarioPordefectoPrograma("solofiliacion")) = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Public ReadOnly Property Seleccionado_PermitirMantenimiento() As Boolean
        Get
            Try
                If CBool(_HTusuarioPordefectoPrograma("permitirmantenimiento")) = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    Public ReadOnly Property Seleccionado_Recetas() As Boolean
        Get
            Try
                If CBool(_HTusuarioPordefectoPrograma("recetas")) = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                Return False
            End Try

        End Get
    End Property

    Public ReadOnly Property Seleccionado_NombreCorto() As String
        Get
            Try
                ' CStr throws on DBNull or on a missing selection, and the Catch turns that into
                ' an empty string.
                Return CStr(_HTusuarioPordefectoPrograma("nombrecorto"))
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    Public ReadOnly Property Seleccionado_Nombrelargo() As String
        Get
            Try
                Return CStr(_HTusuarioPordefectoPrograma("nombre"))
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property


End Class
