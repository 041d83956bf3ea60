' Moves on-account amounts from one client to another, split across the method codes EFEC, TARJ,
' TALO, TRAN and RECI. Picking the origin through a FrmVistaH lookup reads its total with
' EC.SaldoTotalEntregasAcuenta and, for each code, a figure from EC that enables that code's box
' and is shown on its button; picking the destination only records its id and name. Typing in the
' method boxes, using a keypad or pressing a code's button all feed one TextChanged handler that
' sums the boxes into TexImporte. BtnAceptar then checks both clients, caps the total and each
' box, and writes an outgoing row for the origin and an incoming row for the destination for every
' filled code.
Imports System.Data.OleDb
Public Class FrmFrmEntregasAcuentaTraspasos
    Dim EC As New ClaseEntregasAcuenta
    Private Sub BtnClientesOrigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClientesOrigen.Click
        Dim frm As New FrmVistaH
        Dim Saldo As Single
        MVcursor(Me, Cursors.WaitCursor)
        ' The lookup lists only rows with tipo 'C' whose activo column is true; SqlStringInicial
        ' adds the ordering by name, while SqlString itself is kept without it.
        frm.SqlString = "SELECT nombre1, NIF, Id_cuenta FROM CUENTAS WHERE tipo='C' AND activo "
        frm.SqlStringInicial = frm.SqlString & " ORDER BY nombre1"
        frm.Titulo = "Clientes"
        frm.NombreTabla = "CUENTAS"
        frm.CampoClave = "Id_cuenta"
        Dim AnchosColumnas As New Hashtable
        AnchosColumnas.Add("nombre1", 470)
        frm.AnchosColumnas = AnchosColumnas
        Dim TitulosColumnas As New Hashtable
        TitulosColumnas.Add("nombre1", "Nombre")
        frm.TitulosColumnas = TitulosColumnas
        frm.ColorFondo = pCOLOR_CLIENTE
        ' Id_cuenta is hidden in the grid but is still read back from the returned row as the
        ' account id.
        frm.CamposOcultos = "Id_cuenta"
        frm.PermitirAñadir = False
        frm.PermitirModificar = False
        frm.Ancho = 640
        frm.OcultarBotonVista = True
        frm.BotonRetornaFila = New Button
        frm.BotonRetornaFila.Text = "Cojer.."
        frm.ShowDialog()
        ' Nothing on the form changes unless the lookup reports a selection, and FilaDevuelta is
        ' read only in that case.
        If frm.SeleccionOK Then
            Saldo = EC.SaldoTotalEntregasAcuenta(CType(frm.FilaDevuelta.Cells("id_cuenta").Value, Long))
            ' A total of 0.01 or less counts as none. For example, 0.005 goes to the message
            ' branch, and the labels keep whatever origin was chosen before, if any.
            If Saldo > 0.01 Then
                ' LabDisponible.Tag keeps the unrounded Single for the cap in BtnAceptar, while
                ' the label text shows it with two decimals.
                LabDisponible.Tag = Saldo
                LabDisponible.Text = "Disponible : " & Format(Saldo, "N2")
                ' The origin id travels in LabNombreOrigen.Tag and becomes the id_cuenta of every
                ' outgoing row.
                LabNombreOrigen.Tag = frm.FilaDevuelta.Cells("id_cuenta").Value
                LabNombreOrigen.Text = CType(frm.FilaDevuelta.Cells("nombre1").Value, String)
                ' Every code follows the same pattern. A positive figure from EC enables the box,
                ' keypad and shortcut button and puts the figure on the button, where
                ' SuperaDisponible later reads it as that code's cap; otherwise all three are
                ' disabled and cleared. Clearing the box fires TexEFEC_TextChanged, so an amount
                ' left from an earlier origin drops out of the total.
                If EC("EFEC") > 0 Then
                    TexEFEC.Enabled = True
                    BtnEFEC.Text = EC("EFEC")
                    BtnEFEC.Enabled = True
                    BtnTecladoEFEC.Enabled = True
                Else
                    TexEFEC.Enabled = False
                    TexEFEC.Text = ""
                    BtnEFEC.Text = ""
                    BtnEFEC.Enabled = False
                    BtnTecladoEFEC.Enabled = False
                End If
                If EC("TARJ") > 0 Then
                    TexTARJ.Enabled = True
                    BtnTARJ.Text = EC("TARJ")
                    BtnTARJ.Enabled = True
                    BtnTecladoTARJ.Enabled = True
                Else
                    TexTARJ.Enabled = False
                    TexTARJ.Text = ""
                    BtnTARJ.Text = ""
                    BtnTARJ.Enabled = False
                    BtnTecladoTARJ.Enabled = False
                End If
                If EC("TALO") > 0 Then
                    TexTALO.Enabled = True
                    BtnTALO.Text = EC("TALO")
                    BtnTALO.Enabled = True
                    BtnTecladoTALO.Enabled = True
                Else
                    TexTALO.Enabled = False
                    TexTALO.Text = ""
                    BtnTALO.Text = ""
                    BtnTALO.Enabled = False
                    BtnTecladoTALO.Enabled = False
                End If
                If EC("TRAN") > 0 Then
                    TexTRAN.Enabled = True
                    BtnTRAN.Text = EC("TRAN")
                    BtnTRAN.Enabled = True
                    BtnTecladoTRAN.Enabled = True
                Else
                    TexTRAN.Enabled = False
                    TexTRAN.Text = ""
                    BtnTRAN.Text = ""
                    BtnTRAN.Enabled = False
                    BtnTecladoTRAN.Enabled = False
                End If
                If EC("RECI") > 0 Then
                    TexRECI.Enabled = True
                    BtnRECI.Text = EC("RECI")
                    BtnRECI.Enabled = True
                    BtnTecladoRECI.Enabled = True
                Else
                    TexRECI.Enabled = False
                    TexRECI.Text = ""
                    BtnRECI.Text = ""
                    BtnRECI.Enabled = False
                    BtnTecladoRECI.Enabled = False
                End If
            Else
                ' The cursor is restored before the modal message so the wait cursor is not shown
                ' while it is open; it is reset again after the If as well.
                MVcursor(Me, Cursors.Default)
                MsgBox(frm.FilaDevuelta.Cells("nombre1").Value & " no tiene entregas a cuenta.", MsgBoxStyle.Critical)
            End If
        End If
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Uses the same client lookup as the origin, but no balance is read and no method boxes
    ''' change. Only the id and name are stored, for the incoming rows and for the notes on both
    ''' sides.
    ''' </summary>
    Private Sub BtnClientesDestino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClientesDestino.Click
        MVcursor(Me, Cursors.WaitCursor)
        Dim frm As New FrmVistaH
        frm.SqlString = "SELECT nombre1, NIF, Id_cuenta FROM CUENTAS WHERE tipo='C' AND activo "
        frm.SqlStringInicial = frm.SqlString & " ORDER BY nombre1"
        frm.Titulo = "Clientes"
        frm.NombreTabla = "CUENTAS"
        frm.CampoClave = "Id_cuenta"
        Dim AnchosColumnas As New Hashtable
        AnchosColumnas.Add("nombre1", 470)
        frm.AnchosColumnas = AnchosColumnas
        Dim TitulosColumnas As New Hashtable
        TitulosColumnas.Add("nombre1", "Nombre")
        frm.TitulosColumnas = TitulosColumnas
        frm.ColorFondo = pCOLOR_CLIENTE
        frm.CamposOcultos = "Id_cuenta"
        frm.PermitirAñadir = False
        frm.PermitirModificar = False
        frm.Ancho = 640
        frm.OcultarBotonVista = True
        frm.BotonRetornaFila = New Button
        frm.BotonRetornaFila.Text = "Cojer.."
        frm.ShowDialog()
        If frm.SeleccionOK Then
            LabNombreDestino.Tag = frm.FilaDevuelta.Cells("id_cuenta").Value
            LabNombreDestino.Text = frm.FilaDevuelta.Cells("nombre1").Value
        End If
        MVcursor(Me, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure: a missing client, then a non-numeric
    ''' total, then the total cap, then the per-code caps. The connection is opened only after all
    ''' of them pass.
    ''' </summary>
    Private Sub BtnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptar.Click
        Dim Com As OleDbCommand
        Dim cn As OleDbConnection
        Dim CadenaInsert As String
        Dim Importe As Single
        If LabNombreOrigen.Text = "" Then
            MsgBox("Falta el cliente origen del traspaso", MsgBoxStyle.Critical)
            ' PerformClick opens that lookup at once, but the method still exits, so Aceptar has
            ' to be pressed again afterwards.
            BtnClientesOrigen.PerformClick()
            Exit Sub
        End If
        If LabNombreDestino.Text = "" Then
            MsgBox("Falta el cliente destino del traspaso", MsgBoxStyle.Critical)
            BtnClientesDestino.PerformClick()
            Exit Sub
        End If
        ' TexImporte.Text is refilled by TexEFEC_TextChanged, so it becomes numeric as soon as any
        ' method box has changed, even when the sum is 0.00.
        If Not IsNumeric(TexImporte.Text) Then
            MsgBox("Falta el importe del traspaso", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' The total is taken from the sum of the method boxes, rounded to two decimals as N2 text
        ' in the current culture and parsed back in that same culture.
        Importe = CType(Format(CSng(TexImporte.Tag), "N2"), Single)
        ' The summed total is checked against the origin's total balance, and each per-method
        ' amount against the figure on that method's button.
        If Importe > LabDisponible.Tag Then
            MsgBox("El importe de traspaso no puede se mayor que el disponible.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' OrElse stops at the first code over its cap. For example, 30 typed against a button
        ' showing 25 fails and an equal amount passes. A numeric box whose button is blank also
        ' fails.
        If SuperaDisponible(TexEFEC, BtnEFEC) OrElse SuperaDisponible(TexTARJ, BtnTARJ) OrElse SuperaDisponible(TexTALO, BtnTALO) OrElse SuperaDisponible(TexTRAN, BtnTRAN) OrElse SuperaDisponible(TexRECI, BtnRECI) Then
            MsgBox("El importe de una forma de pago no puede ser mayor que su disponible.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' One connection is opened for all inserts and closed after the last one.
        cn = New OleDbConnection
        cn.ConnectionString = pCadenaConexion
        cn.Open()
        ' A code produces rows only when its box text is numeric. Each such code gives two
        ' inserts: the amount in salida for the origin, with notes "TRASP. A" plus the destination
        ' name, and the same amount in entrada for the destination, with "TRASP. D" plus the
        ' origin name.
        If IsNumeric(TexEFEC.Text) Then
            CadenaInsert = "INSERT INTO entregas_a_cuenta (salida,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'EFEC',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            ' OleDb binds ? placeholders by position, not by the @ names, so the parameters must
            ' be added in column order: amount, fecha, id_cuenta, nombre, Notas. The forma value
            ' is a literal in the SQL.
            Com.Parameters.AddWithValue("@importe", CDbl(TexEFEC.Text))
            ' The date is sent as the short date text of the current culture, not as a DateTime
            ' value.
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreOrigen.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreOrigen.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. A " & LabNombreDestino.Text)
            Com.ExecuteNonQuery()
            CadenaInsert = "INSERT INTO entregas_a_cuenta (entrada,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'EFEC',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexEFEC.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreDestino.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreDestino.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. D " & LabNombreOrigen.Text)
            Com.ExecuteNonQuery()
        End If
        ' Same pair of rows as the EFEC block, with forma 'TARJ' and the amount from TexTARJ.
        If IsNumeric(TexTARJ.Text) Then
            CadenaInsert = "INSERT INTO entregas_a_cuenta (salida,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'TARJ',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexTARJ.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreOrigen.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreOrigen.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. A " & LabNombreDestino.Text)
            Com.ExecuteNonQuery()
            CadenaInsert = "INSERT INTO entregas_a_cuenta (entrada,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'TARJ',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexTARJ.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreDestino.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreDestino.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. D " & LabNombreOrigen.Text)
            Com.ExecuteNonQuery()
        End If
        ' Same pair of rows, with forma 'TALO' and the amount from TexTALO.
        If IsNumeric(TexTALO.Text) Then
            CadenaInsert = "INSERT INTO entregas_a_cuenta (salida,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'TALO',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexTALO.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreOrigen.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreOrigen.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. A " & LabNombreDestino.Text)
            Com.ExecuteNonQuery()
            CadenaInsert = "INSERT INTO entregas_a_cuenta (entrada,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'TALO',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexTALO.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreDestino.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreDestino.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. D " & LabNombreOrigen.Text)
            Com.ExecuteNonQuery()
        End If
        ' Same pair of rows, with forma 'TRAN' and the amount from TexTRAN.
        If IsNumeric(TexTRAN.Text) Then
            CadenaInsert = "INSERT INTO entregas_a_cuenta (salida,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'TRAN',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexTRAN.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreOrigen.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreOrigen.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. A " & LabNombreDestino.Text)
            Com.ExecuteNonQuery()
            CadenaInsert = "INSERT INTO entregas_a_cuenta (entrada,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'TRAN',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexTRAN.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreDestino.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreDestino.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. D " & LabNombreOrigen.Text)
            Com.ExecuteNonQuery()
        End If
        ' Same pair of rows, with forma 'RECI' and the amount from TexRECI.
        If IsNumeric(TexRECI.Text) Then
            CadenaInsert = "INSERT INTO entregas_a_cuenta (salida,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'RECI',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexRECI.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreOrigen.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreOrigen.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. A " & LabNombreDestino.Text)
            Com.ExecuteNonQuery()
            CadenaInsert = "INSERT INTO entregas_a_cuenta (entrada,forma,fecha,id_cuenta,nombre,Notas) VALUES (?,'RECI',?,?,?,?)"
            Com = New OleDbCommand(CadenaInsert, cn)
            Com.Parameters.AddWithValue("@importe", CDbl(TexRECI.Text))
            Com.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
            Com.Parameters.AddWithValue("@id_cuenta", LabNombreDestino.Tag)
            Com.Parameters.AddWithValue("@nombre", LabNombreDestino.Text)
            Com.Parameters.AddWithValue("@notas", "TRASP. D " & LabNombreOrigen.Text)
            Com.ExecuteNonQuery()
        End If
        cn.Close()
        ' This is reached only if every insert ran without throwing.
        MsgBox("Traspaso realizado.", MsgBoxStyle.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns True when the box holds a number and either the button holds none or the box amount
    ''' is larger. An empty or non-numeric box is never over its cap. For example, box "" gives
    ''' False, box "5" with a blank button gives True, and box "20" with button "20" gives False.
    ''' </summary>
    Private Function SuperaDisponible(ByVal Caja As TextBox, ByVal Boton As Button) As Boolean
        Return IsNumeric(Caja.Text) AndAlso (Not IsNumeric(Boton.Text) OrElse CDbl(Caja.Text) > CDbl(Boton.Text))
    End Function

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub TexImporte_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexImporte.KeyUp
        ' The same filter call as the method boxes, here applied to the total box. Its text is
        ' overwritten whenever any method box changes.
        SoloNumero(e.KeyCode, TexImporte, ",", False, False)
    End Sub

    Private Sub BtnTecladoEFEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTecladoEFEC.Click
        ' The keypad is handed the box itself, so any text it puts there fires TexEFEC_TextChanged
        ' and updates the total. MostrarComa is turned on for all five keypads.
        Dim Teclado As New FrmTecladoNumerico
        Teclado.Caja = TexEFEC
        Teclado.MostrarComa = True
        Teclado.ShowDialog()
    End Sub

    Private Sub BtnTecladoTARJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTecladoTARJ.Click
        Dim Teclado As New FrmTecladoNumerico
        Teclado.Caja = TexTARJ
        Teclado.MostrarComa = True
        Teclado.ShowDialog()
    End Sub

    Private Sub BtnTecladoTALO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTecladoTALO.Click
        Dim Teclado As New FrmTecladoNumerico
        Teclado.Caja = TexTALO
        Teclado.MostrarComa = True
        Teclado.ShowDialog()
    End Sub

    Private Sub BtnTecladoTRAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTecladoTRAN.Click
        Dim Teclado As New FrmTecladoNumerico
        Teclado.Caja = TexTRAN
        Teclado.MostrarComa = True
        Teclado.ShowDialog()
    End Sub

    Private Sub BtnTecladoRECI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTecladoRECI.Click
        Dim Teclado As New FrmTecladoNumerico
        Teclado.Caja = TexRECI
        Teclado.MostrarComa = True
        Teclado.ShowDialog()
    End Sub

    ''' <summary>
    ''' One handler serves all five method boxes, and sender is passed so the filter works on
    ''' whichever box raised the key.
    ''' </summary>
    Private Sub TexEFEC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexRECI.KeyUp, TexTRAN.KeyUp, TexEFEC.KeyUp, TexTALO.KeyUp, TexTARJ.KeyUp
        SoloNumero(e.KeyCode, sender, ",", False, False)
    End Sub

    ''' <summary>
    ''' Rebuilds the total from scratch on every change in any method box, so the order of edits
    ''' does not matter. Each numeric box has its parsed value cached in its Tag and added to the
    ''' sum; a box that is not numeric adds nothing and keeps its previous Tag.
    ''' </summary>
    Private Sub TexEFEC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexRECI.TextChanged, TexTRAN.TextChanged, TexEFEC.TextChanged, TexTALO.TextChanged, TexTARJ.TextChanged
        ' Resetting both the text and the Tag first keeps amounts that were removed from counting
        ' in the new sum.
        TexImporte.Text = ""
        TexImporte.Tag = 0
        If IsNumeric(TexEFEC.Text) Then
            TexEFEC.Tag = CSng(TexEFEC.Text)
            TexImporte.Tag = TexImporte.Tag + TexEFEC.Tag
        End If
        If IsNumeric(TexTARJ.Text) Then
            TexTARJ.Tag = CSng(TexTARJ.Text)
            TexImporte.Tag = TexImporte.Tag + TexTARJ.Tag
        End If
        If IsNumeric(TexTALO.Text) Then
            TexTALO.Tag = CSng(TexTALO.Text)
            TexImporte.Tag = TexImporte.Tag + TexTALO.Tag
        End If
        If IsNumeric(TexTRAN.Text) Then
            TexTRAN.Tag = CSng(TexTRAN.Text)
            TexImporte.Tag = TexImporte.Tag + TexTRAN.Tag
        End If
        If IsNumeric(TexRECI.Text) Then
            TexRECI.Tag = CSng(TexRECI.Text)
            TexImporte.Tag = TexImporte.Tag + TexRECI.Tag
        End If

        ' BtnAceptar rounds the Tag to N2 the same way, so the cap uses the total rounded to two
        ' decimals. For example, 10 + 5.5 is shown and compared as 15.50.
        TexImporte.Text = Format(TexImporte.Tag, "N2")
    End Sub

    Private Sub BtnEFEC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEFEC.Click
        ' Copies the figure shown on the button into the box, entering that code's full amount at
        ' once. Because the amount equals the cap, it passes SuperaDisponible, and the change
        ' fires the total recalculation.
        TexEFEC.Text = BtnEFEC.Text
    End Sub

    Private Sub BtnTARJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTARJ.Click
        ' The same shortcut for TARJ.
        TexTARJ.Text = BtnTARJ.Text
    End Sub

    Private Sub BtnTALO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTALO.Click
        ' The same shortcut for TALO.
        TexTALO.Text = BtnTALO.Text
    End Sub

    Private Sub BtnTRAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTRAN.Click
        ' The same shortcut for TRAN.
        TexTRAN.Text = BtnTRAN.Text
    End Sub

    Private Sub BtnRECI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRECI.Click
        ' The same shortcut for RECI.
        TexRECI.Text = BtnRECI.Text
    End Sub
End Class
