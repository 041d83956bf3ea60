' Wraps one row of the CUENTAS table of an OLE DB database, reached through the connection string
' pCadenaConexion, together with the cuentas_asociados rows that link file paths to that account.
' RecuperarCuenta, also run by the parameterised constructor, loads the row and caches its fields.
' The other queries filter on the cached _Id_cuenta, so it must be set first, either by loading or
' through the Id_cuenta setter. Each member opens its own connection and closes it on its normal
' path. DevolverListaCliPro turns the cached row into printable address lines, and
' CrearNuevaCuenta finds or inserts an account and returns its id.
Imports NorbeBex.ModuleBas
Imports System.Data.OleDb

Public Class ClaseCuenta
    ''' <summary>
    ''' The whole CUENTAS row from the last successful RecuperarCuenta; it is set to Nothing after a
    ''' failed load, which DevolverListaCliPro checks before reading any field.
    ''' </summary>
    Private _Items As DataRow
    Private _Activo As Boolean
    Private _Id_cuenta As Int64
    Private _Nombre As String
    Private _TextoDinA4 As String
    Private _eMail As String
    ''' <summary>
    ''' Starts at 0 and is reset to 0 when the tipoPVP column is null.
    ''' </summary>
    Private _TipoPVP As Int16 = 0


    ''' <summary>
    ''' The balance is recomputed on every read and is never cached. It is the sum of
    ''' MOVIMIENTOS.Importe over all documents of the account, minus the positive importe of its
    ''' tipoD 'F' documents. For example, invoices of 100 and 50 with movements of 120 give 120 -
    ''' 150 = -30.
    ''' </summary>
    Public ReadOnly Property SaldoDeLaCuenta() As Single
        Get
            Dim Connection As New OleDbConnection(pCadenaConexion)
            Dim strselect As String
            Dim Debe As Single
            Dim Haber As Single
            Dim Diferencia As Single
            Dim Valor As Object

            ' The connection is opened before Try, so the Finally only runs for a connection that
            ' did open.
            Connection.Open()
            Try

            ' Only 'F' documents with importe above zero count toward Debe; zero or negative
            ' amounts are left out.
            strselect = "SELECT SUM (importe) AS debe FROM documentos  WHERE id_cuenta=" & _Id_cuenta & " AND tipoD='F'"
            strselect = strselect & " AND importe > 0"

            Dim Rs As OleDbCommand = New OleDbCommand(strselect, Connection)

            ' SUM over no rows yields DBNull here, which is read as 0.
            Valor = Rs.ExecuteScalar
            Debe = If(IsDBNull(Valor), 0!, CSng(Valor))

            ' Haber adds the movements of every document of the account, of any type, through the
            ' join on ID_Documento.
            strselect = "SELECT SUM(MOVIMIENTOS.Importe) AS haber "
            strselect &= " FROM DOCUMENTOS INNER JOIN MOVIMIENTOS ON DOCUMENTOS.ID_Documento = MOVIMIENTOS.Id_Documento"

            strselect = strselect & " WHERE (((DOCUMENTOS.ID_Cuenta)=" & _Id_cuenta & "));"

            Rs = New OleDbCommand(strselect, Connection)

            Valor = Rs.ExecuteScalar
            Haber = If(IsDBNull(Valor), 0!, CSng(Valor))

            Finally
                Connection.Close()
            End Try

            ' The result is positive when movements exceed the invoiced amounts.
            Diferencia = Haber - Debe

            Return Diferencia
        End Get
    End Property

    ''' <summary>
    ''' Widens the Int16 field to Int32; the value is 0 if no row was ever loaded.
    ''' </summary>
    ReadOnly Property TipoPVP() As Int32
        Get
            Return _TipoPVP
        End Get
    End Property
    Public Property CorreoElectronico() As String
        Get
            Return _eMail
        End Get
        Set(ByVal value As String)
            _eMail = value
        End Set
    End Property
    ''' <summary>
    ''' Returns every cuentas_asociados row of the account. Fill opens and closes the connection
    ''' itself, and the table comes back empty when the account has no associations.
    ''' </summary>
    ReadOnly Property DocumentosAociados() As DataTable
        Get
            Dim qSel As String
            Dim Connection As OleDbConnection = New OleDbConnection(pCadenaConexion)

            qSel = "SELECT * FROM cuentas_asociados WHERE id_cuenta=" & _Id_cuenta
            Dim adp As OleDbDataAdapter = New OleDbDataAdapter(qSel, Connection)
            Dim Dt As New DataTable
            adp.Fill(Dt)
            Connection.Close()

            Return Dt
        End Get
    End Property
    ''' <summary>
    ''' This is the default property, so cuenta("x") returns the ruta of the first associated row
    ''' whose descripcion matches. It returns an empty string when no row matches, and a Nothing
    ''' description is sent as an empty string.
    ''' </summary>
    Default ReadOnly Property RutaDocumentoAsociado(ByVal Descripcion As String) As Object
        Get
            Dim Connection As OleDbConnection
            Dim Command As OleDbCommand

            Connection = New OleDbConnection(ModuleBas.pCadenaConexion)

            Command = New OleDbCommand()
            Command.Connection = Connection

            Command.CommandText = "SELECT * FROM cuentas_asociados WHERE id_cuenta=" & _Id_cuenta & " AND descripcion=?"
            Command.Parameters.AddWithValue("descripcion", If(Descripcion, ""))
            Connection.Open()

            Dim Rs As OleDbDataReader
            Rs = Command.ExecuteReader

            Dim Valor As Object

            ' If several rows share the description, only the first one read is used.
            If Rs.HasRows Then
                Rs.Read()
                Valor = Rs("ruta")
            Else
                Valor = ""
            End If

            Rs.Close()

            Connection.Close()

            Return Valor
        End Get
    End Property



    ''' <summary>
    ''' Removes the cuentas_asociados row whose Id_asociado matches, whatever its id_cuenta. The row
    ''' count from ExecuteNonQuery is not read, so the result is True whenever no exception occurs.
    ''' </summary>
    Public Function EliminarAsociacionDocumentoByID(ByVal Id_asociado As String) As Boolean
        Dim Connection As OleDbConnection
        Dim Command As OleDbCommand

        Connection = New OleDbConnection(ModuleBas.pCadenaConexion)

        Command = New OleDbCommand()
        Command.Connection = Connection

        Command.CommandText = "DELETE  FROM  cuentas_asociados WHERE Id_asociado=?"
        Command.Parameters.AddWithValue("Id_asociado", Id_asociado.ToString())
        Connection.Open()

        Command.ExecuteNonQuery()

        Connection.Close()

        Return True
    End Function

    ''' <summary>
    ''' Removes every association of this account that carries the given description, duplicates
    ''' included. A Nothing description matches rows with an empty one.
    ''' </summary>
    Public Function EliminarAsociacionDocumentoByDescripcion(ByVal Descripcion As String) As Boolean
        Dim Connection As OleDbConnection
        Dim Command As OleDbCommand

        Connection = New OleDbConnection(ModuleBas.pCadenaConexion)

        Command = New OleDbCommand()
        Command.Connection = Connection

        Command.CommandText = "DELETE  FROM  cuentas_asociados WHERE id_cuenta=" & _Id_cuenta & " AND descripcion=?"
        Command.Parameters.AddWithValue("descripcion", If(Descripcion, ""))
        Connection.Open()

        Command.ExecuteNonQuery()

        Connection.Close()

        Return True
    End Function

    ''' <summary>
    ''' Adds an association for the cached account, storing a Nothing path or description as an
    ''' empty string. OLE DB binds ? markers by position, so the parameters must be added in the
    ''' order ruta, then descripcion.
    ''' </summary>
    Public Function AsociarDocumento(ByVal Ruta As String, ByVal Descripcion As String) As Boolean
        Dim Connection As OleDbConnection
        Dim Command As OleDbCommand
        Connection = New OleDbConnection(ModuleBas.pCadenaConexion)

        Command = New OleDbCommand()
        Command.Connection = Connection

        Command.CommandText = "INSERT INTO cuentas_asociados (ID_cuenta,ruta,descripcion) VALUES(" & _Id_cuenta & ",?,?);"
        Command.Parameters.AddWithValue("ruta", If(Ruta, ""))
        Command.Parameters.AddWithValue("descripcion", If(Descripcion, ""))
        Connection.Open()

        Command.ExecuteNonQuery()
        Connection.Close()

        Return True

    End Function

    Public ReadOnly Property TextoDinA4() As String
        Get
            Return _TextoDinA4
        End Get
    End Property
    Public Property Id_cuenta() As Int64
        Get
            Return _Id_cuenta
        End Get
        Set(ByVal Value As Int64)
            _Id_cuenta = Value

        End Set
    End Property

    Public ReadOnly Property Nombre() As String
        Get
            Return _Nombre
        End Get

    End Property
    Public ReadOnly Property Miembros() As DataRow
        Get
            Return _Items
        End Get


    End Property
    ''' <summary>
    ''' The getter returns the last value set here, because RecuperarCuenta does not load activo.
    ''' The setter writes 1 or 0 into CUENTAS.activo at once.
    ''' </summary>
    Public Property Activo() As Boolean
        Get
            Return _Activo
        End Get

        Set(ByVal Value As Boolean)
            _Activo = Value
            Dim Campo As Integer


            If Value = True Then
                Campo = 1
            Else
                Campo = 0

            End If

            ' The field has already changed before the UPDATE runs, so it keeps the new value even
            ' when no row matches.
            UpdateCampo("activo", Campo)

        End Set
    End Property

    ''' <summary>
    ''' ByRef returns nothing to the caller here; the id is only passed on to RecuperarCuenta.
    ''' </summary>
    Public Sub New(ByRef CodigoDeCuenta As Int64)

        RecuperarCuenta(CodigoDeCuenta)

    End Sub
    ''' <summary>
    ''' Leaves _Id_cuenta at 0 and _Items at Nothing. CrearNuevaCuenta can still be used on such an
    ''' instance because it reads no cached state.
    ''' </summary>
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Returns True only when exactly one row matches. Otherwise it resets _Id_cuenta to 0 and
    ''' _Items to Nothing, while name, text and email keep any earlier values.
    ''' </summary>
    Public Function RecuperarCuenta(ByRef CodigoDeCuenta As Int64) As Boolean
        Dim Connection As New OleDbConnection(pCadenaConexion)

        Dim CmdSql As String

        CmdSql = "SELECT * FROM CUENTAS WHERE Id_cuenta=" & CodigoDeCuenta & ";"
        Dim Adp As OleDbDataAdapter = New OleDbDataAdapter(CmdSql, Connection)
        Dim Tabla As DataTable = New DataTable()

        Adp.Fill(Tabla)

        Connection.Close()

        If Tabla.Rows.Count = 1 Then
            _Id_cuenta = CType(Tabla.Rows(0)("Id_cuenta"), Int64)
            _Nombre = CType(Tabla.Rows(0)("nombre1"), String)

            _Items = Tabla.Rows(0)

            ' Prefixing with "" turns a DBNull column into an empty string.
            _TextoDinA4 = "" & Tabla.Rows(0)("TextoDinA4")
            _eMail = "" & Tabla.Rows(0)("email")
            If IsDBNull(Tabla.Rows(0)("tipoPVP")) Then
                _TipoPVP = 0
            Else
                ' The column value is narrowed implicitly to Int16.
                _TipoPVP = Tabla.Rows(0)("tipoPVP")
            End If
            Return True
        Else
            _Id_cuenta = 0
            _Items = Nothing

            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds label lines from the cached row and returns Nothing when no account is loaded.
    ''' OcultarStr is lowercased and searched for each field name, so a value such as "nif,email"
    ''' hides those two fields. nombre1 is always the first line.
    ''' </summary>
    Public Function DevolverListaCliPro(ByVal OcultarStr As String) As Collections.Generic.List(Of String)
        If IsNothing(_Items) Then Return Nothing

        Dim Campo As String = ""
        Dim LIstaComposicion As New Collections.Generic.List(Of String)
        Dim NumeroCampos As Int32 = 0
        Dim TituloLista As String
        Dim Campo2 As String


        OcultarStr = OcultarStr.ToLower()

        ' Titulo 1
        Campo = "nombre1"
        ' NumeroCampos counts the name lines, and that count decides below whether the NIF shares
        ' a line with the phone.
        NumeroCampos += 1
        LIstaComposicion.Add(CType(_Items(Campo), String))
        'Titulo 2
        Campo = "nombre2"
        If InStr(OcultarStr, Campo) = 0 Then
            If "" & _Items(Campo) <> "" Then
                NumeroCampos += 1
                LIstaComposicion.Add(CType(_Items(Campo), String))
            End If
        End If
        'Titulo 3
        Campo = "nombre3"
        If InStr(OcultarStr, Campo) = 0 Then
            If "" & _Items(Campo) <> "" Then
                NumeroCampos += 1
                LIstaComposicion.Add(CType(_Items(Campo), String))
            End If
        End If

        'NIF
        Campo = "nif"
        Dim NifPuesto As Boolean = False
        If InStr(OcultarStr, Campo) = 0 Then
            If "" & _Items(Campo) <> "" Then
                If _Items(Campo) <> "0" Then
                    'Concatenar  NIF y telefono.si hay titulo dos
                    If NumeroCampos > 1 Then
                        ' With two or more name lines, the NIF goes on one line together with the
                        ' phone and fax, as "NIF  Tfn: phone Fax: fax". NifPuesto then keeps the
                        ' phone from being added again below.
                        TituloLista = _Items(Campo) & "  "
                        'telefono
                        Campo = "telefono"
                        If InStr(OcultarStr, Campo) = 0 Then
                            ' A phone equal to "0", or of 8 characters or fewer, is left out, and
                            ' so is the fax with it.
                            If "" & _Items(Campo) <> "0" Then
                                If ("" & _Items(Campo)).ToString.Length > 8 Then
                                    'Fax
                                    Campo2 = "fax"
                                    If "" & _Items(Campo2) <> "" Then
                                        Campo2 = "Fax: " & _Items(Campo2)
                                    Else
                                        Campo2 = ""
                                    End If
                                    TituloLista = TituloLista & "Tfn: " & _Items(Campo) & " " & Campo2
                                End If
                            End If
                        End If
                        LIstaComposicion.Add(TituloLista)
                        NifPuesto = True
                    Else
                        ' Campo is still "nif" here, so when there is only nombre1 the NIF stands
                        ' alone and the phone gets its own line later.
                        LIstaComposicion.Add(CType(_Items(Campo), String))
                    End If
                End If
            End If
        End If

        'Direccion
        Campo = "direccion"
        If InStr(OcultarStr, Campo) = 0 Then
            If "" & _Items(Campo) <> "" Then
                LIstaComposicion.Add(CType(_Items(Campo), String))

            End If
        End If

        'Localidad
        Campo = "localidad"
        If InStr(OcultarStr, Campo) = 0 Then
            If "" & _Items(Campo) <> "" Then
                LIstaComposicion.Add(CType(_Items(Campo), String))
            End If
        End If
        'Provincia
        Campo = "provincia"
        If InStr(OcultarStr, Campo) = 0 Then
            If "" & _Items(Campo) <> "" Then
                ' The postal code is written in front of the province, only when the province is
                ' non-empty, and it cannot be hidden separately.
                LIstaComposicion.Add("" & _Items("cPostal") & " " & _Items(Campo))
            End If
        End If

        ' The phone is added here only when it was not already merged with the NIF.
        If Not NifPuesto Then
            'telefono
            Campo = "telefono"
            If InStr(OcultarStr, Campo) = 0 Then
                If "" & _Items(Campo) <> "0" Then
                    If ("" & _Items(Campo)).ToString.Length > 8 Then
                        'Fax
                        Campo2 = "fax"
                        If "" & _Items(Campo2) <> "" Then
                            Campo2 = "Fax: " & _Items(Campo2)
                        Else
                            Campo2 = ""
                        End If
                        LIstaComposicion.Add("Tfn: " & _Items(Campo) & "   " & Campo2)
                    End If
                End If
            End If
        End If
        'eMail
        Campo = "email"
        If InStr(OcultarStr, Campo) = 0 Then
            If "" & _Items(Campo) <> "" Then
                ' An email of "0" counts as absent, as the NIF check does.
                If _Items(Campo) <> "0" Then
                    LIstaComposicion.Add(CType(_Items(Campo), String))
                End If
            End If

        End If


        Return LIstaComposicion
    End Function

    ''' <summary>
    ''' Sets one CUENTAS column for the cached account, with the value placed straight into the SQL
    ''' text, so Activo passes 1 or 0. Returns False when no row was updated, for example when
    ''' _Id_cuenta is 0.
    ''' </summary>
    Private Function UpdateCampo(ByVal campo As String, ByVal valor As String) As Boolean
        Dim Connection As OleDbConnection
        Dim Command As OleDbCommand
        Dim Retorno As Long
        Connection = New OleDbConnection(ModuleBas.pCadenaConexion)

        Command = New OleDbCommand()
        Command.Connection = Connection

        Command.CommandText = "UPDATE CUENTAS SET " & campo & "=" & valor & " WHERE Id_cuenta=" & _Id_cuenta
        Connection.Open()

        Retorno = Command.ExecuteNonQuery()

        Connection.Close()
        If Retorno = 0 Then
            Return False
        Else
            Return True
        End If

    End Function


    ''' <summary>
    ''' Returns the id of a matching account, or inserts a new one and returns its id. When Val(cp)
    ''' is positive the match is on cp alone; otherwise tipo, nombre1 and nif must all match. For
    ''' example, a cp of "" or "0" gives Val 0, which selects the three-field search.
    ''' </summary>
    Public Function CrearNuevaCuenta(ByVal tipoCP As String, ByVal Nombre As String, ByVal NiF As String, ByVal Telefono As String, ByVal Direccion As String, ByVal Localidad As String, ByVal Cpostal As String, ByVal Provincia As String, ByVal cp As String) As Long
        Dim Connection As OleDbConnection
        Dim Command As OleDbCommand
        Dim Rs As OleDbDataReader
        Dim Resultado As UShort

        Dim qSel As String
        Dim Cliente As Long
        Dim Proveedor As Long

        If Val(cp) > 0 Then
            qSel = "SELECT * FROM CUENTAS WHERE cp=?"
        Else
            qSel = "SELECT * FROM CUENTAS WHERE tipo=? AND nombre1=? AND nif=?"
        End If

        Connection = New OleDbConnection(pCadenaConexion)
        Command = New OleDbCommand

        Command.Connection = Connection
        Command.CommandText = qSel
        If Val(cp) > 0 Then
            Command.Parameters.AddWithValue("cp", Val(cp))
        Else
            Command.Parameters.AddWithValue("tipo", If(tipoCP, ""))
            Command.Parameters.AddWithValue("nombre1", If(Nombre, ""))
            Command.Parameters.AddWithValue("nif", If(NiF, ""))
        End If
        Connection.Open()
        Rs = Command.ExecuteReader()
        ' The first matching account is returned, and nothing is inserted or updated.
        If Rs.HasRows Then
            Rs.Read()
            Cliente = Rs("id_cuenta")
            Rs.Close()
            Connection.Close()

            Return Cliente

        End If
        Connection.Close()

        ' The date is a #...# literal written month first with the invariant culture, and activo
        ' is fixed at 1. The parameters below follow the order of the ? markers.
        qSel = "INSERT INTO CUENTAS (nif,nombre1,tipo,fecha,activo,telefono,direccion,localidad,cPostal,provincia,cp) VALUES (?,?,?,#" & Now.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#,1,?,?,?,?,?,?) "


        Command.CommandText = qSel
        ' The search parameters must be cleared, because OLE DB binds the insert values by
        ' position.
        Command.Parameters.Clear()
        Command.Parameters.AddWithValue("nif", If(NiF, ""))
        Command.Parameters.AddWithValue("nombre1", If(Nombre, ""))
        Command.Parameters.AddWithValue("tipo", If(tipoCP, ""))
        Command.Parameters.AddWithValue("telefono", If(Telefono, ""))
        Command.Parameters.AddWithValue("direccion", If(Direccion, ""))
        Command.Parameters.AddWithValue("localidad", If(Localidad, ""))
        Command.Parameters.AddWithValue("cPostal", If(Cpostal, ""))
        Command.Parameters.AddWithValue("provincia", If(Provincia, ""))
        Command.Parameters.AddWithValue("cp", Val(cp))
        Connection.Open()

        Resultado = Command.ExecuteNonQuery()
        ' The new id is read on the same connection, so an older account with the same tipo,
        ' nombre1 and nif is not taken for it.
        qSel = "SELECT @@IDENTITY AS id_cuenta"

        Command.CommandText = qSel
        Command.Parameters.Clear()
        Rs = Command.ExecuteReader
        If Rs.HasRows Then
            Rs.Read()
            Proveedor = Rs("id_cuenta")
            Rs.Close()
            Connection.Close()
            Return Proveedor
        Else
            Rs.Close()
            Connection.Close()
            ' A return value of 0 means the new id could not be read.
            Return 0
        End If
    End Function

End Class
