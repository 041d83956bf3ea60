''' <summary>
''' Keeps program settings in memory and writes changes back through OleDb, opening a new connection
''' from pCadenaConexion for each operation. The constructor loads every Confi_vertical row, a
''' key/value table with group, type and default columns, into a cached DataTable. It also loads the
''' Confi_horizontal row for this computer, creating that row first if it is missing. Reads are
''' served from these cached copies, and most setters update the database and the cache together.
''' Operator data is separate: setting CodigoOperario fetches the matching Agenda_Usuarios row, and
''' the default indexer can read that row only after this setter has run.
''' </summary>
Public Class ClaseSetup

    Private _tablaConfi_vertical As DataTable
    Private _rowConfi_horizontal As DataRow
    Private _rowOperario As DataRow
    Private _tablaConfi_Horizontal As DataTable
    Private _codOper As Integer
    ''' <summary>
    ''' A missing pCadenaConexion or table makes construction throw, and every other member depends
    ''' on the fields filled here.
    ''' </summary>
    Public Sub New()
        '----------------------vertical
        'datatable confi_vertical
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)

        Dim daVertical As New OleDb.OleDbDataAdapter("SELECT * FROM Confi_vertical;", cn)
        Me._tablaConfi_vertical = New DataTable
        ' Fill opens the closed connection itself and closes it afterwards.
        daVertical.Fill(_tablaConfi_vertical)
        cn.Close()

        '_________________________
        'row del setup
        cn.Open()
        Dim daHorizontal As New OleDb.OleDbDataAdapter("SELECT * FROM Confi_horizontal WHERE nombrePC=?", cn)
        daHorizontal.SelectCommand.Parameters.AddWithValue("@nombrePC", SystemInformation.ComputerName)
        Dim dttHorizontal = New DataTable()
        'rellenar datatable horizontal
        daHorizontal.Fill(dttHorizontal)
        If dttHorizontal.Rows.Count = 0 Then
            'el ordenador no está en el horizontal
            AddPropiedad_Horizontal(My.Computer.Name)
        Else
            _rowConfi_horizontal = dttHorizontal.Rows(0)
        End If

        ' Loaded after any insert, so this table also holds the new row. It is a separate
        ' DataTable from the one holding _rowConfi_horizontal, so later HorizontalSet changes do
        ' not appear in it.
        Dim daHorizontalTodo As New OleDb.OleDbDataAdapter("SELECT * FROM Confi_horizontal", cn)
        _tablaConfi_Horizontal = New DataTable
        daHorizontalTodo.Fill(_tablaConfi_Horizontal)
        cn.Close()

    End Sub

    Public Property CodigoOperario As Object
        Get
            Return _codOper
        End Get
        Set(ByVal value As Object) '<--- Código de operario
            ' Nothing is ignored, so the previous operator stays selected. A non-numeric value
            ' makes CInt throw.
            If IsNothing(value) Then Exit Property
            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)

            Dim dt As New OleDb.OleDbDataAdapter("SELECT * FROM Agenda_Usuarios WHERE c_medico=?", cn)
            dt.SelectCommand.Parameters.AddWithValue("@c_medico", CInt(value))
            Dim dtt As New DataTable
            dt.Fill(dtt)
            cn.Close()
            cn.Open()
            ' An unknown code leaves _rowOperario as Nothing, yet _codOper still takes the new
            ' value, so the indexer then reports an error and returns "".
            If dtt.Rows.Count <> 0 Then
                _rowOperario = dtt.Rows(0)
            Else
                _rowOperario = Nothing
            End If
            cn.Close()
            _codOper = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' Returns "" for a DBNull field. A column name that does not exist, or an operator row that is
    ''' not loaded, shows a message box and also returns "".
    ''' </summary>
    Default Public ReadOnly Property Operario(ByVal NombreCampo As String)
        Get
            Try
                If IsDBNull(_rowOperario(NombreCampo)) Then
                    Return ""
                Else
                    Return _rowOperario(NombreCampo)
                End If
            Catch ex As Exception
                MsgBox("Operario: " & ex.Message)
                Return ""
            End Try
        End Get

    End Property





    ''' <summary>
    ''' Changes the cached row first, then updates the database. NombreCampo is placed directly into
    ''' the SQL text, so it must be an actual column of Confi_horizontal. The row's estacion value
    ''' is also placed in the text without quotes.
    ''' </summary>
    Public WriteOnly Property HorizontalSet(ByVal NombreCampo As String) As Object
        Set(ByVal value As Object)
            _rowConfi_horizontal(NombreCampo) = value
            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)

            Dim cm As New OleDb.OleDbCommand()
            cm.Connection = cn
            ' A value that IsNumeric accepts, including a numeric string, is sent as Double.
            ' Anything else is sent as a string, and "" & value turns Nothing into "".
            If IsNumeric(value) Then
                cm.CommandText = "UPDATE Confi_horizontal SET " & NombreCampo & "=?" & " WHERE estacion=" & _rowConfi_horizontal("estacion")
                cm.Parameters.AddWithValue("@valor", CDbl(value))
            Else
                cm.CommandText = "UPDATE Confi_horizontal SET " & NombreCampo & "=?" & " WHERE estacion=" & _rowConfi_horizontal("estacion")
                cm.Parameters.AddWithValue("@valor", "" & value)
            End If
            cn.Open()
            cm.ExecuteNonQuery()
            cn.Close()
        End Set
    End Property

    ''' <summary>
    ''' Upserts a key in Confi_vertical. The cached table decides between INSERT and UPDATE, so it
    ''' must match the database. clave sits inside a quoted filter literal, so a single quote in it
    ''' breaks the Select.
    ''' </summary>
    Public WriteOnly Property VerticalSet(ByVal clave As String) As Object
        Set(ByVal value As Object)
        
            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)
            Dim cm As New OleDb.OleDbCommand()
            cm.Connection = cn

            Dim rw() As DataRow
            rw = _tablaConfi_vertical.Select("clave='" & clave & "'")

            If rw.Length = 0 Then
                cm.CommandText = "INSERT INTO  Confi_vertical (clave,valor1) VALUES (?,?)"
                cm.Parameters.AddWithValue("@clave", If(clave, ""))
                ' The database receives value.ToString, which throws for Nothing, while the cached
                ' row stores the value itself.
                cm.Parameters.AddWithValue("@valor1", value.ToString)
                Dim nw As DataRow
                nw = _tablaConfi_vertical.NewRow
                nw("tipo") = ""
                nw("grupo") = ""
                nw("clave") = clave
                nw("valor1") = value
                nw("valor2") = ""
                nw("por_defecto") = ""
                _tablaConfi_vertical.Rows.Add(nw)
                Debug.Print(clave)
            Else
                ' Updates every row with this key, in the database and in all cached matches,
                ' whatever their group.
                cm.CommandText = "UPDATE Confi_vertical SET valor1=? " & " WHERE clave=?"
                cm.Parameters.AddWithValue("@valor1", "" & value)
                cm.Parameters.AddWithValue("@clave", If(clave, ""))
                For Each r As DataRow In rw
                    r("valor1") = "" & value
                Next
            End If

            cn.Open()
            cm.ExecuteNonQuery()
            cn.Close()
        End Set
    End Property
    ''' <summary>
    ''' Same as the one-key setter, but a new row also records Grupo. Whether the key exists is
    ''' decided by clave alone, so a key present under another group is updated, not inserted.
    ''' </summary>
    Public WriteOnly Property VerticalSet(ByVal clave As String, ByVal Grupo As String) As Object
        Set(ByVal value As Object)
      
            Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)
            Dim cm As New OleDb.OleDbCommand()
            cm.Connection = cn

            Dim rw() As DataRow
            rw = _tablaConfi_vertical.Select("clave='" & clave & "'")

            If rw.Length = 0 Then
                cm.CommandText = "INSERT INTO  Confi_vertical (grupo,clave,valor1) VALUES (?,?,?)"
                cm.Parameters.AddWithValue("@grupo", If(Grupo, ""))
                cm.Parameters.AddWithValue("@clave", If(clave, ""))
                cm.Parameters.AddWithValue("@valor1", value.ToString)
                Dim nw As DataRow
                nw = _tablaConfi_vertical.NewRow
                nw("tipo") = ""
                nw("grupo") = Grupo
                nw("clave") = clave
                nw("valor1") = value
                nw("valor2") = ""
                nw("por_defecto") = ""
                _tablaConfi_vertical.Rows.Add(nw)
                Debug.Print(clave)
            Else
                cm.CommandText = "UPDATE Confi_vertical SET valor1=? " & " WHERE clave=?"
                cm.Parameters.AddWithValue("@valor1", "" & value)
                cm.Parameters.AddWithValue("@clave", If(clave, ""))
            End If

            cn.Open()
            cm.ExecuteNonQuery()
            cn.Close()
        End Set
    End Property
    ''' <summary>
    ''' True when the key is cached. When it is missing and ValorPorDefecto is not empty, the key is
    ''' inserted into the database and cache with valor1 and por_defecto set to the default, but the
    ''' call still returns False. A second call with the same key then returns True. With an empty
    ''' default, nothing is written.
    ''' </summary>
    Public ReadOnly Property VerticalExiste(ByVal clave As String, ByVal ValorPorDefecto As String, ByVal Tipo As String) As Boolean
        Get
            Dim sel As String = "CLAVE='" & clave & "'"
            Dim rw As DataRow() = _tablaConfi_vertical.Select(sel)
            If rw.Length = 0 Then
                If ValorPorDefecto <> "" Then
                    Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)
                    Dim cm As New OleDb.OleDbCommand()
                    cm.Connection = cn
                    cm.CommandText = "INSERT INTO Confi_vertical (clave,tipo,valor1,por_defecto) VALUES (?,?,?,?)"
                    cm.Parameters.AddWithValue("@clave", If(clave, ""))
                    cm.Parameters.AddWithValue("@tipo", If(Tipo, ""))
                    cm.Parameters.AddWithValue("@valor1", ValorPorDefecto)
                    cm.Parameters.AddWithValue("@por_defecto", ValorPorDefecto)
                    cn.Open()
                    cm.ExecuteNonQuery()
                    cn.Close()
                    '---------------------
                    Dim nwRow As DataRow
                    nwRow = _tablaConfi_vertical.NewRow
                    nwRow("grupo") = ""
                    nwRow("clave") = clave
                    nwRow("valor1") = ValorPorDefecto
                    nwRow("por_defecto") = ValorPorDefecto
                    nwRow("Tipo") = Tipo

                    _tablaConfi_vertical.Rows.Add(nwRow)

                End If
                Return False
            End If
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Checks only the cached table, with no database access.
    ''' </summary>
    Public ReadOnly Property VerticalExisteGrupo(ByVal Grupo As String) As Boolean

        Get

            Dim sel As String = "GRUPO='" & Grupo & "'"
            Dim rw As DataRow() = _tablaConfi_vertical.Select(sel)


            If rw.Length = 0 Then
                Return False
            Else
                Return True
            End If

        End Get
    End Property

    ''' <summary>
    ''' Matches group, key and valor1 together. A key already present with a different valor1 is not
    ''' a match, so a non-empty default adds another row with the same key, and lookups by key alone
    ''' can then return more than one row.
    ''' </summary>
    Public ReadOnly Property VerticalExiste(ByVal Grupo As String, ByVal clave As String, ByVal ValorBuscado As String, ByVal ValorPorDefecto As String, ByVal Tipo As String) As Boolean
        Get

            Dim sel As String = "GRUPO='" & Grupo & "' AND CLAVE='" & clave & "' AND VALOR1='" & ValorBuscado & "'"
            Dim rw As DataRow() = _tablaConfi_vertical.Select(sel)


            If rw.Length = 0 Then
                If ValorPorDefecto <> "" Then
                    Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)
                    Dim cm As New OleDb.OleDbCommand()
                    cm.Connection = cn
                    cm.CommandText = "INSERT INTO Confi_vertical (Grupo,clave,tipo,valor1,por_defecto) VALUES (?,?,?,?,?)"
                    cm.Parameters.AddWithValue("@grupo", If(Grupo, ""))
                    cm.Parameters.AddWithValue("@clave", If(clave, ""))
                    cm.Parameters.AddWithValue("@tipo", If(Tipo, ""))
                    cm.Parameters.AddWithValue("@valor1", ValorPorDefecto)
                    cm.Parameters.AddWithValue("@por_defecto", ValorPorDefecto)
                    cn.Open()
                    cm.ExecuteNonQuery()
                    cn.Close()
                    '---------------------
                    Dim nwRow As DataRow
                    nwRow = _tablaConfi_vertical.NewRow
                    nwRow("grupo") = Grupo
                    nwRow("clave") = clave
                    nwRow("valor1") = ValorPorDefecto
                    nwRow("por_defecto") = ValorPorDefecto
                    nwRow("Tipo") = Tipo

                    _tablaConfi_vertical.Rows.Add(nwRow)

                End If
                Return False
            End If
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Returns a DataRow array from the cache, which is empty when the group has no rows.
    ''' </summary>
    Public ReadOnly Property VerticalGrupo(ByVal grupo As String)
        Get

            Dim sel As String = "GRUPO='" & grupo & "'"
            Dim rw As DataRow() = _tablaConfi_vertical.Select(sel)
            Return rw

        End Get
    End Property
    ''' <summary>
    ''' Returns the first cached match's valor1 as a string. "?" is the marker for "no default": a
    ''' missing key then returns "" and nothing is written. Any other default is stored through
    ''' VerticalSet and returned.
    ''' </summary>
    Public ReadOnly Property VerticalClave(ByVal clave As String, ByVal Porfefecto As String)
        Get

            Dim sel As String = "CLAVE='" & clave & "'"
            Dim rw As DataRow() = _tablaConfi_vertical.Select(sel)
            If rw.Length >= 1 Then
                Return "" & rw(0)("valor1")

            End If
            If Porfefecto <> "?" Then
                VerticalSet(clave) = Porfefecto
                Return Porfefecto
            Else
                Return ""
            End If


        End Get
    End Property
    Public ReadOnly Property Horizontal(ByVal NombreCampo As String)
        Get
            Try
                ' A DBNull field gives Nothing here, while the Operario indexer gives "". A bad
                ' column name shows a message and returns "".
                If IsDBNull(_rowConfi_horizontal(NombreCampo)) Then
                    Return Nothing
                Else
                    Return _rowConfi_horizontal(NombreCampo)
                End If
            Catch ex As Exception
                MsgBox("Horizontal: " & NombreCampo & ": " & ex.Message)
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns the table filled in the constructor, not a fresh query.
    ''' </summary>
    Public ReadOnly Property Horizontal() As DataTable
        Get
            Try

                Return _tablaConfi_Horizontal

            Catch ex As Exception
                MsgBox("Horizontaltodos: " & ex.Message)
                Return Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Writes only to the database: the cached table does not get the row, so VerticalExiste and
    ''' VerticalClave miss it until a new ClaseSetup is built. Returns the affected row count.
    ''' </summary>
    Function AddPropiedad_Vertical(ByVal Grupo As String, ByVal Clave As String, ByVal Valor1 As String, ByVal Tipo As String, ByVal Comentario As String, ByVal Por_Defecto As String)
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)
        Dim sql As String = "INSERT INTO confi_vertical (clave,valor1,tipo,comentario,Por_Defecto) VALUES (?,?,?,?,?)"
        Dim cm As New OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@clave", If(Clave, ""))
        cm.Parameters.AddWithValue("@valor1", If(Valor1, ""))
        cm.Parameters.AddWithValue("@tipo", If(Tipo, ""))
        cm.Parameters.AddWithValue("@comentario", If(Comentario, ""))
        cm.Parameters.AddWithValue("@por_defecto", If(Por_Defecto, ""))
        Dim retorno As Integer
        cn.Open()
        retorno = cm.ExecuteNonQuery()
        cn.Close()
        Return retorno
    End Function
    ''' <summary>
    ''' Inserts the computer's row and reads it back on the same open connection, which fills
    ''' _rowConfi_horizontal. Rows(0) throws if the read-back finds nothing. Returns the INSERT's
    ''' affected row count.
    ''' </summary>
    Function AddPropiedad_Horizontal(ByVal NombrePC As String)
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection(pCadenaConexion)
        Dim sql As String = "INSERT INTO confi_Horizontal (NombrePC) VALUES (?)"
        Dim cm As New OleDb.OleDbCommand(sql, cn)
        cm.Parameters.AddWithValue("@nombrePC", If(NombrePC, ""))
        Dim retorno As Integer
        cn.Open()
        retorno = cm.ExecuteNonQuery()
        Dim daHorizontal As New OleDb.OleDbDataAdapter("SELECT * FROM Confi_horizontal WHERE nombrePC=?", cn)
        daHorizontal.SelectCommand.Parameters.AddWithValue("@nombrePC", If(NombrePC, ""))
        Dim dttHorizontal = New DataTable()
        'rellenar datatable horizontal
        daHorizontal.Fill(dttHorizontal)

        _rowConfi_horizontal = dttHorizontal.Rows(0)

        cn.Close()
        Return retorno
    End Function

End Class
