' Loads the doctor records from agenda_medicos into three in-memory tables: all rows, rows with
' agendacitas set, and rows with recetas set. Callers pick the program's default user by its
' c_medico code, and picking a code copies that row's columns into a shared Hashtable keyed by
' column name. PrimeraTabla, TablasAcceso and the ClassUsuarioSeleccionado flags all read from
' that shared table, so the setter must first run with a code that matches a row.
Imports System.Collections
Imports System.Data.OleDb

Public Class ClaseMedicos
    Dim _tMedicos As DataTable
    Dim _tMedicosAgendaCitas As DataTable
    Dim _tMedicosRecetas As DataTable
    Dim _C_UsuarioPorDefectoPrograma As Long
    Dim _ClaseU As ClassUsuarioSeleccionado
    ''' <summary>
    ''' Shared by every instance and subclass, so it holds the row matched by whichever instance set
    ''' a code last; it stays Nothing until some row matches.
    ''' </summary>
    Public Shared _HTusuarioPordefectoPrograma As Hashtable

    Sub New()
        Dim CMD As New OleDbCommand
        Dim CONN As New OleDbConnection(pCadenaConexion)
        CMD.Connection = CONN
        ' Each query opens and closes the connection around its own Fill. The Finally disposes the
        ' connection even when a query throws, which leaves the tables after that query as
        ' Nothing.
        Try
        CONN.Open()
        Dim DA As New OleDbDataAdapter("SELECT * FROM agenda_medicos", CONN)
        _tMedicos = New DataTable
        DA.Fill(_tMedicos)
        CONN.Close()
        CONN.Open()
        DA = New OleDbDataAdapter("SELECT * FROM agenda_medicos WHERE agendacitas=True", CONN)
        _tMedicosAgendaCitas = New DataTable
        DA.Fill(_tMedicosAgendaCitas)
        CONN.Close()
        'Recetas
        CONN.Open()
        DA = New OleDbDataAdapter("SELECT * FROM agenda_medicos WHERE recetas=True", CONN)
        _tMedicosRecetas = New DataTable
        DA.Fill(_tMedicosRecetas)
        CONN.Close()
        Finally
            CONN.Dispose()
        End Try
    End Sub

    Public ReadOnly Property Todos() As DataTable
        Get
            Return _tMedicos
        End Get
    End Property

    Public Property C_UsuarioPorDefectoPrograma() As Long
        Get
            ' Zero means no code was set on this instance, so the global
            ' pC_UsuarioPorDefectoPrograma is used and cached in the field.
            If _C_UsuarioPorDefectoPrograma = 0 Then _C_UsuarioPorDefectoPrograma = pC_UsuarioPorDefectoPrograma
            Return _C_UsuarioPorDefectoPrograma
        End Get
        Set(ByVal value As Long)
            _C_UsuarioPorDefectoPrograma = value
            Dim I, Fila As Integer
            ' The global is written too, so a new instance whose field is still zero reads this
            ' same code from its getter.
            pC_UsuarioPorDefectoPrograma = value
            For Fila = 0 To _tMedicos.Rows.Count - 1
                ' The scan never stops early. If several rows share the code the last one wins,
                ' and if none matches, the shared table and _ClaseU keep their earlier contents.
                If _tMedicos.Rows(Fila).Item("c_medico") = _C_UsuarioPorDefectoPrograma Then
                    _HTusuarioPordefectoPrograma = New Hashtable
                    _HTusuarioPordefectoPrograma.Clear()
                    For I = 0 To _tMedicos.Columns.Count - 1
                        _HTusuarioPordefectoPrograma.Add(_tMedicos.Columns.Item(I).ColumnName, _tMedicos.Rows(Fila).Item(_tMedicos.Columns.Item(I).ColumnName))
                    Next
                    ' ClassUsuarioSeleccionado inherits this class, so constructing it runs Sub
                    ' New again and repeats the three queries.
                    _ClaseU = New ClassUsuarioSeleccionado
                End If
            Next
        End Set
    End Property

    Public Property UsuarioSeleccionado() As ClassUsuarioSeleccionado
        Get
            ' Nothing until the setter of C_UsuarioPorDefectoPrograma has matched a row.
            Return _ClaseU
        End Get
        Set(ByVal value As ClassUsuarioSeleccionado)
        End Set
    End Property

    Public ReadOnly Property ConAgenda() As DataTable
        Get
            Return _tMedicosAgendaCitas
        End Get
    End Property

    Public ReadOnly Property ConReceta() As DataTable
        Get
            Return _tMedicosRecetas
        End Get
    End Property


    Public ReadOnly Property PrimeraTabla() As String
        Get
            ' A missing column yields Nothing and ToString then throws, as it also does when no
            ' row has been matched yet.
            Return _HTusuarioPordefectoPrograma.Item("PrimeraTabla").ToString
        End Get
    End Property

    Public ReadOnly Property TablasAcceso() As String
        Get
            Return _HTusuarioPordefectoPrograma.Item("TablasAcceso").ToString
        End Get
    End Property

End Class

''' <summary>
''' Reads the selected user's permission flags from the shared Hashtable rather than from its own
''' tables.
''' </summary>
Public Class ClassUsuarioSeleccionado
    Inherits ClaseMedicos
    Public ReadOnly Property SoloFiliacion() As Boolean
        Get
            ' A missing key returns Nothing, which CBool turns into False; a DBNull value makes
            ' CBool throw.
            If CBool(_HTusuarioPordefectoPrograma.Item("SoloFiliacion")) Then Return True
            Return False
        End Get
    End Property

    Public ReadOnly Property PermitirMantenimiento() As Boolean
        Get
            If CBool(_HTusuarioPordefectoPrograma.Item("PermitirMantenimiento")) Then Return True
            Return False
        End Get
    End Property

    Public ReadOnly Property Recetas() As Boolean
        Get
            If CBool(_HTusuarioPordefectoPrograma.Item("Recetas")) Then Return True
            Return False
        End Get
    End Property

    Public ReadOnly Property NombreCorto() As String
        Get
            ' The Catch returns an empty string when the shared table is still Nothing or the
            ' stored value cannot convert to String, such as DBNull.
            Try
                Return _HTusuarioPordefectoPrograma.Item("NombreCorto")
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
End Class
