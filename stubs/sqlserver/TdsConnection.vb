' Stand-in for Microsoft SQL Server: one TDS 7.4 client connection (PRELOGIN, LOGIN7, SQL batch, RPC, transaction manager, attention).
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Friend Class TdsConnection
    Private ReadOnly _client As TcpClient, _folder As String, _schema As String, _spid As Integer
    Private _s As Stream
    Private ReadOnly _w As New TdsWriter
    Private _packetSize As Integer = 4096
    Private _session As SqlSession
    Private _tran As Byte() = {}
    Private Shared _tranCounter As Long

    Sub New(client As TcpClient, folder As String, schema As String, spid As Integer)
        _client = client : _folder = folder : _schema = schema : _spid = spid
    End Sub

    Sub Run()
        Try
            _s = _client.GetStream()
            Do
                Dim type = 0, status = 0
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                Try
                    Select Case type
                        Case &H12 : PreLogin()
                        Case &H10 : Login(msg)
                        ' An attention is only answered with an acknowledging DONE; each request
                        ' here runs to completion before the next read, so nothing is cancelled,
                        ' whereas SQL Server stops the batch that is running.
                        Case 6 : _w.Done(&HFD, &H20, 0, 0)
                        Case 1, 3, &HE
                            If (status And &H18) <> 0 Then
                                _session.Reset()
                                If Not _session.InTransaction Then _tran = {}
                            End If
                            Dim r As New TdsReader(msg)
                            r.SkipAllHeaders()
                            If type = 1 Then
                                Batch(r)
                            ElseIf type = 3 Then
                                Rpc(r)
                            Else
                                Tm(r)
                            End If
                        Case Else : Throw New InvalidDataException("TDS packet type " & type & " is not supported by the stand-in")
                    End Select
                Catch ex As Exception When Not TypeOf ex Is IOException
                    Console.Error.WriteLine("spid " & _spid & ": " & ex.ToString())
                    _w.Buf.SetLength(0)
                    _w.Message(Err50000(ex))
                    _w.Done(&HFD, 2, 0, 0)
                End Try
                _w.Send(_s, _packetSize, _spid)
                If _session Is Nothing AndAlso type = &H10 Then Exit Do
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        Finally
            If _session IsNot Nothing Then _session.Close()
            _client.Close()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream, h(7) As Byte, first = True
        Do
            If Not ReadFull(h, 8) Then Return Nothing
            If first Then type = h(0) : status = h(1) : first = False
            Dim body(((CInt(h(2)) << 8) Or h(3)) - 9) As Byte
            If Not ReadFull(body, body.Length) Then Return Nothing
            ms.Write(body, 0, body.Length)
        Loop Until (h(1) And 1) <> 0
        Return ms.ToArray()
    End Function

    Private Function ReadFull(buf As Byte(), n As Integer) As Boolean
        Dim pos = 0
        While pos < n
            Dim k = _s.Read(buf, pos, n - pos)
            If k <= 0 Then Return False
            pos += k
        End While
        Return True
    End Function

    Private Sub PreLogin()
        ' VERSION 15.0.2000, ENCRYPTION 2 (not supported), INSTOPT, MARS off
        Dim opts = {New Byte() {0, 15, 0, 7, &HD0, 0, 0}, New Byte() {1, 2}, New Byte() {2, 0}, New Byte() {4, 0}}
        Dim off = opts.Length * 5 + 1
        For Each o In opts
            _w.B(o(0)) : _w.B(off >> 8) : _w.B(off) : _w.B(0) : _w.B(o.Length - 1)
            off += o.Length - 1
        Next
        _w.B(&HFF)
        For Each o In opts : _w.Buf.Write(o, 1, o.Length - 1) : Next
    End Sub

    Private Sub Login(d As Byte())
        ' Only the database name and packet size are read from LOGIN7; user name and password are
        ' ignored, so any login succeeds once the database opens, unlike SQL Server, which
        ' authenticates the login.
        Dim r As New TdsReader(d) With {.P = 68}
        Dim off = r.U16(), len = r.U16()
        r.P = off
        Dim db = r.Str(len), size = BitConverter.ToInt32(d, 8)
        If db = "" Then db = "master"
        Try
            _session = New SqlSession(_folder, _schema, db)
        Catch ex As Exception
            Console.Error.WriteLine("spid " & _spid & ": " & ex.ToString())
            _w.Message(New SqlMessage With {.IsError = True, .Number = 4060, .Severity = 11, .Text = "Cannot open database """ & db & """ requested by the login. The login failed. " & ex.Message})
            _w.Done(&HFD, 2, 0, 0)
            Return
        End Try
        _w.EnvString(1, _session.Catalog, "master")
        _w.EnvBytes(7, TdsWriter.Collation, {})
        _w.LoginAck()
        Dim newSize = If(size <= 0, 4096, Math.Max(512, Math.Min(32767, size)))
        _w.EnvString(4, newSize.ToString(), _packetSize.ToString())
        _w.Done(&HFD, 0, 0, 0)
        _w.Send(_s, _packetSize, _spid)
        _packetSize = newSize
    End Sub

    ''' <summary>
    ''' Every failure is reported as error 50000, severity 16, carrying the exception text, whereas
    ''' SQL Server reports the specific error number and state.
    ''' </summary>
    Private Shared Function Err50000(ex As Exception) As SqlMessage
        Return New SqlMessage With {.IsError = True, .Number = 50000, .Severity = 16, .Text = ex.Message}
    End Function

    Private Shared Function Exec(f As Func(Of List(Of Object))) As List(Of Object)
        Try
            Return f()
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            Return New List(Of Object) From {Err50000(ex)}
        End Try
    End Function

    Private Sub Batch(r As TdsReader)
        Dim wasTran = _session.InTransaction, sql = r.Str((r.D.Length - r.P) \ 2)
        Results(Exec(Function() _session.Execute(sql, New List(Of SqlParam))), False, wasTran)
    End Sub

    Private Sub Rpc(r As TdsReader)
        Dim n = r.U16(), name = If(n = &HFFFF, "#" & r.U16(), r.Str(n))
        r.U16()
        Dim ps As New List(Of SqlParam)
        While r.P < r.D.Length AndAlso r.D(r.P) <> &HFF AndAlso r.D(r.P) <> &H80
            ps.Add(r.Param())
        End While
        Dim wasTran = _session.InTransaction, items As List(Of Object)
        If name = "#10" OrElse name.EndsWith("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            Dim decl = TdsReader.ParseDeclarations(If(ps.Count > 1, TryCast(ps(1).Value, String), ""))
            Dim args = ps.Skip(2).ToList(), sql = CStr(ps(0).Value), tn As String = Nothing
            For Each p In args
                If decl.TryGetValue(p.Name, tn) Then p.TypeName = tn
            Next
            items = Exec(Function() _session.Execute(sql, args))
        Else
            items = Exec(Function() _session.ExecProc(name, ps))
        End If
        Results(items, True, wasTran)
    End Sub

    Private Sub Tm(r As TdsReader)
        Dim req = r.U16(), wasTran = _session.InTransaction, status = 0
        Try
            Select Case req
                Case 5 : _session.BeginTransaction()
                Case 7 : _session.CommitTransaction()
                Case 8 : _session.RollbackTransaction()
                ' Only begin, commit and rollback are handled here; other transaction manager
                ' requests, such as save points, fail in this stub but are supported by SQL
                ' Server.
                Case Else : Throw New NotSupportedException("transaction manager request " & req & " is not supported by the stand-in")
            End Select
        Catch ex As Exception
            _w.Message(Err50000(ex)) : status = 2
        End Try
        TranChange(wasTran, req = 7)
        _w.Done(&HFD, status, 0, 0)
    End Sub

    ' ENVCHANGE 8 (begin, new descriptor) / 9 (commit) / 10 (rollback) when the session's transaction state changed.
    Private Sub TranChange(wasTran As Boolean, committed As Boolean)
        Dim nowTran = _session.InTransaction
        If wasTran AndAlso Not nowTran Then
            _w.EnvBytes(If(committed, 9, 10), {}, _tran) : _tran = {}
        ElseIf nowTran AndAlso Not wasTran Then
            _tran = BitConverter.GetBytes(Interlocked.Increment(_tranCounter))
            _w.EnvBytes(8, _tran, {})
        End If
    End Sub

    ' Engine items to tokens: COLMETADATA/ROW, ERROR/INFO, DONE (DONEINPROC + RETURNSTATUS + DONEPROC for RPC).
    Private Sub Results(items As List(Of Object), inProc As Boolean, wasTran As Boolean)
        Dim tok = If(inProc, &HFF, &HFD), err = False, anyErr = False, afterRs = False
        Dim pending As Long() = Nothing   ' status, curCmd, count of a DONE not yet written
        For i = 0 To items.Count - 1
            If pending IsNot Nothing Then _w.Done(tok, CInt(pending(0)) Or 1, CInt(pending(1)), pending(2)) : pending = Nothing
            Dim it = items(i)
            If TypeOf it Is SqlResultSet Then
                Dim rs = DirectCast(it, SqlResultSet)
                _w.ColMetadata(rs.Columns)
                For Each row In rs.Rows : _w.Row(rs.Columns, row) : Next
                afterRs = True
                If i + 1 >= items.Count OrElse Not TypeOf items(i + 1) Is SqlDone Then pending = {0, &HC1, 0}
            ElseIf TypeOf it Is SqlMessage Then
                Dim m = DirectCast(it, SqlMessage)
                _w.Message(m)
                If m.IsError Then err = True : anyErr = True
            ElseIf TypeOf it Is SqlDone Then
                Dim d = DirectCast(it, SqlDone)
                pending = {If(d.HasCount, &H10, 0) Or If(err, 2, 0), If(afterRs, &HC1, &HC3), d.RowCount}
                err = False : afterRs = False
            End If
        Next
        TranChange(wasTran, Not anyErr)
        If inProc Then
            If pending IsNot Nothing Then _w.Done(&HFF, CInt(pending(0)) Or 1, CInt(pending(1)), pending(2))
            ' The return status is always 0 in this stub, whereas SQL Server sends the procedure's
            ' actual return value.
            _w.B(&H79) : _w.I32(0)
            _w.Done(&HFE, If(anyErr, 2, 0), &HE0, 0)
        Else
            If pending Is Nothing Then pending = {If(err, 2, 0), 0, 0}
            _w.Done(&HFD, CInt(pending(0)), CInt(pending(1)), pending(2))
        End If
    End Sub
End Class
