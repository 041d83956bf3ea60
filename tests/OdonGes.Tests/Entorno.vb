Imports System.Data.Common
Imports System.IO

''' <summary>Una carpeta nueva de trabajo con Setup_Odonges.xml y Setup_NorbeBex.xml apuntando a ella: las dos bases de datos se crean ahí.</summary>
Module Entorno
    Function NuevaInstalacion() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "odonges_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta)
        Directory.SetCurrentDirectory(carpeta)
        SalvarSetupPuestoXml(carpeta, "1")
        File.WriteAllText(carpeta & "Setup_NorbeBex.xml", "<configuracion><ruta>" & carpeta & "</ruta><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        CargarSetUpPuestoXml()
        CargarSetUpBrinoLixXml()
        Return carpeta
    End Function

    ' La conexión OleDb del programa (el sustituto de Access que lleva dentro).
    Function Conexion(ByVal cadena As String) As DbConnection
        Return CType(Activator.CreateInstance(GetType(BasOdonGes).Assembly.GetType("System.Data.OleDb.OleDbConnection"), cadena), DbConnection)
    End Function

    Function Consulta(ByVal sql As String, Optional ByVal cadena As String = Nothing) As Object
        Using cn As DbConnection = Conexion(If(cadena, pCadenaConexion))
            cn.Open()
            Dim cmd As DbCommand = cn.CreateCommand
            cmd.CommandText = sql
            Return cmd.ExecuteScalar
        End Using
    End Function
End Module
