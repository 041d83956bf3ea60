Imports System.Data.Common

''' <summary>La base de datos del programa probado (MDI y pCadenaConexion son los del programa que enlaza este archivo).</summary>
Public Module Datos
    ' La conexión OleDb del programa (el sustituto de Access que lleva dentro).
    Public Function Conexion(ByVal cadena As String) As DbConnection
        Return CType(Activator.CreateInstance(GetType(MDI).Assembly.GetType("System.Data.OleDb.OleDbConnection"), cadena), DbConnection)
    End Function

    Public Function Consulta(ByVal sql As String, Optional ByVal cadena As String = Nothing) As Object
        Using cn As DbConnection = Conexion(If(cadena, pCadenaConexion))
            cn.Open()
            Dim cmd As DbCommand = cn.CreateCommand
            cmd.CommandText = sql
            Return cmd.ExecuteScalar
        End Using
    End Function
End Module
