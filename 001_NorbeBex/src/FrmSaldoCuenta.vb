' Shows an account's statement as a dated grid of charges and payments with a running balance, for
' one account or for all accounts when Id_cuenta stays 0, optionally limited to one day or a date
' range. The caller sets cp or Id_cuenta and FechaI/FechaF before the form loads. RefrescarDatos
' resolves the account, computes the prior balance into LabSaldoAnterior.Tag and then calls
' DebeHaber, which reads that Tag as the grid's starting balance. The Paint handler builds the
' title that printing and clipboard copy later reuse, and the total labels filled by DebeHaber
' feed the print footer and the column Tags.
Imports System.Data.Common
Public Class FrmSaldoCuenta


    Public cp As Long = 0            ' Código CP del paciente
    Public Id_cuenta As Long = 0     ' id del paciente en la tabla de cuentas
    ''' <summary>
    ''' Used as a filter only when IsDate accepts it; otherwise no date filter is applied and the
    ''' prior balance is shown as 0.
    ''' </summary>
    Public FechaI As String = ""     ' primera fecha del movimiento
    Public FechaF As String = ""     ' segunda fecha (opcional) los dos para consultas entre fechas
    Public NombreCuenta As String = ""
    '------------------
    Private titulo As String = "" ' Es un texto
    '----------------------FUNCIONES PRIVADAS----------------------
    Private Function SaldoAnterior(ByVal id_cuenta As Long, ByVal fecha As DateTime) As Single
        Dim pConexion As DbConnection = pFabrica.CreateConnection
        pConexion.ConnectionString = pCadenaConexion
        pConexion.Open()
        Dim pComand As DbCommand = pFabrica.CreateCommand
        pComand.Connection = pConexion
        Dim sql As String = "SELECT Sum([DOCUMENTOS_LINEAS].[Importe]) AS SUMA_DEBE"
        sql &= " FROM DOCUMENTOS INNER JOIN DOCUMENTOS_LINEAS ON DOCUMENTOS.ID_Documento = DOCUMENTOS_LINEAS.Id_Documento"
        sql &= " WHERE DOCUMENTOS.TipoD ='F' "
        If id_cuenta > 0 Then
            sql &= " AND DOCUMENTOS.ID_Cuenta = " & id_cuenta
        End If
        ' DateTime is a value type and is never Nothing, so this test always passes and the date
        ' bound is always added.
        If Not IsNothing(fecha) Then
            sql &= " AND DOCUMENTOS.Fecha < " & comodinFecha & fechaUSA(fecha) & comodinFecha
        End If
        pComand.CommandText = sql
        Dim oAux As Object = pComand.ExecuteScalar
        Dim TotalDebe As Single
        If IsDBNull(oAux) Then
            TotalDebe = 0
        Else
            TotalDebe = CSng(oAux)
        End If
        '-------------------- SUMATORIO DE LAS ENTREGAS A CUENTA -----------------
        sql = "SELECT Sum(MOVIMIENTOS.Importe) AS SUMA_HABER"
        sql &= " FROM DOCUMENTOS INNER JOIN MOVIMIENTOS ON DOCUMENTOS.ID_Documento = MOVIMIENTOS.Id_Documento"
        ' The payments query has no fixed WHERE clause, so the first condition has to open it with
        ' WHERE and any later one is joined with AND.
        If id_cuenta > 0 Then
            sql &= " WHERE DOCUMENTOS.ID_Cuenta =" & id_cuenta
            If Not IsNothing(fecha) Then
                sql &= " AND MOVIMIENTOS.Fecha < " & comodinFecha & fechaUSA(fecha) & comodinFecha
            End If
        Else
            If Not IsNothing(fecha) Then
                sql &= " WHERE MOVIMIENTOS.Fecha < " & comodinFecha & fechaUSA(fecha) & comodinFecha
            End If

        End If
        pComand.CommandText = sql
        oAux = pComand.ExecuteScalar
        Dim TotalHaber As Single
        If IsDBNull(oAux) Then
            TotalHaber = 0
        Else
            TotalHaber = CSng(oAux)
        End If


        pConexion.Close()
        Return TotalDebe - TotalHaber
    End Function
    '--------------------------------------------
    '----------------------FUNCIONES PRIVADAS----------------------
    Private Sub FrmSaldoPaciente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        RefrescarDatos()
        ' Posición superior izquierda
        Me.Location = New System.Drawing.Point(0, 0)


    End Sub
    ''' <summary>
    ''' Reloads the whole view in a fixed order. It resolves the account first, then stores the
    ''' prior balance in LabSaldoAnterior.Tag, because DebeHaber reads that Tag as its starting
    ''' balance. It then fills the grid and finally the unused advance-payment label.
    ''' </summary>
    Private Sub RefrescarDatos()
        Me.Cursor = Cursors.WaitCursor


        ' A patient code only resolves to an account when no account id was given. An explicit
        ' Id_cuenta takes precedence over cp.
        If cp > 0 And Id_cuenta = 0 Then Id_cuenta = ObtenerIDcuentaPaciente(cp)
        If Id_cuenta > 0 Then NombreCuenta = ObtenerNombreCuenta(Id_cuenta)


        '----------- Saldo anterior -------------------------
        If IsDate(FechaI) Then
            ' The numeric balance is kept in Tag so DebeHaber can read it back with CSng. The Text
            ' only serves as display.
            LabSaldoAnterior.Tag = SaldoAnterior(Id_cuenta, CDate(FechaI))
            LabSaldoAnterior.Text = "Saldo anterior: " & LabSaldoAnterior.Tag
        Else
            LabSaldoAnterior.Tag = 0
            LabSaldoAnterior.Text = "Saldo anterior: 0"
        End If
        ' Ponemos el DGV
        DebeHaber(Id_cuenta)
        Dim oEntregas As New ClaseEntregasAcuenta
        Dim nSaldoAcuenta As Single = oEntregas.SaldoTotalEntregasAcuenta(Id_cuenta)
        ' The label shows an amount only when the result is positive. Zero or negative values
        ' leave just the caption, which still opens the list on click.
        If nSaldoAcuenta > 0 Then
            LabAcuenta.Text = "A cuenta sin usar: " & Format(nSaldoAcuenta, "N2")

        Else
            LabAcuenta.Text = "A cuenta"
        End If

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Looks up the account row whose cp column matches and returns its id_cuenta. Each of these
    ''' lookups opens and closes its own connection.
    ''' </summary>
    Private Function ObtenerIDcuentaPaciente(ByVal cp As Long) As Long
        Dim pConexion As DbConnection = pFabrica.CreateConnection
        pConexion.ConnectionString = pCadenaConexion
        pConexion.Open()
        Dim sql As String = "SELECT id_cuenta FROM cuentas WHERE cp=" & cp.ToString()
        Dim pComand As DbCommand = pFabrica.CreateCommand
        pComand.Connection = pConexion
        pComand.CommandText = sql
        Dim oAux As Object = pComand.ExecuteScalar()
        Dim resultado As Long = CLng(oAux)
        pConexion.Close()
        Return resultado
    End Function
    Private Function ObtenerNombreCuenta(ByVal id_cuenta As Long) As String
        Dim pConexion As DbConnection = pFabrica.CreateConnection
        pConexion.ConnectionString = pCadenaConexion
        pConexion.Open()
        Dim sql As String = "SELECT nombre1 FROM cuentas WHERE id_cuenta=" & id_cuenta.ToString()
        Dim pComand As DbCommand = pFabrica.CreateCommand
        pComand.Connection = pConexion
        pComand.CommandText = sql
        Dim oAux As Object = pComand.ExecuteScalar()
        Dim resultado As String = CStr(oAux)
        pConexion.Close()
        Return resultado
    End Function
    Private Function ObtenerCodigoPaciente(ByVal id_cuenta As Long) As String
        Dim pConexion As DbConnection = pFabrica.CreateConnection
        pConexion.ConnectionString = pCadenaConexion
        pConexion.Open()
        Dim sql As String = "SELECT cp FROM cuentas WHERE id_cuenta=" & id_cuenta.ToString()
        Dim pComand As DbCommand = pFabrica.CreateCommand
        pComand.Connection = pConexion
        pComand.CommandText = sql
        Dim oAux As Object = pComand.ExecuteScalar()
        Dim resultado As String = CStr(oAux)
        pConexion.Close()
        Return resultado
    End Function
    '-----------------------------------------------------
    '               MOVIMIENTO DEL FORMULARIO
    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Remembers the grab point in client coordinates in the form's Tag. MouseMove uses it to
        ' drag a form that has no usable title bar.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim frm As Form = CType(sender, Form)
            frm.Tag = New Point(e.X, e.Y)
        End If

    End Sub

    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim frm As Form = CType(sender, Form)
            ' The grab point stays in the form's client coordinates, so moving the form by the
            ' difference keeps the cursor over the same spot. Pressed at X 10 and now at X 25, the
            ' form moves 15 pixels right.
            Dim LastLoc As System.Drawing.Point = CType(frm.Tag, System.Drawing.Point)
            If e.X <> LastLoc.X Then
                frm.Left += (e.X - LastLoc.X)
            End If
            If e.Y <> LastLoc.Y Then
                frm.Top += (e.Y - LastLoc.Y)
            End If
        Else

        End If

    End Sub

    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim frm As Form = CType(sender, Form)
        frm.Cursor = Cursors.Default

        ' A right-button release skips the snap below.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then Return

        '------------- Verificación que sigue en pantalla ---------------

        ' Parametro principal pantalla pequeña ----------
        If frm.Left < MDI.PanelLeft.Width Then
            frm.Left = MDI.PanelLeft.Left
            frm.Top = 0
            Me.Height = MDI.ClientRectangle.Height - 4
        ElseIf (frm.Left + frm.Width) > MDI.ClientRectangle.Width - MDI.PanelLeft.Width Then
            frm.Left = MDI.ClientRectangle.Width - MDI.PanelLeft.Width - frm.Width - 4
            frm.Top = 0
            Me.Height = MDI.ClientRectangle.Height - 4
        End If
    End Sub
    '****************************************************


    Private Sub FrmSaldoPaciente_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The title is rebuilt on every paint and kept in titulo, which BtnImprimir and
        ' BtnCopiarPP reuse, so the text they use is whatever was last painted.
        If Id_cuenta = 0 Then
            titulo = "Movimientos "
        Else
            If cp > 0 Then
                titulo = "Saldo de " & NombreCuenta & " (CP=" & cp & ")"
            Else
                titulo = "Saldo de " & NombreCuenta & " (CC=" & Id_cuenta & ")"
            End If
        End If
        If IsDate(FechaI) Then
            If IsDate(FechaF) Then
                ' When both dates are equal, or only FechaI is a date, the title names a single
                ' day. Otherwise it names the range. This matches the filters in DebeHaber.
                If FechaI = FechaF Then
                    titulo &= " dia " & FechaI & " "
                Else
                    titulo &= " entre " & FechaI & " y " & FechaF & " "
                End If
            Else
                titulo &= " dia " & FechaI & " "
            End If
        End If
        Using fuenteTitulo As New Font(Me.Font.Name, 16, FontStyle.Bold)
            e.Graphics.DrawString(titulo, fuenteTitulo, Brushes.White, New Point(8, 12))
        End Using


    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmSaldoPaciente_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' LabAcuenta is lined up with LabImporte once the form is shown, which is after layout has
        ' finished.
        LabAcuenta.Top = LabImporte.Top
        MVcursor(Me, Cursors.Default)


    End Sub

    ''' <summary>
    ''' Loads invoice lines (debe) and payments (haber) into one DataSet, merges them into a single
    ''' untyped table sorted by date, binds it to DGVmov and then computes the running balance row
    ''' by row. The Id_cuenta parameter shadows the field of the same name.
    ''' </summary>
    Private Sub DebeHaber(ByVal Id_cuenta As Long)
        ' Obetenemos todas las tablas con el Debe y el Haber
        Dim pConexion As DbConnection = pFabrica.CreateConnection
        pConexion.ConnectionString = pCadenaConexion

        pConexion.Open()
        Dim sql As String
        sql = "SELECT DOCUMENTOS.Fecha, CUENTAS.ID_cuenta AS CUENTA, CUENTAS.Nombre1 AS NOMBRE, DOCUMENTOS_LINEAS.CodArticulo, DOCUMENTOS_LINEAS.Descripcion, DOCUMENTOS_LINEAS.Importe, DOCUMENTOS.NumDoc, DOCUMENTOS.ID_Documento, DOCUMENTOS_LINEAS.Id_Linea"
        sql &= " FROM CUENTAS INNER JOIN (DOCUMENTOS INNER JOIN DOCUMENTOS_LINEAS ON DOCUMENTOS.ID_Documento = DOCUMENTOS_LINEAS.Id_Documento) ON CUENTAS.ID_cuenta = DOCUMENTOS.ID_Cuenta"
        sql &= " WHERE DOCUMENTOS.TipoD ='F' "
        If Id_cuenta > 0 Then
            sql &= " AND DOCUMENTOS.ID_Cuenta =" & Id_cuenta
        End If

        '-------------------- FILTRO POR FECHAS -----------------
        Dim FiltroFechas As String = ""
        ' A single day is matched with DateValue, which drops the time part so any time on that
        ' date qualifies. A range uses BETWEEN, with the end date formatted including its time.
        If IsDate(FechaI) Then
            If IsDate(FechaF) Then
                If FechaI = FechaF Then
                    FiltroFechas &= " DateValue(DOCUMENTOS.fecha)=" & comodinFecha & fechaUSA(CDate(FechaI)) & comodinFecha
                Else
                    FiltroFechas &= " DOCUMENTOS.fecha BETWEEN " & comodinFecha & fechaUSA(CDate(FechaI)) & comodinFecha & " AND " & comodinFecha & Format(CDate(FechaF), "MM/dd/yyyy HH:mm:ss") & comodinFecha
                End If
            Else
                FiltroFechas &= " DateValue(DOCUMENTOS.fecha)=" & comodinFecha & fechaUSA(CDate(FechaI)) & comodinFecha
            End If
        End If
        If Not FiltroFechas = "" Then sql &= " AND " & FiltroFechas
        sql &= " ORDER BY NumDoc;"


        Dim pComand As DbCommand = pFabrica.CreateCommand
        pComand.Connection = pConexion
        pComand.CommandText = sql
        Dim pAdaptador As DbDataAdapter = pFabrica.CreateDataAdapter
        pAdaptador.SelectCommand = pComand
        Dim oDs As New DataSet
        pAdaptador.Fill(oDs, "debe")
        ' Todas las salidas ----------------------- FILTRAR POR PAGO
        sql = "SELECT MOVIMIENTOS.Fecha, CUENTAS.ID_cuenta AS CUENTA, CUENTAS.Nombre1 AS NOMBRE, MOVIMIENTOS.Forma, MOVIMIENTOS.Importe"
        sql &= ", DOCUMENTOS.NumDoc, MOVIMIENTOS.Id_Movimiento, MOVIMIENTOS.Id_Documento"
        sql &= ",MOVIMIENTOS.notas FROM CUENTAS INNER JOIN (DOCUMENTOS INNER JOIN MOVIMIENTOS ON DOCUMENTOS.ID_Documento = MOVIMIENTOS.Id_Documento) ON CUENTAS.ID_cuenta = DOCUMENTOS.ID_Cuenta"

        ' The payments filter is rebuilt with the same rules, but against MOVIMIENTOS.fecha, the
        ' payment's own date, rather than the document date.
        FiltroFechas = ""
        If IsDate(FechaI) Then
            If IsDate(FechaF) Then
                If FechaI = FechaF Then
                    FiltroFechas &= " DateValue(MOVIMIENTOS.fecha)=" & comodinFecha & fechaUSA(CDate(FechaI)) & comodinFecha
                Else
                    FiltroFechas &= " MOVIMIENTOS.fecha BETWEEN " & comodinFecha & fechaUSA(CDate(FechaI)) & comodinFecha & " AND " & comodinFecha & Format(CDate(FechaF), "MM/dd/yyyy HH:mm:ss") & comodinFecha
                End If
            Else
                FiltroFechas &= " DateValue(MOVIMIENTOS.fecha)=" & comodinFecha & fechaUSA(CDate(FechaI)) & comodinFecha
            End If
        End If
        If Id_cuenta > 0 Then
            sql &= " WHERE DOCUMENTOS.ID_Cuenta=" & Id_cuenta & " "
            If Not FiltroFechas = "" Then sql &= " AND " & FiltroFechas

        Else
            If Not FiltroFechas = "" Then sql &= " WHERE " & FiltroFechas
        End If


        sql &= " ORDER BY NumDoc;"

        pComand = pFabrica.CreateCommand
        pComand.Connection = pConexion
        pComand.CommandText = sql
        pAdaptador = pFabrica.CreateDataAdapter
        pAdaptador.SelectCommand = pComand

        pAdaptador.Fill(oDs, "haber")
        pConexion.Close()


        ' All columns except fecha are untyped, so debe, haber and saldo hold text. That is why
        ' the balance loop tests each cell with IsNumeric.
        Dim tabla As New DataTable

        ' creamos la estructura de la table
        Dim fecha As New DataColumn("fecha", Type.GetType("System.DateTime"))
        tabla.Columns.Add(fecha)
        Dim nombre As New DataColumn
        nombre.ColumnName = "nombre"
        tabla.Columns.Add(nombre)
        Dim concepto As New DataColumn
        concepto.ColumnName = "concepto"
        tabla.Columns.Add(concepto)
        Dim debe As New DataColumn("Debe")
        debe.ColumnName = "debe"
        tabla.Columns.Add(debe)
        Dim haber As New DataColumn
        haber.ColumnName = "haber"
        tabla.Columns.Add(haber)
        Dim saldo As New DataColumn
        saldo.ColumnName = "saldo"
        tabla.Columns.Add(saldo)
        Dim numdoc As New DataColumn
        numdoc.ColumnName = "numDoc"
        tabla.Columns.Add(numdoc)

        Dim TotalDebe As Single = 0
        Dim TotalHaber As Single = 0
        ' El saldo lo generaremos al revés que el anterior
        Dim UltimoSaldo As Single = CSng(LabSaldoAnterior.Tag)
        ' The opening row gets a fixed early date so that the date sort places it ahead of the
        ' movements. Its empty debe and haber cells leave the running balance unchanged.
        tabla.Rows.Add("01/01/2000 00:00", "", "Saldo anterior...", "", "", UltimoSaldo, "")
        For Each row As DataRow In oDs.Tables("debe").Rows
            ' A charge row fills only debe, and its concept is the article code plus description.
            ' A payment row fills only haber, with the payment form plus notes as its concept.
            tabla.Rows.Add(CDate(row.Item("fecha")).ToString, row.Item("nombre"), row.Item("codArticulo") & " " & row.Item("descripcion"), row.Item("importe"), "", "", row.Item("numDoc"))
            ' sumamos el total debe
            TotalDebe += row.Item("importe")
        Next
        For Each row As DataRow In oDs.Tables("haber").Rows
            tabla.Rows.Add(CDate(row.Item("fecha")).ToString, row.Item("nombre"), row.Item("forma") & " " & row.Item("notas"), "", row.Item("importe"), "", row.Item("numDoc"))
            ' sumamos el total haber
            TotalHaber += row.Item("importe")
        Next
        Dim vista As New DataView(tabla)
        ' The sort interleaves charges and payments by date, which is the order the running
        ' balance is accumulated in.
        vista.Sort = "fecha" ' ordenamos para que quede bonito

        ' Pintamos el DGV
        DGVmov.DataSource = vista


        ' Calculamos el saldo
        For Each row As DataGridViewRow In DGVmov.Rows
            If IsNumeric(row.Cells.Item("debe").Value) Then
                UltimoSaldo += row.Cells.Item("debe").Value
            ElseIf IsNumeric(row.Cells.Item("haber").Value) Then

                UltimoSaldo -= row.Cells.Item("haber").Value
            End If
            ' Writing the cell goes through the binding into the saldo column of tabla as
            ' formatted text.
            row.Cells.Item("saldo").Value = Format(UltimoSaldo, "N2")
        Next

        ' La cuadramos bonita 
        DGVmov.RowHeadersVisible = False
        ' Las columnas a la derecha
        DGVmov.Columns.Item("debe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVmov.Columns.Item("haber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVmov.Columns.Item("saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Les damos anchos columnas (si ello es posible)
        DGVmov.Columns.Item("fecha").Width = 120
        DGVmov.Columns.Item("nombre").Width = 266
        DGVmov.Columns.Item("concepto").Width = 250
        DGVmov.Columns.Item("debe").Width = 80
        DGVmov.Columns.Item("haber").Width = 80
        DGVmov.Columns.Item("saldo").Width = 80
        ' Les ponemos en negrita los números
        Dim fuente As New Font(DGVmov.Font, FontStyle.Bold)
        DGVmov.Columns.Item("debe").DefaultCellStyle.Font = fuente
        DGVmov.Columns.Item("haber").DefaultCellStyle.Font = fuente
        DGVmov.Columns.Item("saldo").DefaultCellStyle.Font = fuente
        ' Formateamos
        DGVmov.Columns.Item("debe").DefaultCellStyle.Format = "N2"
        DGVmov.Columns.Item("haber").DefaultCellStyle.Format = "N2"
        DGVmov.Columns.Item("saldo").DefaultCellStyle.Format = "N2"
        ' El número de documento como enlace
        Dim fuenteEnlace As New Font(DGVmov.Font, FontStyle.Bold Or FontStyle.Underline)
        DGVmov.Columns.Item("numDoc").DefaultCellStyle.Font = fuenteEnlace
        DGVmov.Columns.Item("numDoc").DefaultCellStyle.ForeColor = Color.Blue
        ' Pintamos el importe abonado, la cantidad total a abonar y la pendiente en la etiqueta
        LabImporte.Text = Format(TotalDebe, "N2") ' Importe  a pagar facturas
        LabAbonado.Text = Format(TotalHaber, "###,##0.00") ' Importe abonado
        ' Abs shows the size of the final balance without its sign, so a balance of -20 displays
        ' as 20.00, the same as an amount owed of 20.
        LabPendiente.Text = Format(Math.Abs(UltimoSaldo), "##0.00") ' Importe pendiente

        ' paa la impresión
        DGVmov.Columns.Item("debe").Tag = LabImporte.Text
        DGVmov.Columns.Item("haber").Tag = LabAbonado.Text
        DGVmov.Columns.Item("saldo").Tag = LabPendiente.Text


        ' The grid is sorted by date again, in ascending order. The saldo values already computed
        ' follow this same order.
        DGVmov.Sort(DGVmov.Columns.Item("fecha"), System.ComponentModel.ListSortDirection.Ascending) ' Orden ascendente


    End Sub

    ''' <summary>
    ''' Opens a read-only list of this account's advance payments as an MDI child, hiding its id and
    ''' flag columns and totalling the entrada and salida columns.
    ''' </summary>
    Private Sub LabAcuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabAcuenta.Click
        ' seleccionamos las entregas a cuenta sin usar
        MVcursor(Me, Cursors.WaitCursor)
        Dim frmV As New FrmVistaH
        frmV.SqlString = "SELECT * FROM entregas_a_cuenta WHERE Id_cuenta =" & Id_cuenta & ";"
        frmV.Titulo = "Estregas a cuenta"
        frmV.NombreTabla = "entregas_a_cuenta"
        frmV.CampoClave = "id_entrega"
        Dim hAnchos As New Hashtable
        hAnchos.Add("nombre", 250)
        hAnchos.Add("fecha", 80)
        hAnchos.Add("entrada", 80)
        hAnchos.Add("salida", 80)
        hAnchos.Add("notas", 200)
        hAnchos.Add("numDoc", 90)
        frmV.AnchosColumnas = hAnchos
        Dim hTitulos As New Hashtable

        hTitulos.Add("id_entrega", "Nº")

        frmV.TitulosColumnas = hTitulos
        frmV.OcultarBotonVista = True
        frmV.OcultarBotonImprimir = True
        frmV.CamposOcultos = "id_entrega;id_cuenta;liberada"
        frmV.TotalizarColumnas = "entrada;salida"

        frmV.MdiParent = MDI ' OJO hay que quitar el modal
        frmV.ColorFondo = Color.YellowGreen
        frmV.ColorPrimerPlano = Color.Black
        frmV.PermitirAñadir = False
        frmV.PermitirModificar = False
        frmV.PermitirBorrar = False
        frmV.Show()
        frmV.BringToFront()
        frmV.Text = "Entregas a Cuenta..."
        MVcursor(Me, Cursors.Default)
        ' DoEvents is pumped until the child reports it is no longer present. This keeps the
        ' handler waiting, much like a modal dialog, while both forms stay responsive.
        Do While frmV.Presente
            Application.DoEvents()
        Loop
        frmV = Nothing
    End Sub

    ''' <summary>
    ''' Clicking a document number opens that document in FrmTPV. RowIndex -1 is the header row and
    ''' is ignored.
    ''' </summary>
    Private Sub DGVmov_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVmov.CellContentClick
        If DGVmov.Columns.Item(e.ColumnIndex).Name = "numDoc" Then
            If e.RowIndex > -1 Then
                Dim frm As New FrmTPV
                frm.NumeroDocumento = CStr(DGVmov.Rows.Item(e.RowIndex).Cells.Item(e.ColumnIndex).Value)
                frm.MdiParent = MDI
                frm.Show()
            End If
        End If
    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        ClasePrintDGV.MargenIzquierdo = 40
        ClasePrintDGV.MargenDerecho = 40
        ClasePrintDGV.MargenSuperior = 40
        ClasePrintDGV.MargenInferior = 40

        Dim camposTitulo(2) As String
        camposTitulo(0) = "DEBE"
        camposTitulo(1) = "HABER"
        camposTitulo(2) = "SALDO"
        ' The totals are taken from the labels DebeHaber filled, so they match the rows currently
        ' on screen.
        Dim camposValor(2) As String ' Los importes totales abonados y a cuenta
        camposValor(0) = LabImporte.Text
        camposValor(1) = LabAbonado.Text ' Es un label
        camposValor(2) = LabPendiente.Text ' Es un label
        ClasePrintDGV.CamposTotalizadosTitulos = camposTitulo
        ClasePrintDGV.CamposTotalizadosValores = camposValor
        ClasePrintDGV.ImprimirDataGridView(DGVmov, titulo, True, "")

    End Sub

    ''' <summary>
    ''' Copies the grid as tab-separated text. It writes the title, a blank line, the names of the
    ''' visible columns, then one line per row and a final line of the column Tags that hold the
    ''' totals.
    ''' </summary>
    Private Sub BtnCopiarPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnCopiarPP.Click
        Me.Cursor = Cursors.WaitCursor
        Dim sTextoPack As String = ""
        DGVmov.SelectAll()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Dim col, row As UShort
        sTextoPack = titulo & vbCrLf
        sTextoPack &= vbCrLf
        For col = 0 To DGVmov.Columns.Count - 1
            If DGVmov.Columns.Item(col).Visible Then
                Try
                    sTextoPack &= DGVmov.Columns.Item(col).Name.ToString & vbTab
                Catch ex As Exception
                    sTextoPack &= "X" & col.ToString & vbTab
                End Try
            End If
        Next
        sTextoPack &= vbCrLf ' Fin linea cabecera
        For row = 0 To DGVmov.Rows.Count - 1
            For col = 0 To DGVmov.Columns.Count - 1
                If DGVmov.Columns.Item(col).Visible Then
                    Try
                        ' CRLF inside a cell becomes <BR> so each grid row stays on one line. A
                        ' cell whose Value is Nothing throws on ToString and is written as an
                        ' empty field.
                        sTextoPack &= Replace(DGVmov.Rows.Item(row).Cells(col).Value.ToString, vbCrLf, "<BR>") & vbTab
                    Catch ex As Exception
                        sTextoPack &= vbTab ' Asignamos celta vacía
                    End Try
                End If
            Next
            sTextoPack &= vbCrLf ' Salto de línea
        Next
        ' ahora pasamos los campos tag
        For col = 0 To DGVmov.Columns.Count - 1
            If DGVmov.Columns.Item(col).Visible Then
                Try
                    ' Only debe, haber and saldo were given Tags in DebeHaber, so the other
                    ' columns produce empty fields in this footer line.
                    sTextoPack &= "" & DGVmov.Columns.Item(col).Tag & Chr(9)
                Catch ex As Exception
                    sTextoPack &= vbTab ' Asignamos celta vacía
                End Try
            End If
        Next
        sTextoPack &= vbCrLf ' Salto de línea
        Clipboard.Clear()
        Clipboard.SetText(sTextoPack)
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        Application.DoEvents()
        DGVmov.ClearSelection()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub BtnRefrescar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnRefrescar.Click
        RefrescarDatos()
    End Sub
End Class
