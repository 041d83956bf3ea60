' Copies a Word template from pcDirPlantilla to pcDirTrabajo under a new name, opens the copy in a
' new Word instance, fills its placeholders and shows the document maximized. AbrirWord stores
' that instance in the shared oWord, which merge then reads, so merge works only after AbrirWord
' has created Word and opened the document. Both folder fields are joined to file names with no
' separator, so each must already end with one.
Imports Microsoft.Office.Interop
Module msWord
    Private oWord As Word.Application
    Public pcDirTrabajo As String
    Public pcDirPlantilla As String

    Function AbrirWord(ByVal plantillaNombre As String, ByVal DestinoNombre As String, ByVal ParamArray adatos() As String) As Word.Application

        Dim sWord As String = "Word.Application"

        'Por ahora no uso el destino
        Dim destino As String = ""
        Dim i As Integer = 0


        'Aqui COPIO LA PLANTILLA A TRABAJO
        Try
            FileCopy(pcDirPlantilla & plantillaNombre, pcDirTrabajo & DestinoNombre)
        Catch ex As Exception
            ' If the copy fails, every running Word process is killed, which also discards any
            ' unsaved work in them, and the copy is tried once more.
            For Each p As Process In Process.GetProcessesByName("WINWORD")
                p.Kill()
            Next
            Try
                FileCopy(pcDirPlantilla & plantillaNombre, pcDirTrabajo & DestinoNombre)
            Catch ex2 As Exception
                ' A failed retry goes up to the caller, which shows it: no document is opened and
                ' the caller links none to the patient.
                Throw
            End Try

        End Try

        'Vamos a asignara ala variable que se usa normalmente en los programas
        oWord = CreateObject(sWord)
        With oWord
            'ABRO EL DOCUMENTO
            .Documents.Open(pcDirTrabajo & DestinoNombre)

            'HAGO LOS CAMBIOS
            msWord.merge(adatos)

        End With


        oWord.Visible = True
        oWord.WindowState = Word.WdWindowState.wdWindowStateMaximize
        oWord.Activate()

        Return oWord
    End Function
    Sub merge(ByVal adatos() As String)
        Dim j As Short
        Dim i As Integer = 0

        oWord.ActiveDocument.Content.Select()
        Dim oSel As Object = oWord.Selection
        With oSel.Find

            Do While i < adatos.Length
                Dim adatos2() As String = Split(adatos(i), ";")
                If adatos2.Length = 2 Then

                    Dim valores() As String = Split(adatos2(1), " ")
                    For j = 0 To valores.Length - 1
                        Try
                            .Execute( _
                                FindText:=adatos2(0), _
                                MatchCase:=False, _
                                Wrap:=Word.WdFindWrap.wdFindContinue, _
                                ReplaceWith:=valores(j) & " " & adatos2(0), _
                                Replace:=Word.WdReplace.wdReplaceOne)
                            .Forward = True
                        Catch ex As Exception
                            ' A failed replacement only beeps, and the remaining words are still
                            ' tried.
                            Beep()
                        End Try
                    Next
                    .Execute( _
                                FindText:=adatos2(0), _
                                Wrap:=Word.WdFindWrap.wdFindContinue, _
                                ReplaceWith:=" ", _
                                Replace:=Word.WdReplace.wdReplaceOne)
                    .Forward = True
                End If
                i += 1
            Loop


        End With

    End Sub


End Module
