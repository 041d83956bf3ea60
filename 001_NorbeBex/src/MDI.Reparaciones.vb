' Part of the main MDI form: a shared date-picker panel, quick-launch text boxes, selection from
' the document list, and one-off repair actions over the documentos table. The date panel is
' shared by both date fields: each calendar button positions PanFecha, preloads MonthCalendar1 and
' puts the target text box in PanFecha.Tag, which the accept button later writes into. Each repair
' action opens its own connection from pFabrica and pCadenaConexion, reads rows into a DataTable,
' then runs per-row UPDATEs through the same command object. Text boxes pair KeyPress, which
' swallows Return, with KeyUp, which acts on Return.
Imports System.Data.OleDb
Imports System
Imports System.Data
Imports System.IO
Imports System.Data.Common


Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    Private Sub BtnCalendarioFechaIniPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalendarioFechaIniPaciente.Click
        ' For both date fields the panel is placed at the end-date button's offset inside
        ' PanSelPaciente, so it appears at the same spot either way.
        PanFecha.Left = PanSelPaciente.Left + BtnCalendarioFechaFinalPaciente.Left
        PanFecha.Top = PanSelPaciente.Top + BtnCalendarioFechaFinalPaciente.Top

        ' IsDate guards the conversion of the text to a date, which would throw on text
        ' that is not a date.
        If IsDate(TexFechaIpaciente.Text) = True Then
            ' SetDate changes the selection; the Else branch only moves the calendar's "today"
            ' marker and leaves the previous selection in place.
            MonthCalendar1.SetDate(CDate(TexFechaIpaciente.Text))
        Else
            MonthCalendar1.TodayDate = Now()
        End If
        ' Tag is the only link between the button that opened the panel and BtnAceptarFecha_Click,
        ' which writes the chosen date into whatever text box is stored here.
        PanFecha.Tag = TexFechaIpaciente
        PanFecha.Visible = True
        PanFecha.BringToFront()
    End Sub

    Private Sub BtnCalendarioFechaFinalPaciente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalendarioFechaFinalPaciente.Click
        PanFecha.Left = PanSelPaciente.Left + BtnCalendarioFechaFinalPaciente.Left
        PanFecha.Top = PanSelPaciente.Top + BtnCalendarioFechaFinalPaciente.Top
        If IsDate(TexFechaFpaciente.Text) = True Then
            MonthCalendar1.SetDate(CDate(TexFechaFpaciente.Text))
        Else
            MonthCalendar1.TodayDate = Now()
        End If
        PanFecha.Tag = TexFechaFpaciente
        PanFecha.Visible = True
        PanFecha.BringToFront()
    End Sub

    ''' <summary>
    ''' Accept assumes one of the calendar buttons has already set PanFecha.Tag to a text box.
    ''' </summary>
    Private Sub BtnAceptarFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarFecha.Click
        PanFecha.Visible = False
        ' Tag is typed Object, so .text is resolved at run time; the end of the selection range is
        ' written, which equals the start for a single-day selection.
        PanFecha.Tag.text = MonthCalendar1.SelectionRange.End
    End Sub

    Private Sub BtnCancelarFecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarFecha.Click
        PanFecha.Visible = False
    End Sub

    Private Sub PanSelCliente_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanSelCliente.Paint
    End Sub


    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        ' The label shows the selection start while accept writes the selection end; they differ
        ' only when a range is selected.
        LabFechaSel.Text = MonthCalendar1.SelectionStart.ToShortDateString
    End Sub

    Private Sub BtnAcercaDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAcercaDe.Click
        ' Registration state and remaining days are copied onto the default FrmAcercaDe instance
        ' before it is shown.
        FrmAcercaDe.RegistradoOK = RegistradoOK
        FrmAcercaDe.DiasQuedan = DiasQuedan
        FrmAcercaDe.Show()
    End Sub

    Private Sub BtnCancelarListadoFacturas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarListadoFacturas.Click
        PanListadoFacturas.Visible = False
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        FrmDatosIniciales.Show()
    End Sub

    Private Sub ModuloSollelixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModuloMontoroToolStripMenuItem.Click
        Dim StReintento As String = ""
        Dim StEjercicio As String
        Try
            ' InputBox returns an empty string on Cancel, so StReintento stays a string; the key
            ' check is case-insensitive through ToLower.
            StReintento = InputBox("Clave de acceso?", "Clave de acceso")
        Catch excep As Exception
        End Try
        If StReintento.ToLower <> "api" Then
            Beep()
            Exit Sub
        End If
        StEjercicio = ""
        Try
            ' The previous year is offered as the default answer; an empty reply, including
            ' Cancel, exits silently.
            StEjercicio = InputBox("Año a reajustar?", "Indiqua el año", Now.Year - 1)
        Catch excep As Exception
        End Try
        If StEjercicio = "" Then
            Exit Sub
        End If
        ' OrElse short-circuits, so the numeric comparison with the current year only runs on
        ' numeric text; "abc" stops at IsNumeric, and a year after the current one is rejected.
        If (IsNumeric(StEjercicio) = False OrElse StEjercicio > Now.Year) Then
            Beep()
            Exit Sub
        End If
        ' Disposing the default instance first means the next reference to FrmSollelix creates a
        ' fresh form, which then receives Año before Show.
        FrmSollelix.Dispose()
        FrmSollelix.Año = StEjercicio
        FrmSollelix.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim sw As StreamWriter
        ' AppendText creates the file next to the executable if it does not exist, and each click
        ' adds one timestamped line.
        sw = File.AppendText(Application.StartupPath & "\Errores_MyConsulta.txt")
        sw.WriteLine(DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss") & vbTab & "HOLA ERROR" & ControlChars.CrLf)
        sw.Close()
    End Sub

    Private Sub BtnDocumentos_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles BtnDocumentos.Paint
        ' Draws an "F1" caption at 3,3 over the button's normal painting on every paint.
        e.Graphics.DrawString("F1", New Font("tahoma", 8, FontStyle.Regular), Brushes.Black, 3, 3)
    End Sub

    Private Sub PonerCerosIzquierdaFacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PonerCerosIzquierdaFacturaToolStripMenuItem.Click

        Dim dta As DbDataAdapter
        Dim dtb As DataTable
        Dim cnn As DbConnection
        Dim cmd As DbCommand
        Dim row As DataRow

        Dim stNumDoc As String
        Dim convertidas As Integer = 0

        Cursor = Cursors.WaitCursor
        cnn = pFabrica.CreateConnection
        cnn.ConnectionString = pCadenaConexion
        cnn.Open()
        cmd = pFabrica.CreateCommand
        cmd.Connection = cnn

        ' Only documents that already have an invoice number are read; empty or NULL ones are
        ' never touched.
        cmd.CommandText = "SELECT id_documento, factura FROM documentos WHERE NOT ( factura =''  OR factura IS NULL )"
        dta = pFabrica.CreateDataAdapter
        dta.SelectCommand = cmd
        dtb = New DataTable
        dta.Fill(dtb)

        For Each row In dtb.Rows
            stNumDoc = ""
            ' The pad is chosen from the length: "1234" (case 0) becomes "00001234" and "1234567"
            ' (case 3) becomes "01234567". Length 8 hits case 4, and lengths under 4 or over 8
            ' match no case, so stNumDoc stays empty and the row is skipped.
            Select Case row("factura").ToString.Length - 4
                Case 0 : stNumDoc = "0000" & row("factura")
                Case 1 : stNumDoc = "000" & row("factura")
                Case 2 : stNumDoc = "00" & row("factura")
                Case 3 : stNumDoc = "0" & row("factura")
                Case 4 : stNumDoc = ""
            End Select
            If stNumDoc = "" Then Continue For ' ya tiene ocho caracteres (o no es de este formato): se deja como está
            ' Single quotes are doubled for the SQL literal. convertidas adds up the affected-row
            ' counts, so it reports rows actually updated, not rows read.
            cmd.CommandText = "UPDATE documentos SET factura ='" & stNumDoc.Replace("'", "''") & "' WHERE id_documento = " & row("id_documento")
            convertidas += cmd.ExecuteNonQuery()
        Next
        cnn.Close()

        Cursor = Cursors.Default
        MsgBox(convertidas & " facturas convertidas a formato largo", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

    End Sub

    Private Sub PrimeraLineaFacturaComoConceptoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimeraLineaFacturaComoConceptoToolStripMenuItem.Click

        Dim dta As DbDataAdapter
        Dim dtb As DataTable
        Dim cnn As DbConnection
        Dim cmd As DbCommand
        Dim row As DataRow
        Dim StNombre As String
        Dim doc_id_Actual As Long
        Dim introducido As Short

        Cursor = Cursors.WaitCursor
        cnn = pFabrica.CreateConnection
        cnn.ConnectionString = pCadenaConexion
        cnn.Open()
        cmd = pFabrica.CreateCommand
        cmd.Connection = cnn

        ' The inner join yields one row per line only for documents with an empty Nombre, so
        ' documents without lines are never returned. Ordering by document and then by line keeps
        ' each document's lines together, so a change of id marks the end of a document.
        cmd.CommandText = "SELECT DOCUMENTOS.ID_Documento, DOCUMENTOS.Nombre, DOCUMENTOS_LINEAS.Descripcion"
        cmd.CommandText &= " FROM DOCUMENTOS INNER JOIN"
        cmd.CommandText &= " DOCUMENTOS_LINEAS ON DOCUMENTOS.ID_Documento = DOCUMENTOS_LINEAS.Id_Documento"
        cmd.CommandText &= " WHERE DOCUMENTOS.Nombre = '' ORDER BY DOCUMENTOS.ID_Documento, DOCUMENTOS_LINEAS.Id_linea"

        dta = pFabrica.CreateDataAdapter
        dta.SelectCommand = cmd
        dtb = New DataTable
        dta.Fill(dtb)
        ' The connection is closed after the fill and reopened below for the updates.
        cnn.Close()

        If dtb.Rows.Count = 0 Then
            Cursor = Cursors.Default
            MsgBox("0 Registros actualizados", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If

        StNombre = ""
        ' Seeding from the first row makes that row count as part of the current document rather
        ' than as a boundary.
        doc_id_Actual = dtb.Rows(0)("id_documento")
        introducido = 0
        ' The closing row exists only in memory; it forces one last boundary unless the final real
        ' document also has id 0.
        dtb.Rows.Add(0, "", "") ' fila de cierre: al cambiar a ella se escribe el último documento
        cnn.Open()

        For Each row In dtb.Rows

            If row("id_documento") = doc_id_Actual Then
                If row("Descripcion").ToString.Trim <> "" Then
                    ' Each non-blank description is appended with a "+ " separator; lines
                    ' "Tornillo" and "Tuerca" build "Tornillo+ Tuerca+ ".
                    StNombre += row("Descripcion") & "+ "
                End If
            Else
                'aqui hago update
                If StNombre.Trim <> "" Then
                    ' Over 60 characters, the text is cut at 60 and may keep part of a separator;
                    ' otherwise the trailing "+ " is dropped, so the 18-character "Tornillo+
                    ' Tuerca+ " becomes "Tornillo+ Tuerca".
                    If StNombre.Length > 60 Then
                        StNombre = Mid(StNombre, 1, 60)
                    Else
                        StNombre = Mid(StNombre, 1, StNombre.Length - 2)
                    End If
                    cmd.CommandText = "UPDATE Documentos SET nombre ='" & StNombre.Replace("'", "''") & "' WHERE id_documento=" & doc_id_Actual
                    cmd.ExecuteNonQuery()
                    ' introducido counts documents written, not lines, and is a Short.
                    introducido += 1
                Else 'si encuentro un documento sin conceptos ...aqui lo actualizo con su nombre (vacío), no con el del siguiente
                    ' A document whose lines are all blank is written back with an empty name and
                    ' still counted.
                    cmd.CommandText = "UPDATE Documentos SET nombre ='' WHERE id_documento=" & doc_id_Actual
                    cmd.ExecuteNonQuery()
                    introducido += 1
                End If
                'aqui lo empiezo 
                StNombre = If(row("Descripcion").ToString.Trim <> "", row("Descripcion") & "+ ", "")
                doc_id_Actual = row("id_documento")
            End If

        Next
        cnn.Close()

        Cursor = Cursors.Default
        MsgBox(introducido & " Registros actualizados", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

    End Sub

    Private Sub PasarDeNombreExtraAConceptoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasarDeNombreExtraAConceptoToolStripMenuItem.Click
        Dim cnn As DbConnection
        Dim cmd As DbCommand
        Dim aa As Long

        Cursor = Cursors.WaitCursor
        cnn = pFabrica.CreateConnection
        cnn.ConnectionString = pCadenaConexion
        cnn.Open()
        cmd = pFabrica.CreateCommand
        cmd.Connection = cnn

        ' This must run before the next statement clears nombre, or concepto would receive empty
        ' strings. Only documents with an extra name are touched.
        cmd.CommandText = "UPDATE documentos SET concepto = nombre WHERE nombre <> ''"
        ' Only this first statement's row count is reported; the second statement clears nombre on
        ' the same set of rows.
        aa = cmd.ExecuteNonQuery()

        cmd.CommandText = "UPDATE documentos SET nombre ='' WHERE nombre <> ''"
        cmd.ExecuteNonQuery()

        cnn.Close()
        Cursor = Cursors.Default
        MsgBox(aa & " Registros actualizados", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)

    End Sub

    Private Sub TexId_cuentaC_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexId_cuentaC.KeyPress
        ' Keys.Return equals the carriage-return character code, so this catches Enter; marking it
        ' handled stops the text box from processing the character.
        If Asc(e.KeyChar) = Keys.Return Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexId_cuentaC_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexId_cuentaC.KeyUp

        ' On Return a new FrmCuentas is opened as an MDI child with tipo "C"; the P box below does
        ' the same with "P".
        SoloNumero(e.KeyCode, TexId_cuentaC, "", False, False)
        If e.KeyCode = Keys.Return Then
            Dim Fcuenta As New FrmCuentas
            Fcuenta.Id_cuenta = TexId_cuentaC.Text
            Fcuenta.tipo = "C"
            Fcuenta.MdiParent = Me
            Fcuenta.Show()
            ' The quick-access panels are hidden once the child form is open.
            OcultarPaneles()
        End If

    End Sub

    Private Sub TexId_cuentaP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexId_cuentaP.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            e.Handled = True
        End If
    End Sub

    Private Sub TexId_cuentaP_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexId_cuentaP.KeyUp

        SoloNumero(e.KeyCode, TexId_cuentaP, "", False, False)
        If e.KeyCode = Keys.Return Then

            Dim Fcuenta As New FrmCuentas
            Fcuenta.Id_cuenta = TexId_cuentaP.Text
            Fcuenta.tipo = "P"
            Fcuenta.MdiParent = Me
            Fcuenta.Show()
            OcultarPaneles()
        End If

    End Sub

    Private Sub TexId_cuentaP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexId_cuentaP.TextChanged

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        FrmDatosIniciales.Show()
    End Sub

    Private Sub TexId_cuentaC_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TexId_cuentaC.MouseDoubleClick

    End Sub

    Private Sub TexId_cuentaC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexId_cuentaC.TextChanged

    End Sub

    Private Sub LisDoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisDoc.SelectedIndexChanged
        Dim FTPV As FrmTPV
        Dim stBuscar As String


        ' With an empty list there is no text to look up, so the handler just beeps.
        If LisDoc.Items.Count = 0 Then
            Beep()
            Exit Sub
        End If

        stBuscar = LisDoc.Text

        ' "NO HAY" is a placeholder entry and opens nothing.
        If stBuscar = "NO HAY" Then
            Beep()
            Exit Sub
        End If

        FTPV = New FrmTPV
        FTPV.MdiParent = Me

        ' InStr returns a position, and any nonzero value counts as True. Text with "/" is treated
        ' as an invoice number and mapped to its numDoc; other text is used directly as the
        ' document number.
        If InStr(stBuscar, "/") Then
            Dim Fcon As OleDb.OleDbConnection
            Dim Fcmd As OleDb.OleDbCommand

            Fcon = New OleDb.OleDbConnection
            Fcon.ConnectionString = pCadenaConexion
            Fcon.Open()

            ' OleDb binds "?" placeholders by position, so only the order of added parameters
            ' matters, not their names. ExecuteScalar returns Nothing when no invoice matches.
            Fcmd = New System.Data.OleDb.OleDbCommand("SELECT numDoc FROM documentos WHERE factura = ?;", Fcon)
            Fcmd.Parameters.AddWithValue("@factura", stBuscar)
            FTPV.NumeroDocumento = Fcmd.ExecuteScalar
            Fcon.Close()
        Else
            FTPV.NumeroDocumento = stBuscar.ToString
        End If

        FTPV.Show()
        FTPV.BringToFront()
        OcultarPaneles()
    End Sub

    Private Sub TexCP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexCP.KeyDown
        Dim tecla As Integer = e.KeyCode
        ' PerformClick runs the accept handler synchronously, so the wait cursor covers the whole
        ' search; Escape hides the panels instead.
        If tecla = Keys.Return Then
            Cursor = Cursors.WaitCursor
            BtnAceptarPaciente.PerformClick()
            Cursor = Cursors.Default
        End If
        If tecla = Keys.Escape Then
            OcultarPaneles()
        End If
    End Sub

    Private Sub TexCP_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexCP.KeyPress
        If Asc(e.KeyChar) = Keys.Return Then
            e.Handled = True
        End If
    End Sub


    Private Sub TexCP_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexCP.KeyUp
        SoloNumero(e.KeyCode, TexCP, "", False, False)
    End Sub

    Private Sub BtnExplotacionClientesBis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnExplotacionClientesBis.Click
        ' The Explotacion section is opened first, then its client button is clicked.
        BtnExplotacion.PerformClick()
        BtnExplotacionCliente.PerformClick()

    End Sub
End Class
