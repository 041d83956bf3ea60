''' <summary>
''' Resets the application's Access-style database table by table from a form of buttons, each of
''' which asks for confirmation, runs its DELETE/INSERT/UPDATE statements through OleDb and then
''' disables itself. Most handlers share the cn and cmd fields, which the Load handler wires
''' together; a few build their own connection and command instead. BtnBorrarTodo runs BorrrarToda,
''' which repeats nearly all of those steps in one pass without asking. Disabled buttons are the
''' only record of what has run: on closing, the first disabled top-level control leads to an offer
''' to launch a compaction program, and then the process ends.
''' </summary>
Public Class FrmBorradoBD
    ''' <summary>
    ''' Created in the Load handler from pCadenaConexion. Each handler that uses it opens it just
    ''' before its statements and closes it right after, so it must be closed when a handler starts,
    ''' or the next Open throws.
    ''' </summary>
    Dim cn As OleDb.OleDbConnection
    ''' <summary>
    ''' Bound to cn in Load and reused by overwriting CommandText, so each handler must set its own
    ''' text before it executes anything.
    ''' </summary>
    Dim cmd As New OleDb.OleDbCommand

    Private Sub FrmBorradoBD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ctl As Control

        ' Me.Controls holds only the form's direct children, so a control nested inside a
        ' container is not checked here.
        For Each ctl In Me.Controls

            ' Handlers disable their own button once their work is done (BtnArticulos and
            ' BtnBorrarTodo do it first), so a disabled control means at least one reset step was
            ' started.
            If ctl.Enabled = False Then
                Dim br As String
                br = "Para terminar debes compactar la base de datos." & vbNewLine & _
                    "Para compactar el programa debe estar cerrado en todos los ordenadores menos en este." & vbNewLine & _
                    "¿Desea continuar?"

                ' Only a Yes answer launches the compactor; the message warns that the program
                ' must be closed on every other computer before compacting.
                If MsgBox(br, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Anteción") = MsgBoxResult.Yes Then
                    Try
                        Dim rutaCompactador As String
                        ' Application.StartupPath is the folder of the running executable, so the
                        ' compactor is expected beside it.
                        rutaCompactador = Application.StartupPath & "\Compactador2010.exe"
                        ' Process.Start returns without waiting, and the End that follows
                        ' terminates this process at once.
                        Process.Start(rutaCompactador)
                        End
                    Catch ex As Exception
                        ' After this message the End below the If still runs, as it does on a No
                        ' answer, so the program exits whenever any control is disabled.
                        MsgBox(ex.Message)
                    End Try
                End If
                End
            End If
        Next ctl
    End Sub

    Private Sub FrmBorradoBD_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the connection object is created here; nothing is opened until a handler runs.
        cn = New OleDb.OleDbConnection(pCadenaConexion)
        cmd.Connection = cn
    End Sub

    Private Sub BtnAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAgenda.Click
        ' There is no Try here, so an exception from the delete leaves the handler with cn still
        ' open and the button still enabled.
        If MsgBox("Borrar agenda de telefonos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            cmd.CommandText = "DELETE FROM agenda"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnAgenda.Enabled = False
        End If
    End Sub

    Private Sub BtnArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnArticulos.Click
        If MsgBox("Borrar tabla articulos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The button is disabled before any statement runs, so it stays disabled even if a
            ' later delete throws.
            BtnArticulos.Enabled = False
            'ARTÍCULOS
            cmd.CommandText = "DELETE FROM articulos"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            ' Each table is emptied with its own Open/Close pair on the shared connection.
            cmd.CommandText = "DELETE FROM articulos_grupos"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            'CODIGOS DE BARRAS
            cmd.CommandText = "DELETE FROM codigosbarra"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            ' This time the connection stays open across all nine inserts and closes once after
            ' the loops.
            cn.Open()
            ' The two nested loops of three give nine sample articles, one for each family and
            ' subfamily pair.
            For Fa As Integer = 1 To 3
                Dim Familia As String
                Familia = "FAMILIA " & Fa
                For Su As Integer = 1 To 3
                    Dim SubFamilia As String
                    Dim p_GeneraCodigoAlmacen As New ClaseAlmacen
                    Dim Articulo As String
                    SubFamilia = "SUBFAMILIA " & Su
                    ' The "ALEA" prefix is joined to whatever GeneraCodigoAlmacen returns for the
                    ' argument 6; a new ClaseAlmacen is built on every pass.
                    Articulo = "ALEA" & p_GeneraCodigoAlmacen.GeneraCodigoAlmacen(6)
                    ' For Fa=2 and Su=3 the row is 'ARTICULO 23', pvp 2.3, pc 2.3, 'FAMILIA 2',
                    ' 'SUBFAMILIA 3'; the decimal point is concatenated in, so the literal does
                    ' not depend on the machine's number format.
                    cmd.CommandText = "INSERT INTO articulos " & _
                "(codArt,descripcion,pvp,pc,familia, subfamilia) " & _
                "VALUES('" & Articulo & "','ARTICULO " & Fa & Su & "', " & Fa & "." & Su & " , " & Fa & "." & Su & " ,'" & Familia & "','" & SubFamilia & "');"
                    ' A failing insert is ignored and the loop moves on, so fewer than nine
                    ' articles can result without any message.
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception

                    End Try


                Next Su
            Next Fa
            cn.Close()

        End If

    End Sub

    Private Sub BtnBancos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBancos.Click
        If MsgBox("Borrar los movimientos de bancos y cajas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' The wait cursor is put back to the default in the Finally below on every path,
            ' including an exception.
            MVcursor(Me, Cursors.WaitCursor)
            ' There is no Catch, so an exception still leaves the handler, but only after the
            ' Finally has closed cn and reset the cursor.
            Try
            cn.Open()
            cmd.CommandText = "DELETE FROM bancos_movimientos"

            cmd.ExecuteNonQuery()
            cn.Close()
            ' A No here keeps the bank definitions, leaves only the movements deleted, and keeps
            ' the button enabled so the step can be repeated.
            If MsgBox("Borrar la tabla de definición de Bancos y cajas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

                cn.Open()
                cmd.CommandText = "DELETE FROM bancos"
                cmd.ExecuteNonQuery()
                ' Rebuilds 21 bank rows with ids 0 to 20 on the one open connection.
                For i As Integer = 0 To 20
                    cmd.CommandText = "INSERT INTO bancos (id_banco) VALUES (" & i.ToString & ")"
                    cmd.ExecuteNonQuery()
                Next
                ' Only ids 0, 1 and 11 get a name; the other 18 rows keep just their id.
                cmd.CommandText = "UPDATE bancos SET banco='CAJA CENTRAL' WHERE id_banco=0"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "UPDATE bancos SET banco='TPV' WHERE id_banco=1"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "UPDATE bancos SET banco='BANCO' WHERE id_banco=11"
                cmd.ExecuteNonQuery()
                cn.Close()
                ' The button is disabled only when both tables were reset.
                BtnBancos.Enabled = False
                MVcursor(Me, Cursors.Default)
            End If
            Finally
                ' Closes the connection only if it is still open, so the normal path that already
                ' closed it does not close it twice.
                If cn.State <> System.Data.ConnectionState.Closed Then cn.Close()
                MVcursor(Me, Cursors.Default)
            End Try
            MVcursor(Me, Cursors.Default)
        End If


    End Sub

    Private Sub BtnDocumentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDocumentos.Click
        If MsgBox("Borrar documentos?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Document lines are emptied before the documents, followed by the related movement,
            ' serial-number, closing, association and advance-payment tables.
            cmd.CommandText = "DELETE FROM documentos_lineas"

            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            cmd.CommandText = "DELETE FROM documentos"

            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            cmd.CommandText = "DELETE FROM movimientos"

            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            cmd.CommandText = "DELETE FROM nseriecompra"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            cmd.CommandText = "DELETE FROM numserie"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            cmd.CommandText = "DELETE FROM cierres"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            cmd.CommandText = "DELETE FROM documentos_asociados"

            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            cmd.CommandText = "DELETE FROM entregas_a_cuenta"

            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnDocumentos.Enabled = False
        End If
    End Sub

    Private Sub BtnClientesProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClientesProveedores.Click
        If MsgBox("Borrar cuentas de clientes y proveedores?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Accounts 9 and below are kept, so the nine generic accounts rewritten below still
            ' exist.
            cmd.CommandText = "DELETE FROM cuentas WHERE id_cuenta > 9"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            cmd.CommandText = "DELETE FROM entregas_a_cuenta"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            cmd.CommandText = "DELETE FROM vales_devoluciones"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()

            Dim cpe As Long = 999999990
            For i As Integer = 1 To 9
                Dim nom As String
                Dim tel As String
                Dim act As Integer
                Dim tipo As String

                ' Accounts 1 to 4 get fixed generic names, phone digits equal to their id, activo
                ' -1 and type C or P; accounts 5 to 9 become 'RESERVADO' with phone '0', activo 0
                ' and an empty type.
                Select Case i

                    Case 1
                        nom = "CLIENTE GENERICO. VENTAS"
                        tel = "1"
                        ' -1 is the value Access stores for a True Yes/No field, and 0 is False.
                        act = -1
                        tipo = "C"
                    Case 2
                        nom = "PROVEEDOR GENERICO. COMPRAS"
                        tel = "2"
                        act = -1
                        tipo = "P"
                    Case 3
                        nom = "GASTO GENERICO."
                        tel = "3"
                        act = -1
                        tipo = "P"
                    Case 4
                        nom = "ENTREGAS A CUENTA"
                        tel = "4"
                        act = -1
                        tipo = "C"
                    Case Else
                        nom = "RESERVADO"
                        tel = "0"
                        act = 0
                        tipo = ""
                End Select
                ' This is an UPDATE, so an id between 1 and 9 with no existing row is not created;
                ' the statement just changes nothing.
                cmd.CommandText = "UPDATE cuentas SET "
                cmd.CommandText &= "Nombre1='" & nom & "',"
                cmd.CommandText &= "Nombre2='',"
                cmd.CommandText &= "Nombre3='',"
                cmd.CommandText &= "Nombre4='',"
                cmd.CommandText &= "tipo='" & tipo & "',"
                cmd.CommandText &= "telefono='" & tel & "',"
                cmd.CommandText &= "movil='',"
                cmd.CommandText &= "fax='',"
                cmd.CommandText &= "nif='',"
                cmd.CommandText &= "direccion='',"
                cmd.CommandText &= "localidad='',"
                cmd.CommandText &= "cPostal='',"
                cmd.CommandText &= "Provincia='',"
                cmd.CommandText &= "email='',"
                cmd.CommandText &= "www='',"
                cmd.CommandText &= "usuario='',"
                cmd.CommandText &= "clave='',"
                cmd.CommandText &= "formapago='',"
                cmd.CommandText &= "cc='',"
                cmd.CommandText &= "observaciones='',"
                ' The date goes into the SQL as a # literal, the form Jet SQL uses for dates,
                ' built by fechaUSA from the current time.
                cmd.CommandText &= "fecha=#" & fechaUSA(Now) & "#,"
                cmd.CommandText &= "cp=0, "
                cmd.CommandText &= "activo=" & act
                cmd.CommandText &= " WHERE Id_cuenta =" & i & ";"

                cn.Open()
                ' A failing update is ignored, and the Close after the Try still runs, so the loop
                ' carries on with the next account.
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
                cn.Close()


            Next i
            ' External doctors are emptied here as well as in the Operarios handler.
            cmd.CommandText = "DELETE FROM medicos_externos"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnClientesProveedores.Enabled = False
        End If
    End Sub

    Private Sub BtnOpcionesPredefinidas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpcionesPredefinidas.Click
        If MsgBox("Borrar Opciones Predefinidas por el usuario?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            cmd.CommandText = "DELETE FROM opciones_predefinidas"

            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnOpcionesPredefinidas.Enabled = False
        End If
    End Sub

    Private Sub BtnOperarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOperarios.Click
        If MsgBox("Borrar tabla de Operarios?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            ' These locals hide the cn and cmd fields inside this handler, so its connection is
            ' separate from the shared one.
            Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn
            cn.Open()
            cmd.CommandText = "DELETE FROM operarios"
            cmd.ExecuteNonQuery()
            ' Rebuilds 20 operator rows with ids 1 to 20, all at nivel 1, before the named rows
            ' are filled in.
            For i As Integer = 1 To 20
                cmd.CommandText = "INSERT INTO operarios (Id_Operario, nivel) VALUES (" & i.ToString & ", 1)"
                cmd.ExecuteNonQuery()
            Next
            ' Operator 1 gets every permission flag set to -1 and nivel 0; operators 2 and 3 get
            ' only ControlUsuario, and rows 4 to 20 keep just their id and nivel.
            cmd.CommandText = "UPDATE operarios SET nombre='ADMINISTRADOR', clave='api',  ControlUsuario=-1,explotacion=-1,Almacen=-1,Clientes=-1, Proveedores=-1, tpv=-1, Ventas=-1,compras=-1, CerrarCaja=-1,ServicioTecnico=-1, Configuracion=-1, nivel=0 WHERE Id_Operario=1"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "UPDATE operarios SET nombre='USUARIO1', clave='1', ControlUsuario=-1, Configuracion=0, nivel=1 WHERE Id_Operario=2"
            cmd.ExecuteNonQuery()


            cmd.CommandText = "UPDATE operarios SET nombre='USUARIO2', clave='2', ControlUsuario=-1, Configuracion=0, nivel=1 WHERE Id_Operario=3"
            cmd.ExecuteNonQuery()


            ' Neither of these two updates has a WHERE clause, so the cobros and pagos strings go
            ' to all 20 operator rows.
            cmd.CommandText = "UPDATE operarios SET cobros='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 VALE.0 ACUE.0 ANUL.0'"
            cmd.ExecuteNonQuery()

            cmd.CommandText = "UPDATE operarios SET pagos='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 ANUL.0'"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "DELETE FROM medicos_externos"
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnOperarios.Enabled = False
        End If
    End Sub

    Private Sub BtnContadores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnContadores.Click
        If MsgBox("Poner contadores a cero?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Twelve counter columns are set to zero; with no WHERE clause in the statement, every
            ' row of contadores is changed.
            Dim Cont As String = "NumAlbaran=0,NumPresupuesto=0,NumFac=0,NumFacO=0,NumParte=0,NumCompra=0,NumCaja=0,NumCliente=0,NumProveedor=0,NumArticulo=0,NumGasto=0,NumPedido=0"
            cmd.CommandText = "UPDATE contadores SET " & Cont
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnContadores.Enabled = False
        End If
    End Sub

    Private Sub BtnST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnST.Click
        If MsgBox("Borrar tabla de Servicio técnico?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then


            ' Empties the service table in one statement; the BtnBorrarTodo handler also disables
            ' this button, because BorrrarToda empties the same table.
            cmd.CommandText = "DELETE FROM st"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnST.Enabled = False
        End If
    End Sub

    Private Sub BtnConfi_Horizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfi_Horizontal.Click
        If MsgBox("Borrar tabla de configuración Horizontal?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then


            cmd.CommandText = "DELETE FROM confi_horizontal"
            cn.Open()
            cmd.CommandText = "DELETE FROM confi_horizontal"
            cmd.ExecuteNonQuery()
            ' Creates 20 machine rows, ids 1 to 20, each pointed at id_tpv 1.
            For i As Integer = 1 To 20
                cmd.CommandText = "INSERT INTO confi_horizontal (id_maquina,id_tpv) VALUES (" & i.ToString & ",1)"
                cmd.ExecuteNonQuery()
            Next

            ' Only machine 1 is tied to a PC, using the name of the computer running this form.
            cmd.CommandText = "UPDATE confi_horizontal SET nombrePC='" & My.Computer.Name & "' WHERE id_maquina=1"

            cmd.ExecuteNonQuery()
            cn.Close()
            BtnConfi_Horizontal.Enabled = False
        End If
    End Sub

    Private Sub BtnConfi_Vertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnConfi_Vertical.Click
        If MsgBox("Borrar tabla de Configuración Vertical?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ' Uses its own connection and command, hiding the shared fields in this handler.
            Dim cn As New OleDb.OleDbConnection(pCadenaConexion)
            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = cn

            ' Copies each row's por_defecto column into valor1; a row is not deleted, only its
            ' value reset.
            cmd.CommandText = "UPDATE confi_vertical SET valor1=por_defecto"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnConfi_Vertical.Enabled = False
        End If
    End Sub

    Private Sub BtnLIstados_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLIstados.Click
        If MsgBox("Borrar Listados predefinidos po el usuario?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            cmd.CommandText = "DELETE FROM listados_usuarios"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnLIstados.Enabled = False
        End If
    End Sub

    Private Sub FrmBorradoBD_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The cursor passed to MVcursor is set back to the default once the form is shown.
        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub BtnEnviosSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEnviosSMS.Click
        If MsgBox("Borrar tabla de Envios SMS?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            cmd.CommandText = "DELETE FROM moviles_envios"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnEnviosSMS.Enabled = False
        End If
    End Sub

    Private Sub BtnAsuntosPendientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAsuntosPendientes.Click
        If MsgBox("Borrar la tabla de asuntos pendientes?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then


            cmd.CommandText = "DELETE FROM asuntos_pendientes"
            cn.Open()
            cmd.ExecuteNonQuery()
            cn.Close()
            BtnAsuntosPendientes.Enabled = False
        End If
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        ' Closing raises FormClosing, so after any reset step this leads to the compaction prompt
        ' and to the program ending.
        Me.Close()
    End Sub

    Private Sub BtnBorrarTodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBorrarTodo.Click
        ' Disabling this button first means FormClosing sees a disabled control even if
        ' BorrrarToda throws partway.
        BtnBorrarTodo.Enabled = False
        BorrrarToda()
        ' BorrrarToda empties st but never disables BtnST, so that is done here; this line is
        ' skipped if BorrrarToda throws.
        BtnST.Enabled = False
    End Sub
    ''' <summary>
    ''' Same steps as the individual buttons, with these differences: no confirmations, account 4
    ''' gets a longer name, cp is numbered, the cuentas updates are not wrapped in Try,
    ''' and a few confi_vertical keys are set at the end.
    ''' Returns 1 as an Object, since the function has no As clause.
    ''' </summary>
    Function BorrrarToda()
        ' Local cn and cmd hide the form's fields, so this run has its own connection, which the
        ' Finally disposes.
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection(pCadenaConexion)

        cmd.Connection = cn

        ' Only Finally follows, so any exception stops the remaining steps and reaches the caller;
        ' buttons of steps already finished stay disabled.
        Try
        cmd.CommandText = "DELETE FROM agenda"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        BtnAgenda.Enabled = False
        ' BtnArticulos is disabled together with the agenda button, before the article tables are
        ' touched.
        BtnArticulos.Enabled = False
        'ARTÍCULOS
        cmd.CommandText = "DELETE FROM articulos"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "DELETE FROM articulos_grupos"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        'CODIGOS DE BARRAS
        cmd.CommandText = "DELETE FROM codigosbarra"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        ' As in the button handler, one open connection serves all nine sample inserts, and each
        ' failing insert is ignored.
        cn.Open()
        For Fa As Integer = 1 To 3
            Dim Familia As String
            Familia = "FAMILIA " & Fa
            For Su As Integer = 1 To 3
                Dim SubFamilia As String
                Dim p_GeneraCodigoAlmacen As New ClaseAlmacen
                Dim Articulo As String
                SubFamilia = "SUBFAMILIA " & Su
                Articulo = "ALEA" & p_GeneraCodigoAlmacen.GeneraCodigoAlmacen(6)
                cmd.CommandText = "INSERT INTO articulos " & _
            "(codArt,descripcion,pvp,pc,familia, subfamilia) " & _
            "VALUES('" & Articulo & "','ARTICULO " & Fa & Su & "', " & Fa & "." & Su & " , " & Fa & "." & Su & " ,'" & Familia & "','" & SubFamilia & "');"
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try


            Next Su
        Next Fa
        cn.Close()

        cmd.CommandText = "DELETE FROM asuntos_pendientes"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        BtnAsuntosPendientes.Enabled = False

        ''''''''Bancos
        MVcursor(Me, Cursors.WaitCursor)
        ' Unlike BtnBancos there is no second question; movements and bank definitions are always
        ' both rebuilt.
        cn.Open()
        cmd.CommandText = "DELETE FROM bancos_movimientos"

        cmd.ExecuteNonQuery()

        cmd.CommandText = "DELETE FROM bancos"
        cmd.ExecuteNonQuery()
        For i As Integer = 0 To 20
            cmd.CommandText = "INSERT INTO bancos (id_banco) VALUES (" & i.ToString & ")"
            cmd.ExecuteNonQuery()
        Next
        cmd.CommandText = "UPDATE bancos SET banco='CAJA CENTRAL' WHERE id_banco=0"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE bancos SET banco='TPV' WHERE id_banco=1"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE bancos SET banco='BANCO' WHERE id_banco=11"
        cmd.ExecuteNonQuery()
        cn.Close()
        BtnBancos.Enabled = False
        MVcursor(Me, Cursors.Default)
        ''''''clientes


        cmd.CommandText = "DELETE FROM cuentas WHERE id_cuenta > 9"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "DELETE FROM medicos_externos"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "DELETE FROM entregas_a_cuenta"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "DELETE FROM vales_devoluciones"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        ' Gives each kept account its own cp: account 1 gets 999999990, account 2 gets 999999991,
        ' and so on up to account 9 with 999999998.
        Dim cpe As Long = 999999990
        For i As Integer = 1 To 9
            Dim nom As String
            Dim tel As String
            Dim act As Integer
            Dim tipo As String

            Select Case i

                Case 1
                    nom = "CLIENTE GENERICO. VENTAS"
                    tel = "1"
                    act = -1
                    tipo = "C"
                Case 2
                    nom = "PROVEEDOR GENERICO. COMPRAS"
                    tel = "2"
                    act = -1
                    tipo = "P"
                Case 3
                    nom = "GASTO GENERICO."
                    tel = "3"
                    act = -1
                    tipo = "P"
                Case 4
                    nom = "CUENTA GENERICA ENTREGAS A CUENTA"
                    tel = "4"
                    act = -1
                    tipo = "C"
                Case Else
                    nom = "RESERVADO"
                    tel = "0"
                    act = 0
                    tipo = ""
            End Select
            cmd.CommandText = "UPDATE cuentas SET "
            cmd.CommandText &= "Nombre1='" & nom & "',"
            cmd.CommandText &= "Nombre2='',"
            cmd.CommandText &= "Nombre3='',"
            cmd.CommandText &= "Nombre4='',"
            cmd.CommandText &= "tipo='" & tipo & "',"
            cmd.CommandText &= "telefono='" & tel & "',"
            cmd.CommandText &= "movil='',"
            cmd.CommandText &= "fax='',"
            cmd.CommandText &= "nif='',"
            cmd.CommandText &= "direccion='',"
            cmd.CommandText &= "localidad='',"
            cmd.CommandText &= "cPostal='',"
            cmd.CommandText &= "Provincia='',"
            cmd.CommandText &= "email='',"
            cmd.CommandText &= "www='',"
            cmd.CommandText &= "usuario='',"
            cmd.CommandText &= "clave='',"
            cmd.CommandText &= "formapago='',"
            cmd.CommandText &= "cc='',"
            cmd.CommandText &= "observaciones='',"
            cmd.CommandText &= "fecha=#" & fechaUSA(Now) & "#,"
            cmd.CommandText &= "cp=" & cpe.ToString & ", "
            cmd.CommandText &= "activo=" & act
            cmd.CommandText &= " WHERE Id_cuenta =" & i & ";"
            cn.Open()
            ' No Try wraps this call, so one failing account update ends the whole run.
            cmd.ExecuteNonQuery()
            cn.Close()
            cpe += 1
        Next i
        BtnClientesProveedores.Enabled = False
        ' Same rebuild as BtnConfi_Horizontal: machines 1 to 20 with id_tpv 1, and machine 1 named
        ' after this computer.
        cmd.CommandText = "DELETE FROM confi_horizontal"
        cn.Open()
        cmd.CommandText = "DELETE FROM confi_horizontal"
        cmd.ExecuteNonQuery()
        For i As Integer = 1 To 20
            cmd.CommandText = "INSERT INTO confi_horizontal (id_maquina,id_tpv) VALUES (" & i.ToString & ",1)"
            cmd.ExecuteNonQuery()
        Next

        cmd.CommandText = "UPDATE confi_horizontal SET nombrePC='" & My.Computer.Name & "' WHERE id_maquina=1"

        cmd.ExecuteNonQuery()
        cn.Close()
        BtnConfi_Horizontal.Enabled = False


        ' A second connection and command are used for this single update; the Finally disposes
        ' only cn.
        Dim cn1 As New OleDb.OleDbConnection(pCadenaConexion)
        Dim cmd1 As New OleDb.OleDbCommand
        cmd1.Connection = cn1

        cmd1.CommandText = "UPDATE confi_vertical SET valor1=por_defecto"
        cn1.Open()
        cmd1.ExecuteNonQuery()
        cn1.Close()
        BtnConfi_Vertical.Enabled = False


        Dim Cont As String = "NumAlbaran=0,NumPresupuesto=0,NumFac=0,NumFacO=0,NumParte=0,NumCompra=0,NumCaja=0,NumCliente=0,NumProveedor=0,NumArticulo=0,NumGasto=0,NumPedido=0"
        ' The shared local cmd and cn are used again here after the separate connection above.
        cmd.CommandText = "UPDATE contadores SET " & Cont
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        BtnContadores.Enabled = False


        cmd.CommandText = "DELETE FROM listados_usuarios"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        BtnLIstados.Enabled = False


        ' Advance payments are not deleted in this block because they were already emptied in the
        ' accounts step.
        cmd.CommandText = "DELETE FROM documentos_lineas"

        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        cmd.CommandText = "DELETE FROM documentos"

        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        cmd.CommandText = "DELETE FROM movimientos"

        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        cmd.CommandText = "DELETE FROM nseriecompra"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        cmd.CommandText = "DELETE FROM numserie"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "DELETE FROM cierres"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "DELETE FROM documentos_asociados"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        BtnDocumentos.Enabled = False


        ' One connection stays open while operators are deleted, rebuilt as ids 1 to 20 and the
        ' first three are named.
        cn.Open()
        cmd.CommandText = "DELETE FROM operarios"
        cmd.ExecuteNonQuery()
        For i As Integer = 1 To 20
            cmd.CommandText = "INSERT INTO operarios (Id_Operario, nivel) VALUES (" & i.ToString & ", 1)"
            cmd.ExecuteNonQuery()
        Next
        ' Unlike the button handler, operator 1 also gets cobros and pagos strings here.
        cmd.CommandText = "UPDATE operarios SET nombre='ADMINISTRADOR', clave='api', ControlUsuario=-1,explotacion=-1,Almacen=-1,Clientes=-1, Proveedores=-1, tpv=-1,Ventas=-1,compras=-1, CerrarCaja=-1,ServicioTecnico=-1, Configuracion=-1,cobros='EFEC.1 TARJ.11 TALO.11 TRAN.11 RECI.11 VALE.0 ACUE.0 ANUL.0', pagos='EFEC.1 TARJ.11 TALO.11 TRAN.11 RECI.11 ANUL.0' ,nivel=0 WHERE Id_Operario=1"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE operarios SET nombre='USUARIO1', clave='1', ControlUsuario=-1, Configuracion=0, nivel=1 WHERE Id_Operario=2"
        cmd.ExecuteNonQuery()


        cmd.CommandText = "UPDATE operarios SET nombre='USUARIO2', clave='2', ControlUsuario=-1, Configuracion=0, nivel=1 WHERE Id_Operario=3"
        cmd.ExecuteNonQuery()
        cn.Close()
        BtnOperarios.Enabled = False

        cmd.CommandText = "DELETE FROM opciones_predefinidas"

        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        BtnOpcionesPredefinidas.Enabled = False

        cmd.CommandText = "DELETE FROM moviles_envios"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()
        BtnEnviosSMS.Enabled = False


        cmd.CommandText = "DELETE FROM st"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        ' These two updates have no WHERE clause and run after the operator rebuild, so every
        ' operator, operator 1 included, ends with these strings rather than those set above.
        cmd.CommandText = "UPDATE operarios SET cobros='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 VALE.0 ACUE.0 ANUL.0'"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "UPDATE operarios SET pagos='EFEC.1 TARJ.1 TALO.1 TRAN.1 RECI.1 ANUL.0'"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        ' The last three steps set single confi_vertical keys: the 'CLAVE INICIAL' row is removed,
        ' 'CIF' is blanked and 'OCULTAR BOTON COPIA SEGURIDAD' becomes '1'.
        cmd.CommandText = "DELETE FROM confi_vertical WHERE clave='CLAVE INICIAL'"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "UPDATE confi_vertical SET valor1='' WHERE clave='CIF'"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        cmd.CommandText = "UPDATE confi_vertical SET valor1='1' WHERE clave='OCULTAR BOTON COPIA SEGURIDAD'"
        cn.Open()
        cmd.ExecuteNonQuery()
        cn.Close()

        ' The Finally disposes cn before the value reaches the caller, and the BtnBorrarTodo
        ' handler ignores it.
        Return 1
        Finally
            cn.Dispose()
        End Try
    End Function

End Class
