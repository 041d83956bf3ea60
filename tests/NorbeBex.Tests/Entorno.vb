Imports System.Data.Common
Imports System.IO

''' <summary>Una carpeta nueva de trabajo con Setup_NorbeBex.xml apuntando a ella: la base de datos se crea ahí.</summary>
Module Entorno
    Function NuevaInstalacion() As String
        ' Sin las ventanas que dejó abiertas una prueba que falló a medias, ni sus preguntas al cerrar: otra que cierra las
        ' suyas (Anular cierra los TPV) las haría, y nadie las contestaría.
        For Each f In Application.OpenForms.Cast(Of Form).ToList : f.Dispose() : Next
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "norbebex_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta)
        Directory.SetCurrentDirectory(carpeta)
        TeclasEnEsperaConDoEvents()   ' como el arranque del programa (My.MyApplication)
        File.WriteAllText(carpeta & "Setup_NorbeBex.xml", "<configuracion><ruta>" & carpeta & "</ruta><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        If Not CargarSetUpPuestoXml() Then Throw New Exception("CargarSetUpPuestoXml")
        Return carpeta
    End Function

    ''' <summary>
    ''' Una instalación nueva con este PC dado de alta como lo deja el primer arranque (confi_horizontal 1, caja 1)
    ''' y la configuración cargada por el programa, con el operario 1 (ADMINISTRADOR).
    ''' </summary>
    Function Puesto() As String
        Dim carpeta As String = NuevaInstalacion()
        Consulta("UPDATE confi_horizontal SET nombrePC='" & SystemInformation.ComputerName & "', registro='123' WHERE id_maquina=1")
        pConfiguracion = New ClaseSetup
        pConfiguracion.CodigoOperario = 1
        Return carpeta
    End Function

    ''' <summary>Una factura de una línea al cliente genérico, guardada y cobrada como lo hace FrmEntregasAcuenta.</summary>
    Function Factura(ByVal importe As String, Optional ByVal cobrado As String = "", Optional ByVal forma As String = "EFEC", Optional ByVal cuenta As Long = 1, Optional ByVal tipo As String = "F") As ClaseDocumento
        Dim doc As New ClaseDocumento(tipo) With {.ModoManual = True, .CodigoDeLaCuenta = cuenta, .Id_Operario = 1}
        doc.GuardarNuevoDocumento()
        doc.InsertLineaDocumento("0", "CONSULTA", "", 1, importe)
        doc.SalvarDocumento()
        If cobrado <> "" Then doc.NuevoMovimiento(cobrado, forma, "", Now.ToString, 1, 1, 0)
        Return doc
    End Function

    ''' <summary>La base de MyConsulta que señala SetupMyConsulta.xml en la carpeta, con la cita 5 sin documento.</summary>
    Sub BaseMyConsulta(ByVal carpeta As String)
        File.WriteAllText(carpeta & "SetupMyConsulta.xml", "<configuracion><ruta>" & carpeta & "</ruta><C_UsuarioPorDefectoPrograma>1</C_UsuarioPorDefectoPrograma></configuracion>")
        File.WriteAllBytes(carpeta & "MyConsulta.accdb", {})
        For Each orden In {"CREATE TABLE agenda_citacion (IDcita LONG, Id_Documento LONG)", "CREATE TABLE medidas (id_Medida COUNTER PRIMARY KEY, cp TEXT, fecha DATETIME, medida DOUBLE, id_documento LONG)", "INSERT INTO agenda_citacion VALUES (5, 0)"}
            Consulta(orden, "Data Source=" & carpeta & "MyConsulta.accdb")
        Next
    End Sub
End Module
