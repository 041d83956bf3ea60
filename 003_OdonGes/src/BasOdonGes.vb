Imports System.Data.OleDb
Imports System.Data.Common
Imports System.IO

''' <summary>
''' Variables y rutinas globales de OdonGes: ajustes del puesto (Setup_Odonges.xml), las dos bases de datos
''' (la propia y la de BrinoLix) y utilidades que usan los formularios.
''' </summary>
Public Module BasOdonGes

    Public pPaciente As New ClasePaciente
    Public pConexion As OleDbConnection
    Public pCadenaConexion As String = ""
    Public pConfiguracion As ClaseSetup
    Public pMedicos As ClaseMedicos
    Public pRutaImagenesOdontograma As String = ""
    Public pFabrica As DbProviderFactory
    Public pProveedorDatosSQL As String = "System.Data.OleDb"
    Public pC_UsuarioPorDefectoPrograma As Integer = 0
    Public pRutaBD As String = ""

    Public pFabricaBrinoLix As DbProviderFactory
    Public pConexionBrinoLix As DbConnection
    Public pCadenaConexionBrinoLix As String = ""
    Public pRutaBrinolix As String = ""

    Public pSQLpendiente As String = ""
    Public pPeriodoPruebasFinalizado As Boolean = False
    Public pVentanaEnModal As Boolean = False
    Public pDataRowsPorta As DataRow
    Public pIdCitaCortar As Long = 0
    Public pIidCitaCopiar As Long = 0
    Public pDtGruposTratamientosOdon As DataTable
    Public RecordarColor As Color
    Public FrmImagenesI As FrmImagenes
    Public FrmImagenesD As FrmImagenes
    Public oCajaEnfocadaActual As Object

    Private Const ProveedorAccess As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source="

    '---------------------------------------------------------------- ajustes

    ''' <summary>Ajustes del puesto: base de datos (creada desde OdonGes.sql si falta), usuario por defecto, y abre pConexion.</summary>
    Public Sub CargarSetUpPuestoXml()
        pProveedorDatosSQL = "System.Data.OleDb"
        CargarSetupOdonGesXml()
        Dim nodo As Xml.XmlNode = LeerSetupOdonGes("C_UsuarioPorDefectoPrograma")
        If nodo IsNot Nothing AndAlso IsNumeric(nodo.InnerText) Then pC_UsuarioPorDefectoPrograma = CInt(nodo.InnerText)

        Dim b As New DbConnectionStringBuilder
        Dim archivo As Object = ""
        b.ConnectionString = pCadenaConexion
        b.TryGetValue("Data Source", archivo)
        pRutaBD = Left(archivo, Math.Max(InStrRev(archivo, "\"), InStrRev(archivo, "/")))
        If archivo <> "" AndAlso Not File.Exists(archivo) Then
            CrearBaseDeDatos(pCadenaConexion, archivo, Application.StartupPath & "\OdonGes.sql")
        End If
        pConexion = New OleDbConnection(pCadenaConexion)
        Try
            pConexion.Open()
        Catch ex As Exception
            ' MDI_Load prueba la conexión a continuación y avisa.
            SalvarError(ex, "CargarSetUpPuestoXml")
        End Try
    End Sub

    ''' <summary>Guarda Setup_Odonges.xml (FrmConfig): la base de datos OdonGes.accdb de la carpeta Ruta y el usuario por defecto.</summary>
    Public Sub SalvarSetupPuestoXml(ByVal Ruta As String, ByVal C_Usuario As String)
        If Not Ruta.EndsWith("\") Then Ruta &= "\"
        Dim w As New Xml.XmlTextWriter("Setup_Odonges.xml", System.Text.Encoding.UTF8)
        w.WriteStartElement("configuracion")
        w.WriteElementString("cadenaConexion", ProveedorAccess & Ruta & "OdonGes.accdb;Persist Security Info=False;")
        w.WriteElementString("C_UsuarioPorDefectoPrograma", C_Usuario)
        w.WriteEndElement()
        w.Close()
    End Sub

    ''' <summary>Cadena de conexión de Setup_Odonges.xml (directorio actual); sin él, OdonGes.accdb en la carpeta del programa.</summary>
    Public Sub CargarSetupOdonGesXml()
        Dim nodo As Xml.XmlNode = LeerSetupOdonGes("cadenaConexion")
        If nodo IsNot Nothing AndAlso nodo.InnerText.Trim <> "" Then
            pCadenaConexion = nodo.InnerText.Trim
        Else
            pCadenaConexion = ProveedorAccess & Application.StartupPath & "\OdonGes.accdb;Persist Security Info=False;"
        End If
    End Sub

    Private Function LeerSetupOdonGes(ByVal elemento As String) As Xml.XmlNode
        If Not File.Exists("Setup_Odonges.xml") Then Return Nothing
        Dim doc As New Xml.XmlDocument
        doc.XmlResolver = Nothing
        doc.Load("Setup_Odonges.xml")
        Return doc.SelectSingleNode("configuracion/" & elemento)
    End Function

    ''' <summary>La base de datos de BrinoLix (NorbeBex): la que nombran sus ajustes, creada desde NorbeBex.sql si falta.</summary>
    Public Sub CargarSetUpBrinoLixXml()
        Dim ruta As String = Application.StartupPath & "\"
        If File.Exists("Setup_NorbeBex.xml") Then
            Dim doc As New Xml.XmlDocument
            doc.XmlResolver = Nothing
            doc.Load("Setup_NorbeBex.xml")
            Dim nodo As Xml.XmlNode = doc.SelectSingleNode("configuracion/ruta")
            If nodo IsNot Nothing AndAlso nodo.InnerText.Trim <> "" Then ruta = nodo.InnerText.Trim
            If Not ruta.EndsWith("\") Then ruta &= "\"
        End If
        pRutaBrinolix = ruta
        pCadenaConexionBrinoLix = ProveedorAccess & ruta & "NorbeBex.accdb;Persist Security Info=False;"
        If Not File.Exists(ruta & "NorbeBex.accdb") Then
            CrearBaseDeDatos(pCadenaConexionBrinoLix, ruta & "NorbeBex.accdb", Application.StartupPath & "\NorbeBex.sql")
        End If
    End Sub

    ''' <summary>
    ''' La carpeta de las imágenes del odontograma (clave RUTA IMAGENES ODONTOGRAMA; si no, la carpeta odontograma del
    ''' programa), acabada en el separador del sistema: GDI+ (Image.FromFile) no admite otro.
    ''' </summary>
    Public Sub CargarRutaImagenesOdontograma()
        pRutaImagenesOdontograma = CType(pConfiguracion.VerticalClave("RUTA IMAGENES ODONTOGRAMA", ""), String)
        If pRutaImagenesOdontograma <> "" Then
            If pRutaImagenesOdontograma.EndsWith(Path.DirectorySeparatorChar) = False Then
                pRutaImagenesOdontograma = pRutaImagenesOdontograma & Path.DirectorySeparatorChar
            End If
        Else
            pRutaImagenesOdontograma = Path.Combine(Application.StartupPath, "odontograma") & Path.DirectorySeparatorChar
        End If
    End Sub

    '---------------------------------------------------------------- errores

    Public Sub SalvarError(ByVal ex As Exception, ByVal donde As String)
        SalvarError(donde & ": " & ex.Message)
    End Sub

    ''' <summary>Añade una línea con fecha y hora a Errores_OdonGes.txt en la carpeta del programa.</summary>
    Public Sub SalvarError(ByVal mensaje As String)
        Try
            File.AppendAllText(Application.StartupPath & "\Errores_OdonGes.txt", Now.ToString & " " & mensaje & vbCrLf)
        Catch
        End Try
    End Sub

    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        SalvarError("Application_ThreadException: " & e.Exception.ToString)
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
    End Sub

    '---------------------------------------------------------------- formularios

    ''' <summary>Recuerda la caja que tomó el foco por última vez (teclado en pantalla, FrmTecladoQ).</summary>
    Public Sub UltimoObjetoEnfocado(ByVal objeto As Object)
        oCajaEnfocadaActual = objeto
    End Sub

    Public Sub MVcursor(ByVal formulario As Form, ByVal cursor As Cursor)
        formulario.Cursor = cursor
    End Sub

    Public Sub CambiarColorFondoMDI(ByVal color As Color)
        MDI.BackColor = color
        For Each ctl As Control In MDI.Controls
            If TypeOf ctl Is MdiClient Then ctl.BackColor = color
        Next
    End Sub

    ''' <summary>Aclara cada canal Porcentaje por ciento, hasta 255.</summary>
    Public Function RebajarColor(ByVal ColorArebajar As Color, ByVal Porcentaje As Integer) As Color
        Dim f = Function(c As Integer) CInt(Math.Min(255, c + Porcentaje * c / 100))
        Return Color.FromArgb(ColorArebajar.A, f(ColorArebajar.R), f(ColorArebajar.G), f(ColorArebajar.B))
    End Function

    ''' <summary>Abre FrmOpciones (opciones de esta ventana y caja) sobre la caja y añade a su texto lo elegido.</summary>
    Public Sub MostarVentanaOpciones(ByVal caja As TextBox, ByVal titulo As String, ByVal formulario As Form, ByVal sinBordes As Boolean)
        Dim opciones As New FrmOpciones
        Dim p As Point = caja.Parent.PointToScreen(caja.Location)
        opciones.Ventana = formulario.Name
        opciones.Campo = Mid(caja.Name, 4)
        opciones.X = p.X
        opciones.Y = p.Y
        opciones.Titulo = titulo
        If sinBordes Then opciones.FormBorderStyle = FormBorderStyle.None
        opciones.Show()
        Do While opciones.Presente
            Application.DoEvents()
        Loop
        If opciones.ValorRetornado <> "" Then
            caja.Text &= opciones.ValorRetornado
            caja.SelectionStart = caja.Text.Length
        End If
    End Sub

    '---------------------------------------------------------------- fechas y números

    ''' <summary>Fecha en orden mes/día/año para los literales #…# de Access.</summary>
    Public Function fechaUSA(ByVal fecha As Date) As String
        Return fecha.Month & "/" & fecha.Day & "/" & fecha.Year
    End Function

    ''' <summary>Normaliza la fecha escrita en la caja (separador o ddmmaa[aa] sin él) a dd/MM/yyyy; False si no es fecha o está fuera de [minima, maxima].</summary>
    Public Function compruebaFecha(ByVal caja As TextBox, ByVal separador As String, ByVal avisar As Boolean, ByVal minima As Date, ByVal maxima As Date) As Boolean
        Dim t As String = caja.Text.Trim
        If separador <> "" Then t = t.Replace(separador, "/")
        If IsNumeric(t) AndAlso (t.Length = 6 Or t.Length = 8) Then t = t.Substring(0, 2) & "/" & t.Substring(2, 2) & "/" & t.Substring(4)
        If IsDate(t) AndAlso CDate(t) >= minima.Date AndAlso CDate(t) <= maxima Then
            caja.Text = Format(CDate(t), "dd/MM/yyyy")
            Return True
        End If
        If avisar Then MsgBox("Fecha no válida: " & caja.Text, MsgBoxStyle.Exclamation)
        Return False
    End Function

    ''' <summary>Años cumplidos a hoy, o "" si el texto no es una fecha.</summary>
    Public Function calculaEdad(ByVal fecha As String) As String
        If Not IsDate(fecha) Then Return ""
        Dim nacimiento As Date = CDate(fecha)
        Dim edad As Integer = Today.Year - nacimiento.Year
        If nacimiento.AddYears(edad) > Today Then edad -= 1
        If edad < 0 Then Return ""
        Return edad.ToString
    End Function

    ''' <summary>En KeyUp: deja en la caja solo cifras y los caracteres permitidos (y el signo "-" inicial o espacios si se piden).</summary>
    Public Sub SoloNumero(ByVal tecla As Keys, ByVal caja As TextBox, ByVal permitidos As String, ByVal negativo As Boolean, ByVal espacios As Boolean)
        Dim s As String = ""
        For Each c As Char In caja.Text
            If Char.IsDigit(c) OrElse permitidos.Contains(c) OrElse (negativo AndAlso c = "-"c AndAlso s = "") OrElse (espacios AndAlso c = " "c) Then s &= c
        Next
        If s <> caja.Text Then
            caja.Text = s
            caja.SelectionStart = s.Length
        End If
    End Sub

    '---------------------------------------------------------------- pacientes

    ''' <summary>True si alguna de las alertas 1-4 del paciente tiene texto.</summary>
    Public Function verSiHayAlertas(ByVal cp As Long) As Boolean
        Using cm As New OleDbCommand("SELECT alerta1, alerta2, alerta3, alerta4 FROM paciente WHERE cp=?", pConexion)
            cm.Parameters.AddWithValue("@cp", cp)
            Using dr As OleDbDataReader = cm.ExecuteReader
                If Not dr.Read Then Return False
                For n As Integer = 0 To 3
                    If dr.Item(n).ToString.Trim <> "" Then Return True
                Next
            End Using
        End Using
        Return False
    End Function

    ''' <summary>True si la tabla imagenes tiene alguna imagen del paciente para esa tabla.</summary>
    Public Function verSiHayFotos(ByVal cp As Long, ByVal tabla As String) As Boolean
        Using cm As New OleDbCommand("SELECT COUNT(*) FROM imagenes WHERE cp=? AND tabla=?", pConexion)
            cm.Parameters.AddWithValue("@cp", cp)
            cm.Parameters.AddWithValue("@tabla", tabla)
            Return CInt(cm.ExecuteScalar) > 0
        End Using
    End Function

    ''' <summary>Crea una visita vacía de hoy para el paciente y devuelve su C_Vg (0 si falla).</summary>
    Public Function GenerarPrimeraVista(ByVal paciente As ClasePaciente) As Long
        Try
            Using cm As New OleDbCommand("INSERT INTO VisitasG (cp, fechaC, Reconocimiento, Diagnostico, Tratamiento) VALUES (?, ?, '', '', '')", pConexion)
                cm.Parameters.AddWithValue("@cp", paciente.CP)
                cm.Parameters.AddWithValue("@fechaC", Today)
                cm.ExecuteNonQuery()
            End Using
            Using cm As New OleDbCommand("SELECT @@IDENTITY", pConexion)
                Return CLng(cm.ExecuteScalar)
            End Using
        Catch ex As Exception
            SalvarError(ex, "GenerarPrimeraVista")
            Return 0
        End Try
    End Function

End Module
