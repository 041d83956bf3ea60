' A drop-down picker dialog that fills a list box from an OleDb query and hands the chosen text
' back to a control on the calling form. MostrarLista creates a fresh instance, sizes and places
' it over the calling control, and sets its public fields before showing it modally. After the
' dialog closes, it reads SeleccionOK and ValorRetornado. On Load, the form lays out its controls
' from those fields, takes the listed column from the SELECT text and calls Buscar for the first
' fill. Keys, clicks and the cancel button set the two result fields and close the form, and the
' optional search box reruns Buscar with a prefix LIKE filter.
Imports System.Data.OleDb

Public Class FrmLista
    ''' <summary>
    ''' Expected in the shape "SELECT column FROM ...". Buscar may cut it at WHERE, and the
    ''' shortened text is kept for later calls.
    ''' </summary>
    Public SQLstring As String
    Public AnchoFormulario As Integer
    Public AltoFormulario As Integer
    Public X As Integer = 0
    Public Y As Integer = 0
    ''' <summary>
    ''' SeleccionOK becomes True only on Enter, Space or a list click, and ValorRetornado then holds
    ''' the list text. Escape and Cancel set it False with an empty value.
    ''' </summary>
    Public SeleccionOK As Boolean
    Public ValorRetornado As String
    Public MostrarCajaBusqueda As Boolean = False
    Public ValorPrevio As String = ""
    Public ActualizarValorCajaAutomaticamenteAlSalir As Boolean = True

    ''' <summary>
    ''' Set by the GotFocus handlers of LisLista and TexBuscar, and read by the form's KeyUp, which
    ''' branches on its Name.
    ''' </summary>
    Private ControlConFoco As Control

    Private cn As OleDb.OleDbConnection
    ''' <summary>
    ''' Created once and reused by every Buscar call, so the parameter added on Enter stays attached
    ''' to it.
    ''' </summary>
    Private cmd As OleDb.OleDbCommand = New OleDb.OleDbCommand
    Private dr As OleDb.OleDbDataReader
    Private NombreCampo As String

    Public Sub MostrarLista(ByVal SQL As String, _
                            ByVal caja As Control, _
                            ByVal Formulario As Form, _
                            ByVal MostrarCajaBusqueda As Boolean, _
                            ByVal ActualizarValorCajaAutomaticamenteAlSalir As Boolean, _
                            Optional ByVal Alto As Integer = 0)

 
        ' The control's Left/Top go through the calling form's PointToScreen, so the list opens at
        ' the control's position in screen coordinates.
        Dim p As Point = New Point(caja.Left, caja.Top)
        Dim p2 As Point = Formulario.PointToScreen(p)

        Dim FrmL As New FrmLista

        FrmL.AnchoFormulario = caja.Width

        If Alto > 0 Then
            FrmL.AltoFormulario = Alto
        Else
            FrmL.AltoFormulario = 300
        End If


        FrmL.SQLstring = SQL
        FrmL.X = p2.X
        FrmL.Y = p2.Y

        ' Clips the height so the list ends at the bottom of the primary screen's working area.
        ' For example, Y 700 with a 768-pixel working area leaves 68 instead of 300.
        If (FrmL.Y + FrmL.AltoFormulario) > Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height Then
            FrmL.AltoFormulario = (Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - FrmL.Y)
        End If

        FrmL.ValorPrevio = caja.Text
        FrmL.MostrarCajaBusqueda = MostrarCajaBusqueda
        FrmL.ActualizarValorCajaAutomaticamenteAlSalir = ActualizarValorCajaAutomaticamenteAlSalir

        ' FrmOpaca stays up for the whole modal session and is closed whatever the outcome.
        FrmOpaca.Show()
        FrmL.ShowDialog()
        If FrmL.SeleccionOK Then
            ' The box is overwritten only when a selection was made and the caller allowed it;
            ' otherwise caja keeps its text.
            If FrmL.ActualizarValorCajaAutomaticamenteAlSalir Then
                caja.Text = FrmL.ValorRetornado
            End If
        End If
        FrmOpaca.Close()
        FrmL.Dispose()
    End Sub

    Private Sub FrmLista_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        Select Case ControlConFoco.Name

            Case "LisLista"

                Select Case e.KeyCode

                    Case Keys.Escape
                        SeleccionOK = False
                        ValorRetornado = ""
                        Me.Close()

                    Case Keys.Enter, Keys.Space
                        SeleccionOK = True
                        ValorRetornado = LisLista.Text
                        Me.Close()

                    Case Keys.F1
                        If TexBuscar.Visible Then
                            TexBuscar.Focus()
                            LisLista.SelectedIndex = -1
                        End If
                End Select


            Case "TexBuscar"
                Select Case e.KeyCode

                    Case Keys.Escape
                        SeleccionOK = False
                        ValorRetornado = ""
                        Me.Close()


                    Case Keys.Enter
                        cmd.Parameters.Clear()
                        ' OleDb binds parameters by position to the ? marker, so the name is only
                        ' a label. The trailing % makes a prefix match, so "Gar" finds "Garcia".
                        cmd.Parameters.AddWithValue("@filtro", TexBuscar.Text & "%")
                        Buscar("WHERE " & NombreCampo & " LIKE ?")

                    ' Setting index 0 throws on an empty list, and the empty Catch lets focus move
                    ' to the list anyway.
                    Case Keys.Down, Keys.Down
                        LisLista.Focus()
                        Try
                            LisLista.SelectedIndex = 0
                        Catch ex As Exception

                        End Try
                End Select

            Case Else
                MsgBox("fwcha")
        End Select

    End Sub

    Private Sub FrmLista_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Comprueba que el ancho suficiente para los botones. Por defecto es de 300 ó el que se le pase.
        If AnchoFormulario < (BtnCancelar.Width + 8) Then AnchoFormulario = BtnCancelar.Width + 8

        ' Falls back to 300 when no height was set before showing.
        If AltoFormulario = 0 Then AltoFormulario = 300


        With Me
            .Width = AnchoFormulario
            LisLista.Width = Me.Width
            LisLista.Left = 0

            If MostrarCajaBusqueda = True Then
                .TexBuscar.Left = 0
                .TexBuscar.Top = 0
                .TexBuscar.Width = AnchoFormulario
                .TexBuscar.Visible = True
                ' With AltoFormulario 300, a 30-pixel button panel and a 20-pixel search box, the
                ' list gets 250 pixels and starts at 20.
                LisLista.Height = AltoFormulario - PanelBotones.Height - .TexBuscar.Height
                LisLista.Top = .TexBuscar.Height
            Else
                LisLista.Height = AltoFormulario - PanelBotones.Height
                LisLista.Top = 0
            End If

            ' The Double result is rounded to even when assigned to Left. A 200-pixel panel and a
            ' 75-pixel button give 62.5, which becomes 62.
            BtnCancelar.Left = (PanelBotones.Width - BtnCancelar.Width) / 2
            .Top = Y
            .Left = X
            .Height = (LisLista.Height + PanelBotones.Height)

            'Pasa a tomar el nombre del campo a filtar
            Dim NumeroCaracterWHERE As Integer
            NumeroCaracterWHERE = InStr(1, SQLstring, "FROM", CompareMethod.Text)
            ' Takes the single selected column from a query shaped "SELECT col FROM ...". For
            ' "SELECT Nombre FROM Clientes", FROM is at 15, so Mid(s, 7, 7) gives " Nombre" with
            ' its leading space. If "FROM" is not found in any case, InStr returns 0 and
            ' the negative length makes Mid raise an error.
            NombreCampo = Mid(SQLstring, 7, NumeroCaracterWHERE - 7 - 1)

            'Ejecuta la consulta de llenado
            cn = New OleDb.OleDbConnection(pCadenaConexion)
            ' The connection string comes from pCadenaConexion. The connection is only open inside
            ' Buscar.
            cmd.Connection = cn

            Buscar("")

            'Posiciona el cursor en el valor que llegó desde la caja
            If ValorPrevio = "" Then
                Try
                    LisLista.SelectedIndex = ""
                Catch ex As Exception

                End Try
            Else

                'Para forzar el scrooll no masskomo la propiedad ValorPrevio por lo que la dejo sin el scrool
                Try
                    ' Assigning Text selects the list item with matching text, so the list opens
                    ' on the value already in the box.
                    LisLista.Text = ValorPrevio
                Catch ex As Exception

                End Try
            End If


        End With
    End Sub

    ''' <summary>
    ''' Builds the command text from SQLstring plus an optional clause and refills LisLista with the
    ''' rows. An empty or blank filter runs the base query unchanged.
    ''' </summary>
    Private Sub Buscar(ByVal filtro As String)

        Dim filtroSinEspacios = filtro.Trim

        If filtroSinEspacios = "" Then
            cmd.CommandText = SQLstring
        Else
            'Si lleva el SQL actual la palabra 'WHERE' quita el filtro
            If SQLstring.ToUpper.Contains("WHERE") Then
                Beep()
                ' Cuts the stored query at its first WHERE, matched in any case. "SELECT Nombre
                ' FROM Clientes WHERE Activo=1" keeps only "SELECT Nombre FROM Clientes ", and
                ' every later call uses that.
                SQLstring = Mid(SQLstring, 1, InStr(1, SQLstring, "WHERE", CompareMethod.Text) - 1)
                cmd.CommandText = SQLstring.Trim & " " & filtro
            Else
                cmd.CommandText = SQLstring & " " & filtro
            End If
        End If


        Try
            cn.Open()
            dr = cmd.ExecuteReader

            ' The list is cleared only after the reader opens, so a failing query leaves the
            ' previous items in place. Finally still closes the connection.
            LisLista.Items.Clear()

            While dr.Read()
                ' Only the first column of each row is listed, which matches the single column
                ' taken as NombreCampo.
                LisLista.Items.Add(dr(0))
            End While

        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' A single click accepts the item, just as Enter or Space does in the list.
    ''' </summary>
    Private Sub LisLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisLista.Click
        SeleccionOK = True
        ValorRetornado = LisLista.Text
        Me.Close()
    End Sub

    Private Sub LisLista_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LisLista.GotFocus
        ControlConFoco = LisLista
    End Sub

    Private Sub BtnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelar.Click
        SeleccionOK = False
        ValorRetornado = ""
        Me.Close()
    End Sub

    Private Sub TexBuscar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TexBuscar.GotFocus
        ControlConFoco = TexBuscar
    End Sub

    Private Sub TexBuscar_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TexBuscar.KeyUp


    End Sub

    Private Sub TexBuscar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TexBuscar.TextChanged

    End Sub

    Private Sub FrmLista_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub FrmLista_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focusing the search box here also sets ControlConFoco before any key is handled.
        If TexBuscar.Visible Then TexBuscar.Focus()

        MVcursor(Me, Cursors.Default)
    End Sub

    Private Sub PanelBotones_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelBotones.Paint
        ' The rectangle is sized from the form's client area minus one, so its right and bottom
        ' edges fall on drawable pixels. Anything outside the panel is clipped.
        Dim r As Rectangle = New _
   Rectangle(0, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height - 1)
        Using rPen As System.Drawing.Pen = New Pen(System.Drawing.Brushes.LightBlue, 1.0F)
            e.Graphics.DrawRectangle(rPen, r)
        End Using


    End Sub

  
End Class
