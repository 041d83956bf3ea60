' Tests for the odontogram form FrmOdon, each following the same pattern: reset the data with
' Preparar, create a patient, open the form with Odontograma, act through simulated button presses
' and mouse events, then check the grid and the rows in O_Tratamientos or in the BrinoLix
' database. A treatment is entered by choosing a group and a subgroup, clicking a tooth, clicking
' zones in the enlarged image, and accepting. Any dialog a step shows must be answered with
' Dialogos.Contestar before that step runs. Tests that use BrinoLix link the patient to a cuentas
' row first.
Imports Xunit

''' <summary>El odontograma (FrmOdon): las piezas desde O_Coordenadas, tratamientos por zona, raíz y pieza, y su facturación.</summary>
Public Class OdontogramaTests
    ''' <summary>
    ''' The patient number goes into the shared pPaciente before the form is created and shown.
    ''' Doctor 1 matches the c_medico=1 used in the rows the tests insert. Esperar lets loading
    ''' finish before callers look up controls.
    ''' </summary>
    Friend Shared Function Odontograma(ByVal cp As Long) As FrmOdon
        pPaciente.CP = cp
        Dim f As New FrmOdon With {.c_medico = 1, .Medico = "Doctor Uno"}
        f.Show() : f.Location = Point.Empty
        Esperar()
        Return f
    End Function

    ' El grupo y el tratamiento elegidos arriba, como con el ratón.
    Private Shared Sub Elegir(ByVal f As FrmOdon, ByVal grupo As String, ByVal subgrupo As String)
        ' Subgroup buttons are named after their code, so Elegir(f, "CO", "CO01") presses GrupoCO
        ' and then SubGrupoCO01, group first, as a user would.
        Pulsar(Ctl(Of Button)(f, "Grupo" & grupo))
        Pulsar(Ctl(Of Button)(f, "SubGrupo" & subgrupo))
    End Sub

    ' Un clic en una zona de la pieza ampliada: el punto queda pintado con el color de la fase.
    Private Shared Sub ZonaRellena(ByVal f As FrmOdon, ByVal pieza As Integer, ByVal superior As Boolean)
        ' A MouseDown at 20,20 on the small tooth picture opens the enlarged tooth panel, which
        ' the next assertion checks.
        Raton(Ctl(Of PictureBox)(f, "picDiente" & pieza), "MouseDown", 20, 20)
        Dim ampliada = Ctl(Of PictureBox)(f, "PicD3X")
        Assert.True(Ctl(Of Panel)(f, "PanDiente3X").Visible)
        ' Upper teeth are drawn mirrored, so the same zone is measured from the bottom. For
        ' example, a 200-pixel-high image gives y = 200 - 1 - 20 = 179.
        Dim y As Integer = If(superior, ampliada.Height - 1 - 20, 20)   ' área 1 (vestibular), reflejada en las superiores
        ' The point must be white before the click, so the later NotEqual proves the click itself
        ' painted it.
        Assert.Equal(Color.White.ToArgb, CType(ampliada.Image, Bitmap).GetPixel(83, y).ToArgb)
        Raton(ampliada, "MouseDown", 83, y)
        Assert.NotEqual(Color.White.ToArgb, CType(ampliada.Image, Bitmap).GetPixel(83, y).ToArgb)
        Ctl(Of Button)(f, "BtnAceptarPic3X").PerformClick()
    End Sub

    <Fact>
    Sub PiezasDesdeCoordenadasYCariesEnUnaSuperiorYUnaInferior()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Using f = Odontograma(cp)
            Dim boca = Ctl(Of PictureBox)(f, "PicO")
            ' The 32 tooth pictures are placed from O_Coordenadas; two known positions check the
            ' layout.
            Assert.Equal(32, boca.Controls.Count)
            Assert.Equal(New Point(480, 40), boca.Controls("picDiente11").Location)
            Assert.Equal(New Point(822, 232), boca.Controls("picDiente36").Location)
            Elegir(f, "CO", "CO01")                      ' caries, por zonas
            ZonaRellena(f, 16, True)
            ZonaRellena(f, 36, False)
            Dim lista = Ctl(Of DataGridView)(f, "DGV")
            ' Sorting makes the check independent of the grid's row order.
            Assert.Equal({"16", "36"}, lista.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("pieza").Value)).OrderBy(Function(s) s).ToArray)
        End Using
        Assert.Equal(2, CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos WHERE cp=" & cp & " AND codigo='CO01' AND fase=1 AND superficies<>''")))
    End Sub

    ' Una caries de la fase 1 en el 36 y, en la fase 2, dos zonas de esa pieza: las dos quedan en la fila de la fase 2.
    <Fact>
    Sub DosZonasEnLaFase2DeUnaCariesDeLaFase1()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        ' An existing phase 1 caries on tooth 36 with zone 01 already stored.
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 1, 36, #1/10/2030#, '01;', 'CO01')")
        Using f = Odontograma(cp)
            ' The phase is switched before choosing the treatment, so the new zones belong to
            ' phase 2.
            Pulsar(Ctl(Of Button)(f, "BtnFase2"))
            Elegir(f, "CO", "CO01")
            Raton(Ctl(Of PictureBox)(f, "picDiente36"), "MouseDown", 20, 20)
            ' No answers are queued; the later Assert.Empty expects that picking and accepting the
            ' zones shows no dialog.
            Dialogos.Contestar()
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 83, 20)     ' área 1
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 145, 77)    ' área 2
            Ctl(Of Button)(f, "BtnAceptarPic3X").PerformClick()
            Assert.Empty(Dialogos.Vistos)
        End Using
        ' Zones are stored as two-digit numbers, each followed by a semicolon: areas 1 and 2 give
        ' "01;02;". There must be a single phase 2 row.
        Assert.Equal("01;02;", CStr(Consulta("SELECT superficies FROM O_Tratamientos WHERE cp=" & cp & " AND fase=2")))
    End Sub

    ' Caries y empaste nuevos en el 36 aceptados juntos; otra zona de la caries después se guarda en su misma fila.
    <Fact>
    Sub DosTratamientosNuevosAceptadosJuntos()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Using f = Odontograma(cp)
            Elegir(f, "CO", "CO01")
            Raton(Ctl(Of PictureBox)(f, "picDiente36"), "MouseDown", 20, 20)
            ' Caries and filling are picked in the same enlarged view and accepted with one click.
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 83, 20)     ' área 1
            Elegir(f, "CO", "CO02")
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 145, 77)    ' área 2
            Ctl(Of Button)(f, "BtnAceptarPic3X").PerformClick()
            ' A second pass adds area 3 to the caries, which must merge into the existing CO01
            ' row: one row with "01;03;".
            Elegir(f, "CO", "CO01")
            Raton(Ctl(Of PictureBox)(f, "picDiente36"), "MouseDown", 20, 20)
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 83, 130)    ' área 3
            Ctl(Of Button)(f, "BtnAceptarPic3X").PerformClick()
        End Using
        Assert.Equal(1, CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos WHERE cp=" & cp & " AND codigo='CO01'")))
        Assert.Equal("01;03;", CStr(Consulta("SELECT superficies FROM O_Tratamientos WHERE cp=" & cp & " AND codigo='CO01'")))
    End Sub

    ' Una zona más en la caries y el empaste sin zonas, aceptados juntos: el aviso, y nada guardado.
    <Fact>
    Sub ZonaSinSuperficiesNoDejaNadaGuardado()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 1, 36, #1/10/2030#, '01;', 'CO01')")
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 1, 36, #1/10/2030#, '02;', 'CO02')")
        Using f = Odontograma(cp)
            Elegir(f, "CO", "CO01")
            Raton(Ctl(Of PictureBox)(f, "picDiente36"), "MouseDown", 20, 20)
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 83, 130)    ' área 3 de la caries
            Elegir(f, "CO", "CO02")
            ' The filling already had area 2, so this click removes it, leaving the filling with
            ' no zones. That triggers the single warning answered with OK, and nothing from this
            ' acceptance is stored.
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 145, 77)    ' área 2 del empaste, quitada
            Dialogos.Contestar(Resultado(DialogResult.OK))
            Ctl(Of Button)(f, "BtnAceptarPic3X").PerformClick()
            Assert.Single(Dialogos.Vistos)
        End Using
        Assert.Equal("01;", CStr(Consulta("SELECT superficies FROM O_Tratamientos WHERE cp=" & cp & " AND codigo='CO01'")))
    End Sub

    ' Los demás ámbitos: una corona en una pieza, una endodoncia de una raíz, una prótesis de boca y un raspado por cuadrante.
    <Fact>
    Sub PiezaRaizBocaYCuadrante()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Using f = Odontograma(cp)
            ' Each subgroup has a different scope: single tooth, root, whole mouth and quadrant.
            Elegir(f, "PR", "PR01")                      ' PIEZA
            Raton(Ctl(Of PictureBox)(f, "picDiente21"), "MouseDown", 20, 20)
            Elegir(f, "EN", "EN01")                      ' 1 RAIZ
            Raton(Ctl(Of PictureBox)(f, "picDiente11"), "MouseDown", 20, 20)
            ' A whole-mouth treatment is recorded as soon as it is chosen, with no tooth click,
            ' and is stored with pieza=0.
            Elegir(f, "PR", "PR03")                      ' BOCA: se anota al elegirlo
            Elegir(f, "PE", "PE02")                      ' CUAD
            Assert.True(Ctl(Of Panel)(f, "PanCuad").Visible)
            ' Quadrant 3 stands for teeth 31 to 38, so one quadrant yields eight rows.
            Ctl(Of CheckBox)(f, "CheCuad3").Checked = True
            Ctl(Of Button)(f, "BtnAceptarCuad").PerformClick()
            ' 1 crown + 1 root + 1 mouth + 8 quadrant rows = 11.
            Assert.Equal(11, Ctl(Of DataGridView)(f, "DGV").Rows.Count)
        End Using
        Dim filas = Function(condicion As String) CInt(Consulta("SELECT COUNT(*) FROM O_Tratamientos WHERE cp=" & cp & " AND " & condicion))
        Assert.Equal(1, filas("codigo='PR01' AND pieza=21"))
        Assert.Equal(1, filas("codigo='EN01' AND pieza=11 AND superficies='6;'"))
        Assert.Equal(1, filas("codigo='PR03' AND pieza=0"))
        Assert.Equal(8, filas("codigo='PE02' AND pieza BETWEEN 31 AND 38"))
    End Sub

    ' Una amputación radicular (por zonas, con su imagen) en la raíz mesial del 36.
    <Fact>
    Sub TratamientoDeRaizEnUnaRaiz()
        Preparar()
        ' A zone-scope root subgroup with an image file, so the amputation goes through the zone
        ' and image path.
        Consulta("INSERT INTO O_Tratamientos_SubGrupos (C_SubGrupo, C_Grupo, SubGrupo, ambito, importe, pc, c_imagen) VALUES ('EN09', 'EN', 'AMPUTACION RADICULAR', 'ZONA', 90, 20, 'amputacion.png')")
        Dim cp = NuevoPaciente("PEREZ ANA")
        ' The error log is deleted first, so its absence afterwards shows the image was drawn
        ' without a logged error.
        Dim errores = IO.Path.Combine(Application.StartupPath, "Errores_OdonGes.txt")
        If IO.File.Exists(errores) Then IO.File.Delete(errores)
        Using f = Odontograma(cp)
            Elegir(f, "EN", "EN09")
            Raton(Ctl(Of PictureBox)(f, "picDiente36"), "MouseDown", 20, 20)
            ' Point 40,200 falls in area 7, stored as "07;".
            Raton(Ctl(Of PictureBox)(f, "PicD3X"), "MouseDown", 40, 200)   ' área 7, raíz mesial de un molar inferior
            Ctl(Of Button)(f, "BtnAceptarPic3X").PerformClick()
        End Using
        Assert.Equal("07;", CStr(Consulta("SELECT superficies FROM O_Tratamientos WHERE cp=" & cp & " AND codigo='EN09' AND pieza=36")))
        Assert.False(IO.File.Exists(errores), "la imagen de la amputación se dibujó")
    End Sub

    ' Presupuesto (fase 2) y factura (fase 4) escritos en la base de datos de BrinoLix; lo facturado queda marcado.
    <Fact>
    Sub PresupuestoYFacturaEnBrinoLix()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        ' The BrinoLix customer account is linked to the patient through nif and ID_cuenta;
        ' documents are written against that account.
        Consulta("INSERT INTO cuentas (tipo, nombre1, nif, cp) VALUES ('C', 'PEREZ ANA', '12345678Z', " & cp & ")", pCadenaConexionBrinoLix)
        Dim cuenta = CLng(Consulta("SELECT MAX(id_cuenta) FROM cuentas", pCadenaConexionBrinoLix))
        Consulta("UPDATE paciente SET nif='12345678Z', ID_cuenta=" & cuenta & " WHERE cp=" & cp)
        ' The phase 2 row goes to the budget and the phase 4 row to the invoice.
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 2, 11, #1/10/2030#, '', 'PR01')")
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 4, 21, #1/10/2030#, '', 'CO04')")
        ' The handler presses BtnFacturar on the window it receives. The press is posted with
        ' BeginInvoke so it runs after the handler returns.
        Dim facturar = Recordar(Sub(f) f.BeginInvoke(Sub() Ctl(Of Button)(f, "BtnFacturar").PerformClick()))
        Using f = Odontograma(cp)
            ' Answers are consumed in the order the windows appear; No declines opening the
            ' document in BrinoLix.
            Dialogos.Contestar(facturar, Resultado(DialogResult.No))               ' ¿ver el documento en BrinoLix?
            Ctl(Of Button)(f, "BtnPresupuestar").PerformClick()
            Dialogos.Contestar(facturar, Resultado(DialogResult.Yes), Resultado(DialogResult.No))
            Ctl(Of Button)(f, "BtnFacturar").PerformClick()
            ' Releases any modal windows still waiting, so the form can be disposed.
            LiberarModales()
        End Using
        Dim presupuesto = CLng(Consulta("SELECT Id_documento FROM documentos WHERE TipoD='P' AND id_cuenta=" & cuenta, pCadenaConexionBrinoLix))
        Dim factura = CLng(Consulta("SELECT Id_documento FROM documentos WHERE TipoD='F' AND id_cuenta=" & cuenta, pCadenaConexionBrinoLix))
        Assert.Equal("PR01", CStr(Consulta("SELECT CodArticulo FROM DOCUMENTOS_LINEAS WHERE Id_Documento=" & presupuesto, pCadenaConexionBrinoLix)))
        Assert.Equal("CO04", CStr(Consulta("SELECT CodArticulo FROM DOCUMENTOS_LINEAS WHERE Id_Documento=" & factura, pCadenaConexionBrinoLix)))
        Assert.Equal(60.0, CDbl(Consulta("SELECT Importe FROM documentos WHERE Id_documento=" & factura, pCadenaConexionBrinoLix)))
        ' Only the invoiced treatment takes the document id; the budgeted one keeps 0.
        Assert.Equal(factura, CLng(Consulta("SELECT id_documento FROM O_Tratamientos WHERE codigo='CO04'")))
        Assert.Equal(0L, CLng(Consulta("SELECT id_documento FROM O_Tratamientos WHERE codigo='PR01'")))
    End Sub

    ' Un tratamiento elegido en la lista del odontograma se borra tras confirmarlo.
    <Fact>
    Sub TratamientoBorradoDeLaLista()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 1, 11, #1/10/2030#, '', 'PR01')")
        Consulta("INSERT INTO O_Tratamientos (cp, c_medico, id_documento, fase, pieza, fecha, superficies, codigo) VALUES (" & cp & ", 1, 0, 1, 21, #1/10/2030#, '', 'CO04')")
        Using f = Odontograma(cp)
            Dim lista = Ctl(Of DataGridView)(f, "DGV")
            ' Clearing the selection first leaves only the CO04 row selected, so the confirmed
            ' delete removes just that one.
            lista.ClearSelection()
            lista.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("codigo").Value) = "CO04").Selected = True
            Dialogos.Contestar(Resultado(DialogResult.Yes))
            Ctl(Of Button)(f, "BtnBorrar").PerformClick()
            Assert.Equal(1, lista.Rows.Count)
        End Using
        Assert.Equal("PR01", CStr(Consulta("SELECT codigo FROM O_Tratamientos WHERE cp=" & cp)))
    End Sub

    ' Explotación abre NorbeBex (el de 001, junto al programa) con el paciente: /comando=5 /codoper /cp.
    <Fact>
    Sub ExplotacionArrancaNorbeBexConElPaciente()
        Preparar()
        Dim cp = NuevoPaciente("PEREZ ANA")
        Using f = Odontograma(cp)
            Ctl(Of Button)(f, "BtnExplotacion").PerformClick()
        End Using
        Dim orden As String = ""
        ' Polls up to 20 times, 250 ms apart (about five seconds), for the launched process.
        For intento = 1 To 20
            ' Every numeric folder under /proc is a running process; its cmdline holds the
            ' arguments separated by NUL characters, turned into spaces here.
            For Each p In IO.Directory.GetDirectories("/proc").Where(Function(d) IsNumeric(IO.Path.GetFileName(d)))
                Try
                    Dim linea = IO.File.ReadAllText(p & "/cmdline").Replace(vbNullChar, " ")
                    ' The process must come from the program folder and carry /comando=5. It is
                    ' killed once found so it does not outlive the test.
                    If linea.Contains(Application.StartupPath) AndAlso linea.Contains("NorbeBex.exe /comando=5") Then orden = linea : Process.GetProcessById(CInt(IO.Path.GetFileName(p))).Kill()
                Catch
                End Try
            Next
            If orden <> "" Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.Contains("NorbeBex.exe /comando=5 /codoper=1 /cp=" & cp, orden)
    End Sub
End Class
