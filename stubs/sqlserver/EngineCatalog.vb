' Stands in for SQL Server's system catalog and DDL: tables (declared types, IDENTITY, keys, defaults),
' procedures and triggers, kept in the SQLite file (table __tsql_obj) beside the data.
Imports Microsoft.SqlServer.TransactSql.ScriptDom
Imports Mono.Data.Sqlite

Friend Class CCol
    Public Name As String, T As TT, Nullable As Boolean = True, Ident As Boolean, Dflt As String
End Class
Friend Class CTable
    Public Name As String, Cols As New List(Of CCol), Ident As CCol
    Public Function Col(n As String) As CCol
        Return Cols.Find(Function(c) Tr.Eq(c.Name, n))
    End Function
End Class
Friend Class DbObj
    Public Name As String, Kind As String, Parent As String, Def As String, Extra As String
End Class

Friend Class Catalog
    Public Tables As New Dictionary(Of String, CTable)(StringComparer.OrdinalIgnoreCase)
    Public Objs As New List(Of DbObj)
    Public Function Table(n As String) As CTable
        Dim t As CTable = Nothing
        Tables.TryGetValue(Tr.Nm(n), t)
        Return t
    End Function
    Public Function Obj(n As String, ParamArray kinds() As String) As DbObj
        Return Objs.Find(Function(o) Tr.Eq(o.Name, n) AndAlso kinds.Contains(o.Kind))
    End Function
    Public Function Triggers(table As String, ev As String) As List(Of DbObj)
        Return Objs.FindAll(Function(o) o.Kind = "TR" AndAlso Tr.Eq(o.Parent, table) AndAlso o.Extra.Split(","c).Contains(ev))
    End Function
    Public Shared Function Load(cn As SqliteConnection) As Catalog
        Dim c As New Catalog
        Using cmd = cn.CreateCommand()
            cmd.CommandText = "SELECT name, kind, parent, def, extra, dflt FROM __tsql_obj ORDER BY kind, parent, ord"
            Using r = cmd.ExecuteReader()
                While r.Read()
                    Dim o As New DbObj With {.Name = r.GetString(0), .Kind = r.GetString(1), .Parent = If(r.IsDBNull(2), Nothing, r.GetString(2)),
                        .Def = If(r.IsDBNull(3), Nothing, r.GetString(3)), .Extra = If(r.IsDBNull(4), "", r.GetString(4))}
                    If o.Kind = "U" Then
                        If Not c.Tables.ContainsKey(o.Name) Then c.Tables(o.Name) = New CTable With {.Name = o.Name}
                    ElseIf o.Kind = "C" Then
                        If Not c.Tables.ContainsKey(o.Parent) Then c.Tables(o.Parent) = New CTable With {.Name = o.Parent}
                        Dim col As New CCol With {.Name = o.Name, .T = TT.Parse(o.Def), .Nullable = o.Extra.Contains("N"), .Ident = o.Extra.Contains("I"), .Dflt = If(r.IsDBNull(5), Nothing, r.GetString(5))}
                        c.Tables(o.Parent).Cols.Add(col)
                        If col.Ident Then c.Tables(o.Parent).Ident = col
                    Else
                        c.Objs.Add(o)
                    End If
                End While
            End Using
        End Using
        Return c
    End Function
End Class

Partial Friend Class Eng
    Private Sub Meta(name As String, kind As String, parent As String, def As String, Optional ord As Integer = 0, Optional extra As String = "", Optional dflt As String = Nothing)
        MetaCmd("INSERT INTO __tsql_obj(name, kind, parent, def, ord, extra, dflt) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6)", name, kind, parent, def, ord, extra, dflt)
    End Sub
    Private Sub MetaCmd(sql As String, ParamArray ps() As Object)
        Using c = Cn.CreateCommand()
            c.CommandText = sql
            For i = 0 To ps.Length - 1
                c.Parameters.Add(New SqliteParameter("@p" & i, If(ps(i), DBNull.Value)))
            Next
            c.ExecuteNonQuery()
        End Using
        CatChanged()
    End Sub
    Private Sub NewName(n As String)
        ' CREATE INDEX runs this same check, so an index name must differ from every table,
        ' procedure, trigger, key and recorded unique index, while SQL Server scopes index names
        ' to their own table.
        If Cat.Table(n) IsNot Nothing OrElse Cat.Obj(n, "P", "TR", "PK", "UQ", "IX") IsNot Nothing Then
            Throw New SqlErr(2714, "There is already an object named '" & n & "' in the database.")
        End If
    End Sub
    Private Function DefText(s As TSqlFragment) As String
        Return Fr.Text.Substring(s.StartOffset, s.FragmentLength)
    End Function
    Private Shared Function ColName(c As ColumnReferenceExpression) As String
        Return Tr.Nm(c.MultiPartIdentifier.Identifiers.Last().Value)
    End Function

    Private Sub CreateTable(ct As CreateTableStatement)
        Dim name = Tr.Nm(ct.SchemaObjectName.BaseIdentifier.Value)
        ' Temporary tables named with # are refused as unsupported, though SQL Server creates
        ' them.
        If ct.Definition Is Nothing OrElse name.StartsWith("#") Then Throw Tr.NotSup(ct)
        NewName(name)
        Dim keys As New List(Of (Kind As String, Name As String, Cols As List(Of String)))
        Dim cols As New List(Of CCol)
        For Each cd In ct.Definition.ColumnDefinitions
            Dim c As New CCol With {.Name = Tr.Nm(cd.ColumnIdentifier.Value), .T = TT.FromDom(cd.DataType, 1), .Ident = cd.IdentityOptions IsNot Nothing}
            If c.Ident Then c.Nullable = False
            ' Only NULL or NOT NULL and PRIMARY KEY or UNIQUE column constraints are kept. A
            ' column-level CHECK or FOREIGN KEY is skipped without error and never enforced,
            ' unlike in SQL Server.
            For Each k In cd.Constraints
                If TypeOf k Is NullableConstraintDefinition Then c.Nullable = DirectCast(k, NullableConstraintDefinition).Nullable
                If TypeOf k Is UniqueConstraintDefinition Then
                    Dim u = DirectCast(k, UniqueConstraintDefinition)
                    keys.Add((If(u.IsPrimaryKey, "PK", "UQ"), u.ConstraintIdentifier?.Value, New List(Of String) From {c.Name}))
                End If
            Next
            If cd.DefaultConstraint IsNot Nothing Then c.Dflt = DefaultSql(cd.DefaultConstraint.Expression, c.T)
            cols.Add(c)
        Next
        For Each k In ct.Definition.TableConstraints
            ' At table level, any constraint other than PRIMARY KEY or UNIQUE is refused, such as
            ' CHECK or FOREIGN KEY, whereas SQL Server accepts them.
            If Not TypeOf k Is UniqueConstraintDefinition Then Throw Tr.NotSup(k)
            Dim u = DirectCast(k, UniqueConstraintDefinition)
            keys.Add((If(u.IsPrimaryKey, "PK", "UQ"), u.ConstraintIdentifier?.Value, u.Columns.Select(Function(x) ColName(x.Column)).ToList()))
        Next
        Dim pk = keys.Find(Function(k) k.Kind = "PK")
        ' an IDENTITY column must be the table's one-column primary key (SQLite's AUTOINCREMENT rowid)
        Dim rowidIdent = pk.Cols IsNot Nothing AndAlso pk.Cols.Count = 1 AndAlso cols.Exists(Function(c) c.Ident AndAlso Tr.Eq(c.Name, pk.Cols(0)))
        If cols.Exists(Function(c) c.Ident) AndAlso Not rowidIdent Then Throw Tr.NotSup(ct)
        Dim parts As New List(Of String)
        For Each c In cols
            If pk.Cols IsNot Nothing AndAlso pk.Cols.Exists(Function(x) Tr.Eq(x, c.Name)) Then c.Nullable = False
            If c.Ident AndAlso rowidIdent Then
                parts.Add(Tr.Q(c.Name) & " INTEGER PRIMARY KEY AUTOINCREMENT")
            Else
                parts.Add(Tr.Q(c.Name) & " " & c.T.Affinity() & If(c.T.IsStr(), " COLLATE TSQL", "") & If(c.Nullable OrElse c.Ident, "", " NOT NULL") & If(c.Dflt Is Nothing, "", " DEFAULT " & c.Dflt))
            End If
        Next
        For Each k In keys
            If k.Kind = "PK" AndAlso rowidIdent Then Continue For
            parts.Add(If(k.Kind = "PK", "PRIMARY KEY (", "UNIQUE (") & String.Join(", ", k.Cols.Select(Function(x) Tr.Q(cols.Find(Function(c) Tr.Eq(c.Name, x)).Name))) & ")")
        Next
        Raw("CREATE TABLE " & Tr.Q(name) & " (" & String.Join(", ", parts) & ")")
        Meta(name, "U", Nothing, "0")
        For i = 0 To cols.Count - 1
            Meta(cols(i).Name, "C", name, cols(i).T.Code(), i, If(cols(i).Nullable, "N", "") & If(cols(i).Ident, "I", ""), cols(i).Dflt)
        Next
        For Each k In keys
            Meta(If(k.Name, k.Kind & "__" & name & If(k.Kind = "UQ", "__" & String.Join("_", k.Cols), "")), k.Kind, name, String.Join(",", k.Cols))
        Next
    End Sub

    Private Function DefaultSql(e As ScalarExpression, t As TT) As String
        While TypeOf e Is ParenthesisExpression
            e = DirectCast(e, ParenthesisExpression).Expression
        End While
        Dim x = New Tr(Me).X(e, New Scope)
        ' A default that does not reduce to a constant is refused, where SQL Server also accepts
        ' expressions such as function calls.
        If Not x.IsConst Then Throw Tr.NotSup(e)
        Return Lit(Cv(x.CVal, x.T, t, -1, True))
    End Function

    Private Sub CreateIndex(ci As CreateIndexStatement)
        Dim tb = Cat.Table(ci.OnName.BaseIdentifier.Value)
        If tb Is Nothing Then Throw New SqlErr(1088, "Cannot find the object """ & ci.OnName.BaseIdentifier.Value & """ because it does not exist or you do not have permissions.")
        Dim n = Tr.Nm(ci.Name.Value), cols = ci.Columns.Select(Function(c) ColName(c.Column)).ToList()
        NewName(n)
        Raw("CREATE " & If(ci.Unique, "UNIQUE ", "") & "INDEX " & Tr.Q(n) & " ON " & Tr.Q(tb.Name) & " (" & String.Join(", ", cols.Select(AddressOf Tr.Q)) & ")")
        If ci.Unique Then Meta(n, "IX", tb.Name, String.Join(",", cols))
    End Sub

    Private Sub CreateModule(s As TSqlStatement)
        Dim def = DefText(s)
        If TypeOf s Is CreateProcedureStatement Then
            Dim n = Tr.Nm(DirectCast(s, ProcedureStatementBody).ProcedureReference.Name.BaseIdentifier.Value)
            NewName(n)
            Meta(n, "P", Nothing, def)
        Else
            Dim t = DirectCast(s, TriggerStatementBody), n = Tr.Nm(t.Name.BaseIdentifier.Value)
            Dim tb = Cat.Table(t.TriggerObject.Name.BaseIdentifier.Value)
            Dim evs = t.TriggerActions.Select(Function(a) a.TriggerActionType.ToString().ToUpperInvariant()).ToList()
            ' INSTEAD OF triggers and triggers that fire on UPDATE are refused, though SQL Server
            ' supports both.
            If t.TriggerType = TriggerType.InsteadOf OrElse tb Is Nothing OrElse evs.Contains("UPDATE") Then Throw Tr.NotSup(s)
            NewName(n)
            Meta(n, "TR", tb.Name, def, 0, String.Join(",", evs))
        End If
    End Sub
End Class
