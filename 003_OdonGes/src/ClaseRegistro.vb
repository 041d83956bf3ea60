' Converts text into a string of six-character codes and back, and counts days from a date. Both
' directions use two tables built in the constructor: ht maps each letter A–Z and digit 0–9 to a
' code, and ht2 is its inverse, so Desencriptar can only read what Encriptar produced from the
' same table. The day counters stand on their own.
Imports System.Text
Public Class claseRegistro

    Public DiasCaducidad As Short = 120
    Public DiasAviso As Short = 100


    Private matrizBytes As Byte()
    Private matrizEntriptada As Byte()
    Private matrizDesencriptada As Byte()
    Private ue As New UTF8Encoding
    Private ht As Hashtable
    Private ht2 As Hashtable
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

        ' ht2 swaps keys and values, and Hashtable.Add throws on a repeated key, so every code in
        ' ht must stay distinct or construction fails.
        ht2 = New Hashtable
        Dim dict As DictionaryEntry
        For Each dict In ht

            ht2.Add(dict.Value, dict.Key)
        Next
    End Sub
    ''' <summary>
    ''' Returns a prefix code followed by one code per input character, with no separators. Example:
    ''' "ab" gives 6 + 6 + 6 = 18 characters. Empty input returns Nothing.
    ''' </summary>
    Function Encriptar(ByVal valorAencriptar As String) As String
        If valorAencriptar = "" Then Return Nothing
        Dim Rv As String
        Dim Chr0 As String

        Dim ra As New Random
        Randomize()
        Dim pr As Integer
        ' Random.Next excludes its upper bound, so pr is 65–90, the code of a letter A–Z, and the
        ' prefix can differ between calls for the same input.
        pr = ra.Next(65, 91)
        Chr0 = Chr(pr)
        Rv = ht(Chr0) & " "
        ' ht has only uppercase keys. A character with no key, such as a space or punctuation,
        ' looks up Nothing, adds no code and is lost.
        valorAencriptar = valorAencriptar.ToUpper
        Dim Indice As Short
        For Indice = 1 To valorAencriptar.Length
            Rv = Rv & " " & ht(Mid(valorAencriptar, Indice, 1))
        Next
        Rv = Rv.Replace(" ", "")
        Return Rv
    End Function
    ''' <summary>
    ''' Skips the six-character prefix and decodes six-character blocks from position 7. An
    ''' 18-character input reads 7–12 and 13–18. A block not in ht2, including a short trailing one,
    ''' adds nothing.
    ''' </summary>
    Function Desencriptar(ByVal valorEncriptado As String) As String
        If valorEncriptado = "" Then Return Nothing
        Dim Indice As Short
        Dim valorAlterado As String
        Dim Rv As String = ""
        Try
            For Indice = 7 To valorEncriptado.Length Step +6
                valorAlterado = Mid(valorEncriptado, Indice, 6)
                Rv = Rv & ht2(valorAlterado)
            Next
        Catch ex As Exception

            ' Shows a message and returns whatever was decoded before the exception.
            MsgBox("Un error ha ocurrido en la desencriptación.")
        End Try

        Return Rv
    End Function

    Function DiasTrascurridosDesdeFecha(ByVal fecha As Date) As Long
        ' Math.Abs gives the same count whether fecha is before or after now.
        Return Math.Abs(DateDiff(DateInterval.Day, Now, fecha))
    End Function

    ''' <summary>
    ''' Reads characters 1–2, 3–4 and 5–8 as day, month and year, and CDate parses them in the
    ''' current culture's date order. Short or unparsable input returns 0. A future date returns a
    ''' negative count.
    ''' </summary>
    Function DiasTrascurridosDesdeFecha(ByVal fechaddMMaaaa As String) As Long
        If fechaddMMaaaa.Length < 8 Then Return 0
        Dim aaaammdd As String
        Dim fechaAcomparar As Date
        Try
            aaaammdd = Mid(fechaddMMaaaa, 1, 2) & "/" & Mid(fechaddMMaaaa, 3, 2) & "/" & Mid(fechaddMMaaaa, 5, 4)

            fechaAcomparar = CDate(aaaammdd)
            Return DateDiff(DateInterval.Day, fechaAcomparar, Now)
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Class
