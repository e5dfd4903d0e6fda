' Stands in for SQL Server's data types, implicit/explicit conversions and the Korean_Wansung_CI_AS
' collation: values live in SQLite as Long (int types, bit), Double (decimal) or String
' (text; date/datetime as 'yyyy-MM-dd HH:mm:ss.fff').
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Microsoft.SqlServer.TransactSql.ScriptDom
Imports Mono.Data.Sqlite

Friend Class SqlErr
    Inherits Exception
    Public Number As Integer
    Public Sub New(number As Integer, text As String)
        MyBase.New(text)
        Me.Number = number
    End Sub
End Class

Friend Class TT
    Public N As String, L As Integer, P As Byte, S As Byte
    Public Sub New(n As String, Optional l As Integer = 0, Optional p As Byte = 0, Optional s As Byte = 0)
        Me.N = n : Me.L = l : Me.P = p : Me.S = s
    End Sub
    Public Shared ReadOnly Int As New TT("int"), BigInt As New TT("bigint"), Null As New TT("null"),
        DateTimeT As New TT("datetime"), Bit As New TT("bit")
    Public Shared Function Str(l As Integer, Optional uni As Boolean = True) As TT
        Return New TT(If(uni, "nvarchar", "varchar"), l)
    End Function
    Public Function IsStr() As Boolean
        Return N = "nvarchar" OrElse N = "varchar" OrElse N = "nchar" OrElse N = "char"
    End Function
    Public Function IsFixed() As Boolean
        Return N = "nchar" OrElse N = "char"
    End Function
    Public Function IsInt() As Boolean
        Return N = "int" OrElse N = "bigint" OrElse N = "bit"
    End Function
    Public Function IsNum() As Boolean
        Return IsInt() OrElse N = "decimal"
    End Function
    Public Function IsDate() As Boolean
        Return N = "date" OrElse N = "datetime"
    End Function
    Public Function Rank() As Integer
        Return Array.IndexOf({"null", "char", "varchar", "nchar", "nvarchar", "bit", "int", "bigint", "decimal", "date", "datetime"}, N)
    End Function
    Public Function Code() As String
        If IsStr() Then Return N & "(" & If(L < 0, "max", L.ToString()) & ")"
        If N = "decimal" Then Return "decimal(" & P & "," & S & ")"
        Return N
    End Function
    Public Function Affinity() As String
        If IsInt() Then Return If(N = "bigint", "BIGINT", "INT")
        If IsNum() Then Return "REAL"
        Return "TEXT"
    End Function
    Public Shared Function Higher(a As TT, b As TT) As TT
        If a.N = "decimal" AndAlso b.N = "decimal" AndAlso (a.P <> b.P OrElse a.S <> b.S) Then Return New TT("decimal", 0, 38, Math.Max(a.S, b.S))
        Return If(b.Rank() > a.Rank(), b, a)
    End Function
    Private Shared ReadOnly Cache As New Dictionary(Of String, TT)
    Public Shared Function Parse(code As String, Optional defLen As Integer = 1) As TT
        SyncLock Cache
            Dim t As TT = Nothing
            If Cache.TryGetValue(code, t) Then Return t
        End SyncLock
        Dim m = Regex.Match(code.Trim().ToLowerInvariant(), "^([a-z0-9_]+)\s*(?:\(\s*(max|\d+)\s*(?:,\s*(\d+)\s*)?\))?$")
        If Not m.Success Then Throw New SqlErr(2715, "Column, parameter, or variable: Cannot find data type " & code & ".")
        Dim a = -2, b = -2
        If m.Groups(2).Success Then a = If(m.Groups(2).Value = "max", -1, CInt(m.Groups(2).Value))
        If m.Groups(3).Success Then b = CInt(m.Groups(3).Value)
        Dim r = Make(m.Groups(1).Value, a, b, defLen)
        SyncLock Cache
            Cache(code) = r
        End SyncLock
        Return r
    End Function
    ' a/b: the type's parameters, -2 when not given, -1 for max
    Public Shared Function Make(name As String, a As Integer, b As Integer, defLen As Integer) As TT
        Select Case name
            Case "int" : Return Int
            Case "bigint", "bit", "date", "datetime" : Return New TT(name)
            Case "decimal", "numeric" : Return New TT("decimal", 0, CByte(If(a > 0, a, 18)), CByte(If(b >= 0, b, 0)))
            Case "nvarchar", "varchar", "nchar", "char" : Return New TT(name, If(a = -2, defLen, a))
        End Select
        ' Types other than int, bigint, bit, decimal/numeric, date, datetime and the four
        ' character types raise 2715 in this stub; SQL Server also has smallint, tinyint, float,
        ' money, datetime2 and others.
        Throw New SqlErr(2715, "Column, parameter, or variable: Cannot find data type " & name & ".")
    End Function
    Public Shared Function FromDom(dt As DataTypeReference, defLen As Integer) As TT
        Dim ps As New List(Of Integer)
        Dim pd = TryCast(dt, ParameterizedDataTypeReference)
        If pd IsNot Nothing Then
            For Each lt In pd.Parameters
                ps.Add(If(TypeOf lt Is MaxLiteral, -1, CInt(lt.Value)))
            Next
        End If
        Return Make(dt.Name.BaseIdentifier.Value.ToLowerInvariant(), If(ps.Count > 0, ps(0), -2), If(ps.Count > 1, ps(1), -2), defLen)
    End Function
End Class

Friend Module Conv
    ' an error raised inside a SQLite callback; the statement's runner throws it afterwards
    <ThreadStatic> Public Pending As Exception
    Private ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Private ReadOnly DateFormats As String() = {"yyyy-MM-dd", "yyyy-M-d", "yyyy-MM-dd HH:mm:ss", "yyyy-M-d H:m:s", "yyyy-MM-dd HH:mm:ss.FFFFFFF",
        "yyyy-M-d H:m:s.FFFFFFF", "yyyy-MM-dd HH:mm", "yyyy-M-d H:m", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.FFFFFFF", "yyyyMMdd",
        "yyyyMMdd HH:mm:ss", "yyyyMMdd HH:mm:ss.FFF", "yyyy/M/d", "yyyy/M/d H:m:s", "yyyy/M/d H:m:s.FFF", "yyyy.M.d", "M/d/yyyy", "M/d/yyyy H:m:s",
        "M/d/yyyy h:m:s tt", "M/d/yyyy h:mmtt", "MMM d yyyy h:mmtt", "MMM d yyyy h:mm:sstt", "MMM d yyyy h:mm:ss:ffftt", "MMM d yyyy", "MMM d yyyy H:mm",
        "MMM d yyyy H:mm:ss", "d MMM yyyy", "d MMM yyyy H:mm:ss", "yyyy-MM-dd h:mm:ss tt", "yyyy-MM-dd h:mmtt"}

    Public Function NormDate(d As DateTime) As String
        ' Milliseconds are kept exactly in this stub; SQL Server's datetime rounds them to
        ' increments of .000, .003 or .007 seconds.
        Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
    End Function
    Public Function ParseDate(s As String, Optional fail As Boolean = True) As DateTime?
        Dim t = Regex.Replace(s.Trim(), "\s+", " ")
        Dim d As DateTime
        If DateTime.TryParseExact(t, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
        If Not fail Then Return Nothing
        Throw New SqlErr(241, "Conversion failed when converting date and/or time from character string.")
    End Function
    Public Function FmtDate(s As String, isDateOnly As Boolean, style As Integer) As String
        Dim d = DateTime.ParseExact(s, "yyyy-MM-dd HH:mm:ss.fff", Inv)
        If isDateOnly Then Return d.ToString("yyyy-MM-dd", Inv)
        If style = 25 Then Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
        ' Only style 0 (also used when no style is given) and 25 are accepted for datetime to
        ' string; SQL Server also accepts 100, 120, 21, 121, 101, 112 and other styles, which
        ' raise 281 here.
        If style <> 0 Then Throw New SqlErr(281, style & " is not a valid style number when converting from datetime to a character string.")
        Dim mdy = d.ToString("MMM", Inv) & " " & d.Day.ToString().PadLeft(2) & " " & d.ToString("yyyy", Inv)
        Return mdy & " " & d.ToString("%h", Inv).PadLeft(2) & d.ToString(":mm", Inv) & d.ToString("tt", Inv)
    End Function

    ' a .NET value (from a client parameter) into its storage form and type
    Public Function FromNet(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        If TypeOf v Is DateTime Then Return NormDate(CDate(v))
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is String Then Return v
        Return Convert.ToInt64(v)
    End Function
    Public Function NetType(v As Object) As TT
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return TT.Null
        If TypeOf v Is Boolean Then Return TT.Bit
        If TypeOf v Is DateTime Then Return TT.DateTimeT
        If TypeOf v Is Decimal Then Return New TT("decimal", 0, 38, 10)
        If TypeOf v Is String Then Return TT.Str(Math.Max(1, CStr(v).Length))
        Return TT.BigInt
    End Function
    ' storage value into the client's .NET type for t
    Public Function ToNet(v As Object, t As TT) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Select Case t.N
            Case "int", "null" : Return CInt(v)
            Case "bigint" : Return CLng(v)
            Case "bit" : Return CLng(v) <> 0
            Case "decimal" : Return Math.Round(CDec(v), CInt(t.S))
            Case "date", "datetime" : Return DateTime.ParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss.fff", Inv)
        End Select
        Return CStr(v)
    End Function

    Private Function ErrConv(v As Object, f As TT, t As TT) As SqlErr
        If t.IsDate() Then Return New SqlErr(241, "Conversion failed when converting date and/or time from character string.")
        If t.N = "decimal" Then Return New SqlErr(8114, "Error converting data type " & f.N & " to numeric.")
        Return New SqlErr(245, "Conversion failed when converting the " & If(f.IsStr(), f.N, "nvarchar") & " value '" & CStr(v) & "' to data type " & t.N & ".")
    End Function

    Public Function NumStr(v As Object, f As TT) As String
        If TypeOf v Is Double Then
            Dim d = CDbl(v)
            If f.N = "decimal" Then Return d.ToString("F" & f.S, Inv)
            Return d.ToString("R", Inv)
        End If
        Return Convert.ToString(v, Inv)
    End Function

    ' converts a storage value of type f into type t. store: into a table column (too long raises 8152)
    Public Function Cv(v As Object, f As TT, t As TT, Optional style As Integer = -1, Optional store As Boolean = False) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
        If TypeOf v Is Integer OrElse TypeOf v Is Boolean Then v = CLng(v)
        ' Decimal values are held as Double in this stub, so they keep about 15 to 17 significant
        ' digits, while SQL Server's decimal is exact up to 38 digits.
        If TypeOf v Is Decimal Then v = CDbl(v)
        If t.IsStr() Then
            Dim s As String
            If TypeOf v Is String AndAlso f.IsDate() Then
                s = FmtDate(CStr(v), f.N = "date", If(style < 0, 0, style))
            ElseIf TypeOf v Is String Then
                s = CStr(v)
            Else
                s = NumStr(v, f)
            End If
            If t.L > 0 AndAlso s.Length > t.L Then
                If store AndAlso s.Substring(t.L).Trim(" "c) <> "" Then Throw New SqlErr(8152, "String or binary data would be truncated.")
                s = s.Substring(0, t.L)
            End If
            If t.IsFixed() AndAlso t.L > 0 AndAlso s.Length < t.L Then s = s.PadRight(t.L)
            Return s
        End If
        If t.IsInt() Then
            Dim r As Long
            If TypeOf v Is Long Then
                r = CLng(v)
            ElseIf TypeOf v Is Double Then
                r = CLng(Math.Truncate(CDbl(v)))
            ElseIf f.IsDate() Then
                Dim d = DateTime.ParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss.fff", Inv)
                r = CLng(Math.Round((d - New DateTime(1900, 1, 1)).TotalDays))
            Else
                Dim s = CStr(v).Trim()
                If t.N = "bit" AndAlso s.Equals("true", StringComparison.OrdinalIgnoreCase) Then Return 1L
                If t.N = "bit" AndAlso s.Equals("false", StringComparison.OrdinalIgnoreCase) Then Return 0L
                If s = "" Then
                    r = 0
                ElseIf Not Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, r) Then
                    Dim dd As Double
                    If t.N = "bit" AndAlso Double.TryParse(s, NumberStyles.Float, Inv, dd) Then Return If(dd <> 0, 1L, 0L)
                    Throw ErrConv(v, f, t)
                End If
            End If
            Select Case t.N
                Case "bit" : Return If(r <> 0, 1L, 0L)
                Case "int" : If r > Integer.MaxValue OrElse r < Integer.MinValue Then Throw New SqlErr(8115, "Arithmetic overflow error converting expression to data type int.")
            End Select
            Return r
        End If
        If t.IsNum() Then
            Dim d As Double
            If TypeOf v Is Long OrElse TypeOf v Is Double Then
                d = CDbl(v)
            ElseIf f.IsDate() Then
                d = (DateTime.ParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss.fff", Inv) - New DateTime(1900, 1, 1)).TotalDays
            ElseIf Not Double.TryParse(CStr(v).Trim(), NumberStyles.Float, Inv, d) Then
                Throw ErrConv(v, f, t)
            End If
            ' No precision check is made, so a value too large for decimal(p,s) is kept after
            ' rounding to the scale, where SQL Server raises overflow error 8115.
            Return Math.Round(d, t.S, MidpointRounding.AwayFromZero)
        End If
        If t.IsDate() Then
            Dim d As DateTime
            If TypeOf v Is Long OrElse TypeOf v Is Double Then
                d = New DateTime(1900, 1, 1).AddDays(CDbl(v))
            ElseIf f.IsDate() Then
                d = DateTime.ParseExact(CStr(v), "yyyy-MM-dd HH:mm:ss.fff", Inv)
            Else
                d = ParseDate(CStr(v)).Value
            End If
            If t.N = "date" Then d = d.Date
            Return NormDate(d)
        End If
        Return v
    End Function

    ' whether a value of type f must pass through Cv to become type t
    Public Function NeedConv(f As TT, t As TT, store As Boolean) As Boolean
        If f.N = "null" Then Return False
        If f.N = t.N Then
            If t.IsStr() Then Return Not (t.L < 0 OrElse (f.L > 0 AndAlso f.L <= t.L AndAlso (Not t.IsFixed() OrElse f.L = t.L)))
            If t.N = "decimal" Then Return f.S <> t.S
            Return False
        End If
        If f.IsInt() AndAlso t.IsInt() Then Return t.N = "bit" OrElse f.Rank() > t.Rank() OrElse store
        If f.IsInt() AndAlso t.N = "decimal" Then Return store
        If f.N = "date" AndAlso t.N = "datetime" Then Return False
        Return True
    End Function

    Public Function Lit(v As Object) As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return "NULL"
        If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
        If TypeOf v Is Double Then
            Dim s = CDbl(v).ToString("R", Inv)
            If Not s.Contains(".") AndAlso Not s.Contains("E") Then s &= ".0"
            Return s
        End If
        Return Convert.ToString(v, Inv)
    End Function

    Public Function CollKey(s As String) As String
        Return s.TrimEnd(" "c).ToUpperInvariant()
    End Function

    Public Function LikeRegex(p As String, esc As String) As Regex
        Dim sb As New Text.StringBuilder("^")
        Dim i = 0
        While i < p.Length
            Dim c = p(i)
            If esc IsNot Nothing AndAlso esc.Length > 0 AndAlso c = esc(0) AndAlso i + 1 < p.Length Then
                i += 1 : sb.Append(Regex.Escape(p(i).ToString()))
            ElseIf c = "%"c Then
                sb.Append(".*")
            ElseIf c = "_"c Then
                sb.Append(".")
            ElseIf c = "["c AndAlso p.IndexOf("]"c, i + 1) > i Then
                Dim j = p.IndexOf("]"c, i + 1)
                Dim body = p.Substring(i + 1, j - i - 1)
                Dim neg = body.StartsWith("^")
                If neg Then body = body.Substring(1)
                sb.Append("[" & If(neg, "^", "") & Regex.Escape(body).Replace("\-", "-") & "]")
                i = j
            Else
                sb.Append(Regex.Escape(c.ToString()))
            End If
            i += 1
        End While
        Return New Regex(sb.Append("$").ToString(), RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    End Function
End Module

<SqliteFunction(Name:="TSQL", FuncType:=FunctionType.Collation)>
Friend Class TCollation
    Inherits SqliteFunction
    Public Overrides Function Compare(a As String, b As String) As Integer
        ' Strings compare here by ordinal code point after upper-casing and trimming trailing
        ' spaces; SQL Server's Korean_Wansung_CI_AS compares linguistically and, lacking _KS and
        ' _WS, also ignores kana and width differences, so ordering and some equalities differ.
        Return String.CompareOrdinal(CollKey(a), CollKey(b))
    End Function
End Class

' TF('NAME', args...): the T-SQL built-ins that SQLite lacks or does differently
<SqliteFunction(Name:="TF", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Friend Class TFunc
    Inherits SqliteFunction
    Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture
    Public Overrides Function Invoke(a() As Object) As Object
        Try
            Dim r = Run(CStr(a(0)), a)
            Return If(r, DBNull.Value)
        Catch ex As Exception
            If Pending Is Nothing Then Pending = ex
            Return DBNull.Value
        End Try
    End Function
    Private Shared Function Nul(o As Object) As Boolean
        Return o Is Nothing OrElse TypeOf o Is DBNull
    End Function
    Private Shared Function Run(f As String, a() As Object) As Object
        Select Case f
            Case "CONV" ' v, from, to, style, store
                Return Cv(a(1), TT.Parse(CStr(a(2))), TT.Parse(CStr(a(3))), CInt(a(4)), CLng(a(5)) <> 0)
            Case "LIKE"
                If Nul(a(1)) OrElse Nul(a(2)) Then Return Nothing
                Return If(LikeRegex(CStr(a(2)), If(Nul(a(3)), Nothing, CStr(a(3)))).IsMatch(CStr(a(1))), 1L, 0L)
        End Select
        For i = 1 To a.Length - 1
            If Nul(a(i)) Then Return Nothing
        Next
        Select Case f
            Case "LEFT", "RIGHT"
                Dim s = CStr(a(1)), n = CInt(a(2))
                If n < 0 Then Throw New SqlErr(536, "Invalid length parameter passed to the " & f.ToLower() & " function.")
                If n >= s.Length Then Return s
                Return If(f = "LEFT", s.Substring(0, n), s.Substring(s.Length - n))
            Case "SUBSTRING"
                Dim s = CStr(a(1)), st = CLng(a(2)), n = CLng(a(3))
                If n < 0 Then Throw New SqlErr(537, "Invalid length parameter passed to the substring function.")
                Dim e = Math.Min(st + n, s.Length + 1L)
                st = Math.Max(st, 1L)
                Return If(e <= st, "", s.Substring(CInt(st - 1), CInt(e - st)))
        End Select
        Throw New SqlErr(195, "'" & f & "' is not a recognized built-in function name.")
    End Function
End Class
