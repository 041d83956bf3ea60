' Sets up the point-of-sale document form and keeps its line grid and totals in step. On load it
' builds an in-memory table of document lines and binds the grid to it. It then styles and hides
' columns and, when Tag holds a document id, looks up that document's number. It loads the
' document and applies the passed-in extra name, account and operator. It also adapts editing, the
' price column and the buttons to the document type, its accounting entries and configuration
' keys. Each finished cell edit normalises the value, fills defaults, calls SumarDocumento and
' refreshes the line's icons, so the totals labels follow the grid; the hidden numeric columns
' precioTag and importeTag carry the figures while precio and importe hold display text.
Imports System
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Windows.Forms
Partial Public Class FrmTPV
    Inherits System.Windows.Forms.Form


#Region "Carga del form"

    Private Sub FrmTPV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Alternates the start position on each load: one form opens at (24,24), the next at
        ' (0,0), and so on, because the flag is flipped right after it is read.
        If pFrmTPVxy = True Then
            Me.Left = 24
            Me.Top = 24
        Else
            Me.Left = 0
            Me.Top = 0
        End If
        pFrmTPVxy = Not pFrmTPVxy 'esto es para cambiar el siguiente FrmTPVxy , lo pongo para probar la 
        'posicon de un segundo tpv , pero ahora no le veo sentido

        DS.Tables.Clear()
        ' Both the dataset table and the grid columns are cleared so a reload rebuilds them from
        ' scratch instead of stacking duplicate columns.
        DGV.Columns.Clear()
        'creo la tabla desde donde tomara los datos el DGV

        'construimos la tabla en que se apoyan el DGV
        Dim TT As New DataTable
        TT.Columns.Add("Id_Articulo")
        TT.Columns.Add("codArt")
        TT.Columns.Add("descripcion")
        ' Columns given no type are strings. Only cantidad, precioTag, descuento, igic and
        ' importeTag are numeric, so the visible precio and importe hold text and the totals use
        ' their Tag twins.
        TT.Columns.Add("cantidad", Type.GetType("System.Int32"))
        TT.Columns.Add("precio")
        TT.Columns.Add("precioTag", Type.GetType("System.Single"))
        TT.Columns.Add("descuento", Type.GetType("System.Single"))
        TT.Columns.Add("igic", Type.GetType("System.Single"))
        TT.Columns.Add("importe")
        TT.Columns.Add("importeTag", Type.GetType("System.Single"))
        TT.Columns.Add("DETALLES")
        TT.Columns.Add("NumLinea")
        TT.Columns.Add("Borrada")
        TT.Columns.Add("Id_linea")
        'creamos una tabla en el dataset
        DS.Tables.Add(TT)
        DGV.DataSource = DS.Tables(0)
        DGV.AllowUserToDeleteRows = False

        DGV.Columns("codArt").HeaderText = "CODART"
        DGV.Columns("codArt").Width = 80
        DGV.Columns("codArt").ReadOnly = True
        DGV.Columns("codArt").DefaultCellStyle.BackColor = Color.LightBlue


        DGV.Columns("descripcion").HeaderText = "DESCRIPCION"
        DGV.Columns("descripcion").Width = 398
        DGV.Columns("cantidad").HeaderText = "CAN."
        DGV.Columns("cantidad").Width = 50
        DGV.Columns("cantidad").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The tax header comes from configuration, falling back to "IVA", with "%" appended.
        DGV.Columns("igic").HeaderText = pConfiguracion.VerticalClave("NOMBRE DADO AL IMPUESTO", "IVA") & "%"
        DGV.Columns("igic").Width = 50
        DGV.Columns("igic").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("igic").DefaultCellStyle.Format = "N1"
        DGV.Columns("descuento").HeaderText = "%DTO."
        DGV.Columns("descuento").Width = 50
        DGV.Columns("descuento").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("descuento").DefaultCellStyle.Format = "N1"
        DGV.Columns("precio").Width = 80
        DGV.Columns("precio").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("precio").DefaultCellStyle.Format = "N2"
        DGV.Columns("precioTag").Visible = False

        DGV.Columns("importe").HeaderText = "IMPORTE"
        DGV.Columns("importe").Width = 80
        DGV.Columns("importe").ReadOnly = True
        DGV.Columns("importe").DefaultCellStyle.BackColor = Color.LightBlue
        DGV.Columns("importe").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("importe").DefaultCellStyle.Format = "N2"
        DGV.Columns("importeTag").Visible = False

        'le añado el campo para mostrar la imagen de los detalles de la linea 
        Dim ColumnaDetalles As New DataGridViewImageColumn()
        ' The two image columns are not bound to the table and are added after binding, so they
        ' sit after the data columns; their pictures are refreshed per row in DGV_CellEndEdit.
        With ColumnaDetalles
            .Image = PicLineas.Image
            .HeaderText = "D"
            .Name = "ColumnaImgDetalles"
            .ToolTipText = "Detalles de la línea. Tecla F3"
        End With
        'cargamos la columna en el Data Grid View
        DGV.Columns.Add(ColumnaDetalles)
        ColumnaDetalles.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells ' tras añadirla (Mono)

        Dim C_Borrar As New DataGridViewImageColumn()
        With C_Borrar
            .Image = PicBorrar.Image
            .HeaderText = "B"
            .Name = "ColumnaImgBorrar"
            .ToolTipText = "Borrar la línea. Tecla (DEL)."
            .Tag = "esta tag"
        End With
        DGV.Columns.Add(C_Borrar)
        C_Borrar.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells

        '########################################################################
        ActualizarFechaDocumento() ' ponemos la fecha actual en LabFecha
        LabNumDoc.Text = "" ' inicializamos a vacio
        LabFactura.Text = "" ' inicializamos a vacio
        LabFecha.Text = Now.ToString
        ToolTip1.SetToolTip(LabFecha, Now.ToString)
        'si viene con tag>0 es un documento que trae guardado pues lo cargamos
        'utilizado al bajar ppto's o cargar docs huerfanos
        If Tag > 0 Then
            'saco el numero de doc
            Dim CN As New OleDbConnection(pCadenaConexion)
            Dim CMD As New OleDbCommand
            CMD.Connection = CN
            CMD.CommandText = "SELECT numdoc FROM documentos WHERE id_documento=?"
            ' OleDb parameters are positional, so the "?" name is irrelevant; only the order of
            ' Add calls must match the placeholders.
            CMD.Parameters.AddWithValue("?", CLng(Tag))
            CN.Open()
            Dim reader As OleDbDataReader = CMD.ExecuteReader
            If reader.HasRows Then
                reader.Read()
                NumeroDocumento = reader("numDoc")
            End If
            reader.Close()
            CN.Close()
        End If
        ' The extra name, account and operator blocks below run after this call and write into
        ' EsteDocumento on top of what it loaded.
        CargarDocumentoEnTPV(NumeroDocumento)
        PreparaBontones()
        'vemos si el docu viene con nombre extra
        If NombreExtra <> "" Then
            TexNombreExtra.Text = NombreExtra
            EsteDocumento.NombreExtra = TexNombreExtra.Text
        End If
        'vemos si el docu viene con cuenta pues la cargamos
        If C_Cuenta <> "" Then
            EsteDocumento.CodigoDeLaCuenta = C_Cuenta
            EstaCuenta = New ClaseCuenta(EsteDocumento.CodigoDeLaCuenta)
            LLenarListaClienteProveedor()
        End If
        'vemos si el docu viene con operario pues el operario
        If Id_Operario <> "" Then
            EsteDocumento.Id_Operario = Id_Operario
            LabOperario.Text = EsteDocumento.NombreOperario
        End If

        ' Centres PanDetalles on the form; the division yields a Double that is rounded when
        ' stored in the Integer property.
        PanDetalles.Left = (Me.Width - PanDetalles.Width) / 2
        PanDetalles.Top = (Me.Height - PanDetalles.Height) / 2

        CargarOperarios()
        LisOperarios.Left = LabOperario.Left
        LisOperarios.Height = 200
        LisOperarios.Top = LabOperario.Top + LabOperario.Height

        ' A document with accounting entries is locked unless the configuration key is "1": the
        ' entry box goes, the grid becomes read-only with no new-row line, and the grid and
        ' operator label turn grey.
        If EsteDocumento.TieneAsientos Then
            If pConfiguracion.VerticalClave("PERMITIR MODIFICAR FACTURA CON ASIENTOS", "0") = "1" Then
                LabCB.Text = "Artículo..."
                BtnArticulos.Visible = True
            Else
                TexCB.Visible = False
                LabCB.Text = "Documento con asientos contables"
                DGV.ReadOnly = True
                DGV.AllowUserToAddRows = False
                DGV.DefaultCellStyle.BackColor = Color.LightGray
                LabOperario.BackColor = Color.LightGray
                BtnArticulos.Visible = False
            End If
        Else
            LabCB.Text = "Artículo..."
            BtnArticulos.Visible = True
        End If
        'traducimos el nombre del tipo de documento
        Select Case EsteDocumento.TipoDocCorto
            Case "P", "F", "A" ' factura proforma o ventas 
                Select Case EstaCuenta.TipoPVP
                    Case 0 'vemos de que activo acogernos al tipo de pvp
                        DGV.Columns("precio").HeaderText = "PVP"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP,IGIC,Detalles,Similares,Id_grupo"
                    Case 1
                        DGV.Columns("precio").HeaderText = "PVP1"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP1 AS PVP,IGIC,Detalles,Similares,Id_grupo"
                    Case 2
                        DGV.Columns("precio").HeaderText = "PVP2"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP2 AS PVP,IGIC,Detalles,Similares,Id_grupo"
                    Case 3
                        DGV.Columns("precio").HeaderText = "PVP3"
                        sqlCampos = "Id_Articulo,CodArt,Descripcion,PVP3 AS PVP,IGIC,Detalles,Similares,Id_grupo"
                End Select

            Case "C", "G", "E" 'compras , gasto o entrada almacén
                DGV.Columns("precio").HeaderText = "PC"
                sqlCampos = sqlCamposCompra
                If EsteDocumento.TipoDocCorto = "G" Then
                    LabCB.Visible = False
                    TexCB.Visible = False
                    BtnArticulos.Visible = False
                    ' Its lines are typed: Mono's grid loses a line typed on its new-row line, so a blank line of
                    ' the table stands in for it (DGV_CellEndEdit adds the next one).
                    If Not DGV.ReadOnly Then DGV.AllowUserToAddRows = False : NuevaFila()
                End If
        End Select
        ' Only invoices ("F") show the invoice label and the receipt button and get the "Imprimir
        ' Factura" caption.
        If EsteDocumento.TipoDocCorto = "F" Then
            LabFactura.Visible = True
            BtnImprimirDocumento.Text = "Imprimir Factura"
            BtnImprimirRecibo.Visible = True
        Else
            LabFactura.Visible = False
            BtnImprimirDocumento.Text = "Imprimir"
            BtnImprimirRecibo.Visible = False
        End If


        ' Helper columns stay in the table for saving and calculation but are hidden from the
        ' user.
        DGV.Columns("DETALLES").Visible = False
        DGV.Columns("Borrada").Visible = False
        DGV.Columns("NumLinea").Visible = False
        DGV.Columns("Id_Articulo").Visible = False
        DGV.Columns("Id_linea").Visible = False
        ' A non-zero ImporteInicial seeds one line of quantity 1 at that price. NuevaFila is
        ' assumed to append it at the end of the table, hence the last-row lookup. AcceptChanges
        ' then marks that row Unchanged rather than Added.
        If ImporteInicial <> 0 Then
            'manejando la tabla directamente
            NuevaFila()
            Dim Fila As DataRow = DS.Tables(0).Rows(DS.Tables(0).Rows.Count - 1)
            Fila("descripcion") = ArticuloInicial
            Fila("precio") = ImporteInicial
            Fila("precioTag") = ImporteInicial
            Fila("cantidad") = 1
            Fila.AcceptChanges()
        End If

        ' Right-aligns PanFecha 8 pixels inside the client area, just below LabFecha.
        PanFecha.Left = Me.ClientSize.Width - PanFecha.Width - 8
        PanFecha.Top = LabFecha.Top + LabFecha.Height

        PanAsociados.Top = PanLinks.Top - PanAsociados.Height - 2
        PanAsociados.Left = LabAsociados.Left
        PanObservaciones.Left = (Me.Width - PanObservaciones.Width) / 2
        PanObservaciones.Top = (Me.Height - PanObservaciones.Height) / 2

        DGV.SelectionMode = DataGridViewSelectionMode.CellSelect

        If pConfiguracion.VerticalClave("OCULTAR BOTON IMPRIMIR TICKET", "0") = "1" Then
            BtnImprimirTicket.Visible = False
        End If

        ' When the tax is hidden, its grid column disappears and its width goes to descripcion.
        ' For example, 398 + 50 = 448, so the grid keeps its overall width.
        If pConfiguracion.VerticalClave("OCULTAR IGIC", "0") = "1" Then
            LabIGICdescripcion.Visible = False
            LabTotalIgic.Visible = False
            LabTotalSinIgic.Visible = False
            LabBaseImpDescripcion.Visible = False
            DGV.Columns("igic").Visible = False

            DGV.Columns("descripcion").Width = DGV.Columns("descripcion").Width + DGV.Columns("igic").Width
        End If

        If pConfiguracion.VerticalClave("OCULTADO BOTON COPIA SEGURIDAD", "0") = "1" Then
            LabNumDoc.Visible = False
        End If

        LabIGICdescripcion.Text = pConfiguracion.VerticalClave("NOMBRE DADO AL IMPUESTO", "IVA") & ":"

        ' Cloning is offered only for "P" documents.
        If EsteDocumento.TipoDocCorto = "P" Then
            BtnClonar.Visible = True
        Else
            BtnClonar.Visible = False
        End If

        DGV.BackgroundColor = Me.BackColor
        LabId_cuenta.BackColor = Me.BackColor

    End Sub

    ''' <summary>
    ''' Refills LisCliPro from the current EstaCuenta. The local list shadows the control's name,
    ''' hence the Me. prefix. The control is cleared before the Nothing check, so a failed lookup
    ''' leaves it empty and shows the message.
    ''' </summary>
    Private Sub LLenarListaClienteProveedor()
        Dim LisCliPro As List(Of String) = EstaCuenta.DevolverListaCliPro("")
        Me.LisCliPro.Items.Clear()
        Me.LisCliPro.ForeColor = Color.Black
        If IsNothing(LisCliPro) Then
            MsgBox("No se puede cargar el cliente /proveedor por defecto", MsgBoxStyle.Critical, "Atención")
        Else
            For i = 0 To LisCliPro.Count - 1
                Me.LisCliPro.Items.Add(LisCliPro(i))
            Next
        End If
    End Sub

#End Region

#Region "Grid Control"

    ''' <summary>
    ''' Runs after any cell edit. It normalises the edited column, gives free-typed lines their ids,
    ''' recomputes all totals, refreshes the two icon cells, flags the document as changed and, when
    ''' the grid has no new-row line, appends the next blank line.
    ''' </summary>
    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit
        Dim ColumnName As String = DGV.Columns(e.ColumnIndex).Name

        Select Case ColumnName
            Case "precio"
                If IsNumeric(DGV.Rows(e.RowIndex).Cells("precio").Value) = True Then
                    ' The point is swapped for a comma so the text parses under a comma-decimal
                    ' culture. For example, "3.5" becomes "3,5", and CSng then gives 3.5 for
                    ' preciotag, the value SumarDocumento multiplies by. Non-numeric input resets
                    ' both columns to 0.
                    DGV.Rows(e.RowIndex).Cells("precio").Value = Replace("" & DGV.Rows(e.RowIndex).Cells("precio").Value, ".", ",")
                    DGV.Rows(e.RowIndex).Cells("precio").Value = Replace("" & DGV.Rows(e.RowIndex).Cells("precio").Value, "-", " ") ' usa el mesa como guión
                    DGV.Rows(e.RowIndex).Cells("preciotag").Value = CSng(DGV.Rows(e.RowIndex).Cells("precio").Value)
                Else
                    DGV.Rows(e.RowIndex).Cells("preciotag").Value = 0
                    DGV.Rows(e.RowIndex).Cells("precio").Value = 0
                End If

            Case "igic"
                ' Same normalisation as precio, but there is no Tag twin; SumarDocumento reads
                ' igic directly, and non-numeric input becomes 0.
                If IsNumeric(DGV.Rows(e.RowIndex).Cells("igic").Value) = True Then
                    DGV.Rows(e.RowIndex).Cells("igic").Value = Replace("" & DGV.Rows(e.RowIndex).Cells("igic").Value, ".", ",")
                    DGV.Rows(e.RowIndex).Cells("igic").Value = Replace("" & DGV.Rows(e.RowIndex).Cells("igic").Value, "-", " ") ' usa el mesa como guión
                Else
                    DGV.Rows(e.RowIndex).Cells("igic").Value = 0
                End If

            Case "descuento"
                If IsNumeric(DGV.Rows(e.RowIndex).Cells("descuento").Value) = True Then
                    DGV.Rows(e.RowIndex).Cells("descuento").Value = Replace("" & DGV.Rows(e.RowIndex).Cells("descuento").Value, ".", ",")
                    DGV.Rows(e.RowIndex).Cells("descuento").Value = Replace("" & DGV.Rows(e.RowIndex).Cells("descuento").Value, "-", " ") ' usa el mesa como guión
                Else
                    DGV.Rows(e.RowIndex).Cells("descuento").Value = 0
                End If

            ' A negative quantity is forced positive only on "G" documents; on "F" and "C" it is
            ' kept and the user is warned it counts as a return. Non-numeric input becomes 1.
            Case "cantidad"
                If IsNumeric(DGV.Rows(e.RowIndex).Cells("cantidad").Value) = True Then
                    If DGV.Rows(e.RowIndex).Cells("cantidad").Value < 0 Then
                        'usamos Abs File No exists para ver si el documento es de gasto y no dejarle poner cantidad negativa
                        Select Case EsteDocumento.TipoDocCorto
                            Case "G"
                                'por si es un documento de Gasto ponemos siempre positivo , ya que tiene que dar positivo
                                MsgBoxXsegundos("¡Esto es un documento de GASTO! Hay que poner la cantidad en positivo.", 5000)
                                DGV.Rows(e.RowIndex).Cells("cantidad").Value = Math.Abs(DGV.Rows(e.RowIndex).Cells("cantidad").Value)
                            Case "F"
                                MsgBoxXsegundos("Si pone una cantidad negativa se interpreta como una devolución al cliente." & vbCrLf & "Si ademas es un material de almacén este sera devuelto al almacén", 5000)
                            Case "C"
                                MsgBoxXsegundos("Si pone una cantidad negativa se interpreta como una devolución al proveedor." & vbCrLf & "Si ademas es un material de almacén este sera sacado del almacén", 5000)
                        End Select
                    End If
                Else
                    DGV.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 1
                End If
        End Select

        ' A line with no article id is a free-typed one: it gets Id_Articulo 0 and Id_linea -1.
        If IsDBNull(DGV.Rows(e.RowIndex).Cells("Id_Articulo").Value) Then
            DGV.Rows(e.RowIndex).Cells("Id_Articulo").Value = 0
            DGV.Rows(e.RowIndex).Cells("Id_linea").Value = -1
        End If


        ' Totals are recalculated over every row on each edit, not adjusted for the edited row
        ' alone.
        SumarDocumento()

        ' The details icon turns blue only when DETALLES holds non-empty text; null and "" both
        ' show the plain icon.
        If IsDBNull(DGV.Rows(e.RowIndex).Cells("DETALLES").Value) Then
            DGV.Rows(e.RowIndex).Cells("ColumnaImgDetalles").Value = PicLineas.Image
        ElseIf DGV.Rows(e.RowIndex).Cells("DETALLES").Value = "" Then
            DGV.Rows(e.RowIndex).Cells("ColumnaImgDetalles").Value = PicLineas.Image
        Else
            DGV.Rows(e.RowIndex).Cells("ColumnaImgDetalles").Value = PicLineasAzul.Image
        End If

        ' The delete icon is reset only when borrada is null or empty; any other value leaves the
        ' cell's picture untouched.
        If IsDBNull(DGV.Rows(e.RowIndex).Cells("borrada").Value) Then
            DGV.Rows(e.RowIndex).Cells("ColumnaImgborrar").Value = PicBorrar.Image
        ElseIf DGV.Rows(e.RowIndex).Cells("borrada").Value = "" Then
            DGV.Rows(e.RowIndex).Cells("ColumnaImgborrar").Value = PicBorrar.Image
        End If
        ' constantemente marcamos que haycambios para que guarde a la salida
        EsteDocumento.HayCambios = True
        ' This only happens when the grid's own new-row line is off, as for "G" documents.
        ' Finishing an edit on the last line then appends a blank line, so there is always one to
        ' type into.
        If Not DGV.AllowUserToAddRows And e.RowIndex = DGV.Rows.Count - 1 Then NuevaFila() ' la línea en blanco siguiente

    End Sub

    ''' <summary>
    ''' Recomputes each line's amount and the document totals from the grid. Null quantity, price,
    ''' discount and tax are written back as 1, 0, 0 and 0. The discount total, net base, tax and
    ''' grand total are then pushed to the labels.
    ''' </summary>
    Private Sub SumarDocumento()
        Dim Item As DataGridViewRow
        Dim ImporteBaseImp As Single = 0
        Dim ImporteIgic As Single
        Dim TotalSinIgic As Single = 0
        Dim TotalConIgic As Single = 0
        Dim TotalIgic As Single = 0
        Dim ImporteBaseImporte As Single = 0
        Dim ImporteIgicImporte As Single = 0
        Dim PIDTO As Single
        Dim PIGIC As Single

        For Each Item In DGV.Rows
            ' Rows painted DarkGray are left out of every total, and their cells are not filled
            ' in; so is a line of Mono's grid with no row of the table (one its new-row line can leave).
            If Not Item.IsNewRow AndAlso Item.DataBoundItem IsNot Nothing AndAlso Item.DefaultCellStyle.BackColor <> Color.DarkGray Then
                ' Defaults are written into the cells themselves, so an empty line shows quantity
                ' 1 and price 0 after the first recalculation.
                If IsDBNull(Item.Cells("cantidad").Value) Then
                    Item.Cells("cantidad").Value = 1
                End If

                If IsDBNull(Item.Cells("precio").Value) Then
                    Item.Cells("precio").Value = 0
                    Item.Cells("preciotag").Value = 0
                End If

                PIDTO = 0
                If IsDBNull(Item.Cells("descuento").Value) Then
                    Item.Cells("descuento").Value = 0
                    PIDTO = 0
                Else
                    PIDTO = Item.Cells("descuento").Value
                End If
                ' Turns the percentage into a multiplier; a 10% discount gives (100 - 10) / 100 =
                ' 0.9.
                PIDTO = (100 - PIDTO) / 100

                PIGIC = 0
                If IsDBNull(Item.Cells("igic").Value) Then
                    Item.Cells("igic").Value = 0
                    PIGIC = 0
                Else
                    ' A tax value that cannot be converted to Single is replaced by 0 instead of
                    ' aborting the whole sum.
                    Try
                        PIGIC = Item.Cells("igic").Value
                    Catch ex As Exception
                        Item.Cells("igic").Value = 0
                        PIGIC = 0
                    End Try
                End If
                ' Likewise a 7% tax gives (100 + 7) / 100 = 1.07.
                PIGIC = (100 + PIGIC) / 100

                ' Example: quantity 2, preciotag 10, discount 10, tax 7 gives 2 × 10 × 0.9 × 1.07
                ' = 19.26 in importetag and "19.26" formatted N2 in importe.
                Item.Cells("importetag").Value = Item.Cells("cantidad").Value * Item.Cells("preciotag").Value * PIDTO * PIGIC
                Item.Cells("importe").Value = Format(Item.Cells("importetag").Value, "N2")

                ' Same line split into parts: gross 20, discount 20 × 10 / 100 = 2 (added to
                ' TotalSinIgic), net 18 (added to ImporteIgicImporte), tax 18 × 7 / 100 = 1.26
                ' (added to TotalIgic).
                ImporteBaseImporte = Item.Cells("cantidad").Value * Item.Cells("preciotag").Value
                ImporteBaseImp = ImporteBaseImporte * Item.Cells("descuento").Value / 100
                TotalSinIgic += ImporteBaseImp
                ImporteBaseImporte = ImporteBaseImporte - ImporteBaseImp
                ImporteIgicImporte += ImporteBaseImporte
                ImporteIgic = ImporteBaseImporte * Item.Cells("igic").Value / 100
                TotalIgic += ImporteIgic

                ' Rebuilt from the running sums on every counted row, so after the loop it is the
                ' document total, 18 + 1.26 = 19.26 in the example. It stays 0 when no row counts.
                TotalConIgic = ImporteIgicImporte + TotalIgic
            Else
            End If

        Next
        ' Despite the names, LabTotalDto shows the summed discounts (TotalSinIgic) and
        ' LabTotalSinIgic shows the net base after discount (ImporteIgicImporte).
        LabTotalDto.Text = Format(TotalSinIgic, "N2")
        LabTotalIgic.Text = Format(TotalIgic, "N2")
        LabTotalSinIgic.Text = Format(ImporteIgicImporte, "N2")
        LabTotalConIgic.Text = "Total: " + Format(TotalConIgic, "N2")
        ' The Tag keeps the unformatted Single total for code that needs the number rather than
        ' the "Total: " text.
        LabTotalConIgic.Tag = TotalConIgic
    End Sub
#End Region

    Private Sub TexCB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexCB.Click
        ' Each click on TexCB hands the control to UltimoObjetoEnfocado.
        UltimoObjetoEnfocado(Me.TexCB)
    End Sub

    Private Sub TexCB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexCB.GotFocus
        ' TexCB is painted yellow whenever it gains focus.
        TexCB.BackColor = Color.Yellow
    End Sub


    Private Sub TexCB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TexCB.KeyPress
        ' Character 13 is Enter; marking it handled stops the TextBox from treating it as typed
        ' input, such as the beep a single-line box gives.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub

End Class
