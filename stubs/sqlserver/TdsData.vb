' Stand-in for Microsoft SQL Server: TDS 7.4 token writing (results, messages, packets) and RPC parameter reading.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Friend Class TdsWriter
    ''' <summary>
    ''' Every string column and the login's collation change carry this one fixed collation, whereas
    ''' SQL Server reports the collation of the database and of each column.
    ''' </summary>
    Public Shared ReadOnly Collation As Byte() = {&H12, &H4, &HD0, 0, 0}   ' LCID 0x0412 (Korean), ignore case/kana/width
    Public Buf As New MemoryStream

    Sub B(x As Integer)
        Buf.WriteByte(CByte(x And &HFF))
    End Sub
    Sub Bytes(x As Byte())
        Buf.Write(x, 0, x.Length)
    End Sub
    Sub U16(x As Integer)
        B(x) : B(x >> 8)
    End Sub
    Sub I32(x As Integer)
        Bytes(BitConverter.GetBytes(x))
    End Sub
    Sub I64(x As Long)
        Bytes(BitConverter.GetBytes(x))
    End Sub
    Sub BVarChar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub EnvString(type As Integer, newValue As String, oldValue As String)
        B(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length)) : B(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub
    Sub EnvBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        B(&HE3) : U16(3 + newValue.Length + oldValue.Length) : B(type)
        B(newValue.Length) : Bytes(newValue) : B(oldValue.Length) : Bytes(oldValue)
    End Sub
    Sub LoginAck()
        Const prog = "Microsoft SQL Server"
        ' The acknowledgement always reports TDS 7.4 and server version 15.0.2000 whatever the
        ' client sent, whereas SQL Server answers with the lower of its own and the client's TDS
        ' version.
        B(&HAD) : U16(10 + 2 * prog.Length) : B(1) : Bytes({&H74, 0, 0, 4}) : BVarChar(prog) : Bytes({15, 0, 7, &HD0})
    End Sub
    Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub
    Sub Message(m As SqlMessage)
        ' The server name is always the fixed text sqlserver and the procedure name is always
        ' empty, whereas SQL Server fills in its instance name and, inside a procedure, that
        ' procedure's name.
        Dim text = If(m.Text, ""), server = "sqlserver"
        B(If(m.IsError, &HAA, &HAB))
        U16(4 + 1 + 1 + 2 + 2 * text.Length + 1 + 2 * server.Length + 1 + 4)
        I32(m.Number) : B(m.State) : B(m.Severity)
        U16(text.Length) : Bytes(Encoding.Unicode.GetBytes(text)) : BVarChar(server) : B(0) : I32(m.LineNumber)
    End Sub

    ''' <summary>
    ''' Types not listed here, varchar or nvarchar longer than 4000 or without a length, and varchar
    ''' itself are all announced and sent as Unicode nvarchar, most of them as nvarchar(max) text,
    ''' whereas SQL Server sends each column in its own type.
    ''' </summary>
    Private Shared Function Kind(c As SqlColumn) As String
        Dim t = If(c.TypeName, "").ToLowerInvariant()
        Select Case t
            Case "int", "bigint", "bit", "date", "datetime", "decimal", "nchar"
                Return t
            Case "nvarchar", "varchar"
                Return If(c.MaxLength > 0 AndAlso c.MaxLength <= 4000, "nvarchar", "max")
        End Select
        Return "max"
    End Function

    Sub ColMetadata(cols As List(Of SqlColumn))
        B(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0) : U16(&H9)
            Select Case Kind(c)
                Case "int" : B(&H26) : B(4)
                Case "bigint" : B(&H26) : B(8)
                Case "bit" : B(&H68) : B(1)
                Case "date" : B(&H28)
                Case "datetime" : B(&H6F) : B(8)
                Case "decimal" : B(&H6A) : B(17) : B(If(c.Precision = 0, 18, c.Precision)) : B(c.Scale)
                Case "nchar" : B(&HEF) : U16(2 * Math.Max(1, Math.Min(c.MaxLength, 4000))) : Bytes(Collation)
                Case "nvarchar" : B(&HE7) : U16(2 * c.MaxLength) : Bytes(Collation)
                Case Else : B(&HE7) : U16(&HFFFF) : Bytes(Collation)
            End Select
            BVarChar(If(c.Name, ""))
        Next
    End Sub

    Sub Row(cols As List(Of SqlColumn), values As Object())
        B(&HD1)
        For i = 0 To cols.Count - 1
            Dim v = values(i), c = cols(i), k = Kind(c)
            If v Is Nothing OrElse TypeOf v Is DBNull Then
                Select Case k
                    Case "nchar", "nvarchar" : U16(&HFFFF)
                    Case "max" : I64(-1)
                    Case Else : B(0)
                End Select
                Continue For
            End If
            Select Case k
                Case "int" : B(4) : I32(Convert.ToInt32(v))
                Case "bigint" : B(8) : I64(Convert.ToInt64(v))
                Case "bit" : B(1) : B(If(Convert.ToBoolean(v), 1, 0))
                Case "date" : B(3) : Dim d = CInt((Convert.ToDateTime(v).Date - Date.MinValue).TotalDays) : B(d) : B(d >> 8) : B(d >> 16)
                Case "datetime"
                    Dim dt = Convert.ToDateTime(v), ticks = CLng(Math.Round(dt.TimeOfDay.TotalMilliseconds * 0.3)), days = CInt((dt.Date - #1/1/1900#).TotalDays)
                    If ticks >= 25920000 Then ticks = 0 : days += 1
                    B(8) : I32(days) : I32(CInt(ticks))
                Case "decimal"
                    Dim m = Math.Round(Convert.ToDecimal(v), c.Scale, MidpointRounding.AwayFromZero)
                    Dim bits = Decimal.GetBits(Decimal.Truncate(Math.Abs(m) * CDec(Math.Pow(10, c.Scale))))
                    B(17) : B(If(m < 0, 0, 1)) : I32(bits(0)) : I32(bits(1)) : I32(bits(2)) : I32(0)
                Case "nchar", "nvarchar"
                    Dim s = Convert.ToString(v)
                    If k <> "nvarchar" AndAlso c.MaxLength > 0 Then s = s.PadRight(c.MaxLength)
                    U16(2 * s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
                Case Else
                    Dim s = If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
                    I64(2 * s.Length)
                    If s.Length > 0 Then I32(2 * s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
                    I32(0)
            End Select
        Next
    End Sub

    ' Sends the buffer as packets of type 4 (tabular result) of at most packetSize bytes each.
    Sub Send(s As Stream, packetSize As Integer, spid As Integer)
        If Buf.Length = 0 Then Return
        Dim data = Buf.ToArray(), pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos), last = pos + n >= data.Length
            Dim h As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), CByte(spid >> 8), CByte(spid And &HFF), CByte(id And &HFF), 0}
            s.Write(h, 0, 8) : s.Write(data, pos, n)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        s.Flush()
        Buf.SetLength(0)
    End Sub
End Class

Friend Class TdsReader
    Public D As Byte(), P As Integer
    Sub New(data As Byte())
        D = data
    End Sub
    Function B() As Integer
        P += 1 : Return D(P - 1)
    End Function
    Function U16() As Integer
        P += 2 : Return D(P - 2) Or (CInt(D(P - 1)) << 8)
    End Function
    Function I32() As Integer
        P += 4 : Return BitConverter.ToInt32(D, P - 4)
    End Function
    Function Take(n As Integer) As Byte()
        Dim r(n - 1) As Byte
        Array.Copy(D, P, r, 0, n) : P += n : Return r
    End Function
    Function Str(chars As Integer) As String
        P += 2 * chars : Return Encoding.Unicode.GetString(D, P - 2 * chars, 2 * chars)
    End Function
    Function BVarChar() As String
        Return Str(B())
    End Function
    Sub SkipAllHeaders()
        P = I32()
    End Sub

    Private Function Plp() As Byte()
        Dim total = BitConverter.ToInt64(D, P) : P += 8
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim n = I32()
            If n = 0 Then Exit Do
            ms.Write(D, P, n) : P += n
        Loop
        Return ms.ToArray()
    End Function

    ' One RPC parameter (Int32/Int64, Boolean, DateTime or String from SqlClient): name, status flags, TYPE_INFO and value.
    Function Param() As SqlParam
        Dim p As New SqlParam With {.Name = BVarChar()}
        B()
        Dim t = B(), v As Object = DBNull.Value
        Select Case t
            Case &H26
                Dim n = B(), l = B()
                p.TypeName = If(n = 8, "bigint", "int")
                If l = 4 Then v = I32()
                If l = 8 Then v = BitConverter.ToInt64(Take(8), 0)
            Case &H68
                B() : p.TypeName = "bit"
                If B() = 1 Then v = B() <> 0
            Case &H6F
                B() : p.TypeName = "datetime"
                If B() = 8 Then v = #1/1/1900#.AddDays(I32()).AddMilliseconds(Math.Round((I32() And &HFFFFFFFFL) / 0.3))
            Case &HE7
                Dim max = U16(), raw As Byte()
                Take(5)
                If max = &HFFFF Then
                    raw = Plp()
                Else
                    Dim l = U16()
                    raw = If(l = &HFFFF, Nothing, Take(l))
                End If
                p.TypeName = "nvarchar" & If(max = &HFFFF, "(max)", "(" & max \ 2 & ")")
                If raw IsNot Nothing Then v = Encoding.Unicode.GetString(raw)
            Case Else
                Throw New NotSupportedException("RPC parameter type 0x" & t.ToString("X2") & " is not supported by the stand-in")
        End Select
        p.Value = v
        Return p
    End Function

    ' "@a int, @b nvarchar(10), @c decimal(18,2)" -> name to type.
    Shared Function ParseDeclarations(s As String) As Dictionary(Of String, String)
        Dim r As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each m As Match In Regex.Matches(If(s, ""), "(@[^\s,]+)\s+([^,(]+(\([^)]*\))?)")
            r(m.Groups(1).Value) = m.Groups(2).Value.Trim()
        Next
        Return r
    End Function
End Class
