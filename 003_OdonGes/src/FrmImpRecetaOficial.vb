' Prepares the official prescription hand-off to the external RecetatorUSB program. On Load the
' form copies the caller's medication grid (DGVmedicamentos) into its own grid and fills the
' patient fields from pPaciente. On Shown it looks up the RecetatorUSB folder and the receipt
' printer in per-PC configuration, and searches the drives for the folder if none is set. Printing
' writes traspaso_recetator.xml into that folder, logs each prescribed medication to the database,
' launches recetatorUSB.exe and closes the form. Load saves the MDI background colour in
' RecordarColor and FormClosed restores it, so those two handlers must stay paired.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Threading
Imports System.Data.OleDb

Public Class FrmImpRecetaOficial

    ''' <summary>
    ''' Both must be set by the caller before the form loads. Load reads DGVmedicamentos by the same
    ''' twelve column names it adds to DGV. cp is stored as the cp value of every row inserted into
    ''' medicamentos_recetados.
    ''' </summary>
    Public DGVmedicamentos As DataGridView, cp As String

    ''' <summary>
    ''' Empty until Shown sets it. Afterwards it holds either a folder path ending in a backslash or
    ''' the literal CANCELAR, which BtnImprimir_Click treats as not found.
    ''' </summary>
    Private rutaRecetatorUSB As String = ""
    ''' <summary>
    ''' Printer name from per-PC configuration, written into the XML for the external program.
    ''' </summary>
    Private ImpresoraRO As String = ""

    Private Sub FrmImpRecetaOficial_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        CambiarColorFondoMDI(RecordarColor)
    End Sub

    Private Sub FrmImpRecetaOficial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fila As DataGridViewRow
        Dim indice As Integer
        ' RecordarColor is saved before the MDI is recoloured so that FormClosed can undo the
        ' change.
        RecordarColor = MDI.BackColor
        CambiarColorFondoMDI(Me.BackColor)
        Me.Location = New Point(0, 0)
        ' Fills the MDI client area beside PanLeft, leaving an 8-pixel margin.
        Me.Width = MDI.ClientRectangle.Width - MDI.PanLeft.Width - 8
        Me.Height = MDI.ClientRectangle.Height - 8

        DGV.Columns.Add("medicamento", "Medicamento")
        DGV.Columns.Add("numEnvases", "Nº envases")
        DGV.Columns.Add("duraciontratamiento", "Duración Tratamiento")
        DGV.Columns.Add("psologia", "Psología")
        DGV.Columns.Add("unidades", "Unidades")
        DGV.Columns.Add("pauta", "Pauta")
        DGV.Columns.Add("fechaprescripcion", "Fecha prescripción")
        DGV.Columns.Add("numerodeordendedispensacion", "Orden dispensación")
        DGV.Columns.Add("fechaprevistadispensacion", "Fecha prevista dispensación")
        DGV.Columns.Add("informacionalfarmaceutico", "Informacion al farmaceutico")
        DGV.Columns.Add("instruccionesPaciente", "Instrucciones al paciente")
        DGV.Columns.Add("diagnostico", "Diagnóstico")

        ' Copies each row cell by cell by column name, so a source grid lacking any of these
        ' column names throws here.
        For Each fila In DGVmedicamentos.Rows
            DGV.Rows.Add()
            indice = Me.DGV.Rows.Count - 1
            DGV.Rows(indice).Cells("medicamento").Value = fila.Cells("medicamento").Value
            DGV.Rows(indice).Cells("numEnvases").Value = fila.Cells("numEnvases").Value
            DGV.Rows(indice).Cells("duraciontratamiento").Value = fila.Cells("duraciontratamiento").Value
            DGV.Rows(indice).Cells("psologia").Value = fila.Cells("psologia").Value
            DGV.Rows(indice).Cells("unidades").Value = fila.Cells("unidades").Value
            DGV.Rows(indice).Cells("pauta").Value = fila.Cells("pauta").Value
            DGV.Rows(indice).Cells("fechaprescripcion").Value = fila.Cells("fechaprescripcion").Value
            DGV.Rows(indice).Cells("numerodeordendedispensacion").Value = fila.Cells("numerodeordendedispensacion").Value
            DGV.Rows(indice).Cells("fechaprevistadispensacion").Value = fila.Cells("fechaprevistadispensacion").Value
            DGV.Rows(indice).Cells("informacionalfarmaceutico").Value = fila.Cells("informacionalfarmaceutico").Value
            DGV.Rows(indice).Cells("instruccionesPaciente").Value = fila.Cells("instruccionesPaciente").Value
            DGV.Rows(indice).Cells("diagnostico").Value = fila.Cells("diagnostico").Value


        Next

        For Each fila In DGV.Rows
            fila.Height = 40
        Next


        DGV.Columns("medicamento").Width = 200

        TexNombre.Text = pPaciente.Nombre
        TexNIF.Text = pPaciente.DNI
        TexNacimiento.Text = pPaciente.AñoNacimiento


    End Sub

    Private Sub BtnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImprimir.Click
        ' Both checks run before anything is written, so a missing NIF or the CANCELAR value
        ' leaves no file and no database rows.
        If TexNIF.Text.Trim = "" Then
            MsgBox("Falta el DNI del paciente")
            Return
        End If
        If rutaRecetatorUSB = "CANCELAR" Then
            MsgBox("No se ha encontrado RecetatorUSB. No se puede imprimir las recetas.", MsgBoxStyle.Critical)
            Return
        End If

        ' Centres the printing label, and DoEvents lets it paint before the blocking file,
        ' database and process work below.
        LabImprimiendo.Top = (Me.ClientRectangle.Height / 2)
        LabImprimiendo.Left = (Me.ClientRectangle.Width - LabImprimiendo.Width) / 2
        LabImprimiendo.Visible = True
        LabImprimiendo.BringToFront()
        Application.DoEvents()

        Dim archivo As StreamWriter
        Try
            ' Opening a StreamWriter on a path creates or overwrites the file, so each print
            ' replaces the previous hand-off. If the folder is unavailable, the error and the path
            ' are shown and nothing is written.
            archivo = New StreamWriter(rutaRecetatorUSB & "traspaso_recetator.xml")
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & rutaRecetatorUSB, MsgBoxStyle.Critical)
            Exit Sub
        End Try


        archivo.WriteLine("<?xml version=""1.0""?>")
        archivo.WriteLine("<documento>")

        '---- Datos personales ----
        archivo.WriteLine("<paciente>")
        archivo.WriteLine("<nombrepaciente>" & EscaparXml(TexNombre.Text) & "</nombrepaciente>")
        archivo.WriteLine("<nacimiento>" & EscaparXml(TexNacimiento.Text) & "</nacimiento>")
        archivo.WriteLine("<nifpaciente>" & EscaparXml(TexNIF.Text) & "</nifpaciente>")
        archivo.WriteLine("</paciente>")
        archivo.WriteLine("<nombreimpresorarecetas>" & EscaparXml(ImpresoraRO) & "</nombreimpresorarecetas>")


        '---- Medicamentos ----
        Dim fila As DataGridViewRow

        For Each fila In DGV.Rows

            ' Concatenating with "" turns a Nothing cell into empty text, so rows without a
            ' medication name are skipped here and again in the database loop.
            If "" & fila.Cells("medicamento").Value <> "" Then

                archivo.WriteLine("<medicamento>")
                archivo.WriteLine("<nombremedicamento>" & EscaparXml(fila.Cells("medicamento").Value) & "</nombremedicamento>")
                archivo.WriteLine("<numeroenvases>" & EscaparXml(fila.Cells("numEnvases").Value) & "</numeroenvases>")
                archivo.WriteLine("<duraciontratamiento>" & EscaparXml(fila.Cells("duraciontratamiento").Value) & "</duraciontratamiento>")
                archivo.WriteLine("<psologia>" & EscaparXml(fila.Cells("psologia").Value) & "</psologia>")
                archivo.WriteLine("<unidades>" & EscaparXml(fila.Cells("unidades").Value) & "</unidades>")
                archivo.WriteLine("<pauta>" & EscaparXml(fila.Cells("pauta").Value) & "</pauta>")
                archivo.WriteLine("<fechaprescripcion>" & EscaparXml(fila.Cells("fechaprescripcion").Value) & "</fechaprescripcion>")
                archivo.WriteLine("<numerodeordendedispensacion>" & EscaparXml(fila.Cells("numerodeordendedispensacion").Value) & "</numerodeordendedispensacion>")
                archivo.WriteLine("<fechaprevistadispensacion>" & EscaparXml(fila.Cells("fechaprevistadispensacion").Value) & "</fechaprevistadispensacion>")
                archivo.WriteLine("<informacionalfarmaceutico>" & EscaparXml(fila.Cells("informacionalfarmaceutico").Value) & "</informacionalfarmaceutico>")
                ' The tag name differs from the grid column name instruccionesPaciente, so
                ' renaming one does not rename the other.
                archivo.WriteLine("<instruccionesalpaciente>" & EscaparXml(fila.Cells("instruccionesPaciente").Value) & "</instruccionesalpaciente>")
                archivo.WriteLine("<diagnostico>" & EscaparXml(fila.Cells("diagnostico").Value) & "</diagnostico>")
                archivo.WriteLine("</medicamento>")
            End If

        Next

        archivo.WriteLine("</documento>")
        ' Closing flushes the file before recetatorUSB.exe is started below, so the program gets
        ' the complete document.
        archivo.Close()

        Dim sql As String
        ' Database rows are written before the program is launched, so they are recorded even if
        ' the launch fails.
        For Each fila In DGV.Rows

            If "" & fila.Cells("medicamento").Value <> "" Then
                ' OleDb parameters are positional, so the three AddWithValue calls must keep the
                ' order cp, fecha, medicamento. The date is stored as today's short date string.
                sql = "INSERT INTO medicamentos_recetados (cp,fecha,medicamento) VALUES (?,?,?)"
                Dim CMDINSERT As OleDbCommand = New OleDbCommand(sql, pConexion)
                CMDINSERT.Parameters.AddWithValue("?", cp)
                CMDINSERT.Parameters.AddWithValue("?", Now.ToShortDateString)
                CMDINSERT.Parameters.AddWithValue("?", fila.Cells("medicamento").Value.ToString)
                CMDINSERT.ExecuteNonQuery()
            End If

        Next

        Try
            System.Diagnostics.Process.Start(rutaRecetatorUSB & "recetatorUSB.exe")
            ' Waits two seconds after starting the program before the form closes.
            Threading.Thread.Sleep(2000)

        Catch ex As Exception
            MsgBox(ex.Message & ": recetatorUSB.exe")
        End Try

        ' Runs whether or not the launch succeeded, and closing also restores the MDI colour.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Example: A&amp;B &lt;x&gt; becomes A&amp;amp;B &amp;lt;x&amp;gt;, and quotes and apostrophes
    ''' are escaped as well. Nothing becomes empty text because of the "" concatenation.
    ''' </summary>
    Private Function EscaparXml(ByVal valor As Object) As String
        Return System.Security.SecurityElement.Escape("" & valor)
    End Function

    ''' <summary>
    ''' Closing fires FormClosed, which restores the MDI colour.
    ''' </summary>
    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub FrmImpRecetaOficial_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Redrawn at (8,8) on every repaint, because painted text is not kept between repaints.
        e.Graphics.DrawString("Impresión de Recetas Oficiales (RO)", New Font(Me.Font.Name, 18, FontStyle.Bold), Brushes.White, New Point(8, 8))
    End Sub

    Private Sub BtnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCerrar.Click
        Me.Close()
    End Sub

    Private Sub FrmImpRecetaOficial_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        LabRutaRecetator.Text = "RUTA A RECETATOR: "
        LabImpresoraRecetator.Text = "IMPRESORA RECETATOR: "

        ' Configuration keys end with this PC's name in upper case, so each workstation keeps its
        ' own path and printer; for a PC named ab the key is RUTA EJECUTABLE RECETATOR AB. A
        ' trailing backslash is added so file names can be appended directly, e.g. D:\Rec becomes
        ' D:\Rec\.
        rutaRecetatorUSB = pConfiguracion.VerticalClave("RUTA EJECUTABLE RECETATOR " & pConfiguracion.Horizontal("NOMBREPC").ToString.ToUpper, "")
        If Len(rutaRecetatorUSB) > 0 Then
            If Mid(rutaRecetatorUSB, Len(rutaRecetatorUSB), 1) <> "\" Then
                rutaRecetatorUSB = rutaRecetatorUSB & "\"
            End If
        End If

        Try
            ' If the lookup throws, the default printer (where a new PrinterSettings starts) is
            ' saved under the same per-PC key and used instead.
            ImpresoraRO = pConfiguracion.VerticalClave("IMPRESORA RECETA OFICIAL " & pConfiguracion.Horizontal("NOMBREPC").ToString.ToUpper, "")
        Catch ex As Exception

            Dim objPrinters As New PrinterSettings()
            pConfiguracion.VerticalSet("IMPRESORA RECETA OFICIAL " & pConfiguracion.Horizontal("NOMBREPC").ToString.ToUpper) = objPrinters.PrinterName
            MsgBox("Se ha establecido como impresora de recetas " & objPrinters.PrinterName, MsgBoxStyle.Information)
            ImpresoraRO = objPrinters.PrinterName
        End Try


        LabImpresoraRecetator.Text &= ImpresoraRO

        If rutaRecetatorUSB = "" Then
            'Buscar en USB
A:
            ' Checks each drive root, such as E:\, for RecetatorUSB\RecetatorUSB.exe, and the
            ' first match wins.
            For i As Integer = 0 To My.Computer.FileSystem.Drives.Count - 1
                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.Drives(i).Name & "RecetatorUSB\RecetatorUSB.exe") Then
                    rutaRecetatorUSB = My.Computer.FileSystem.Drives(i).Name & "RecetatorUSB\"
                    Exit For
                End If
            Next
            ' On the first miss the user is asked to insert the drive, the value becomes CANCELAR
            ' and the scan repeats. On that second pass a hit overwrites CANCELAR with the found
            ' path. A second miss leaves CANCELAR, so this test fails and control falls to the
            ' check below, giving exactly one retry.
            If rutaRecetatorUSB = "" Then
                MsgBox("No se ha encontrado RecetatorUSB. Si aún no ha conectado el Pendrive USB conéctelo ahora y pulse aceptar", MsgBoxStyle.Information)
                rutaRecetatorUSB = "CANCELAR"
                GoTo A
            End If

            ' Leaves without adding the path to the label; BtnImprimir_Click later refuses to
            ' print while this value stands.
            If rutaRecetatorUSB = "CANCELAR" Then
                MsgBox("No se ha encontrado RecetatorUSB. No se puede imprimir las recetas.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If


        LabRutaRecetator.Text &= rutaRecetatorUSB



    End Sub
End Class
