' Stand-in for Compactador2010.exe, the tool that compacts NorbeBex's Access database, which cannot be had
' here. NorbeBex starts it from its own folder with no arguments and ends at once (MDI.Paneles.vb
' MenCompactarLaBaseDeDatos and BtnPanic, FrmBorradoBD closing). It finds the database as NorbeBex does
' (ModuleBas.CargarSetUpPuestoXml): the folder <configuracion><ruta> of Setup_NorbeBex.xml in the current
' folder, else its own folder; the file NorbeBex.accdb. The Access engine's stand-in (stubs/OleDb, compiled in
' here too) keeps that file in SQLite, so compacting it is VACUUM.
Imports System.Data.OleDb
Imports System.IO

Module Compactador

    Function Main() As Integer
        Dim ruta As String = My.Application.Info.DirectoryPath & "\"
        If File.Exists("Setup_NorbeBex.xml") Then
            Dim xml As New Xml.XmlDocument
            xml.Load("Setup_NorbeBex.xml")
            ruta = xml.SelectSingleNode("configuracion/ruta").InnerText
        End If
        Dim archivo As String = ruta & "NorbeBex.accdb"
        Try
            Using cn As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & archivo & ";Persist Security Info=False;")
                cn.Open()
                Using cm As New OleDbCommand("VACUUM", cn)
                    cm.ExecuteNonQuery()
                End Using
            End Using
            Console.WriteLine("Base de datos compactada: " & archivo)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("No se ha podido compactar " & archivo & ": " & ex.Message)
            Return 1
        End Try
    End Function

End Module
