' Closes the till of the terminal named in the configuration: it totals the movements not yet tied
' to a closing (Id_Cierre = 0), by payment form, for customers ("C") and suppliers ("P"), and
' shows them in labels, the grid and a per-operator panel. CalculosCierreCaja fills the shared
' exCC/exCP structures and the grid, and MostrarLabelsCierreCaja turns them into label texts and
' numeric Tags. The close button reads those Tags. It takes a number from CONTADORES, inserts the
' closing row and stamps the pending movements with the new identity. Only then does it post bank
' entries filtered by that identity, optionally print the ticket built in the shared field L, and
' move the cash.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class FrmCerrarCaja


    ''' <summary>
    ''' Operator name set by the caller; it is printed on the ticket, cut to 10 characters in the
    ''' closing row, and passed on to FrmCerrarCajaFinal.
    ''' </summary>
    Public Operario As String
    ''' <summary>
    ''' Ticket text built by ImprimirCierreCaja and drawn by both PrintPage handlers, so it must be
    ''' filled before Print is called.
    ''' </summary>
    Dim L As String

    Dim NumCaja As String = "" 'Para salvar todos los datos del cierre
    Dim Id_cierre As String = "" 'Como campo primario de la tabla cierre de caja
    Dim Id_cierre_Proveedores As String 'Como campo primario de la tabla cierre de caja

    Dim fechaUSA As String = Now.Month & "-" & Now.Day & "-" & Now.Year

    ''' <summary>
    ''' Terminal id read from the configuration on load; every query, label and bank entry here is
    ''' filtered or posted with it.
    ''' </summary>
    Dim ID_TPV As String

    ''' <summary>
    ''' Totals for one side of the closing: a sum per payment form, the overall total (which leaves
    ''' out ACUE), the space-separated document numbers with their count, and the first and last
    ''' document number.
    ''' </summary>
    Public Structure ExtCierre
        Public Total As Single
        Public efec As Single
        Public tarj As Single
        Public talo As Single
        Public tran As Single
        Public reci As Single
        Public acue As Single
        Public TotalNumeroDocs As Long
        Public Documentos As String
        Public Desde As String
        Public Hasta As String
    End Structure

    Private exCC As ExtCierre ' Extructura cierre CLIENTE
    Private exCP As ExtCierre ' Extructura cierre PROVEEDOR


    ''' <summary>
    ''' Set-up order matters: the opening balance must be in LabSaldoInicialCaja.Tag before
    ''' MostrarLabelsCierreCaja adds it to the cash in the till.
    ''' </summary>
    Private Sub FrmCerrarCaja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MVcursor(Me, Cursors.WaitCursor)
        ' Centres the "closed" label on the form, 30 pixels below the middle; it stays hidden
        ' until a closing is saved.
        LabCajaCerrada.Top = (Me.Height - LabCajaCerrada.Height) / 2 + 30
        LabCajaCerrada.Left = (Me.Width - LabCajaCerrada.Width) / 2


        ID_TPV = pConfiguracion.Horizontal("id_tpv")


        LabFrase.Text = "Cierre de caja " & pConfiguracion.NombreBanco(ID_TPV) & " a " & Now.ToShortDateString & " (Salidas) "

        BtnCerrarCaja.Enabled = True

        '---------------------------------------------------------------SALDO INICIAL CAJA Y BANCO
        Dim SaldoInicialCaja As Single = SaldoBanco(ID_TPV, "Saldo Inicial " & pConfiguracion.NombreBanco(ID_TPV))
        ' Text shows the formatted balance, while Tag keeps the number rounded to 2 decimals that
        ' the cash total adds.
        LabSaldoInicialCaja.Text = Format(SaldoInicialCaja, "N2")
        LabSaldoInicialCaja.Tag = Math.Round(SaldoInicialCaja, 2)
        '---------------------------------------------------------------SALDO INICIAL CAJA Y BANCO


        CalculosCierreCaja("P", ID_TPV) ' PROVEEDORES
        ' Suppliers are computed first so exCP.efec is ready for the expenses shown with the
        ' customer view, and the grid ends up showing customers because it is refilled last.
        CalculosCierreCaja("C", ID_TPV) ' CLIENTES

        MostrarLabelsCierreCaja("C", True)

        ' The operator panel is hidden only when this setting is exactly "1"; the printed ticket
        ' checks the same key for "0".
        If pConfiguracion.VerticalClave("OCULTAR FACTURADO POR OPERARIOS", "0") = "1" Then
            GroupOperarios.Visible = False
        Else
            GroupOperarios.Visible = True
        End If

        Me.Location = New Point(0, 0)

    End Sub

    ''' <summary>
    ''' Runs the closing as ordered steps: save the row, stamp the movements, print, post to banks,
    ''' move the cash, copy the database. Each later step depends on Id_cierre or NumCaja from the
    ''' first.
    ''' </summary>
    Private Sub BtnCerrarCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrarCaja.Click
        If LabCajaCerrada.Visible = True Then
            MsgBox("La caja ya está cerrada.", MsgBoxStyle.Critical, "Atención")
            Return
        End If

        ' LabTotal.Tag holds the total of whichever view was shown last, customers or suppliers,
        ' and a zero there stops the closing.
        If LabTotal.Tag = 0 Then
            MsgBox("La caja está vacía.", MsgBoxStyle.Critical, "Atención")
            Return
        End If

        If MsgBox("¿Desea Cerrar Caja en " & pConfiguracion.NombreBanco(ID_TPV) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar") = MsgBoxResult.No Then Return

        ' Reloads the client figures into the grid and labels, so the ticket and the cash checks
        ' below use receipts even if payments were on screen.
        CalculosCierreCaja("C", ID_TPV)
        MostrarLabelsCierreCaja("C", True)
        ' DocumentoSinFactura returns the ids of pending customer movements that have no invoice,
        ' and that table is handed to ActualizaDermaGesFinal.
        ActualizaDermaGesFinal(DocumentoSinFactura)


        '1 - SALVO LA FILA EN LA TABLA DE CIERRES
        If SalvarCierreDeCaja() = 0 Then Return
        ' Showing this label also marks the till as closed for the first check of a later click.
        LabCajaCerrada.Visible = True
        LabCajaCerrada.BringToFront()


        '2 - ACTUALIZO EL CAMPO ID_CIERRE de los MOVIMIENTOS PENDIENTES
        ActualizarId_CierreTablaMovimientos(Id_cierre, ID_TPV)


        '3 - PREGUNTO SI QUIERO IMPRIMIR EL CIERRE
        If MsgBox("¿Imprimir el cierre de caja?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ImprimirCierreCaja()
        End If

        '4 - VOLCAR LOS MOVIMIENTOS DE CLIENTES y PROVEEDOR A BANCOS
        AsientosMovimientosBANCOS(Id_cierre, "EFEC")
        ' Must run after ActualizarId_CierreTablaMovimientos, since each call selects movements by
        ' the new Id_cierre. ACUE is not among the forms posted.
        AsientosMovimientosBANCOS(Id_cierre, "TARJ")
        AsientosMovimientosBANCOS(Id_cierre, "TALO")
        AsientosMovimientosBANCOS(Id_cierre, "TRAN")
        AsientosMovimientosBANCOS(Id_cierre, "RECI")

        '---------------------------------------TESORERIA

        'SI HAY EFECTIVO LO LLEVO A TESORERIA
        If LabTotalEfectivoEnCaja.Tag <> 0 Then
            ' The setting string is converted to Boolean: "1" gives True and "0" gives False. Text
            ' that does not convert raises, shows the message and leaves False, so the cash goes
            ' to the bank entries below.
            Dim EntregarEfectivoALSupervisor As Boolean = False
            Try
                EntregarEfectivoALSupervisor = pConfiguracion.VerticalClave("ENTREGAS EFECTIVO AL SUPERVISOR", "1")
            Catch ex As Exception
                MsgBox("ENTREGAS EFECTIVO AL SUPERVISOR: " & ex.Message)
            End Try


            If EntregarEfectivoALSupervisor Then
                ' Disposing the default instance first makes the next access create a fresh form,
                ' so the values set below are not mixed with an earlier run.
                FrmCerrarCajaFinal.Dispose()
                FrmCerrarCajaFinal.Operario = Me.Operario
                FrmCerrarCajaFinal.NumCaja = NumCaja
                FrmCerrarCajaFinal.TotalEnCaja = LabTotalCaja.Tag
                FrmCerrarCajaFinal.TotalEfectivoCaja = LabTotalEfectivoEnCaja.Tag
                FrmCerrarCajaFinal.ShowDialog()
            Else
                ' The terminal's current balance is moved out as a negative entry on the terminal
                ' and as a positive entry on bank 0.
                Dim SaldoInicialCaja As Single = SaldoBanco(ID_TPV, "")
                AsientoBanco(ID_TPV, Now, "CIERRE CAJA Nº:" & NumCaja & ". SALIDA EFECTIVO.", "", "", -Math.Round(SaldoInicialCaja, 2))
                AsientoBanco(0, Now, "CIERRE CAJA Nº:" & NumCaja & ". ENTRADA EFECTIVO.", "", "", Math.Round(SaldoInicialCaja, 2))
            End If
        End If

        '---------------------------------------TESORERIA


        'GUARDAR LA BASE DE DATAS EN UN PENDRIVER
        If pConfiguracion.VerticalClave("COPIAR BASE DE DATOS A PENDRIVER TRAS CERRAR CAJA", "0") = "1" Then
            ' The copy is attempted only when the connection string contains the database file
            ' name, meaning it points at that file.
            If pCadenaConexion.Contains(pNombreBD) Then
                Dim Unidad As String = pConfiguracion.VerticalClave("UNIDAD O RUTA AL PENDRIVER", "")
                If Unidad <> "" Then
                    ' Makes sure the destination ends in a backslash, so "E:" becomes "E:\" before
                    ' the file name is appended.
                    If Mid(Unidad, Len(Unidad), 1) <> "\" Then
                        Unidad = Unidad & "\"
                    End If
                    Try
                        MsgBox("Inserte el PenDrive en un conector USB ...Y pulse Aceptar", MsgBoxStyle.Information, "Atención")
                        MVcursor(Me, Cursors.WaitCursor)
                        ' Copies the database file from the application folder with the standard
                        ' file dialogs, which can ask before overwriting or show progress. Any
                        ' failure lands in the Catch, which restores the cursor.
                        My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\" & pNombreBD, Unidad & pNombreBD, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs)
                        MVcursor(Me, Cursors.Default)
                        MsgBox("¡Base de datos copiada al PenDrive!", MsgBoxStyle.Information, "Enhorabuena")
                    Catch ex As Exception
                        MVcursor(Me, Cursors.Default)
                        MsgBox(ex.Message)
                    End Try
                Else
                    MsgBox("No se ha definido la letra de la unidad del Pendriver", MsgBoxStyle.Critical, "Antención")
                End If

            End If

        End If

    End Sub

    Private Sub ActualizaDermaGesFinal(ByVal tabla As DataTable)

    End Sub

    ''' <summary>
    ''' Builds the ticket in L as fixed-width text of AnchoEnCaracteres columns and sends it to the
    ''' ticket printer. It reads the label texts left by the last MostrarLabelsCierreCaja and the
    ''' generated operator labels.
    ''' </summary>
    Private Sub ImprimirCierreCaja()
        ' Default width is 40 characters; the same value sizes the separator lines and the column
        ' padding.
        Dim AnchoEnCaracteres As Integer = pConfiguracion.VerticalClave("ANCHO EN CARACTERES CIERRE DE CAJA", "40")
        Dim Raya As String = New String("-"c, AnchoEnCaracteres)

        ' Picks the installed printer whose name equals the configured ticket printer. When none
        ' matches, the printer already set on PDcierreCaja is kept.
        For I As Integer = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
            If Printing.PrinterSettings.InstalledPrinters(I).ToString = pConfiguracion.Horizontal("ImpresoraTickets") Then
                PDcierreCaja.PrinterSettings.PrinterName = Printing.PrinterSettings.InstalledPrinters(I).ToString
                Exit For
            End If
        Next

        Dim Columna1 As String = ""
        Dim Columna2 As String = ""
        ' L is reset so a second print does not append to the previous ticket.
        L = ""
        L = L & Raya & vbCrLf
        L = L & "CIERRE DE CAJA Nº:" & NumCaja & vbCrLf 'Opcional
        L = L & "TERMINAL: " & pConfiguracion.NombreBanco(ID_TPV) & vbCrLf
        L = L & "FECHA-HORA: " & Now.ToString & vbCrLf
        L = L & "OPERARIO: " & Operario & vbCrLf
        L = L & Raya & vbCrLf & vbCrLf

        Columna1 = "TOTAL COBRADO: "
        Columna2 = LabTotal.Text
        ' Right-aligns the amount by padding with the width minus both lengths. With width 40,
        ' "TOTAL COBRADO: " (15) and "1.234,50" (8) get 17 spaces. These fixed captions are not
        ' truncated, so the two parts must fit in the width.
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf


        Columna1 = "TOTAL GASTOS: "
        Columna2 = LabTotalGastosEFECTIVO.Text
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf


        Columna1 = "TOTAL EN CAJA: "
        Columna2 = LabTotalCaja.Text
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf

        L = L & Raya & vbCrLf
        L += "DESGLOSE DE CAJA" & vbCrLf
        L = L & Raya & vbCrLf

        Columna1 = LabEfectivoD.Text & ": "
        Try
            ' Cash on the ticket is the cash taken plus the cash expenses. If either label text
            ' fails to convert to Single, the plain cash text is used.
            Columna2 = Format(CSng(LabEfectivo.Text) + CSng(LabTotalGastosEFECTIVO.Text), "N2")
        Catch ex As Exception
            Columna2 = LabEfectivo.Text
        End Try
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf


        Columna1 = LabTarjetaD.Text & ": "
        Columna2 = LabTarjeta.Text
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf

        Columna1 = LabTalonD.Text & ": "
        Columna2 = LabTalon.Text
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf

        Columna1 = LabTransferenciaD.Text & ": "
        Columna2 = LabTransferencia.Text
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf

        Columna1 = LabReciboD.Text & ": "
        Columna2 = LabRecibo.Text
        L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & vbCrLf

        L = L & Raya & vbCrLf

        If pConfiguracion.VerticalClave("OCULTAR FACTURADO POR OPERARIOS", "0") = "0" Then
            L += "POR OPERARIOS:" & vbCrLf
            L = L & Raya & vbCrLf

            Dim Operario As String = ""
            Dim Importe As String = ""

            For Each Ctrl As Control In GroupOperarios.Controls
                ' Operator lines come from the controls generated in MostrarLabelsCierreCaja,
                ' matched by name prefix. Each amount label is added before its operator label, so
                ' a line is written when the operator label completes the pair, and both are then
                ' reset.
                If Mid(Ctrl.Name, 1, 11) = "LabOperario" Then Operario = Ctrl.Text & ": "
                If Mid(Ctrl.Name, 1, 10) = "LabImporte" Then Importe = Ctrl.Text

                If Operario <> "" And Importe <> "" Then
                    ' The operator name is cut so that name plus amount never exceed the ticket
                    ' width.
                    If Operario.Length > AnchoEnCaracteres - Importe.Length Then Operario = Mid(Operario, 1, AnchoEnCaracteres - Importe.Length)
                    L = L & Operario & Space(AnchoEnCaracteres - Operario.Length - Importe.Length) & Importe & vbCrLf
                    Operario = ""
                    Importe = ""
                End If
            Next
        End If

        If pConfiguracion.VerticalClave("OCULTAR FACTURADO A CLIENTES", "0") = "0" Then
            L = L & Raya & vbCrLf
            L += "POR CLIENTES:" & vbCrLf
            L = L & Raya & vbCrLf

            For Each Fila As DataGridViewRow In DGV.Rows
                ' The customer name is cut to 26 characters, then further if needed to fit beside
                ' "amount form". The notes are appended after the padded line, so they can run
                ' past the width.
                Columna1 = Mid(Fila.Cells("nombre").Value, 1, 26)
                Columna2 = Format(Fila.Cells("importe").Value, "N2") & " " & Fila.Cells("forma").Value
                If Columna1.Length > AnchoEnCaracteres - Columna2.Length Then Columna1 = Mid(Columna1, 1, AnchoEnCaracteres - Columna2.Length)
                L = L & Columna1 & Space(AnchoEnCaracteres - Columna1.Length - Columna2.Length) & Columna2 & " " & Fila.Cells("notas").Value & vbCrLf
                Columna1 = ""
                Columna2 = ""
            Next
        End If

        ' Print raises PDcierreCaja_PrintPage, which draws the whole of L on one page.
        PDcierreCaja.Print()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns the closing number kept in the NumCaja column of CONTADORES. A positive value in any
    ''' row after the first is returned and reset to 0. Otherwise the first row is incremented and
    ''' its new value returned.
    ''' </summary>
    Private Function GeneraNumeroCierreCaja() As String
        Dim Con As New OleDbConnection(pCadenaConexion)
        Dim Cmd As New OleDbCommand
        Cmd.Connection = Con


        Dim MaxNum As String = "0"

        Dim CampoNumCierre As String = "NumCaja"


        Con.Open()

        Dim DB As New DataSet
        Dim DA As OleDbDataAdapter
        Dim SQLite As String

        Con.Close()
        Con = New OleDbConnection(pCadenaConexion)

        ' Select    
        SQLite = "SELECT Id_contador, " & CampoNumCierre & " FROM CONTADORES ORDER BY Id_contador"
        ' Rows are read ordered by Id_contador, so index 0 is the lowest id, which the increment
        ' below expects to be 1.
        DA = New OleDbDataAdapter(SQLite, Con)

        ' InsertComd    Insert Query
        Dim InsertComd As New OleDbCommand("INSERT INTO CONTADORES (" & CampoNumCierre & ") VALUES (0)", Con)
        DA.InsertCommand = InsertComd


        ' Update Query
        Dim UpdateComd As New OleDbCommand("UPDATE CONTADORES SET " & CampoNumCierre & "=@P_VALOR WHERE Id_contador=@P_ID", Con)
        ' The parameters have no source columns, so the values written are the ones set just
        ' before each Update call.
        UpdateComd.Parameters.Add("P_VALOR", OleDbType.Integer)
        UpdateComd.Parameters.Add("P_ID", OleDbType.Integer)
        DA.UpdateCommand = UpdateComd


        ' An empty table gets one row inserted with 0 and is read again, so Rows(0) exists below.
        DB.Clear()

        DA.Fill(DB, "CONTADOR")


        ' Comprobamos si hay filas, (Si la tabla esta vacia)
        If DB.Tables("CONTADOR").Rows.Count = 0 Then
            ' Creamos una fila
            DB.Tables("CONTADOR").Rows.Add()
            ' Grabamos los cambios en la BD
            DA.Update(DB, "CONTADOR")
            DB.Clear()
            DA.Fill(DB, "CONTADOR")
        End If


        Dim SuperadoAlgunNumeroMaximo As Boolean = False
        ' Scans from the last row down to index 1, skipping row 0. With values [7, 0, 12] it
        ' returns 12, writes 0 to that third row and leaves 7 untouched.
        For I As Integer = DB.Tables("CONTADOR").Rows.Count - 1 To 1 Step -1
            If DB.Tables("CONTADOR").Rows(I)(CampoNumCierre) > 0 Then
                MaxNum = DB.Tables("CONTADOR").Rows(I)(CampoNumCierre)
                DB.Tables("CONTADOR").Rows(I)(CampoNumCierre) = 0
                DA.UpdateCommand.Parameters("P_VALOR").Value = 0
                DA.UpdateCommand.Parameters("P_ID").Value = DB.Tables("CONTADOR").Rows(I)("Id_contador")
                DA.Update(DB, "CONTADOR")
                SuperadoAlgunNumeroMaximo = True
                Exit For
            End If
        Next

        ' With no pending row, the first row's value plus one becomes the number: [7, 0] returns 8
        ' and stores 8.
        If SuperadoAlgunNumeroMaximo = False Then
            ' Tomamos el valor de la primera fila
            MaxNum = DB.Tables("CONTADOR").Rows(0)(CampoNumCierre) + 1
            DB.Tables("CONTADOR").Rows(0)(CampoNumCierre) = MaxNum
            DA.UpdateCommand.Parameters("P_VALOR").Value = MaxNum
            ' The update targets Id_contador 1 whatever id row 0 really has.
            DA.UpdateCommand.Parameters("P_ID").Value = 1
            DA.Update(DB, "CONTADOR")
        End If

        Con.Close()

        Return MaxNum.Trim
    End Function

    ''' <summary>
    ''' Inserts the closing row from exCC and exCP and reads its autonumber into Id_cierre. It
    ''' returns 1 on success and 0 when no number was produced or nothing was inserted, and the
    ''' caller stops on 0.
    ''' </summary>
    Private Function SalvarCierreDeCaja() As Long
        Dim Con As New OleDbConnection(pCadenaConexion)
        Dim Cmd As New OleDbCommand

        NumCaja = GeneraNumeroCierreCaja()

        ' NumCaja is a String compared with 0, so VB compares it numerically: "0" stops here, and
        ' a non-numeric string raises.
        If NumCaja = 0 Then
            MsgBox("No se genero el numero de caja")
            Return 0
        End If

        ' A day below 13 is formatted month first before converting to Date; from day 13 on the
        ' culture's short date string is used.
        Dim FechaSinHora As Date
        If Now.Day < 13 Then
            FechaSinHora = Format(Now, "MM/dd/yyyy")  'CIERRE
        Else
            FechaSinHora = Now.ToShortDateString
        End If


        ' Amounts are written as literals with any decimal comma turned into a dot. "total gastos"
        ' is the supplier cash, "total caja" is the customer total plus that figure, efec is
        ' customer plus supplier cash, and cred is always 0.
        Cmd.CommandText = "INSERT INTO cierres " & _
            "(Id_banco,NumCaja,fecha,[total facturado],[total gastos],[total caja],efec,tarj,talo,tran,reci,cred,operario,desde,hasta) " & _
            "VALUES " & _
            "(" & ID_TPV & "," & NumCaja & _
            ",#" & FechaSinHora & "#" & _
            "," & exCC.Total.ToString.Replace(",", ".") & _
            "," & exCP.efec.ToString.Replace(",", ".") & _
            "," & (exCC.Total + exCP.efec).ToString.Replace(",", ".") & _
            "," & (exCC.efec + exCP.efec).ToString.Replace(",", ".") & _
            "," & exCC.tarj.ToString.Replace(",", ".") & _
            "," & exCC.talo.ToString.Replace(",", ".") & _
            "," & exCC.tran.ToString.Replace(",", ".") & _
            "," & exCC.reci.ToString.Replace(",", ".") & _
            ",0,?,?,?)"
        ' The three ? placeholders are positional: operator cut to 10 characters, then first and
        ' last document number, with Nothing replaced by an empty string.
        Cmd.Parameters.AddWithValue("?", Mid(Operario, 1, 10))
        Cmd.Parameters.AddWithValue("?", If(exCC.Desde, ""))
        Cmd.Parameters.AddWithValue("?", If(exCC.Hasta, ""))
        Cmd.Connection = Con
        Con.Open()
        Dim n As Integer = Cmd.ExecuteNonQuery
        If n = 0 Then
            Con.Close()
            MsgBox("No se inserto el cierre de caja")
            Return 0
        End If

        ' INICIA Y ABRE LA CONEXION CON LA BASE DE DATOS
        Cmd.Parameters.Clear()
        ' @@IDENTITY is read on the same open connection as the INSERT, so it returns the id just
        ' created; closing the connection first would lose it.
        Cmd.CommandText = "SELECT @@IDENTITY AS ultimo"

        Dim DR As OleDbDataReader
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()

        ' Id_cierre stays as a string and is later written into SQL and converted to Long by
        ' AsientosMovimientosBANCOS.
        Id_cierre = DR("ultimo")
        DR.Close()
        Con.Close()
        ' FINALIZA Y CIERRA LA CONEXION CON LA BASE DE DATOS

        Return 1

    End Function


    ' Actualiza el apartado CIERRE_ID de la tablas V_MOVIMIENTOS de los movimientos
    ' que se hayan realizado y que no se han contado hasta que se produce el cierre de caja
    Private Sub ActualizarId_CierreTablaMovimientos(ByVal NuevoID_cierre As String, ByVal IdTerminal As Byte)
        ' IdTerminal is a Byte, so the terminal id must convert to 0–255. Once this runs, the
        ' Id_Cierre = 0 filters used by the totals no longer find these movements.
        Dim Con As New OleDbConnection(pCadenaConexion)
        Dim Cmd As New OleDbCommand
        Cmd.Connection = Con
        ' Every movement of this terminal still at Id_Cierre 0 receives the new closing id,
        ' customers and suppliers alike.
        Cmd.CommandText = "UPDATE v_movimientos SET Id_cierre=" & NuevoID_cierre & " WHERE Id_Cierre = 0  AND Id_TPV=" & IdTerminal & ";"
        Con.Open()
        Dim n As Integer = Cmd.ExecuteNonQuery
        Con.Close()
    End Sub

    ' Introducir en tabla Movimiento Banco todos la venta de caja
    Private Sub AsientosMovimientosBANCOS(ByVal Id_ciere As Long, ByVal forma As String)
        ' For one payment form, posts each movement of the closing to the banks: customer rows as
        ' "ENTRADA" on their own bank, supplier rows as "SALIDA". A supplier row with no bank goes
        ' to bank "1".
        Dim Con As New OleDbConnection(pCadenaConexion)

        Dim Cmd As New OleDbCommand
        Cmd.Connection = Con

        Dim DR As OleDbDataReader

        Dim FechaSinHora As Date
        ' Same date choice as SalvarCierreDeCaja, month-first text only for days below 13, so all
        ' entries of one closing share the closing date.
        If Now.Day < 13 Then
            FechaSinHora = Format(Now(), "MM/dd/yyyy")  'CIERRE
        Else
            FechaSinHora = Now.ToShortDateString
        End If


        ' The connection is closed after each reader and reopened, since AsientoBanco is called
        ' while the reader is still open.
        Cmd.CommandText = "SELECT * FROM V_MOVIMIENTOS WHERE id_cierre=" & Id_ciere & " AND forma='" & forma & "' AND tipo='C';"
        Con.Open()
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        Do While DR.Read()
            AsientoBanco(DR("ID_banco"), FechaSinHora, "CIERRE CAJA Nº:" & NumCaja & ". ENTRADA " & forma, "", DR("numDoc"), DR("importe"))
        Loop
        DR.Close()
        Con.Close()

        Cmd.CommandText = "SELECT * FROM V_MOVIMIENTOS WHERE id_cierre=" & Id_ciere & " AND forma='" & forma & "' AND tipo='P';"
        Con.Open()
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        Dim Id_banco As String
        Do While DR.Read()
            If IsDBNull(DR("ID_banco")) Then
                Id_banco = "1"
            Else
                Id_banco = DR("ID_banco")
            End If
            AsientoBanco(Id_banco, FechaSinHora, "CIERRE CAJA Nº:" & NumCaja & ". SALIDA " & forma, "", DR("numDoc"), DR("importe"))
        Loop

        DR.Close()
        Con.Close()
    End Sub


    ' Selecciona aquellos documentos que no tienen factura, como por ejemplo
    ' los movimientos que se han hecho posteriores a la última facturación.
    Private Function DocumentoSinFactura() As DataTable
        ' Returns a table of id_documento for this terminal's pending customer movements whose
        ' factura is Null or empty.
        Dim Con As New OleDbConnection(pCadenaConexion)
        Con.Open()

        Dim SQLstring As String

        SQLstring = "SELECT id_documento FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & ID_TPV & " AND tipo='C' AND (factura IS NULL OR factura ='');"

        Dim DAnotas As New OleDbDataAdapter(SQLstring, Con)
        Dim DTnotas As New DataTable
        DAnotas.Fill(DTnotas)
        Con.Close()
        Return DTnotas
    End Function


    ' devuelve todos los totales con importe iguales con la misma forma
    Private Sub CalculosCierreCaja(ByVal Cliente_o_Proveedor As String, ByVal IdTerminal As Byte)
        ' Fills the grid and either exCC or exCP from this terminal's pending movements of one
        ' side ("C" or "P"). Each SUM returns Null when no rows match, and Null is kept as 0, so
        ' an empty till gives all zeros and empty Desde/Hasta.
        MVcursor(Me, Cursors.WaitCursor)
        MDI.Cursor = Cursors.WaitCursor
        Dim Con As New OleDbConnection(pCadenaConexion)
        Con.Open()
        Dim Totala As Single
        Dim Desde As String
        Dim Hasta As String

        Dim DA As OleDbDataAdapter

        ' The overall total leaves out ACUE; that form is summed on its own below and kept only
        ' for customers.
        Dim SQLstring As String = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' AND forma <> 'ACUE';"

        Dim Cmd As New OleDbCommand(SQLstring, Con)

        Dim DR As OleDbDataReader

        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()

        Totala = 0
        If IsDBNull(DR("total")) = False Then Totala = Math.Round(DR("total"), 2)

        DR.Close()


        Cmd.CommandText = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' AND forma='EFEC';"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()


        Dim efec As Single
        efec = 0
        If IsDBNull(DR("total")) = False Then efec = Math.Round(DR("total"), 2)
        DR.Close()

        Cmd.CommandText = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' AND forma='TALO';"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()
        Dim talo As Single
        talo = 0
        If IsDBNull(DR("total")) = False Then talo = Math.Round(DR("total"), 2)
        DR.Close()

        Cmd.CommandText = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' AND forma='TARJ';"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()
        Dim tarj As Single
        tarj = 0
        If IsDBNull(DR("total")) = False Then tarj = Math.Round(DR("total"), 2)
        DR.Close()

        Cmd.CommandText = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' AND forma='TRAN';"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()
        Dim tran As Single
        tran = 0
        If IsDBNull(DR("total")) = False Then tran = Math.Round(DR("total"), 2)
        DR.Close()

        Cmd.CommandText = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' AND forma='RECI';"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()
        Dim reci As Single
        reci = 0
        If IsDBNull(DR("total")) = False Then reci = Math.Round(DR("total"), 2)
        DR.Close()

        Cmd.CommandText = "SELECT Sum(importe) AS Total FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' AND forma='ACUE';"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        DR.Read()
        Dim acue As Single
        acue = 0
        If IsDBNull(DR("total")) = False Then acue = Math.Round(DR("total"), 2)
        DR.Close()

        ' Desde and Hasta are the document numbers of the lowest and highest id_movimiento still
        ' pending.
        Cmd.CommandText = "SELECT TOP 1 numdoc FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' ORDER BY id_movimiento ASC;"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        Desde = ""
        If DR.HasRows() Then
            DR.Read()
            Desde = DR("numdoc")
        End If
        DR.Close()

        Cmd.CommandText = "SELECT TOP 1 numdoc FROM V_MOVIMIENTOS WHERE Id_Cierre = 0 AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "' ORDER BY id_movimiento DESC;"
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores
        Hasta = ""
        If DR.HasRows() Then
            DR.Read()
            Hasta = DR("numdoc")
        End If
        DR.Close()

        ' The listing also leaves out ACUE, so the grid and the document list match the overall
        ' total rather than the per-form sums.
        SQLstring = "SELECT NumDoc,Factura, Nombre, Importe, Forma, Notas FROM V_MOVIMIENTOS WHERE Id_Cierre = 0  AND forma <> 'ACUE' "
        SQLstring = SQLstring + "AND id_tpv=" & IdTerminal & " AND tipo='" & Cliente_o_Proveedor & "';"


        Cmd = New OleDbCommand(SQLstring, Con)

        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores

        Dim Documentos As String = ""

        Dim TotalNumeroDocs As Long = 0
        ' First pass over the rows builds the document list and count, e.g. two rows give "A1 A2 "
        ' and 2; the adapter below runs the same query again to fill the grid.
        Do While DR.Read()
            Documentos += DR("numdoc") & " "
            TotalNumeroDocs += 1
        Loop
        DR.Close()

        DA = New OleDbDataAdapter(Cmd)
        Dim DT As New DataTable
        DA.Fill(DT)
        Dim Vista As New DataView(DT)
        ' The grid shows the rows sorted by payment form in descending order through a DataView
        ' over the filled table.
        Vista.Sort = "forma DESC"

        DGV.DataSource = Vista
        DGV.Columns("factura").Visible = False
        DGV.Columns("importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("importe").Width = 80
        DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        DGV.Columns("nombre").Width = 250
        DGV.Columns("numdoc").Width = 80
        DGV.Columns("forma").Width = 50
        DGV.Columns("notas").Width = 120

        LabCheSum.Tag = 0
        ' Sums the grid's amounts into LabCheSum as a check figure to compare with the total
        ' computed by SQL.
        For Each r As DataGridViewRow In DGV.Rows
            LabCheSum.Tag += r.Cells("importe").Value
        Next
        LabCheSum.Text = Format(LabCheSum.Tag, "N2")

        Con.Close()

        ' Any value other than "C" is stored as supplier data; exCP.acue is not written and keeps
        ' its earlier value.
        If Cliente_o_Proveedor = "C" Then
            exCC.Total = Totala
            exCC.efec = efec
            exCC.tarj = tarj
            exCC.talo = talo
            exCC.tran = tran
            exCC.reci = reci
            exCC.acue = acue

            exCC.TotalNumeroDocs = TotalNumeroDocs
            exCC.Documentos = Documentos
            exCC.Desde = Desde
            exCC.Hasta = Hasta

        Else
            exCP.Total = Totala
            exCP.efec = efec
            exCP.tarj = tarj
            exCP.talo = talo
            exCP.tran = tran
            exCP.reci = reci

            exCP.TotalNumeroDocs = TotalNumeroDocs
            exCP.Documentos = Documentos
            exCP.Desde = Desde
            exCP.Hasta = Hasta
        End If
        MVcursor(Me, Cursors.Default)
    End Sub


    ''' <summary>
    ''' Copies exCC or exCP into the labels, shows only the payment forms the configuration allows
    ''' for that side, and rebuilds the per-operator panel. Tags keep the rounded numbers that later
    ''' sums and the close button read, and Texts show them with "N2".
    ''' </summary>
    Private Sub MostrarLabelsCierreCaja(ByVal TipoCP As String, ByVal ConGastosEfectivos As Boolean)
        MVcursor(Me, Cursors.WaitCursor)
        Dim ex As ExtCierre    'Extructura
        ' The supplier view hides the cash group and the totals that only make sense for customer
        ' receipts.
        If TipoCP = "P" Then
            'Cargo la extructura con los datos del proveedor
            ex = exCP
            GroupEfectivo.Visible = False
            LabTotalGastosDesc.Visible = False
            LabTotalGastosEFECTIVO.Visible = False
            LabTotalCajaD.Visible = False
            LabTotalCaja.Visible = False
            LabTotalD.Text = "Total pagado"

            LabFrase.Text = "Cierre de caja " & pConfiguracion.NombreBanco(ID_TPV) & " a " & Now.ToShortDateString & " (Salidas) "

            If pConfiguracion.PermitirPagoEFEC = False Then
                LabEfectivo.Visible = False
                LabEfectivoD.Visible = False
            Else
                LabEfectivo.Visible = True
                LabEfectivoD.Visible = True
            End If

            If pConfiguracion.PermitirPagoTARJ = False Then
                LabTarjeta.Visible = False
                LabTarjetaD.Visible = False
            Else
                LabTarjeta.Visible = True
                LabTarjetaD.Visible = True
            End If

            If pConfiguracion.PermitirPagoTALO = False Then
                LabTalon.Visible = False
                LabTalonD.Visible = False
            Else
                LabTalon.Visible = True
                LabTalonD.Visible = True
            End If
            If pConfiguracion.PermitirPagoTRAN = False Then
                LabTransferencia.Visible = False
                LabTransferenciaD.Visible = False
            Else
                LabTransferencia.Visible = True
                LabTransferenciaD.Visible = True
            End If

            If pConfiguracion.PermitirPagoRECI = False Then
                LabRecibo.Visible = False
                LabReciboD.Visible = False
            Else
                LabRecibo.Visible = True
                LabReciboD.Visible = True
            End If

        Else  'O sea CLIENTES
            ex = exCC
            GroupEfectivo.Visible = True
            LabTotalGastosDesc.Visible = True
            LabTotalGastosEFECTIVO.Visible = True
            LabTotalCajaD.Visible = True
            LabTotalCaja.Visible = True
            LabTotalD.Text = "Total cobrado"
            LabFrase.Text = "Cierre de caja " & pConfiguracion.NombreBanco(ID_TPV) & " a " & Now.ToShortDateString & " (Entradas) "

            If pConfiguracion.PermitirCobroEFEC = False Then
                LabEfectivo.Visible = False
                LabEfectivoD.Visible = False
            Else
                LabEfectivo.Visible = True
                LabEfectivoD.Visible = True
            End If

            If pConfiguracion.PermitirCobroTARJ = False Then
                LabTarjeta.Visible = False
                LabTarjetaD.Visible = False
            Else
                LabTarjeta.Visible = True
                LabTarjetaD.Visible = True
            End If

            If pConfiguracion.PermitirCobroTALO = False Then
                LabTalon.Visible = False
                LabTalonD.Visible = False
            Else
                LabTalon.Visible = True
                LabTalonD.Visible = True
            End If

            If pConfiguracion.PermitirCobroTRAN = False Then
                LabTransferencia.Visible = False
                LabTransferenciaD.Visible = False
            Else
                LabTransferencia.Visible = True
                LabTransferenciaD.Visible = True
            End If

            If pConfiguracion.PermitirCobroRECI = False Then
                LabRecibo.Visible = False
                LabReciboD.Visible = False
            Else
                LabRecibo.Visible = True
                LabReciboD.Visible = True
            End If

        End If

        ' Total is shown, and its Tag is the value the close button tests for zero.
        LabTotal.Tag = Math.Round(ex.Total, 2)
        LabTotal.Text = Format(LabTotal.Tag, "N2")

        LabEfectivo.Tag = Math.Round(ex.efec, 2)
        LabEfectivo.Text = Format(LabEfectivo.Tag, "N2")


        LabEfectivoBis.Tag = Math.Round(ex.efec, 2)
        LabEfectivoBis.Text = Format(LabEfectivoBis.Tag, "N2")


        ' Expenses come from exCP.efec whichever side is shown; the supplier view passes False, so
        ' they become 0 there.
        If ConGastosEfectivos Then
            LabEfectivoG.Tag = Math.Round(exCP.efec, 2)
            LabEfectivoG.Text = Format(LabEfectivoG.Tag, "N2")
            LabTotalGastosEFECTIVO.Tag = Math.Round(exCP.efec, 2)
            LabTotalGastosEFECTIVO.Text = Format(LabTotalGastosEFECTIVO.Tag, "N2")

        Else
            LabEfectivoG.Tag = 0
            LabEfectivoG.Text = Format(LabEfectivoG.Tag, "N2")
            LabTotalGastosEFECTIVO.Tag = 0
            LabTotalGastosEFECTIVO.Text = Format(LabTotalGastosEFECTIVO.Tag, "N2")
        End If


        ' Cash in the till is the cash taken plus the opening balance plus the cash expenses:
        ' 100.00 + 50.00 + 20.00 gives 170.00.
        LabTotalEfectivoEnCaja.Tag = Math.Round(LabEfectivo.Tag + LabSaldoInicialCaja.Tag + LabEfectivoG.Tag, 2)
        LabTotalEfectivoEnCaja.Text = Format(LabTotalEfectivoEnCaja.Tag, "N2")

        LabTalon.Tag = Math.Round(ex.talo, 2)
        LabTalon.Text = Format(LabTalon.Tag, "N2")
        LabTarjeta.Tag = Math.Round(ex.tarj, 2)
        LabTarjeta.Text = Format(LabTarjeta.Tag, "N2")
        LabTransferencia.Tag = Math.Round(ex.tran, 2)
        LabTransferencia.Text = Format(LabTransferencia.Tag, "N2")
        LabRecibo.Tag = Math.Round(ex.reci, 2)
        LabRecibo.Text = Format(LabRecibo.Tag, "N2")
        ' Total in the till is the shown total plus the cash expenses, and the close button passes
        ' it to FrmCerrarCajaFinal.
        LabTotalCaja.Tag = CSng(LabTotal.Tag + LabTotalGastosEFECTIVO.Tag)
        LabTotalCaja.Text = Format(LabTotalCaja.Tag, "N2")

        '--------------------- VERIFICANDO TOTALES CON OPERARIOS -----------
        Dim Con As New OleDbConnection(pCadenaConexion)
        Dim Cmd As New OleDbCommand
        Dim SQLstring As String

        ' Removes every control from the group, walking backwards so the indexes stay valid; only
        ' the generated amount and operator labels are disposed.
        Dim n As Integer = GroupOperarios.Controls.Count
        For I As Integer = n - 1 To 0 Step -1
            Dim Quitado As Control = GroupOperarios.Controls(I)
            GroupOperarios.Controls.RemoveAt(I)
            If Quitado.Name.StartsWith("LabImporte") OrElse Quitado.Name.StartsWith("LabOperario") Then Quitado.Dispose()
        Next

        If TipoCP = "P" Then
            SQLstring = "SELECT * FROM V_MOVIMIENTOS_SIN_CERRAR WHERE TIPO='P' AND Id_TPV=" & ID_TPV & ";"
        Else
            SQLstring = "SELECT * FROM V_MOVIMIENTOS_SIN_CERRAR WHERE TIPO='C' AND Id_TPV=" & ID_TPV & ";"
        End If
        Cmd.CommandText = SQLstring
        Cmd.Connection = Con

        Con.Open()
        Dim DR As OleDbDataReader
        DR = Cmd.ExecuteReader() ' devuelve un conjunto de valores

        Dim LabImporte As Label
        Dim LabOperario As Label
        Dim contador As Integer = 0
        Dim Suma As Single = 0
        ' Each row is one line lower, by the template height plus 6 pixels: with height 20 the
        ' lines sit 0, 26, 52 pixels below the template.
        Dim VariacionAlto As Integer = LabOculto.Height + 6
        Do While DR.Read()
            'LabImporte
            LabImporte = New Label
            LabImporte.Name = "LabImporte" & Trim(contador)
            LabImporte.Font = LabOculto.Font
            LabImporte.BackColor = LabOculto.BackColor
            LabImporte.ForeColor = Color.Black
            LabImporte.Width = LabOculto.Width
            LabImporte.Height = LabOculto.Height
            LabImporte.Text = Format(DR("subTotal"), "N2")
            LabImporte.TextAlign = ContentAlignment.MiddleRight
            ' Generated labels copy the size and position of the LabOculto/LabOcultoD templates
            ' and are named with a running counter that the ticket code matches by prefix.
            LabImporte.Location = New Point(LabOculto.Left, LabOculto.Top + VariacionAlto * contador)
            GroupOperarios.Controls.Add(LabImporte)
            ' Suma adds subTotal of each row of the view, giving a second total to set against the
            ' movements.
            Suma += DR("subTotal")

            'LabOperario
            LabOperario = New Label
            LabOperario.Name = "LabOperario" & Trim(contador)
            LabOperario.Font = LabOcultoD.Font
            LabOperario.BackColor = GroupOperarios.BackColor
            LabOperario.ForeColor = Color.White
            LabOperario.Width = LabOcultoD.Width
            LabOperario.Height = LabOcultoD.Height
            LabOperario.Text = "" & DR("operario")
            LabOperario.TextAlign = ContentAlignment.MiddleRight
            LabOperario.Location = New Point(LabOcultoD.Left, LabOcultoD.Top + VariacionAlto * contador)
            GroupOperarios.Controls.Add(LabOperario)

            contador = contador + 1
        Loop
        DR.Close()
        Con.Close()
        ' Shows the per-operator sum as a check figure.
        LabContraO.Text = Format(Suma, "N2")
        '--------------------- VERIFICANDO TOTALES CON OPERARIOS -----------
        MVcursor(Me, Cursors.Default)
        MDI.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Closes the form without saving or posting anything.
    ''' </summary>
    Private Sub ComCancelarEfectivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Draws the shared text L for PDarqueo. Zero X uses a 9-point font, any other X a 12-point
    ''' one, and a non-numeric setting raises on conversion.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDarqueo.PrintPage
        Dim Tipo As New System.Drawing.Font("COURIER NEW", 12, FontStyle.Bold)
        Dim x As Integer = pConfiguracion.VerticalClave("X MM ARQUEO DE CAJA", "0")
        Dim y As Integer = pConfiguracion.VerticalClave("Y MM ARQUEO DE CAJA", "0")
        If x = 0 Then Tipo = New System.Drawing.Font("COURIER NEW", 9, FontStyle.Bold)
        e.Graphics.DrawString(L, Tipo, System.Drawing.Brushes.Black, x, y)
    End Sub

    ''' <summary>
    ''' Greys the grid rows named "ENTREGAS A CUENTA" once the form is visible, then restores the
    ''' cursor set during loading.
    ''' </summary>
    Private Sub FrmCerrarCaja_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        For I As Integer = 0 To DGV.Rows.Count - 1
            If DGV.Rows(I).Cells("nombre").Value = "ENTREGAS A CUENTA" Then DGV.Rows(I).DefaultCellStyle.BackColor = Color.LightGray
        Next
        MVcursor(Me, Cursors.Default)
    End Sub


    ''' <summary>
    ''' Draws the ticket text L in a single call, so all of it must fit on one page.
    ''' </summary>
    Private Sub PDcierreCaja_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDcierreCaja.PrintPage
        Dim Tipo As New System.Drawing.Font("COURIER NEW", 12, FontStyle.Bold)
        ' Prefixing "0" makes an empty setting read as 0 and leaves a number unchanged ("15"
        ' becomes "015", which is 15).
        Dim x As Integer = CInt("0" & pConfiguracion.VerticalClave("X MM ARQUEO DE CAJA", "0"))
        Dim y As Integer = CInt("0" & pConfiguracion.VerticalClave("Y MM ARQUEO DE CAJA", "0"))
        If x = 0 Then Tipo = New System.Drawing.Font("COURIER NEW", 9, FontStyle.Bold)

        e.Graphics.DrawString(L, Tipo, System.Drawing.Brushes.Black, x, y)
    End Sub

    ''' <summary>
    ''' Widens the form by the width of GroupContra and places that group at the old right edge, so
    ''' it appears beside the existing content.
    ''' </summary>
    Private Sub LabCajaCerrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabCajaCerrada.Click
        GroupContra.Left = Me.Width
        Me.Width += GroupContra.Width
    End Sub

    ''' <summary>
    ''' Switches to the customer view; the expenses shown come from exCP as last computed.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        CalculosCierreCaja("C", ID_TPV) ' CLIENTES
        MostrarLabelsCierreCaja("C", True)
        GroupBox1.Text = "Desglose de Facturación (COBROS)"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CalculosCierreCaja("P", ID_TPV) ' PROVEEDORES
        ' The supplier view passes False, so cash expenses show as 0 and the cash in the till is
        ' opening balance plus supplier cash.
        MostrarLabelsCierreCaja("P", False)
        GroupBox1.Text = "Desglose de Facturación (PAGOS)"
    End Sub

    ''' <summary>
    ''' Opens the selected movement's document in a new FrmTPV by its document number; it does
    ''' nothing when no row is current.
    ''' </summary>
    Private Sub DGV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.DoubleClick
        If IsNothing(DGV.CurrentRow) Then Exit Sub
        MVcursor(Me, Cursors.WaitCursor)
        Dim TPV As New FrmTPV
        TPV.NumeroDocumento = DGV.CurrentRow.Cells("numdoc").Value
        TPV.Show()
        TPV.BringToFront()
        MVcursor(Me, Cursors.Default)
    End Sub
End Class
