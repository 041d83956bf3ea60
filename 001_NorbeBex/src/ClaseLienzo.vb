''' <summary>
''' The surface the pages drawn in millimetres are drawn on (the ticket, the A4 document and receipt of FrmVisor and
''' FrmVisorConPdfCreator, the return voucher, the price label, the bar code's caption; the prescription of OdonGes and
''' MyConsulta), with the members their drawing calls. Mono's GDI+ (libgdiplus) places and measures text in device units
''' whatever PageUnit says (points on the printer, pixels in the preview), while lines, boxes and images take the page
''' unit: the text came out at about a third of its place, over the rest. Here, under Mono, text positions and measures
''' are turned into millimetres; elsewhere every call goes to the Graphics unchanged. A Graphics is taken where a
''' ClaseLienzo is asked for, and the other way round.
''' </summary>
Public Class ClaseLienzo
    Public ReadOnly Graphics As Graphics
    ''' <summary>Device units of text per millimetre: 1 where GDI+ applies PageUnit to text.</summary>
    Private ReadOnly Factor As Single = 1

    Public Sub New(ByVal G As Graphics)
        Graphics = G
        ' Mono's printer surface has no bounds (VisibleClipBounds 0 x 0) and its unit is the point.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then Factor = If(G.VisibleClipBounds.Width = 0, 72, G.DpiX) / 25.4F
    End Sub

    Public Shared Widening Operator CType(ByVal G As Graphics) As ClaseLienzo
        Return New ClaseLienzo(G)
    End Operator

    Public Shared Widening Operator CType(ByVal L As ClaseLienzo) As Graphics
        Return L.Graphics
    End Operator

    Public Property PageUnit As GraphicsUnit
        Get
            Return Graphics.PageUnit
        End Get
        Set(ByVal value As GraphicsUnit)
            Graphics.PageUnit = value
        End Set
    End Property

    Public Sub DrawString(ByVal s As String, ByVal f As Font, ByVal b As Brush, ByVal x As Single, ByVal y As Single)
        Graphics.DrawString(s, f, b, x * Factor, y * Factor)
    End Sub

    Public Sub DrawString(ByVal s As String, ByVal f As Font, ByVal b As Brush, ByVal r As RectangleF, Optional ByVal formato As StringFormat = Nothing)
        ' NoClip: under Mono the box's clip is taken in millimetres and clips all the text (in points) away.
        If Factor <> 1 Then formato = New StringFormat(If(formato, New StringFormat)) : formato.FormatFlags = formato.FormatFlags Or StringFormatFlags.NoClip
        Graphics.DrawString(s, f, b, New RectangleF(r.X * Factor, r.Y * Factor, r.Width * Factor, r.Height * Factor), formato)
    End Sub

    Public Function MeasureString(ByVal s As String, ByVal f As Font) As SizeF
        Dim t As SizeF = Graphics.MeasureString(s, f)
        Return New SizeF(t.Width / Factor, t.Height / Factor)
    End Function

    Public Sub DrawImage(ByVal i As Image, ByVal p As Point)
        Graphics.DrawImage(i, p)
    End Sub

    Public Sub DrawImage(ByVal i As Image, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
        Graphics.DrawImage(i, x, y, w, h)
    End Sub

    Public Sub DrawLine(ByVal p As Pen, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Graphics.DrawLine(p, x1, y1, x2, y2)
    End Sub

    Public Sub FillRectangle(ByVal b As Brush, ByVal r As RectangleF)
        Graphics.FillRectangle(b, r)
    End Sub

    Public Sub FillRectangle(ByVal b As Brush, ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single)
        Graphics.FillRectangle(b, x, y, w, h)
    End Sub
End Class
