' Turns keystrokes in the article box TexCB into article lookups, and turns found articles into
' lines of DS.Tables(0), the table shown in the grid DGV. Barcode and article-code hits are added
' directly through AñadirLinea. Text searches open FrmArticulosSeleccion with SQL built from
' sqlCampos and sqlTabla, and pass the row and quantity it returns to AtrapaFilaDevuelta. Both
' paths call ExisteArticuloDGV to raise the quantity of an existing line instead of duplicating
' it, add new rows with NuevaFila, and then run SumarDocumento to refresh totals. An article with
' nonzero id_grupo expands into every member article listed in articulos_grupos.
Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form

    Private Sub TexBuscar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexCB.KeyUp
        ' Static locals keep their values between key events, so the Enter, Escape and last-letter
        ' counts span several keystrokes.
        Static pulsoEnter As Integer
        Static pulsoEscape As Integer
        Static ultimoKeyCode As Integer
        If e.KeyCode = Keys.Enter Then
            pulsoEnter += 1
            ' Only the third Enter in a row, with the counter at 3, charges or saves. The first
            ' two Enters still fall through to the search below.
            If pulsoEnter > 2 Then
                ' A grid with a single row, such as only its empty new-row line, counts as having
                ' nothing to bill. The counter is reset so the next try starts from zero.
                If DGV.Rows.Count = 1 Then ' Ni siquiera hay lineas que facturar
                    pulsoEnter = 0
                    MsgBox("Ha hecho un doble ENTER y no hay lineas que facturar.", MsgBoxStyle.Critical, "Error")
                    Exit Sub
                Else
                    If ModoTPV Then '  Solo salva si estamos en modo TPV
                        ' The charge goes through the button's own click handler, so it follows
                        ' the same path as a mouse click.
                        BtnCobroPago.PerformClick()
                    Else
                        ' Salva el documento igual que Grabar
                        VerificarDatosYsalvarDocumento(True)
                    End If
                    Exit Sub
                End If
            End If
        Else
            ' Any key other than Enter breaks the Enter sequence.
            pulsoEnter = 0
        End If
        ' Down arrow moves to the grid and leaves at once. This skips the update of ultimoKeyCode
        ' at the end.
        If e.KeyCode = Keys.Down Then
            DGV.Focus()
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            pulsoEscape += 1
            ' Escape closes the form at exactly two presses in a row, unlike Enter, which needs
            ' more than two.
            If pulsoEscape = 2 Then
                Close()
                Exit Sub
            End If
        Else
            pulsoEscape = 0
        End If
        If e.KeyCode = Keys.Enter Then
            If Not Trim(TexCB.Text) = "" Then
                ' Single quotes become hyphens because the text is later placed inside quoted SQL
                ' literals, where a quote would end the literal.
                TexCB.Text = Replace(TexCB.Text, "'", "-")
                ' Each asterisk becomes the SQL wildcard %, and a leading % is added but no
                ' trailing one. For example, "tor*" gives LIKE '%tor%', while "tor*la" gives LIKE
                ' '%tor%la', which must end in "la". Only articles with id_grupo 0 are listed.
                If InStr(1, TexCB.Text, "*") Then
                    Dim textoSinAsterisco As String
                    textoSinAsterisco = TexCB.Text.Replace("*", "%")
                    FrmArticulosSeleccion.TipoDoc = EsteDocumento.TipoDocCorto
                    FrmArticulosSeleccion.TipoPVP = EstaCuenta.TipoPVP
                    FrmArticulosSeleccion.sql = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE id_grupo=0 AND descripcion LIKE '%" & textoSinAsterisco & "'"
                    FrmArticulosSeleccion.Descripcion = "Artículos o similares que contengan '" & textoSinAsterisco & "'"

                    ' ShowDialog blocks until the selection form closes, so filaDevuelta and
                    ' CantidadDevuelta are read only after the user has chosen.
                    FrmArticulosSeleccion.ShowDialog()
                    ' Devuelve una fila o Nothing y la cantidad la cantidad
                    AtrapaFilaDevuelta(FrmArticulosSeleccion.filaDevuelta, FrmArticulosSeleccion.CantidadDevuelta)
                    ' AtrapaFilaDevuelta does not total the document itself, so the totals are
                    ' refreshed here.
                    SumarDocumento()
                Else
                    ' Without an asterisk, the lookup tries barcode first, then exact article
                    ' code. Only when both miss does it search description, code and similares for
                    ' the text anywhere.
                    If buscarPorCB(TexCB.Text) Then
                        TexCB.Text = ""
                        TexCB.Focus()
                    ElseIf buscarPorCodArt(TexCB.Text) Then
                        TexCB.Text = ""
                        TexCB.Focus()
                    Else
                        FrmArticulosSeleccion.TipoDoc = EsteDocumento.TipoDocCorto
                        FrmArticulosSeleccion.TipoPVP = EstaCuenta.TipoPVP
                        FrmArticulosSeleccion.sql = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE descripcion LIKE '%" & TexCB.Text & "%'"
                        FrmArticulosSeleccion.sql = FrmArticulosSeleccion.sql & " OR codArt LIKE '%" & TexCB.Text & "%' OR similares LIKE '%" & TexCB.Text & "%'"
                        FrmArticulosSeleccion.Descripcion = "Artículos o similaresque contengan '" & TexCB.Text & "'"

                        FrmArticulosSeleccion.ShowDialog()

                        ' Devuelve una fila o Nothing y la cantidad la cantidad
                        AtrapaFilaDevuelta(FrmArticulosSeleccion.filaDevuelta, FrmArticulosSeleccion.CantidadDevuelta)
                        SumarDocumento()
                    End If
                End If


            End If
        Else
            ' Si la tecla pulsada es una letra
            If e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z Then
                ' Y la ultima tecla sea la misma salvo que se haya metido una cb. Ponerlo aqui evita esperar a que se meta otra Letra para hacer el cambio '
                If ultimoKeyCode = e.KeyCode Then

                    ' Pressing the same letter twice in a row lists articles whose description or
                    ' similares start with the first character of the box, not with the key just
                    ' pressed.
                    FrmArticulosSeleccion.TipoDoc = EsteDocumento.TipoDocCorto
                    FrmArticulosSeleccion.TipoPVP = EstaCuenta.TipoPVP
                    FrmArticulosSeleccion.sql = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE descripcion LIKE '" & Mid(TexCB.Text, 1, 1) & "%'"
                    FrmArticulosSeleccion.sql = FrmArticulosSeleccion.sql & " OR similares LIKE '" & Mid(TexCB.Text, 1, 1) & "%'"
                    FrmArticulosSeleccion.Descripcion = "Articulos o similares que comiencen por '" & Mid(TexCB.Text, 1, 1) & "' "

                    FrmArticulosSeleccion.ShowDialog()


                    ' Devuelve una fila o Nothing y la cantidad la cantidad
                    AtrapaFilaDevuelta(FrmArticulosSeleccion.filaDevuelta, FrmArticulosSeleccion.CantidadDevuelta)

                    SumarDocumento()
                End If
            End If
        End If
        ' Si la tecla pulsada es una letra, siempre, exista o no
        If e.KeyCode >= Keys.A And e.KeyCode <= Keys.Z Then
            ' A letter is remembered for the repeat test. Any other key stores Nothing, which is 0
            ' for an Integer, so a digit typed between two equal letters breaks the repeat.
            ultimoKeyCode = e.KeyCode
        Else
            ultimoKeyCode = Nothing
        End If
    End Sub
#Region "Funciones"

    ''' <summary>
    ''' Counts the account's rows in the pending-collection view when tipo is "F", and in the
    ''' pending-payment view for any other tipo. COUNT yields a single row, so one Read is enough.
    ''' </summary>
    Private Function NumeroDocumentosPendites(ByVal id_cuenta As String, ByVal tipo As String) As Integer
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        If tipo = "F" Then
            cm.CommandText = "SELECT COUNT(id_cuenta) as total FROM v_pendientes_cobro WHERE id_cuenta=?"
        Else
            cm.CommandText = "SELECT COUNT(id_cuenta) as total FROM v_pendientes_pago WHERE id_cuenta=?"
        End If
        cm.Parameters.AddWithValue("@id_cuenta", id_cuenta)
        cm.Connection = cn
        cn.Open()
        Dim dr As OleDb.OleDbDataReader
        dr = cm.ExecuteReader
        dr.Read()
        Dim total As Integer = dr("total")
        dr.Close()
        cn.Close()
        Return total
    End Function

    ''' <summary>
    ''' Rebuilds the operator list sorted by name. Prefixing "" turns a DBNull name into an empty
    ''' string, so null and empty names are both skipped.
    ''' </summary>
    Private Sub CargarOperarios()
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        cm.CommandText = "SELECT * FROM operarios ORDER BY nombre"
        cm.Connection = cn
        cn.Open()
        Dim dr As OleDb.OleDbDataReader
        dr = cm.ExecuteReader
        LisOperarios.Items.Clear()
        HToperarios.Clear()
        While dr.Read
            If "" & dr("nombre") <> "" Then
                LisOperarios.Items.Add(dr("nombre"))
                ' HToperarios is keyed by the shown name, so a name picked in LisOperarios can be
                ' turned back into its Id_Operario.
                HToperarios.Add(dr("nombre"), dr("Id_Operario"))
            End If
        End While
        dr.Close()
        cn.Close()
    End Sub

    ''' <summary>
    ''' Uses two steps: CodigosBarra maps the barcode to a codArt, then the article is read by that
    ''' code. The result is True only when both reads find a row; otherwise no line is added.
    ''' </summary>
    Private Function buscarPorCB(ByVal codigoB As String) As Boolean
        ' Primero buscamos el codArt
        Dim resultado As Boolean = False
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        cm.CommandText = "SELECT * FROM CodigosBarra WHERE CB=?"
        cm.Parameters.AddWithValue("@CB", TexCB.Text)
        cm.Connection = cn
        cn.Open()
        Dim dr As OleDb.OleDbDataReader
        dr = cm.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            Dim codigoArticulo As String = dr("codArt")
            ' Closing the connection releases the open reader, so the same command can run the
            ' article query.
            cn.Close()
            cm.CommandText = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE codArt=?"
            cm.Parameters.Clear()
            cm.Parameters.AddWithValue("@codArt", codigoArticulo)
            cn.Open()
            dr = cm.ExecuteReader
            If dr.HasRows Then
                dr.Read()
                ' An article with id_grupo 0 is a single line. Any other value adds one line for
                ' each member of that group instead.
                If dr("id_grupo") = 0 Then
                    AñadirLinea(dr)
                Else
                    Dim id_grupo As String = dr("id_grupo")
                    cn.Close()
                    cm.CommandText = "SELECT * FROM articulos_grupos WHERE id_grupo=" & id_grupo
                    cm.Parameters.Clear()
                    cn.Open()
                    dr = cm.ExecuteReader
                    Dim cm1 As New OleDb.OleDbCommand
                    ' A second connection runs the per-member query, because the first one still
                    ' holds the articulos_grupos reader during the loop.
                    Dim cn1 As New OleDb.OleDbConnection(pCadenaConexion)
                    cm1.Connection = cn1
                    While dr.Read
                        cm1.CommandText = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE id_articulo=" & dr("id_articulo")
                        cn1.Open()


                        Dim dr1 As OleDb.OleDbDataReader
                        dr1 = cm1.ExecuteReader
                        dr1.Read()
                        AñadirLinea(dr1)
                        cn1.Close()
                    End While
                End If

                ' Totals are recomputed once, after every line has been added, and the document is
                ' flagged as changed so it is saved.
                SumarDocumento()
                resultado = True
                EsteDocumento.HayCambios = True
            End If ' hay id_articulo
        End If
        cn.Close()
        Return resultado
    End Function

    ''' <summary>
    ''' Works like buscarPorCB without the barcode step. The result is set through the function
    ''' name, and the connection is closed on both branches.
    ''' </summary>
    Private Function buscarPorCodArt(ByVal codArt As String) As Boolean
        ' Primero buscamos el codArt
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cm As New OleDb.OleDbCommand
        cm.Connection = cn
        cm.CommandText = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE codArt=?"
        cm.Parameters.AddWithValue("@codArt", codArt)
        cn.Open()
        Dim dr As OleDb.OleDbDataReader
        dr = cm.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            If dr("id_grupo") = 0 Then
                AñadirLinea(dr)
            Else
                Dim id_grupo As String = dr("id_grupo")
                cn.Close()
                cm.CommandText = "SELECT * FROM articulos_grupos WHERE id_grupo=" & id_grupo
                cm.Parameters.Clear()
                cn.Open()
                dr = cm.ExecuteReader
                Dim cm1 As New OleDb.OleDbCommand
                Dim cn1 As New OleDb.OleDbConnection(pCadenaConexion)
                cm1.Connection = cn1
                While dr.Read
                    cm1.CommandText = "SELECT " & sqlCampos & " FROM " & sqlTabla & " WHERE id_articulo=" & dr("id_articulo")
                    cn1.Open()


                    Dim dr1 As OleDb.OleDbDataReader
                    dr1 = cm1.ExecuteReader
                    dr1.Read()
                    AñadirLinea(dr1)
                    cn1.Close()
                End While
            End If

            SumarDocumento()
            buscarPorCodArt = True
            EsteDocumento.HayCambios = True
            cn.Close()
        Else
            cn.Close()
            buscarPorCodArt = False
        End If
    End Function

    ''' <summary>
    ''' Adds one unit of the article in the reader's current row, or raises the quantity of its
    ''' existing line by one. Sales types F, A and P take pvp and igic. Purchase types C, G and E
    ''' take pc and igicCompra. Any other type leaves price and tax empty.
    ''' </summary>
    Private Sub AñadirLinea(ByVal DR As OleDb.OleDbDataReader)
        Dim NewRow As DataRow
        Dim linea As Integer = ExisteArticuloDGV(DR("Id_Articulo"))
        If linea = -1 Then
            NewRow = NuevaFila()
            ' -1 marks a line that is new to the document, the same value the grid's edit handler
            ' gives typed lines.
            NewRow.Item("Id_linea") = -1

            NewRow.Item("Id_Articulo") = DR("Id_Articulo")
            NewRow.Item("descripcion") = DR("descripcion")
            NewRow.Item("codArt") = DR("codArt")
            NewRow.Item("cantidad") = 1

            Select Case EsteDocumento.TipoDocCorto
                Case "F", "A", "P"
                    NewRow.Item("preciotag") = DR("pvp")
                    ' precio holds the price as text with two decimals for display, while
                    ' precioTag keeps the numeric value used in the arithmetic.
                    NewRow.Item("precio") = Format(DR("pvp"), "N2")
                    NewRow.Item("igic") = DR("igic")
                Case "C", "G", "E"
                    NewRow.Item("precioTag") = DR("pc")
                    NewRow.Item("precio") = Format(DR("pc"), "N2")
                    NewRow.Item("igic") = DR("igicCompra")
            End Select
        Else
            NewRow = DS.Tables(0).Rows(linea)
            With NewRow
                .Item("cantidad") += 1
            End With
            ' The grid is repainted and pending messages are processed, so the raised quantity
            ' shows at once.
            DGV.Invalidate()
            Application.DoEvents()
        End If
        ' These amounts ignore discount and tax. For example, preciotag 2.5 with cantidad 3 gives
        ' 7.5. SumarDocumento later overwrites them with discount and tax applied.
        NewRow("importetag") = NewRow("preciotag") * NewRow("cantidad")
        NewRow("importe") = NewRow("precio") * NewRow("cantidad")
        DGV.ClearSelection()
    End Sub

    ' Mono's grid shows a row added to its table only when the next one comes while its new-row line is on,
    ' so the row is added with that line off.
    Private Function NuevaFila() As DataRow
        ' The previous AllowUserToAddRows setting is restored afterwards, so callers see it
        ' unchanged.
        Dim conFilaNueva As Boolean = DGV.AllowUserToAddRows
        DGV.AllowUserToAddRows = False
        NuevaFila = DS.Tables(0).Rows.Add()
        DGV.AllowUserToAddRows = conFilaNueva
    End Function

    ''' <summary>
    ''' Scans the table in order and returns the index of the first row holding that article, or -1.
    ''' The index is a table row index, which callers use with DS.Tables(0).Rows.
    ''' </summary>
    Private Function ExisteArticuloDGV(ByVal Id_articulo As Long) As Integer
        ' Comprueba si una fila tiene un determinado articulo y devuelve su numero
        Dim Inicio As Integer = 0
        For x As Integer = Inicio To DS.Tables(0).Rows.Count - 1
            If IsDBNull(DS.Tables(0).Rows(x).Item("id_articulo")) Then Continue For ' una fila vacía (Intro en la rejilla)
            If DS.Tables(0).Rows(x).Item("id_articulo") = Id_articulo Then
                Return x
            End If
        Next x
        Return -1
    End Function

    ''' <summary>
    ''' Adds the row picked in the selection form with its chosen quantity, or adds that quantity to
    ''' an existing line. Prices are rounded to decimalesPVP or decimalesPC instead of formatted.
    ''' Any exception is shown in a message box and stops nothing else.
    ''' </summary>
    Private Sub AtrapaFilaDevuelta(ByVal devuelta As DataRow, ByVal cantidad As Integer)
        If Not IsNothing(devuelta) Then ' no se ha pulsado escape o filas vacías
            Try

                Dim NewRow As DataRow
                Dim linea As Integer = ExisteArticuloDGV(devuelta("Id_Articulo"))
                If linea = -1 Then
                    NewRow = NuevaFila()
                    NewRow.Item("Id_linea") = -1

                    NewRow.Item("Id_Articulo") = devuelta("Id_Articulo")
                    NewRow.Item("descripcion") = devuelta("descripcion")
                    NewRow.Item("codArt") = devuelta("codArt")
                    NewRow.Item("cantidad") = cantidad

                    Select Case EsteDocumento.TipoDocCorto
                        Case "F", "A", "P"
                            NewRow.Item("preciotag") = devuelta("pvp")
                            NewRow.Item("precio") = Math.Round(devuelta("pvp"), decimalesPVP)
                            NewRow.Item("importetag") = devuelta("pvp") * cantidad
                            NewRow.Item("importe") = Format(devuelta("pvp") * cantidad, "N2")
                            NewRow.Item("igic") = devuelta("igic")
                        Case "C", "G", "E"
                            NewRow.Item("preciotag") = devuelta("pc")
                            NewRow.Item("precio") = Math.Round(devuelta("pc"), decimalesPC)
                            NewRow.Item("importetag") = devuelta("pc") * cantidad
                            NewRow.Item("importe") = Format(devuelta("pc") * cantidad, "N2")
                            NewRow.Item("igic") = devuelta("igicCompra")
                    End Select

                    ' Ayuda a que autoscrolee
                    Dim lastDisplayedScrollingRowIndex As Integer = DGV.Rows.Count - 1
                    ' Scrolling to the last grid row keeps the new line in view.
                    DGV.FirstDisplayedScrollingRowIndex = lastDisplayedScrollingRowIndex
                Else
                    NewRow = DS.Tables(0).Rows(linea)
                    With NewRow
                        ' On an existing line the quantity is added and the price is replaced by
                        ' the returned one. For example, 2 units plus 3 more at pvp 4 give
                        ' cantidad 5 and importetag 20.
                        .Item("cantidad") = .Item("cantidad") + cantidad
                        Select Case EsteDocumento.TipoDocCorto
                            Case "F", "A", "P"
                                NewRow.Item("preciotag") = devuelta("pvp")
                                NewRow.Item("precio") = Math.Round(devuelta("pvp"), decimalesPVP)
                                NewRow.Item("importetag") = devuelta("pvp") * .Item("cantidad")
                                NewRow.Item("importe") = Format(devuelta("pvp") * .Item("cantidad"), "N2")
                                NewRow.Item("igic") = devuelta("igic")
                            Case "C", "G", "E"
                                NewRow.Item("preciotag") = devuelta("pc")
                                NewRow.Item("precio") = Math.Round(devuelta("pc"), decimalesPC)
                                NewRow.Item("importetag") = devuelta("pc") * .Item("cantidad")
                                NewRow.Item("importe") = Format(devuelta("pc") * .Item("cantidad"), "N2")
                                NewRow.Item("igic") = devuelta("igicCompra")
                        End Select
                    End With
                End If
                EsteDocumento.HayCambios = True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try


        End If
        ' The box is cleared and refocused whether or not a row came back, including when the
        ' selection was cancelled.
        TexCB.Text = ""
        TexCB.Focus()
    End Sub
#End Region

End Class
