' Builds a sale document (invoice, delivery note or budget) for one patient account and records it
' in the database reached through pFabricaBrinoLix. On Load, the form reads the account's details
' and parses LineasDocumento into grid rows. Each row is priced from O_Tratamientos_SubGrupos. The
' caller must set ID_cuenta, TipoDocumento, LineasDocumento and C_Medico before the form loads,
' because Load reads them. BtnFacturar_Click numbers the document through GeneraNumero, then
' writes the document, its lines, any missing articles and its totals inside one transaction. For
' invoices it then stamps the source treatments through pConexion, and it may start an external
' viewer; SeleccionOK tells the caller the document was committed.
Imports System.Data.OleDb

Public Class FrmFacturar

    ''' <summary>
    ''' Account key used to read the cuentas row in CargarDatosPaciente and stored in
    ''' documentos.id_cuenta; it must be set before the form loads.
    ''' </summary>
    Public ID_cuenta As Long
    ''' <summary>
    ''' The letter chooses the counter column in GeneraNumero and becomes the first character of the
    ''' document number. "P" changes the captions and lets an empty NIF through, and "F" adds the
    ''' confirmation prompt and the marking of O_Tratamientos.
    ''' </summary>
    Public TipoDocumento As String ' F FACTURA , A ALBARAN , P PRESUPESTO
    ''' <summary>
    ''' Load splits this on vbCrLf into lines and each line on tabs: field 0 id_tratamiento, 1 code,
    ''' 2 concept, 4 doctor code, 5 pieza, 6 fase.
    ''' </summary>
    Public LineasDocumento As String = "" ' Separadas por Cr , FaseTratamiento
    Public IDcita As Long
    ''' <summary>
    ''' Written into the Id_Operario column of documentos and passed to the viewer as /codoper.
    ''' </summary>
    Public C_Medico As Integer
    ''' <summary>
    ''' Set to True only after the transaction has committed; every earlier exit leaves it
    ''' unchanged.
    ''' </summary>
    Public SeleccionOK As Boolean
    Public DNI As String = ""
    Private salir As Boolean

    ''' <summary>
    ''' MouseDown stores the pressed point in the form's Tag and MouseMove reads it back, which lets
    ''' the user drag the form by its body.
    ''' </summary>
    Private Sub Formulario_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Detectamos cuando el botón está presionado
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim temp As Windows.Forms.Form
            temp = CType(sender, Windows.Forms.Form)
            temp.Tag = New Point(e.X, e.Y)
        End If
    End Sub
    Private Sub Formulario_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' Movemos el Formulario
        Dim temp As Windows.Forms.Form
        Dim posicionMouse As System.Drawing.Point
        If e.Button = Windows.Forms.MouseButtons.Left Then
            temp = CType(sender, System.Windows.Forms.Form)

            ' The offset is measured against the point stored on MouseDown. If the mouse was
            ' pressed at (10,10) and is now at (15,12), the form moves 5 right and 2 down, which
            ' brings the cursor back to (10,10) relative to the form.
            posicionMouse = CType(temp.Tag, System.Drawing.Point)

            If e.X <> posicionMouse.X Then
                temp.Left = temp.Left + (e.X - posicionMouse.X)
            End If
            If e.Y <> posicionMouse.Y Then
                temp.Top = temp.Top + (e.Y - posicionMouse.Y)
            End If
        Else

        End If
    End Sub
    Private Sub Formulario_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Dim temp As Windows.Forms.Form
        temp = CType(sender, Windows.Forms.Form)
        temp.Cursor = Cursors.Default
        ' A right button release opens the form's context menu, but only when one is assigned.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso temp.ContextMenuStrip IsNot Nothing Then temp.ContextMenuStrip.Show()

    End Sub

    ''' <summary>
    ''' Validates the input, writes the document in one transaction, marks invoiced treatments,
    ''' optionally opens the viewer and then closes the form; any failure inside the transaction
    ''' undoes all inserts made on ConexionBrinoLix.
    ''' </summary>
    Private Sub BtnFacturar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFacturar.Click

        ' Verificar que documento tenga total
        If IsNumeric(LabSubTotal.Text) Then
            If CSng(LabSubTotal.Text) = 0 Then
                Beep()
                ' The warning is shown in LabMsg above the total and cleared by Timer2Sgs, so no
                ' modal dialog blocks the user.
                MsgBoxConLabel("El Total del docuemnto no puede ser cero", labTotal.Left, labTotal.Top - 40)
                Exit Sub
            End If

        End If

        ' Verificar que tenga numero DNI
        If Trim(TexNIF.Text) = "" Then
            ' Budgets may go without an NIF, and the field is filled with "0"; every other type
            ' stops here.
            If TipoDocumento = "P" Then
                TexNIF.Text = "0"
            Else
                MsgBox("El D.N.I. es obligatorio", MsgBoxStyle.Critical, "Atención")
                Exit Sub
            End If
        End If

        ' Pedir confirmacion
        If Trim(TexTelefono.Text) = "" Then
            TexTelefono.Text = "0"
        End If
            If TipoDocumento = "F" Then
                ' Only invoices ask for confirmation; the amount shown is labTotal, which already
                ' has the discount applied.
                If MsgBox("¿Facturar a nombre de " & TexNombre.Text & " (CC=" & ID_cuenta & ") por un importe de " & labTotal.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbNo Then
                    Exit Sub
                End If
            End If

            ' 1 minuto
            LabUnMomento.Visible = True
            ' DoEvents lets the wait label paint before the synchronous database work that
            ' follows.
            System.Windows.Forms.Application.DoEvents()

            ' Grabar en brinolix
            Dim ConexionBrinoLix As Common.DbConnection
            ' This is a connection of its own, so the transaction covers only the commands run on
            ' commandCG; GeneraNumero works on the shared pConexionBrinoLix, outside
            ' transactionCG.
            ConexionBrinoLix = BasOdonGes.pFabricaBrinoLix.CreateConnection
            ConexionBrinoLix.ConnectionString = BasOdonGes.pCadenaConexionBrinoLix
            ConexionBrinoLix.Open()
            Dim transactionCG As Common.DbTransaction = ConexionBrinoLix.BeginTransaction()

            ' ID_Operario stays 0 and fills id_maquina, while the Id_Operario column receives
            ' C_Medico.
            Dim ID_Operario As Integer = 0
            Dim nDocumento As String
            Dim Id_documento As Long

            Try

                ' Fijamos la transacción para el comando
                Dim commandCG As Common.DbCommand = BasOdonGes.pFabricaBrinoLix.CreateCommand()
                commandCG.Connection = ConexionBrinoLix
                commandCG.Transaction = transactionCG

                ' Insertamos el documento y las lineas de docuemntos

                nDocumento = GeneraNumero(Me.TipoDocumento, True)

                Dim Sql As String
                Dim Id_articulo As Long

                Dim XCodArt As Long


                Dim Xano, mes As String
                ' The number has the form type + yy + six digits. For "F" + yy + "000123", Xano
                ' gets the two year digits and XCodArt becomes 123.
                Xano = Mid(nDocumento, 2, 2)
                XCodArt = Mid(nDocumento, 4)


                ' fecha is the current date as a string in the current culture's short format, and
                ' nombre comes from TexExtras through a parameter, not from TexNombre.
                Sql = "INSERT INTO documentos (NumDoc,id_cuenta,TipoD,AñoD,NumD,Anulado,fecha,nombre,id_maquina,Impresora,Id_Operario) " & _
                    "VALUES('" & nDocumento & "'," & ID_cuenta & ",'" & TipoDocumento & "','" & Xano & "'," & XCodArt & ",0,'" & Now.ToShortDateString & "',@P_NOMBRE," & ID_Operario & ",0," & C_Medico & ");"

                commandCG.CommandText = Sql
                commandCG.Parameters.Clear()
                AgregarParametro(commandCG, "P_NOMBRE", TexExtras.Text)
                commandCG.ExecuteNonQuery()
                commandCG.Parameters.Clear()


                ' The new key is found again by NumDoc, which relies on that number matching only
                ' the row just inserted.
                Sql = "SELECT Id_documento FROM documentos WHERE numDoc='" & nDocumento & "'"
                commandCG.CommandText = Sql
                Id_documento = commandCG.ExecuteScalar

                Id_articulo = 0


                ' Insertar lineas
                For Each Linea As DataGridViewRow In DGV.Rows

                    Sql = "SELECT  id_articulo FROM articulos WHERE codArt=@P_CODART;"
                    commandCG.CommandText = Sql
                    commandCG.Parameters.Clear()
                    AgregarParametro(commandCG, "P_CODART", "" & Linea.Cells("codigo").Value)
                    ' When no article matches, ExecuteScalar returns Nothing, which converts to 0
                    ' in a Long and sends control into the creation branch.
                    Id_articulo = commandCG.ExecuteScalar
                    If Id_articulo = 0 Then
                        ' creamos el articulo pq no existe
                        Sql = "INSERT INTO articulos (codArt,descripcion,familia,subfamilia,pc,pvp) VALUES("

                        Sql += "@P_CODART, "

                        Sql += "@P_CONCEPTO, "
                        Sql += "'ODONGES', "
                        Sql += "'TRATAMIENTOS', "
                        ' Numeric cells are written into the SQL text with commas turned into
                        ' dots, so a cell showing "12,5" is sent as 12.5.
                        Sql += "" & Linea.Cells("pc").Value.ToString.Replace(",", ".") & ","
                        Sql += "" & Linea.Cells("importe").Value.ToString.Replace(",", ".") & ")"

                        commandCG.CommandText = Sql
                        commandCG.Parameters.Clear()
                        AgregarParametro(commandCG, "P_CODART", "" & Linea.Cells("codigo").Value)
                        AgregarParametro(commandCG, "P_CONCEPTO", "" & Linea.Cells("concepto").Value)
                        commandCG.ExecuteNonQuery()

                        Sql = "SELECT id_articulo FROM articulos WHERE codArt=@P_CODART;"
                        commandCG.CommandText = Sql
                        commandCG.Parameters.Clear()
                        AgregarParametro(commandCG, "P_CODART", "" & Linea.Cells("codigo").Value)
                        Id_articulo = commandCG.ExecuteScalar

                    End If

                    Dim CMEDICO As String
                    ' Only lines in fase 4 keep their own doctor code; every other line stores 0.
                    If Linea.Cells("fase").Value = 4 Then
                        CMEDICO = Linea.Cells("c_medico").Value
                    Else
                        CMEDICO = 0
                    End If

                    Sql = "INSERT INTO DOCUMENTOS_LINEAS "
                    Sql += " (Id_Documento,c_medico,Id_Articulo,CodArticulo,Descripcion,DETALLES,cantidad,PVP,PC,descuento,igic,importe) VALUES("
                    Sql += " " & Id_documento & ","
                    Sql += " " & CMEDICO & ","
                    Sql += " " & Id_articulo & ","

                    ' Producto
                    Sql += "@P_CODART,"
                    Sql += "@P_DESCRIPCION,"

                    ' By position the values are: Detalles empty, cantidad 1, PVP and importe from
                    ' the grid's importe, PC from pc, descuento from @P_DTO, and the literal 0
                    ' below fills the igic column.
                    Sql += "''," ' Detalles 
                    'cantidad
                    Sql += " 1 ,"

                    Sql += "" & Linea.Cells("importe").Value.ToString.Replace(",", ".") & ","
                    Sql += "" & Linea.Cells("pc").Value.ToString.Replace(",", ".") & ","
                    Sql += "@P_DTO,"
                    ' Descuento pieza
                    Sql += "0,"
                    Sql += "" & Linea.Cells("importe").Value.ToString.Replace(",", ".") & ")"

                    commandCG.CommandText = Sql
                    commandCG.Parameters.Clear()
                    AgregarParametro(commandCG, "P_CODART", "" & Linea.Cells("codigo").Value)
                    ' A pieza of "0" means no piece, so the concept is stored alone; otherwise the
                    ' piece is appended, e.g. "Empaste (26)".
                    If Linea.Cells("pieza").Value = "0" Then
                        AgregarParametro(commandCG, "P_DESCRIPCION", "" & Linea.Cells("concepto").Value)
                    Else
                        ' Producto
                        AgregarParametro(commandCG, "P_DESCRIPCION", "" & Linea.Cells("concepto").Value & " (" & Linea.Cells("pieza").Value & ")")
                    End If
                    ' The discount percentage from TexDto is the same for every line; an empty box
                    ' stores 0.
                    AgregarParametro(commandCG, "P_DTO", If(TexDto.Text = "", 0, CDbl(TexDto.Text)))
                    commandCG.ExecuteNonQuery()

                Next
                commandCG.Parameters.Clear()

                ' Calcular base , iva y total

                Dim Total, TotalDesc, TotalIgic, TotalBase, TotalPC As Single
                Total = 0
                TotalDesc = 0
                TotalIgic = 0
                TotalBase = 0
                TotalPC = 0


                ' These are parallel arrays holding one slot per tax rate. They start with one
                ' slot for rate 0, so lines inserted above with igic 0 accumulate in slot 0.
                Dim DatosIva(0), Iva(0), Base(0) As Single
                Dim DtrLinea As Common.DbDataReader


                ' Leer Datasets
                Sql = "SELECT * FROM documentos_lineas " & _
                    " WHERE Id_documento=" & Id_documento & ";"

                commandCG.CommandText = Sql
                DtrLinea = commandCG.ExecuteReader

                Dim Cantidad, iva2p, Importe, ImporteDto, im_iva As Single

                ' For a line with cantidad 1, pvp 50, descuento 10 and igic 0: Importe is 50,
                ' ImporteDto is 5, the net is 45 and the tax is 0, so Total grows by 45 and
                ' TotalBase by 50.
                While DtrLinea.Read()
                    ' Sale types price lines at pvp; purchase types "C", "G" and "E" use pc and
                    ' also add to TotalPC.
                    Select Case TipoDocumento
                        Case "F", "A", "P"
                            ' es venta
                            Importe = DtrLinea("cantidad") * DtrLinea("pvp")
                        Case "C", "G", "E"
                            Importe = DtrLinea("cantidad") * DtrLinea("pc")
                            TotalPC += DtrLinea("cantidad") * DtrLinea("pc")
                        Case Else
                            MsgBox("No definido FAPCGE")
                    End Select

                    TotalBase += Importe

                    ' Calculo Importe Dto
                    ImporteDto = (Importe * DtrLinea("descuento")) / 100
                    TotalDesc += ImporteDto
                    Importe -= ImporteDto

                    ' Calculo Iva
                    im_iva = (Importe * DtrLinea("igic")) / 100
                    TotalIgic += im_iva


                    Total = Total + Importe + im_iva

                    ' Generar Array de Bases e IVAS
                    Dim K As Integer = 0
                    ' A linear search for the line's rate. A match exits with K below Iva.Length;
                    ' when the loop runs out, K ends equal to Iva.Length, which triggers the
                    ' append below.
                    For K = 0 To Iva.Length - 1
                        If Iva(K) = DtrLinea("igic") Then
                            DatosIva(K) = DatosIva(K) + im_iva
                            Base(K) = Base(K) + Importe
                            Exit For
                        End If
                    Next
                    ' The three arrays grow together by one slot, so index K stays aligned across
                    ' rate, tax and base.
                    If K = Iva.Length Then
                        ' Agregamos datos iva
                        ReDim Preserve Iva(K)
                        ReDim Preserve DatosIva(K)
                        ReDim Preserve Base(K)
                        Iva(K) = DtrLinea("igic")
                        DatosIva(K) = im_iva
                        Base(K) = Importe
                    End If

                End While
                DtrLinea.Close()


                ' Almacenar Totales
                With commandCG
                    ' Each Single is turned into text in the current culture and its comma
                    ' replaced by a dot for the SQL. Only Importe, Descuento and Igic are stored.
                    .CommandText = "UPDATE documentos SET Importe=" & Replace(Total, ",", ".") & ",Descuento=" & Replace(TotalDesc, ",", ".") & ",Igic=" & Replace(TotalIgic, ",", ".")
                    commandCG.CommandText += " WHERE Id_documento=" & Id_documento & ";"
                    commandCG.ExecuteNonQuery()

                End With

                ' Hecho, commit transaccion
                ' Paso 3: commit the transaction
                transactionCG.Commit()


            Catch ex As Exception
                ' Rollback transaction
                ' Paso 2: Si hay problemas, rollback
                transactionCG.Rollback()
                MsgBox("No se ha podido realizar el asiento contable. Inténtalo mas tarde", MsgBoxStyle.Critical)
                LabUnMomento.Visible = False
                Exit Sub
            End Try

            ' Marca de albaran
            If TipoDocumento = "F" Then
                Dim cmd As Object
                Dim SqlAlb As String
                For Each LineaAlb As DataGridViewRow In DGV.Rows
                    'Marcar que el tratamiento ha sido facturado
                    SqlAlb = "UPDATE O_Tratamientos SET id_documento=" & Id_documento & " WHERE id_tratamiento=" & LineaAlb.Cells("id_tratamiento").Value
                    cmd = New OleDb.OleDbCommand(SqlAlb, BasOdonGes.pConexion)
                    cmd.ExecuteNonQuery()
                Next
            End If

            ' Retornar TRUE o BRINOLIX
            LabUnMomento.Visible = False

            ' Running instances whose process name starts with that prefix are asked to close
            ' before the viewer is started again with /comando=4, the operator code and the new
            ' document number.
            If MsgBox("¿Quiere ver el documento en BrinoLix?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbYes Then
                Dim Pca As Process
                For Each Pca In System.Diagnostics.Process.GetProcesses
                    Try
                        If Pca.ProcessName.ToLower.StartsWith("norbebex") Then
                            Pca.CloseMainWindow()
                            Pca.Dispose()
                        End If
                    Catch ex As InvalidOperationException
                        ' El proceso ha terminado después de GetProcesses: se pasa por alto
                    End Try
                Next

                Dim Parametros As String
                Parametros = "/comando=4 /codoper=" & C_Medico & " /documento=" & nDocumento
                Try
                    ' The executable is expected in the application's startup folder. A failure is
                    ' shown and logged through SalvarError, but the form still closes as a success
                    ' because the document is already committed.
                    System.Diagnostics.Process.Start(IO.Path.Combine(Application.StartupPath, "NorbeBex.exe"), Parametros)
                    SeleccionOK = True
                Catch ex As Exception
                    MsgBox("NorbeBex.exe: " & ex.Message)
                    SalvarError(ex, "BtnFacturar")
                End Try
            End If


            LabUnMomento.Visible = False
            SeleccionOK = True
            Me.Close()

    End Sub


    ''' <summary>
    ''' Returns the next number for a document type from the CONTADORES table. The first row, in
    ''' Id_contador order, holds the running counter. Later rows hold freed numbers, which are
    ''' handed out first: the row is zeroed and its value returned. Otherwise the running counter is
    ''' incremented.
    ''' </summary>
    Public Function GeneraNumero(ByVal TipoDocAPFCT As String, ByVal AñadirYYMM As Boolean) As String
        ' TipoDocAPFCT: PRESUPUESTO "P" , FACTURA "F" , PARTE "T" , CAJA "CC"
        'Tipo selecionado

        Dim Contador As String
        Dim CampoTabla As String
        ' Matching is on the upper-cased type; "" uses NumFacO, and an unknown type shows a
        ' message and returns an empty string.
        Select Case UCase(TipoDocAPFCT)
            Case "F" : CampoTabla = "NumFac"
            Case "A" : CampoTabla = "NumAlbaran"
            Case "P" : CampoTabla = "NumPresupuesto"
            Case "T" : CampoTabla = "NumParte"
            Case "C" : CampoTabla = "NumCompra"
            Case "E" : CampoTabla = "NumpEdido"
            Case "G" : CampoTabla = "NumGasto"
            Case "CC" : CampoTabla = "NumCaja"
            Case "" : CampoTabla = "NumFacO"
            Case Else
                MsgBox("Error CampoTabla generaNumero")
                Return _
                    "" ' error campo no definido
        End Select

        Dim cmd As Common.DbCommand
        cmd = BasOdonGes.pFabricaBrinoLix.CreateCommand
        cmd.Connection = BasOdonGes.pConexionBrinoLix
        cmd.CommandText = "SELECT Id_contador, " & CampoTabla & " FROM CONTADORES ORDER BY Id_contador"

        Dim dSet As DataSet = New DataSet
        Dim dAdapt As Common.DbDataAdapter
        dAdapt = BasOdonGes.pFabricaBrinoLix.CreateDataAdapter()
        dAdapt.SelectCommand = cmd

        ' Creación del INSERT
        Dim cmdInsert As Common.DbCommand
        cmdInsert = BasOdonGes.pFabricaBrinoLix.CreateCommand()
        cmdInsert.Connection = BasOdonGes.pConexionBrinoLix
        ' The insert command is used only when the table is empty, to create a first row with the
        ' counter column set to 0.
        cmdInsert.CommandText = "INSERT INTO CONTADORES (" & CampoTabla & ") VALUES (0)"
        dAdapt.InsertCommand = cmdInsert

        ' Creación del UPDATE
        Dim cmdUpdate As Common.DbCommand
        Dim paramUpdateContador, paramUpdateId As Common.DbParameter
        cmdUpdate = BasOdonGes.pFabricaBrinoLix.CreateCommand()
        cmdUpdate.Connection = BasOdonGes.pConexionBrinoLix
        cmdUpdate.CommandText = "UPDATE CONTADORES SET " & CampoTabla & "=@P_VALOR WHERE Id_contador=@P_ID"
        paramUpdateContador = BasOdonGes.pFabricaBrinoLix.CreateParameter()
        paramUpdateContador.DbType = DbType.Int16
        paramUpdateContador.ParameterName = "P_VALOR"
        paramUpdateContador.SourceColumn = CampoTabla
        cmdUpdate.Parameters.Add(paramUpdateContador)
        paramUpdateId = BasOdonGes.pFabricaBrinoLix.CreateParameter()
        paramUpdateId.DbType = DbType.Int16
        paramUpdateId.ParameterName = "P_ID"
        paramUpdateId.SourceColumn = "Id_contador"
        cmdUpdate.Parameters.Add(paramUpdateId)
        dAdapt.UpdateCommand = cmdUpdate

        ' Actualiza el contador
        dSet.Clear()
        ' All counter rows are loaded; the adapter later writes back only the rows changed in
        ' dSet.
        dAdapt.Fill(dSet, "CONTADOR")

        If dSet.Tables("CONTADOR").Rows.Count = 0 Then
            dSet.Tables("CONTADOR").Rows.Add()
            dAdapt.Update(dSet, "CONTADOR")
        End If

        ' Buscar desde la ultima facturas, hasta encontrar facturas
        ' libres.
        Dim Encontrado As Boolean = False
        Contador = "0"
        ' The scan runs from the last row down to index 1, so row 0 is never treated as a freed
        ' number. With values [57, 0, 12], 12 is returned and its row set to 0.
        For i As Integer = dSet.Tables("CONTADOR").Rows.Count - 1 To 1 Step -1
            If dSet.Tables("CONTADOR").Rows(i)(CampoTabla) > 0 Then
                Contador = dSet.Tables("CONTADOR").Rows(i)(CampoTabla)
                dSet.Tables("CONTADOR").Rows(i)(CampoTabla) = 0
                dAdapt.UpdateCommand.Parameters("P_VALOR").Value = 0
                dAdapt.UpdateCommand.Parameters("P_ID").Value = dSet.Tables("CONTADOR").Rows(i)("Id_contador")

                dAdapt.Update(dSet, "CONTADOR")
                Encontrado = True
                Exit For
            End If
        Next

        ' When no freed number exists, row 0 is incremented and written back: with values [57, 0,
        ' 0] the result is "58".
        If Not Encontrado Then
            'numero de factura "Sin Error"

            Contador = dSet.Tables("CONTADOR").Rows(0)(CampoTabla) + 1
            dSet.Tables("CONTADOR").Rows(0)(CampoTabla) = Contador
            dAdapt.UpdateCommand.Parameters("P_VALOR").Value = Contador
            dAdapt.UpdateCommand.Parameters("P_ID").Value = 1

            dAdapt.Update(dSet, "CONTADOR")


        End If

        If AñadirYYMM Then

            Contador = Trim(Contador)

            ' Len-1 from 0 to 4 covers lengths 1 to 5, padding to six digits; longer counters are
            ' left as they are. "58" becomes "000058", then type + yy + "000058".
            Select Case Len(Contador) - 1
                Case 0
                    Contador = "00000" & Contador
                Case 1
                    Contador = "0000" & Contador
                Case 2
                    Contador = "000" & Contador
                Case 3
                    Contador = "00" & Contador
                Case 4
                    Contador = "0" & Contador
            End Select

            Contador = (TipoDocAPFCT & Format(Now(), "yy") & Contador)
        End If

        ' Only the "" type gets a "/yy" suffix, e.g. "58/yy".
        If UCase(CampoTabla) = "NUMFACO" Then
            Contador = Trim(Contador) & "/" & Format(Now(), "yy")

        End If

        Return Contador.Trim

    End Function

    ''' <summary>
    ''' Adds a parameter created by the command's own provider; a Nothing value is sent as DBNull.
    ''' </summary>
    Private Sub AgregarParametro(ByVal Comando As Common.DbCommand, ByVal Nombre As String, ByVal Valor As Object)
        Dim Parametro As Common.DbParameter = Comando.CreateParameter()
        Parametro.ParameterName = Nombre
        If Valor Is Nothing Then
            Parametro.Value = DBNull.Value
        Else
            Parametro.Value = Valor
        End If
        Comando.Parameters.Add(Parametro)
    End Sub

    ''' <summary>
    ''' Places LabMsg at (X, Y), pulls it left if its right edge would leave the client area, and
    ''' starts Timer2Sgs, whose first tick clears the text.
    ''' </summary>
    Private Sub MsgBoxConLabel(ByVal texto As String, ByVal X As Integer, ByVal Y As Integer)
        ' Siempre tamaño autoajustado
        LabMsg.Text = " " & texto & " "
        LabMsg.TextAlign = ContentAlignment.MiddleCenter
        LabMsg.Top = Y
        LabMsg.Left = X


        If LabMsg.Left + LabMsg.Width > Me.ClientRectangle.Width Then
            LabMsg.Left = Me.ClientRectangle.Width - LabMsg.Width
        End If

        LabMsg.BringToFront()
        Timer2Sgs.Enabled = True
    End Sub

    ''' <summary>
    ''' Ctrl+F triggers the same path as pressing BtnFacturar.
    ''' </summary>
    Private Sub FrmFacturar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F
                If e.Control Then
                    BtnFacturar.PerformClick()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Captions are set from TipoDocumento first; then CargarDatosPaciente fills the patient boxes
    ''' and TexDto, and finally the grid columns are built and filled from LineasDocumento.
    ''' </summary>
    Private Sub FrmFacturar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabMsg.Text = ""

        ' Limpiar datos paciente
        TexNIF.Text = ""
        TexNombre.Text = ""
        Texdireccion.Text = ""
        TexCpostal.Text = ""
        TexLocalidad.Text = ""
        TexProvincia.Text = ""
        TexTelefono.Text = ""

        ' Centres the form vertically inside the MDI client area.
        Me.Top = (MDI.ClientRectangle.Height - Me.Height) / 2

        If TipoDocumento = "P" Then
            BtnFacturar.Text = "Presupuestar"
            LabTitulo.Text = "Datos del presupuesto"
            LabTitulo.ForeColor = Color.Lime
            Me.Text = "Presupuestar"
        Else
            BtnFacturar.Text = "Facturar"
            LabTitulo.Text = "Datos de la factura"
            LabTitulo.ForeColor = Color.Pink
            Me.Text = "Facturar"
        End If

        CargarDatosPaciente()

        ' Cargar las lineas concretas
        DGV.Columns.Clear()
        DGV.Columns.Add("id_tratamiento", "id_tratamiento")
        DGV.Columns.Add("codigo", "Codigo")
        DGV.Columns.Add("concepto", "Concepto")
        DGV.Columns.Add("importe", "Importe")
        DGV.Columns.Add("pc", "pc")
        DGV.Columns.Add("c_medico", "c_medico")
        DGV.Columns.Add("medico", "Medico")
        DGV.Columns.Add("pieza", "pieza")
        DGV.Columns.Add("fase", "Fase")

        DGV.Columns("id_tratamiento").Visible = False
        DGV.Columns("pc").Visible = False
        DGV.Columns("c_medico").Visible = False
        DGV.Columns("pieza").Visible = False
        DGV.Columns("fase").Visible = False

        DGV.Columns("codigo").Width = 70
        DGV.Columns("importe").Width = 70
        DGV.Columns("medico").Width = 200
        ' The concept column takes the width left over by the visible fixed columns and the row
        ' headers, minus 20 pixels.
        DGV.Columns("concepto").Width = DGV.Width - DGV.RowHeadersWidth - DGV.Columns("medico").Width - DGV.Columns("codigo").Width - DGV.Columns("importe").Width - 20

        DGV.Columns("importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dim Linea As String
        Dim Lineas() As String
        Dim LineaValor() As String


        Dim ImporteLinea, PC As Single

        Lineas = Split(LineasDocumento, vbCrLf)

        For I As Integer = 0 To Lineas.Length - 1

            LineaValor = Split(Lineas(I), vbTab)
            ' A line is skipped when it has three or fewer fields, an empty code, or a code not
            ' found by ImporteTratamiento. The price comes from the database, not from the line
            ' text.
            If LineaValor.Length > 3 Then
                If LineaValor(1).Trim <> "" Then
                    If ImporteTratamiento(LineaValor(1), ImporteLinea, PC) Then

                        Dim Fila As Integer = DGV.Rows.Add()
                        DGV.Rows(Fila).Cells("id_tratamiento").Value = LineaValor(0)
                        DGV.Rows(Fila).Cells("codigo").Value = LineaValor(1)
                        DGV.Rows(Fila).Cells("concepto").Value = LineaValor(2)
                        DGV.Rows(Fila).Cells("importe").Value = ImporteLinea
                        DGV.Rows(Fila).Cells("pc").Value = PC
                        DGV.Rows(Fila).Cells("c_medico").Value = LineaValor(4)
                        ' The displayed doctor is the code followed by the name looked up in
                        ' pMedicos with that code.
                        DGV.Rows(Fila).Cells("medico").Value = LineaValor(4) & " " & BasOdonGes.pMedicos(LineaValor(4))
                        DGV.Rows(Fila).Cells("pieza").Value = LineaValor(5)
                        DGV.Rows(Fila).Cells("fase").Value = LineaValor(6)



                    End If
                End If
            End If


        Next

    End Sub
    ''' <summary>
    ''' Reads importe and pc of the first subgroup row matching the code, turning DBNull into 0. It
    ''' returns False when no row exists, leaving both ByRef values untouched.
    ''' </summary>
    Private Function ImporteTratamiento(ByVal codigo As String, ByRef ImporteRetono As Single, ByRef PCretorno As Single) As Boolean

        ' Poner el importe del SubTratamiento

        ' open the recordset
        Dim CommandDB As New OleDb.OleDbCommand("SELECT importe, pc FROM O_Tratamientos_SubGrupos WHERE c_subgrupo=?;", pConexion)
        CommandDB.Parameters.AddWithValue("?", codigo)
        Dim InfoData As OleDb.OleDbDataReader = CommandDB.ExecuteReader()
        If InfoData.HasRows Then
            InfoData.Read()
            If IsDBNull(InfoData("importe")) Then
                ImporteRetono = 0
            Else
                ImporteRetono = InfoData("importe")
            End If
            If IsDBNull(InfoData("pc")) Then
                PCretorno = 0
            Else
                PCretorno = InfoData("pc")
            End If
            InfoData.Close()

            Return True
        Else
            InfoData.Close()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Fills the patient boxes from the cuentas row for ID_cuenta, using "" &amp; value so DBNull
    ''' shows as empty text. The discount is then read from the paciente table using pPaciente.CP.
    ''' </summary>
    Private Sub CargarDatosPaciente()


        ' Vamos a cargar los datos del paciente !!!

        Dim CommandCG As Common.DbCommand
        CommandCG = BasOdonGes.pFabricaBrinoLix.CreateCommand
        CommandCG.CommandText = "SELECT * FROM cuentas WHERE "
        CommandCG.CommandText += " id_cuenta=" & ID_cuenta

        CommandCG.Connection = BasOdonGes.pConexionBrinoLix

        Dim da As Common.DbDataAdapter
        da = BasOdonGes.pFabricaBrinoLix.CreateDataAdapter()

        da.SelectCommand = CommandCG
        Dim dr As Common.DbDataReader = CommandCG.ExecuteReader
        If dr.HasRows Then
            dr.Read()
            TexNIF.Text = "" & dr("nif")
            TexNombre.Text = "" & dr("nombre1")
            Texdireccion.Text = "" & dr("direccion")
            TexCpostal.Text = "" & dr("cPostal")
            TexLocalidad.Text = "" & dr("localidad")
            TexProvincia.Text = "" & dr("provincia")
            TexTelefono.Text = "" & dr("telefono")
        Else
            ' With no account, the patients screen is opened and Close is called, but execution
            ' continues here, so the reader is closed and the discount is still read.
            MsgBox("Este paciente no tiene cuenta contable en BrinoLix", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Atención")

            MDI.BtnPacientes.PerformClick()
            Me.Close()
            ' Salir y avisar...

        End If
        dr.Close()
        Dim Sql As String
        Sql = "SELECT dto FROM paciente WHERE cp=" & pPaciente.CP
        Dim cmdDto As New OleDbCommand(Sql, BasOdonGes.pConexion)
        ' When no paciente row matches, ExecuteScalar yields Nothing and the box is left empty,
        ' which the rest of the form treats as a 0% discount.
        TexDto.Text = "" & cmdDto.ExecuteScalar


    End Sub

    ''' <summary>
    ''' Draws a 2-pixel dark gray border around the client area on every repaint.
    ''' </summary>
    Private Sub FrmFacturar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Crear un lapiz de 2 de grosor 
        Dim Micanvas As System.Drawing.Rectangle = New Rectangle(0, 0, ClientRectangle.Width, ClientRectangle.Height)
        Dim Milapiz As New Pen(Color.DarkGray, 2)
        e.Graphics.DrawRectangle(Milapiz, Micanvas)
    End Sub

    ''' <summary>
    ''' Runs after Load has filled the grid and discount, so Sumar sees the final values; the caret
    ''' is placed at the end of the NIF.
    ''' </summary>
    Private Sub FrmFacturar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            TexNIF.SelectionStart = TexNIF.Text.Length + 1
        Catch ex As Exception

        End Try
        Sumar()
    End Sub

    Private Sub DGV_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellValidated

        ' After an edit, the amount is stored as text with dots turned into commas, the same form
        ' that CellValidating accepted.
        If e.ColumnIndex = DGV.Columns("importe").Index Then
            DGV.Rows(e.RowIndex).Cells("importe").Value = DGV.Rows(e.RowIndex).Cells("importe").Value.ToString.Replace(".", ",")

        End If
    End Sub

    Private Sub DGV_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DGV.CellValidating

        If e.ColumnIndex = DGV.Columns("importe").Index Then
            Dim Sngl As Single
            ' The input is parsed after dots are replaced by commas, so "12.5" is tried as "12,5".
            ' Cancelling keeps the user in the cell until the value parses.
            If Not Single.TryParse(Convert.ToString(e.FormattedValue.ToString.ToString.Replace(".", ",")), Sngl) Then
                MsgBoxConLabel("El importe debe ser numérico", DGV.Left + DGV.Width - 100, DGV.Top + (e.ColumnIndex * 22))

                e.Cancel = True
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' A one-shot timer: disabling it on the first tick means each MsgBoxConLabel message is
    ''' cleared once.
    ''' </summary>
    Private Sub Timer2Sgs_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2Sgs.Tick
        Timer2Sgs.Enabled = False
        LabMsg.Text = ""
    End Sub

    ''' <summary>
    ''' Selection changes after an edit leaves a cell, so the totals are recomputed here.
    ''' </summary>
    Private Sub DGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV.SelectionChanged
        Sumar()
    End Sub
    ''' <summary>
    ''' The subtotal is the sum of the importe cells and the total subtracts the discount
    ''' percentage: 100 + 50 gives 150, and a 10% discount gives 135. Any conversion error leaves
    ''' both labels as they were.
    ''' </summary>
    Private Sub Sumar()
        Try
            Dim total As Single = 0

            For Each Li As DataGridViewRow In DGV.Rows
                total = total + CSng(Li.Cells("importe").Value)

            Next

            LabSubTotal.Text = total
            labTotal.Text = total - ((total * If(TexDto.Text = "", 0, CDbl(TexDto.Text))) / 100)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub TexPC_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexPC.KeyUp
        SoloNumero(e.KeyCode, TexPC, ",", False, False)

        ' Enter in TexPC acts as pressing BtnAceptarPC.
        If e.KeyCode = Keys.Enter Then BtnAceptarPC.PerformClick()
    End Sub

    Private Sub BtnAceptarPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAceptarPC.Click

        ' The panel is hidden only when TexPC holds a number.
        If IsNumeric(TexPC.Text) Then
            PanPC.Visible = False
            salir = True
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric text clears the box, and values above 100 are capped, so typing 150 leaves 100.
    ''' labTotal changes only when Sumar runs, on Shown and on grid selection changes.
    ''' </summary>
    Private Sub TexDto_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexDto.KeyUp

        SoloNumero(e.KeyCode, TexDto, "", False, False)
        If IsNumeric(TexDto.Text) Then
            If CDbl(TexDto.Text) > 100 Then
                TexDto.Text = 100
            End If
        Else
            TexDto.Text = ""
        End If

    End Sub
End Class
