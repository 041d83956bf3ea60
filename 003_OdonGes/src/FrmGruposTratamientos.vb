' Shows a picker of treatment groups. On load it adds one button per row of
' pDtGruposTratamientosOdon, styled like BtnCancelarMedico and stacked down the form, then places
' the form at X, Y within the primary screen. Callers set X and Y before showing it, then read
' SeleccionOK and dfTratamientoSeleccionado.
#Region " Librerias Utilizadas "

Imports System.Data
Imports System.Data.SqlClient

#End Region

Public Class FrmGruposTratamientos

#Region " Declaraciones "
    Public X As Integer = 0, Y As Integer = 0
    Public Presente As Boolean = True
    ''' <summary>
    ''' Set True only by a group button. Presente still ends False, because every close goes through
    ''' the cancel handler.
    ''' </summary>
    Public SeleccionOK As Boolean = False
    Public dfTratamientoSeleccionado As DataRow = Nothing
#End Region

#Region " Inicializacion de datos (Load) "

    Private Sub FrmGruposTratamientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim NumCitas As Integer = 0
        For Each Row As DataRow In pDtGruposTratamientosOdon.Rows
            Dim Boton As New System.Windows.Forms.Button
            Boton.Name = "Grupo" & Row("c_grupo")
            Boton.Text = Row("c_grupo") & " - " & Row("grupo")
            ' The group code kept in Tag is how BotonClik finds the row again.
            Boton.Tag = Row("c_grupo")

            'Situa el botón apilándolos uno debajo del otro
            Boton.Top = 50 + (NumCitas * (Me.BtnCancelarMedico.Height + 4))
            Boton.Left = Me.BtnCancelarMedico.Left
            Boton.Height = Me.BtnCancelarMedico.Height
            Boton.Width = Me.BtnCancelarMedico.Width

            Boton.FlatStyle = Me.BtnCancelarMedico.FlatStyle
            Boton.FlatAppearance.BorderSize = Me.BtnCancelarMedico.FlatAppearance.BorderSize
            Boton.BackColor = Me.BtnCancelarMedico.BackColor
            Boton.Font = Me.BtnCancelarMedico.Font

            AddHandler Boton.Click, AddressOf BotonClik

            Me.Controls.Add(Boton)
            NumCitas = NumCitas + 1
        Next

        ' With three groups and 30-high buttons, the buttons sit at 50, 84 and 118, and the form
        ' is 200 + 3 * 34 = 302 high.
        Me.Height = 200 + (NumCitas * (Me.BtnCancelarMedico.Height + 4))

        ' With X = 1800, width 300 and a 1920-wide area, Left becomes 1620.
        If X + Me.Width > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width Then
            Me.Left = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width - Me.Width
        Else
            Me.Left = X
        End If

        If Y + Me.Height > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Top = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height - Me.Height
        Else
            Me.Top = Y
        End If

    End Sub
#End Region

#Region " Funciones Privadas "

#End Region

#Region " Botones "

    Private Sub BtnCancelarMedico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancelarMedico.Click
        Presente = False
        Me.Close()
    End Sub


#End Region

    Private Sub BotonClik(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim oBoton As System.Windows.Forms.Button = sender
        For Each Row As DataRow In pDtGruposTratamientosOdon.Rows
            ' If no row matches, dfTratamientoSeleccionado keeps its previous value.
            If Row("c_grupo") = oBoton.Tag Then
                dfTratamientoSeleccionado = Row
                Exit For
            End If
        Next
        SeleccionOK = True
        ' Closes through the cancel handler, which also sets Presente to False.
        Me.BtnCancelarMedico.PerformClick()
    End Sub

End Class
