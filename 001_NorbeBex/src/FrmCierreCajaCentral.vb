' Shows the cash-register closing summary for a chosen day, reading everything from the database
' through the shared factory and connection string. It lists the closures recorded that day, the
' totals of collections and expenses, a per-terminal breakdown by payment method, an optional
' per-operator breakdown and the list of documents. Changing the date reloads the closure combo
' and calls Buscar, which colours the form and calls Calculos to rebuild the three grids; picking
' a closure or toggling the ACUE box also goes through Buscar. Calculos leaves a shared filter of
' closure numbers and a totals row in the grids, and later steps read those grids instead of the
' database. The printout takes its breakdown from the last terminal row and its document lines
' from the documents grid. The check against the stored closures sums the documents grid, and
' printing builds its text into the form-level field L, which the PrintPage handler draws.
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Printing

Public Class FrmCierreCajaCentral

    ''' <summary>
    ''' Set once on load from the configuration. When True, the operator grid is hidden, Calculos
    ''' skips its query, and the documents grid is placed directly under the terminal grid.
    ''' </summary>
    Dim OcultarFacturacionOperarios As Boolean

    ''' <summary>
    ''' Only the value "1" for the configuration key hides the operator breakdown; any other value,
    ''' including the default "0", shows it.
    ''' </summary>
    Private Sub FrmCierreCajaCentral_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If pConfiguracion.VerticalClave("OCULTAR FACTURADO POR OPERARIOS", "0") = "1" Then
            OcultarFacturacionOperarios = True
            DGVoperarios.Visible = False
        Else
            OcultarFacturacionOperarios = False
            DGVoperarios.Visible = True
        End If
        
        ' Assigning a midnight date makes Buscar treat today as a past day rather than taking its
        ' future branch. When the value changes, this also raises ValueChanged, which fills the
        ' closure combo and runs the first search.
        DateTimePicker1.Value = Now.ToShortDateString
        Me.Height = MDI.ClientRectangle.Height - 32 '32 es la altura del ToolStripContainer1 que tiene dentro el MDI
        Me.Location = New Point(0, 0)
    End Sub
    ''' <summary>
    ''' Rebuilds all three grids and the total labels for the closures of the given date. It returns
    ''' False before filling the grids when the net total is zero, for example when the date has no
    ''' closures, and True otherwise. An empty fecha is passed after the central cash is emptied; it
    ''' skips the date conversion and makes the terminal list include id_banco 0.
    ''' </summary>
    Private Function Calculos(ByVal fecha As String, ByVal CajaYaCerradaHOY As Boolean) As Boolean

        If fecha <> "" Then fecha = fechaUSA(fecha)

        ' Grid width starts at 470 for the fixed columns and grows by 80 for each payment column
        ' left visible. A column is hidden only when both collecting and paying with that method
        ' are disabled. Example: with only EFEC and TARJ enabled, 470 + 160 = 630, and the grid is
        ' later set to 634 wide.
        Dim anchogrid As Integer = 470
        If pConfiguracion.PermitirCobroEFEC = False And pConfiguracion.PermitirPagoEFEC = False Then
            DGV_TPVs.Columns("efec").Visible = False
        Else
            anchogrid += 80
        End If
        If pConfiguracion.PermitirCobroTARJ = False And pConfiguracion.PermitirPagoTARJ = False Then
            DGV_TPVs.Columns("tarj").Visible = False
        Else
            anchogrid += 80
        End If
        If pConfiguracion.PermitirCobroTALO = False And pConfiguracion.PermitirPagoTALO = False Then
            DGV_TPVs.Columns("talo").Visible = False
        Else
            anchogrid += 80
        End If

        If pConfiguracion.PermitirCobroTRAN = False And pConfiguracion.PermitirPagoTRAN = False Then
            DGV_TPVs.Columns("tran").Visible = False
        Else
            anchogrid += 80
        End If
        If pConfiguracion.PermitirCobroRECI = False And pConfiguracion.PermitirPagoRECI = False Then
            DGV_TPVs.Columns("reci").Visible = False
        Else
            anchogrid += 80
        End If

        ' Clearing first means a call that returns False early leaves the grids empty instead of
        ' showing an earlier date.
        DGV_TPVs.Rows.Clear()
        DGVoperarios.Rows.Clear()
        DGVdocumentos.Rows.Clear()

        Dim CO As Data.Common.DbConnection = pFabrica.CreateConnection
        Dim CM As Data.Common.DbCommand = pFabrica.CreateCommand

        CO.ConnectionString = pCadenaConexion
        CM.Connection = CO
        CO.Open()

        ' Lists the closures recorded on that date. Each row's numCaja drives both the year totals
        ' and the shared filtro used by every later query.
        CM.CommandText = "SELECT * FROM cierres WHERE fecha=#" & fecha & "#"

        Dim [DO] As Data.Common.DbDataAdapter = pFabrica.CreateDataAdapter
        [DO].SelectCommand = CM
        Dim DT As New DataTable
        [DO].Fill(DT)

        Dim ano As String

        ' Takes everything from the seventh character onward as the year, which fits a
        ' ten-character date string whose year comes last.
        ano = Mid(fecha, 7)

        Dim filtro As String

        filtro = ""

        LabFrase.Text = "Cierre de cajas a " & DateTimePicker1.Text & " (Total cierres : " & DT.Rows.Count & ") Nº: "
        ' The combo is moved to sit right after the first part of the label before the selected
        ' closure is appended to the text.
        CmbCierres.Left = LabFrase.Left + LabFrase.Width
        LabFrase.Text &= " " & CmbCierres.Text

        LabTotal.Text = ""
        ' The Tag properties hold the running numeric totals across closures, while Text shows the
        ' formatted value.
        LabTotal.Tag = 0
        labTotalGastos.Text = ""
        labTotalGastos.Tag = 0

        For Each r As DataRow In DT.Rows
            If CmbCierres.Text = "TODOS" Or CmbCierres.Text = "" Or r("numCaja").ToString = CmbCierres.Text Then
                ' Builds an OR chain of closure numbers. For closures 3 and 5 it becomes "
                ' NumCaja=3  OR NumCaja=5 ", which is wrapped in parentheses further down so it
                ' combines correctly with the ANDs of later queries.
                If filtro = "" Then
                    filtro = " NumCaja=" & r("numcaja") & " "
                Else
                    filtro &= " OR NumCaja=" & r("numcaja") & " "
                End If
                ' Sums the collections (tipo 'C') of this closure number over the whole year of
                ' the date. It counts only movements already assigned to a closure and leaves ACUE
                ' out.
                CM.CommandText = "SELECT Sum(Importe) AS Total" & _
                                 " FROM V_MOVIMIENTOS" & _
                                 " WHERE YEAR(fecha)=" & ano & _
                                 " AND NumCaja=" & r("numcaja") & _
                                 " AND  tipo='C' AND Id_cierre>0   AND forma <> 'ACUE';"

                Dim RS As Data.Common.DbDataReader
                RS = CM.ExecuteReader
                RS.Read()
                ' SUM yields NULL when no movement matches, so that closure adds nothing to the
                ' total.
                If IsDBNull(RS("total")) Then
                    LabTotal.Tag += Math.Round(0, 2)
                    LabTotal.Text = Format(0, "N2")
                Else
                    LabTotal.Tag += Math.Round(CSng(RS("total")), 2)
                    LabTotal.Text = Format(LabTotal.Tag, "N2")
                End If
                RS.Close()


                'TOTAL GASTOS
                CM.CommandText = "SELECT Sum(Importe) AS TotalGastos" & _
                                 " FROM V_MOVIMIENTOS" & _
                                 " WHERE YEAR(fecha)=" & ano & _
                                 "  AND NumCaja=" & r("numcaja") & _
                                 " AND  tipo='P' AND Id_cierre>0   AND forma <> 'ACUE';"

                RS = CM.ExecuteReader
                RS.Read()
                If IsDBNull(RS("TotalGastos")) Then
                    labTotalGastos.Tag += Math.Round(0, 2)
                    labTotalGastos.Text = Format(0, "N2")
                Else
                    labTotalGastos.Tag += Math.Round(RS("TotalGastos"), 2)
                    labTotalGastos.Text = Format(labTotalGastos.Tag, "N2")
                End If
                RS.Close()

            End If

        Next

        ' Net cash is the plain sum of both totals, so expense amounts are added as stored. When
        ' the result is zero, the grids stay empty and the method ends here.
        LabTotalCaja.Tag = Math.Round(CSng(LabTotal.Tag + labTotalGastos.Tag), 2)
        LabTotalCaja.Text = Format(LabTotalCaja.Tag, "N2")
        If LabTotalCaja.Tag = 0 Then
            CO.Close()
            Return False
        End If

        If InStr(filtro, " OR ") > 0 Then filtro = "(" & filtro & ")"



        Dim TT As DataTable

        ' An empty fecha includes terminal id_banco 0 in the breakdown, while a real date leaves
        ' it out. The Integer argument converts to the Boolean parameter.
        If fecha = "" Then
            TT = tablaDeTPVs(1)
        Else
            TT = tablaDeTPVs(0)
        End If

        ' Adds one row per terminal at once; the rows are then filled by the index fila, in the
        ' same order as TT.
        DGV_TPVs.Rows.Add(TT.Rows.Count)
        Dim fila As Integer = 0
        Dim EurosTemp As Single
        Dim EurosTemp_Gastos As Single
        Dim efectivo As Single
        Dim tarjeta As Single
        Dim talon As Single
        Dim formaPago As String
        Dim tran As Single
        Dim reci As Single
        Dim acue As Single
        Dim tempcierre As Long

        ' These are per-terminal accumulators; they are reset after each terminal's row is
        ' written, so the sums stay separate.
        EurosTemp = 0
        EurosTemp_Gastos = 0
        efectivo = 0
        tarjeta = 0
        talon = 0
        tran = 0
        reci = 0
        acue = 0
        tempcierre = 0

        For Each rw As DataRow In TT.Rows
            DGV_TPVs.Rows(fila).Cells("tpv").Value = rw("banco")
            DGV_TPVs.Rows(fila).Cells("tpv").Tag = rw("id_banco")
            ' Selects every movement of this terminal in the year that belongs to one of the
            ' filtered closures, excluding ACUE.
            CM.CommandText = "SELECT id_cierre,Importe,Forma,TPV,tipo" & _
                             " FROM V_MOVIMIENTOS" & _
                             " WHERE ((Id_TPV=" & rw("id_banco") & ")" & _
                             " AND (YEAR(fecha)=" & ano & ")" & _
                             " AND " & filtro & _
                             " AND Id_cierre>0   AND forma <> 'ACUE');"

            Dim RS As Data.Common.DbDataReader
            RS = CM.ExecuteReader

            Do While RS.Read()
                ' tempcierre keeps the id_cierre of the last movement read, and that is the value
                ' the row shows.
                tempcierre = RS("id_cierre")
                formaPago = RS("forma")
                ' tipo 'P' goes to expenses and every other tipo goes to collections. Separately,
                ' the amount is also added to the column of its payment form.
                If RS("tipo") = "P" Then
                    EurosTemp_Gastos += RS("importe")
                Else
                    EurosTemp += RS("importe")
                End If

                Select Case RS("forma")
                    Case "EFEC"
                        efectivo += RS("importe")
                    Case "TARJ"
                        tarjeta += RS("importe")
                    Case "TALO"
                        talon += RS("importe")
                    Case "TRAN"
                        tran += RS("importe")
                    Case "RECI"
                        reci += RS("importe")
                    Case "ACUE"
                        acue += RS("importe")
                    ' An unknown payment form sounds a beep. Its amount still counts in the
                    ' totals, but in no payment column.
                    Case Else
                        Beep()
                End Select

            Loop
            DGV_TPVs.Rows(fila).Cells("id_Cierre").Value = tempcierre
            DGV_TPVs.Rows(fila).Cells("total").Value = Format(EurosTemp, "N2")
            DGV_TPVs.Rows(fila).Cells("TotalGastos").Value = Format(EurosTemp_Gastos, "N2")
            DGV_TPVs.Rows(fila).Cells("totalCaja").Value = Format(EurosTemp + EurosTemp_Gastos, "N2")
            DGV_TPVs.Rows(fila).Cells("efec").Value = Format(efectivo, "N2")
            DGV_TPVs.Rows(fila).Cells("tarj").Value = Format(tarjeta, "N2")
            DGV_TPVs.Rows(fila).Cells("talo").Value = Format(talon, "N2")
            DGV_TPVs.Rows(fila).Cells("tran").Value = Format(tran, "N2")
            DGV_TPVs.Rows(fila).Cells("reci").Value = Format(reci, "N2")
            RS.Close()
            EurosTemp = 0
            EurosTemp_Gastos = 0

            efectivo = 0
            tarjeta = 0
            talon = 0
            tran = 0
            reci = 0
            acue = 0
            fila += 1
        Next
        CO.Close()

        'Totales DGV_TPVs

        DGV_TPVs.Rows.Add()
        ' The totals row is the last row, and the print routine reads its payment columns by that
        ' position.
        DGV_TPVs.Rows(fila).Cells("tpv").Value = "TOTALES por TPVs ->"

        DGV_TPVs.Rows(fila).DefaultCellStyle.BackColor = Color.DimGray
        DGV_TPVs.Rows(fila).DefaultCellStyle.ForeColor = Color.White
        Dim letraNegrita As Font
        letraNegrita = New Font(DGV_TPVs.DefaultCellStyle.Font, FontStyle.Bold)
        DGV_TPVs.Rows(fila).DefaultCellStyle.Font = letraNegrita
        EurosTemp = 0
        EurosTemp_Gastos = 0
        efectivo = 0
        tarjeta = 0
        talon = 0
        tran = 0
        reci = 0
        acue = 0


        ' Stops at Count - 2 so the totals row itself is not summed. The cells hold N2 strings,
        ' which += converts back to numbers; for terminal rows of 100.00 and 50.50, the total
        ' becomes 150.50.
        For i As Integer = 0 To DGV_TPVs.Rows.Count - 2
            EurosTemp += DGV_TPVs.Rows(i).Cells("total").Value
            EurosTemp_Gastos += DGV_TPVs.Rows(i).Cells("TotalGastos").Value
            efectivo += DGV_TPVs.Rows(i).Cells("efec").Value
            tarjeta += DGV_TPVs.Rows(i).Cells("tarj").Value
            talon += DGV_TPVs.Rows(i).Cells("talo").Value
            tran += DGV_TPVs.Rows(i).Cells("tran").Value
            reci += DGV_TPVs.Rows(i).Cells("reci").Value
        Next

        DGV_TPVs.Rows(fila).Cells("total").Value = Format(EurosTemp, "N2")
        DGV_TPVs.Rows(fila).Cells("TotalGastos").Value = Format(EurosTemp_Gastos, "N2")
        DGV_TPVs.Rows(fila).Cells("totalCaja").Value = Format(EurosTemp + EurosTemp_Gastos, "N2")
        DGV_TPVs.Rows(fila).Cells("efec").Value = Format(efectivo, "N2")
        DGV_TPVs.Rows(fila).Cells("tarj").Value = Format(tarjeta, "N2")
        DGV_TPVs.Rows(fila).Cells("talo").Value = Format(talon, "N2")
        DGV_TPVs.Rows(fila).Cells("tran").Value = Format(tran, "N2")
        DGV_TPVs.Rows(fila).Cells("reci").Value = Format(reci, "N2")

        ' Sizes the grid to its rows plus 64. It always has at least the totals row, so Rows(0)
        ' exists.
        DGV_TPVs.Height = (DGV_TPVs.Rows.Count * DGV_TPVs.Rows(0).Height) + 64
        DGV_TPVs.Width = anchogrid + 4


        ' This whole block is skipped when the configuration hides the operator breakdown.
        If OcultarFacturacionOperarios = False Then


            ' Sums amounts per account type, date, operator, closure, payment form and closure
            ' number. HAVING restricts the result to the year, the filtered closures, assigned
            ' movements and non-ACUE forms, and ordering by name puts each operator's groups next
            ' to each other.
            CM.CommandText = "SELECT Sum(MOVIMIENTOS.Importe) AS SubTotal, CUENTAS.Tipo, MOVIMIENTOS.Fecha, OPERARIOS.NOMBRE" & _
                             " FROM OPERARIOS" & _
                             " INNER JOIN (CUENTAS" & _
                             " INNER JOIN (DOCUMENTOS" & _
                             " INNER JOIN (MOVIMIENTOS INNER JOIN CIERRES ON MOVIMIENTOS.Id_cierre = CIERRES.Id_cierre)" & _
                             " ON DOCUMENTOS.ID_Documento = MOVIMIENTOS.Id_Documento) ON CUENTAS.ID_cuenta = DOCUMENTOS.ID_Cuenta) ON OPERARIOS.Id_OPerario = DOCUMENTOS.Id_operario" & _
                             " GROUP BY CUENTAS.Tipo, MOVIMIENTOS.Fecha, OPERARIOS.NOMBRE, MOVIMIENTOS.Id_cierre, MOVIMIENTOS.Forma, CIERRES.NumCaja " & _
                             " HAVING (((YEAR(MOVIMIENTOS.fecha)=" & ano & ") " & _
                             " AND ((" & filtro & ") AND ((MOVIMIENTOS.Id_cierre)>0) AND ((MOVIMIENTOS.Forma)<>'ACUE')))) " & _
                             " ORDER BY OPERARIOS.NOMBRE;"

            ' The connection was closed after the terminal loop, so it is reopened for this
            ' reader.
            CO.Open()
            Dim RRR As Data.Common.DbDataReader
            RRR = CM.ExecuteReader
            Dim LaUltima As String


            LaUltima = ""
            Dim FilaTemp As Integer = -1
            If RRR.HasRows Then
                Do While RRR.Read
                    ' A new grid row starts whenever the name changes, which relies on the ORDER
                    ' BY; several groups of one operator accumulate into the same row.
                    If RRR("nombre").ToString <> LaUltima Then
                        DGVoperarios.Rows.Add()
                        FilaTemp += 1
                        DGVoperarios.Rows(FilaTemp).Cells("operario").Value = RRR("nombre")
                        LaUltima = RRR("nombre")
                    End If
                    ' Non-'C' account types are subtracted from gastos and encaja, and 'C' types
                    ' are added to facturado and encaja. The Tags start as Nothing, which
                    ' late-bound arithmetic treats as zero. Example: an operator with a 'C' group
                    ' of 200 and a 'P' group of 30 ends with facturado 200, gastos -30 and encaja
                    ' 170.
                    If RRR("tipo").ToString <> "C" Then
                        DGVoperarios.Rows(FilaTemp).Cells("gastos").Tag -= RRR("subtotal")
                        DGVoperarios.Rows(FilaTemp).Cells("encaja").Tag -= RRR("subtotal")
                    Else
                        DGVoperarios.Rows(FilaTemp).Cells("facturado").Tag += RRR("subtotal")
                        DGVoperarios.Rows(FilaTemp).Cells("encaja").Tag += RRR("subtotal")
                    End If

                Loop
                RRR.Close()
            End If
            Dim F As DataGridViewRow
            ' Formatting waits until all groups are read, because a row's Tags can change until
            ' its last group arrives.
            For Each F In DGVoperarios.Rows
                F.Cells("gastos").Value = Format(F.Cells("gastos").Tag, "N2")
                F.Cells("facturado").Value = Format(F.Cells("facturado").Tag, "N2")
                F.Cells("encaja").Value = Format(F.Cells("encaja").Tag, "N2")
            Next

            'ACUmulado de los operarios
            DGVoperarios.Rows.Add()
            FilaTemp += 1
            DGVoperarios.Rows(FilaTemp).Cells("operario").Value = "TOTALES por Operarios->"
            DGVoperarios.Rows(FilaTemp).DefaultCellStyle.BackColor = Color.DimGray
            DGVoperarios.Rows(FilaTemp).DefaultCellStyle.ForeColor = Color.White
            DGVoperarios.Rows(FilaTemp).DefaultCellStyle.Font = letraNegrita

            ' Sums every row except the new totals row, using the numeric Tags rather than the
            ' formatted text.
            For i As Integer = 0 To DGVoperarios.Rows.Count - 2
                DGVoperarios.Rows(FilaTemp).Cells("gastos").Tag += DGVoperarios.Rows(i).Cells("gastos").Tag
                DGVoperarios.Rows(FilaTemp).Cells("facturado").Tag += DGVoperarios.Rows(i).Cells("facturado").Tag
                DGVoperarios.Rows(FilaTemp).Cells("encaja").Tag += DGVoperarios.Rows(i).Cells("encaja").Tag
            Next

            DGVoperarios.Rows(FilaTemp).Cells("gastos").Value = Format(DGVoperarios.Rows(FilaTemp).Cells("gastos").Tag, "N2")
            DGVoperarios.Rows(FilaTemp).Cells("facturado").Value = Format(DGVoperarios.Rows(FilaTemp).Cells("facturado").Tag, "N2")
            DGVoperarios.Rows(FilaTemp).Cells("encaja").Value = Format(DGVoperarios.Rows(FilaTemp).Cells("encaja").Tag, "N2")

            DGVoperarios.Height = (DGVoperarios.Rows.Count * DGVoperarios.Rows(0).Height) + 64
            ' Places the operator grid 28 pixels under the terminal grid, whose height was just
            ' set.
            DGVoperarios.Top = DGV_TPVs.Top + DGV_TPVs.Height + 28

        End If


        ' This local L hides the form-level L that holds the print text, so building the query
        ' does not touch the printout. With the ACUE box checked, ACUE movements are included in
        ' the document list.
        Dim L As String
        If CheACUE.Checked = True Then
            L = "SELECT NumDoc,Factura, Nombre, Importe, Forma, Operario" & _
                " FROM V_MOVIMIENTOS" & _
                " WHERE YEAR(fecha)=" & ano & _
                " AND " & filtro & _
                " AND Id_cierre >0 "
        Else
            L = "SELECT NumDoc,Factura, Nombre, Importe, Forma, Operario" & _
                " FROM V_MOVIMIENTOS" & _
                " WHERE YEAR(fecha)=" & ano & _
                " AND " & filtro & _
                " AND Id_cierre >0 "
            L &= " AND forma <> 'ACUE' "
        End If


        'Esta SELECT es para contar nª lineas
        Dim CO2 As Data.Common.DbConnection = pFabrica.CreateConnection

        CO2.ConnectionString = pCadenaConexion
        CO2.Open()

        ' CM moves to the second connection here, and the data adapter below uses the same
        ' command. A DataAdapter Fill opens and closes its connection itself when it finds it
        ' closed.
        CM.CommandText = L
        CM.Connection = CO2
        Dim RNumLineasDocs As Data.Common.DbDataReader
        RNumLineasDocs = CM.ExecuteReader
        Dim CadenaDoc As String
        CadenaDoc = ""
        Dim Numdocs As Long

        Numdocs = 0
        Do While RNumLineasDocs.Read
            CadenaDoc += RNumLineasDocs("numdoc") & " "
            Numdocs += 1
        Loop
        RNumLineasDocs.Close()
        CO2.Close()

        Dim DA As Data.Common.DbDataAdapter = pFabrica.CreateDataAdapter
        DA.SelectCommand = CM
        Dim dtable As New DataTable

        DA.Fill(dtable)

        CO.Close()
        Dim filaLocal As Integer = 0
        ' Copies the five displayed fields; the Operario column of the query is not shown.
        For Each RO As DataRow In dtable.Rows
            DGVdocumentos.Rows.Add()
            DGVdocumentos.Rows(filaLocal).Cells("numdoc").Value = RO("numdoc")
            DGVdocumentos.Rows(filaLocal).Cells("factura").Value = RO("factura")
            DGVdocumentos.Rows(filaLocal).Cells("nombre").Value = RO("nombre")
            DGVdocumentos.Rows(filaLocal).Cells("importe").Value = RO("importe")
            DGVdocumentos.Rows(filaLocal).Cells("forma").Value = RO("forma")
            filaLocal += 1
        Next

        ' Amounts stay numeric in this grid and are formatted only through the column style, so
        ' the comparison routine can add them directly.
        DGVdocumentos.Columns("importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGVdocumentos.Columns("importe").DefaultCellStyle.Format = "N2"

        Dim fo As Font
        fo = New Font(DGVdocumentos.DefaultCellStyle.Font, FontStyle.Bold Or FontStyle.Underline)
        ' Bold, underlined blue marks the document number as clickable; clicking column 0 opens
        ' that document.
        DGVdocumentos.Columns("numdoc").DefaultCellStyle.Font = fo
        DGVdocumentos.Columns("numdoc").DefaultCellStyle.ForeColor = Color.Blue

        ' The documents grid goes under whichever grid is visible last and fills the remaining
        ' height minus 32.
        If OcultarFacturacionOperarios = True Then
            DGVdocumentos.Top = DGV_TPVs.Top + DGV_TPVs.Height + 28
        Else
            DGVdocumentos.Top = DGVoperarios.Top + DGVoperarios.Height + 28
        End If
        DGVdocumentos.Height = Me.ClientRectangle.Height - DGVdocumentos.Top - 32

        Return True
    End Function

    ''' <summary>
    ''' Returns id_banco and banco for rows with id_banco below 11 and a non-null name, empty names
    ''' included. With IncluidaCajaCentral True, ids of 0 and below are also kept; otherwise only 1
    ''' to 10 are.
    ''' </summary>
    Private Function tablaDeTPVs(ByVal IncluidaCajaCentral As Boolean) As DataTable
        Dim CON As Data.Common.DbConnection = pFabrica.CreateConnection
        Dim COM As Data.Common.DbCommand = pFabrica.CreateCommand
        CON.ConnectionString = pCadenaConexion
        COM.Connection = CON
        Dim DA As Data.Common.DbDataAdapter = pFabrica.CreateDataAdapter
        DA.SelectCommand = COM

        Dim DT As New DataTable
        CON.Open()
        If IncluidaCajaCentral Then
            COM.CommandText = "SELECT id_banco, banco FROM bancos WHERE ((id_banco < 11)) AND ((banco='') OR NOT(banco IS NULL))"
        Else
            COM.CommandText = "SELECT id_banco, banco FROM bancos WHERE ((id_banco >0) AND (id_banco < 11)) AND ((banco='') OR NOT(banco IS NULL))"
        End If
        DA.Fill(DT)
        CON.Close()
        Return DT
    End Function

    ''' <summary>
    ''' Detaches every movement of terminal 0 from its closure by setting id_cierre to -1. Since
    ''' every query here requires Id_cierre &gt; 0, those movements drop out of all totals. The
    ''' grids are then rebuilt with an empty date, and the button is disabled afterwards.
    ''' </summary>
    Private Sub BtnVaciarCajaCentral_Click(sender As Object, e As EventArgs) Handles BtnVaciarCajaCentral.Click
        Dim CON As Data.Common.DbConnection = pFabrica.CreateConnection
        Dim COM As Data.Common.DbCommand = pFabrica.CreateCommand
        CON.ConnectionString = pCadenaConexion
        COM.Connection = CON

        COM.CommandText = "UPDATE movimientos SET id_cierre=-1  WHERE id_Tpv=0"
        CON.Open()
        COM.ExecuteNonQuery()
        CON.Close()
        Calculos("", False)
        BtnVaciarCajaCentral.Enabled = False
    End Sub
    ''' <summary>
    ''' The background colour signals the mode: RosyBrown for today's running count and SlateGray
    ''' for a past day.
    ''' </summary>
    Private Sub CambiarColor(ByVal qColor As Color)
        Me.BackColor = qColor
        DGV_TPVs.BackgroundColor = qColor
        DGVoperarios.BackgroundColor = qColor
        DGVdocumentos.BackgroundColor = qColor
    End Sub

    ''' <summary>
    ''' A picker value later than now happens only for a future day, since the picker holds midnight
    ''' dates; that case shows today's running count. Any other date shows that day's closures.
    ''' </summary>
    Private Sub Buscar()
        If DateTimePicker1.Value > Now Then
            LabFrase.Text = "Arqueo de cajas HOY a " & Now.ToShortDateString
            CambiarColor(Color.RosyBrown)
            Calculos(Now.ToShortDateString, False)
        Else
            CambiarColor(Color.SlateGray)
            Calculos(DateTimePicker1.Value.ToShortDateString, True)
            If IsNumeric(CmbCierres.Text) Then CompararCierresConMovimientos(CmbCierres.Text)


        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        'actualiza cmbCierres (combobox)
        Dim CON As Data.Common.DbConnection = pFabrica.CreateConnection
        Dim COM As Data.Common.DbCommand = pFabrica.CreateCommand

        CON.ConnectionString = pCadenaConexion
        COM.Connection = CON
        CON.Open()
        COM.CommandText = "SELECT * FROM cierres WHERE fecha=#" & fechaUSA(DateTimePicker1.Value) & "#"

        Dim DA As Data.Common.DbDataAdapter = pFabrica.CreateDataAdapter
        DA.SelectCommand = COM
        Dim DT As New DataTable
        DA.Fill(DT)
        CmbCierres.Tag = 0 'DESHABILITA el evento CmbCierres_SelectedIndexChanged
        CmbCierres.Items.Clear()
        CmbCierres.Items.Add("TODOS")
        For Each rw As DataRow In DT.Rows
            CmbCierres.Items.Add(rw("numCaja"))
        Next
        ' Selecting index 0 raises SelectedIndexChanged, which the Tag of 0 suppresses. Setting -1
        ' afterwards re-enables the handler, so the explicit Buscar below is the only search.
        CmbCierres.SelectedIndex = 0
        CmbCierres.Tag = -1
        Buscar()

    End Sub

    ''' <summary>
    ''' Moving forward stops at today, compared as short date strings, and beeps instead; going back
    ''' has no limit.
    ''' </summary>
    Private Sub BtnMas_Click(sender As Object, e As EventArgs) Handles BtnMas.Click
        If DateTimePicker1.Value.ToShortDateString = Now.ToShortDateString Then
            Beep()
        Else
            DateTimePicker1.Value = DateAdd(DateInterval.Day, 1, DateTimePicker1.Value)
        End If

    End Sub

    Private Sub BtnMenos_Click(sender As Object, e As EventArgs) Handles BtnMenos.Click
        DateTimePicker1.Value = DateAdd(DateInterval.Day, -1, DateTimePicker1.Value)
    End Sub

    Private Sub DGVdocumentos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVdocumentos.CellContentClick
        If e.ColumnIndex = 0 Then
            ' Uses the current row rather than the clicked row index; with no current row, it
            ' beeps and does nothing.
            If IsNothing(DGVdocumentos.CurrentRow) Then Beep() : Exit Sub
            Dim objeto As New FrmTPV

            ' Opens the document as a child of the main MDI window, with its number preset.
            objeto.MdiParent = MDI

            objeto.NumeroDocumento = DGVdocumentos.CurrentRow.Cells("numdoc").Value
            objeto.Show()
        End If

    End Sub

    ''' <summary>
    ''' Toggling whether ACUE movements are listed needs a full recalculation.
    ''' </summary>
    Private Sub CheACUE_CheckedChanged(sender As Object, e As EventArgs) Handles CheACUE.CheckedChanged
        Buscar()
    End Sub

    ''' <summary>
    ''' Builds the ticket text in the form-level L from the labels and grids as currently shown,
    ''' then prints it. It reads the screen, not the database, so it reflects the last search.
    ''' </summary>
    Private Sub BtnImprimir_Click(sender As Object, e As EventArgs) Handles BtnImprimir.Click
        Dim contar As Integer


        ' Picks the installed printer whose name equals the configured ticket printer; if none
        ' matches, the document keeps its current printer.
        For contar = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            If Drawing.Printing.PrinterSettings.InstalledPrinters(contar).ToString = pConfiguracion.Horizontal("ImpresoraTickets") Then
                PDcierreCaja.PrinterSettings.PrinterName = Drawing.Printing.PrinterSettings.InstalledPrinters(contar).ToString

                Exit For
            End If
        Next

        ' The line width in characters comes from configuration, with a default of 50, and
        ' overrides the field's initial 36.
        AnchoCierreCaja = pConfiguracion.VerticalClave("ANCHO EN CARACTERES CIERRE DE CAJA", "50")

        CadenaGiones = New String("-", AnchoCierreCaja)
        L = ""

        L &= CadenaGiones & vbNewLine
        L &= LabFrase.Text & vbNewLine
        L &= CadenaGiones & vbNewLine & vbNewLine
        Dim Zona As String
        Dim Derecha As String

        Zona = "TOTAL FACTURADO: "
        Derecha = LabTotal.Text
        ' Right-aligns the value so that label, padding and value together fill the width.
        ' Example: with width 50, a 17-character label and the 8-character value 1,234.50 get 25
        ' spaces between them. These summary lines assume label and value fit, since Space cannot
        ' take a negative count.
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine

        Zona = "TOTAL GASTOS: "
        Derecha = labTotalGastos.Text
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine

        Zona = "TOTAL EN CAJA: "
        Derecha = LabTotalCaja.Text
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine

        L &= CadenaGiones & vbNewLine
        L &= "DESGLOSE DE CAJA" & vbNewLine
        L &= CadenaGiones & vbNewLine


        Zona = "EFECTIVO: "
        ' The breakdown comes from the last terminal row, which is the totals row added by
        ' Calculos.
        Derecha = DGV_TPVs.Rows(DGV_TPVs.Rows.Count - 1).Cells("efec").Value
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine

        Zona = "TARJETA: "
        Derecha = DGV_TPVs.Rows(DGV_TPVs.Rows.Count - 1).Cells("tarj").Value
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine

        Zona = "TALON: "
        Derecha = DGV_TPVs.Rows(DGV_TPVs.Rows.Count - 1).Cells("talo").Value
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine

        Zona = "TRANSFERENCIA: "
        Derecha = DGV_TPVs.Rows(DGV_TPVs.Rows.Count - 1).Cells("tran").Value
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine

        Zona = "RECIBO: "
        Derecha = DGV_TPVs.Rows(DGV_TPVs.Rows.Count - 1).Cells("reci").Value
        L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine


        L &= CadenaGiones & vbNewLine
        Zona = ""
        Derecha = ""

        L &= CadenaGiones & vbNewLine
        L &= "POR DOCUMENTOS:" & vbNewLine
        L &= CadenaGiones & vbNewLine

        Dim fila As DataGridViewRow
        Dim formaPago As String
        For Each fila In DGVdocumentos.Rows

            Zona = fila.Cells("nombre").Value
            formaPago = fila.Cells("forma").Value
            ' Each document line shows the name on the left and the amount plus payment form on
            ' the right.
            Derecha = Format(fila.Cells("importe").Value, "N2") & " " & formaPago
            ' The name is cut so the line never exceeds the width; with width 36 and an
            ' 11-character right part, the name keeps at most 25 characters.
            If Zona.Length > AnchoCierreCaja - Derecha.Length Then Zona = Mid(Zona, 1, AnchoCierreCaja - Derecha.Length)
            L &= Zona & Space(AnchoCierreCaja - Zona.Length - Derecha.Length) & Derecha & vbNewLine
            Zona = ""
            Derecha = ""

        Next


        ' Print raises PrintPage, which draws L.
        PDcierreCaja.Print()
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Holds the ticket text built by the print button and drawn by PrintPage; Calculos uses its
    ''' own local L.
    ''' </summary>
    Dim L As String
    ''' <summary>
    ''' This default width is replaced from configuration each time the print button runs.
    ''' </summary>
    Dim AnchoCierreCaja As Integer = 36
    ''' <summary>
    ''' A row of dashes as wide as the ticket, used as a separator.
    ''' </summary>
    Dim CadenaGiones As String
    ''' <summary>
    ''' Draws the whole ticket as one string on a single page, in Courier New so the space padding
    ''' lines up.
    ''' </summary>
    Private Sub PDcierreCaja_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PDcierreCaja.PrintPage
        Dim LetraImpresion As Font
        LetraImpresion = New Font("COURIER NEW", 12, FontStyle.Bold)


        Dim X, Y As Integer
        ' Prefixing "0" turns an empty configuration value into "0" and a value such as "5" into
        ' "05", so the conversion to Integer yields 0 or 5.
        X = "0" & pConfiguracion.VerticalClave("X MM ARQUEO DE CAJA", "0")
        Y = "0" & pConfiguracion.VerticalClave("Y MM ARQUEO DE CAJA", "0")
        ' With no horizontal offset, the font drops from 12 to 9 points.
        If X = 0 Then LetraImpresion = New Font("COURIER NEW", 9, FontStyle.Bold)
        e.Graphics.DrawString(L, LetraImpresion, Brushes.Black, X, Y)

    End Sub
    ''' <summary>
    ''' Compares the payment-form totals stored in the closures table for this closure and date with
    ''' the sums of the documents grid. It reports any difference larger than 0.01 and offers to
    ''' overwrite the stored values.
    ''' </summary>
    Private Sub CompararCierresConMovimientos(ByVal NumCaja As Long)
        'comprobar que los calculos son correctos comparando con la tabla cierres

        If DGV_TPVs.Rows.Count = 0 Then Exit Sub
        Dim CON As Data.Common.DbConnection = pFabrica.CreateConnection
        Dim COM As Data.Common.DbCommand = pFabrica.CreateCommand
        CON.ConnectionString = pCadenaConexion
        CON.Open()
        COM.Connection = CON

        Dim comando As String
        ' Adds up all stored closure rows with this number and date into one grouped row.
        comando = "SELECT  CIERRES.NumCaja, CIERRES.Fecha, Sum(CIERRES.EFEC) AS EFEC, Sum(CIERRES.TARJ) AS TARJ, Sum(CIERRES.TALO) AS TALO, Sum(CIERRES.TRAN) AS TRAN, Sum(CIERRES.RECI) AS RECI"
        comando &= " FROM CIERRES"
        comando &= " WHERE CIERRES.fecha = #" & Format(DateTimePicker1.Value, "MM/dd/yyyy") & "# "
        comando &= " AND numcaja = " & NumCaja.ToString
        comando &= " GROUP BY CIERRES.NumCaja, CIERRES.Fecha;"



        COM.CommandText = comando

        Dim DT As New DataTable
        Dim DA As Data.Common.DbDataAdapter = pFabrica.CreateDataAdapter
        DA.SelectCommand = COM
        DA.Fill(DT)

        ' With no stored closure for this date and number, there is nothing to compare.
        If DT.Rows.Count = 0 Then CON.Close() : Exit Sub
        'Comprobar si hay diferencias entre los importes de la tabla cierres y los movimientos.
        Dim EFE, TAR, TAL, TRA, REC As Single
        EFE = 0
        TAR = 0
        TAL = 0
        TRA = 0
        REC = 0
        ' Sums the documents grid by payment form; the grid must already reflect this closure, so
        ' this runs after Calculos. Forms other than the five, such as ACUE when listed, are
        ' ignored.
        For Each row As DataGridViewRow In DGVdocumentos.Rows

            Select Case row.Cells("forma").Value
                Case "EFEC"
                    EFE += row.Cells("importe").Value
                Case "TARJ"
                    TAR += row.Cells("importe").Value
                Case "TALO"
                    TAL += row.Cells("importe").Value
                Case "TRAN"
                    TRA += row.Cells("importe").Value
                Case "RECI"
                    REC += row.Cells("importe").Value
            End Select
        Next

        Dim erroresEncontrados As String = ""
        Dim sCOMANDO As String = ""
        ' Only columns that differ by more than 0.01 go into the UPDATE, and decimal commas become
        ' dots for the SQL literal. Example: a computed EFEC of 120.5 against a stored 118 differs
        ' by 2.5, so the message lists it and the command starts UPDATE cierres SET efec = 120.5.
        If Math.Abs(EFE - DT.Rows(0).Item("efec")) > 0.01 Then
            erroresEncontrados &= "EFEC cierre de caja (" & DT.Rows(0).Item("efec") & ") no coincide con el calculado aquí: " & EFE & vbNewLine
            sCOMANDO = "UPDATE cierres SET efec = " & EFE.ToString.Replace(",", ".") & " "
        End If
        If Math.Abs(TAR - DT.Rows(0).Item("tarj")) > 0.01 Then
            erroresEncontrados &= "TARJ cierre de caja (" & DT.Rows(0).Item("tarj") & ") no coincide con el calculado aquí: " & TAR & vbNewLine
            ' Each later column either starts the SET clause or appends to it with a comma,
            ' depending on whether an earlier column already started it.
            If sCOMANDO = "" Then sCOMANDO = "UPDATE cierres SET tarj = " & TAR.ToString.Replace(",", ".") & " " Else sCOMANDO &= ",tarj = " & TAR.ToString.Replace(",", ".") & " "
        End If
        If Math.Abs(TAL - DT.Rows(0).Item("talo")) > 0.01 Then
            erroresEncontrados &= "TALO cierre de caja (" & DT.Rows(0).Item("talo") & ") no coincide con el calculado aquí: " & TAL & vbNewLine
            If sCOMANDO = "" Then sCOMANDO = "UPDATE cierres SET talo = " & TAL.ToString.Replace(",", ".") & " " Else sCOMANDO &= ",talo = " & TAL.ToString.Replace(",", ".") & " "
        End If
        If Math.Abs(TRA - DT.Rows(0).Item("tran")) > 0.01 Then
            erroresEncontrados &= "TRAN cierre de caja (" & DT.Rows(0).Item("tran") & ") no coincide con el calculado aquí: " & TRA & vbNewLine
            If sCOMANDO = "" Then sCOMANDO = "UPDATE cierres SET tran = " & TRA.ToString.Replace(",", ".") & " " Else sCOMANDO &= ",tran = " & TRA.ToString.Replace(",", ".") & " "
        End If
        If Math.Abs(REC - DT.Rows(0).Item("reci")) > 0.01 Then
            erroresEncontrados &= "RECI cierre de caja (" & DT.Rows(0).Item("reci") & ") no coincide con el calculado aquí: " & REC & vbNewLine
            If sCOMANDO = "" Then sCOMANDO = "UPDATE cierres SET reci = " & REC.ToString.Replace(",", ".") & " " Else sCOMANDO &= ",reci = " & REC.ToString.Replace(",", ".") & " "
        End If

        If erroresEncontrados <> "" Then
            Dim TotFact As Single
            TotFact = EFE + TAR + TAL + TRA + REC
            ' Total Facturado becomes the sum of the five computed forms, and Total Caja becomes
            ' that sum minus the stored Total Gastos. This is reached only when at least one
            ' column differs, so sCOMANDO already has its SET.
            sCOMANDO &= ",[Total Facturado] = " & TotFact.ToString.Replace(",", ".") & ", [Total Caja] = " & TotFact.ToString.Replace(",", ".") & " - [Total Gastos] "
            ' The WHERE uses the numCaja of the fetched row.
            sCOMANDO &= " WHERE numCaja = " & DT.Rows(0).Item("numCaja").ToString
            MsgBox(erroresEncontrados, MsgBoxStyle.Critical)
            ' The update runs only after the user confirms.
            If MsgBox("¿Actualizar la tabla de cierres de caja con los valores calculados aquí?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                COM.CommandText = sCOMANDO
                COM.ExecuteNonQuery()
                MsgBox("Cierre " & NumCaja & " actualizado!", MsgBoxStyle.Information)
            End If
        End If
        CON.Close()


    End Sub


    ''' <summary>
    ''' Runs a search only when the Tag is -1, so changes made while the combo is being refilled are
    ''' ignored.
    ''' </summary>
    Private Sub CmbCierres_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCierres.SelectedIndexChanged
        If CmbCierres.Tag = -1 Then
            Buscar()
        End If
    End Sub
End Class
