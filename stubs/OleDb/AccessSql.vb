' Stand-in for the Access database engine (OLE DB provider Microsoft.ACE.OLEDB.12.0): the Access SQL the
' programs send is turned here into SQLite SQL, which Mono.Data.Sqlite runs on the database file.
' Dates are stored as text 'yyyy-MM-dd HH:mm:ss'; Yes/No as -1/0; placeholders (? and @name) are bound by position.
' Text compares, sorts and LIKEs as Access does in Spanish (any case, Á with A; LIKE sees dates and numbers as their
' Spanish text); a number written with the decimal comma into a number column is stored as that number.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>Translation of Access SQL into SQLite statements.</summary>
    Friend Module AccessSql

        Friend Const FormatoFecha As String = "yyyy-MM-dd HH:mm:ss"
        Private ReadOnly Es As New CultureInfo("es-ES")
        Private ReadOnly ReFecha As New Regex("^\s*(\d{1,2})[/.-](\d{1,2})[/.-](\d{4}|\d{2})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?\s*([AaPp])?\.?\s*[Mm]?\.?)?\s*$")
        Private ReadOnly ReIso As New Regex("^\s*(\d{4})-(\d{1,2})-(\d{1,2})(?:[ T](\d{1,2}):(\d{2})(?::(\d{2}))?)?\s*$")
        ' Access functions that SQLite lacks or would read as keywords get another name.
        Private ReadOnly Renombradas As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"DATE", "ACCDATE"}, {"LEFT", "ACCLEFT"}, {"RIGHT", "ACCRIGHT"}}

        ''' <summary>A date written as text: d/m/yyyy (or m/d/yyyy when mesPrimero, as inside #…#) or yyyy-mm-dd,
        ''' with an optional time. Gives the stored form, or Nothing when the text is no date.</summary>
        Friend Function TextoAFecha(texto As String, mesPrimero As Boolean, Optional añoCorto As Boolean = False) As String
            Dim m = ReIso.Match(texto), a, b, y As Integer
            If m.Success Then
                y = CInt(m.Groups(1).Value) : a = CInt(m.Groups(2).Value) : b = CInt(m.Groups(3).Value)
                Return Componer(y, a, b, m)
            End If
            m = ReFecha.Match(texto)
            If Not m.Success OrElse (m.Groups(3).Length = 2 AndAlso Not añoCorto) Then Return Nothing
            a = CInt(m.Groups(1).Value) : b = CInt(m.Groups(2).Value) : y = CInt(m.Groups(3).Value)
            If m.Groups(3).Length = 2 Then y += If(y < 30, 2000, 1900)
            Dim mes = If(mesPrimero, a, b), dia = If(mesPrimero, b, a)
            ' Access rule: the first reading that makes a valid date wins.
            Return If(Componer(y, mes, dia, m), Componer(y, dia, mes, m))
        End Function

        Private Function Componer(y As Integer, mes As Integer, dia As Integer, m As Match) As String
            Const g = 4 ' hour, minute, second groups
            If mes < 1 OrElse mes > 12 OrElse dia < 1 OrElse y < 1 OrElse dia > DateTime.DaysInMonth(y, mes) Then Return Nothing
            Dim h = If(m.Groups(g).Success, CInt(m.Groups(g).Value), 0)
            Dim ampm = If(m.Groups.Count > 7, m.Groups(7).Value.ToUpper, "")
            If ampm = "P" AndAlso h < 12 Then h += 12
            If ampm = "A" AndAlso h = 12 Then h = 0
            If h > 23 Then Return Nothing
            Dim f As New DateTime(y, mes, dia, h, If(m.Groups(g + 1).Success, CInt(m.Groups(g + 1).Value), 0),
                                  If(m.Groups(g + 2).Success, CInt(m.Groups(g + 2).Value), 0))
            Return f.ToString(FormatoFecha, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Reads back a stored date (or any date text) as DateTime; Nothing when it is none.</summary>
        Friend Function LeerFecha(v As Object) As Object
            If TypeOf v Is DateTime Then Return v
            If v Is Nothing OrElse IsDBNull(v) Then Return Nothing
            Dim s = TextoAFecha(v.ToString, False)
            Dim f As DateTime
            If s IsNot Nothing Then Return DateTime.ParseExact(s, FormatoFecha, CultureInfo.InvariantCulture)
            If DateTime.TryParse(v.ToString, Es, DateTimeStyles.None, f) Then Return f
            Return Nothing
        End Function

        ''' <summary>A value as it is bound for SQLite (dates as text, True = -1).</summary>
        Friend Function ValorSqlite(v As Object, esFecha As Boolean) As Object
            If v Is Nothing Then Return DBNull.Value
            If TypeOf v Is DateTime Then Return CDate(v).ToString(FormatoFecha, CultureInfo.InvariantCulture)
            If TypeOf v Is Boolean Then Return If(CBool(v), -1, 0)
            If TypeOf v Is Single Then Return CDbl(CDec(CSng(v)))
            ' Currency values bound as Decimal become Double here, so an amount like 0.1 is stored
            ' inexactly; Access keeps Currency as an exact fixed-point value with four decimals.
            If TypeOf v Is Decimal Then Return CDbl(v)
            If TypeOf v Is Char Then Return v.ToString
            If TypeOf v Is String Then
                ' A String parameter that reads as a date is also bound as date text whatever the
                ' column's type, so a text column receives '2024-02-01 00:00:00' where Access
                ' would store the text as given.
                Dim s = TextoAFecha(CStr(v), False)
                If s Is Nothing AndAlso esFecha Then
                    Dim f = LeerFecha(v)
                    If f IsNot Nothing Then s = CDate(f).ToString(FormatoFecha, CultureInfo.InvariantCulture)
                End If
                If s IsNot Nothing Then Return s
            End If
            Return v
        End Function

        ''' <summary>Splits an Access text into SQLite statements. Placeholders become @p0, @p1…; usados(i) lists the
        ''' placeholder numbers each statement holds.</summary>
        Friend Function Traducir(texto As String, usados As List(Of List(Of Integer))) As List(Of String)
            Dim sentencias As New List(Of String)
            Dim sb As New StringBuilder, marcas As New List(Of Integer)
            Dim n = 0, i = 0, L = texto.Length
            While i < L
                Dim c = texto(i)
                If c = "'"c OrElse c = """"c Then
                    Dim j = i + 1, v As New StringBuilder
                    While j < L
                        If texto(j) = c Then
                            If j + 1 < L AndAlso texto(j + 1) = c Then v.Append(c) : j += 2 : Continue While
                            Exit While
                        End If
                        v.Append(texto(j)) : j += 1
                    End While
                    ' Any quoted literal that reads as a date, such as '1/2/2024', is stored in
                    ' this stub as the date text '2024-02-01 00:00:00', even when it goes into a
                    ' text column; Access keeps a string literal exactly as written.
                    Dim s = If(TextoAFecha(v.ToString, False), v.ToString)
                    sb.Append("'"c).Append(s.Replace("'", "''")).Append("'"c)
                    i = j + 1
                ElseIf c = "["c Then
                    Dim j = texto.IndexOf("]"c, i)
                    If j < 0 Then j = L - 1
                    sb.Append(texto, i, j - i + 1) : i = j + 1
                ElseIf c = "-"c AndAlso i + 1 < L AndAlso texto(i + 1) = "-"c Then
                    While i < L AndAlso texto(i) <> vbLf : i += 1 : End While
                ElseIf c = "/"c AndAlso i + 1 < L AndAlso texto(i + 1) = "*"c Then
                    Dim j = texto.IndexOf("*/", i + 2)
                    i = If(j < 0, L, j + 2)
                ElseIf c = "?"c OrElse (c = "@"c AndAlso i + 1 < L AndAlso texto(i + 1) <> "@"c) Then
                    i += 1
                    If c = "@"c Then
                        While i < L AndAlso (Char.IsLetterOrDigit(texto(i)) OrElse texto(i) = "_"c) : i += 1 : End While
                    End If
                    sb.Append("@p").Append(n) : marcas.Add(n) : n += 1
                ElseIf c = "@"c AndAlso String.Compare(texto, i, "@@IDENTITY", 0, 10, True) = 0 Then
                    sb.Append("last_insert_rowid()") : i += 10
                ElseIf c = "&"c Then
                    sb.Append(" || ") : i += 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j = i
                    While j < L AndAlso (Char.IsLetterOrDigit(texto(j)) OrElse texto(j) = "_"c) : j += 1 : End While
                    Dim w = texto.Substring(i, j - i)
                    Dim k = j
                    While k < L AndAlso texto(k) = " "c : k += 1 : End While
                    If w.Equals("TRUE", StringComparison.OrdinalIgnoreCase) Then
                        w = "-1"
                    ElseIf w.Equals("FALSE", StringComparison.OrdinalIgnoreCase) Then
                        w = "0"
                    ElseIf Renombradas.ContainsKey(w) AndAlso k < L AndAlso texto(k) = "("c Then
                        w = Renombradas(w)
                    End If
                    sb.Append(w) : i = j
                ElseIf c = ";"c Then
                    ' A trigger body holds its own ";": the statement ends at END;
                    Dim hecho = sb.ToString.Trim
                    If Regex.IsMatch(hecho, "^CREATE\s+(TEMP\w*\s+)?TRIGGER\b", RegexOptions.IgnoreCase) AndAlso
                       Not Regex.IsMatch(hecho, "\bEND$", RegexOptions.IgnoreCase) Then
                        sb.Append(c)
                    Else
                        ' Text holding several statements separated by ";" runs here as several
                        ' SQLite statements; Access accepts one statement per command and rejects
                        ' characters after the end of it.
                        Cerrar(sb, marcas, sentencias, usados)
                    End If
                    i += 1
                Else
                    ' #m/d/yyyy [h:mm:ss]# is a date (month first)
                    Dim j = If(c = "#"c, texto.IndexOf("#"c, i + 1), -1)
                    Dim f = If(j > 0, TextoAFecha(texto.Substring(i + 1, j - i - 1), True, True), Nothing)
                    If f IsNot Nothing Then
                        sb.Append("'"c).Append(f).Append("'"c) : i = j + 1
                    Else
                        sb.Append(c) : i += 1
                    End If
                End If
            End While
            Cerrar(sb, marcas, sentencias, usados)
            Return sentencias
        End Function

        Private Sub Cerrar(sb As StringBuilder, marcas As List(Of Integer), sentencias As List(Of String), usados As List(Of List(Of Integer)))
            Dim s = sb.ToString.Trim
            sb.Clear()
            If s = "" Then Exit Sub
            Dim extra As New List(Of String)
            s = Regex.Replace(s, "^DELETE\s+(?:\S+\.)?\*\s+FROM\b", "DELETE FROM", RegexOptions.IgnoreCase)
            ' TOP n -> LIMIT n at the end
            Dim m = Regex.Match(s, "^((?:CREATE\s+VIEW\s+(?:\[[^\]]*\]|\S+)\s+AS\s+)?\(?\s*SELECT\s+(?:DISTINCT\s+)?)TOP\s+(\d+)\s+", RegexOptions.IgnoreCase)
            ' LIMIT n returns exactly n rows; Access TOP n also returns every row tied with the
            ' last one on the ORDER BY, so it can give more than n.
            If m.Success Then s = m.Groups(1).Value & s.Substring(m.Length) & " LIMIT " & m.Groups(2).Value
            If Regex.IsMatch(s, "^(CREATE\s+TABLE|ALTER\s+TABLE)\b", RegexOptions.IgnoreCase) Then s = TiposAccess(s, extra)
            sentencias.Add(s) : usados.Add(New List(Of Integer)(marcas)) : marcas.Clear()
            For Each e In extra
                sentencias.Add(e) : usados.Add(New List(Of Integer))
            Next
        End Sub

        ''' <summary>Access DDL types into SQLite declared types; a Yes/No column gets triggers that store any
        ''' non-zero as -1, as Access does.</summary>
        Private Function TiposAccess(s As String, extra As List(Of String)) As String
            Dim partes = Regex.Split(s, "(\[[^\]]*\]|'(?:[^']|'')*')")
            For k = 0 To partes.Length - 1 Step 2
                Dim p = partes(k)
                p = Regex.Replace(p, "(?<!PRIMARY\s+KEY\s+)\b(?:COUNTER|AUTOINCREMENT|IDENTITY)(?:\s*\(\s*\d+\s*,\s*\d+\s*\))?(?:\s+NOT\s+NULL)?(?:\s+(?:CONSTRAINT\s+\S+\s+)?PRIMARY\s+KEY)?",
                                  "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\b(?:LONG|INT|INTEGER4)\b", "INTEGER", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\b(?:SHORT|INTEGER2)\b", "SMALLINT", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\b(?:BYTE|INTEGER1)\b", "TINYINT", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\b(?:SINGLE|FLOAT|FLOAT4|FLOAT8|IEEESINGLE|IEEEDOUBLE|NUMBER)\b", "DOUBLE", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\b(?:MEMO|LONGTEXT|LONGCHAR|NOTE|STRING)\b", "TEXT", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\b(?:BIT|LOGICAL|LOGICAL1|BOOLEAN)\b", "YESNO", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bMONEY\b", "CURRENCY", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\b(?:DATE|TIME|TIMESTAMP)\b", "DATETIME", RegexOptions.IgnoreCase)
                p = Regex.Replace(p, "\bWITH\s+COMP(?:RESSION)?\b", "", RegexOptions.IgnoreCase)
                ' Access compares text without regard to case
                p = Regex.Replace(p, "\b((?:N?VAR)?CHAR|TEXT)\b(\s*\(\s*\d+\s*\))?(?!\s*COLLATE)", "$1$2 COLLATE NOCASE", RegexOptions.IgnoreCase)
                partes(k) = p
            Next
            s = String.Concat(partes)
            Dim tabla As String = Nothing, defs As New List(Of String)
            Dim m = Regex.Match(s, "^CREATE\s+TABLE\s+(\[[^\]]+\]|[^\s(]+)\s*\((.*)\)\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                tabla = m.Groups(1).Value
                defs.AddRange(Regex.Split(m.Groups(2).Value, ",(?![^(]*\))"))
            Else
                m = Regex.Match(s, "^ALTER\s+TABLE\s+(\[[^\]]+\]|\S+)\s+ADD\s+(?:COLUMN\s+)?(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If m.Success Then tabla = m.Groups(1).Value : defs.Add(m.Groups(2).Value)
            End If
            ' A number column stores a number written with the decimal comma (text '12,5', as Access reads it in
            ' Spanish) as that number.
            For Each d In defs
                Dim c = Regex.Match(d, "^\s*(\[[^\]]+\]|\S+)\s+(YESNO|DOUBLE|CURRENCY)\b", RegexOptions.IgnoreCase)
                If tabla Is Nothing OrElse Not c.Success Then Continue For
                Dim t = tabla.Trim("["c, "]"c), col = c.Groups(1).Value.Trim("["c, "]"c)
                Dim sino = c.Groups(2).Value.ToUpper = "YESNO"
                For Each ev In {"INSERT", "UPDATE OF [" & col & "]"}
                    extra.Add(String.Format("CREATE TRIGGER [{4}_{0}_{1}_{2}] AFTER {3} ON [{0}] WHEN {5} BEGIN UPDATE [{0}] SET [{1}]={6} WHERE rowid=NEW.rowid; END",
                                            t, col, ev.Substring(0, 1), ev, If(sino, "sino", "num"),
                                            If(sino, "NEW.[" & col & "] NOT IN (0,-1)", "typeof(NEW.[" & col & "])='text' AND instr(NEW.[" & col & "],',')>0"),
                                            If(sino, "-1", "CAST(REPLACE(NEW.[" & col & "],',','.') AS REAL)")))
                Next
            Next
            Return s
        End Function

        ''' <summary>Registers the Access functions (once per process).</summary>
        Friend Sub RegistrarFunciones()
            Static hecho As Boolean
            If hecho Then Exit Sub
            hecho = True
            For Each t In {GetType(FnYEAR), GetType(FnMONTH), GetType(FnDAY), GetType(FnHOUR), GetType(FnMINUTE), GetType(FnMID),
                           GetType(FnACCLEFT), GetType(FnACCRIGHT), GetType(FnLEN), GetType(FnUCASE), GetType(FnLCASE), GetType(FnNZ),
                           GetType(FnNOW), GetType(FnACCDATE), GetType(FnDATEVALUE), GetType(FnVAL), GetType(FnCINT), GetType(FnCLNG),
                           GetType(FnCDBL), GetType(FnCSTR), GetType(FnINT), GetType(FnFORMAT), GetType(FnLIKE), GetType(ColNOCASE)}
                SqliteFunction.RegisterFunction(t)
            Next
        End Sub
    End Module

    ''' <summary>One Access function; the attribute of each subclass gives its name.</summary>
    Public MustInherit Class FuncionAccess
        Inherits SqliteFunction

        Public Overrides Function Invoke(a As Object()) As Object
            Dim nombre = Me.GetType.Name.Substring(2)
            Dim x = If(a.Length > 0, a(0), Nothing)
            If nombre = "NZ" Then Return If(IsDBNull(x), If(a.Length > 1, a(1), 0), x)
            If nombre = "NOW" Then Return DateTime.Now.ToString(AccessSql.FormatoFecha)
            If nombre = "ACCDATE" Then Return DateTime.Today.ToString(AccessSql.FormatoFecha)
            If x Is Nothing OrElse IsDBNull(x) Then Return DBNull.Value
            Dim s = x.ToString, f As Object = Nothing
            If {"YEAR", "MONTH", "DAY", "HOUR", "MINUTE", "DATEVALUE", "FORMAT"}.Contains(nombre) Then
                f = AccessSql.LeerFecha(x)
                If f Is Nothing AndAlso nombre <> "FORMAT" Then Return DBNull.Value
            End If
            Select Case nombre
                Case "YEAR" : Return CDate(f).Year
                Case "MONTH" : Return CDate(f).Month
                Case "DAY" : Return CDate(f).Day
                Case "HOUR" : Return CDate(f).Hour
                Case "MINUTE" : Return CDate(f).Minute
                Case "DATEVALUE" : Return CDate(f).Date.ToString(AccessSql.FormatoFecha)
                Case "MID" : Return If(a.Length > 2, Mid(s, CInt(a(1)), CInt(a(2))), Mid(s, CInt(a(1))))
                Case "ACCLEFT" : Return Strings.Left(s, CInt(a(1)))
                Case "ACCRIGHT" : Return Strings.Right(s, CInt(a(1)))
                Case "LEN" : Return s.Length
                Case "UCASE" : Return s.ToUpper
                Case "LCASE" : Return s.ToLower
                Case "VAL" : Return Conversion.Val(s)
                ' CINT here gives a Long with no range check, so CINT(40000) yields 40000; in
                ' Access, CInt beyond the Integer range (-32768 to 32767) is an overflow error.
                Case "CINT", "CLNG" : Return CLng(Math.Round(CDbl(x), MidpointRounding.ToEven))
                Case "CDBL" : Return CDbl(x)
                Case "CSTR" : Return s
                Case "INT" : Return Math.Floor(CDbl(x))
                ' Strings.Format reads the pattern with .NET rules, so "mm" after "dd/" means
                ' minutes here (15/05/2026 10:05 with "dd/mm/yyyy" gives 15/05/2026); Access's
                ' Format reads it as the month.
                Case "FORMAT" : Return Strings.Format(If(f IsNot Nothing AndAlso TypeOf x Is String, f, x), CStr(a(1)))
            End Select
            Return DBNull.Value
        End Function
    End Class

    ''' <summary>Access compares and sorts text as the Spanish locale does, without regard to case (Ñ = ñ, Á with A);
    ''' SQLite's own NOCASE and LIKE fold ASCII letters only.</summary>
    <SqliteFunction(Name:="NOCASE", FuncType:=FunctionType.Collation)> Public Class ColNOCASE
        Inherits SqliteFunction
        Private Shared ReadOnly Comparador As CompareInfo = New CultureInfo("es-ES").CompareInfo
        Public Overrides Function Compare(x As String, y As String) As Integer
            Return Comparador.Compare(x, y, CompareOptions.IgnoreCase)
        End Function
    End Class

    ''' <summary>x LIKE patrón (SQLite calls like(patrón, x)): % and _ as wildcards, in any case. A date or a number is
    ''' matched as the text Access makes of it (Spanish settings: 15/12/2026 10:05:00, 12,5).</summary>
    <SqliteFunction(Name:="LIKE", Arguments:=2, FuncType:=FunctionType.Scalar)> Public Class FnLIKE
        Inherits SqliteFunction
        Private Shared ReadOnly Es As New CultureInfo("es-ES")
        Public Overrides Function Invoke(a As Object()) As Object
            If IsDBNull(a(0)) OrElse IsDBNull(a(1)) Then Return DBNull.Value
            ' Regex.Escape makes "[" and "]" match themselves, so a pattern like '[a-c]%' looks
            ' for those literal characters; Access LIKE treats brackets as a character list or
            ' range.
            Dim patron = "^" & Regex.Escape(a(0).ToString).Replace("%", ".*").Replace("_", ".") & "$"
            Dim texto = Convert.ToString(a(1), Es)
            If Regex.IsMatch(texto, "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then
                Dim f = CDate(AccessSql.LeerFecha(texto))
                texto = f.ToString(If(f.TimeOfDay = TimeSpan.Zero, "dd/MM/yyyy", "dd/MM/yyyy H:mm:ss"), Es)
            End If
            Return If(Regex.IsMatch(texto, patron, RegexOptions.IgnoreCase Or RegexOptions.Singleline Or RegexOptions.CultureInvariant), 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="YEAR", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnYEAR : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="MONTH", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnMONTH : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="DAY", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnDAY : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="HOUR", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnHOUR : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="MINUTE", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnMINUTE : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="MID", Arguments:=-1, FuncType:=FunctionType.Scalar)> Public Class FnMID : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="ACCLEFT", Arguments:=2, FuncType:=FunctionType.Scalar)> Public Class FnACCLEFT : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="ACCRIGHT", Arguments:=2, FuncType:=FunctionType.Scalar)> Public Class FnACCRIGHT : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="LEN", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnLEN : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnUCASE : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="LCASE", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnLCASE : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="NZ", Arguments:=-1, FuncType:=FunctionType.Scalar)> Public Class FnNZ : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="NOW", Arguments:=0, FuncType:=FunctionType.Scalar)> Public Class FnNOW : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="ACCDATE", Arguments:=0, FuncType:=FunctionType.Scalar)> Public Class FnACCDATE : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="DATEVALUE", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnDATEVALUE : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="VAL", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnVAL : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="CINT", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnCINT : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="CLNG", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnCLNG : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="CDBL", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnCDBL : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="CSTR", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnCSTR : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="INT", Arguments:=1, FuncType:=FunctionType.Scalar)> Public Class FnINT : Inherits FuncionAccess : End Class
    <SqliteFunction(Name:="FORMAT", Arguments:=2, FuncType:=FunctionType.Scalar)> Public Class FnFORMAT : Inherits FuncionAccess : End Class

End Namespace
