Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Global module of MyConsulta: the shared connection and settings, the appointment clipboard
''' and the helpers the forms call.
''' </summary>
Public Module BasMyConsulta

    Public NombreComercialPrograma As String = "MyConsulta"
    Public pProveedorDatos As String = "System.Data.OleDb"
    Public pCadenaConexion As String = ""
    Public pConexion As OleDbConnection
    Public pFabrica As System.Data.Common.DbProviderFactory
    Public pConfiguracion As ClaseSetup
    Public tMedicos As DataTable
    Public pMedicos As ClaseMedicos
    Public pC_UsuarioPorDefectoPrograma As Long = 0
    Public pC_MedicoPorDefectoAgenda As Long = 0
    Public pRutaBD As String = ""
    Public pRutaServidor As String = ""
    Public pSQLpendiente As String = ""
    Public pVentanaEnModal As Boolean = False
    Public OcultarMotivoC As Boolean = False
    Public FrmImagenesI As FrmImagenes
    Public FrmImagenesD As FrmImagenes
    Public ppAgenda As New CitaPortapapeles
    ' Named by the forms taken from NorbeBex and OdonGes (FrmVistaV, FrmReceta, FrmMedicamentos …).
    Public oCajaEnfocadaActual As Object
    Public RecordarColor As Color

    ''' <summary>The patient on screen (MDI.mdiPaciente), as OdonGes's forms name it.</summary>
    Public ReadOnly Property pPaciente As ClasePaciente
        Get
            Return MDI.mdiPaciente
        End Get
    End Property

    ''' <summary>Remembers the box that last took the focus, for the on-screen keyboard.</summary>
    Public Sub UltimoObjetoEnfocado(ByVal Caja As Object)
        oCajaEnfocadaActual = Caja
    End Sub

    ''' <summary>Gives the main window's background (its MDI client area) another colour.</summary>
    Public Sub CambiarColorFondoMDI(ByVal Color As Color)
        MDI.BackColor = Color
        For Each c As Control In MDI.Controls
            If TypeOf c Is MdiClient Then c.BackColor = Color
        Next
    End Sub

    ''' <summary>Appointment held by copy / cut until it is pasted (agenda and waiting list).</summary>
    Public Class CitaPortapapeles
        Public cp As Long = 0
        Public Id_documento As Long = 0
        Public IDcita As Long = 0
        Public Paciente As String = ""
        Public MotivoC As String = ""
        Public Accion As String = ""
        Public Fecha As String = ""
        Public Hora As String = ""
        Public Notas As String = ""
        Public Telefono As String = ""
        Public Movil As String = ""
        Public EstadoFinal As String = ""
        Public ColorLed As Integer = 0
        Public TipoConsulta As String = ""
        Public ASeguradora As String = ""
    End Class

    Public Sub MVcursor(ByVal f As Form, ByVal c As Cursor)
        f.Cursor = c
    End Sub

    Public Sub SalvarError(ByVal ex As Exception, ByVal Donde As String)
        SalvarError(Donde & ": " & ex.Message)
    End Sub

    ''' <summary>Appends a dated line to Errores_MyConsulta.txt in the program folder.</summary>
    Public Sub SalvarError(ByVal Mensaje As String)
        Try
            File.AppendAllText(Application.StartupPath & "\Errores_MyConsulta.txt", DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss") & vbTab & Mensaje & vbCrLf)
        Catch
        End Try
    End Sub

    ''' <summary>Keeps the text of each statement written, in SQL_MyConsulta.txt.</summary>
    Public Sub SalvarSQL(ByVal Sql As String)
        Try
            File.AppendAllText(Application.StartupPath & "\SQL_MyConsulta.txt", DateTime.Now.ToString("dd-MM-yyyy HH:mm:ss") & vbTab & Sql & vbCrLf)
        Catch
        End Try
    End Sub

    Public Sub TrataError(ByVal Donde As String)
        SalvarError("Error en " & Donde)
    End Sub

    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As Threading.ThreadExceptionEventArgs)
        SalvarError("ThreadException: " & e.Exception.ToString)
        MsgBox(e.Exception.Message, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>Age in whole years at today, as text.</summary>
    Public Function calculaEdad(ByVal FechaN As Date) As String
        Dim Edad As Integer = Today.Year - FechaN.Year
        If FechaN.Date > Today.AddYears(-Edad) Then Edad -= 1
        Return Edad.ToString
    End Function

    ''' <summary>True when the patient has photos in imagenes under that table ("TODAS" = any).</summary>
    Public Function verSiHayFotos(ByVal CP As Long, ByVal Tabla As String) As Boolean
        Dim cmd As New OleDbCommand("SELECT COUNT(*) FROM imagenes WHERE cp=?", New OleDbConnection(pCadenaConexion))
        cmd.Parameters.AddWithValue("@cp", CP)
        If Tabla <> "TODAS" Then
            cmd.CommandText &= " AND tabla=?"
            cmd.Parameters.AddWithValue("@tabla", Tabla)
        End If
        Try
            cmd.Connection.Open()
            Return CInt(cmd.ExecuteScalar()) > 0
        Catch ex As Exception
            SalvarError(ex, "verSiHayFotos")
            Return False
        Finally
            cmd.Connection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens FrmOpciones beside the box with the predefined phrases of this window and field
    ''' (Campo = box name without its 3-letter prefix) and appends the one chosen to the box.
    ''' Dialogo=False shows it modeless and waits, as the consultation forms do.
    ''' </summary>
    Public Sub MostarVentanaOpciones(ByVal Caja As TextBox, ByVal Titulo As String, ByVal Formulario As Form, Optional ByVal Dialogo As Boolean = True)
        Dim p As Point = Caja.PointToScreen(Point.Empty)
        Dim Opciones As New FrmOpciones
        Opciones.Ventana = Formulario.Name
        Opciones.Campo = Mid(Caja.Name, 4)
        Opciones.X = p.X
        Opciones.Y = p.Y
        Opciones.Titulo = Titulo
        If Dialogo Then
            Opciones.ShowDialog()
        Else
            Opciones.Show()
            If Formulario.Modal AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then ' XplatUI sólo es de Mono
                ' Tras otro modal abierto desde este (un aviso, el diálogo de archivos), el RunLoop de Mono le quita su contexto
                ' de bucle (Form.context), y con gestor de ventanas XplatUIX11 devuelve la activación al modal de arriba en cuanto
                ' se activa una ventana de su mismo contexto, ninguno, como estas opciones, que no recibían teclas. Mientras se
                ' esperan, ellas son el modal de arriba para Mono (su SetModal, el de ShowDialog, sin deshabilitar las demás).
                Dim modal = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("SetModal", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
                Dim ventana As IntPtr = Opciones.Handle
                modal.Invoke(Nothing, {ventana, True})
                AddHandler Opciones.FormClosed, Sub() modal.Invoke(Nothing, {ventana, False})
            End If
            Opciones.BringToFront()
            Do While Opciones.Presente
                Application.DoEvents()
            Loop
        End If
        If Opciones.ValorRetornado <> "" Then
            Caja.Text &= Opciones.ValorRetornado
            Caja.SelectionStart = Caja.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Reads SetupMyConsulta.xml in the current folder (ruta of the database, ending in "\", and
    ''' the default user). Without it the program folder holds the database, and the file is written,
    ''' as an installer would. A missing
    ''' MyConsulta.accdb is made from MyConsulta.sql, shipped beside the program.
    ''' </summary>
    Public Sub CargarSetUpPuestoXml()
        Dim Ruta As String = ""
        If File.Exists("SetupMyConsulta.xml") Then
            Dim xml As New Xml.XmlDocument
            xml.Load("SetupMyConsulta.xml")
            Ruta = xml.SelectSingleNode("configuracion/ruta").InnerText
            pC_UsuarioPorDefectoPrograma = Val(xml.SelectSingleNode("configuracion/C_UsuarioPorDefectoPrograma").InnerText)
        End If
        If Ruta = "" Then Ruta = Application.StartupPath & "\"
        If Not File.Exists("SetupMyConsulta.xml") Then SalvarSetupPuestoXml(Ruta, pC_UsuarioPorDefectoPrograma) ' NorbeBex lo lee al devolver un cobro
        pRutaBD = Ruta
        pProveedorDatos = "System.Data.OleDb"
        pCadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Ruta & "MyConsulta.accdb;Persist Security Info=False;"
        If Not File.Exists(Ruta & "MyConsulta.accdb") Then CrearBaseDeDatos(pCadenaConexion, Ruta & "MyConsulta.accdb", Application.StartupPath & "\MyConsulta.sql")
    End Sub

    Public Sub SalvarSetupPuestoXml(ByVal Ruta As String, ByVal C_Usuario As String)
        Dim w As New Xml.XmlTextWriter("SetupMyConsulta.xml", System.Text.Encoding.UTF8)
        w.WriteStartDocument()
        w.WriteStartElement("configuracion")
        w.WriteElementString("ruta", Ruta)
        w.WriteElementString("C_UsuarioPorDefectoPrograma", C_Usuario)
        w.WriteEndElement()
        w.Close()
    End Sub

    ''' <summary>Settings of the consultation lists: the agenda's default doctor is the program's.</summary>
    Public Sub CargarSetUpMyConsultaXml()
        pC_MedicoPorDefectoAgenda = pC_UsuarioPorDefectoPrograma
    End Sub

End Module
