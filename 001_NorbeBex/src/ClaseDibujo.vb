''' <summary>
''' Draws onto a caller-supplied Graphics: a dark grey circle with a white outline and a bold white
''' number centred in it, placed either at given coordinates or beside a control, and a maroon title
''' bar across the top of the drawing area. Fonts and the pen are created for each call and disposed
''' before it returns.
''' </summary>
Public Class ClaseDibujo
    ''' <summary>
    ''' Each text axis is centred by subtracting the measured text size from the diameter and
    ''' halving it, with 1 extra pixel to the right. The Single values are rounded to Integer by the
    ''' Rectangle constructor.
    ''' </summary>
    Public Sub DibujarCirculoNumerado(ByVal G As System.Drawing.Graphics, ByVal numero As String, ByVal diametro As Single, ByVal x As Single, ByVal y As Single)
        Dim Alto As Single
        Dim Ancho As Single


        Dim ElipseRect As New Rectangle(x, y, diametro, diametro)
        G.FillEllipse(Brushes.DarkGray, ElipseRect)
        G.DrawEllipse(Pens.White, ElipseRect)
        Dim MiFonte As Font = New Font("Arial", 10, FontStyle.Bold)

        Ancho = G.MeasureString(numero, MiFonte).ToSize.Width
        Alto = G.MeasureString(numero, MiFonte).ToSize.Height
        G.DrawString(numero, MiFonte, Brushes.White, x + 1 + ((diametro - Ancho) / 2), y + ((diametro - Alto) / 2))
        MiFonte.Dispose()


    End Sub
    Public Sub DibujarCirculoNumerado(ByVal G As System.Drawing.Graphics, ByVal numero As String, ByVal diametro As Single, ByVal oControl As System.Windows.Forms.Control, ByVal ladoIzquierdo As Boolean)
        Dim Alto As Single
        Dim Ancho As Single
        Dim x As Single
        Dim y As Single

        If ladoIzquierdo Then
            ' On the left side the circle ends 2 pixels before the control; on the right it starts
            ' 4 pixels inside the control's right edge. For example, Left 100, Width 50 and
            ' diametro 20 give x = 78 on the left or 146 on the right.
            x = oControl.Left - (diametro + 2)
        Else
            x = oControl.Left + oControl.Width - 4
        End If

        ' Centres the circle vertically on the control. Left and Top are relative to the control's
        ' parent, so the circle lands beside the control when G paints that parent.
        y = oControl.Top + ((oControl.Height - diametro) / 2)

        Dim ElipseRect As New Rectangle(x, y, diametro, diametro)
        G.FillEllipse(Brushes.DarkGray, ElipseRect)
        G.DrawEllipse(Pens.White, ElipseRect)
        Dim MiFonte As Font = New Font("Arial", 10, FontStyle.Bold)

        Ancho = G.MeasureString(numero, MiFonte).ToSize.Width
        Alto = G.MeasureString(numero, MiFonte).ToSize.Height
        G.DrawString(numero, MiFonte, Brushes.White, x + 1 + ((diametro - Ancho) / 2), y + ((diametro - Alto) / 2))
        MiFonte.Dispose()


    End Sub

    Public Sub DibujarBarraTitulo(ByVal G As System.Drawing.Graphics, ByVal Titulo As String, ByVal sombra As Integer, ByVal centrado As Boolean)


        Dim MiFont As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim lapiz As Pen = New Pen(Color.White, 2)

        Dim Tamaņo As SizeF = New SizeF
        Dim Barra As Rectangle
        Tamaņo = G.MeasureString(Titulo, MiFont)

        ' The bar spans the visible width minus sombra and is 8 pixels taller than the text. The
        ' title sits 6 pixels from the top, centred or at x 6.
        Barra = New Rectangle(0, 0, G.VisibleClipBounds.Width - sombra, Tamaņo.Height + 8)
        G.FillRectangle(Brushes.Maroon, Barra)

        If centrado Then
            G.DrawString(Titulo, MiFont, Brushes.White, (G.VisibleClipBounds.Width - Tamaņo.Width) / 2, 6)
        Else
            G.DrawString(Titulo, MiFont, Brushes.White, 6, 6)
        End If
        MiFont.Dispose()
        lapiz.Dispose()

    End Sub

End Class
