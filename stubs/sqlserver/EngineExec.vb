' Stands in for SQL Server's batch executor: variables, control flow, cursors, transactions, procedures,
' AFTER triggers and result sets, running each data statement on the session's SQLite connection.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.SqlServer.TransactSql.ScriptDom
Imports Mono.Data.Sqlite

Friend Class VarSlot
    Public T As TT, V As Object, Decl As TSqlFragment
End Class
Friend Class TrigCtx
    Public Table As CTable, Ins As String, Del As String
End Class
Friend Class Frame
    Public Vars As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
    Public Cache As New Dictionary(Of TSqlFragment, Plan)
    Public ScopeIdent As Object, Trig As TrigCtx, Text As String
End Class
Friend Class Cur
    Public Sel As SelectStatement, Rows As List(Of Object()), Cols As List(Of SCol), Pos As Integer, IsOpen As Boolean
End Class
Friend Class Arg
    Public Name As String, V As Object, T As TT
End Class

Partial Friend Class Eng
    Public Cn As SqliteConnection, DbPath As String, CatalogName As String
    Public Out As New List(Of Object), Fr As New Frame
    Public NoCount As Boolean, FetchStatus As Long = -1
    Public TranCount As Integer, BatchTx As Boolean
    Private ReadOnly Cursors As New Dictionary(Of String, Cur)(StringComparer.OrdinalIgnoreCase)
    Private StmtNow As String, CurLine As Integer, TrigDepth As Integer
    Private Shared ReadOnly Cats As New Dictionary(Of String, Catalog)
    Private Shared ReadOnly CreateLock As New Object
    Private Shared Registered As Boolean

    Public Sub New(folder As String, script As String, catalog As String)
        CatalogName = catalog
        DbPath = Path.GetFullPath(Path.Combine(folder, catalog & ".db"))
        SyncLock CreateLock
            If Not Registered Then
                SqliteFunction.RegisterFunction(GetType(TCollation))
                SqliteFunction.RegisterFunction(GetType(TFunc))
                Registered = True
            End If
            If Not File.Exists(DbPath) Then Create(folder, script, catalog)
        End SyncLock
        OpenDb(DbPath)
    End Sub
    Private Sub New(file As String, catalog As String)
        CatalogName = catalog
        DbPath = file
        OpenDb(file)
    End Sub
    Private Sub OpenDb(file As String)
        Cn = New SqliteConnection("Data Source=" & file & ";Version=3;")
        Cn.Open()
        Raw("PRAGMA busy_timeout=30000")
        Raw("CREATE TABLE IF NOT EXISTS __tsql_obj(name TEXT, kind TEXT, parent TEXT, def TEXT, ord INT, extra TEXT, dflt TEXT)")
    End Sub
    Private Shared Sub Create(folder As String, script As String, catalog As String)
        Directory.CreateDirectory(folder)
        Dim db = Path.GetFullPath(Path.Combine(folder, catalog & ".db"))
        Dim e As New Eng(db, catalog)
        e.Raw("PRAGMA journal_mode=WAL")
        Dim text = If(String.IsNullOrEmpty(script), "", If(File.Exists(script), File.ReadAllText(script), script))
        Dim res = e.Execute(text, Nothing)
        e.Close()
        Dim errs = res.OfType(Of SqlMessage)().Where(Function(m) m.IsError).ToList()
        If errs.Count > 0 Then
            For Each f In {"", "-wal", "-shm"}
                File.Delete(db & f)
            Next
            Throw New Exception("schema script failed: " & String.Join("; ", errs.Select(Function(m) m.Number & " line " & m.LineNumber & ": " & m.Text)))
        End If
    End Sub
    Public Sub Close()
        If TranCount > 0 Then Raw("ROLLBACK") : TranCount = 0
        Cn.Close()
        Cn.Dispose()
        SyncLock Cats
            Cats.Remove(DbPath)
        End SyncLock
    End Sub

    Public ReadOnly Property Cat As Catalog
        Get
            SyncLock Cats
                Dim c As Catalog = Nothing
                If Not Cats.TryGetValue(DbPath, c) Then c = Catalog.Load(Cn) : Cats(DbPath) = c
                Return c
            End SyncLock
        End Get
    End Property
    Public Sub CatChanged()
        SyncLock Cats
            Cats.Remove(DbPath)
        End SyncLock
    End Sub

    ' ---------- SQLite access ----------
    Public Sub Raw(sql As String)
        Using c = Cn.CreateCommand()
            c.CommandText = sql
            c.ExecuteNonQuery()
        End Using
    End Sub
    Private Function NewCmd(sql As String, binds As List(Of String)) As SqliteCommand
        Dim c = Cn.CreateCommand()
        c.CommandText = sql
        For i = 0 To binds.Count - 1
            c.Parameters.Add(New SqliteParameter("@p" & i, If(BindVal(binds(i)), DBNull.Value)))
        Next
        Return c
    End Function
    Private Function Rows(sql As String, binds As List(Of String)) As List(Of Object())
        Dim res As New List(Of Object())
        Pending = Nothing
        Try
            Using c = NewCmd(sql, binds), r = c.ExecuteReader()
                While r.Read()
                    Dim a(r.FieldCount - 1) As Object
                    For i = 0 To a.Length - 1
                        a(i) = r.GetValue(i)
                    Next
                    res.Add(a)
                End While
            End Using
        Catch ex As SqliteException
            Throw If(Pending, MapErr(ex))
        End Try
        If Pending IsNot Nothing Then Dim p = Pending : Pending = Nothing : Throw p
        Return res
    End Function
    Private Function NonQuery(sql As String, binds As List(Of String)) As Long
        Pending = Nothing
        Dim n As Long
        Try
            Using c = NewCmd(sql, binds)
                n = c.ExecuteNonQuery()
            End Using
        Catch ex As SqliteException
            Throw If(Pending, MapErr(ex))
        End Try
        If Pending IsNot Nothing Then Dim p = Pending : Pending = Nothing : Throw p
        Return n
    End Function
    Private Function MapErr(ex As SqliteException) As Exception
        Dim m = ex.Message, mm = Regex.Match(m, "UNIQUE constraint failed: (.+)")
        If mm.Success Then
            Dim parts = mm.Groups(1).Value.Trim().Split({", "}, StringSplitOptions.None)
            Dim tb = parts(0).Substring(0, parts(0).IndexOf("."c))
            Dim cols = parts.Select(Function(p) p.Substring(p.IndexOf("."c) + 1)).ToList()
            Dim k = Cat.Objs.Find(Function(o) {"PK", "UQ", "IX"}.Contains(o.Kind) AndAlso Tr.Eq(o.Parent, tb) AndAlso o.Def.Split(","c).Length = cols.Count AndAlso o.Def.Split(","c).All(Function(c) cols.Exists(Function(x) Tr.Eq(x, c))))
            If k Is Nothing OrElse k.Kind = "PK" Then Return New SqlErr(2627, "Violation of PRIMARY KEY constraint '" & If(k?.Name, "PK__" & tb) & "'. Cannot insert duplicate key in object 'dbo." & tb & "'.")
            If k.Kind = "UQ" Then Return New SqlErr(2627, "Violation of UNIQUE KEY constraint '" & k.Name & "'. Cannot insert duplicate key in object 'dbo." & tb & "'.")
            Return New SqlErr(2601, "Cannot insert duplicate key row in object 'dbo." & tb & "' with unique index '" & k.Name & "'.")
        End If
        mm = Regex.Match(m, "NOT NULL constraint failed: ([^.]+)\.(\S+)")
        If mm.Success Then Return New SqlErr(515, "Cannot insert the value NULL into column '" & mm.Groups(2).Value & "', table '" & CatalogName & ".dbo." & mm.Groups(1).Value & "'; column does not allow nulls. " & If(CurKind = "UPDATE", "UPDATE", "INSERT") & " fails.")
        If m.Contains("locked") OrElse m.Contains("busy") Then Return New SqlErr(1222, "Lock request time out period exceeded.")
        Return New SqlErr(50000, m.Replace(vbCrLf, " ").Replace(vbLf, " "))
    End Function
    Private CurKind As String

    ' ---------- variables ----------
    Public Function VarType(n As String) As TT
        Dim v As VarSlot = Nothing
        If Not Fr.Vars.TryGetValue(n, v) Then Throw New SqlErr(137, "Must declare the scalar variable """ & n & """.")
        Return v.T
    End Function
    Public Shared Function GlobalType(n As String) As TT
        ' Only @@FETCH_STATUS is known here; other system functions such as @@ROWCOUNT, @@ERROR or
        ' @@TRANCOUNT raise error 137 in this stub, while SQL Server supports them.
        If n = "@@FETCH_STATUS" Then Return TT.Int
        Throw New SqlErr(137, "Must declare the scalar variable """ & n & """.")
    End Function
    Private Function BindVal(n As String) As Object
        Select Case n.ToUpperInvariant()
            Case "@@NOW" : Return StmtNow
            Case "@@FETCH_STATUS" : Return FetchStatus
            Case "@@SCOPE_IDENTITY" : Return Fr.ScopeIdent
        End Select
        Return Fr.Vars(n).V
    End Function
    Private Sub SetVar(n As String, v As Object, t As TT)
        Dim s As VarSlot = Nothing
        If Not Fr.Vars.TryGetValue(n, s) Then Throw New SqlErr(137, "Must declare the scalar variable """ & n & """.")
        s.V = Cv(v, t, s.T)
    End Sub

    ' ---------- plans ----------
    Private Function GetPlan(key As TSqlFragment, make As Func(Of Tr, Plan)) As Plan
        Dim p As Plan = Nothing
        If Fr.Cache.TryGetValue(key, p) Then Return p
        Dim t As New Tr(Me)
        p = make(t)
        p.Binds = t.Binds
        Fr.Cache(key) = p
        Return p
    End Function
    Private Function Eval(e As ScalarExpression, ByRef t As TT) As Object
        Dim p = GetPlan(e, Function(x) x.ExprPlan(e))
        t = p.X.T
        If p.X.IsConst Then Return p.X.CVal
        If p.Binds.Count = 1 AndAlso p.X.Sql = "@p0" Then Return BindVal(p.Binds(0))
        Dim r = Rows(p.Sql, p.Binds)(0)(0)
        Return Cv(r, t, t)
    End Function
    Private Function Test(b As BooleanExpression) As Boolean
        Dim p = GetPlan(b, Function(x) x.PredPlan(b))
        Return CLng(Rows(p.Sql, p.Binds)(0)(0)) = 1
    End Function
    Private Sub Done(n As Long)
        Out.Add(New SqlDone With {.HasCount = Not NoCount, .RowCount = n})
    End Sub
    Private Function ResultRows(p As Plan, raw As List(Of Object())) As List(Of Object())
        For Each r In raw
            For i = 0 To r.Length - 1
                r(i) = Cv(r(i), p.Cols(i).T, p.Cols(i).T)
            Next
        Next
        Return raw
    End Function
    Private Sub AddResult(cols As List(Of SCol), rows As List(Of Object()))
        Dim rs As New SqlResultSet
        For Each c In cols
            ' varchar and char columns are reported as nvarchar and nchar, unlike SQL Server,
            ' which keeps the declared non-Unicode type in result metadata.
            Dim t = c.T, n = If(t.N = "null", "int", If(t.N = "varchar", "nvarchar", If(t.N = "char", "nchar", t.N)))
            rs.Columns.Add(New SqlColumn With {.Name = c.Name, .TypeName = n, .MaxLength = If(t.IsStr(), If(t.L < 0 OrElse t.L > 4000, -1, Math.Max(1, t.L)), 0),
                           .Precision = If(t.N = "decimal", t.P, CByte(0)), .Scale = If(t.N = "decimal", t.S, CByte(0))})
        Next
        For Each r In rows
            rs.Rows.Add(r.Select(Function(v, i) ToNet(v, cols(i).T)).ToArray())
        Next
        Out.Add(rs)
    End Sub

    ' ---------- batches ----------
    Public Shared Function ParseScript(sql As String, ByRef errs As IList(Of ParseError)) As TSqlScript
        Return DirectCast(New TSql160Parser(True).Parse(New StringReader(sql), errs), TSqlScript)
    End Function
    Public Shared Function ParseDef(def As String) As TSqlStatement
        Dim errs As IList(Of ParseError) = Nothing
        Dim s = ParseScript(def, errs)
        If errs.Count > 0 Then Throw New SqlErr(102, errs(0).Message)
        Return s.Batches(0).Statements(0)
    End Function

    Public Function Execute(sql As String, params As List(Of SqlParam)) As List(Of Object)
        Out = New List(Of Object)
        Dim errs As IList(Of ParseError) = Nothing
        Dim script = ParseScript(If(sql, ""), errs)
        If errs.Count > 0 Then
            Out.Add(New SqlMessage With {.IsError = True, .Number = 102, .Severity = 15, .Text = errs(0).Message, .LineNumber = errs(0).Line})
            Return Out
        End If
        Fr = New Frame With {.Text = sql}
        If params IsNot Nothing Then
            For Each p In params
                Dim t = TT.Parse(If(p.TypeName, "nvarchar(4000)"), 1)
                Fr.Vars(p.Name) = New VarSlot With {.T = t, .V = Cv(FromNet(p.Value), NetType(p.Value), t)}
            Next
        End If
        Run(Sub()
                For Each b In script.Batches
                    ExecList(b.Statements)
                Next
            End Sub)
        Return Out
    End Function

    Public Function ExecProc(name As String, params As List(Of SqlParam)) As List(Of Object)
        Out = New List(Of Object)
        Fr = New Frame
        Dim args = If(params, New List(Of SqlParam)).Select(Function(p) New Arg With {.Name = p.Name, .V = FromNet(p.Value), .T = NetType(p.Value)}).ToList()
        Run(Sub() RunProc(name, args))
        Return Out
    End Function

    Private Sub Run(body As Action)
        If TranCount = 0 Then Raw("BEGIN IMMEDIATE") : BatchTx = True
        Try
            body()
        Catch ex As SqlErr
            Out.Add(New SqlMessage With {.IsError = True, .Number = ex.Number, .Severity = 16, .Text = ex.Message, .LineNumber = CurLine})
        Catch ex As Exception
            Out.Add(New SqlMessage With {.IsError = True, .Number = 50000, .Severity = 16, .Text = ex.Message, .LineNumber = CurLine})
        Finally
            ' Cursors are dropped at the end of every batch, while SQL Server's default global
            ' cursors live on the connection until they are deallocated.
            Cursors.Clear()
            If BatchTx Then BatchTx = False : Raw("COMMIT")
        End Try
    End Sub

    Public Sub BeginTran()
        If TranCount = 0 AndAlso Not BatchTx Then Raw("BEGIN IMMEDIATE")
        BatchTx = False
        TranCount += 1
    End Sub
    Public Sub CommitTran()
        If TranCount = 0 Then Throw New SqlErr(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount -= 1
        If TranCount = 0 Then Raw("COMMIT")
    End Sub
    Public Sub RollbackTran()
        If TranCount = 0 Then Throw New SqlErr(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        TranCount = 0
        Raw("ROLLBACK")
        CatChanged()
    End Sub
    Public Sub Reset()
        If TranCount > 0 Then RollbackTran()
        NoCount = False : FetchStatus = -1
        Cursors.Clear()
    End Sub

    Private Sub ExecList(l As IList(Of TSqlStatement))
        For Each s In l
            ExecStmt(s)
        Next
    End Sub

    Private Sub ExecStmt(s As TSqlStatement)
        If TrigDepth = 0 AndAlso Fr.Trig Is Nothing Then CurLine = s.StartLine
        StmtNow = NormDate(DateTime.Now)
        CurKind = Nothing
        Select Case True
            Case TypeOf s Is DeclareVariableStatement
                For Each d In DirectCast(s, DeclareVariableStatement).Declarations
                    Dim n = d.VariableName.Value, old As VarSlot = Nothing
                    If Fr.Vars.TryGetValue(n, old) AndAlso old.Decl IsNot d Then Throw New SqlErr(134, "The variable name '" & n & "' has already been declared. Variable names must be unique within a query batch or stored procedure.")
                    If old Is Nothing Then
                        ' Cursor variables are rejected in this stub; SQL Server allows declaring
                        ' a variable of type CURSOR.
                        If TypeOf d.DataType Is SqlDataTypeReference AndAlso DirectCast(d.DataType, SqlDataTypeReference).SqlDataTypeOption = SqlDataTypeOption.Cursor Then Throw Tr.NotSup(d)
                        old = New VarSlot With {.T = TT.FromDom(d.DataType, 1), .Decl = d}
                        Fr.Vars(n) = old
                    End If
                    If d.Value IsNot Nothing Then
                        Dim t As TT = Nothing
                        Dim v = Eval(d.Value, t)
                        SetVar(n, v, t)
                    End If
                Next
            Case TypeOf s Is SetVariableStatement
                Dim sv = DirectCast(s, SetVariableStatement)
                ' Only plain = assignment is accepted; SQL Server also allows compound forms such
                ' as += and -=.
                If sv.Expression Is Nothing OrElse sv.AssignmentKind <> AssignmentKind.Equals Then Throw Tr.NotSup(s)
                Dim t As TT = Nothing
                Dim v = Eval(sv.Expression, t)
                SetVar(sv.Variable.Name, v, t)
            Case TypeOf s Is SelectStatement
                Dim ss = DirectCast(s, SelectStatement)
                ' SELECT ... INTO and common table expressions are rejected here, though SQL
                ' Server supports both.
                If ss.Into IsNot Nothing OrElse ss.WithCtesAndXmlNamespaces IsNot Nothing Then Throw Tr.NotSup(s)
                Dim p = GetPlan(ss, Function(x) x.Query(ss.QueryExpression, Nothing))
                Dim rr = ResultRows(p, Rows(p.Sql, p.Binds))
                If p.Assign.Count > 0 Then
                    If rr.Count > 0 Then
                        For i = 0 To p.Assign.Count - 1
                            SetVar(p.Assign(i), rr.Last()(i), p.Cols(i).T)
                        Next
                    End If
                Else
                    AddResult(p.Cols, rr)
                End If
                Done(rr.Count)
            Case TypeOf s Is InsertStatement, TypeOf s Is UpdateStatement, TypeOf s Is DeleteStatement
                Dim p = GetPlan(s, Function(x)
                                       If TypeOf s Is InsertStatement Then Return x.InsertPlan(DirectCast(s, InsertStatement))
                                       If TypeOf s Is UpdateStatement Then Return x.UpdatePlan(DirectCast(s, UpdateStatement))
                                       Return x.DeletePlan(DirectCast(s, DeleteStatement))
                                   End Function)
                Done(RunDml(p))
            Case TypeOf s Is IfStatement
                Dim i = DirectCast(s, IfStatement)
                If Test(i.Predicate) Then
                    ExecStmt(i.ThenStatement)
                ElseIf i.ElseStatement IsNot Nothing Then
                    ExecStmt(i.ElseStatement)
                End If
            Case TypeOf s Is WhileStatement
                Dim w = DirectCast(s, WhileStatement)
                While Test(w.Predicate)
                    ExecStmt(w.Statement)
                End While
            Case TypeOf s Is BeginEndBlockStatement
                ExecList(DirectCast(s, BeginEndBlockStatement).StatementList.Statements)
            Case TypeOf s Is PrintStatement
                Dim t As TT = Nothing
                Dim v = Cv(Eval(DirectCast(s, PrintStatement).Expression, t), t, TT.Str(8000))
                Out.Add(New SqlMessage With {.Number = 0, .Severity = 0, .Text = If(CStr(v), ""), .LineNumber = CurLine})
            Case TypeOf s Is PredicateSetStatement
                Dim ps = DirectCast(s, PredicateSetStatement)
                ' Only SET NOCOUNT is handled; any other SET option, such as ANSI_NULLS or
                ' XACT_ABORT, is rejected, whereas SQL Server accepts them.
                If ps.Options <> SetOptions.NoCount Then Throw Tr.NotSup(s)
                NoCount = ps.IsOn
            Case TypeOf s Is DeclareCursorStatement
                Dim dc = DirectCast(s, DeclareCursorStatement)
                If Cursors.ContainsKey(dc.Name.Value) Then Throw New SqlErr(16915, "A cursor with the name '" & dc.Name.Value & "' already exists.")
                Cursors(dc.Name.Value) = New Cur With {.Sel = dc.CursorDefinition.Select}
            Case TypeOf s Is CursorStatement
                CursorOp(DirectCast(s, CursorStatement))
            Case TypeOf s Is CreateTableStatement : CreateTable(DirectCast(s, CreateTableStatement))
            Case TypeOf s Is CreateIndexStatement : CreateIndex(DirectCast(s, CreateIndexStatement))
            Case TypeOf s Is CreateProcedureStatement, TypeOf s Is CreateTriggerStatement : CreateModule(s)
            Case Else
                ' Statements outside the cases above, such as EXEC, RETURN or TRY...CATCH, are
                ' rejected by this stub, while SQL Server runs them.
                Throw Tr.NotSup(s)
        End Select
    End Sub

    Private Sub CursorOp(s As CursorStatement)
        Dim n = s.Cursor.Name.Value, c As Cur = Nothing
        If Not Cursors.TryGetValue(n, c) Then Throw New SqlErr(16916, "A cursor with the name '" & n & "' does not exist.")
        Select Case True
            Case TypeOf s Is OpenCursorStatement
                If c.IsOpen Then Throw New SqlErr(16905, "The cursor is already open.")
                Dim p = GetPlan(c.Sel, Function(x) x.Query(c.Sel.QueryExpression, Nothing))
                c.Rows = ResultRows(p, Rows(p.Sql, p.Binds))
                c.Cols = p.Cols : c.Pos = -1 : c.IsOpen = True
            Case TypeOf s Is FetchCursorStatement
                If Not c.IsOpen Then Throw New SqlErr(16917, "Cursor is not open.")
                Dim f = DirectCast(s, FetchCursorStatement)
                ' Only FETCH NEXT ... INTO is supported; SQL Server also allows FETCH without
                ' INTO, which returns the row as a result set, and other orientations on
                ' scrollable cursors.
                If (f.FetchType IsNot Nothing AndAlso f.FetchType.Orientation <> FetchOrientation.Next) OrElse f.IntoVariables.Count = 0 Then Throw Tr.NotSup(s)
                c.Pos = Math.Min(c.Pos + 1, c.Rows.Count)
                If c.Pos >= c.Rows.Count Then FetchStatus = -1 : Return
                FetchStatus = 0
                If f.IntoVariables.Count <> c.Cols.Count Then Throw New SqlErr(16924, "Cursorfetch: The number of variables declared in the INTO list must match that of selected columns.")
                For i = 0 To c.Cols.Count - 1
                    SetVar(f.IntoVariables(i).Name, c.Rows(c.Pos)(i), c.Cols(i).T)
                Next
            Case TypeOf s Is CloseCursorStatement
                If Not c.IsOpen Then Throw New SqlErr(16917, "Cursor is not open.")
                c.IsOpen = False
            Case TypeOf s Is DeallocateCursorStatement
                Cursors.Remove(n)
            Case Else
                Throw Tr.NotSup(s)
        End Select
    End Sub

    ' ---------- data modification, identity, triggers ----------
    Private Function RunDml(p As Plan) As Long
        Dim trigs = Cat.Triggers(p.Table.Name, p.Kind)
        Raw("SAVEPOINT dml")
        Try
            CurKind = p.Kind
            Dim n As Long, ins As List(Of Object()) = Nothing, del As List(Of Object()) = Nothing
            If trigs.Count > 0 Then
                Dim rr = Rows(p.Sql & " RETURNING *", p.Binds)
                n = rr.Count
                If p.Kind = "DELETE" Then del = rr Else ins = rr
            Else
                n = NonQuery(p.Sql, p.Binds)
            End If
            If p.Kind = "INSERT" AndAlso p.Table.Ident IsNot Nothing AndAlso n > 0 Then
                Dim id = Rows("SELECT last_insert_rowid()", New List(Of String))(0)(0)
                Fr.ScopeIdent = CLng(id)
            End If
            For Each tg In trigs
                FireTrigger(tg, p.Table, ins, del)
            Next
            Raw("RELEASE dml")
            Return n
        Catch
            Raw("ROLLBACK TO dml")
            Raw("RELEASE dml")
            Throw
        End Try
    End Function

    Private Sub FireTrigger(tg As DbObj, tb As CTable, ins As List(Of Object()), del As List(Of Object()))
        If TrigDepth >= 32 Then Throw New SqlErr(217, "Maximum stored procedure, function, trigger, or view nesting level exceeded (limit 32).")
        TrigDepth += 1
        Dim names = {"__ins" & TrigDepth, "__del" & TrigDepth}, sets = {ins, del}
        Dim saveFr = Fr, saveNc = NoCount
        Try
            For k = 0 To 1
                Raw("CREATE TEMP TABLE " & Tr.Q(names(k)) & " (" & String.Join(", ", tb.Cols.Select(Function(c) Tr.Q(c.Name) & " " & c.T.Affinity() & If(c.T.IsStr(), " COLLATE TSQL", ""))) & ")")
                If sets(k) Is Nothing Then Continue For
                For Each r In sets(k)
                    Using c = Cn.CreateCommand()
                        c.CommandText = "INSERT INTO temp." & Tr.Q(names(k)) & " VALUES (" & String.Join(", ", Enumerable.Range(0, r.Length).Select(Function(i) "@p" & i)) & ")"
                        For i = 0 To r.Length - 1
                            c.Parameters.Add(New SqliteParameter("@p" & i, r(i)))
                        Next
                        c.ExecuteNonQuery()
                    End Using
                Next
            Next
            Dim st = DirectCast(ParseDef(tg.Def), TriggerStatementBody)
            Fr = New Frame With {.Text = tg.Def, .Trig = New TrigCtx With {.Table = tb, .Ins = names(0), .Del = names(1)}}
            ExecList(st.StatementList.Statements)
        Finally
            Fr = saveFr : NoCount = saveNc
            For Each n In names
                Raw("DROP TABLE IF EXISTS temp." & Tr.Q(n))
            Next
            TrigDepth -= 1
        End Try
    End Sub

    ' ---------- procedures ----------
    Private Sub RunProc(name As String, args As List(Of Arg))
        ' Only the last part of a dotted name is used, so any schema is ignored, unlike SQL
        ' Server, which resolves the procedure within the named schema.
        Dim o = Cat.Obj(Tr.Nm(name.Split("."c).Last().Trim("["c, "]"c)), "P")
        If o Is Nothing Then Throw New SqlErr(2812, "Could not find stored procedure '" & name & "'.")
        Dim ps = DirectCast(ParseDef(o.Def), ProcedureStatementBodyBase)
        Dim save = Fr, saveNc = NoCount
        Fr = New Frame With {.Text = o.Def}
        Try
            For Each pp In ps.Parameters
                Dim pn = pp.VariableName.Value, t = TT.FromDom(pp.DataType, 1)
                Dim a = args.Find(Function(x) String.Equals(x.Name, pn, StringComparison.OrdinalIgnoreCase))
                ' A parameter that is not supplied raises 201 even when the procedure declares a
                ' default for it, whereas SQL Server uses the default; arguments that match no
                ' parameter are ignored here, while SQL Server rejects them.
                If a Is Nothing Then Throw New SqlErr(201, "Procedure or function '" & o.Name & "' expects parameter '" & pn & "', which was not supplied.")
                ' OUTPUT parameters are never passed back to the caller in this stub, unlike SQL
                ' Server, which returns their final values.
                Fr.Vars(pn) = New VarSlot With {.T = t, .V = Cv(a.V, a.T, t)}
            Next
            ExecList(ps.StatementList.Statements)
        Finally
            Fr = save : NoCount = saveNc
        End Try
    End Sub
End Class
