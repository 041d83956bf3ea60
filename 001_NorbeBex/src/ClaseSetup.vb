''' <summary>
''' Loads a database's shared settings, this computer's settings row and the bank list when
''' constructed, then answers which payment and charge methods and which banks the current operator
''' and computer may use. The constructor reads Confi_vertical as key/value rows and finds this
''' computer's Confi_horizontal row by machine name. If that row is missing, it registers the
''' computer and ends the process. Setting CodigoOperario loads the operator row that the permission
''' flags and most operator members read, so it must come before them. VerticalSet and HorizontalSet
''' write to the database and also update the cached rows that later reads use.
''' </summary>
Public Class ClaseSetup
    ''' <summary>
    ''' Key/value rows from Confi_vertical, loaded once; VerticalClave and VerticalGrupo read from
    ''' this cache rather than the database, and VerticalSet keeps it in step with its writes.
    ''' </summary>
    Private _tablaConfi_vertical As Data.DataTable
    ''' <summary>
    ''' This computer's Confi_horizontal row, matched on nombrePC; EsTPV, NombreDelPC, Id_Maquina,
    ''' Horizontal(campo) and HorizontalSet all read or change it.
    ''' </summary>
    Private _rowConfi_horizontal As Data.DataRow
    ''' <summary>
    ''' Stays Nothing until CodigoOperario finds a matching id, so members that index it fail or
    ''' fall back before then.
    ''' </summary>
    Private _rowOperario As Data.DataRow
    Private _tablaConfi_Horizontal As Data.DataTable
    Private _TablaBancos As Data.DataTable
    ''' <summary>
    ''' One shared result table for the default property: each read clears its rows and refills
    ''' them, so a table returned earlier changes on the next call.
    ''' </summary>
    Private _TablaBancosPermitidosEnEsteOrdenador As Data.DataTable
    ''' <summary>
    ''' Bank rows with id below 11 and a non-empty name, as loaded at construction.
    ''' </summary>
    Private _TablaTPVs As Data.DataTable
    '
    Public PermitirPagoEFEC As Boolean = True
    Public PermitirPagoTARJ As Boolean = True
    Public PermitirPagoTALO As Boolean = True
    Public PermitirPagoRECI As Boolean = True
    Public PermitirPagoTRAN As Boolean = True
    Public PermitirPagoVALE As Boolean = True
    Public PermitirPagoACUE As Boolean = True
    Public PermitirPagoANUL As Boolean = True
    '
    Public PermitirCobroEFEC As Boolean = True
    Public PermitirCobroTARJ As Boolean = True
    Public PermitirCobroTALO As Boolean = True
    Public PermitirCobroTRAN As Boolean = True
    Public PermitirCobroRECI As Boolean = True
    Public PermitirCobroVALE As Boolean = True
    Public PermitirCobroACUE As Boolean = True
    Public PermitirCobroANUL As Boolean = True

    Private _Id_Operario As Integer
    Public Sub New()
        Dim cn As New System.Data.OleDb.OleDbConnection(pCadenaConexion)
        Dim da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM Confi_vertical;", cn)
        _tablaConfi_vertical = New Data.DataTable
        ' If Confi_vertical cannot be read, the local configuration form is shown and the process
        ' ends, so the constructor never returns in that case.
        Try
            da.Fill(_tablaConfi_vertical)
        Catch ex As Exception
            FrmConfiLocal.ShowDialog()
            End
        End Try
        cn.Close()

        cn.Open()
        da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM Confi_horizontal WHERE nombrePC=?", cn)
        ' OleDb parameters are positional, so the "?" name plays no part in matching; only the
        ' order of the Add calls matters.
        da.SelectCommand.Parameters.AddWithValue("?", System.Windows.Forms.SystemInformation.ComputerName)
        Dim tabla = New Data.DataTable
        da.Fill(tabla)
        ' An unknown computer is registered and the program then ends, so the new row is read on
        ' the next start.
        If tabla.Rows.Count = 0 Then
            cn.Close()

            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            ' A row with an empty or null nombrePC is reused first, taking the lowest id.
            cmd.CommandText = "SELECT MIN(id_maquina) AS libre FROM confi_horizontal WHERE (nombrePC='' OR nombrePC IS NULL)"
            Dim nMaquina As Integer
            Dim dr As OleDb.OleDbDataReader
            cn.Open()
            dr = cmd.ExecuteReader
            Dim hayLibre As Boolean = False
            If dr.HasRows Then
                dr.Read()
                ' MIN over no rows still returns one row holding NULL, so HasRows alone cannot
                ' show a free slot; the null check does.
                hayLibre = Not IsDBNull(dr("libre"))
            End If
            If hayLibre Then
                nMaquina = dr("libre")
                dr.Close()
                cmd.CommandText = "UPDATE Confi_horizontal SET nombrePC=?, registro='123' WHERE id_maquina=" & nMaquina.ToString
                cmd.Parameters.AddWithValue("?", System.Windows.Forms.SystemInformation.ComputerName)
            Else
                dr.Close()
                cmd.CommandText = "SELECT MAX(id_maquina) AS maximo FROM confi_horizontal"
                dr = cmd.ExecuteReader
                dr.Read()
                ' An empty table gives a null MAX, so the first machine gets id 1; with a highest
                ' id of 4, the new machine gets 5.
                If IsDBNull(dr("maximo")) Then nMaquina = 1 Else nMaquina = dr("maximo") + 1
                dr.Close()
                cmd.CommandText = "INSERT INTO Confi_horizontal  (NombrePC,Id_maquina,registro) VALUES(?," & nMaquina.ToString & ",'123')"
                cmd.Parameters.AddWithValue("?", System.Windows.Forms.SystemInformation.ComputerName)
            End If
            ' A failed insert or update is only shown as a message, and the steps below still run.
            Dim x1 As Integer = 0
            Try
                x1 = cmd.ExecuteNonQuery
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            ' If the user answers yes, the bank whose id equals the machine number is renamed to
            ' the computer name plus ".TPV". The parameter list is cleared first because the
            ' command still holds the computer-name parameter.
            If MsgBox("¿Se va a usar este ordenador para realizar cierres de caja?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Consulta") = MsgBoxResult.Yes Then
                cmd.Parameters.Clear()
                cmd.CommandText = "UPDATE bancos SET banco=? WHERE id_banco=" & nMaquina.ToString
                cmd.Parameters.AddWithValue("?", System.Windows.Forms.SystemInformation.ComputerName & ".TPV")
                Try
                    x1 = cmd.ExecuteNonQuery
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
            MsgBox("Ahora el programa se va e cerrar. Una vez cerrado ejecutelo de nuevo.")
            End
        Else
            _rowConfi_horizontal = tabla.Rows(0)
        End If

        ' These are reloaded after the lookup above, so _tablaConfi_Horizontal holds every
        ' computer's row while _rowConfi_horizontal belongs to a separate table.
        da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM Confi_horizontal", cn)
        _tablaConfi_Horizontal = New Data.DataTable
        da.Fill(_tablaConfi_Horizontal)
        da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM bancos", cn)
        _TablaBancos = New Data.DataTable
        da.Fill(_TablaBancos)
        ' Filled with all bank rows, which gives it the bancos columns; the default property
        ' clears its rows before adding any.
        da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM bancos", cn)
        _TablaBancosPermitidosEnEsteOrdenador = New Data.DataTable
        da.Fill(_TablaBancosPermitidosEnEsteOrdenador)
        da = New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM bancos WHERE id_banco < 11 AND banco <>''", cn)
        _TablaTPVs = New Data.DataTable
        da.Fill(_TablaTPVs)
        cn.Close()
    End Sub
    Public ReadOnly Property Bancos() As Data.DataTable
        Get
            Return _TablaBancos
        End Get
    End Property
    Public ReadOnly Property TPVs() As Data.DataTable
        Get
            Return _TablaTPVs
        End Get
    End Property
    Public Property CodigoOperario
        Get
            Return _Id_Operario
        End Get
        Set(value)
            ' The value is converted with CInt, so a non-numeric value throws here before any
            ' lookup.
            Dim cn As New System.Data.OleDb.OleDbConnection(pCadenaConexion)
            Dim da As New System.Data.OleDb.OleDbDataAdapter("SELECT * FROM operarios WHERE Id_Operario=?", cn)
            da.SelectCommand.Parameters.AddWithValue("?", CInt(value))
            Dim t = New Data.DataTable
            da.Fill(t)
            cn.Close()
            cn.Open()
            ' When no operator matches, only a message is shown, and the current operator, its id
            ' and the flags below are kept.
            If t.Rows.Count = 0 Then
                MsgBox("No se encuentra Id_Operario")
                cn.Close()
                Exit Property
            Else
                _rowOperario = t.Rows(0)
            End If
            cn.Close()
            ' The id is stored only after a matching row was found.
            _Id_Operario = value
            '
            If InStr(_rowOperario("PAGOS").ToString, "EFEC") > 0 Then PermitirPagoEFEC = True Else PermitirPagoEFEC = False
            If InStr(_rowOperario("PAGOS").ToString, "TARJ") > 0 Then PermitirPagoTARJ = True Else PermitirPagoTARJ = False
            If InStr(_rowOperario("PAGOS").ToString, "TALO") > 0 Then PermitirPagoTALO = True Else PermitirPagoTALO = False
            If InStr(_rowOperario("PAGOS").ToString, "TRAN") > 0 Then PermitirPagoTRAN = True Else PermitirPagoTRAN = False
            If InStr(_rowOperario("PAGOS").ToString, "RECI") > 0 Then PermitirPagoRECI = True Else PermitirPagoRECI = False
            If InStr(_rowOperario("PAGOS").ToString, "VALE") > 0 Then PermitirPagoVALE = True Else PermitirPagoVALE = False
            If InStr(_rowOperario("PAGOS").ToString, "ACUE") > 0 Then PermitirPagoACUE = True Else PermitirPagoACUE = False
            If InStr(_rowOperario("PAGOS").ToString, "ANUL") > 0 Then PermitirPagoANUL = True Else PermitirPagoANUL = False
            '
            If InStr(_rowOperario("COBROS").ToString, "EFEC") > 0 Then PermitirCobroEFEC = True Else PermitirCobroEFEC = False
            If InStr(_rowOperario("COBROS").ToString, "TARJ") > 0 Then PermitirCobroTARJ = True Else PermitirCobroTARJ = False
            If InStr(_rowOperario("COBROS").ToString, "TALO") > 0 Then PermitirCobroTALO = True Else PermitirCobroTALO = False
            If InStr(_rowOperario("COBROS").ToString, "TRAN") > 0 Then PermitirCobroTRAN = True Else PermitirCobroTRAN = False
            If InStr(_rowOperario("COBROS").ToString, "RECI") > 0 Then PermitirCobroRECI = True Else PermitirCobroRECI = False
            If InStr(_rowOperario("COBROS").ToString, "VALE") > 0 Then PermitirCobroVALE = True Else PermitirCobroVALE = False
            If InStr(_rowOperario("COBROS").ToString, "ACUE") > 0 Then PermitirCobroACUE = True Else PermitirCobroACUE = False
            If InStr(_rowOperario("COBROS").ToString, "ANUL") > 0 Then PermitirCobroANUL = True Else PermitirCobroANUL = False
        End Set
    End Property

    ''' <summary>
    ''' COBRO_PAGO names the operator column to parse, such as COBROS or PAGOS. The rows returned
    ''' hold only id_banco and banco.
    ''' </summary>
    Default Public ReadOnly Property BancosPermitidosEnEsteOrdenador(ByVal forma As String, ByVal COBRO_PAGO As String) As Data.DataTable
        Get
            Select Case forma
                ' For cash, the result is at most the one bank whose id equals this computer's
                ' id_tpv.
                Case "EFEC"
                    _TablaBancosPermitidosEnEsteOrdenador.Rows.Clear()
                    For Each rowbanco As Data.DataRow In _TablaBancos.Rows
                        If rowbanco("id_banco") = _rowConfi_horizontal("id_tpv") Then
                            Dim nr = _TablaBancosPermitidosEnEsteOrdenador.NewRow
                            nr("id_banco") = rowbanco("id_banco")
                            nr("banco") = rowbanco("banco")
                            _TablaBancosPermitidosEnEsteOrdenador.Rows.Add(nr)
                            Exit For
                        End If
                    Next
                Case Else
                    _TablaBancosPermitidosEnEsteOrdenador.Rows.Clear()
                    Dim chps() As String
                    Dim i As Integer
                    Dim chpbancs() As String
                    Dim j As Integer
                    ' The operator text is split on spaces into tokens; a token whose first four
                    ' characters equal forma lists bank ids after dots. For forma "TARJ" and "EFEC
                    ' TARJ.3.5", the token "TARJ.3.5" splits into "TARJ","3","5", so banks 3 then
                    ' 5 are added if present. A token with no dot adds nothing, and a non-numeric
                    ' part makes CInt throw.
                    chps = Split(_rowOperario(COBRO_PAGO).ToString, " ")
                    For i = 0 To chps.Length - 1
                        If forma = Mid(chps(i), 1, 4) Then
                            chpbancs = Split(chps(i), ".")
                            For j = 1 To chpbancs.Length - 1
                                For Each rowBanco As Data.DataRow In _TablaBancos.Rows
                                    If rowBanco("id_banco") = CInt(chpbancs(j)) Then
                                        Dim nr = _TablaBancosPermitidosEnEsteOrdenador.NewRow
                                        nr("id_banco") = rowBanco("id_banco")
                                        nr("banco") = rowBanco("banco")
                                        _TablaBancosPermitidosEnEsteOrdenador.Rows.Add(nr)
                                    End If
                                Next
                            Next
                        End If
                    Next
            End Select
            ' The same table instance is returned on every call.
            Return _TablaBancosPermitidosEnEsteOrdenador
        End Get
    End Property

    Public ReadOnly Property NombreBanco(ByVal Id_Banco As String) As String
        Get
            ' Banks are matched by a linear scan. An unknown id returns "", and a matching row
            ' with a null name shows a message and also returns "".
            If Id_Banco = "" Then Return ""

            For Each rowbanco As Data.DataRow In _TablaBancos.Rows
                If rowbanco("id_banco") = Id_Banco Then
                    If IsDBNull(rowbanco("banco")) Then
                        MsgBox("No hay banco para el Id:" & Id_Banco)
                        Return ""
                    End If
                    Return rowbanco("banco")
                End If
            Next
            Return ""
        End Get
    End Property
    Public ReadOnly Property IdentificadorBanco(ByVal NombreBanco As String) As String
        Get
            ' The first bank with exactly this name wins; no match gives "".
            For Each rowbanco As Data.DataRow In _TablaBancos.Rows
                If rowbanco("banco") = NombreBanco Then
                    Return rowbanco("id_banco")
                End If
            Next
            Return ""
        End Get
    End Property
    Public ReadOnly Property PermitirUsuarioCobro(ByVal tipo As String) As Boolean
        Get
            ' DEVO is allowed whatever the operator row says.
            If tipo = "DEVO" Then
                Return True
            End If
            Try
                ' With a null COBROS, only an operator at nivel 0 is allowed, and that operator is
                ' allowed every type.
                If IsDBNull(_rowOperario("COBROS")) Then
                    If _rowOperario("nivel") = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
                ' Only the first four characters of each space-separated token are compared, so
                ' "TARJ.3" allows "TARJ". The CodigoOperario flags instead accept the code
                ' anywhere in the text.
                Dim formasPago() As String = Split(_rowOperario("COBROS"), " ")
                Dim i As Integer
                For i = 0 To formasPago.Length - 1
                    If tipo = Mid(formasPago(i), 1, 4) Then
                        Return True
                    End If
                Next
                Return False
            Catch ex As Exception
                MsgBox("PermitirUsuarioCobro: " & ex.Message)
                Return False
            End Try
        End Get
    End Property
    Public ReadOnly Property PermitirUsuarioPago(ByVal tipo As String) As Boolean
        Get
            ' Same rules as PermitirUsuarioCobro, applied to the PAGOS column.
            If tipo = "DEVO" Then
                Return True
            End If
            Try
                If IsDBNull(_rowOperario("PAGOS")) Then
                    If _rowOperario("nivel") = 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
                Dim formasPago() As String = Split(_rowOperario("PAGOS"), " ")
                Dim i As Integer
                For i = 0 To formasPago.Length - 1
                    If tipo = Mid(formasPago(i), 1, 4) Then
                        Return True
                    End If
                Next
                Return False
            Catch ex As Exception
                MsgBox("PermitirUsuarioPago: " & ex.Message)
                Return False
            End Try
        End Get
    End Property
    Public ReadOnly Property EsTPV() As Boolean
        Get
            ' Any id_tpv above zero marks this computer as a point of sale.
            If _rowConfi_horizontal("id_tpv") > 0 Then Return True Else Return False
        End Get
    End Property
    Public ReadOnly Property NombreDelOperario As String
        Get
            Return _rowOperario("nombre")
        End Get
    End Property

    Public ReadOnly Property NombreDelPC As String
        Get
            Return _rowConfi_horizontal("nombrepc")
        End Get
    End Property
    Public ReadOnly Property Id_Maquina As String
        Get
            Return _rowConfi_horizontal("Id_Maquina")
        End Get
    End Property
    Public ReadOnly Property OperarioEsAdministrador As Boolean
        Get
            ' Only nivel 0 counts as administrator; a null level does not.
            If IsDBNull(_rowOperario("nivel")) Then
                Return False
            Else
                If _rowOperario("nivel") = 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End Get
    End Property

    Public ReadOnly Property Operario(ByVal NombreCampo As String)
        Get
            Try
                ' A null value or a missing column both come back as "".
                If IsDBNull(_rowOperario(NombreCampo)) Then
                    Return ""
                End If
                Return _rowOperario(NombreCampo)
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property
    Public WriteOnly Property VerticalSet(ByVal clave As String, Optional ByVal grupo As String = "") As Object
        Set(ByVal value As Object)
            Dim cn As New System.Data.OleDb.OleDbConnection(pCadenaConexion)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            'Buscar si existe
            Dim r() As Data.DataRow = _tablaConfi_vertical.Select("clave='" & clave & "'")
            If r.Length = 0 Then
                cmd.CommandText = "INSERT INTO  Confi_vertical (clave,valor1,grupo) VALUES (?,?,?)"
                cmd.Parameters.AddWithValue("?", "" & clave)
                cmd.Parameters.AddWithValue("?", value.ToString)
                cmd.Parameters.AddWithValue("?", "" & grupo)
                cn.Open()
                Dim nFilas As Integer = cmd.ExecuteNonQuery()
                cn.Close()
                ' The cached row mirrors the insert, with empty strings in the other columns, so
                ' the next VerticalClave finds the key without another query.
                Dim nrow = _tablaConfi_vertical.NewRow
                nrow("tipo") = ""
                nrow("grupo") = grupo
                nrow("clave") = clave
                nrow("valor1") = value
                nrow("valor2") = ""
                nrow("por_defecto") = ""
                _tablaConfi_vertical.Rows.Add(nrow)
                Debug.Print(clave)
            Else
                cmd.CommandText = "UPDATE Confi_vertical SET valor1=? WHERE clave=?"
                ' Concatenating with "" turns Nothing into an empty string before it is written.
                cmd.Parameters.AddWithValue("?", "" & value)
                cmd.Parameters.AddWithValue("?", "" & clave)
                cn.Open()
                Dim nFilas As Integer = cmd.ExecuteNonQuery()
                cn.Close()
                r(0)("valor1") = value
            End If
        End Set
    End Property

    Public ReadOnly Property VerticalClave(ByVal clave As String, ByVal Porfefecto As String)
        Get
            Dim condic = "CLAVE='" & clave & "'"
            Dim r As Data.DataRow() = _tablaConfi_vertical.Select(condic)
            ' Only exactly one matching row gives a stored value, and a null value yields the
            ' default.
            If r.Length = 1 Then
                If IsDBNull(r(0)("valor1")) Then Return Porfefecto
                Return "" & r(0)("valor1")
            Else
                ' With no row, or more than one, a default of "?" returns "" and writes nothing;
                ' any other default is written through VerticalSet and returned. For example, an
                ' unknown key with default "1" is inserted with valor1 "1".
                If Porfefecto.ToUpper = "?" Then
                    Return ""
                Else
                    Me.VerticalSet(clave) = Porfefecto
                    Return Porfefecto
                End If
            End If

        End Get
    End Property
    Public ReadOnly Property VerticalGrupo(ByVal grupo As String)
        Get
            Dim condic = "GRUPO='" & grupo & "'"
            Dim r As Data.DataRow() = _tablaConfi_vertical.Select(condic)
            ' The result is an array of the cached DataRow objects for the group, not a DataTable.
            Return r
        End Get
    End Property
    Public ReadOnly Property Horizontal(ByVal NombreCampo As String)
        Get
            Try
                ' A null field gives ""; an unknown column shows a message and also gives "".
                If IsDBNull(_rowConfi_horizontal(NombreCampo)) Then
                    Return ""
                End If
                Return _rowConfi_horizontal(NombreCampo)
            Catch ex As Exception
                MsgBox("Horizontal: " & ex.Message)
                Return ""
            End Try
        End Get
    End Property
    Public WriteOnly Property HorizontalSet(ByVal NombreCampo As String)
        Set(ByVal value)
            ' The cached row changes first, so Horizontal(campo) shows the new value even if the
            ' database update below throws.
            _rowConfi_horizontal(NombreCampo) = value

            Dim cn As New System.Data.OleDb.OleDbConnection(pCadenaConexion)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            ' Numeric values go into the SQL text as invariant-culture decimals. For example,
            ' "3,5" under a comma culture is written as 3.5. Other values are passed as a
            ' parameter. The column name goes into the text as given, so it must be an existing
            ' column.
            If IsNumeric(value) Then
                cmd.CommandText = "UPDATE Confi_horizontal SET " & NombreCampo & "=" & CDec(value).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE id_maquina=" & _rowConfi_horizontal("id_maquina")
            Else
                cmd.CommandText = "UPDATE Confi_horizontal SET " & NombreCampo & "=?" & " WHERE id_maquina=" & _rowConfi_horizontal("id_maquina")
                cmd.Parameters.AddWithValue("?", "" & value)
            End If
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

        End Set
    End Property

    ''' <summary>
    ''' The whole Confi_horizontal table as loaded in the constructor; HorizontalSet changes a row
    ''' of a different table, so this table does not reflect those changes.
    ''' </summary>
    Public ReadOnly Property Horizontal() As Data.DataTable
        Get
            Try
                Return _tablaConfi_Horizontal
            Catch ex As Exception
                MsgBox("Horizontaltodos: " & ex.Message)
                Return Nothing
            End Try
        End Get
    End Property
End Class
