' Keeps article stock in the ARTICULOS table in step with goods coming in and going out, and reads
' warehouse rows from the almacen table. EntradaArticulo and SalidaArticulo screen out empty or
' "0" codes and hand the rest to _modificaAlmacen. That method reads the article, skips it when
' stock control is off, builds one UPDATE and runs it. Incoming goods also rewrite the cost price
' pc, while outgoing goods may raise a below-minimum warning that the user can silence per article
' through the shared ArticulosBajoMinimoString. Each member opens and closes its own connection
' built from pCadenaConexion.
Imports System.Data.OleDb

Public Class ClaseAlmacen

   ''' <summary>
   ''' Draws random codes of longitud digits until ExisteCodigoArticulo reports one unused; for
   ''' example, longitud 3 gives a number from 1 to 999, and 42 is padded to "042".
   ''' </summary>
   Function GeneraCodigoAlmacen(ByVal longitud As Integer) As String
      Dim RndNum As Integer
      Dim RndNumStr As String
      Dim intentos As Integer = 0
      Dim rndGen As New Random

      Do
         RndNum = rndGen.Next(1, 10 ^ longitud)
         RndNumStr = New String("0"c, longitud - RndNum.ToString.Length) + RndNum.ToString
         If Not (ExisteCodigoArticulo(RndNumStr)) Then
            Return RndNumStr
         End If
         intentos += 1
         ' After six clashes in a row the code gets one more digit, widening the range so the loop
         ' can still end when shorter codes are used up.
         If intentos > 5 Then
            longitud += 1
            intentos = 0
         End If
      Loop


   End Function

   ''' <summary>
   ''' Default property, so indexing an instance with a code answers whether any ARTICULOS row has
   ''' that codArt; the ? placeholder is filled by position from the single parameter.
   ''' </summary>
   Default ReadOnly Property ExisteCodigoArticulo(ByVal Codigo As String) As Boolean
      Get
         Dim certificado As Boolean
         Dim Conexion As New OleDbConnection(pCadenaConexion)
         Dim Comando As New OleDbCommand
         Dim DatosVWML As OleDbDataReader


         Comando.Connection = Conexion
         Comando.CommandText = "SELECT codArt FROM ARTICULOS WHERE codArt=?;"
         Comando.Parameters.AddWithValue("@codArt", Codigo)
         Conexion.Open()
         DatosVWML = Comando.ExecuteReader

         If DatosVWML.HasRows Then
            certificado = True
            DatosVWML.Close()
            Conexion.Close()
         Else
            certificado = False
            DatosVWML.Close()
            Conexion.Close()
         End If
         Return certificado
      End Get
   End Property

   Property SeleccionaAlmacen(ByVal CodigoAlmacen As UShort) As DataTable
      Get
         Dim ComandoSeleccion As String

         ' CodigoAlmacen is a UShort, so only digits can enter the query text.
         ComandoSeleccion = "SELECT * FROM almacen WHERE c_Almacen=" & CStr(CodigoAlmacen)
         Dim Conexion As New OleDbConnection(pCadenaConexion)
         Dim Comando As New OleDbCommand
         Comando.Connection = Conexion
         Conexion.Open()

         'Se crea el DataSet que albergará la consulta a la tabla
         Dim adapter As New OleDbDataAdapter(ComandoSeleccion, Conexion)
         Dim ds As New DataSet
         Dim tabladatos As New DataTable

         ' Fill returns every column of the matching rows; an unknown code gives an empty table
         ' rather than an error.
         adapter.Fill(tabladatos)
         Conexion.Close()
         Return tabladatos

      End Get
      Set(ByVal value As DataTable)

      End Set

   End Property

   Function EntradaArticulo(ByVal codigoArticulo As Object, ByVal cantidad As Integer, ByVal precioU As Single) As Boolean
      '******************************************************************************
      '******************************************************************************
      '******************************************************************************
      '**** en UNIÓN COn Módulo deCambia estados almacen de LFacRecMostrador1   ****
      '******************************************************************************
      '******************************************************************************

      codigoArticulo = "" & codigoArticulo
      ' Prefixing "" turns Nothing into an empty string; an empty or "0" code counts as no article
      ' and reports success without touching stock.
      If codigoArticulo = "" Or codigoArticulo = "0" Then
         Return True  '' Se cancela la inserción
      Else
         Return _modificaAlmacen(codigoArticulo, cantidad, "+", precioU)

      End If

   End Function

   Function SalidaArticulo(ByVal codigoArticulo As Object, ByVal cantidad As Integer, ByVal precioU As Single) As Boolean

      ' Same guard as EntradaArticulo, so a blank line on a document never fails the exit.
      codigoArticulo = "" & codigoArticulo
      If codigoArticulo = "" Or codigoArticulo = "0" Then
         Return True
      Else
         Return _modificaAlmacen(codigoArticulo, cantidad, "-", precioU)
      End If


   End Function

   Private Function _modificaAlmacen(ByVal codigoArticulo As Object, ByVal cantidad As Integer, ByVal masOmenos As String, ByVal precioU As Single) As Boolean
      '******************************************************************************
      '******************************************************************************
      '******************************************************************************
      '**** en UNIÓN Módulo EntradaArticulo/SalidaArticulo                      *****
      '******************************************************************************
      '******************************************************************************
      Dim Negativo As Boolean
      Dim NcantidadAsalir As Int64
      Dim nuevoPrecioMedio As Single
      Dim filasAfectadas As Int64

      Dim Conexion As New OleDbConnection(pCadenaConexion)
      Dim Comando As New OleDbCommand
      Dim datosArticulo As OleDbDataReader

      Comando.Connection = Conexion
      Comando.CommandText = "SELECT pc,cantidad,ControlStock,Cantminima,descripcion  FROM ARTICULOS WHERE codArt=?;"
      Comando.Parameters.AddWithValue("@codArt", codigoArticulo)
      Conexion.Open()
      datosArticulo = Comando.ExecuteReader

      If datosArticulo.HasRows Then
         datosArticulo.Read()
         ' Articles with stock control switched off are left unchanged yet reported as done.
         If datosArticulo("controlstock") = False Then
            datosArticulo.Close()
            Conexion.Close()
            Return True
         End If

         If masOmenos = "+" Then
            ' With the setting "1", pc simply takes the incoming price; otherwise the weighted
            ' average below is stored.
            If pConfiguracion.VerticalClave("ACTUALIZAR PRECIO DE COSTO MEDIO", "0") = "1" Then
               ' Replace turns a comma decimal separator into a dot so the number reads as a valid
               ' SQL literal; for example, "2,5" becomes "2.5".
               Comando.CommandText = "UPDATE ARTICULOS SET cantidad=cantidad" & _
                     masOmenos & _
                     CStr(cantidad) & _
                     ",pc=" & _
                     Replace(CStr(precioU), ",", ".") & _
                     " WHERE codArt=?;"
            Else
               If nuevoPrecioMedio < 0 Then nuevoPrecioMedio = 0
               ' With zero or negative stock on hand, pc takes the incoming price.
               If datosArticulo("cantidad") <= 0 Then  ' Artículos sin stock
                  nuevoPrecioMedio = precioU
               Else ''Actualización precio ponderado
                  ' Example: 10 units at pc 2 plus 5 at 3 give (20 + 15) / 15 = 2.333..., which is
                  ' then rounded to decimalesPC places.
                  nuevoPrecioMedio = _
                        ((datosArticulo("pc") * datosArticulo("cantidad")) + (precioU * cantidad)) / (datosArticulo("cantidad") + cantidad)
                  nuevoPrecioMedio = Math.Round(nuevoPrecioMedio, decimalesPC)
               End If
               ' ****** Fin del cálculo del PrecioMedioPonderado

               Comando.CommandText = "UPDATE ARTICULOS SET cantidad=cantidad" & _
                     masOmenos & _
                     CStr(cantidad) & _
                     ",pc=" & _
                     Replace(CStr(nuevoPrecioMedio), ",", ".") & _
                     " WHERE codArt=?;"

            End If
         Else
            ' Only the outgoing path reaches here; the subtraction happens in SQL, so the stored
            ' stock changes, not the value just read.
            Comando.CommandText = "UPDATE ARTICULOS SET cantidad=cantidad" & _
                  masOmenos & _
                  CStr(cantidad) & " WHERE codArt=?;"

            If masOmenos = "+" Then
               NcantidadAsalir = datosArticulo("cantidad") + cantidad
            Else
               ' Projected stock after the exit, compared with Cantminima to decide on the
               ' warning.
               NcantidadAsalir = datosArticulo("cantidad") - cantidad
            End If

            If NcantidadAsalir < datosArticulo("cantMinima") Then
               If masOmenos = "-" Then
                  '' Artículo por debajo del mínimo si está activado en el clasificador
                  If InStr(ArticulosBajoMinimoString, "#" & codigoArticulo & "#") = 0 Then
                     ' ArticulosBajoMinimoString holds "#code# " tokens, and a code already listed
                     ' skips the warning.
                     FrmMsgBox.TextoCheckBox = "No volver al mostrar esta advertencia"
                     FrmMsgBox.TextoBoton2 = "Aceptar"
                     If FrmMsgBox.Mensaje(datosArticulo("descripcion") & vbCrLf & _
                              "Artículo bajo mínimo. Cantidad actual: " & CStr(NcantidadAsalir), "0", "ATENCIÓN") = 2 Then
                        ' When Mensaje returns 2 and the box is ticked, the code is added so later
                        ' exits of this article stay silent.
                        If FrmMsgBox.RetornoEstadoCheckBox Then
                           ArticulosBajoMinimoString &= "#" & codigoArticulo & "# "
                        End If
                     End If
                  End If
               End If
            End If
         End If
         '***************************************************
         Conexion.Close()
         ' Closing and reopening releases the reader still open on this connection, since an OleDb
         ' connection busy with a DataReader cannot run another command.
         Conexion.Open()
         filasAfectadas = Comando.ExecuteNonQuery
         Conexion.Close()
         ' No row updated means the stock change did not happen, which is reported as False.
         Negativo = (filasAfectadas = 0)
         If Negativo Then
            Return False
         Else
            Return True
         End If
      Else
         ' Código no encontrado>> El codigo no existe
         datosArticulo.Close()
         Conexion.Close()
         ' For an unknown code the user is alerted and False is returned, unlike the empty-code
         ' case handled by the callers.
         Beep()
         MsgBox("No existe articiulooooo")
         Return False
      End If

   End Function

   '*******************************
   '*** Fin clase Almacen
   '*******************************
End Class
