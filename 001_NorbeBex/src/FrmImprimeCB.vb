' Prints price labels with barcodes for articles chosen from a grid. The grid is filled in one of
' two ways: from the print view filtered by a date range, or from articles whose description
' starts with the search text. The user ticks rows and sets a number of copies per row. The print
' button then copies each row's values into form fields, which the PrintPage handler reads for
' every label it prints. The second query renames its columns to match the first, so the same grid
' setup works for both.
Imports System.Data.OleDb

Public Class FrmImprimeCB
    ''' <summary>
    ''' The caller sets this before showing the form. True selects the date-range search on load;
    ''' false selects the description search.
    ''' </summary>
    Public DesdeCompra As Boolean = False
    Private DS As New DataSet
    Dim Sql As String
    Dim CodigoB As String = ""
    Dim Articulo As String
    Dim Descripcion As String
    Dim Precio As String

    Private Sub FrmImprimeCB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = pCOLOR_ALMACEN

        DateTimePicker1.Value = Now.ToShortDateString
        DateTimePicker2.Value = Now.ToShortDateString

        ' The first search binds the grid's data columns. The column setup below needs those
        ' columns to already exist.
        BtnBuscar.PerformClick() 'Ejecutamos rutina de buscar

        'Configuramos el Datagrid
        DGV.Columns("CodArticulo").Visible = False
        DGV.Columns("ImpresoCB").Visible = False

        ' The imprimir and veces columns are unbound. They hold the print choice and copy count
        ' per row, and are not stored in the data set.
        Dim imprimir As New DataGridViewCheckBoxColumn
        imprimir.Name = "imprimir"
        imprimir.HeaderText = "Imprimir?"
        DGV.Columns.Add(imprimir)

        DGV.Columns.Add("veces", "Nº veces")

        DGV.Columns("fecha").Width = 96
        DGV.Columns("fecha").ReadOnly = True
        DGV.Columns("fecha").DefaultCellStyle.BackColor = Color.LightGray
        DGV.Columns("descripcion").Width = 300
        DGV.Columns("descripcion").ReadOnly = True
        DGV.Columns("descripcion").DefaultCellStyle.BackColor = Color.LightGray
        DGV.Columns("detalles").Width = 240
        DGV.Columns("cantidad").Width = 80
        DGV.Columns("cantidad").ReadOnly = True
        DGV.Columns("cantidad").DefaultCellStyle.BackColor = Color.LightGray
        DGV.Columns("cantidad").HeaderText = "Cantidad comprada"

        DGV.Columns("pvp").Width = 78
        DGV.Columns("pvp").ReadOnly = True
        DGV.Columns("pvp").DefaultCellStyle.BackColor = Color.LightGray
        DGV.Columns("pvp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DGV.Columns("imprimir").Width = 74
        DGV.Columns("veces").Width = 70


        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = True

        If DesdeCompra Then
            RadioButton1.Checked = True
        Else
            RadioButton2.Checked = True
        End If

        ' Searching again applies the radio button chosen from DesdeCompra.
        BtnBuscar.PerformClick() 'Ejecutamos rutina de buscar

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Each page draws one label and sets no further pages, so one Print call produces one
        ' label.
        Call ImpresionEtiquetaPrecioConCB(e.Graphics, Articulo, Precio, CodigoB, Descripcion)
    End Sub

    Private Sub BtnIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIniciar.Click
        ' The button's caption records whether the next click marks or unmarks all rows. Marking
        ' sets the copy count to the purchased quantity, and both actions reset the green printed
        ' highlight. Unmarking leaves the copy counts as they are.
        If BtnIniciar.Text = "Marcar Todas" Then

            For Each linea As DataGridViewRow In DGV.Rows
                linea.Cells("veces").Value = linea.Cells("cantidad").Value
                linea.Cells("imprimir").Value = True
                linea.Cells("veces").Style.BackColor = Color.White
                linea.Cells("imprimir").Style.BackColor = Color.White
            Next

            BtnIniciar.Text = "Desmarcar Todas"
        Else

            For Each linea As DataGridViewRow In DGV.Rows
                linea.Cells("imprimir").Value = False
                linea.Cells("veces").Style.BackColor = Color.White
                linea.Cells("imprimir").Style.BackColor = Color.White
            Next

            BtnIniciar.Text = "Marcar Todas"
        End If
    End Sub

    Private Sub BtnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBuscar.Click


        If RadioButton1.Checked Then
            Sql = "SELECT * FROM V_IMPRESIONES_CB_ARTICULOS "

            Dim Fecha1, Fecha2 As Date
            If DateTimePicker1.Value.Day < 13 Then
                Fecha1 = Format(DateTimePicker1.Value, "MM/dd/yyyy")
            Else : Fecha1 = DateTimePicker1.Value.ToShortDateString
            End If

            If DateTimePicker2.Value.Day < 13 Then
                Fecha2 = Format(DateTimePicker2.Value, "MM/dd/yyyy")
            Else : Fecha2 = DateTimePicker2.Value.ToShortDateString
            End If
            ' The date range is built as an inclusive BETWEEN of #-delimited date literals joined
            ' into the SQL text.
            Dim Consulta As String = "fecha  BETWEEN #" & Fecha1 _
                                    & "# AND #" & Fecha2 & "# "

            Sql = Sql & " WHERE " & Consulta
        Else
            'Opcion 2
            If TexAbuscar.Text.Trim = "" Then TexAbuscar.Text = "%"

            ' The aliases give this query the same column names as the print view. The constant
            ' ImpresoCB column keeps the column that Load hides present.
            Sql = "SELECT F_modificado AS fecha, Descripcion, Detalles AS detalles, cantidad, PVP, CodArt AS CodArticulo, 0 AS ImpresoCB FROM v_articulos_alta WHERE descripcion LIKE ?"
        End If

        Dim oConexion As New OleDbConnection(pCadenaConexion)
        Dim oDataAdapter As New OleDbDataAdapter(Sql, oConexion)
        ' OleDb parameters are positional, so this value fills the single ? and the name is not
        ' used. The appended "%" makes it a prefix match.
        If Not RadioButton1.Checked Then oDataAdapter.SelectCommand.Parameters.AddWithValue("@descripcion", TexAbuscar.Text & "%")
        oConexion.Open()

        ' Clearing stops Fill from adding the new rows to the previous search results.
        DS.Clear()

        oDataAdapter.Fill(DS, "Tabla1")
        oConexion.Close()
        DGV.DataSource = DS.Tables("Tabla1")

        If RadioButton1.Checked Then
            DGV.Columns("fecha").Visible = True
            DGV.Columns("cantidad").Visible = True
            DGV.Columns("descripcion").Width = 300
        Else
            DGV.Columns("fecha").Visible = False
            DGV.Columns("cantidad").Visible = False
            DGV.Columns("descripcion").Width = 476
        End If


    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click

        'Buscamos inpresora configurada
        For n = 0 To System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            ' If no installed printer matches the configured label printer, PrintDocument1 keeps
            ' the printer it already had.
            If (System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(n).ToString = pConfiguracion.Horizontal("ImpresoraEtiquetas")) Then
                Me.PrintDocument1.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(n).ToString
                Exit For
            End If
        Next
        Dim articulosacondicionar = 0
        For Each linea As DataGridViewRow In DGV.Rows

            If linea.Cells("imprimir").Value = True Then
                ' Val turns text that is not a number into 0, so such rows are skipped like rows
                ' with zero copies.
                If Val(linea.Cells("veces").Value) > 0 Then
                    articulosacondicionar += 1
                    Articulo = linea.Cells("descripcion").Value
                    Descripcion = "" & linea.Cells("detalles").Value
                    ' The price text is pvp, a space, and the currency text from the
                    ' configuration.
                    Precio = linea.Cells("pvp").Value & " " & pConfiguracion.VerticalClave("SIMBOLO O NOMBRE DE MONEDA", "€")
                    ' The barcode content is the article code.
                    CodigoB = "" & linea.Cells("CodArticulo").Value

                    ' One print job is sent per copy. For example, veces = 3 sends three jobs of
                    ' one label each.
                    For n = 0 To linea.Cells("veces").Value - 1
                        PrintDocument1.Print()
                    Next

                    ' Green marks rows already sent to the printer. BtnIniciar_Click clears it.
                    linea.Cells("veces").Style.BackColor = Color.LightGreen
                    linea.Cells("imprimir").Style.BackColor = Color.LightGreen

                End If
            End If
        Next

        ' The count only controls this warning shown when no row was printed.
        If articulosacondicionar = 0 Then MsgBox("Debe indicar las etiquetas que se quieren imprimir, marcando la casilla <Imprimir?>.", MsgBoxStyle.Critical, "Atención")

    End Sub

    Private Sub FrmImprimeCB_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Once the form is visible, MVcursor is called with the default cursor.
        MVcursor(Me, Cursors.Default)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Respuesta As Boolean

        For Each linea As DataGridViewRow In DGV.Rows
            ' Every row whose veces cell is empty or not a number gets 1 copy.
            Respuesta = IsNumeric(linea.Cells("veces").Value)
            If Not Respuesta Then linea.Cells("veces").Value = 1
        Next
    End Sub

    Private Sub DGV_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV.CellEndEdit

        Dim Respuesta As Boolean
        ' veces is checked after an edit in any column of the row. For example, editing detalles
        ' while veces is empty sets veces to 1.
        Respuesta = IsNumeric(DGV.Rows(e.RowIndex).Cells("veces").Value)
        If Not Respuesta Then DGV.Rows(e.RowIndex).Cells("veces").Value = 1

    End Sub

End Class
