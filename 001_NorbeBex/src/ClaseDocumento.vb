' Keeps one commercial document in memory and in the database: a header row in DOCUMENTOS and its
' lines in DOCUMENTOS_LINEAS. The document types are albarán, presupuesto, factura, servicio
' técnico, compra, gasto and pedido. The constructor either starts a blank document or loads one
' through RecuperarDocumento. SalvarDocumento validates the document, creates the header on first
' save through GuardarNuevoDocumento, then writes header and lines in one transaction and
' recomputes the totals from the stored lines. Clonar, AnularDocumento and the line writers keep
' ARTICULOS stock and articulos_movimientos in step through _modificaAlmacen and _InsertArt_Mov,
' passing along the caller's command so every change joins the caller's transaction. Document and
' invoice numbers come from the CONTADORES table via _GeneraNumero, which reuses numbers that
' _DevolverNumero put back before it increments the main counter.
Imports System.Data.OleDb

Public Class ClaseDocumento


    Dim _Fecha As Date
    Private _Id_documento As Int64
    Dim _NumDoc As String
    Dim _NumD As Int64
    Dim _TipoDcorto As String
    Dim _AñoD As String
    ''' <summary>
    ''' Separate invoice number kept in documentos.factura; both "" and "0" mean no invoice number
    ''' has been assigned yet.
    ''' </summary>
    Dim _Factura As String = ""
    Dim _NombreExtra As String = ""
    Dim _TextoDerecha As String = ""
    Dim _Importe As Single
    Dim _Igic As Single
    Dim _PC, _Pendiente As Single
    ''' <summary>
    ''' Written as the Anulado column by Clonar and SalvarDocumento; nothing in this class sets it,
    ''' so it keeps its default of 0.
    ''' </summary>
    Dim _Anulado As Integer
    Dim _Observaciones As String
    Dim _concepto As String
    Private _Impresora As Integer
    ''' <summary>
    ''' Filled by the identical recalculation loops in RecuperarDocumento and SalvarDocumento.
    ''' _TotalSinIgic is the gross amount before discount, and _TotaPC only accumulates for the
    ''' purchase-side types C, G and E.
    ''' </summary>
    Dim _TotalConIgic, _TotalSinIgic, _TotalIgic, _TotalDto, _TotaPC As Single
    ''' <summary>
    ''' Held as a string but concatenated unquoted into SQL and compared with 0 and 1 in
    ''' _VerificarDocumento, so it must carry a numeric account id.
    ''' </summary>
    Private _Id_Cuenta As String
    ''' <summary>
    ''' "C" for types A, P, F and T, "P" for types C, G and E. Clonar and InsertLineaDocumento use
    ''' it to choose between the PVP and PC price columns.
    ''' </summary>
    Dim _TipoCuenta As String
    Dim _Id_Operario As UInt16
    Dim _Id_Maquina As UInt16
    ''' <summary>
    ''' When loaded by RecuperarDocumento this has exactly the documentos_lineas columns.
    ''' SalvarDocumento and the line writers also read Borrada, Id_linea (-1 for a new line),
    ''' codArt, precio, preciotag and importetag, so a table assigned through lineas must carry
    ''' those columns.
    ''' </summary>
    Dim _Lineas As DataTable
    Dim _NombreOperario As String = ""
    ''' <summary>
    ''' Taxable base per IGIC rate, index-aligned with IGICsTanto; IGICs holds the matching tax
    ''' amounts.
    ''' </summary>
    Public BIs() As Single
    ''' <summary>
    ''' Tax amount per rate, at the same index as the rate in IGICsTanto and the base in BIs.
    ''' </summary>
    Public IGICs() As Single
    ''' <summary>
    ''' Distinct IGIC rates seen in the lines. Each recalculation resets the array to a single slot
    ''' holding 0, so index 0 is always the 0% bucket even when no line uses that rate.
    ''' </summary>
    Public IGICsTanto() As Single
    ''' <summary>
    ''' Setters and the new-document constructor paths raise this flag, and only
    ''' GuardarNuevoDocumento clears it. RecuperarDocumento assigns through the Id_Operario setter,
    ''' so a freshly loaded document also ends with True.
    ''' </summary>
    Public HayCambios As Boolean
    ''' <summary>
    ''' When True, SalvarDocumento writes only the header and leaves the lines alone, and
    ''' _VerificarDocumento does not stop on an exception while reading the lines.
    ''' </summary>
    Public ModoManual As Boolean
    Public AlbaranSinPrecios As Boolean = False

    ''' <summary>
    ''' Print counter, raised by IncrementaNumeroImpresiones; Clonar starts the copy at 0.
    ''' </summary>
    Public ReadOnly Property Impresora()
        Get
            Return _Impresora
        End Get
    End Property
    Public ReadOnly Property Id_Documento() As Int64
        Get
            Return _Id_documento
        End Get
    End Property

    Public Property NombreExtra()
        Get
            Return _NombreExtra
        End Get
        Set(ByVal value)
            ' Accepts DBNull straight from a data row and stores it as an empty string.
            If IsDBNull(value) Then
                _NombreExtra = ""
            Else
                _NombreExtra = value
            End If
            HayCambios = True
        End Set
    End Property

    Public Property TextoDerecha()
        Get
            Return _TextoDerecha
        End Get
        Set(ByVal value)
            _TextoDerecha = value
            HayCambios = True
        End Set
    End Property


    Public ReadOnly Property Factura()
        Get
            Return _Factura
        End Get
    End Property


    ''' <summary>
    ''' Idempotent once a number exists. Otherwise it only works for a document that already has a
    ''' NumDoc: a Nothing string compares equal to "" in VB, so an unsaved document returns "". The
    ''' number is drawn from the NumFacO counter through the non-transactional _GeneraNumero
    ''' ("00042/yy" style) and written to documentos.factura by Id_documento.
    ''' </summary>
    Public Function GenerarNumeroDeFactura() As String
        If _Factura <> "" And _Factura <> "0" Then Return _Factura
        If _NumDoc <> "" Then
            _Factura = _GeneraNumero("", False)
            _SalvarNumeroFactura(_Factura)
            Return _Factura
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Puts the invoice number back in the counter pool for reuse. The local and stored values are
    ''' cleared only when _DevolverNumero accepts it; it refuses a number from a year other than the
    ''' current one.
    ''' </summary>
    Public Sub DevolverNumeroDeFactura()
        If _Factura <> "" And _Factura <> "0" Then
            If _DevolverNumero("NUMFACO", _Factura) = True Then
                _SalvarNumeroFactura("")
                _Factura = ""
            End If
        End If

    End Sub


    Public ReadOnly Property AñoD() As String
        Get
            Return _AñoD
        End Get
    End Property

    Public ReadOnly Property NumD() As Int64
        Get
            Return _NumD
        End Get
    End Property

    Public Property TipoDocCorto() As String
        Get
            Return _TipoDcorto
        End Get
        Set(ByVal value As String)
            _TipoDcorto = value
            HayCambios = True
        End Set
    End Property
    ''' <summary>
    ''' Creates a new document of TipoDestino from this one: header totals, every line, and a
    ''' two-way link in documentos_asociados, all in one transaction. It can also move stock. It
    ''' returns the new number, "" when no source type is set, or "0" (the integer 0 converted to
    ''' String) after a rollback.
    ''' </summary>
    Public Function Clonar(ByVal TipoDestino As String, ByVal ActualizarAlmacen As Boolean) As String
        Dim a As Single

        If IsNothing(_TipoDcorto) = True Then
            Beep()
            MsgBox("No se ha seleccionado el documento origen", MsgBoxStyle.Critical)
            Return ""
        End If
        ' Upper-casing lets callers pass "f" or "a". The comparisons below and the counter field
        ' chosen in _GeneraNumero both use upper-case letters.
        TipoDestino = TipoDestino.ToUpper

        Dim ConcargarNumeroNombreExtra As String
        ' If the extra name is just the first line's description, the copy gets a blank name
        ' instead of repeating it.
        If _Lineas IsNot Nothing AndAlso _Lineas.Rows.Count > 0 AndAlso _NombreExtra = _Lineas.Rows(0)("descripcion") Then
            ConcargarNumeroNombreExtra = ""
        Else
            ConcargarNumeroNombreExtra = _NombreExtra
        End If

        ' The new number is drawn on this same transaction, so a rollback below also undoes the
        ' counter change in CONTADORES.
        Dim base As New OleDbConnection(pCadenaConexion)
        Dim dr As OleDbDataReader
        Dim IdNuevoDocumento
        Dim NumDocDestino As String
        base.Open()
        Dim T As OleDbTransaction = base.BeginTransaction
        Try
            Dim cmd2 As New OleDbCommand
            cmd2.Connection = base
            cmd2.Transaction = T

            If (_TipoDcorto = TipoDestino) Then
                NumDocDestino = _GeneraNumero(_TipoDcorto, True, T, base, cmd2)
            Else
                NumDocDestino = _GeneraNumero(TipoDestino, True, T, base, cmd2)
            End If
            ' AñoD and NumD are cut from the generated number. For a counter of 123 the number is
            ' the type letter, the two-digit year and "000123", so Mid(…, 2, 2) gives the year and
            ' CLng(Mid(…, 4)) gives 123. Fecha is the moment of cloning, not the source date.
            cmd2.CommandText = "INSERT INTO DOCUMENTOS(NumDoc,Nombre,TipoD,AñoD,NumD,Anulado,fecha,importe,igic,descuento,pc,id_maquina,Id_cuenta,impresora,Id_Operario) " & _
                                            "VALUES('" & NumDocDestino & "','" & Replace(ConcargarNumeroNombreExtra, "'", "''") & "','" & TipoDestino & "','" & Mid(NumDocDestino, 2, 2) & "', " & CLng(Mid(NumDocDestino, 4)) & _
                                             ", " & _Anulado & _
                                            ",'" & Now.ToString & "', " & _
                                            _TotalConIgic.ToString.Replace(",", ".") & ", " & _
                                            _TotalIgic.ToString.Replace(",", ".") & ", " & _
                                            _TotalDto.ToString.Replace(",", ".") & ", " & _
                                            _TotaPC.ToString.Replace(",", ".") & ", " & _
                                            _Id_Maquina & ", " & _Id_Cuenta & ", 0, " & _Id_Operario & ");"
            cmd2.ExecuteNonQuery()
            ' The new Id_documento is read back by its number, so document numbers must be unique
            ' in the table.
            cmd2.CommandText = "SELECT Id_documento FROM documentos WHERE numDoc='" & NumDocDestino & "'"
            IdNuevoDocumento = cmd2.ExecuteScalar

            ' Turning an albarán into a factura first adds a zero-priced text line "SEGUN NUESTRO
            ' ALBARAN: <number>" with article id 0, so it comes before the copied lines.
            If (TipoDestino = "F") Then
                If (_TipoDcorto = "A") Then
                    cmd2.CommandText = "INSERT INTO DOCUMENTOS_LINEAS  (Id_Documento,Id_Articulo,CodArticulo,Descripcion,DETALLES,cantidad,PVP,descuento,igic,importe) " & _
                                                              "VALUES(" & IdNuevoDocumento & "," & " " & "0" & "," & "'" & "" & "'," & "'" & "SEGUN NUESTRO ALBARAN: " & _NumDoc & "'," _
                                                              & "'" & "" & "'," & "" & "0" & "," & "" & "0" & "," & "" & "0" & "," & "" & "0" & "," & "" & "0" & ")"
                    cmd2.ExecuteNonQuery()
                End If

            End If


            ' The source's account type picks the price column: "C" copies pvp into PVP, "P"
            ' copies PC into PC. The same price is kept in a for the stock update below.
            For Each Linea As DataRow In _Lineas.Rows
                Select Case TipoCuenta
                    Case "C"
                        cmd2.CommandText = "INSERT INTO DOCUMENTOS_LINEAS  (Id_Documento,Id_Articulo,CodArticulo,Descripcion,DETALLES,cantidad,PVP,descuento,igic,importe) " & _
                                                                      "VALUES(" & IdNuevoDocumento & "," & " " & Linea("id_articulo") & "," & "'" & Replace("" & Linea("CodArticulo"), "'", "''") & "'," _
                                                                      & "'" & Replace("" & Linea("descripcion"), "'", "''") & "'," & "'" & Replace("" & Linea("detalles"), "'", "''") & "'," & "" & Linea("cantidad") & "," & "" & Linea("pvp").ToString.Replace(",", ".") & "," & "" & Linea("descuento").ToString.Replace(",", ".") & "," & "" & Linea("igic").ToString.Replace(",", ".") & "," & "" & Linea("importe").ToString.Replace(",", ".") & ")"

                        a = Linea("pvp")
                    Case "P"
                        cmd2.CommandText = "INSERT INTO DOCUMENTOS_LINEAS  (Id_Documento,Id_Articulo,CodArticulo,Descripcion,DETALLES,cantidad,PC,descuento,igic,importe) " & _
                                                                      "VALUES(" & IdNuevoDocumento & "," & " " & Linea("id_articulo") & "," & "'" & Replace("" & Linea("CodArticulo"), "'", "''") & "'," _
                                                                      & "'" & Replace("" & Linea("descripcion"), "'", "''") & "'," & "'" & Replace("" & Linea("detalles"), "'", "''") & "'," & "" & Linea("cantidad") & "," & "" & Linea("PC").ToString.Replace(",", ".") & "," & "" & Linea("descuento").ToString.Replace(",", ".") & "," & "" & Linea("igic").ToString.Replace(",", ".") & "," & "" & Linea("importe").ToString.Replace(",", ".") & ")"

                        a = Linea("PC")
                End Select
                cmd2.ExecuteNonQuery()
                ' Only F and A destinations take stock out (TipoES 1), and only C puts it in
                ' (TipoES 0). P, E, G and T copies never touch ARTICULOS.
                If ActualizarAlmacen = True Then
                    Select Case TipoDestino
                        Case "F", "A"
                            _modificaAlmacen(Linea("CodArticulo"), Linea("cantidad"), "-", a, T, base, cmd2)
                            _InsertArt_Mov(Linea("Id_articulo"), Linea("cantidad"), a, 1, T, base, cmd2)
                        Case "C"
                            _modificaAlmacen(Linea("CodArticulo"), Linea("cantidad"), "+", a, T, base, cmd2)
                            _InsertArt_Mov(Linea("Id_articulo"), Linea("cantidad"), a, 0, T, base, cmd2)
                    End Select
                End If

            Next
            ' Two rows are written, one in each direction. This way DocumentosAociados, which
            ' filters on NumDoc, finds the link from either document.
            cmd2.CommandText = "INSERT INTO documentos_asociados (NumDoc,NumDocAsociado) VALUES('" & _NumDoc & "','" & NumDocDestino & "');"
            cmd2.ExecuteNonQuery()
            ' The column list is swapped, not the values, so this row stores NumDoc = new number
            ' and NumDocAsociado = source.
            cmd2.CommandText = "INSERT INTO documentos_asociados (NumDocAsociado,NumDoc) VALUES('" & _NumDoc & "','" & NumDocDestino & "');"
            cmd2.ExecuteNonQuery()
            T.Commit()
            base.Close()
            ' Runs after Commit because the new ClaseDocumento reloads the factura from the
            ' database through its constructor. Before the commit, the rows would not be visible
            ' on its separate connection.
            If (TipoDestino = "F") Then
                If (pConfiguracion.VerticalClave("POR DEFECTO DOCUMENTO CON NUMERO DE FACTURA", "0") = "1") Then
                    Dim d As New ClaseDocumento(NumDocDestino)
                    d.GenerarNumeroDeFactura()
                End If
            End If
            Return NumDocDestino

        Catch ex As Exception
            T.Rollback()
            base.Close()
            MsgBox("No se ha podido realizar la operación. Inténtalo mas tarde", MsgBoxStyle.Critical)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing, not an empty array, when the document has no associations. Each link found
    ''' grows the array by one element with ReDim Preserve.
    ''' </summary>
    Public ReadOnly Property DocumentosAociados() As String()
        Get

            Dim n As Integer

            Dim baseD As New OleDbConnection(pCadenaConexion)
            Dim cmd3 As New OleDb.OleDbCommand
            cmd3.CommandText = "SELECT * FROM documentos_asociados WHERE numDoc='" & _NumDoc & "'"
            cmd3.Connection = baseD
            baseD.Open()
            Dim drc As OleDbDataReader = cmd3.ExecuteReader
            Dim Array() As String = Nothing
            n = 0

            While drc.Read
                ReDim Preserve Array(n)
                Array(n) = drc("NumDocAsociado")
                n = n + 1
            End While
            baseD.Close()
            Return Array
        End Get

    End Property

    ''' <summary>
    ''' Late-bound comparison on a numdoc member, so any object exposing NumDoc with the same value
    ''' counts as equal. Nothing, or an object without that member, throws inside the Try and yields
    ''' False.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Try
            If obj.numdoc = _NumDoc Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Deletes both directional rows written by AsociarDocumento or Clonar. It reports True whether
    ''' or not any row existed.
    ''' </summary>
    Public Function EliminarAsociacionDocumento(ByVal NumDocAelimiar As String) As Boolean
        Dim baseD As New OleDbConnection(pCadenaConexion)
        Dim cmd3 As New OleDb.OleDbCommand
        cmd3.Connection = baseD
        cmd3.CommandText = "DELETE  FROM  documentos_asociados WHERE numDoc='" & _NumDoc & "' AND numDocAsociado='" & Replace(NumDocAelimiar, "'", "''") & "'"
        baseD.Open()
        cmd3.ExecuteNonQuery()

        cmd3.CommandText = "DELETE  FROM  documentos_asociados WHERE numDoc='" & Replace(NumDocAelimiar, "'", "''") & "' AND numDocAsociado='" & _NumDoc & "'"
        cmd3.ExecuteNonQuery()
        baseD.Close()
        Return True

    End Function

    ''' <summary>
    ''' Writes the same two directional rows as Clonar. Nothing here checks whether the pair is
    ''' already stored.
    ''' </summary>
    Public Function AsociarDocumento(ByVal NumDocAasociar As String) As Boolean
        Dim baseD As New OleDbConnection(pCadenaConexion)
        Dim cmd3 As New OleDb.OleDbCommand
        cmd3.Connection = baseD
        cmd3.CommandText = "INSERT INTO documentos_asociados (NumDoc,NumDocAsociado) VALUES('" & _NumDoc & "','" & Replace(NumDocAasociar, "'", "''") & "');"
        baseD.Open()
        cmd3.ExecuteNonQuery()
        cmd3.CommandText = "INSERT INTO documentos_asociados (NumDocAsociado,NumDoc) VALUES('" & _NumDoc & "','" & Replace(NumDocAasociar, "'", "''") & "');"
        cmd3.ExecuteNonQuery()
        baseD.Close()
        Return True
    End Function

    Public Property concepto() As String
        Get
            Return _concepto
        End Get
        Set(ByVal value As String)
            _concepto = value
            HayCambios = True
        End Set
    End Property

    Public Property Observaciones() As String
        Get
            Return _Observaciones

        End Get
        Set(ByVal value As String)
            _Observaciones = value
            HayCambios = True
        End Set
    End Property

    ''' <summary>
    ''' Returns the part of Observaciones before the first "~~~#~~~~" marker, or the whole text when
    ''' the marker is absent.
    ''' </summary>
    Public ReadOnly Property NotasPublicas() As String
        Get
            Dim Array
            Array = Split(_Observaciones, "~~~#~~~~")
            Return Array(0)
        End Get
    End Property

    Public Property TipoCuenta() As String
        Get
            Return _TipoCuenta
        End Get
        Set(ByVal value As String)
            _TipoCuenta = value
            HayCambios = True
        End Set
    End Property

    Public ReadOnly Property TotalConIgic()
        Get
            Return _TotalConIgic
        End Get
    End Property

    Public ReadOnly Property TotalSinIgic()
        Get
            Return _TotalSinIgic
        End Get
    End Property
    Public ReadOnly Property TotalIgic()
        Get
            Return _TotalIgic
        End Get
    End Property

    Public ReadOnly Property TotalDto()
        Get
            Return _TotalDto
        End Get
    End Property
    Public ReadOnly Property NumDoc() As String
        Get
            Return _NumDoc
        End Get
    End Property
    ''' <summary>
    ''' The returned names are the enum member names, so the technical-service type comes back as
    ''' "Servicio_Tecnico" with its underscore. Any other letter gives "-".
    ''' </summary>
    Public ReadOnly Property TipoDocLargo() As String
        Get
            Select Case _TipoDcorto
                Case "A"
                    Return TiposDocumentos.Albaran.ToString
                Case "P"
                    Return TiposDocumentos.Presupuesto.ToString
                Case "F"
                    Return TiposDocumentos.Factura.ToString
                Case "T"
                    Return TiposDocumentos.Servicio_Tecnico.ToString
                Case "C"
                    Return TiposDocumentos.Compra.ToString
                Case "G"
                    Return TiposDocumentos.Gasto.ToString
                Case "E"
                    Return TiposDocumentos.Pedido.ToString
                Case Else
                    Return "-"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Colours come from global settings per type letter; an unknown or unset type shows gray.
    ''' </summary>
    Public ReadOnly Property ColorDocumento() As Color

        Get
            Select Case _TipoDcorto
                Case "A"
                    Return pCOLOR_ALBARAN
                Case "P"
                    Return pCOLOR_PRESUPUESTO
                Case "F"
                    Return pCOLOR_FACTURA
                Case "C"
                    Return pCOLOR_COMPRA
                Case "G"
                    Return pCOLOR_GASTO
                Case "E"
                    Return pCOLOR_PEDIDO
                Case "T"
                    Return pCOLOR_ST
                Case Else
                    Return Color.Gray
            End Select

        End Get
    End Property
    ''' <summary>
    ''' Used only for display names through ToString in TipoDocLargo; the stored type is always the
    ''' one-letter code.
    ''' </summary>
    Public Enum TiposDocumentos
        Albaran
        Presupuesto
        Factura
        Servicio_Tecnico
        Compra
        Pedido
        Gasto
    End Enum
    ''' <summary>
    ''' The setter goes through the value's current-culture string form before it is stored back in
    ''' a Date, so fractions of a second are dropped.
    ''' </summary>
    Public Property Fecha() As DateTime
        Get
            Return _Fecha
        End Get
        Set(ByVal value As DateTime)
            _Fecha = value.ToString
            HayCambios = True
        End Set
    End Property

    ''' <summary>
    ''' Converts between the Int64 exposed here and the string field. The value is written unquoted
    ''' into SQL on save.
    ''' </summary>
    Public Property CodigoDeLaCuenta() As Int64
        Get
            Return _Id_Cuenta
        End Get
        Set(ByVal value As Int64)
            _Id_Cuenta = value
            HayCambios = True
        End Set
    End Property
    ''' <summary>
    ''' Any non-numeric value becomes operator 0. A numeric value must fit UInt16 (0 to 65535) or
    ''' the assignment throws. Setting it also looks up the operator's name.
    ''' </summary>
    Public Property Id_Operario() As String
        Get
            Return _Id_Operario
        End Get
        Set(ByVal value As String)
            Dim cmd As OleDbCommand
            Dim cn As OleDbConnection
            If IsNumeric(value) Then
                _Id_Operario = CSng(value)
            Else
                _Id_Operario = 0

            End If
            cn = New OleDbConnection(pCadenaConexion)
            cmd = New OleDbCommand
            ' When no OPERARIOS row matches, _NombreOperario keeps whatever name it held before.
            cmd.CommandText = "SELECT * FROM OPERARIOS WHERE Id_Operario=" & _Id_Operario & ";"
            cmd.Connection = cn
            cn.Open()
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows = True Then
                dr.Read()
                _NombreOperario = "" & dr.Item("nombre")
            End If
            dr.Close()
            cn.Close()
            HayCambios = True
        End Set
    End Property

    Public ReadOnly Property NombreOperario() As String
        Get
            Return _NombreOperario
        End Get
    End Property

    Public Property lineas() As DataTable
        Get
            Return _Lineas

        End Get

        Set(ByVal value As DataTable)

            _Lineas = value

        End Set

    End Property

    ''' <summary>
    ''' Length selects the mode. "" gives a blank document dated now. A single letter gives a new
    ''' unsaved document of that type, with the machine id from configuration and the account type
    ''' implied by the letter. Anything longer is treated as a document number and loaded.
    ''' </summary>
    Public Sub New(ByVal NumeroDeDocumento As String)
        HayCambios = False
        ModoManual = False
        Select Case Len(NumeroDeDocumento)
            Case 0
                _Fecha = Now.ToString
                HayCambios = True
            Case 1
                _TipoDcorto = NumeroDeDocumento
                _Fecha = Now.ToString
                _Id_Maquina = pConfiguracion.Horizontal("id_maquina")
                HayCambios = True
                ' A letter outside these two lists leaves _TipoCuenta as Nothing.
                Select Case _TipoDcorto
                    Case "A", "P", "F", "T"
                        _TipoCuenta = "C"
                    Case "C", "G", "E"
                        _TipoCuenta = "P"
                End Select
            Case Else

                RecuperarDocumento(NumeroDeDocumento)
        End Select
    End Sub


    ''' <summary>
    ''' Inserts the header row of a not-yet-saved document in its own transaction. It draws the next
    ''' number for the type, writes the header with the account, machine, operator and TextoDerecha,
    ''' and reads back the new Id_documento. It returns False, after logging, for an unknown type
    ''' letter, a blank number or any database error.
    ''' </summary>
    Public Function GuardarNuevoDocumento() As Boolean
        Dim T As OleDb.OleDbTransaction
        Dim cmd As OleDb.OleDbCommand
        Dim cnn As OleDb.OleDbConnection
        cnn = New OleDb.OleDbConnection(pCadenaConexion)
        cnn.Open()
        T = cnn.BeginTransaction()
        cmd = New OleDbCommand
        cmd.Connection = cnn

        cmd.Transaction = T


        Try
            ' Every known letter takes the same call. The Select exists so that an unknown letter
            ' is rolled back and logged instead of reaching the INSERT.
            Select Case _TipoDcorto
                Case "P"
                    _NumDoc = _GeneraNumero(_TipoDcorto, True, T, cnn, cmd)
                Case "A"
                    _NumDoc = _GeneraNumero(_TipoDcorto, True, T, cnn, cmd)
                Case "F"
                    _NumDoc = _GeneraNumero(_TipoDcorto, True, T, cnn, cmd)
                Case "C"
                    _NumDoc = _GeneraNumero(_TipoDcorto, True, T, cnn, cmd)
                Case "G"
                    _NumDoc = _GeneraNumero(_TipoDcorto, True, T, cnn, cmd)
                Case "E"
                    _NumDoc = _GeneraNumero(_TipoDcorto, True, T, cnn, cmd)
                Case "T"
                    _NumDoc = _GeneraNumero(_TipoDcorto, True, T, cnn, cmd)
                Case Else
                    T.Rollback()
                    cnn.Close()
                    SalvarError("No definido letra Doc:" & _TipoDcorto & " en GuardarNuevoDocumento")
                    Return False
            End Select
            If _NumDoc = "" Then
                T.Rollback()
                cnn.Close()
                SalvarError("_NumDoc en blanco en GuardarNuevoDocumento")
                Return False
            End If
            ' Same split as in Clonar: characters 2 and 3 hold the year, and everything from
            ' character 4 is the counter as a number.
            _AñoD = Mid(_NumDoc, 2, 2)
            _NumD = Mid(_NumDoc, 4)
            ' Stores the date in its string round-trip form so that the value written below
            ' matches the field.
            _Fecha = Fecha.ToString

            cmd.CommandText = "INSERT INTO documentos (NumDoc,TipoD,AñoD,NumD,Anulado,fecha,nombre,id_cuenta,id_maquina,Id_Operario,textoDerecha)" & _
                                            " VALUES('" & _NumDoc & _
                                            "','" & _TipoDcorto & _
                                            "','" & _AñoD & _
                                            "'," & _NumD & ",0,'" & _Fecha & _
                                            "','" & Replace(_NombreExtra, "'", "''") & _
                                            "'," & _Id_Cuenta & "," & _Id_Maquina & "," & _Id_Operario & ",?);"
            ' TextoDerecha given before the first save (FrmEntregasAcuenta: "E.C."): SalvarDocumento re-reads a
            ' document whose lines went straight to the database, so it keeps what this writes.
            cmd.Parameters.AddWithValue("@textoDerecha", "" & _TextoDerecha)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The new id is looked up by number within the same transaction; SalvarDocumento's
            ' header and line writes then key on it.
            cmd.CommandText = "SELECT Id_documento FROM documentos WHERE numDoc='" & _NumDoc & "'"

            _Id_documento = cmd.ExecuteScalar
            HayCambios = False
            T.Commit()
            cnn.Close()

            Return True

        Catch ex As Exception
            T.Rollback()
            cnn.Close()
            SalvarError(ex.Message & " en GuardarNuevoDocumento")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes documentos.factura for this document's id. It returns False when no row matched,
    ''' which is the case for an unsaved document whose id is still 0.
    ''' </summary>
    Private Function _SalvarNumeroFactura(ByVal numfac As String) As Boolean
        Dim cm As New OleDbConnection(pCadenaConexion)
        Dim mdCommand As New OleDbCommand
        Dim rows As Int64
        mdCommand.CommandText = "UPDATE documentos SET factura='" & numfac & "' WHERE Id_documento=" & _Id_documento & ";"
        mdCommand.Connection = cm
        cm.Open()
        rows = mdCommand.ExecuteNonQuery()
        cm.Close()
        If rows = 0 Then Return False
        Return True

    End Function

    ''' <summary>
    ''' Gate run by SalvarDocumento. It checks that there are lines, a type, an operator, and a
    ''' customer for albaranes. It also replaces account 0 with the default account 1.
    ''' </summary>
    Private Function _VerificarDocumento() As Boolean
        ' Reloads from the database when no lines were ever assigned. For an unsaved document
        ' _NumDoc is Nothing, the reload finds no type letter and _Lineas stays Nothing. The Rows
        ' access below then throws, and the Catch decides by ModoManual.
        If IsNothing(_Lineas) = True Then RecuperarDocumento(_NumDoc)
        Try

            If _Lineas.Rows.Count = 0 Then
                MsgBox("El documento no tiene lineas.", MsgBoxStyle.Critical)
                Return False
            End If
        Catch ex As Exception
            If ModoManual = False Then
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                Return False
            End If
        End Try

        If "" & _TipoDcorto = "" Then
            MsgBox("Falta Definir tipo de documento.", MsgBoxStyle.Critical)
            Return False
        End If
        ' The concatenation yields the string "0" for no operator, and VB compares it numerically
        ' with 0.
        If "" & _Id_Operario = 0 Then
            MsgBox("Falta el operario que realiza el documento.", MsgBoxStyle.Critical)
            Return False
        End If

        ' An empty account (0) becomes account 1. So an albarán with no account set is refused by
        ' the check just below, just like one saved against account 1 directly.
        Select Case _Id_Cuenta
            Case 0
                _Id_Cuenta = 1
        End Select
        If _Id_Cuenta = 1 Then
            If _TipoDcorto = "A" Then
                MsgBox("En albaránes es necesario especificar un Cliente", MsgBoxStyle.Critical)
                Return False
            End If
        End If
        Return True
    End Function


    ''' <summary>
    ''' Full save. It validates, creates the header first if the document has no number yet, then in
    ''' one transaction updates the header and applies the line changes with their stock effects.
    ''' Finally it recomputes the totals and per-rate arrays from the lines stored in the database
    ''' and writes Importe, Descuento and Igic.
    ''' </summary>
    Public Function SalvarDocumento() As Boolean

        If _VerificarDocumento() = False Then Return False
        Dim cmd As OleDb.OleDbCommand
        Dim cnn As OleDb.OleDbConnection
        Dim T As OleDb.OleDbTransaction

        Dim PVPoPC As String = ""
        ' Sales types price lines from the pvp column, and purchase-side types from pc. Servicio
        ' técnico documents return True without writing anything.
        Select Case _TipoDcorto
            Case "P"
                PVPoPC = "pvp"
            Case "A"
                PVPoPC = "pvp"
            Case "F"
                PVPoPC = "pvp"
            Case "C"
                PVPoPC = "pc"
            Case "G"
                PVPoPC = "pc"
            Case "E"
                PVPoPC = "pc"
            Case "T"
                Return True
            Case Else
                SalvarDocumento = False
                MsgBox("No definido letra Doc")
                Return False
        End Select
        ' GuardarNuevoDocumento runs in its own transaction before the one below. If the later
        ' steps fail, the header row and its consumed number remain.
        If IsNothing(_NumDoc) Then
            If GuardarNuevoDocumento() = False Then
                MsgBox("fallo el nuevo doc")
                Return False
            End If

        End If
        cnn = New OleDbConnection(pCadenaConexion)
        cnn.Open()
        T = cnn.BeginTransaction
        cmd = New OleDbCommand
        ' The connection is assigned just before the first ExecuteNonQuery; the same command
        ' object is then shared with every line helper so they all run inside T.
        cmd.Transaction = T


        Try

            ' The header is rewritten from every in-memory field. A field still holding Nothing
            ' goes through Replace and is written as an empty string.
            cmd.CommandText = "UPDATE documentos SET Fecha='" & _Fecha & "',Id_cuenta=" & _Id_Cuenta & _
                                   ",nombre='" & Replace(_NombreExtra, "'", "''") & "',textoDerecha='" & Replace(_TextoDerecha, "'", "''") & _
                                   "',Observaciones='" & Replace(_Observaciones, "'", "''") & "',concepto='" & Replace(_concepto, "'", "''") & _
                                    "',Impresora=" & _Impresora & ",Id_Operario=" & _Id_Operario & _
                                    ",Anulado=" & _Anulado

            cmd.CommandText += " WHERE Id_documento=" & _Id_documento & ";"
            cmd.Connection = cnn
            cmd.ExecuteNonQuery()
            ' The Borrada column marks lines removed in the editor. Id_linea -1 marks lines that
            ' exist only in memory; any other value is the stored line id.
            If ModoManual = False Then
                For Each Linea As DataRow In _Lineas.Rows
                    ' Rows without an article id are neither inserted, updated nor deleted.
                    If IsDBNull(Linea("id_articulo")) = True Then Continue For
                    If "" & Linea("Borrada") <> "SI" Then
                        If (Linea("Id_linea") <> -1) Then
                            _UpdateLineaDocumento(Linea("Id_linea"), Linea, PVPoPC, T, cnn, cmd)
                        Else
                            _InsertLineaDocumento(Linea, PVPoPC, T, cnn, cmd)
                        End If
                    Else
                        ' A deleted line that was never stored needs no database work. A stored
                        ' one first has its stock effect reversed and is then removed.
                        If (Linea("Id_linea") <> -1) Then
                            Select Case TipoDocCorto
                                ' Reversal mirrors the original movement: sales types F and A put
                                ' the quantity back (TipoES 0), and purchases (C) take it out
                                ' (TipoES 1). Other types only delete the line.
                                Case "F", "A"
                                    _modificaAlmacen(Linea("codArt"), Linea("cantidad"), "+", Linea("precio"), T, cnn, cmd)
                                    _InsertArt_Mov(Linea("Id_articulo"), Linea("cantidad"), Linea("precio"), 0, T, cnn, cmd)
                                Case "C"
                                    _modificaAlmacen(Linea("codArt"), Linea("cantidad"), "-", Linea("precio"), T, cnn, cmd)
                                    _InsertArt_Mov(Linea("Id_articulo"), Linea("cantidad"), Linea("precio"), 1, T, cnn, cmd)
                            End Select
                            _DeleteLineaDocumento(Linea("Id_linea"), T, cnn, cmd)
                        End If
                    End If
                Next
            End If
            ' Reading back inside the same transaction means the totals include the inserts,
            ' updates and deletes just made, not the in-memory rows.
            cmd.CommandText = "SELECT * FROM documentos_lineas  WHERE Id_documento=" & _Id_documento & ";"
            Dim Ada As OleDbDataAdapter
            Dim dt As DataTable
            Dim tmpSingle As Single
            Ada = New OleDbDataAdapter(cmd)
            dt = New DataTable
            Ada.Fill(dt)
            _TotalConIgic = 0
            _TotalDto = 0
            _TotalIgic = 0
            _TotalSinIgic = 0
            _TotaPC = 0
            ' One slot at rate 0; see IGICsTanto.
            ReDim IGICsTanto(0)
            ReDim IGICs(0)
            ReDim BIs(0)
            For Each row As DataRow In dt.Rows
                Select Case _TipoDcorto
                    Case "F", "A", "P"
                        ' Example: cantidad 2, pvp 10, descuento 10, igic 7. The gross is 20 and
                        ' is added to _TotalSinIgic. The discount is 2 and the net is 18. Tax is
                        ' 18 × 7 / 100 = 1.26, so _TotalConIgic grows by 19.26.
                        tmpSingle = row("cantidad") * row("pvp")
                    Case "C", "G", "E"
                        tmpSingle = row("cantidad") * row("pc")
                        _TotaPC += row("cantidad") * row("pc")
                    Case Else
                        MsgBox("No definido FAPCGE")
                End Select
                _TotalSinIgic += tmpSingle
                Dim dto As Single = tmpSingle * row("descuento") / 100
                _TotalDto += dto
                tmpSingle -= dto

                Dim BI As Single = tmpSingle * row("igic") / 100
                _TotalIgic += BI

                _TotalConIgic = _TotalConIgic + tmpSingle + BI
                ' Finds the bucket for this line's rate. When the For runs to the end without Exit
                ' For, j equals Length, which the next test uses to append a new bucket.
                Dim j As Integer = 0
                For j = 0 To IGICsTanto.Length - 1
                    If IGICsTanto(j) = row("igic") Then
                        IGICs(j) = IGICs(j) + BI
                        BIs(j) = BIs(j) + tmpSingle
                        Exit For
                    End If
                Next
                ' Example with rates 7, 0, 7 in order: the first line appends bucket 1 for 7%, the
                ' second adds to bucket 0, and the third adds to bucket 1 again.
                If j = IGICsTanto.Length Then
                    ReDim Preserve IGICsTanto(j)
                    ReDim Preserve IGICs(j)
                    ReDim Preserve BIs(j)
                    IGICsTanto(j) = row("igic")
                    IGICs(j) = BI
                    BIs(j) = tmpSingle
                End If
            Next
            ' Replace turns the culture-formatted Single into a number with a decimal point, which
            ' is what the SQL text needs.
            cmd.CommandText = "UPDATE documentos SET Importe=" & Replace(_TotalConIgic, ",", ".") & _
                                                    ",Descuento=" & Replace(_TotalDto, ",", ".") & _
                                                    ",Igic=" & Replace(_TotalIgic, ",", ".")
            cmd.CommandText += " WHERE Id_documento=" & _Id_documento & ";"
            cmd.Connection = cnn
            cmd.ExecuteNonQuery()
            T.Commit()
            cnn.Close()
            Return True

        Catch ex As Exception
            T.Rollback()
            cnn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Updates the counter in memory and in the database at once, on its own connection, without
    ''' touching HayCambios. SalvarDocumento also writes the same value back as Impresora.
    ''' </summary>
    Public Sub IncrementaNumeroImpresiones()
        Dim cnn As OleDbConnection
        Dim cmd As OleDbCommand
        cnn = New OleDbConnection(pCadenaConexion)
        cmd = New OleDbCommand
        cmd.Connection = cnn
        _Impresora += 1
        cmd.CommandText = "UPDATE documentos SET impresora=" & _Impresora & " WHERE id_documento=" & _Id_documento
        cnn.Open()
        cmd.ExecuteNonQuery()
        cnn.Close()
    End Sub

    ''' <summary>
    ''' Updates a stored line from the editor row and then moves stock by the change in quantity
    ''' only. Example on an albarán: old 5, new 3 gives -2, so 2 units go back into stock with
    ''' TipoES 0.
    ''' </summary>
    Private Function _UpdateLineaDocumento(ByVal numLinea As Int64, ByVal linea As DataRow, ByVal PVPoPC As String, ByVal T As OleDb.OleDbTransaction, ByVal cn As OleDb.OleDbConnection, ByVal cmd As OleDb.OleDbCommand) As Boolean


        ' The old quantity must be read before the UPDATE overwrites it; the stock adjustment
        ' below depends on it.
        cmd.CommandText = "SELECT cantidad FROM documentos_lineas WHERE Id_linea=" & numLinea & ";"

        ' A line that no longer exists returns Nothing, which becomes 0 in a Single.
        Dim cantidadanterior As Single = cmd.ExecuteScalar
        If IsNumeric(cantidadanterior) = False Then cantidadanterior = 0
        Dim idarticulo As Int64
        If IsDBNull(linea("Id_articulo")) = True Then
            idarticulo = 0
        Else
            idarticulo = linea("Id_articulo")
        End If
        ' OleDb binds "?" placeholders by position, not by name, so the parameters below must be
        ' added in exactly this column order.
        cmd.CommandText = "UPDATE documentos_lineas SET Id_Articulo=" & idarticulo & "," _
        & "Descripcion=?," _
        & "DETALLES=?," _
        & "cantidad=?," _
        & PVPoPC & "=?," _
        & "descuento=?," _
        & "igic=?," _
        & "importe=? "

        cmd.CommandText += " WHERE Id_linea=" & numLinea & ";"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@descripcion", "" & linea("descripcion"))
        cmd.Parameters.AddWithValue("@detalles", "" & linea("DETALLES"))
        ' Val only understands a decimal point, hence the Replace first. "2,5" becomes 2.5.
        cmd.Parameters.AddWithValue("@cantidad", Val(Replace(linea("cantidad"), ",", ".")))
        ' The price and amount come from the preciotag and importetag columns of the editor row,
        ' not from the documentos_lineas columns.
        cmd.Parameters.AddWithValue("@precio", Val(Replace(linea("preciotag"), ",", ".")))
        cmd.Parameters.AddWithValue("@descuento", Val(Replace(linea("descuento"), ",", ".")))
        cmd.Parameters.AddWithValue("@igic", Val(Replace(linea("igic"), ",", ".")))
        cmd.Parameters.AddWithValue("@importe", Val(Replace(linea("importetag"), ",", ".")))
        Try
            cmd.ExecuteNonQuery()
        Finally
            ' The command is shared with the stock helpers that run next, so its parameters are
            ' cleared even on failure to keep them out of later statements.
            cmd.Parameters.Clear()
        End Try
        Dim cantidad = linea("cantidad") - cantidadanterior
        If cantidad <> 0 Then

            If cantidad > 0 Then
                Select Case TipoDocCorto
                    Case "F", "A"
                        _modificaAlmacen(linea("codArt"), cantidad, "-", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(linea("Id_articulo"), cantidad, linea("precio"), 1, T, cn, cmd)
                    Case "C"
                        _modificaAlmacen(linea("codArt"), cantidad, "+", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(linea("Id_articulo"), cantidad, linea("precio"), 0, T, cn, cmd)
                End Select
            Else

                Select Case TipoDocCorto
                    Case "F", "A"
                        _modificaAlmacen(linea("codArt"), Math.Abs(cantidad), "+", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(idarticulo, Math.Abs(cantidad), linea("precio"), 0, T, cn, cmd)
                    Case "C"
                        _modificaAlmacen(linea("codArt"), Math.Abs(cantidad), "-", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(idarticulo, Math.Abs(cantidad), linea("precio"), 1, T, cn, cmd)
                End Select

            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Adds one to ImpresoCB on rows matching numLinea. It returns False when no row matched.
    ''' </summary>
    Private Function _UpdateImpresionesCB(ByVal numLinea As Int64) As Boolean
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn

        cmd.CommandText = "UPDATE documentos SET ImpresoCB = ImpresoCB+1"

        cmd.CommandText += " WHERE Id_linea=" & numLinea & ";"
        cn.Open()
        Dim rows As Int64 = cmd.ExecuteNonQuery()
        cn.Close()
        If rows = 0 Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Runs on the caller's command, so the delete joins the caller's transaction. The Boolean
    ''' result is ignored by both callers.
    ''' </summary>
    Private Function _DeleteLineaDocumento(ByVal numLinea As Int64, ByVal T As OleDb.OleDbTransaction, ByVal cn As OleDb.OleDbConnection, ByVal cmd As OleDb.OleDbCommand)
        cmd.CommandText = "DELETE  FROM documentos_lineas WHERE Id_linea=" & numLinea & ";"

        Dim rows As Int64 = cmd.ExecuteNonQuery()

        If rows = 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Inserts an in-memory line under this document's id and applies its stock effect according to
    ''' the sign of the quantity.
    ''' </summary>
    Private Function _InsertLineaDocumento(ByVal linea As DataRow, ByVal PVPoPC As String, ByVal T As OleDb.OleDbTransaction, ByVal cn As OleDb.OleDbConnection, ByVal cmd As OleDb.OleDbCommand)
        Dim idarticulo As Int64
        If IsDBNull(linea("Id_articulo")) = True Then
            idarticulo = 0
        Else
            idarticulo = linea("Id_articulo")
        End If
        ' Positional placeholders again; the eight parameters below follow the column list,
        ' starting with codArt.
        cmd.CommandText = "INSERT INTO documentos_lineas  (Id_Documento,Id_Articulo,CodArticulo,Descripcion,DETALLES,cantidad," & PVPoPC & ",descuento,igic,importe) " & _
                                                     "VALUES(" & _Id_documento & "," & idarticulo & ",?,?,?,?,?,?,?,?)"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@codart", "" & linea("codArt"))
        cmd.Parameters.AddWithValue("@descripcion", "" & linea("descripcion"))
        cmd.Parameters.AddWithValue("@detalles", "" & linea("DETALLES"))
        cmd.Parameters.AddWithValue("@cantidad", Val(Replace(linea("cantidad"), ",", ".")))
        cmd.Parameters.AddWithValue("@precio", Val(Replace(linea("preciotag"), ",", ".")))
        cmd.Parameters.AddWithValue("@descuento", Val(Replace(linea("descuento"), ",", ".")))
        cmd.Parameters.AddWithValue("@igic", Val(Replace(linea("igic"), ",", ".")))
        cmd.Parameters.AddWithValue("@importe", Val(Replace(linea("importetag"), ",", ".")))
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Parameters.Clear()
        End Try


        ' The conversion to Int32 rounds a fractional quantity, so stock always moves in whole
        ' units.
        Dim cantidad As Int32 = linea("cantidad")
        ' A negative quantity on a sale returns stock but is logged as an outgoing movement with
        ' the negative quantity. A zero quantity leaves stock and movements alone.
        Select Case cantidad
            Case Is > 0
                Select Case TipoDocCorto
                    Case "F", "A"
                        _modificaAlmacen(linea("codArt"), cantidad, "-", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(idarticulo, cantidad, linea("precio"), 1, T, cn, cmd)
                    Case "C"
                        _modificaAlmacen(linea("codArt"), cantidad, "+", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(idarticulo, cantidad, linea("precio"), 0, T, cn, cmd)
                End Select
            Case Is < 0
                Select Case TipoDocCorto
                    Case "F", "A"
                        _modificaAlmacen(linea("codArt"), Math.Abs(cantidad), "+", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(idarticulo, cantidad, linea("precio"), 1, T, cn, cmd)
                    Case "C"
                        _modificaAlmacen(linea("codArt"), Math.Abs(cantidad), "-", linea("precio"), T, cn, cmd)
                        _InsertArt_Mov(idarticulo, cantidad, linea("precio"), 0, T, cn, cmd)
                End Select
            Case 0
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Appends one stock movement row dated now against this document's account. TipoES 1 goes with
    ''' stock taken out, 0 with stock put in.
    ''' </summary>
    Private Function _InsertArt_Mov(ByVal Id_articulo As Int64, ByVal Cantidad As Int32, ByVal importe As Single, ByVal TipoES As Integer, ByVal T As OleDb.OleDbTransaction, ByVal cn As OleDb.OleDbConnection, ByVal cmd As OleDb.OleDbCommand) As Boolean

        cmd.CommandText = "INSERT INTO articulos_movimientos  (Fecha,Id_Articulo,Id_cuenta,cantidad,Importe,TipoES) " & _
                                                     "VALUES('" & Now.ToString & "'," & Id_articulo & "," & _Id_Cuenta & "," & _
                                                      Cantidad & "," & Replace(importe, ",", ".") & "," & TipoES.ToString & " )"
        Dim rows As Integer = 0
        Try
            rows = cmd.ExecuteNonQuery
            Return True
        Catch ex As Exception

            ' Rethrowing sends the error to the caller's Catch, which rolls back the whole
            ' transaction, stock changes included.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Adds a free-text line to an already saved document on its own connection, outside any
    ''' transaction and without touching stock. Article id is 0, code '0', and discount and IGIC are
    ''' 0. Importe is quantity × price.
    ''' </summary>
    Public Function InsertLineaDocumento(ByVal CodArticulo As String, ByVal Descripcion As String, ByVal Detalles As String, ByVal Cantidad As String, ByVal PVPoPC As String)


        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand

        Dim Importe As Single = Val(Cantidad) * CSng(PVPoPC)
        ' The account type picks the price column. With neither "C" nor "P" the command has no
        ' text, execution fails, the message is shown and the result is False.
        Select Case TipoCuenta
            Case "C"
                cmd.CommandText = "INSERT INTO documentos_lineas  (Id_Documento,Id_Articulo,CodArticulo,Descripcion,DETALLES,cantidad,PVP,descuento,igic,importe) " & _
                                                                  "VALUES(" & _Id_documento & ",0,'0',?,?,?,?,0,0,?)"


            Case "P"
                cmd.CommandText = "INSERT INTO documentos_lineas  (Id_Documento,Id_Articulo,CodArticulo,Descripcion,DETALLES,cantidad,PC,descuento,igic,importe) " & _
                                                                  "VALUES(" & _Id_documento & ",0,'0',?,?,?,?,0,0,?)"


        End Select
        cmd.Parameters.AddWithValue("@descripcion", "" & Descripcion)
        cmd.Parameters.AddWithValue("@detalles", "" & Detalles)
        cmd.Parameters.AddWithValue("@cantidad", Val(Replace(Cantidad, ",", ".")))
        cmd.Parameters.AddWithValue("@precio", Val(Replace(PVPoPC, ",", ".")))
        cmd.Parameters.AddWithValue("@importe", Importe)
        cmd.Connection = cn
        cn.Open()
        Dim rows As Integer = 0
        Try
            rows = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        cn.Close()
        If rows = 0 Then Return False
        Return True
    End Function


    Public Function RecuperarDocumento(ByVal Documento As String) As Boolean

        Select Case Left(Documento, 1)
            Case "P", "A", "F"
                _TipoDcorto = Left(Documento, 1)
            Case "C", "G", "E"
                _TipoDcorto = Left(Documento, 1)

            Case "T"
                Return True

            Case Else
                RecuperarDocumento = False
                MsgBox("No definido letra Doc:" & Documento)
                Exit Function
        End Select
        Dim con As New OleDbConnection(pCadenaConexion)
        Dim cmdx As New OleDbCommand
        cmdx.CommandText = "SELECT * FROM documentos WHERE numDoc='" & Replace(Documento, "'", "''") & "';"
        cmdx.Connection = con
        con.Open()


        Dim dr As OleDbDataReader = cmdx.ExecuteReader
        If dr.HasRows = True Then

            dr.Read()
            Select Case _TipoDcorto
                Case "T"
                    _Fecha = dr("FechaRecep")
                    _Id_Cuenta = dr("CodCliente")
                    _NumDoc = "" & dr("numDoc")
                    _Observaciones = "" & dr("observaciones")
                    _concepto = "" & dr("concepto")
                    _Id_documento = dr("Id_st")
                Case Else
                    _Fecha = dr("fecha")
                    _NumDoc = "" & dr("numDoc")
                    _AñoD = "" & dr("añoD")
                    _NumD = "" & dr("numD")
                    _TipoDcorto = "" & dr("tipoD")
                    _Id_documento = dr("Id_documento")
                    _Id_Cuenta = dr("Id_cuenta")
                    _Factura = "" & dr("factura")
                    _Observaciones = "" & dr("observaciones")
                    _concepto = "" & dr("concepto")
                    _Impresora = "" & dr("impresora")
                    Id_Operario = "" & dr("Id_Operario")
                    _NombreExtra = "" & dr("nombre")
                    _TextoDerecha = "" & dr("TextoDerecha")

            End Select
            Select Case _TipoDcorto
                Case "A", "P", "F", "T"
                    _TipoCuenta = "C"
                Case "C", "G", "E"
                    _TipoCuenta = "P"
                Case Else
                    _TipoCuenta = ""
            End Select
            RecuperarDocumento = True
        Else
            RecuperarDocumento = False
        End If
        dr.Close()
        If RecuperarDocumento = False Then
            con.Close()

            Return False

        End If
        Dim Adap As New OleDbDataAdapter("SELECT * FROM documentos_lineas WHERE Id_documento=" & _Id_documento & ";", con)
        _Lineas = New DataTable
        Adap.Fill(_Lineas)

        cmdx = New OleDbCommand("SELECT * FROM documentos_lineas  WHERE Id_documento=" & _Id_documento & ";", con)
        dr = cmdx.ExecuteReader
        Dim tmpSingle As Single
        _TotalConIgic = 0
        _TotalDto = 0
        _TotalIgic = 0
        _TotalSinIgic = 0
        _TotaPC = 0
        ReDim IGICsTanto(0)
        ReDim IGICs(0)
        ReDim BIs(0)
        Do While dr.Read

            Select Case _TipoDcorto
                Case "F", "A", "P"
                    tmpSingle = dr("cantidad") * dr("pvp")
                Case "C", "G", "E"
                    tmpSingle = dr("cantidad") * dr("pc")
                    _TotaPC += dr("cantidad") * dr("pc")
                Case Else
                    MsgBox("No definido FAPCGE")
            End Select
            _TotalSinIgic += tmpSingle
            Dim dto As Single = tmpSingle * dr("descuento") / 100
            _TotalDto += dto
            tmpSingle -= dto

            Dim BI As Single = tmpSingle * dr("igic") / 100
            _TotalIgic += BI

            _TotalConIgic = _TotalConIgic + tmpSingle + BI

            Dim j As Integer = 0
            For j = 0 To IGICsTanto.Length - 1
                If IGICsTanto(j) = dr("igic") Then
                    IGICs(j) = IGICs(j) + BI
                    BIs(j) = BIs(j) + tmpSingle
                    Exit For
                End If
            Next
            If j = IGICsTanto.Length Then
                ReDim Preserve IGICsTanto(j)
                ReDim Preserve IGICs(j)
                ReDim Preserve BIs(j)
                IGICsTanto(j) = dr("igic")
                IGICs(j) = BI
                BIs(j) = tmpSingle
            End If
        Loop
        dr.Close()

        con.Close()


    End Function
    ''' <summary>
    ''' Records a payment against this document in MOVIMIENTOS. It returns True only when exactly
    ''' one row was inserted.
    ''' </summary>
    Public Function NuevoMovimiento(ByVal Importe As String, ByVal Forma As String, ByVal Notas As String, ByVal Fecha As String, ByVal id_banco As Integer, ByVal id_TPV As Integer, ByVal id_cierre As Integer) As Boolean

        ' A zero amount is refused. A non-numeric amount makes CSng throw to the caller.
        If CSng(Importe) = 0 Then
            MsgBox("El importe no puede ser cero.", MsgBoxStyle.Critical, "Atención")
            Return False
        End If
        ' A missing or unparseable date falls back to now.
        If IsNothing(Fecha) = True Then Fecha = Now.ToString
        If IsDate(Fecha) = False Then Fecha = Now.ToString

        ' An "ANUL" entry is not a payment. It adds a line of quantity -1 at the given amount, so
        ' the document total drops by that amount instead.
        If Forma = "ANUL" Then
            InsertLineaDocumento("", "ANULACION", "", -1, Importe)
            Return True
        End If
        Dim con As New OleDbConnection(pCadenaConexion)
        Dim mdCommand As New OleDbCommand

        mdCommand.Connection = con

        mdCommand.CommandText = "INSERT INTO MOVIMIENTOS (Id_documento,Importe,Forma,id_cierre, id_banco,Id_TPV,Notas,Fecha) VALUES (" & _Id_documento & "," & Replace(Importe, ",", ".") & ",'" & Replace(Forma, "'", "''") & _
        "'," & id_cierre & "," & id_banco & "," & id_TPV & ",'" & Replace(Notas, "'", "''") & "','" & Fecha & "');"
        Dim rows As UInt16
        con.Open()
        rows = mdCommand.ExecuteNonQuery
        con.Close()
        If rows = 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' True when the document has at least one MOVIMIENTOS row and the first row read has a
    ''' non-null importe. An unsaved document (id 0) never queries.
    ''' </summary>
    Public ReadOnly Property TieneAsientos() As Boolean
        Get
            If _Id_documento = 0 Then
                Return False

            End If
            Dim con As New OleDbConnection(pCadenaConexion)

            Dim mdCommand As New OleDbCommand
            mdCommand.Connection = con

            mdCommand.CommandText = "SELECT importe  FROM MOVIMIENTOS WHERE Id_documento=" & _Id_documento & ";"
            con.Open()
            Dim dr As OleDbDataReader = mdCommand.ExecuteReader()
            If dr.HasRows = True Then
                dr.Read()
                If IsDBNull(dr("importe")) = True Then
                    dr.Close()
                    con.Close()
                    Return False
                End If
                dr.Close()
                con.Close()
                Return True
            Else
                dr.Close()
                con.Close()
                Return False

            End If
        End Get
    End Property

    ''' <summary>
    ''' Deletes this document completely: lines (optionally returning stock first), payments,
    ''' entregas_a_cuenta, bank movements and the header, in one transaction. Documento supplies
    ''' only the type letter and the text of the messages. The rows removed are chosen by this
    ''' instance's id and number.
    ''' </summary>
    Public Function AnularDocumento(ByVal Documento As String, ByVal ActualizarAlmacen As Boolean, ByVal DevolverNumeroFactura As Boolean) As Boolean
        Select Case Left(Documento, 1)
            Case "P", "A", "F", "C", "G", "E"
                _TipoDcorto = Left(Documento, 1)
            Case Else
                AnularDocumento = False
                MsgBox("No definido letra Doc:" & Documento)
                Return False
        End Select
        Dim cn As OleDbConnection
        Dim cmd As OleDbCommand
        cn = New OleDbConnection(pCadenaConexion)
        cmd = New OleDbCommand
        cmd.Connection = cn
        cn.Open()

        ' Payments trigger a Yes/No prompt. Answering No leaves everything untouched and returns
        ' False.
        If TieneAsientos = True Then
            If MsgBox("Este documento: " & Documento & ": Tiene asientos de cobro. ¿Desea anular de todas formas?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                cn.Close()
                Return False
            End If
        End If

        Dim T As OleDbTransaction
        T = cn.BeginTransaction

        Try
            cmd.CommandText = "SELECT * FROM documentos_lineas WHERE id_documento=" & _Id_documento & ";"
            cmd.Connection = cn
            cmd.Transaction = T
            Dim dAda As New OleDbDataAdapter(cmd)
            Dim dt As New DataTable
            dAda.Fill(dt)

            ' Lines without an article code skip the stock step but are still deleted. Stock is
            ' reversed at the line's pc value for every type.
            For Each row As DataRow In dt.Rows
                If row("codArticulo") <> "" And IsNothing(row("codArticulo")) = False Then
                    If ActualizarAlmacen = True Then
                        Select Case Me._TipoDcorto
                            Case "F", "A"
                                _modificaAlmacen(row("codArticulo"), Math.Abs(row("cantidad")), "+", row("pc"), T, cn, cmd)
                                _InsertArt_Mov(row("Id_articulo"), row("cantidad"), row("pc"), 0, T, cn, cmd)
                            Case "C"
                                _modificaAlmacen(row("codArticulo"), Math.Abs(row("cantidad")), "-", row("pc"), T, cn, cmd)
                                _InsertArt_Mov(row("Id_articulo"), row("cantidad"), row("pc"), 1, T, cn, cmd)
                        End Select
                    End If
                End If
                _DeleteLineaDocumento(row("Id_linea"), T, cn, cmd)
            Next
            ' Delete order runs from the lines to the header, all under T, so a failure anywhere
            ' leaves the document intact.
            cmd.CommandText = "DELETE FROM MOVIMIENTOS WHERE Id_documento=" & Me._Id_documento & ";"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM entregas_a_cuenta WHERE numDoc='" & Me._NumDoc & "';"
            cmd.ExecuteNonQuery()
            ' LIKE with wildcards on both sides removes any bank movement whose documento text
            ' contains this number anywhere.
            cmd.CommandText = "DELETE FROM bancos_movimientos WHERE documento LIKE '%" & Me._NumDoc & "%';"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM documentos WHERE Id_documento=" & _Id_documento & ";"
            cmd.ExecuteNonQuery()
            T.Commit()
            cn.Close()
            ' Runs only after the commit. The factura number goes back to the pool unless it
            ' belongs to another year, in which case _DevolverNumero shows a message and keeps it.
            If DevolverNumeroFactura = True Then If Me._Factura <> "" Then _DevolverNumero("NUMFACO", _Factura)
            Return True

        Catch ex As Exception
            T.Rollback()
            cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Document Importe minus the sum of its MOVIMIENTOS. Example: total 50, payments 30, result
    ''' 20, rounded to the configured PVP decimals.
    ''' </summary>
    Public Function ImportePendiente() As Single
        Dim con As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        Dim importe As Single = 0
        Dim Devuelve As Single
        Dim dr As OleDbDataReader
        Dim pendiente As Single = 0
        cmd.Connection = con
        cmd.CommandText = "SELECT SUM(importe) AS Total  FROM MOVIMIENTOS WHERE Id_documento=" & _Id_documento & ";"

        con.Open()
        dr = cmd.ExecuteReader
        If dr.HasRows = True Then
            dr.Read()
            ' A document with no payments sums to NULL, which is treated as nothing paid.
            If IsDBNull(dr("Total")) = True Then
                importe = 0
            Else
                importe = dr("Total")
            End If
        Else

            ImportePendiente = -1

            dr.Close()
            con.Close()

            Exit Function
        End If

        dr.Close()
        cmd.CommandText = "SELECT Importe  FROM DOCUMENTOS WHERE Id_documento=" & _Id_documento & ";"
        dr = cmd.ExecuteReader

        If dr.HasRows = True Then
            dr.Read()
            If IsDBNull(dr("Importe")) = True Then
                ' A header with a NULL Importe counts as -1, so the result is -1 minus what was
                ' paid.
                pendiente = -1
            Else
                pendiente = dr("Importe")

            End If
        Else
            ImportePendiente = -1

            dr.Close()
            con.Close()
            Exit Function
        End If
        dr.Close()

        con.Close()
        Devuelve = pendiente - importe

        ' Lo que queda por debajo de un céntimo está saldado: el medio céntimo de un total como 40,125 tras pagar lo pedido.
        If Math.Abs(Math.Round(Devuelve, 3)) < 0.01 Then Devuelve = 0
        ImportePendiente = Math.Round(Devuelve, decimalesPVP)

    End Function

#Region "funciones privadas"
    ''' <summary>
    ''' Moves stock for one article code on the caller's command and transaction. It returns True
    ''' without changes for articles without stock control and for lines with a blank code. For an
    ''' unknown code it warns and returns False; callers ignore the result.
    ''' </summary>
    Private Function _modificaAlmacen(ByVal codigoArticulo As Object, ByVal cantidad As Integer, ByVal masOmenos As String, ByVal precioU As Single, ByVal T As OleDb.OleDbTransaction, ByVal cn As OleDb.OleDbConnection, ByVal cmd As OleDb.OleDbCommand) As Boolean


        cmd.CommandText = "SELECT pc,cantidad,ControlStock,Cantminima,descripcion " & " FROM ARTICULOS WHERE codArt='" & Replace("" & codigoArticulo, "'", "''") & "';"
        Dim rows As Int64
        Dim Ads As OleDbDataAdapter
        Dim dt As DataTable
        Ads = New OleDb.OleDbDataAdapter(cmd)
        dt = New DataTable()
        Ads.Fill(dt)
        Dim nuevoPC As Single, cantidadsin As Int64
        If dt.Rows.Count = 1 Then

            ' Articles with ControlStock off are never counted, in either direction.
            If dt.Rows(0)("controlstock") = False Then
                Return True
            End If
            If masOmenos = "+" Then
                ' Incoming stock sets the cost in one of two ways. With the configuration key at
                ' "1", pc simply becomes the incoming price. Otherwise it is the weighted average
                ' computed below.
                If pConfiguracion.VerticalClave("ACTUALIZAR PRECIO DE COSTO MEDIO", "0") = "1" Then
                    cmd.CommandText = "UPDATE ARTICULOS SET cantidad=cantidad" & masOmenos & cantidad & ",pc=" & Replace(precioU, ",", ".") & " WHERE codArt='" & Replace("" & codigoArticulo, "'", "''") & "';"
                Else
                    If nuevoPC < 0 Then nuevoPC = 0

                    ' An empty or negative stock carries no meaningful old cost, so the incoming
                    ' price is taken as is.
                    If dt.Rows(0)("cantidad") <= 0 Then

                        nuevoPC = precioU
                    Else

                        ' Weighted average cost: 10 units at 5 plus 5 units at 8 gives (50 + 40) /
                        ' 15 = 6, rounded to the configured PC decimals.
                        nuevoPC = (((dt.Rows(0)("pc") * dt.Rows(0)("cantidad")) + (precioU * cantidad)) / (dt.Rows(0)("cantidad") + cantidad))
                        nuevoPC = Math.Round(nuevoPC, decimalesPC)
                    End If

                    cmd.CommandText = "UPDATE ARTICULOS SET cantidad=cantidad" & masOmenos & cantidad & ",pc=" & Replace(nuevoPC, ",", ".") & " WHERE codArt='" & Replace("" & codigoArticulo, "'", "''") & "';"

                End If
            Else
                ' Outgoing stock only changes the quantity. The projected quantity is then
                ' compared with the article's minimum to decide on a warning.
                cmd.CommandText = "UPDATE ARTICULOS SET cantidad=cantidad" & masOmenos & cantidad & " WHERE codArt='" & Replace("" & codigoArticulo, "'", "''") & "';"
                If masOmenos = "+" Then
                    cantidadsin = dt.Rows(0)("cantidad") + cantidad
                Else
                    cantidadsin = dt.Rows(0)("cantidad") - cantidad
                End If
                If cantidadsin < dt.Rows(0)("cantMinima") Then
                    If masOmenos = "-" Then
                        ' Codes are kept as "#code#" in a shared string. When the user answers
                        ' with button 2 and ticks the checkbox, the code is added and that article
                        ' is not warned about again while the string holds it.
                        If InStr(ArticulosBajoMinimoString, "#" & codigoArticulo & "#") = 0 Then
                            FrmMsgBox.TextoCheckBox = "No volver al mostrar esta advertencia"
                            FrmMsgBox.TextoBoton2 = "Aceptar"
                            If FrmMsgBox.Mensaje(dt.Rows(0)("descripcion") & vbCrLf & "Artículo bajo mínimo. Cantidad actual: " & cantidadsin, "0", "ATENCIÓN") = 2 Then
                                If FrmMsgBox.RetornoEstadoCheckBox = True Then ArticulosBajoMinimoString += "#" & codigoArticulo & "# "
                            End If
                        End If
                    End If
                End If

            End If

            rows = cmd.ExecuteNonQuery
            If rows = 0 Then Return False
            Return True
        Else
            If "" & codigoArticulo = "" Then
                Return True
            Else
                Beep()
                MsgBox("No existe articulo con codigo: " & codigoArticulo.ToString())
                Return False
            End If


        End If
    End Function

    ''' <summary>
    ''' Draws the next number for a counter field on its own connection, outside any transaction.
    ''' Used by GenerarNumeroDeFactura with type "" for the NumFacO invoice sequence.
    ''' </summary>
    Private Function _GeneraNumero(ByVal TipoDocAPFCT As String, ByVal AñadirYYMM As Boolean) As String
        Dim Campo As String
        Dim cnn As New System.Data.OleDb.OleDbConnection(pCadenaConexion)
        Dim cmd As New System.Data.OleDb.OleDbCommand
        cmd.Connection = cnn
        ' "CC" and "" are extra keys beyond the document letters. An unknown key is logged and
        ' returns "".
        Select Case UCase(TipoDocAPFCT)
            Case "F"
                Campo = "NumFac"
            Case "A"
                Campo = "NumAlbaran"
            Case "P"
                Campo = "NumPresupuesto"
            Case "T"
                Campo = "NumParte"
            Case "C"
                Campo = "NumCompra"
            Case "E"
                Campo = "NumpEdido"
            Case "G"
                Campo = "NumGasto"
            Case "CC"
                Campo = "NumCaja"
            Case "" 'Factura habitual
                Campo = "NumFacO"
            Case Else
                SalvarError("Error CampoTabla_GeneraNumero. Modulo Clasedocumento")
                Return ""
        End Select
        Dim ds As New System.Data.DataSet
        Dim cnn2 As New System.Data.OleDb.OleDbConnection(pCadenaConexion)
        Dim da As New System.Data.OleDb.OleDbDataAdapter( _
            "SELECT Id_contador, " & Campo & " FROM CONTADORES ORDER " & _
            "BY Id_contador", cnn2)
        Dim insert As New System.Data.OleDb.OleDbCommand( _
            "INSERT INTO CONTADORES (" & Campo & ") VALUES (0)", cnn2)
        da.InsertCommand = insert
        Dim update As New System.Data.OleDb.OleDbCommand( _
            "UPDATE CONTADORES SET " & Campo & "=@P_VALOR WHERE " & _
            "Id_contador=@P_ID", cnn2)

        ' OleDb matches parameters by order, so P_VALOR must be added before P_ID to line up with
        ' the SET and WHERE placeholders.
        update.Parameters.Add("P_VALOR", OleDb.OleDbType.Integer)
        update.Parameters.Add("P_ID", OleDb.OleDbType.Integer)
        da.UpdateCommand = update

        Dim i As Int32
        Dim comprobandoBBDD As Boolean
        Dim numDocAfact As String = "0"
        Dim dr As OleDb.OleDbDataReader

        cnn2.Open()

        ds.Clear()
        da.Fill(ds, "CONTADOR")
        ' An empty CONTADORES table first gets one counter row inserted with the field at 0.
        If ds.Tables("CONTADOR").Rows.Count = 0 Then
            ds.Tables("CONTADOR").Rows.Add()
            da.Update(ds, "CONTADOR")
        End If
        comprobandoBBDD = False
        ' Rows after the first hold numbers handed back by _DevolverNumero and are scanned from
        ' the last one down. The first positive value found is reused and its row set to 0.
        ' Example: rows 57, 0, 41 return 41 and zero the third row; the next call finds none and
        ' returns 58.
        For i = ds.Tables("CONTADOR").Rows.Count - 1 To 1 Step -1
            If ds.Tables("CONTADOR").Rows(i).Item(Campo) > 0 Then
                numDocAfact = ds.Tables("CONTADOR").Rows(i).Item(Campo)
                ds.Tables("CONTADOR").Rows(i).Item(Campo) = 0
                da.UpdateCommand.Parameters.Item("P_VALOR").Value = 0
                da.UpdateCommand.Parameters.Item("P_ID").Value() = ds.Tables("CONTADOR").Rows(i).Item("Id_contador")

                da.Update(ds, "CONTADOR")
                comprobandoBBDD = True
                Exit For
            End If
        Next
        If comprobandoBBDD = False Then

            numDocAfact = ds.Tables("CONTADOR").Rows(0).Item(Campo) + 1
            ds.Tables("CONTADOR").Rows(0).Item(Campo) = numDocAfact
            da.UpdateCommand.Parameters.Item("P_VALOR").Value = numDocAfact
            ' The main counter is always written to the row with Id_contador 1, so the first row
            ' read is expected to carry that id.
            da.UpdateCommand.Parameters.Item("P_ID").Value() = 1
            da.Update(ds, "CONTADOR")

        End If

        ' Pads to at least six digits, then prefixes the type letter and the two-digit year. A
        ' counter of 42 gives "000042" after the letter and year. Numbers of six or more digits
        ' are left unpadded.
        If AñadirYYMM = True Then
            numDocAfact = Trim(numDocAfact)
            Select Case Len(numDocAfact) - 1
                Case 0
                    numDocAfact = "00000" & numDocAfact
                Case 1
                    numDocAfact = "0000" & numDocAfact
                Case 2
                    numDocAfact = "000" & numDocAfact
                Case 3
                    numDocAfact = "00" & numDocAfact
                Case 4
                    numDocAfact = "0" & numDocAfact

            End Select

            numDocAfact = TipoDocAPFCT & Format(Now, "yy") & numDocAfact
        End If

        ' Invoice numbers are "number/yy", padded to five digits before the slash. 42 becomes
        ' "00042/yy", and a six-digit number raises the length message and is returned unpadded.
        If UCase(Campo) = "NUMFACO" Then
            'Numero de factura
            numDocAfact = Trim(numDocAfact) & "/" & Format(Now, "yy")
            Select Case numDocAfact.Length - 4
                Case 0
                    numDocAfact = "0000" & numDocAfact
                Case 1
                    numDocAfact = "000" & numDocAfact
                Case 2
                    numDocAfact = "00" & numDocAfact
                Case 3
                    numDocAfact = "0" & numDocAfact
                Case 4
                    numDocAfact = Trim(numDocAfact)
                Case Else
                    MsgBox("Erroneo longitud de factura", MsgBoxStyle.Critical)
            End Select
        End If

        cnn2.Close()

        Return numDocAfact.Trim
    End Function


    ''' <summary>
    ''' Same counter logic as the overload above, but it runs on the caller's connection and
    ''' transaction, so a rollback there also restores CONTADORES. cmd is taken ByVal and replaced
    ''' here, so the caller's command object keeps its own text.
    ''' </summary>
    Private Function _GeneraNumero(ByVal TipoDocAPFCT As String, ByVal AñadirYYMM As Boolean, ByVal T As OleDb.OleDbTransaction, ByVal cn As OleDb.OleDbConnection, ByVal cmd As OleDb.OleDbCommand) As String
        Dim Campo As String
        Select Case UCase(TipoDocAPFCT)
            Case "F"
                Campo = "NumFac"
            Case "A"
                Campo = "NumAlbaran"
            Case "P"
                Campo = "NumPresupuesto"
            Case "T"
                Campo = "NumParte"
            Case "C"
                Campo = "NumCompra"
            Case "E"
                Campo = "NumpEdido"
            Case "G"
                Campo = "NumGasto"
            Case "CC"
                Campo = "NumCaja"
            Case "" 'Factura habitual
                Campo = "NumFacO"
        End Select
        Dim ds As New DataTable
        cmd = New OleDbCommand("SELECT Id_contador, " & Campo & " FROM CONTADORES ORDER " & _
         "BY Id_contador", cn)
        cmd.Transaction = T

        Dim da As New OleDbDataAdapter(cmd)
        Dim insert As New OleDbCommand("INSERT INTO CONTADORES (" & Campo & ") VALUES (0)", cn)
        insert.Transaction = T

        da.InsertCommand = insert

        Dim update As New OleDbCommand("UPDATE CONTADORES SET " & Campo & "=@P_VALOR WHERE " & _
            "Id_contador=@P_ID", cn)
        update.Transaction = T
        update.Parameters.Add("P_VALOR", OleDb.OleDbType.Integer)
        update.Parameters.Add("P_ID", OleDb.OleDbType.Integer)
        da.UpdateCommand = update

        Dim i As Int32
        Dim comprobandoBBDD As Boolean
        Dim numDocAfact As String = "0"


        ' The fill and the adapter updates run inside T through the command and the insert and
        ' update commands built above.
        da.Fill(ds)
        If ds.Rows.Count = 0 Then
            ds.Rows.Add()
            da.Update(ds)
        End If
        comprobandoBBDD = False
        For i = ds.Rows.Count - 1 To 1 Step -1
            If ds.Rows(i).Item(Campo) > 0 Then
                numDocAfact = ds.Rows(i).Item(Campo)
                ds.Rows(i).Item(Campo) = 0
                da.UpdateCommand.Parameters.Item("P_VALOR").Value = 0
                da.UpdateCommand.Parameters.Item("P_ID").Value() = ds.Rows(i).Item("Id_contador")
                da.Update(ds)
                comprobandoBBDD = True
                Exit For
            End If
        Next
        If comprobandoBBDD = False Then
            numDocAfact = ds.Rows(0).Item(Campo) + 1
            ds.Rows(0).Item(Campo) = numDocAfact
            da.UpdateCommand.Parameters.Item("P_VALOR").Value = numDocAfact
            da.UpdateCommand.Parameters.Item("P_ID").Value() = 1
            da.Update(ds)
        End If

        If AñadirYYMM = True Then
            numDocAfact = Trim(numDocAfact)
            Select Case Len(numDocAfact) - 1
                Case 0
                    numDocAfact = "00000" & numDocAfact
                Case 1
                    numDocAfact = "0000" & numDocAfact
                Case 2
                    numDocAfact = "000" & numDocAfact
                Case 3
                    numDocAfact = "00" & numDocAfact
                Case 4
                    numDocAfact = "0" & numDocAfact

            End Select

            numDocAfact = TipoDocAPFCT & Format(Now, "yy") & numDocAfact
        End If

        If UCase(Campo) = "NUMFACO" Then
            'Numero de factura
            numDocAfact = Trim(numDocAfact) & "/" & Format(Now, "yy")
            Select Case numDocAfact.Length - 4
                Case 0
                    numDocAfact = "0000" & numDocAfact
                Case 1
                    numDocAfact = "000" & numDocAfact
                Case 2
                    numDocAfact = "00" & numDocAfact
                Case 3
                    numDocAfact = "0" & numDocAfact
                Case 4
                    numDocAfact = ""
                Case Else
                    MsgBox("Erroneo longitud de factura", MsgBoxStyle.Critical)
            End Select
        End If

        Return numDocAfact.Trim
    End Function


    ''' <summary>
    ''' Puts a number back into CONTADORES so _GeneraNumero can reuse it. It is stored in the first
    ''' row whose field is 0, or in a newly inserted row when none is.
    ''' </summary>
    Private Function _DevolverNumero(ByVal campo As String, ByVal numDoc As String) As Boolean
        Dim num As UInt16
        If UCase(campo) = "NUMFACO" Then
            ' Invoice numbers drop the trailing "/yy": "00042/yy" gives 42. The last two
            ' characters must match the current year or nothing is returned.
            num = CLng(Left(numDoc, Len(numDoc) - 3))
            Dim aString As String = Right(numDoc, 2)
            If aString <> Format(Now, "yy") Then
                MsgBox("Intenta devolver un número de factura de un año distinto al actual. " & vbCrLf & _
                       "El programa no permite esta operación.", MsgBoxStyle.Critical)
                Return False

            End If
        Else
            ' Document numbers skip the letter and the two year digits: the type letter, the year
            ' and "000042" give 42. The result must fit UInt16.
            num = CLng(Mid(numDoc, 4))

        End If
        Dim cn As New OleDbConnection(pCadenaConexion)
        Dim cmd As New OleDbCommand
        cmd.Connection = cn
        cmd.CommandText = "SELECT TOP 1 Id_contador," & campo & " FROM CONTADORES WHERE " & campo & "=0;"
        Dim idcontador As UInt16
        cn.Open()
        Dim dr As OleDbDataReader = cmd.ExecuteReader
        If dr.HasRows = True Then
            dr.Read()
            idcontador = dr("Id_contador")
            dr.Close()
            cn.Close()
            ' The reader's connection is closed before the write because it is reopened for a
            ' plain command, outside any transaction.
            cmd.CommandText = "UPDATE CONTADORES SET " & campo & "=" & num & " WHERE Id_contador=" & idcontador
            cn.Open()

            cmd.ExecuteNonQuery()
        Else

            dr.Close()
            cn.Close()
            cmd.CommandText = "INSERT INTO CONTADORES (" & campo & ") VALUES (" & num & ") "
            cn.Open()

            cmd.ExecuteNonQuery()
        End If
        cn.Close()
        Return True
    End Function
#End Region
End Class
