''' <summary>
''' Keeps program settings as key/value rows from the Confi_vertical table, and also looks up one
''' doctor's row in agenda_medicos and this computer's row in Confi_Horizontal. The constructor
''' loads all of Confi_vertical into memory once. The Vertical members search that cached table and
''' write changes to the database, and only inserts add rows to the cache. Setting CodigoOperario
''' loads the matching agenda_medicos row, which the default indexer then reads field by field, so
''' it must be set first. Horizontal queries the database on every read.
''' </summary>
Public Class ClaseSetup


    ''' <summary>
    ''' Cached copy of Confi_vertical, filled once in New; key lookups run DataTable.Select filters
    ''' on the clave column.
    ''' </summary>
    Private _tablaConfi_vertical As DataTable
    Private _rowOperario As DataRow
    Private _codOper As Integer

    Sub New()
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim da As New OleDb.OleDbDataAdapter("SELECT * FROM Confi_vertical;", cn)

        _tablaConfi_vertical = New DataTable

        da.Fill(_tablaConfi_vertical)

        cn.Close()
    End Sub

    ''' <summary>
    ''' Setting this queries agenda_medicos by c_medico and keeps the first matching row, or Nothing
    ''' when none matches. The code is stored either way, and the getter returns it.
    ''' </summary>
    Property CodigoOperario() As Object
        Get
            Return _codOper
        End Get
        Set(ByVal Value As Object)
            Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
            Dim da As New OleDb.OleDbDataAdapter("SELECT * FROM agenda_medicos WHERE c_medico=?", cn)
            da.SelectCommand.Parameters.AddWithValue("@c_medico", Value)
            Dim tablaOperario As New DataTable
            da.Fill(tablaOperario)
            cn.Close()

            cn.Open()
            If tablaOperario.Rows.Count <> 0 Then
                _rowOperario = tablaOperario.Rows(0)
            Else
                _rowOperario = Nothing
            End If

            cn.Close()

            _codOper = Value
        End Set
    End Property

    ''' <summary>
    ''' As the default indexer, obj("campo") reads a field of the row loaded by CodigoOperario.
    ''' DBNull becomes "". Any failure, such as no row loaded or an unknown column, shows a message
    ''' box and returns "".
    ''' </summary>
    Default ReadOnly Property Operario(ByVal NombreCampo As String) As Object
        Get
            Try

                If IsDBNull(_rowOperario(NombreCampo)) Then
                    Return ""
                End If

                Return _rowOperario(NombreCampo)
            Catch ex As Exception
                MsgBox("Operario: " & ex.Message)
                Return ""
            End Try

        End Get


    End Property

    ''' <summary>
    ''' For a key already cached, this writes valor1 to both the cache and the table;
    ''' ValorPorDefecto and Tipo are not used. For a key not cached, it hands off to the
    ''' two-argument VerticalSet with an empty group, which inserts the key.
    ''' </summary>
    WriteOnly Property VerticalSet(ByVal clave As String, ByVal ValorPorDefecto As String, ByVal Tipo As String) As Object
        Set(ByVal Value As Object)


            Dim rowItem() As DataRow = _tablaConfi_vertical.Select("clave='" & clave & "'")

            If rowItem.Length = 0 Then
                VerticalSet(clave) = "" & Value
                Exit Property
            End If

            Try

                ' If the cached column rejects the value, the error is ignored here, and the
                ' UPDATE below still writes the value as text.
                rowItem(0)("valor1") = Value

            Catch ex As Exception

            End Try


            Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
            Dim cm As New OleDb.OleDbCommand

            cm.Connection = cn
            cm.CommandText = "UPDATE Confi_vertical SET valor1=? " & _
            " WHERE clave=?"
            cm.Parameters.AddWithValue("@valor1", "" & Value)
            cm.Parameters.AddWithValue("@clave", "" & clave)

            cn.Open()
            cm.ExecuteNonQuery()
            cn.Close()
        End Set


    End Property


    ''' <summary>
    ''' Returns valor1 as text when exactly one cached row has the key. Otherwise any default other
    ''' than "?" is stored under the key with an empty group and returned, while "?" gives a plain
    ''' lookup that returns "". Example: ("X","5") on a missing key inserts X=5 and returns "5", and
    ''' the next call finds X in the cache and returns "5".
    ''' </summary>
    ReadOnly Property VerticalClave(ByVal clave As String, ByVal Porfefecto As String) As Object
        Get

            Dim stringQuery As String = "CLAVE='" & clave & "'"
            Dim rowItem() As DataRow = _tablaConfi_vertical.Select(stringQuery)

            If rowItem.Length = 1 Then 'Encuentra un elemento
                Return "" & rowItem(0)("valor1")

            End If

            If Porfefecto <> "?" Then
                VerticalSet(clave, "") = Porfefecto

                Return Porfefecto
            End If




            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Inserts a new key or updates an existing one. An update also overwrites grupo, so leaving
    ''' Grupo out sets it to "". Only the insert path adds a row to the cache; on the update path
    ''' the cached row keeps its earlier values.
    ''' </summary>
    WriteOnly Property VerticalSet(ByVal clave As String, Optional ByVal Grupo As String = "") As String


        Set(ByVal Value As String)


            Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
            Dim cm As New OleDb.OleDbCommand

            cm.Connection = cn

            Dim rowItem() As DataRow = _tablaConfi_vertical.Select("clave='" & clave & "'")
            If rowItem.Length = 0 Then

                ' OleDb parameters are matched by position, so the AddWithValue order must follow
                ' the ? placeholders; the names are only labels.
                cm.CommandText = "INSERT INTO  Confi_vertical (grupo, clave,valor1) VALUES (?,?,?)"
                cm.Parameters.AddWithValue("@grupo", "" & Grupo)
                cm.Parameters.AddWithValue("@clave", "" & clave)
                cm.Parameters.AddWithValue("@valor1", "" & Value)

                Dim rowNueva As DataRow
                ' The cached row gets "" for tipo, valor2 and por_defecto, which the INSERT leaves
                ' to the database.
                rowNueva = _tablaConfi_vertical.NewRow
                rowNueva("tipo") = ""
                rowNueva("grupo") = Grupo
                rowNueva("clave") = clave
                rowNueva("valor1") = Value
                rowNueva("valor2") = ""
                rowNueva("por_defecto") = ""
                _tablaConfi_vertical.Rows.Add(rowNueva)

            Else


                cm.CommandText = "UPDATE Confi_vertical SET valor1=?, grupo=? " & _
                 " WHERE clave=?"
                cm.Parameters.AddWithValue("@valor1", "" & Value)
                cm.Parameters.AddWithValue("@grupo", "" & Grupo)
                cm.Parameters.AddWithValue("@clave", "" & clave)

            End If

            cn.Open()
            cm.ExecuteNonQuery()
            cn.Close()

        End Set

    End Property
    ''' <summary>
    ''' Returns a DataRow array of every cached row in the group, or an empty array when there are
    ''' none; it is typed Object, so callers must cast it.
    ''' </summary>
    ReadOnly Property VerticalGrupo(ByVal grupo As String) As Object
        Get
            Dim stringQuery As String = "GRUPO='" & grupo & "'"
            Dim rowItemS() As DataRow = _tablaConfi_vertical.Select(stringQuery)
            Return rowItemS

        End Get
    End Property

    ''' <summary>
    ''' A column of this PC's Confi_Horizontal row (NombrePC = the computer's name), as the forms
    ''' taken from OdonGes read it (FrmReceta's printer); DBNull when there is none.
    ''' </summary>
    ReadOnly Property Horizontal(ByVal NombreCampo As String) As Object
        Get
            Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
            Dim da As New OleDb.OleDbDataAdapter("SELECT * FROM Confi_Horizontal WHERE NombrePC=?", cn)
            da.SelectCommand.Parameters.AddWithValue("@NombrePC", My.Computer.Name)
            Dim dt As New DataTable
            da.Fill(dt)
            cn.Close()
            ' A missing column also gives DBNull rather than an exception, and when several rows
            ' share the PC name the first one read is used.
            If dt.Rows.Count = 0 OrElse Not dt.Columns.Contains(NombreCampo) Then Return DBNull.Value
            Return dt.Rows(0)(NombreCampo)
        End Get
    End Property

End Class
