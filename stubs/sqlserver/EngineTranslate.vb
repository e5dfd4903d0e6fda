' Stands in for SQL Server's query compiler: turns one T-SQL statement (ScriptDom tree) into SQLite SQL,
' with name binding as SQL Server does it, expression types, implicit conversions and the collation.
Imports Microsoft.SqlServer.TransactSql.ScriptDom

Friend Class SCol
    Public Name As String, T As TT, SqlName As String
End Class
Friend Class Src
    Public [Alias] As String, SqlAlias As String, Cols As New List(Of SCol), Table As CTable
End Class
Friend Class Scope
    Public Srcs As New List(Of Src), Parent As Scope
End Class
Friend Class TX
    Public Sql As String, T As TT, Name As String = "", IsConst As Boolean, CVal As Object
End Class
' a compiled statement or expression
Friend Class Plan
    Public Sql As String, Binds As List(Of String), Cols As New List(Of SCol)
    Public Assign As New List(Of String), Kinds As New List(Of AssignmentKind)
    Public X As TX, Table As CTable, Kind As String
End Class

Friend Class Tr
    Private ReadOnly En As Eng
    Public Binds As New List(Of String)
    Public Sub New(e As Eng)
        Me.En = e
    End Sub
    Public Shared Function Q(n As String) As String
        Return """" & n.Replace("""", """""") & """"
    End Function
    Public Shared Function Nm(s As String) As String
        Return s.TrimEnd(" "c)
    End Function
    Public Shared Function Eq(a As String, b As String) As Boolean
        Return String.Equals(Nm(a), Nm(b), StringComparison.OrdinalIgnoreCase)
    End Function
    Public Shared Function NotSup(f As TSqlFragment) As SqlErr
        Return New SqlErr(40000, "The SQL Server stand-in does not support " & f.GetType().Name & " (line " & f.StartLine & ").")
    End Function
    Private Function Bind(name As String) As String
        Dim i = Binds.FindIndex(Function(b) String.Equals(b, name, StringComparison.OrdinalIgnoreCase))
        If i < 0 Then Binds.Add(name) : i = Binds.Count - 1
        Return "@p" & i
    End Function
    Private Shared Function K(v As Object, t As TT) As TX
        Return New TX With {.Sql = Lit(v), .T = t, .IsConst = True, .CVal = v}
    End Function
    Private Shared Function Mk(sql As String, t As TT) As TX
        Return New TX With {.Sql = sql, .T = t}
    End Function
    Private Shared Function Coll(x As TX) As String
        Return If(x.T.IsStr(), x.Sql & " COLLATE TSQL", x.Sql)
    End Function

    Public Function ConvTo(x As TX, t As TT, Optional style As Integer = -1, Optional store As Boolean = False) As TX
        If Not NeedConv(x.T, t, store) Then Return New TX With {.Sql = x.Sql, .T = t, .Name = x.Name, .IsConst = x.IsConst, .CVal = x.CVal}
        If x.IsConst Then Return K(Cv(x.CVal, x.T, t, style, store), t)
        Return Mk("TF('CONV'," & x.Sql & ",'" & x.T.Code() & "','" & t.Code() & "'," & style & "," & If(store, 1, 0) & ")", t)
    End Function
    Private Function StrArg(x As TX) As TX
        If x.T.IsStr() OrElse x.T.N = "null" Then Return x
        Return ConvTo(x, TT.Str(30))
    End Function
    Private Shared Function Merge(ts As IEnumerable(Of TT)) As TT
        Dim t = TT.Null
        For Each u In ts
            t = TT.Higher(t, u)
        Next
        If Not t.IsStr() Then Return t
        Dim l = 0, uni = False
        For Each u In ts
            If u.IsStr() Then
                uni = uni OrElse u.N.StartsWith("n")
                l = If(l < 0 OrElse u.L < 0, -1, Math.Max(l, u.L))
            End If
        Next
        Return TT.Str(l, uni)
    End Function

    ' ---------- expressions ----------
    Public Function X(e As ScalarExpression, sc As Scope) As TX
        Select Case True
            Case TypeOf e Is IntegerLiteral
                Dim v = Long.Parse(DirectCast(e, Literal).Value)
                ' An integer literal above the int range is typed bigint in this stub, and one
                ' beyond the bigint range fails to parse here; SQL Server instead types such a
                ' constant as numeric (decimal).
                Return K(v, If(v > Integer.MaxValue, TT.BigInt, TT.Int))
            Case TypeOf e Is StringLiteral
                Dim sl = DirectCast(e, StringLiteral)
                Return K(sl.Value, TT.Str(Math.Max(1, sl.Value.Length), sl.IsNational))
            Case TypeOf e Is NullLiteral
                Return K(Nothing, TT.Null)
            Case TypeOf e Is VariableReference
                Dim n = DirectCast(e, VariableReference).Name
                Return Mk(Bind(n), En.VarType(n))
            Case TypeOf e Is GlobalVariableExpression
                Dim n = DirectCast(e, GlobalVariableExpression).Name.ToUpperInvariant()
                Return Mk(Bind(n), Eng.GlobalType(n))
            Case TypeOf e Is ColumnReferenceExpression
                Return ColRef(DirectCast(e, ColumnReferenceExpression), sc)
            Case TypeOf e Is ParenthesisExpression
                Dim x1 = X(DirectCast(e, ParenthesisExpression).Expression, sc)
                Return New TX With {.Sql = "(" & x1.Sql & ")", .T = x1.T, .IsConst = x1.IsConst, .CVal = x1.CVal, .Name = x1.Name}
            Case TypeOf e Is UnaryExpression
                Dim u = DirectCast(e, UnaryExpression), x1 = X(u.Expression, sc)
                ' Only unary minus on a non-string operand is accepted in this stub; SQL Server
                ' also takes unary plus and bitwise NOT (~).
                If u.UnaryExpressionType <> UnaryExpressionType.Negative OrElse x1.T.IsStr() Then Throw NotSup(e)
                If x1.IsConst AndAlso x1.CVal IsNot Nothing Then Return K(-CLng(x1.CVal), x1.T)
                Return Mk("(-" & x1.Sql & ")", x1.T)
            Case TypeOf e Is BinaryExpression
                Dim b = DirectCast(e, BinaryExpression)
                Return Arith(X(b.FirstExpression, sc), X(b.SecondExpression, sc), b.BinaryExpressionType)
            Case TypeOf e Is FunctionCall
                Return Fn(DirectCast(e, FunctionCall), sc)
            Case TypeOf e Is LeftFunctionCall, TypeOf e Is RightFunctionCall
                Dim ps As IList(Of ScalarExpression) = If(TypeOf e Is LeftFunctionCall, DirectCast(e, LeftFunctionCall).Parameters, DirectCast(e, RightFunctionCall).Parameters)
                Dim s = StrArg(X(ps(0), sc))
                Return Mk("TF('" & If(TypeOf e Is LeftFunctionCall, "LEFT", "RIGHT") & "'," & s.Sql & "," & ConvTo(X(ps(1), sc), TT.Int).Sql & ")", TT.Str(s.T.L, s.T.N <> "varchar" AndAlso s.T.N <> "char"))
            Case TypeOf e Is CastCall
                Dim c = DirectCast(e, CastCall)
                Return ConvTo(X(c.Parameter, sc), TT.FromDom(c.DataType, 30))
            Case TypeOf e Is ConvertCall
                Dim c = DirectCast(e, ConvertCall)
                Dim st = -1
                If c.Style IsNot Nothing Then
                    Dim sx = X(c.Style, sc)
                    If Not sx.IsConst Then Throw NotSup(c.Style)
                    st = CInt(sx.CVal)
                End If
                Return ConvTo(X(c.Parameter, sc), TT.FromDom(c.DataType, 30), st)
            Case TypeOf e Is SearchedCaseExpression
                Dim c = DirectCast(e, SearchedCaseExpression)
                Return CaseX(c.WhenClauses.Select(Function(w) Pred(DirectCast(w, SearchedWhenClause).WhenExpression, sc)).ToList(),
                             c.WhenClauses.Select(Function(w) X(w.ThenExpression, sc)).ToList(), c.ElseExpression, sc)
            Case TypeOf e Is SimpleCaseExpression
                Dim c = DirectCast(e, SimpleCaseExpression)
                Dim inp = X(c.InputExpression, sc)
                Return CaseX(c.WhenClauses.Select(Function(w) Cmp(inp, X(DirectCast(w, SimpleWhenClause).WhenExpression, sc), "=")).ToList(),
                             c.WhenClauses.Select(Function(w) X(w.ThenExpression, sc)).ToList(), c.ElseExpression, sc)
            Case TypeOf e Is ScalarSubquery
                Dim sq = Query(DirectCast(e, ScalarSubquery).QueryExpression, sc)
                If sq.Cols.Count <> 1 Then Throw New SqlErr(116, "Only one expression can be specified in the select list when the subquery is not introduced with EXISTS.")
                ' The subquery text goes to SQLite as is, so a subquery that yields several rows
                ' gives the first row's value here, whereas SQL Server raises error 512.
                Return Mk("(" & sq.Sql & ")", sq.Cols(0).T)
        End Select
        Throw NotSup(e)
    End Function

    Private Function ColRef(c As ColumnReferenceExpression, sc As Scope) As TX
        If c.ColumnType <> ColumnType.Regular OrElse c.MultiPartIdentifier Is Nothing Then Throw NotSup(c)
        Dim ids = c.MultiPartIdentifier.Identifiers.Select(Function(i) Nm(i.Value)).ToList()
        Dim name = ids.Last(), qual = If(ids.Count > 1, ids(ids.Count - 2), Nothing)
        Dim s = sc
        While s IsNot Nothing
            Dim hits As New List(Of (Src, SCol)), qualHit = False
            For Each sr In s.Srcs
                If qual IsNot Nothing AndAlso Not Eq(sr.Alias, qual) Then Continue For
                qualHit = True
                Dim col = sr.Cols.Find(Function(cc) Eq(cc.Name, name))
                If col IsNot Nothing Then hits.Add((sr, col))
            Next
            If hits.Count > 1 Then Throw New SqlErr(209, "Ambiguous column name '" & name & "'.")
            If hits.Count = 1 Then
                Return New TX With {.Sql = Q(hits(0).Item1.SqlAlias) & "." & Q(hits(0).Item2.SqlName), .T = hits(0).Item2.T, .Name = hits(0).Item2.Name}
            End If
            If qual IsNot Nothing AndAlso qualHit Then Throw New SqlErr(207, "Invalid column name '" & name & "'.")
            s = s.Parent
        End While
        If qual IsNot Nothing Then Throw New SqlErr(4104, "The multi-part identifier """ & String.Join(".", ids) & """ could not be bound.")
        Throw New SqlErr(207, "Invalid column name '" & name & "'.")
    End Function

    Public Function Arith(a As TX, b As TX, op As BinaryExpressionType) As TX
        Dim sa = a.T.IsStr() OrElse a.T.N = "null", sb = b.T.IsStr() OrElse b.T.N = "null"
        If (op = BinaryExpressionType.Add OrElse op = BinaryExpressionType.Concat) AndAlso sa AndAlso sb AndAlso (a.T.IsStr() OrElse b.T.IsStr()) Then
            Dim uni = a.T.N.StartsWith("n") OrElse b.T.N.StartsWith("n")
            Dim l = If(a.T.L < 0 OrElse b.T.L < 0, -1, a.T.L + b.T.L)
            If l > If(uni, 4000, 8000) Then l = If(uni, 4000, 8000)
            Return Mk("(" & a.Sql & " || " & b.Sql & ")", TT.Str(l, uni))
        End If
        Dim t = TT.Higher(a.T, b.T)
        If t.N = "null" Then t = TT.Int
        ' Decimal sums and differences are always typed decimal(38, s) here, with s the larger
        ' scale; SQL Server derives the result precision and scale from both operands' precisions
        ' and scales.
        If t.N = "decimal" Then t = New TT("decimal", 0, 38, t.S)
        If t.IsStr() OrElse t.IsDate() Then Throw New SqlErr(8117, "Operand data type " & t.N & " is invalid for this operator.")
        ' Only + and - (and string concatenation) are compiled in this stub; SQL Server also
        ' supports *, /, % and the bitwise operators, which raise 40000 here.
        If op <> BinaryExpressionType.Add AndAlso op <> BinaryExpressionType.Subtract Then Throw New SqlErr(40000, "Operator " & op.ToString() & " is not supported.")
        Return Mk("(" & ConvTo(a, t).Sql & If(op = BinaryExpressionType.Add, " + ", " - ") & ConvTo(b, t).Sql & ")", t)
    End Function

    Private Function CaseX(conds As List(Of String), res As List(Of TX), els As ScalarExpression, sc As Scope) As TX
        Dim ex = If(els Is Nothing, Nothing, X(els, sc))
        Dim all = New List(Of TX)(res)
        If ex IsNot Nothing Then all.Add(ex)
        Dim t = Merge(all.Select(Function(a) a.T))
        Dim sb As New Text.StringBuilder("(CASE")
        For i = 0 To conds.Count - 1
            sb.Append(" WHEN " & conds(i) & " THEN " & ConvTo(res(i), t).Sql)
        Next
        If ex IsNot Nothing Then sb.Append(" ELSE " & ConvTo(ex, t).Sql)
        Return Mk(sb.Append(" END)").ToString(), t)
    End Function

    Private Shared Function AggType(n As String, t As TT) As TT
        Select Case n
            Case "COUNT" : Return TT.Int
            Case "SUM"
                If t.IsStr() OrElse t.IsDate() Then Throw New SqlErr(8117, "Operand data type " & t.N & " is invalid for " & n.ToLowerInvariant() & " operator.")
                ' SUM over bit returns int here because bit counts as an integer type; SQL Server
                ' rejects SUM of a bit operand with error 8117.
                If t.IsInt() Then Return If(t.N = "bigint", TT.BigInt, TT.Int)
                If t.N = "decimal" Then Return New TT("decimal", 0, 38, t.S)
                If t.N = "null" Then Return TT.Int
        End Select
        Return t
    End Function
    Private Function Agg(n As String, x As TX, dist As String) As TX
        Dim t = AggType(n, x.T)
        If n = "COUNT" Then Return Mk("count(" & dist & Coll(x) & ")", t)
        If n = "SUM" Then Return Mk("sum(" & dist & x.Sql & ")", t)
        Return Mk(n.ToLowerInvariant() & "(" & Coll(x) & ")", t)
    End Function
    Private Function Fn(f As FunctionCall, sc As Scope) As TX
        ' OVER clauses are rejected, so window and ranking functions that SQL Server supports fail
        ' with 40000 here.
        If f.CallTarget IsNot Nothing OrElse f.OverClause IsNot Nothing Then Throw NotSup(f)
        Dim n = f.FunctionName.Value.ToUpperInvariant(), ps = f.Parameters
        Dim A = Function(i As Integer) X(ps(i), sc)
        Select Case n
            Case "COUNT", "SUM", "MIN", "MAX"
                If n = "COUNT" AndAlso TypeOf ps(0) Is ColumnReferenceExpression AndAlso DirectCast(ps(0), ColumnReferenceExpression).ColumnType = ColumnType.Wildcard Then
                    Return Mk("count(*)", TT.Int)
                End If
                Return Agg(n, A(0), If(f.UniqueRowFilter = UniqueRowFilter.Distinct, "DISTINCT ", ""))
            Case "ISNULL"
                Dim a0 = A(0), b = A(1), t = If(a0.T.N = "null", b.T, a0.T)
                Return Mk("ifnull(" & a0.Sql & "," & ConvTo(b, t).Sql & ")", t)
            Case "LEN" : Return Mk("length(rtrim(" & StrArg(A(0)).Sql & ",' '))", TT.Int)
            Case "SUBSTRING"
                Dim x1 = StrArg(A(0))
                Return Mk("TF('SUBSTRING'," & x1.Sql & "," & ConvTo(A(1), TT.Int).Sql & "," & ConvTo(A(2), TT.Int).Sql & ")", TT.Str(x1.T.L, x1.T.N.StartsWith("n")))
            Case "GETDATE" : Return Mk(Bind("@@NOW"), TT.DateTimeT)
            Case "SCOPE_IDENTITY" : Return Mk(Bind("@@SCOPE_IDENTITY"), New TT("decimal", 0, 38, 0))
        End Select
        ' Any function other than the nine names in this Select, AVG or UPPER for example, raises
        ' 195 here although SQL Server provides them as built-ins.
        Throw New SqlErr(195, "'" & f.FunctionName.Value & "' is not a recognized built-in function name.")
    End Function

    ' ---------- predicates ----------
    Public Function Cmp(a As TX, b As TX, op As String) As String
        If (a.T.IsStr() OrElse a.T.N = "null") AndAlso (b.T.IsStr() OrElse b.T.N = "null") Then Return "(" & a.Sql & " " & op & " " & b.Sql & " COLLATE TSQL)"
        Dim t = TT.Higher(a.T, b.T)
        Return "(" & ConvTo(a, t).Sql & " " & op & " " & ConvTo(b, t).Sql & ")"
    End Function

    Public Function Pred(b As BooleanExpression, sc As Scope) As String
        Select Case True
            Case TypeOf b Is BooleanComparisonExpression
                Dim c = DirectCast(b, BooleanComparisonExpression)
                Dim op As String
                Select Case c.ComparisonType
                    Case BooleanComparisonType.Equals : op = "="
                    Case BooleanComparisonType.GreaterThan : op = ">"
                    Case BooleanComparisonType.LessThan : op = "<"
                    Case BooleanComparisonType.GreaterThanOrEqualTo, BooleanComparisonType.NotLessThan : op = ">="
                    Case BooleanComparisonType.LessThanOrEqualTo, BooleanComparisonType.NotGreaterThan : op = "<="
                    Case BooleanComparisonType.NotEqualToBrackets, BooleanComparisonType.NotEqualToExclamation : op = "<>"
                    Case Else : Throw NotSup(b)
                End Select
                Return Cmp(X(c.FirstExpression, sc), X(c.SecondExpression, sc), op)
            Case TypeOf b Is BooleanBinaryExpression
                Dim c = DirectCast(b, BooleanBinaryExpression)
                Return "(" & Pred(c.FirstExpression, sc) & If(c.BinaryExpressionType = BooleanBinaryExpressionType.And, " AND ", " OR ") & Pred(c.SecondExpression, sc) & ")"
            Case TypeOf b Is BooleanParenthesisExpression
                Return "(" & Pred(DirectCast(b, BooleanParenthesisExpression).Expression, sc) & ")"
            Case TypeOf b Is BooleanIsNullExpression
                Dim c = DirectCast(b, BooleanIsNullExpression)
                Return "(" & X(c.Expression, sc).Sql & If(c.IsNot, " IS NOT NULL)", " IS NULL)")
            Case TypeOf b Is InPredicate
                Dim c = DirectCast(b, InPredicate), x1 = X(c.Expression, sc), nt = If(c.NotDefined, " NOT IN ", " IN ")
                ' Only IN with a subquery is compiled; IN with a literal value list, which SQL
                ' Server accepts, raises 40000 here.
                If c.Subquery Is Nothing Then Throw NotSup(b)
                Dim sq = Query(c.Subquery.QueryExpression, sc), qt = sq.Cols(0).T
                If x1.T.IsStr() AndAlso qt.IsStr() Then Return "(" & x1.Sql & " COLLATE TSQL" & nt & "(" & sq.Sql & "))"
                Dim t = TT.Higher(x1.T, qt)
                Dim inner = If(NeedConv(qt, t, False), "SELECT " & ConvTo(Mk("""__q""." & Q(sq.Cols(0).SqlName), qt), t).Sql & " FROM (" & sq.Sql & ") AS ""__q""", sq.Sql)
                Return "(" & ConvTo(x1, t).Sql & nt & "(" & inner & "))"
            Case TypeOf b Is LikePredicate
                Dim c = DirectCast(b, LikePredicate)
                Return "(TF('LIKE'," & StrArg(X(c.FirstExpression, sc)).Sql & "," & StrArg(X(c.SecondExpression, sc)).Sql & "," & If(c.EscapeExpression Is Nothing, "NULL", X(c.EscapeExpression, sc).Sql) & ") = " & If(c.NotDefined, "0)", "1)")
        End Select
        ' Other predicates, such as EXISTS, NOT and BETWEEN, raise 40000 in this stub though SQL
        ' Server supports them.
        Throw NotSup(b)
    End Function

    ' ---------- queries ----------
    Public Function Query(qe As QueryExpression, outer As Scope, Optional names As IList(Of String) = Nothing) As Plan
        Dim qs = TryCast(qe, QuerySpecification)
        ' Set operations such as UNION, as well as HAVING and TOP, are rejected here; SQL Server
        ' supports all of them.
        If qs Is Nothing OrElse qs.HavingClause IsNot Nothing OrElse qs.TopRowFilter IsNot Nothing Then Throw NotSup(qe)
        Dim sc As New Scope With {.Parent = outer}
        Dim from = ""
        If qs.FromClause IsNot Nothing Then from = " FROM " & String.Join(", ", qs.FromClause.TableReferences.Select(Function(t) TRef(t, sc)))
        Dim p As New Plan, exprs As New List(Of String), plain As New List(Of Boolean)
        For Each el In qs.SelectElements
            If TypeOf el Is SelectStarExpression Then
                Dim qual = DirectCast(el, SelectStarExpression).Qualifier
                Dim srcs = sc.Srcs.Where(Function(s) qual Is Nothing OrElse Eq(s.Alias, qual.Identifiers.Last().Value)).ToList()
                If srcs.Count = 0 Then Throw New SqlErr(107, "The column prefix '" & If(qual Is Nothing, "*", qual.Identifiers.Last().Value) & "' does not match with a table name or alias name used in the query.")
                For Each s In srcs
                    For Each c In s.Cols
                        p.Cols.Add(New SCol With {.Name = c.Name, .T = c.T}) : exprs.Add(Q(s.SqlAlias) & "." & Q(c.SqlName)) : plain.Add(True)
                    Next
                Next
            ElseIf TypeOf el Is SelectScalarExpression Then
                Dim se = DirectCast(el, SelectScalarExpression), x1 = X(se.Expression, sc)
                p.Cols.Add(New SCol With {.Name = If(se.ColumnName IsNot Nothing, Nm(se.ColumnName.Value), x1.Name), .T = x1.T})
                exprs.Add(x1.Sql) : plain.Add(TypeOf se.Expression Is ColumnReferenceExpression)
            ElseIf TypeOf el Is SelectSetVariable Then
                Dim sv = DirectCast(el, SelectSetVariable), x1 = X(sv.Expression, sc)
                En.VarType(sv.Variable.Name)
                p.Assign.Add(sv.Variable.Name) : p.Kinds.Add(sv.AssignmentKind)
                p.Cols.Add(New SCol With {.Name = "", .T = x1.T}) : exprs.Add(x1.Sql) : plain.Add(False)
            Else
                Throw NotSup(el)
            End If
        Next
        If names IsNot Nothing AndAlso names.Count > 0 Then
            If names.Count <> p.Cols.Count Then Throw New SqlErr(8158, "The derived table or view has more or fewer columns than the column list.")
            For i = 0 To names.Count - 1
                p.Cols(i).Name = names(i)
            Next
        End If
        Dim used As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase), items As New List(Of String)
        For i = 0 To p.Cols.Count - 1
            Dim c = p.Cols(i)
            c.SqlName = If(c.Name = "" OrElse Not used.Add(c.Name), "__c" & i, c.Name)
            items.Add(exprs(i) & If(c.T.IsStr() AndAlso Not plain(i), " COLLATE TSQL", "") & " AS " & Q(c.SqlName))
        Next
        Dim sql As New Text.StringBuilder("SELECT ")
        If qs.UniqueRowFilter = UniqueRowFilter.Distinct Then sql.Append("DISTINCT ")
        sql.Append(String.Join(", ", items)).Append(from)
        If qs.WhereClause IsNot Nothing Then sql.Append(" WHERE " & Pred(qs.WhereClause.SearchCondition, sc))
        If qs.GroupByClause IsNot Nothing Then
            sql.Append(" GROUP BY " & String.Join(", ", qs.GroupByClause.GroupingSpecifications.Select(Function(g)
                                                                                                            If Not TypeOf g Is ExpressionGroupingSpecification Then Throw NotSup(g)
                                                                                                            Return Coll(X(DirectCast(g, ExpressionGroupingSpecification).Expression, sc))
                                                                                                        End Function)))
        End If
        sql.Append(OrderBy(qe.OrderByClause, p.Cols, sc))
        p.Sql = sql.ToString()
        Return p
    End Function

    Private Function OrderBy(ob As OrderByClause, cols As List(Of SCol), sc As Scope) As String
        If ob Is Nothing Then Return ""
        Dim parts As New List(Of String)
        For Each o In ob.OrderByElements
            Dim term As String = Nothing, e = o.Expression
            If TypeOf e Is ColumnReferenceExpression AndAlso DirectCast(e, ColumnReferenceExpression).MultiPartIdentifier?.Count = 1 Then
                Dim nm1 = DirectCast(e, ColumnReferenceExpression).MultiPartIdentifier.Identifiers(0).Value
                Dim i = cols.FindIndex(Function(c) Eq(c.Name, nm1))
                If i >= 0 Then term = (i + 1).ToString()
            End If
            If term Is Nothing Then term = Coll(X(e, sc))
            parts.Add(term & If(o.SortOrder = SortOrder.Descending, " DESC", ""))
        Next
        Return " ORDER BY " & String.Join(", ", parts)
    End Function

    Private Function TRef(t As TableReference, sc As Scope) As String
        Select Case True
            Case TypeOf t Is NamedTableReference
                Dim nt = DirectCast(t, NamedTableReference)
                ' Only the base name is used, so a schema prefix is ignored and dbo.T and x.T
                ' resolve to the same table here, unlike SQL Server, which resolves names per
                ' schema.
                Dim name = Nm(nt.SchemaObject.BaseIdentifier.Value)
                Dim src As New Src With {.Alias = If(nt.Alias IsNot Nothing, Nm(nt.Alias.Value), name)}
                src.SqlAlias = src.Alias
                Dim tg = En.Fr.Trig, tsql As String
                If tg IsNot Nothing AndAlso nt.SchemaObject.SchemaIdentifier Is Nothing AndAlso (Eq(name, "inserted") OrElse Eq(name, "deleted")) Then
                    src.Table = tg.Table
                    tsql = "temp." & Q(If(Eq(name, "inserted"), tg.Ins, tg.Del))
                Else
                    src.Table = En.Cat.Table(name)
                    tsql = If(src.Table Is Nothing, Nothing, Q(src.Table.Name))
                End If
                If src.Table Is Nothing Then Throw New SqlErr(208, "Invalid object name '" & name & "'.")
                For Each c In src.Table.Cols
                    src.Cols.Add(New SCol With {.Name = c.Name, .T = c.T, .SqlName = c.Name})
                Next
                sc.Srcs.Add(src)
                Return tsql & " AS " & Q(src.SqlAlias)
            Case TypeOf t Is QueryDerivedTable
                Dim dt = DirectCast(t, QueryDerivedTable)
                Dim sq = Query(dt.QueryExpression, sc.Parent, dt.Columns.Select(Function(i) Nm(i.Value)).ToList())
                Dim src As New Src With {.Alias = Nm(dt.Alias.Value), .SqlAlias = Nm(dt.Alias.Value), .Cols = sq.Cols}
                sc.Srcs.Add(src)
                Return "(" & sq.Sql & ") AS " & Q(src.SqlAlias)
            Case TypeOf t Is QualifiedJoin
                Dim j = DirectCast(t, QualifiedJoin)
                Dim l = TRef(j.FirstTableReference, sc), r = TRef(j.SecondTableReference, sc)
                Dim jt = {" JOIN ", " LEFT JOIN ", " RIGHT JOIN ", " FULL JOIN "}(CInt(j.QualifiedJoinType))
                Return l & jt & r & " ON " & Pred(j.SearchCondition, sc)
            Case TypeOf t Is PivotedTableReference
                Return Pivot(DirectCast(t, PivotedTableReference), sc)
        End Select
        ' CROSS JOIN and CROSS/OUTER APPLY raise 40000 in this stub; SQL Server supports them.
        Throw NotSup(t)
    End Function

    ' PIVOT (AGG(v) FOR p IN ([a],[b])) becomes AGG(CASE WHEN p = 'a' THEN v END) grouped by the other columns
    Private Function Pivot(pv As PivotedTableReference, sc As Scope) As String
        Dim ps As New Scope With {.Parent = sc.Parent}
        Dim inner = TRef(pv.TableReference, ps)
        If ps.Srcs.Count <> 1 OrElse pv.ValueColumns.Count <> 1 Then Throw NotSup(pv)
        Dim s = ps.Srcs(0)
        Dim pc = ColRef(pv.PivotColumn, ps), vc = ColRef(pv.ValueColumns(0), ps)
        Dim aggN = pv.AggregateFunctionIdentifier.Identifiers.Last().Value.ToUpperInvariant()
        Dim groups = s.Cols.Where(Function(c) Not Eq(c.Name, pc.Name) AndAlso Not Eq(c.Name, vc.Name)).ToList()
        Dim src As New Src With {.Alias = Nm(pv.Alias.Value), .SqlAlias = Nm(pv.Alias.Value)}
        Dim items As New List(Of String)
        For Each g In groups
            items.Add(Q(s.SqlAlias) & "." & Q(g.SqlName) & " AS " & Q(g.SqlName))
            src.Cols.Add(New SCol With {.Name = g.Name, .T = g.T, .SqlName = g.SqlName})
        Next
        For Each ic In pv.InColumns
            Dim v = Nm(ic.Value)
            Dim lit = ConvTo(K(v, TT.Str(Math.Max(1, v.Length))), If(pc.T.IsStr(), TT.Str(Math.Max(1, v.Length)), pc.T))
            Dim a = Agg(aggN, Mk("(CASE WHEN " & Cmp(pc, lit, "=") & " THEN " & vc.Sql & " END)", vc.T), "")
            items.Add(a.Sql & " AS " & Q(v))
            src.Cols.Add(New SCol With {.Name = v, .T = a.T, .SqlName = v})
        Next
        sc.Srcs.Add(src)
        Dim gb = If(groups.Count = 0, "", " GROUP BY " & String.Join(", ", groups.Select(Function(g) Q(s.SqlAlias) & "." & Q(g.SqlName) & If(g.T.IsStr(), " COLLATE TSQL", ""))))
        Return "(SELECT " & String.Join(", ", items) & " FROM " & inner & gb & ") AS " & Q(src.SqlAlias)
    End Function

    ' ---------- statements ----------
    Public Function ExprPlan(e As ScalarExpression) As Plan
        Dim x1 = X(e, New Scope)
        Return New Plan With {.X = x1, .Sql = "SELECT " & x1.Sql}
    End Function
    Public Function PredPlan(b As BooleanExpression) As Plan
        Return New Plan With {.Sql = "SELECT CASE WHEN " & Pred(b, New Scope) & " THEN 1 ELSE 0 END"}
    End Function

    Private Function Target(t As TableReference) As CTable
        Dim nt = TryCast(t, NamedTableReference)
        If nt Is Nothing Then Throw NotSup(t)
        Dim tb = En.Cat.Table(Nm(nt.SchemaObject.BaseIdentifier.Value))
        If tb Is Nothing Then Throw New SqlErr(208, "Invalid object name '" & Nm(nt.SchemaObject.BaseIdentifier.Value) & "'.")
        Return tb
    End Function

    Public Function InsertPlan(ins As InsertStatement) As Plan
        Dim sp = ins.InsertSpecification, tb = Target(sp.Target)
        Dim p As New Plan With {.Table = tb, .Kind = "INSERT"}
        Dim cols As List(Of CCol)
        If sp.Columns.Count > 0 Then
            cols = sp.Columns.Select(Function(c)
                                         Dim n = Nm(c.MultiPartIdentifier.Identifiers.Last().Value)
                                         Dim cc = tb.Col(n)
                                         If cc Is Nothing Then Throw New SqlErr(207, "Invalid column name '" & n & "'.")
                                         Return cc
                                     End Function).ToList()
        Else
            cols = tb.Cols.Where(Function(c) Not c.Ident).ToList()
        End If
        If cols.Any(Function(c) c.Ident) Then
            Throw New SqlErr(544, "Cannot insert explicit value for identity column in table '" & tb.Name & "' when IDENTITY_INSERT is set to OFF.")
        End If
        Dim head = "INSERT INTO " & Q(tb.Name) & " (" & String.Join(", ", cols.Select(Function(c) Q(c.Name))) & ") "
        Dim vs = TryCast(sp.InsertSource, ValuesInsertSource)
        ' Only a VALUES list is accepted; INSERT ... SELECT, INSERT ... EXEC and DEFAULT VALUES,
        ' all valid in SQL Server, raise 40000 here.
        If vs Is Nothing OrElse vs.IsDefaultValues Then Throw NotSup(sp.InsertSource)
        Dim rows As New List(Of String)
        For Each rv In vs.RowValues
            If rv.ColumnValues.Count <> cols.Count Then Throw New SqlErr(If(rv.ColumnValues.Count > cols.Count, 110, 109), "There are " & If(rv.ColumnValues.Count > cols.Count, "fewer", "more") & " columns in the INSERT statement than values specified in the VALUES clause. The number of values in the VALUES clause must match the number of columns specified in the INSERT statement.")
            rows.Add("(" & String.Join(", ", rv.ColumnValues.Select(Function(v, i) ConvTo(X(v, New Scope), cols(i).T, -1, True).Sql)) & ")")
        Next
        p.Sql = head & "VALUES " & String.Join(", ", rows)
        Return p
    End Function

    ' UPDATE/DELETE of one table (no FROM clause)
    Private Function Targeted(sp As UpdateDeleteSpecificationBase, p As Plan, ByRef sc As Scope, ByRef where As String) As String
        ' UPDATE or DELETE with a FROM clause or with WHERE CURRENT OF a cursor raises 40000 in
        ' this stub, though SQL Server allows both.
        If sp.FromClause IsNot Nothing OrElse Not TypeOf sp.Target Is NamedTableReference OrElse sp.WhereClause?.Cursor IsNot Nothing Then Throw NotSup(sp)
        sc = New Scope
        Dim from = TRef(sp.Target, sc)
        p.Table = sc.Srcs(0).Table
        If p.Table IsNot En.Cat.Table(p.Table.Name) Then Throw NotSup(sp.Target)
        where = If(sp.WhereClause Is Nothing, "", " WHERE " & Pred(sp.WhereClause.SearchCondition, sc))
        Return from
    End Function

    Public Function UpdatePlan(u As UpdateStatement) As Plan
        Dim sp = u.UpdateSpecification, p As New Plan With {.Kind = "UPDATE"}, sc As Scope = Nothing, where As String = Nothing
        Dim from = Targeted(sp, p, sc, where), sets As New List(Of String)
        For Each s In sp.SetClauses
            Dim a = TryCast(s, AssignmentSetClause)
            ' SET of a variable and compound assignments such as += raise 40000 here; SQL Server
            ' accepts both in UPDATE.
            If a Is Nothing OrElse a.Variable IsNot Nothing OrElse a.Column Is Nothing OrElse a.AssignmentKind <> AssignmentKind.Equals Then Throw NotSup(s)
            Dim cn = Nm(a.Column.MultiPartIdentifier.Identifiers.Last().Value), col = p.Table.Col(cn)
            If col Is Nothing Then Throw New SqlErr(207, "Invalid column name '" & cn & "'.")
            If col.Ident Then Throw New SqlErr(8102, "Cannot update identity column '" & col.Name & "'.")
            sets.Add(Q(col.Name) & " = " & ConvTo(X(a.NewValue, sc), col.T, -1, True).Sql)
        Next
        p.Sql = "UPDATE " & from & " SET " & String.Join(", ", sets) & where
        Return p
    End Function

    Public Function DeletePlan(d As DeleteStatement) As Plan
        Dim p As New Plan With {.Kind = "DELETE"}, sc As Scope = Nothing, where As String = Nothing
        p.Sql = "DELETE FROM " & Targeted(d.DeleteSpecification, p, sc, where) & where
        Return p
    End Function
End Class
