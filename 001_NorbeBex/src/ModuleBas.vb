Imports System.Data.Common
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Módulo global de NorbeBex: configuración del puesto, conexión, colores de los documentos y
''' rutinas comunes que usan los formularios.
''' </summary>
Public Module ModuleBas

#Region "Configuración y conexión"
    ' Fichero de configuración del puesto, en el directorio actual como SetupMyConsulta.xml.
    Public Const ArchivoSetupPuesto As String = "Setup_NorbeBex.xml"
    Public pConfiguracion As ClaseSetup
    Public pCadenaConexion As String = ""
    Public pFabrica As DbProviderFactory
    Public pProveedorDatos As String = "System.Data.OleDb"
    Public pRutaBD As String = ""
    Public pNombreBD As String = "NorbeBex.accdb"
    Public pC_UsuarioPorDefectoPrograma As Integer = 0
#End Region

#Region "Variables de la aplicación"
    Public decimalesPVP As Integer = 2
    Public decimalesPC As Integer = 2
    ' Delimitador de fechas en el SQL de Access.
    Public comodinFecha As String = "#"
    ' Programa externo que llamó por línea de comandos y su cita.
    Public Codigo_Externo As String = ""
    Public IDcita As Long = 0
    Public pRefrescar As Boolean = False
    Public pRecordarPCconOsin As Integer = -1
    Public pFrmTPVxy As Boolean = False
    Public pArriba As Integer = 0
    Public pIzquierda As Integer = 0
    Public pAltoEfectivoMDI As Integer = 0
    Public ArticulosBajoMinimoString As String = ""
    Public OcultarCamposCuentaImpresion As String = ""
    Public oCajaEnfocadaActual As Object
#End Region

#Region "Colores de los tipos de documento y cuentas"
    Public pCOLOR_FACTURA As Color = Color.FromArgb(192, 255, 192)
    Public pCOLOR_PRESUPUESTO As Color = Color.FromArgb(255, 255, 192)
    Public pCOLOR_ALBARAN As Color = Color.FromArgb(192, 255, 255)
    Public pCOLOR_COMPRA As Color = Color.FromArgb(255, 192, 192)
    Public pCOLOR_GASTO As Color = Color.FromArgb(255, 224, 192)
    Public pCOLOR_PEDIDO As Color = Color.FromArgb(224, 192, 255)
    Public pCOLOR_ST As Color = Color.FromArgb(192, 192, 255)
    Public pCOLOR_CLIENTE As Color = Color.FromArgb(192, 224, 255)
    Public pCOLOR_PROVEEDOR As Color = Color.FromArgb(255, 192, 255)
    Public pCOLOR_ALMACEN As Color = Color.FromArgb(224, 224, 192)
    Public pCOLOR_FACTURA_REBAJADO, pCOLOR_PRESUPUESTO_REBAJADO, pCOLOR_ALBARAN_REBAJADO As Color
    Public pCOLOR_COMPRA_REBAJADO, pCOLOR_GASTO_REBAJADO, pCOLOR_PEDIDO_REBAJADO As Color
#End Region

    ''' <summary>
    ''' Lee Setup_NorbeBex.xml (&lt;configuracion&gt;&lt;ruta&gt;…\&lt;/ruta&gt;&lt;C_UsuarioPorDefectoPrograma&gt;).
    ''' Sin fichero, la base de datos está en la carpeta del programa. Si la base de datos no
    ''' existe, la crea con NorbeBex.sql. Devuelve False si no se puede leer o crear.
    ''' </summary>
    Public Function CargarSetUpPuestoXml() As Boolean
        Dim ok As Boolean = True
        pRutaBD = Application.StartupPath & "\"
        If File.Exists(ArchivoSetupPuesto) Then
            Try
                Dim xml As New Xml.XmlDocument
                xml.Load(ArchivoSetupPuesto)
                pRutaBD = xml.SelectSingleNode("configuracion/ruta").InnerText
                pC_UsuarioPorDefectoPrograma = CInt("0" & xml.SelectSingleNode("configuracion/C_UsuarioPorDefectoPrograma").InnerText)
            Catch ex As Exception
                SalvarError(ex, "CargarSetUpPuestoXml")
                ok = False
            End Try
        End If
        pProveedorDatos = "System.Data.OleDb"
        pCadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & pRutaBD & pNombreBD & ";Persist Security Info=False;"
        pFabrica = DbProviderFactories.GetFactory(pProveedorDatos)
        If ok And Not File.Exists(pRutaBD & pNombreBD) Then
            CrearBaseDeDatos(pCadenaConexion, pRutaBD & pNombreBD, Application.StartupPath & "\NorbeBex.sql")
            ok = File.Exists(pRutaBD & pNombreBD)
        End If
        Return ok
    End Function

    Public Sub SalvarSetupPuestoXml()
        Dim xml As New XElement("configuracion", New XElement("ruta", pRutaBD), New XElement("C_UsuarioPorDefectoPrograma", pC_UsuarioPorDefectoPrograma))
        xml.Save(ArchivoSetupPuesto)
    End Sub

#Region "Utilidades de formularios"
    Public Sub MVcursor(ByVal Formulario As Form, ByVal Cursor As Cursor)
        Formulario.Cursor = Cursor
        Cursor.Current = Cursor
    End Sub

    Public Sub UltimoObjetoEnfocado(ByVal Objeto As Object)
        oCajaEnfocadaActual = Objeto
    End Sub

    ''' <summary>
    ''' Se llama en KeyUp: deja en la caja solo dígitos y los caracteres de Permitidos.
    ''' Todos los llamantes pasan False en los dos últimos parámetros.
    ''' </summary>
    Public Sub SoloNumero(ByVal Tecla As Keys, ByVal Caja As Object, ByVal Permitidos As String, ByVal Opcion1 As Boolean, ByVal Opcion2 As Boolean)
        Dim texto As String = "" & Caja.Text, limpio As String = ""
        For Each c As Char In texto
            If Char.IsDigit(c) OrElse Permitidos.Contains(c) Then limpio &= c
        Next
        If limpio <> texto Then
            Caja.Text = limpio
            Caja.SelectionStart = limpio.Length
        End If
    End Sub

    ''' <summary>
    ''' Aumenta cada canal Porcentaje por ciento, sin pasar de 255 (como 003
    ''' FrmPlantillasTratamientos.RebajarColor).
    ''' </summary>
    Public Function RebajarColor(ByVal ColorArebajar As Color, ByVal Porcentaje As Integer) As Color
        Dim R As Integer = Math.Min(255, CInt(ColorArebajar.R + Porcentaje * ColorArebajar.R / 100))
        Dim G As Integer = Math.Min(255, CInt(ColorArebajar.G + Porcentaje * ColorArebajar.G / 100))
        Dim B As Integer = Math.Min(255, CInt(ColorArebajar.B + Porcentaje * ColorArebajar.B / 100))
        Return Color.FromArgb(ColorArebajar.A, R, G, B)
    End Function

    ''' <summary>
    ''' La fecha de LabFecha la pone el propio FrmTPV en las líneas que siguen a la llamada.
    ''' </summary>
    Public Sub ActualizarFechaDocumento()
    End Sub
#End Region

#Region "Fechas, textos y validaciones"
    ''' <summary>Fecha en formato MM/dd/yyyy para los literales #…# de Access.</summary>
    Public Function fechaUSA(ByVal Fecha As Object) As String
        Return Format(CDate(Fecha), "MM/dd/yyyy")
    End Function

    ''' <summary>
    ''' Normaliza la fecha escrita en la caja (admite Separador en lugar de "/", y ddMMyy o
    ''' ddMMyyyy sin separadores), la deja como fecha corta y comprueba que esté entre Minima y
    ''' Maxima. Con Avisar muestra el error.
    ''' </summary>
    Public Function compruebaFecha(ByVal Caja As TextBox, ByVal Separador As String, ByVal Avisar As Boolean, ByVal Minima As Date, ByVal Maxima As Date) As Boolean
        Dim texto As String = Caja.Text.Trim.Replace(Separador, "/").Replace(".", "/")
        If texto Like "######" Or texto Like "########" Then texto = texto.Substring(0, 2) & "/" & texto.Substring(2, 2) & "/" & texto.Substring(4)
        If IsDate(texto) AndAlso CDate(texto) >= Minima.Date AndAlso CDate(texto) <= Maxima Then
            Caja.Text = CDate(texto).ToShortDateString
            Return True
        End If
        If Avisar Then MsgBox("Fecha errónea: " & Caja.Text & vbNewLine & "Debe estar entre " & Minima.ToShortDateString & " y " & Maxima.ToShortDateString, MsgBoxStyle.Critical)
        Return False
    End Function

    ''' <summary>Devuelve "OK" si la dirección de correo es válida, o el texto del error.</summary>
    Public Function Validar_Email(ByVal Email As String) As String
        If Regex.IsMatch(Email.Trim, "^[^@\s;,]+@[^@\s;,]+\.[^@\s;,]+$") Then Return "OK"
        Return "La dirección de correo electrónico '" & Email & "' no es válida."
    End Function

    ''' <summary>
    ''' Número de documento de 9 caracteres: letra del tipo + año de 2 dígitos + 6 dígitos
    ''' (F24000123), o número de factura nnnnn/aa. Documento es un texto o una caja de texto.
    ''' </summary>
    Public Function SintaxisDocumento9digitos(ByVal Documento As Object, ByVal Avisar As Boolean) As Boolean
        Dim texto As String = If(TypeOf Documento Is Control, CType(Documento, Control).Text, "" & Documento).Trim.ToUpper
        If texto Like "[A-Z]########" Or texto Like "#*/##" Then Return True
        If Avisar Then MsgBox("El número de documento '" & texto & "' no es correcto. Debe ser una letra y 8 dígitos (F24000123) o una factura (00012/24).", MsgBoxStyle.Critical)
        Return False
    End Function

    Public Function ExisteDocumento(ByVal NumDoc As String) As Boolean
        Using cn As New OleDbConnection(pCadenaConexion)
            Dim cmd As New OleDbCommand("SELECT COUNT(*) FROM documentos WHERE NumDoc=?", cn)
            cmd.Parameters.AddWithValue("@NumDoc", NumDoc.Trim.ToUpper)
            cn.Open()
            Return CInt(cmd.ExecuteScalar) > 0
        End Using
    End Function
#End Region

#Region "Registro de errores"
    ' Se añade al registro de errores en la carpeta del programa, como FrmTPV.Documento.vb.
    Public Sub SalvarError(ByVal Mensaje As String)
        Try
            Using W As StreamWriter = File.AppendText(Application.StartupPath & "\Errores_BrinoLix.txt")
                W.WriteLine(Date.Now.ToString("dd-MM-yyyy HH:mm:ss") & vbTab & Mensaje)
            End Using
        Catch
        End Try
    End Sub

    Public Sub SalvarError(ByVal ex As Exception, ByVal Donde As String)
        SalvarError(Donde & vbTab & ex.Message)
    End Sub

    ' Una excepción del hilo de la interfaz que nada atiende se anota y el programa sigue, como en MyConsulta y OdonGes.
    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        SalvarError("Application_ThreadException: " & e.Exception.ToString)
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
    End Sub
#End Region


#Region "Bancos y cajas"
    ''' <summary>
    ''' Saldo de un banco o caja (suma de bancos_movimientos). Si el banco no tiene aún
    ''' movimientos y se da Concepto, se anota con él el asiento de saldo inicial (importe 0).
    ''' </summary>
    Public Function SaldoBanco(ByVal Id_banco As Object, ByVal Concepto As String) As Single
        Dim saldo As Object
        Using cn As New OleDbConnection(pCadenaConexion)
            Dim cmd As New OleDbCommand("SELECT COUNT(*), SUM(importe) FROM bancos_movimientos WHERE id_banco=?", cn)
            cmd.Parameters.AddWithValue("@id_banco", CLng(Id_banco))
            cn.Open()
            Using dr As OleDbDataReader = cmd.ExecuteReader
                dr.Read()
                If CInt(dr(0)) = 0 And Concepto <> "" Then AsientoBanco(Id_banco, Now, Concepto, "", "", 0)
                saldo = dr(1)
            End Using
        End Using
        If IsDBNull(saldo) Then Return 0
        Return Math.Round(CSng(saldo), 2)
    End Function

    Public Sub AsientoBanco(ByVal Id_banco As Object, ByVal Fecha As Date, ByVal Concepto As String, ByVal Notas As String, ByVal Documento As String, ByVal Importe As Single)
        Using cn As New OleDbConnection(pCadenaConexion)
            Dim cmd As New OleDbCommand("INSERT INTO bancos_movimientos (id_banco, fecha, concepto, notas, documento, importe) VALUES (?,?,?,?,?,?)", cn)
            cmd.Parameters.AddWithValue("@id_banco", CLng(Id_banco))
            cmd.Parameters.AddWithValue("@fecha", Fecha)
            cmd.Parameters.AddWithValue("@concepto", "" & Concepto)
            cmd.Parameters.AddWithValue("@notas", "" & Notas)
            cmd.Parameters.AddWithValue("@documento", "" & Documento)
            cmd.Parameters.AddWithValue("@importe", Importe)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub
#End Region

#Region "Códigos de barras y etiquetas"
    ''' <summary>
    ''' AltoCB and AnchoCB are in the page units of G; the label printer sets millimetres.
    ''' </summary>
    Public Function ImprimeCB(ByVal G As Graphics, ByVal texto As String, ByVal X As Single, ByVal Y As Single, ByVal EscribirDescripcion As Boolean, Optional ByVal AltoCB As Single = 9.1, Optional ByVal AnchoCB As Single = 0.25) As Single

        Dim escala As Single = G.PageScale
        '*************************
        Dim ListaLetras As New Hashtable
        Dim letra As String = "0111010001000101"
        ListaLetras.Add("0", "0101110001000101")
        ListaLetras.Add("1", "0001011101010001")
        ListaLetras.Add("2", "0100011101010001")
        ListaLetras.Add("3", "0001000111010101")
        ListaLetras.Add("4", "0101110001010001")
        ListaLetras.Add("5", "0001011100010101")
        ListaLetras.Add("6", "0100011100010101")
        ListaLetras.Add("7", "0101110100010001")
        ListaLetras.Add("8", "0001011101000101")
        ListaLetras.Add("9", "0100011101000101")
        ListaLetras.Add("A", "0001010111010001")
        ListaLetras.Add("B", "0100010111010001")
        ListaLetras.Add("C", "0001000101110101")
        ListaLetras.Add("D", "0101000111010001")
        ListaLetras.Add("E", "0001010001110101")
        ListaLetras.Add("F", "0100010001110101")
        ListaLetras.Add("G", "0101011100010001")
        ListaLetras.Add("H", "0001010111000101")
        ListaLetras.Add("I", "0100010111000101")
        ListaLetras.Add("J", "0101000111000101")
        ListaLetras.Add("K", "0001010101110001")
        ListaLetras.Add("L", "0100010101110001")
        ListaLetras.Add("M", "0001000101011101")
        ListaLetras.Add("N", "0101000101110001")
        ListaLetras.Add("O", "0001010001011101")
        ListaLetras.Add("P", "0100010001011101")
        ListaLetras.Add("Q", "0101010001110001")
        ListaLetras.Add("R", "0001010100011101")
        ListaLetras.Add("S", "0100010100011101")
        ListaLetras.Add("T", "0101000100011101")
        ListaLetras.Add("U", "0001110101010001")
        ListaLetras.Add("V", "0111000101010001")
        ListaLetras.Add("W", "0001110001010101")
        ListaLetras.Add("X", "0111010001010001")
        ListaLetras.Add("Y", "0001110100010101")
        ListaLetras.Add("Z", "0111000100010101")
        '*****************************************************

        letra = "0111010001000101"

        ' Each character adds 16 modules between the same start and end pattern. For "F09123456":
        ' (9 + 2) × 16 = 176 modules, × 0.25 = 44 units wide.
        For i As Integer = 1 To Len(texto)
            ' A character missing from the table, such as a lower-case letter, looks up Nothing
            ' and adds no pattern, so it is silently left out of the bars.
            letra &= ListaLetras(Mid(texto, i, 1))
        Next


        letra &= "0111010001000101"

        For i As Integer = 0 To Len(letra) - 1
            ' A "0" module is drawn black and any other digit white, each AnchoCB wide.
            If Mid(letra, i + 1, 1) = 0 Then
                G.FillRectangle(Brushes.Black, X + i * AnchoCB, Y, X + (i * AnchoCB) + AnchoCB, AltoCB)
            Else
                G.FillRectangle(Brushes.White, X + i * AnchoCB, Y, X + (i * AnchoCB) + AnchoCB, AltoCB)
            End If

        Next
        ' The returned value is the bar height, plus 2 and one text line when the description is
        ' written.
        Y = AltoCB
        If EscribirDescripcion = True Then
            Y += 2
            Dim afont As New Font("arial", 11, FontStyle.Bold)
            Dim L As ClaseLienzo = G
            L.DrawString(texto, afont, Brushes.Black, 0, Y)

            Y = Y + L.MeasureString("A", afont).Height

        End If

        Return Y
    End Function

    ''' <summary>
    ''' Etiqueta de precio de 57 × 32 mm como la de prueba de MDI (PrintDocument1_PrintPage):
    ''' artículo, precio grande, código de barras y descripción.
    ''' </summary>
    Public Sub ImpresionEtiquetaPrecioConCB(ByVal G As ClaseLienzo, ByVal Articulo As String, ByVal Precio As String, ByVal CodigoBarras As String, ByVal Descripcion As String)
        Const ALTOCODIGOBARRAS As Single = 12 '  mm
        G.PageUnit = GraphicsUnit.Millimeter
        Dim afont As New Font("arial", 11, FontStyle.Regular)
        Dim afontPeque As New Font("arial", 8, FontStyle.Regular)
        Dim afontGrande As New Font("arial", 18, FontStyle.Regular)
        Dim X As Single = 0.8, Y As Single = 0.8 'margen del papel
        Dim y2 As Single = 0
        G.DrawString(Articulo, afont, Brushes.Black, X, Y)
        y2 += G.MeasureString(Articulo, afont).Height
        G.DrawString(Precio, afontGrande, Brushes.Black, X + 3, y2)
        y2 += G.MeasureString(Precio, afontGrande).Height
        ImprimeCB(G, CodigoBarras.ToUpper, X + 3, y2, False, ALTOCODIGOBARRAS)
        y2 += ALTOCODIGOBARRAS
        G.DrawString(Descripcion, afontPeque, Brushes.Black, X, y2)
    End Sub
#End Region

    ''' <summary>
    ''' Saldos de las entregas a cuenta (entregas_a_cuenta: entrada - salida).
    ''' </summary>
    Public Class ClaseEntregasAcuenta
        ' Saldo por forma de pago de la última cuenta consultada.
        Private Saldos As New Dictionary(Of String, Single)

        Public Function SaldoTotalEntregasAcuenta(ByVal Id_cuenta As Long) As Single
            Dim total As Single = 0
            Saldos.Clear()
            Using cn As New OleDbConnection(pCadenaConexion)
                Dim cmd As New OleDbCommand("SELECT forma, SUM(entrada), SUM(salida) FROM entregas_a_cuenta WHERE id_cuenta=? GROUP BY forma", cn)
                cmd.Parameters.AddWithValue("@id_cuenta", Id_cuenta)
                cn.Open()
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    Do While dr.Read
                        Dim saldo As Single = If(IsDBNull(dr(1)), 0, CSng(dr(1))) - If(IsDBNull(dr(2)), 0, CSng(dr(2)))
                        Saldos("" & dr(0)) = Math.Round(saldo, 2)
                        total += saldo
                    Loop
                End Using
            End Using
            Return Math.Round(total, 2)
        End Function

        Default Public ReadOnly Property Item(ByVal Forma As String) As Single
            Get
                If Saldos.ContainsKey(Forma) Then Return Saldos(Forma)
                Return 0
            End Get
        End Property

        Public Sub InsertarEntregaAcuentaBD(ByVal Fecha As Date, ByVal Entrada As Single, ByVal Salida As Single, ByVal Id_cuenta As Long, ByVal NumDoc As String, ByVal Nombre As String, ByVal Forma As String, ByVal Notas As String)
            Using cn As New OleDbConnection(pCadenaConexion)
                Dim cmd As New OleDbCommand("INSERT INTO entregas_a_cuenta (fecha, entrada, salida, Id_cuenta, numDoc, Nombre, forma, notas) VALUES (?,?,?,?,?,?,?,?)", cn)
                cmd.Parameters.AddWithValue("@fecha", Fecha)
                cmd.Parameters.AddWithValue("@entrada", Entrada)
                cmd.Parameters.AddWithValue("@salida", Salida)
                cmd.Parameters.AddWithValue("@Id_cuenta", Id_cuenta)
                cmd.Parameters.AddWithValue("@numDoc", "" & NumDoc)
                cmd.Parameters.AddWithValue("@Nombre", "" & Nombre)
                cmd.Parameters.AddWithValue("@forma", "" & Forma)
                cmd.Parameters.AddWithValue("@notas", "" & Notas)
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Module
