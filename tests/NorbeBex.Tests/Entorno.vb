Imports System.Data.Common
Imports System.IO

''' <summary>Una carpeta nueva de trabajo con Setup_NorbeBex.xml apuntando a ella: la base de datos se crea ahí.</summary>
Module Entorno
    Function NuevaInstalacion() As String
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "norbebex_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta)
        Directory.SetCurrentDirectory(carpeta)
        File.WriteAllText(carpeta & "Setup_NorbeBex.xml", "<configuracion><ruta>" & carpeta & "</ruta><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        If Not CargarSetUpPuestoXml() Then Throw New Exception("CargarSetUpPuestoXml")
        Return carpeta
    End Function

    ' La conexión OleDb del programa (el sustituto de Access que lleva dentro).
    Function Conexion(ByVal cadena As String) As DbConnection
        Return CType(Activator.CreateInstance(GetType(ModuleBas).Assembly.GetType("System.Data.OleDb.OleDbConnection"), cadena), DbConnection)
    End Function

    Function Consulta(ByVal sql As String) As Object
        Using cn As DbConnection = Conexion(pCadenaConexion)
            cn.Open()
            Dim cmd As DbCommand = cn.CreateCommand
            cmd.CommandText = sql
            Return cmd.ExecuteScalar
        End Using
    End Function
End Module
