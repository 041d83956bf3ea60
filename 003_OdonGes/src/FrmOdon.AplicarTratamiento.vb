' Applies the treatment selected in pDrTrataSel to the tooth the user clicks (pDiente1X), choosing
' the path by the treatment's ambito. Whole-tooth and root treatments are added to the
' pDtTratamientos table, drawn, and written to O_tratamientos through pConexion. Right after each
' INSERT, SELECT @@IDENTITY copies the new key into the last row of pDtTratamientos. That step
' assumes the row just added by AñadirTratamiento_a_la_DataTable is the last one. Zone treatments
' only open the PanDiente3X panel, and areaXletra turns stored surface codes into letters.
Imports System.Data.OleDb

Partial Public Class FrmOdon
    Inherits System.Windows.Forms.Form

#Region "Variables a nivel de form"

#End Region

#Region "Traduce superficie en numero a letras"
    '*************************************************************************
    '* TRADUCE ÁREA EN NUMERO A SUPERFICIE EN LETRAS
    '*************************************************************************
    Private Function areaXletra(ByVal pieza As Integer, ByVal superficies As String) As String
        ' Splits the codes on ";" and adds ", letter" for each code from "01" to "05"; other
        ' codes, including the empty piece left by a trailing ";", are skipped. The tens range of
        ' pieza decides how 02 and 04 map: below 19 and in the 40s, 50s and 80s they give M and D,
        ' while the 20s, 30s, 60s and 70s give D and M. Code 05 gives O when the units digit is
        ' above 3, otherwise I. For example, pieza 16 with "02;05" gives ", M, O", and pieza 21
        ' with the same codes gives ", D, I".
        Dim i As Integer, d As Integer, o As Integer, a As Integer, ma As Integer, md As Integer, pmd As Integer, pma As Integer
        Dim v() As String
        v = Split(superficies, ";")
        areaXletra = ""
        Select Case pieza
            Case Is < 19
                For i = 0 To v.Length - 1
                    Select Case v(i)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", M"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", D"
                        Case "05" : If pieza > 13 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next i
            Case Is < 29
                For d = 0 To v.Length - 1
                    Select Case v(d)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", D"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", M"
                        Case "05" : If pieza > 23 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next d
            Case Is < 39
                For o = 0 To v.Length - 1
                    Select Case v(o)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", D"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", M"
                        Case "05" : If pieza > 33 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next o
            Case Is < 49
                For pmd = 0 To v.Length - 1
                    Select Case v(pmd)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", M"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", D"
                        Case "05" : If pieza > 43 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next pmd
            Case Is < 59
                For pma = 0 To v.Length - 1
                    Select Case v(pma)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", M"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", D"
                        Case "05" : If pieza > 53 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next pma
            Case Is < 69
                For a = 0 To v.Length - 1
                    Select Case v(a)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", D"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", M"
                        Case "05" : If pieza > 63 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next a
            Case Is < 79
                For ma = 0 To v.Length - 1
                    Select Case v(ma)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", D"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", M"
                        Case "05" : If pieza > 73 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next ma
            Case Is < 89
                For md = 0 To v.Length - 1
                    Select Case v(md)
                        Case "01" : areaXletra = areaXletra & ", L"
                        Case "02" : areaXletra = areaXletra & ", M"
                        Case "03" : areaXletra = areaXletra & ", V"
                        Case "04" : areaXletra = areaXletra & ", D"
                        Case "05" : If pieza > 83 Then areaXletra = areaXletra & ", O" Else areaXletra = areaXletra & ", I"
                    End Select
                Next md
            ' Any pieza of 89 or more only shows a message and leaves the result empty.
            Case Else
                MsgBox("imposible")
        End Select
        ' Drops only the leading comma, so a non-empty result keeps a leading space, as in " M,
        ' O"; an empty result stays empty.
        areaXletra = Mid(areaXletra, 2)
    End Function
#End Region

#Region "Aplicar tratamiento de RAICES"
    Private Sub _Tratamiento123RAICES()
        ' Reached from the "1 RAIZ", "2 RAIZ" and "3 RAIZ" branch of the mouse handler, after the
        ' root counts were found to match.
        LimpiarDiente3X()
        Dim area As String = "" 'superficies del diente
        ' The digit at the start of ambito picks the root surface codes that are stored: one root
        ' gives "6;", two give "7;8;", and three give "9;10;11;".
        Select Case Mid(pDrTrataSel!ambito, 1, 1)
            Case "1" : area = "6;"
            Case "2" : area = "7;8;"
            Case "3" : area = "9;10;11;"
        End Select
        If AñadirTratamiento_a_la_DataTable(pDiente1X.Tag, 6, pFase) Then
            Call DibujarTratamientoPieza(pDiente1X.Tag, True)
            Dim sql As String
            ' id_documento is fixed at 0 and observaciones at an empty literal. OleDb binds "?"
            ' placeholders by position and not by parameter name, so the AddWithValue calls below
            ' must stay in column order.
            sql = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
            sql = sql & "?,"
            sql = sql & "?,"
            sql = sql & "0,"
            sql = sql & "?,"
            sql = sql & "?,"
            sql = sql & "?,"
            sql = sql & "?,"
            sql = sql & "?,"
            sql = sql & "''"
            sql = sql & ")"
            Dim oOrdenSQL As New OleDbCommand(sql, pConexion)
            oOrdenSQL.Parameters.AddWithValue("@cp", pPaciente.CP)
            oOrdenSQL.Parameters.AddWithValue("@c_medico", Me.c_medico)
            oOrdenSQL.Parameters.AddWithValue("@fase", pFase)
            oOrdenSQL.Parameters.AddWithValue("@pieza", CInt(pDiente1X.Tag))
            ' The date is stored as the culture-dependent text of Now, including the time.
            oOrdenSQL.Parameters.AddWithValue("@fecha", Now.ToString)
            oOrdenSQL.Parameters.AddWithValue("@superficies", area)
            oOrdenSQL.Parameters.AddWithValue("@codigo", pDrTrataSel!C_SubGrupo.ToString)
            oOrdenSQL.ExecuteNonQuery()

            ' Must run right after the INSERT on the same connection, because @@IDENTITY returns
            ' the last key generated on that connection.
            Dim ocmd As New OleDbCommand("SELECT @@IDENTITY", pConexion)
            Dim contador As Long = ocmd.ExecuteScalar
            ' Writes the database key into the last DataTable row, which must be the one just
            ' added, so later updates can find the record by id.
            pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1).Item("Id_tratamiento") = contador
            ' Marks the table's rows as unchanged, so the edits made in memory are not treated as
            ' pending.
            pDtTratamientos.AcceptChanges()
            LLenarDGV()


        End If
    End Sub
#End Region

#Region "Aplicar tratamiento de PIEZA"
    Private Sub _TratamientoPIEZA()
        ' Looks for rows with the same tooth and treatment code; only the first match's phase is
        ' checked below.
        Dim daTrat As DataRow() = pDtTratamientos.Select("pieza=" & pDiente1X.Tag & " AND codigo='" & pDrTrataSel!c_subgrupo & "'")
        If daTrat.Length > 0 Then
            ' When the same treatment already exists in the current phase, answering No stops
            ' here. Yes falls through to the plain INSERT at the end, which adds a duplicate.
            If daTrat(0)!fase = pFase Then
                Beep()
                If MsgBox("Ya existe este tratamiento en esta pieza." & Chr(13) & Chr(10) & _
                          "Aún así ¿Desea añadir el tratamiento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
            Else
                Call LimpiarDiente3X()
                ' When the only existing match is in phase 1, a new record is inserted for the
                ' current phase and the phase-1 record is kept.
                If daTrat(0)!fase = 1 And daTrat.Length = 1 Then
                    If AñadirTratamiento_a_la_DataTable(pDiente1X.Tag, 0, pFase) Then
                        Call DibujarTratamientoPieza(pDiente1X.Tag, True)
                        Dim sql As String
                        sql = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
                        sql = sql & "?,"
                        sql = sql & "?,"
                        sql = sql & "0,"
                        sql = sql & "?,"
                        sql = sql & "?,"
                        sql = sql & "?,"
                        sql = sql & "'',"
                        sql = sql & "?,"
                        sql = sql & "''"
                        sql = sql & ")"
                        Dim oOrdenSQL As New OleDbCommand(sql, pConexion)
                        oOrdenSQL.Parameters.AddWithValue("@cp", pPaciente.CP)
                        oOrdenSQL.Parameters.AddWithValue("@c_medico", Me.c_medico)
                        oOrdenSQL.Parameters.AddWithValue("@fase", pFase)
                        oOrdenSQL.Parameters.AddWithValue("@pieza", CInt(pDiente1X.Tag))
                        oOrdenSQL.Parameters.AddWithValue("@fecha", Now.ToString)
                        oOrdenSQL.Parameters.AddWithValue("@codigo", pDrTrataSel!C_SubGrupo.ToString)
                        oOrdenSQL.ExecuteNonQuery()

                        Dim ocmd As New OleDbCommand("SELECT @@IDENTITY", pConexion)
                        Dim contador As Long = ocmd.ExecuteScalar
                        pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1).Item("Id_tratamiento") = contador
                        pDtTratamientos.AcceptChanges()
                        LLenarDGV()
                    End If
                Else
                    ' Otherwise the first existing record is moved to the current phase with an
                    ' UPDATE instead of a new row, so no @@IDENTITY lookup is needed.
                    If AñadirTratamiento_a_la_DataTable(daTrat(0)!pieza, 0, pFase) Then
                        Call DibujarTratamientoPieza(daTrat(0)!pieza, True)
                        LLenarDGV()
                        Dim sql As String = "UPDATE o_tratamientos SET  fase = ?, fecha = ?"
                        sql = sql & " WHERE id_tratamiento=?"
                        Dim ocmd As New OleDbCommand(sql, pConexion)
                        ocmd.Parameters.AddWithValue("@fase", pFase)
                        ' Here only the short date is stored, unlike the full Now text used by the
                        ' inserts.
                        ocmd.Parameters.AddWithValue("@fecha", Now.ToShortDateString)
                        ocmd.Parameters.AddWithValue("@id_tratamiento", daTrat(0).Item("id_tratamiento"))
                        ocmd.ExecuteNonQuery()
                    End If
                End If
                ' Keeps the different-phase paths from also reaching the plain INSERT below.
                Exit Sub
            End If
        End If
        ' Reached when the tooth has no such treatment yet, or when the user confirmed a duplicate
        ' in the same phase.
        Call LimpiarDiente3X()
        If AñadirTratamiento_a_la_DataTable(pDiente1X.Tag, 0, pFase) Then
            Call DibujarTratamientoPieza(pDiente1X.Tag, True)
            Dim sql As String
            sql = "INSERT INTO O_tratamientos (cp,c_medico,id_documento,fase,pieza,fecha,superficies,codigo,observaciones) VALUES ("
            sql = sql & "?,"
            sql = sql & "?,"
            sql = sql & "0,"
            sql = sql & "?,"
            sql = sql & "?,"
            sql = sql & "?,"
            ' Whole-tooth treatments store an empty superficies value.
            sql = sql & "'',"
            sql = sql & "?,"
            sql = sql & "''"
            sql = sql & ")"
            Dim oOrdenSQL As New OleDbCommand(sql, pConexion)
            oOrdenSQL.Parameters.AddWithValue("@cp", pPaciente.CP)
            oOrdenSQL.Parameters.AddWithValue("@c_medico", Me.c_medico)
            oOrdenSQL.Parameters.AddWithValue("@fase", pFase)
            oOrdenSQL.Parameters.AddWithValue("@pieza", CInt(pDiente1X.Tag))
            oOrdenSQL.Parameters.AddWithValue("@fecha", Now.ToString)
            oOrdenSQL.Parameters.AddWithValue("@codigo", pDrTrataSel!C_SubGrupo.ToString)
            oOrdenSQL.ExecuteNonQuery()

            Dim ocmd As New OleDbCommand("SELECT @@IDENTITY", pConexion)
            Dim contador As Long = ocmd.ExecuteScalar
            pDtTratamientos.Rows(pDtTratamientos.Rows.Count - 1).Item("Id_tratamiento") = contador
            pDtTratamientos.AcceptChanges()
            LLenarDGV()
        End If
    End Sub
#End Region

#Region "Pulsación sobre un diente"
    Private Sub PicDiende1X_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Stores the clicked picture in the shared pDiente1X, whose Tag holds the tooth number
        ' that the other methods read.
        pDiente1X = CType(sender, PictureBox)
        If e.Button = MouseButtons.Left Then
            If IsNothing(pDrTrataSel) Then
                ' The message is placed near the tooth, with its height offset by PicO's top.
                MsgBoxConLabel("Seleccione el tratamiento en la parte superior.", pDiente1X.Left, PicO.Top + pDiente1X.Top)
                Exit Sub
            End If
            LimpiarDiente3X()
            ' Ambito values not listed below do nothing.
            Select Case pDrTrataSel!ambito
                Case "PIEZA"
                    _TratamientoPIEZA()
                Case "ZONA"
                    Dim nRaices As Integer = NumeroRaicesPieza(pDiente1X.Tag)
                    LimpiarDiente3X()
                    Call DibujarTratamientoPieza(pDiente1X.Tag, False)
                    ' The zone panel goes 40 pixels below the tooth for upper teeth and 40 pixels
                    ' above for the others.
                    If EsPiezaSuperior(pDiente1X.Tag) Then PanDiente3X.Top = pDiente1X.Top + 40 Else PanDiente3X.Top = pDiente1X.Top - 40
                    LabNumPieza.Text = pDiente1X.Tag
                    LabNumPieza.BringToFront()
                    PanDiente3X.Left = pDiente1X.Left
                    If PanDiente3X.Left < 0 Then PanDiente3X.Left = 0
                    ' Keeps the panel inside PicO, leaving an extra 16 pixels on the right edge.
                    If PanDiente3X.Left + PanDiente3X.Width > PicO.Width Then PanDiente3X.Left = PicO.Width - PanDiente3X.Width - 16
                    PanDiente3X.Show()
                    PanDiente3X.BringToFront()
                Case "1 RAIZ", "2 RAIZ", "3 RAIZ"
                    ' The digit at the start of ambito is the root count the treatment needs; for
                    ' example, "2 RAIZ" gives 2. Only an exact match with the tooth's root count
                    ' applies the treatment, so a tooth with 3 roots gets the "more roots"
                    ' message.
                    Dim nRaicesTrata As Integer = CInt(Val(Mid(pDrTrataSel!ambito, 1, 1)))
                    Dim nRaicesPieza As Integer = NumeroRaicesPieza(pDiente1X.Tag)
                    If nRaicesTrata = nRaicesPieza Then
                        _Tratamiento123RAICES()
                    ElseIf nRaicesPieza < nRaicesTrata Then
                        Beep()
                        MsgBox("El diente seleccionado tiene menos raices que el tratamiento", MsgBoxStyle.Critical)
                    Else
                        Beep()
                        MsgBox("El diente seleccionado tiene mas raices que el tratamiento", MsgBoxStyle.Critical)
                    End If
                Case "BOCA"
                    ' Whole-mouth treatments are never applied from a single tooth click.
                    MsgBox("Este tratamiento afecta a la boca entera", MsgBoxStyle.Critical)
                Case ""
                    MsgBox("Ábito de aplicación del tratamiento no definido.", MsgBoxStyle.Critical)
            End Select
        Else
            ' Any button other than left opens the context menu, with its item text naming the
            ' clicked tooth.
            EliminarTodosLosTratamientosToolStripMenuItem.Text = "Eliminar todos los tratamientos de la pieza " & pDiente1X.Tag
            pDiente1X.ContextMenuStrip = ContextMenuStripX1
            ContextMenuStripX1.Show(pDiente1X, e.Location)
        End If
    End Sub
#End Region

End Class
