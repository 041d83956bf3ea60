Imports System.Drawing.Printing

''' <summary>
''' Imprime un DataGridView en la impresora por defecto: título, cabecera, las filas visibles y las
''' columnas pedidas, en páginas, y al final los totales. Se compila en los tres programas, así que
''' no usa el módulo global de ninguno.
''' Los valores compartidos se fijan antes de cada llamada; tras imprimir, Apaisado, TamañoFuente,
''' FactorHeightFilas y los totales vuelven a sus valores por defecto.
''' </summary>
Public Class ClasePrintDGV
    Public Shared MargenIzquierdo As Single = 40
    Public Shared MargenDerecho As Single = 40
    Public Shared MargenSuperior As Single = 40
    Public Shared MargenInferior As Single = 40
    Public Shared TamañoFuente As Single = 8
    Public Shared FactorHeightFilas As Single = 1
    Public Shared Apaisado As Boolean = False
    Public Shared CamposTotalizadosTitulos() As String
    Public Shared CamposTotalizadosValores() As String

    Shared _dgv As DataGridView
    Shared _titulo As String
    Shared _columnas As List(Of DataGridViewColumn)
    Shared _filas As List(Of DataGridViewRow)
    Shared _ajustar As Boolean
    Shared _fila As Integer
    Shared _pagina As Integer
    Shared _anchos() As Single

    ''' <summary>
    ''' columnas: títulos (o nombres) de columna separados por espacios, con "@" en lugar del espacio
    ''' dentro de un título ("Hora Paciente Motivo@Consulta telefono"); se imprimen aunque estén
    ''' ocultas. Vacío: las columnas visibles. Con columnas vacío y mostrarOpciones, se abre el
    ''' diálogo de opciones FrmPrintDGVopciones en el programa que lo tiene.
    ''' </summary>
    Public Shared Sub ImprimirDataGridView(ByVal dgv As DataGridView, ByVal titulo As String, ByVal mostrarOpciones As Boolean, ByVal columnas As String)
        Dim cols As New List(Of DataGridViewColumn)
        Dim soloSeleccion As Boolean = False
        _ajustar = True
        If columnas.Trim <> "" Then
            For Each nombre As String In columnas.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                nombre = nombre.Replace("@", " ").ToLower
                For Each c As DataGridViewColumn In dgv.Columns
                    If c.HeaderText.ToLower = nombre OrElse c.Name.ToLower = nombre Then
                        cols.Add(c)
                        Exit For
                    End If
                Next
            Next
        Else
            For Each c As DataGridViewColumn In dgv.Columns
                If c.Visible AndAlso Not TypeOf c Is DataGridViewImageColumn AndAlso Not TypeOf c Is DataGridViewButtonColumn Then cols.Add(c)
            Next
            cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            Dim tipoOpciones As Type = GetType(ClasePrintDGV).Assembly.GetType(GetType(ClasePrintDGV).Namespace & ".FrmPrintDGVopciones")
            If mostrarOpciones AndAlso tipoOpciones IsNot Nothing Then
                Dim f As Object = Activator.CreateInstance(tipoOpciones)
                f.Titulo = titulo
                f.availableFields = cols.Select(Function(c) c.HeaderText).ToList
                If Apaisado Then
                    Dim rb As Object = CType(f, Form).Controls.Find("RBapaisado", True)(0)
                    rb.Checked = True
                End If
                If f.ShowDialog() <> DialogResult.OK Then
                    f.Dispose()
                    Return
                End If
                titulo = f.PrintTitle
                Apaisado = f.Horizontal
                soloSeleccion = Not f.PrintAllRows
                _ajustar = f.FitToPageWidth
                Dim elegidas As List(Of String) = f.GetSelectedColumns()
                cols = cols.Where(Function(c) elegidas.Contains(c.HeaderText)).ToList
                f.Dispose()
            End If
        End If

        _filas = New List(Of DataGridViewRow)
        For Each r As DataGridViewRow In dgv.Rows
            If r.Visible AndAlso Not r.IsNewRow Then
                If Not soloSeleccion OrElse r.Selected OrElse r.Cells.Cast(Of DataGridViewCell).Any(Function(x) x.Selected) Then _filas.Add(r)
            End If
        Next
        _dgv = dgv
        _titulo = "" & titulo
        _columnas = cols
        _fila = 0
        _pagina = 0
        _anchos = Nothing

        If cols.Count > 0 Then
            Dim pd As New PrintDocument
            pd.DocumentName = titulo
            pd.DefaultPageSettings.Landscape = Apaisado
            AddHandler pd.PrintPage, AddressOf ImprimirPagina
            Try
                pd.Print()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, titulo)
            End Try
            pd.Dispose()
        End If

        Apaisado = False
        TamañoFuente = 8
        FactorHeightFilas = 1
        CamposTotalizadosTitulos = Nothing
        CamposTotalizadosValores = Nothing
    End Sub

    Private Shared Function TextoCelda(ByVal fila As DataGridViewRow, ByVal col As DataGridViewColumn) As String
        Dim v As Object
        Try
            v = fila.Cells(col.Index).FormattedValue
        Catch ex As Exception
            v = fila.Cells(col.Index).Value
        End Try
        If v Is Nothing OrElse IsDBNull(v) OrElse TypeOf v Is Image Then Return ""
        Return v.ToString
    End Function

    Private Shared Sub ImprimirPagina(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim g As Graphics = e.Graphics
        Dim familia As FontFamily = _dgv.Font.FontFamily
        Dim fuente As New Font(familia, TamañoFuente)
        Dim negrita As New Font(familia, TamañoFuente, FontStyle.Bold)
        Dim fTitulo As New Font(familia, TamañoFuente + 4, FontStyle.Bold)
        ' Se dibuja en puntos: con la unidad por defecto, Mono sitúa el texto impreso en otra escala
        ' que las líneas. Márgenes y página vienen en centésimas de pulgada (x 0,72 = puntos).
        g.PageUnit = GraphicsUnit.Point
        Dim pagina As RectangleF = e.PageBounds
        ' Mono da PageBounds sin girar en apaisado.
        If e.PageSettings.Landscape AndAlso pagina.Width < pagina.Height Then pagina = New RectangleF(0, 0, pagina.Height, pagina.Width)
        Dim izq As Single = MargenIzquierdo * 0.72F
        Dim ancho As Single = (pagina.Width - MargenIzquierdo - MargenDerecho) * 0.72F
        Dim abajo As Single = (pagina.Height - MargenInferior) * 0.72F
        Dim y As Single = MargenSuperior * 0.72F
        _pagina += 1

        ' Cabecera de página: título a la izquierda, fecha y número de página a la derecha.
        Dim pie As String = Now.ToShortDateString & "   Página " & _pagina
        Dim anchoPie As Single = g.MeasureString(pie, fuente).Width
        Dim altoTitulo As Single = g.MeasureString(_titulo, fTitulo, CInt(ancho - anchoPie)).Height
        g.DrawString(_titulo, fTitulo, Brushes.Black, New RectangleF(izq, y, ancho - anchoPie, altoTitulo))
        g.DrawString(pie, fuente, Brushes.Black, izq + ancho - anchoPie, y)
        y += altoTitulo + 6

        ' Anchos de columna: los de la rejilla, reducidos (o ajustados) al ancho de la página, sin bajar
        ' de la palabra más ancha de cada columna (lo que falta sale de la holgura de las demás); las
        ' filas crecen para que cada valor se imprima entero. Se miden en la primera página.
        If _anchos Is Nothing Then
            Dim minimos() As Single = _columnas.Select(Function(c) 5 + _filas.SelectMany(Function(f) TextoCelda(f, c).Split(" "c)).Concat(c.HeaderText.Split(" "c)).Max(Function(p) g.MeasureString(p, negrita).Width)).ToArray
            Dim total As Single = _columnas.Sum(Function(c) CSng(c.Width))
            Dim factor As Single = 1
            If total > 0 AndAlso (_ajustar OrElse total > ancho) Then factor = ancho / total
            _anchos = _columnas.Select(Function(c, i) Math.Max(c.Width * factor, minimos(i))).ToArray
            Dim exceso As Single = _anchos.Sum - total * factor
            Dim holgura As Single = _anchos.Select(Function(a, i) a - minimos(i)).Sum
            If exceso > 0 AndAlso holgura > 0 Then _anchos = _anchos.Select(Function(a, i) a - (a - minimos(i)) * Math.Min(1, exceso / holgura)).ToArray
        End If
        Dim anchos() As Single = _anchos
        Dim alto As Single = fuente.GetHeight(g) * FactorHeightFilas + 4

        Dim formato As New StringFormat(StringFormatFlags.LineLimit)
        formato.Trimming = StringTrimming.EllipsisCharacter
        formato.LineAlignment = StringAlignment.Center

        ' Fila de títulos de columna.
        Dim x As Single = izq
        Dim altoTitulos As Single = _columnas.Select(Function(c, i) g.MeasureString(c.HeaderText, negrita, New SizeF(anchos(i) - 4, abajo), formato).Height + 4).Concat({alto}).Max
        For i As Integer = 0 To _columnas.Count - 1
            Dim rc As New RectangleF(x, y, anchos(i), altoTitulos)
            g.FillRectangle(Brushes.LightGray, rc)
            g.DrawRectangle(Pens.Black, rc.X, rc.Y, rc.Width, rc.Height)
            g.DrawString(_columnas(i).HeaderText, negrita, Brushes.Black, New RectangleF(x + 2, y, anchos(i) - 4, altoTitulos), formato)
            x += anchos(i)
        Next
        y += altoTitulos

        Dim primeraFila As Integer = _fila
        Do While _fila < _filas.Count
            Dim altoFila As Single = alto
            For i As Integer = 0 To _columnas.Count - 1
                altoFila = Math.Max(altoFila, g.MeasureString(TextoCelda(_filas(_fila), _columnas(i)), fuente, New SizeF(anchos(i) - 4, abajo), formato).Height + 4)
            Next
            If y + altoFila > abajo AndAlso _fila <> primeraFila Then Exit Do
            x = izq
            For i As Integer = 0 To _columnas.Count - 1
                g.DrawRectangle(Pens.Gray, x, y, anchos(i), altoFila)
                formato.Alignment = StringAlignment.Near
                If _columnas(i).InheritedStyle.Alignment.ToString.EndsWith("Right") Then formato.Alignment = StringAlignment.Far
                g.DrawString(TextoCelda(_filas(_fila), _columnas(i)), fuente, Brushes.Black, New RectangleF(x + 2, y, anchos(i) - 4, altoFila), formato)
                x += anchos(i)
            Next
            y += altoFila
            _fila += 1
        Loop

        e.HasMorePages = _fila < _filas.Count
        If Not e.HasMorePages AndAlso CamposTotalizadosTitulos IsNot Nothing AndAlso CamposTotalizadosValores IsNot Nothing Then
            ' Totales al final, en una línea: "TITULO: valor".
            Dim partes As New List(Of String)
            For i As Integer = 0 To Math.Min(CamposTotalizadosTitulos.Length, CamposTotalizadosValores.Length) - 1
                partes.Add(CamposTotalizadosTitulos(i) & ": " & CamposTotalizadosValores(i))
            Next
            Dim lineaTotales As String = String.Join("     ", partes)
            Dim altoTotales As Single = g.MeasureString(lineaTotales, negrita, CInt(ancho)).Height
            If y + 6 + altoTotales > abajo AndAlso primeraFila < _fila Then
                ' No caben debajo de las filas: van en una página más.
                e.HasMorePages = True
            Else
                g.DrawString(lineaTotales, negrita, Brushes.Black, New RectangleF(izq, y + 6, ancho, altoTotales))
            End If
        End If
        fuente.Dispose()
        negrita.Dispose()
        fTitulo.Dispose()
    End Sub
End Class
