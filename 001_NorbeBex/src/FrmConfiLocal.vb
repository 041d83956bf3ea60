''' <summary>
''' Holds a settings form for the database folder and the default operator. Load reads the
''' workstation setup through CargarSetUpPuestoXml and fills the operator combo from the operarios
''' table as "nombre (id)" items. Shown then displays pRutaBD and preselects the item for
''' pC_UsuarioPorDefectoPrograma. Filling these fields raises the change handlers, so Shown clears
''' the change flag and disables Save afterwards. Save checks the folder, stores both values in the
''' globals, persists them with SalvarSetupPuestoXml and ends the program.
''' </summary>
Public Class FrmConfiLocal
    Dim hayCambios As Boolean = False

    Private Sub FrmConfiLocal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As Common.DbConnection = Nothing
        Dim dr As Common.DbDataReader = Nothing
        Try
            Dim cm As Common.DbCommand

            CargarSetUpPuestoXml()

            cn = pFabrica.CreateConnection
            cn.ConnectionString = pCadenaConexion


            cm = pFabrica.CreateCommand
            cm.Connection = cn
            ' Only operators whose controlUsuario column evaluates true are listed, sorted by
            ' name.
            cm.CommandText = "SELECT id_operario,nombre FROM operarios WHERE controlUsuario ORDER BY nombre"


            cn.Open()
            dr = cm.ExecuteReader

            CmbOperario.Items.Clear()
            Do While dr.Read
                CmbOperario.Items.Add(dr.Item("nombre") & " (" & dr.Item("id_operario") & ")")
            Loop

            cn.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' On failure the combo may be empty or only partly filled, so the user is told to type
            ' the values and save.
            MsgBox("Hay que introducir los valores manulamente y pulsar el botón Salvar en la siguiente ventana", MsgBoxStyle.MsgBoxHelp)
        Finally
            ' The Finally block closes the reader and connection even when the query fails.
            If dr IsNot Nothing Then dr.Close()
            If cn IsNot Nothing Then cn.Close()
        End Try
    End Sub

    Private Sub CmbOperario_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOperario.SelectedIndexChanged
        Dim lista() As String

        ' Items are built in Load as "nombre (id_operario)", so the text after the last "("
        ' without ")" is the id, e.g. "Ana (12)" gives "12".
        lista = Split(CmbOperario.Text, "(")
        ' Using the last element keeps names that contain "(" working, e.g. "Ana (B) (7)" still
        ' gives "7".
        lista(UBound(lista)) = lista(UBound(lista)).Replace(")", "")

        LabC_operario.Text = lista(UBound(lista))
    End Sub

    Private Sub FrmConfiLocal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        TexRuta.Text = pRutaBD

        For i As Integer = 0 To CmbOperario.Items.Count - 1
            ' Items are matched on the "(id)" text and the first match wins. When nothing matches,
            ' no item is selected and LabC_operario keeps its current text.
            If CmbOperario.Items(i).ToString.Contains("(" & pC_UsuarioPorDefectoPrograma.ToString & ")") Then
                CmbOperario.SelectedIndex = i
                Exit For
            End If
        Next

        hayCambios = False
        BtnSalvar.Enabled = False
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub

    Private Sub BtnSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalvar.Click
        If TexRuta.Text.Trim() = "" Then
            MsgBox("No se ha especificado la ruta a la base de datos.", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Adds a trailing backslash, so "C:\datos" becomes "C:\datos\" before the existence check.
        If Not Mid(TexRuta.Text, Len(TexRuta.Text), 1) = "\" Then
            TexRuta.Text = TexRuta.Text & "\"
        End If

        If Not System.IO.Directory.Exists(TexRuta.Text) Then
            Beep()
            MsgBox("No existe la ruta")
            Exit Sub
        End If

        ' Any answer other than No saves.
        If MsgBox("Desea salvar los datos?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirmar") <> MsgBoxResult.No Then

            pRutaBD = TexRuta.Text
            ' LabC_operario holds the id copied from the selected combo item, and CInt turns it
            ' into a number.
            pC_UsuarioPorDefectoPrograma = CInt(LabC_operario.Text)

            SalvarSetupPuestoXml()

            MsgBox("Ahora el programa se va a cerrar para que los cambios surtan efecto.", MsgBoxStyle.Information)
            End
        End If
    End Sub

    Private Sub TexCadenaConexion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexRuta.TextChanged
        ' This handler is wired to TexRuta, so any edit of the path enables Save.
        hayCambios = True
        BtnSalvar.Enabled = True
    End Sub

    Private Sub LabC_operario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabC_operario.Click

    End Sub

    Private Sub LabC_operario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabC_operario.TextChanged
        hayCambios = True
        BtnSalvar.Enabled = True
    End Sub
End Class
