' Edits one record of the articulos table in a Windows Forms window and writes it through OleDb.
' SalvarDatos checks the fields and fills in defaults. It then builds an INSERT when BtnNuevo is
' disabled, or otherwise an UPDATE keyed by LabId_articulo, and returns the article id or 0. Each
' price has two copies: the rounded figure shown in its text box and the unrounded value in the
' box's Tag, which is what gets saved. PonerPVPs and PonerPCs keep the net and tax-inclusive
' prices in step and then call CalculaBeneficio. HayCambios and HayCambiosCB record unsaved
' changes, and BtnAceptar_Click saves the article first and then the CB list.
Partial Public Class FrmArticulosEdicion
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the new or updated Id_articulo, or 0 when a check fails, the command fails, or no
    ''' identity row comes back. Values are mixed into the SQL in two ways: some go in as positional
    ''' ? parameters and some, such as prices, dates and flags, are joined into the text as
    ''' literals.
    ''' </summary>
    Private Function SalvarDatos() As Long
        Dim SQL As String
        Dim Cmd As OleDb.OleDbCommand
        Dim Rs As OleDb.OleDbDataReader
        Dim Conex As OleDb.OleDbConnection

        ' Every early Exit Function below returns this 0. The caller takes any nonzero value as
        ' success.
        SalvarDatos = 0
        'Asegurarnos de que los datos son correctos
        If Trim(TexCodArt.Text) = "" Then
            MsgBox("Hay que especificar un codigo de artículo", MsgBoxStyle.Critical, "Datos erróneos")
            TexCodArt.Focus()
            Exit Function
        End If
        ' BtnNuevo is disabled while a new article is being entered. Only then is the code checked
        ' against the database, because the UPDATE branch never writes CodArt.
        If BtnNuevo.Enabled = False Then
            If CodigoRepetido(TexCodArt.Text) = True Then
                MsgBox("El código del artículo introducido ya esta en la base de datos. Cambie el código y pulse Aceptar.", MsgBoxStyle.Critical, "Datos erróneos")
                TexCodArt.Focus()
                Exit Function
            End If
        End If
        If Trim(TexDescripcion.Text) = "" Then
            MsgBox("Hay que especificar la descripción del artículo", MsgBoxStyle.Critical, "Datos erróneos")
            TexDescripcion.Focus()
            Exit Function
        End If
        ' This check only applies while the picker is visible. Now() includes the time of day, so
        ' a picker text that parses to midnight today counts as earlier and is rejected.
        If CDate(DTPfechaC.Text) < CDate(Now()) And DTPfechaC.Visible = True Then
            MsgBox("La fecha de caducidad debe ser mayo que la fecha actual", MsgBoxStyle.Critical, "Datos erróneos")
            DTPfechaC.Focus()
            Exit Function
        End If
        ' Empty fields are filled before the SQL is built, so that the concatenated account id and
        ' the Val of the minimum always have a value: "-1" for the minimum and "0" for the
        ' account.
        If Trim(TexCantMinima.Text) = "" Then TexCantMinima.Text = "-1"
        If LabID_Cuenta.Text = "" Then LabID_Cuenta.Text = "0"
        ' With stock control off, any typed quantity and minimum are overwritten with 0 and -1.
        If CheControlStock.Checked = False Then
            TexCantidad.Text = "0"
            TexCantMinima.Text = "-1"
        End If
        If Trim(TexCantidad.Text) = "" Then
            TexCantidad.Text = "0"
        End If
        ' A non-numeric PVP1-3 becomes "0" so it can be written as a numeric literal. The UPDATE
        ' branch writes these texts without checking them again.
        If Not IsNumeric(TexPVP1.Text) Then TexPVP1.Text = "0"
        If Not IsNumeric(TexPVP2.Text) Then TexPVP2.Text = "0"
        If Not IsNumeric(TexPVP3.Text) Then TexPVP3.Text = "0"

        'Crear objetos para conectar a la base de datos
        Conex = New OleDb.OleDbConnection(pCadenaConexion)
        Cmd = New OleDb.OleDbCommand
        Cmd.Connection = Conex

        'Crear la consulta SQL, según sea insertar o modificar
        SQL = ""
        If BtnNuevo.Enabled = False Then
            'Es nuevo: Creamos la sentencia INSERT
            SQL = "INSERT INTO articulos ("
            SQL = SQL & "CodArt,Obsoleto,Descripcion,Familia,SubFamilia,Detalles,PVP,PC,IGIC,IGICcompra,Ubicacion,F_Caducidad, Marca,http, Id_cuenta,"
            If PermitirModificarExistenciasAlmacen Then SQL = SQL & "cantidad,"
            SQL = SQL & "CodArtPro,Similares,Imagen,F_modificado,CantMinima,PVP1,PVP2,PVP3,ControlStock,id_almacen"
            SQL = SQL & ") VALUES ("
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexCodArt.Text)
            SQL = SQL & Val(CheObsoleto.Checked) & ","
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexDescripcion.Text)
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexFamilia.Text)
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexSubFamilia.Text)
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexDetalles.Text)
            ' Tags hold the unrounded values set by PonerPVPs/PonerPCs. A decimal comma is swapped
            ' for a point so the SQL literal parses, for example a Tag of 12,5 becomes 12.5.
            SQL = SQL & Replace(TexPVP.Tag, ",", ".") & ","          'pvp tal cual (sin IGIC)
            SQL = SQL & Replace(TexPC.Tag, ",", ".") & ","           'pc tal cual (sin IGIC)
            SQL = SQL & Replace(TexIGIC.Tag, ",", ".") & ","         'igic de venta
            SQL = SQL & Replace(TexIGICcompra.Tag, ",", ".") & ","   'igic de compra

            SQL = SQL & "?,"                                         'Ubicacion
            Cmd.Parameters.AddWithValue("?", TexUbicacion.Text)
            ' The picker date is written as an Access date literal, month first, between # signs.
            SQL = SQL & "#" & DTPfechaC.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,"                  'Fecha de caducidad
            SQL = SQL & "?,"                                         'Marca
            Cmd.Parameters.AddWithValue("?", TexMarca.Text)
            SQL = SQL & "?,"                                         'Http
            Cmd.Parameters.AddWithValue("?", TexHttp.Text)

            ' The account id is joined in as a bare number. It is "0" unless BtnProveedores_Click
            ' chose a provider.
            SQL = SQL & LabID_Cuenta.Text & ","
            If PermitirModificarExistenciasAlmacen Then
                SQL = SQL & "?,"
                ' Val only reads a point as the decimal separator, so the comma is replaced first.
                ' For example, "2,5" gives 2.5 rather than 2.
                Cmd.Parameters.AddWithValue("?", Val(Replace(TexCantidad.Text, ",", ".")))
            End If
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexCodArtPro.Text)
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexSimilares.Text)
            SQL = SQL & "?,"
            Cmd.Parameters.AddWithValue("?", TexImagen.Text)
            ' The modification date is written as the date only, with the time of day dropped.
            SQL = SQL & "#" & Now.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,"
            SQL = SQL & "?,"
            ' An empty or stock-less minimum reaches here as "-1", so -1 is stored.
            Cmd.Parameters.AddWithValue("?", Val(TexCantMinima.Text))

            ' These fields are checked again, so a non-numeric text still yields 0 here.
            If IsNumeric(TexPVP1.Text) = True Then SQL = SQL & TexPVP1.Text.Replace(",", ".") & "," Else SQL = SQL & "0,"
            If IsNumeric(TexPVP2.Text) = True Then SQL = SQL & TexPVP2.Text.Replace(",", ".") & "," Else SQL = SQL & "0,"
            If IsNumeric(TexPVP3.Text) = True Then SQL = SQL & TexPVP3.Text.Replace(",", ".") & "," Else SQL = SQL & "0,"

            SQL = SQL & Val(CheControlStock.Checked) & ",?)"
            ' The warehouse id is the combo position plus one: the first entry gives 1, and no
            ' selection (-1) gives 0.
            Cmd.Parameters.AddWithValue("?", CmbAlmacen.SelectedIndex + 1)

            'Insertar en la base de datos
            Cmd.CommandText = SQL
            ' The connection is opened before the Try. On a failed insert, the message is shown,
            ' the connection is closed and 0 is returned.
            Conex.Open()
            Try
                Cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
                Conex.Close()
                Return 0
            End Try

            'Seleccionar el ID del artículo que acabamos de insertar
            Cmd.Parameters.Clear()
            Cmd.CommandText = "SELECT @@IDENTITY AS ultimo"
            Rs = Cmd.ExecuteReader
            If Rs.HasRows Then
                Rs.Read()
                ' Storing the id in the label matters because BtnAceptar_Click then enables
                ' BtnNuevo, so the next Aceptar runs the UPDATE branch against this row.
                LabId_articulo.Text = Rs.Item("ultimo")
                SalvarDatos = CLng(LabId_articulo.Text)
                HayCambios = False
            Else
                ' With no row returned, HayCambios stays set and 0 is returned.
                SalvarDatos = 0
            End If
            Conex.Close()
        Else
            'Modificar: Creamos la sentencia UPDATE
            SQL = "UPDATE articulos SET "
            ' CodArt is not in the SET list, so an existing article keeps its code.
            SQL = SQL & "Obsoleto=" & Val(CheObsoleto.Checked) & ","
            SQL = SQL & "Descripcion=?,"
            Cmd.Parameters.AddWithValue("?", TexDescripcion.Text)
            SQL = SQL & "Familia=?,"
            Cmd.Parameters.AddWithValue("?", TexFamilia.Text)
            SQL = SQL & "SubFamilia=?,"
            Cmd.Parameters.AddWithValue("?", TexSubFamilia.Text)
            SQL = SQL & "Detalles=?,"
            Cmd.Parameters.AddWithValue("?", TexDetalles.Text)

            SQL = SQL & "PVP=" & Replace(TexPVP.Tag, ",", ".") & ","               'pvp tal cual
            SQL = SQL & "PC=" & Replace(TexPC.Tag, ",", ".") & ","                 'pc tal cual (sin IGIC)
            SQL = SQL & "PVP1=" & Replace(CStr(TexPVP1.Text), ",", ".") & ","       'pvp1
            SQL = SQL & "PVP2=" & Replace(CStr(TexPVP2.Text), ",", ".") & ","       'pvp2
            SQL = SQL & "PVP3=" & Replace(CStr(TexPVP3.Text), ",", ".") & ","       'pvp3

            SQL = SQL & "IGIC=" & Replace(TexIGIC.Tag, ",", ".") & ","              'igic de venta
            SQL = SQL & "IGICcompra=" & Replace(TexIGICcompra.Tag, ",", ".") & ","  'igic de compra
            SQL = SQL & "Ubicacion=?,"
            Cmd.Parameters.AddWithValue("?", TexUbicacion.Text)
            SQL = SQL & "F_Caducidad=#" & DTPfechaC.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,"
            SQL = SQL & "Marca=?,"
            Cmd.Parameters.AddWithValue("?", TexMarca.Text)
            SQL = SQL & "Http=?,"
            Cmd.Parameters.AddWithValue("?", TexHttp.Text)
            SQL = SQL & "Id_cuenta=" & LabID_Cuenta.Text & ","
            ' Unlike the INSERT, cantidad is always written here, whatever
            ' PermitirModificarExistenciasAlmacen says.
            SQL = SQL & "cantidad=?,"
            Cmd.Parameters.AddWithValue("?", Val(Replace(TexCantidad.Text, ",", ".")))
            SQL = SQL & "CodArtPro=?,"
            Cmd.Parameters.AddWithValue("?", TexCodArtPro.Text)
            SQL = SQL & "Similares=?,"
            Cmd.Parameters.AddWithValue("?", TexSimilares.Text)
            SQL = SQL & "Imagen=?,"
            Cmd.Parameters.AddWithValue("?", TexImagen.Text)
            SQL = SQL & "F_modificado=#" & Now.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,"
            SQL = SQL & "CantMinima=?,"
            Cmd.Parameters.AddWithValue("?", Val(TexCantMinima.Text))
            SQL = SQL & "ControlStock=" & Val(CheControlStock.Checked) & ",id_almacen=?"
            Cmd.Parameters.AddWithValue("?", CmbAlmacen.SelectedIndex + 1)
            ' The row is picked by the id held in LabId_articulo, set by the INSERT branch or by
            ' whatever loaded the record.
            SQL = SQL & " WHERE Id_articulo=" & LabId_articulo.Text
            Cmd.CommandText = SQL

            'Modificar en la base de datos
            Try
                ' Here the Open call is inside the Try, so a connection failure is also reported
                ' and returns 0.
                Conex.Open()
                Cmd.ExecuteNonQuery()
                SalvarDatos = CLng(LabId_articulo.Text)
                HayCambios = False
                ' The label shows the same date that was just written to F_modificado.
                LabF_Modificado.Text = Now().ToShortDateString
            Catch ex As Exception
                MsgBox(ex.Message)
                Conex.Close()
                Return 0
            End Try

            Conex.Close()
        End If
    End Function

    Private Sub TexCantMinima_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexCantMinima.KeyUp
        ' Each key release hands the box to SoloNumero.
        SoloNumero(e.KeyCode, TexCantMinima, "", False, False)
    End Sub

    Private Sub TexCB_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexCB.KeyUp
        ' Enter only triggers the add button once the text has at least four characters.
        If e.KeyCode = Keys.Enter And TexCB.Text.Length > 3 Then
            BtnNuevoCB.PerformClick()
        End If
    End Sub

    Private Sub TexIGIC_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexIGIC.SizeChanged

    End Sub

    ''' <summary>
    ''' Marks the article as changed and hides the message left by a previous save.
    ''' </summary>
    Private Sub cambios()
        HayCambios = True
        LabMsg.Visible = False
    End Sub


    Private Sub BtnBorrarCB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarCB.Click
        ' Sets the flag that makes BtnAceptar_Click call SalvarCB.
        LisCB.Items.Remove(LisCB.SelectedItem)
        HayCambiosCB = True
    End Sub

    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        ' The Long result converts to Boolean, so any nonzero id counts as saved. The success
        ' message stays visible until cambios hides it.
        If SalvarDatos() Then
            BtnNuevo.Enabled = True
            LabMsg.Text = "¡Datos salvados correctamente!"
            LabMsg.BackColor = Color.Green
            LabMsg.Visible = True
        End If
        ' The CB list is saved whenever its flag is set, whether or not SalvarDatos succeeded. It
        ' is keyed by the text in TexCodArt.
        If HayCambiosCB Then
            SalvarCB(TexCodArt.Text)
        End If
    End Sub

    Private Sub BtnSubFamilia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSubFamilia.Click
        ' Single quotes are doubled so the family text can sit inside the SQL string literal, for
        ' example D'Or becomes D''Or.
        FrmLista.MostrarLista("SELECT subfamilia FROM V_SUBFAMILIAS WHERE familia='" & Replace(TexFamilia.Text, "'", "''") & "'", TexSubFamilia, Me, False, True, 0)
    End Sub

    ''' <summary>
    ''' Keeps the net price, the tax-inclusive price and the IGIC consistent after the box named by
    ''' caja changes. NoEjecutarChangeEvent is raised for all the writes into the other boxes and
    ''' cleared after CalculaBeneficio. A value that fails to parse is swallowed by the matching Try
    ''' and leaves the other fields unchanged.
    ''' </summary>
    Private Sub PonerPVPs(ByVal caja As TextBox)
        Dim pvp, pvpIGIC, IGIC As Single
        NoEjecutarChangeEvent = True

        Select Case caja.Name
            Case "TexPVP"                                   'Se ha cambiado el pvp
                Try
                    'Poner los PVP directamente
                    TexPVP.Tag = 0
                    ' Converting to Single follows the current culture. Replacing the point lets a
                    ' point typed as the decimal mark parse where the comma is the separator.
                    pvp = Replace(TexPVP.Text, ".", ",")
                    TexPVP.Tag = Math.Round(pvp, ModuleBas.decimalesPVP)       'el valor de pvp en Tag
                    'Calcular PVP+IGIC y ponerlos
                    IGIC = Replace(TexIGIC.Text, ".", ",")  'el IGIC
                    ' Example: a PVP of 10 with IGIC 7 gives 10 + 0.7 = 10.7.
                    pvpIGIC = pvp + (pvp * IGIC / 100)
                    ' The box shows the rounded value, while the Tag keeps the exact result for
                    ' later recalculation.
                    TexPVPconIGIC.Text = Math.Round(pvpIGIC, ModuleBas.decimalesPVP)
                    TexPVPconIGIC.Tag = pvpIGIC
                    'Datos cambiados
                    HayCambios = True
                    LabMsg.Visible = False
                Catch ex As Exception

                End Try


            Case "TexPVPconIGIC"                            'Se ha cambiado el pvp+IGIC
                Try
                    'Poner los PVP+IGIC directamente
                    pvpIGIC = Replace(TexPVPconIGIC.Text, ".", ",")
                    TexPVPconIGIC.Tag = pvpIGIC
                    'Calcular PVP y ponerlos
                    IGIC = Replace(TexIGIC.Text, ".", ",")  'el IGIC
                    pvp = (pvpIGIC * 100) / (100 + IGIC)
                    TexPVP.Text = Math.Round(pvp, ModuleBas.decimalesPVP)
                    TexPVP.Tag = pvp
                    'Datos cambiados
                    HayCambios = True
                    LabMsg.Visible = False
                Catch ex As Exception

                End Try

            Case "TexIGIC"                                  'Se ha cambiado el IGIC
                ' When IGIC is included in the price, the tax-inclusive price is held and the net
                ' one is derived. Otherwise the net price is held. Example: if a held 10.7 has its
                ' IGIC changed to 3, the PVP becomes about 10.39.
                If IGICincluidoEnPrecio = True Then
                    Try
                        pvpIGIC = TexPVPconIGIC.Tag
                        IGIC = Replace(TexIGIC.Text, ".", ",")    'nuevo IGIC
                        TexIGIC.Tag = IGIC
                        pvp = (pvpIGIC * 100) / (100 + IGIC)    'Calcular PVP
                        TexPVP.Text = Math.Round(pvp, ModuleBas.decimalesPVP)
                        TexPVP.Tag = pvp
                        'Datos cambiados
                        HayCambios = True
                        LabMsg.Visible = False
                    Catch ex As Exception
                    End Try
                Else
                    Try
                        pvp = TexPVP.Tag
                        IGIC = Replace(TexIGIC.Text, ".", ",")    'nuevo IGIC
                        TexIGIC.Tag = IGIC
                        pvpIGIC = pvp + (pvp * IGIC / 100)   'Calcular PVP+IGIC
                        TexPVPconIGIC.Text = Math.Round(pvpIGIC, ModuleBas.decimalesPVP)
                        TexPVPconIGIC.Tag = pvpIGIC
                        'Datos cambiados
                        HayCambios = True
                        LabMsg.Visible = False
                    Catch ex As Exception
                    End Try

                End If
        End Select
        CalculaBeneficio()
        NoEjecutarChangeEvent = False
    End Sub

    ''' <summary>
    ''' Does for the purchase price what PonerPVPs does for the sale price, with two differences. In
    ''' the first two cases the IGIC comes from TexIGICcompra.Tag rather than its text. The PC is
    ''' also rounded before the PC+IGIC is computed from it.
    ''' </summary>
    Private Sub PonerPCs(ByVal caja As TextBox)
        Dim pc, pcIGIC, IGIC As Single
        NoEjecutarChangeEvent = True

        Select Case caja.Name
            Case "TexPC"                                   'Se ha cambiado el pc
                Try
                    'Poner el PC directamente
                    pc = Replace(TexPC.Text, ".", ",")
                    pc = Math.Round(pc, ModuleBas.decimalesPC)
                    TexPC.Tag = pc       'el valor de pc en Tag
                    'Calcular PC+IGIC y ponerlo
                    IGIC = TexIGICcompra.Tag  'el IGIC
                    pcIGIC = pc + (pc * IGIC / 100)
                    TexPCconIGIC.Text = Math.Round(pcIGIC, ModuleBas.decimalesPC)
                    TexPCconIGIC.Tag = pcIGIC
                    'Datos cambiados
                    HayCambios = True
                    LabMsg.Visible = False
                Catch ex As Exception

                End Try
            Case "TexPCconIGIC"                            'Se ha cambiado el pc+IGIC
                Try
                    'Poner los PC directamente
                    pcIGIC = Replace(TexPCconIGIC.Text, ".", ",")
                    TexPCconIGIC.Tag = pcIGIC
                    'Calcular PC y ponerlo
                    IGIC = TexIGICcompra.Tag  'el IGIC
                    pc = (pcIGIC * 100) / (100 + IGIC)
                    TexPC.Text = Math.Round(pc, ModuleBas.decimalesPC)
                    TexPC.Tag = pc
                    'Datos cambiados
                    HayCambios = True
                    LabMsg.Visible = False
                Catch ex As Exception

                End Try
            Case "TexIGICcompra"                                  'Se ha cambiado el IGIC
                IGIC = Replace(TexIGICcompra.Text, ".", ",")    'nuevo IGIC
                ' If one PC box is read-only, the editable one is held and the other is derived.
                ' For example, a read-only TexPC is recomputed from TexPCconIGIC.Tag. Only when
                ' both boxes are editable does IGICincluidoEnPrecio decide.
                If TexPC.ReadOnly = True Or TexPCconIGIC.ReadOnly = True Then
                    If TexPC.ReadOnly = True Then
                        Try
                            'Calcular PC y ponerlo
                            pcIGIC = TexPCconIGIC.Tag
                            pc = (pcIGIC * 100) / (100 + IGIC)
                            TexIGICcompra.Tag = IGIC
                            TexPC.Text = Math.Round(pc, ModuleBas.decimalesPC)
                            TexPC.Tag = pc
                        Catch ex As Exception
                        End Try
                    Else
                        Try
                            'Calcular PC+IGIC y ponerlo
                            pc = TexPC.Tag
                            pcIGIC = pc + (pc * IGIC / 100)
                            TexIGICcompra.Tag = IGIC
                            TexPCconIGIC.Text = Math.Round(pcIGIC, ModuleBas.decimalesPC)
                            TexPCconIGIC.Tag = pcIGIC
                        Catch ex As Exception
                        End Try
                    End If
                Else
                    If IGICincluidoEnPrecio = True Then
                        Try
                            'Calcular PC y ponerlo
                            pcIGIC = TexPCconIGIC.Tag
                            pc = (pcIGIC * 100) / (100 + IGIC)
                            TexIGICcompra.Tag = IGIC
                            TexPC.Text = Math.Round(pc, ModuleBas.decimalesPC)
                            TexPC.Tag = pc
                        Catch ex As Exception
                        End Try
                    Else
                        Try
                            'Calcular PC+IGIC y ponerlo
                            pc = TexPC.Tag
                            pcIGIC = pc + (pc * IGIC / 100)
                            TexIGICcompra.Tag = IGIC
                            TexPCconIGIC.Text = Math.Round(pcIGIC, ModuleBas.decimalesPC)
                            TexPCconIGIC.Tag = pcIGIC
                        Catch ex As Exception
                        End Try
                    End If
                End If
                'Datos cambiados
                HayCambios = True
                LabMsg.Visible = False
        End Select
        CalculaBeneficio()
        NoEjecutarChangeEvent = False
    End Sub

    ''' <summary>
    ''' Computes the margin of the displayed PVP over the displayed PC, for example PVP 15 and PC 10
    ''' give 50 %. A PC of 0 raises no exception, since Single division gives infinity or NaN. "? %"
    ''' only appears when a box fails to parse.
    ''' </summary>
    Private Sub CalculaBeneficio()
        Try
            Dim pvp, pc As Single
            pvp = Replace(TexPVP.Text, ".", ",")
            pc = Replace(TexPC.Text, ".", ",")
            LabBeneficioTanto.Text = Math.Round((pvp * 100 / pc) - 100, 2) & " %"
        Catch ex As Exception
            LabBeneficioTanto.Text = "? %"
        End Try
    End Sub

    Private Sub BtnProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProveedores.Click
        ' The wait cursor covers the setup and the modal dialog, and is reset after the dialog
        ' closes.
        MVcursor(Me, Cursors.WaitCursor)

        Dim frm As New FrmVistaH
        ' The query is limited to accounts of tipo 'P'.
        frm.SqlString = "SELECT nombre1,Id_cuenta FROM CUENTAS WHERE tipo='P' "
        frm.SqlStringInicial = frm.SqlString & " ORDER BY nombre1"
        frm.Titulo = "Proveedores"
        frm.NombreTabla = "CUENTAS"
        frm.CampoClave = "Id_cuenta"

        Dim ht As New Hashtable
        ht.Add("nombre1", 470)
        frm.AnchosColumnas = ht

        Dim ht2 As New Hashtable
        ht2.Add("nombre1", "Nombre")
        frm.TitulosColumnas = ht2
        frm.ColorFondo = pCOLOR_PROVEEDOR
        frm.CamposOcultos = "Id_cuenta"
        frm.PermitirModificar = True
        frm.Ancho = 620
        frm.OcultarBotonVista = True

        frm.BotonRetornaFila = New Button
        frm.BotonRetornaFila.Text = "Cojer.."

        frm.ShowDialog()
        ' The account id and name are copied only when a row was accepted. The id is what
        ' SalvarDatos later writes to Id_cuenta.
        If frm.SeleccionOK = True Then
            LabID_Cuenta.Text = frm.FilaDevuelta.Cells("id_cuenta").Value
            LabProveedor.Text = frm.FilaDevuelta.Cells("nombre1").Value
        End If

        MVcursor(Me, Cursors.Default)
    End Sub


    Private Sub BtnMarca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMarca.Click
        ' Fills TexMarca from the V_MARCAS view through FrmLista.
        FrmLista.MostrarLista("SELECT marca FROM V_MARCAS", TexMarca, Me, True, False, 1000)
    End Sub

    Private Sub BtnUbicacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUbicacion.Click
        ' Fills TexUbicacion from the V_UBICACIONES view through FrmLista.
        FrmLista.MostrarLista("SELECT ubicacion FROM V_UBICACIONES", TexUbicacion, Me, False, True, 0)
    End Sub
End Class
