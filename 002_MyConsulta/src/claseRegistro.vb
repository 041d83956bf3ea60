' Turns strings into a substitution code and back, and counts days between dates. The constructor
' builds a table from each letter A–Z and digit 0–9 to a six-character group, plus the reverse
' table. Encriptar writes one random group and then one group per character. Desencriptar skips
' the first group and maps each following group back. Characters outside A–Z and 0–9 have no group
' and drop out. Two overloads of DiasTrascurridosDesdeFecha count days from a Date or from a
' ddMMyyyy string.
#Region "Imports"

Imports System.Text
Imports System.Collections
#End Region
Public Class claseRegistro
    Public NombreClave As String = "CIF"
    Public DiasCaducidad As Short = 120
    Public DiasAviso As Short = 100
    Private matrizBytes As Byte()
    Private matrizEntriptada As Byte()
    Private matrizDesencriptada As Byte()
    Private ue As New UTF8Encoding
    Private ht As Hashtable
    Private hti As Hashtable

    Public Sub New()
        ht = New Hashtable

        ht.Add("A", "N7P8Q9")
        ht.Add("B", "R1S2T3")
        ht.Add("C", "U4V5W6")
        ht.Add("D", "X7Y8Z9")
        ht.Add("E", "A1B2C3")
        ht.Add("F", "GGKKJJ")

        ht.Add("G", "NNMMPP")
        ht.Add("H", "SSRRTT")
        ht.Add("I", "D4E5F6")
        ht.Add("J", "G7H8J9")
        ht.Add("K", "K1L2M3")
        ht.Add("L", "N4P5Q6")
        ht.Add("M", "R7S8T9")
        ht.Add("N", "U1V2W3")
        ht.Add("O", "X4Y5Z6")
        ht.Add("P", "E6A2B3")

        ht.Add("Q", "ABCDDE")
        ht.Add("R", "EFGHJK")
        ht.Add("S", "LMNPQR")
        ht.Add("T", "STWVXZ")
        ht.Add("U", "BBAACC")
        ht.Add("V", "C4D5T2")
        ht.Add("W", "EEDDFF")
        ht.Add("X", "U3V4W5")
        ht.Add("Y", "X6Y7Z8")
        ht.Add("Z", "F7G8H9")

        ht.Add("0", "J2K3L4")
        ht.Add("1", "M5N6P7")
        ht.Add("2", "Q8R9S1")
        ht.Add("3", "221133")
        ht.Add("4", "442255")
        ht.Add("5", "887700")
        ht.Add("6", "A3B4C5")
        ht.Add("7", "D6E7F8")
        ht.Add("8", "G9H1J3")
        ht.Add("9", "A4B5C6")


        ' The reverse table lets Desencriptar find a character by its group. Hashtable.Add throws
        ' on a duplicate key, so every group in ht must be unique.
        hti = New Hashtable
        Dim en As DictionaryEntry
        For Each en In ht
            hti.Add(en.Value, en.Key)
        Next

    End Sub

    Public Function Encriptar(ByVal valorAencriptar As String) As String

        'Encriptamos un string

        If valorAencriptar = "" Then Return Nothing

        Dim Resul As String
        Dim Letra As String
        Dim r As Integer
        Dim x As New System.Random
        Dim i As Short
        VBMath.Randomize()
        ' Random.Next leaves out its upper bound, so the leading letter is A to Y, never Z; its
        ' group only pads the front of the output.
        r = x.Next(65, 90)
        Letra = Chr(r)
        ' A missing key in a Hashtable gives Nothing, which joins as "", so unsupported characters
        ' add nothing.
        Resul = ht.Item(Letra) & " "

        valorAencriptar = valorAencriptar.ToUpper()
        For i = 1 To valorAencriptar.Length
            Resul = Resul + " " & ht.Item(Mid(valorAencriptar, i, 1))
        Next
        ' Removing the spaces puts the groups back to back in six-character steps, which
        ' Desencriptar depends on. Example: "ab1" becomes "AB1", giving a random group and then
        ' the groups for A, B and 1, 24 characters in all.
        Resul = Resul.Replace(" ", "")
        Return Resul
    End Function

    Public Function Desencriptar(ByVal valorEncriptado As String) As String

        ''Desencriptamos el string

        If valorEncriptado = "" Then Return Nothing

        Dim re As String = "" 'String resultado
        Dim i As Short 'Indice para recorrer el string
        Dim cadena As String
        Try
            ' Starting at 7 skips the random group. For 24 characters, i takes 7, 13 and 19,
            ' giving three characters. A short trailing piece or an unknown group finds Nothing
            ' and adds nothing.
            For i = 7 To valorEncriptado.Length Step 6 'Empezamos en la posicion 7, ya que los 6 primeros caracteres corresponden a la letra aleatoria

                cadena = Mid(valorEncriptado, i, 6) 'Asignamos grupos de 6 caracteres a la variable 'cadena'
                re = re & hti(cadena) 'Buscamos en la hashtable la clave correpondiente al valor 'cadena'
                'y se lo asignamos a la variable re (cadena resultado)

            Next
        Catch ex As Exception
            MsgBox("Un error ha ocurrido en la desencriptación.")
        End Try

        Return re
    End Function


    Function DiasTrascurridosDesdeFecha(ByVal fecha As Date) As Long
        Dim dif As Long
        ' The absolute value makes past and future dates both give a positive count.
        dif = Math.Abs(DateDiff(DateInterval.Day, Now(), fecha, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))

        Return dif

    End Function
    ''' <summary>
    ''' The first eight characters are read as two-digit day, two-digit month and four-digit year,
    ''' then joined with slashes for CDate, which parses under the current culture. A past date
    ''' gives a positive result. Input shorter than eight characters, or input that will not parse,
    ''' returns 0.
    ''' </summary>
    Function DiasTrascurridosDesdeFecha(ByVal fechaddMMaaaa As String) As Long
        Dim dif As Long
        Dim x As Date

        If fechaddMMaaaa.Length < 8 Then
            Return 0
        End If

        Try
            x = CDate(Mid(fechaddMMaaaa, 1, 2) + "/" + Mid(fechaddMMaaaa, 3, 2) + "/" + Mid(fechaddMMaaaa, 5, 4))

            dif = DateDiff(DateInterval.Day, x, Now(), FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)

        Catch ex As Exception
            Return 0
        End Try
        Return dif

    End Function
End Class
