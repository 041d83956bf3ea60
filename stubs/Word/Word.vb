' Stand-in for Microsoft Word's automation interface (Microsoft.Office.Interop.Word), which
' cannot be had here: only the members 002 msWord.vb uses. CreateObject("Word.Application")
' finds the class by its ProgId. It works on the report file itself: Documents.Open reads the
' copied template (plain text, or RTF when it starts with "{\rtf"), Find.Execute replaces the
' first occurrence of the tag and writes the file back at once.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Global.Microsoft.Office.Interop.Word

    Public Enum WdWindowState
        wdWindowStateNormal = 0
        wdWindowStateMaximize = 1
        wdWindowStateMinimize = 2
    End Enum

    Public Enum WdFindWrap
        wdFindStop = 0
        wdFindContinue = 1
        wdFindAsk = 2
    End Enum

    Public Enum WdReplace
        wdReplaceNone = 0
        wdReplaceOne = 1
        wdReplaceAll = 2
    End Enum

    <ComVisible(True), ProgId("Word.Application")>
    Public Class Application
        Public Visible As Boolean
        Public WindowState As WdWindowState
        Public ReadOnly Documents As New Documents(Me)
        Public ActiveDocument As Document
        Public ReadOnly Selection As New Selection(Me)

        Public Sub Activate()
        End Sub
    End Class

    Public Class Documents
        Private ReadOnly _app As Application
        Friend Sub New(app As Application)
            _app = app
        End Sub

        Public Function Open(FileName As Object) As Document
            _app.ActiveDocument = New Document(CStr(FileName))
            Return _app.ActiveDocument
        End Function
    End Class

    Public Class Document
        Public ReadOnly FullName As String
        Friend Texto As String
        Friend ReadOnly Rtf As Boolean
        Public ReadOnly Content As New Range

        Friend Sub New(ruta As String)
            FullName = ruta
            Texto = File.ReadAllText(ruta, Encoding.UTF8)
            Rtf = Texto.StartsWith("{\rtf")
            If Rtf Then Texto = File.ReadAllText(ruta, Codificacion)
        End Sub

        Private ReadOnly Property Codificacion As Encoding
            Get
                Return If(Rtf, Encoding.GetEncoding(28591), New UTF8Encoding(False))
            End Get
        End Property

        Friend Sub Guardar()
            File.WriteAllText(FullName, Texto, Codificacion)
        End Sub
    End Class

    Public Class Range
        Public Sub [Select]()
        End Sub
    End Class

    Public Class Selection
        Public ReadOnly Find As Find
        Friend Sub New(app As Application)
            Find = New Find(app)
        End Sub
    End Class

    Public Class Find
        Private ReadOnly _app As Application
        ''' <summary>
        ''' Forward is never read: each Execute searches from the start of the active document,
        ''' while Word searches on from the current selection.
        ''' </summary>
        Public Forward As Boolean = True
        Friend Sub New(app As Application)
            _app = app
        End Sub

        ' Replaces the first occurrence of FindText in the active document (Replace:=wdReplaceOne).
        Public Function Execute(Optional FindText As Object = "", Optional MatchCase As Object = False,
                                Optional Wrap As Object = WdFindWrap.wdFindContinue, Optional ReplaceWith As Object = "",
                                Optional Replace As Object = WdReplace.wdReplaceNone) As Boolean
            Dim doc As Document = _app.ActiveDocument
            Dim buscado As String = CStr(FindText)
            Dim pos As Integer = doc.Texto.IndexOf(buscado, If(CBool(MatchCase), StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase))
            If pos < 0 OrElse buscado = "" Then Return False
            ' Any Replace value other than wdReplaceNone, wdReplaceAll included, replaces only
            ' this one occurrence, whereas Word's wdReplaceAll replaces every match; Wrap is
            ' ignored.
            If CInt(Replace) = WdReplace.wdReplaceNone Then Return True
            Dim nuevo As String = CStr(ReplaceWith)
            If doc.Rtf Then nuevo = nuevo.Replace("\", "\\").Replace("{", "\{").Replace("}", "\}").Replace(vbCrLf, "\par ").Replace(vbLf, "\par ")
            doc.Texto = doc.Texto.Substring(0, pos) & nuevo & doc.Texto.Substring(pos + buscado.Length)
            doc.Guardar()
            Return True
        End Function
    End Class

End Namespace
