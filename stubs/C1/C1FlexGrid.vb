' Stand-in for ComponentOne C1FlexGrid: a painted grid (fixed row 0 with the captions, fixed column 0), data binding,
' in-cell TextBox editing with StartEdit/KeyDownEdit/ValidateEdit/AfterEdit, sorting, filtering, grand totals and .xls files (NPOI).
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Windows.Forms
Imports NPOI.HSSF.UserModel

Namespace C1.Win.C1FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public Event AfterRowColChange(sender As Object, e As RangeEventArgs)
        Public Event EnterCell(sender As Object, e As EventArgs)
        Public Event AfterSort(sender As Object, e As SortColEventArgs)
        Public Event AfterFilter(sender As Object, e As EventArgs)
        Public Event StartEdit(sender As Object, e As RowColEventArgs)
        Public Event KeyDownEdit(sender As Object, e As KeyEditEventArgs)
        Public Event ValidateEdit(sender As Object, e As ValidateEditEventArgs)
        Public Event AfterEdit(sender As Object, e As RowColEventArgs)
        Public Event OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs)

        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public ReadOnly Property Styles As New CellStyleCollection
        Public Property AllowEditing As Boolean = True
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        Public Property AllowFiltering As Boolean
        ''' <summary>
        ''' AllowDragging, AllowResizing, AutoClipboard, AutoResize, ExtendLastCol, ShowButtons and
        ''' VisualStyle are only stored in this stub and change nothing, unlike C1, where they let
        ''' users drag and resize columns, copy and paste with the clipboard keys, size columns to
        ''' bound data, stretch the last column, show cell buttons and set the grid's look.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowResizing As AllowResizingEnum
        Public Property AutoClipboard As Boolean
        Public Property AutoResize As Boolean
        Public Property ExtendLastCol As Boolean
        Public Property ShowButtons As ShowButtonsEnum
        Public Property VisualStyle As VisualStyle
        Public Property KeyActionEnter As KeyActionEnum
        Public Property SelectionMode As SelectionModeEnum
        Public Property SubtotalPosition As SubtotalPositionEnum
        Public Property DrawMode As DrawModeEnum
        ''' <summary>
        ''' StyleInfo is only stored in this stub and is never applied, unlike C1, which parses the
        ''' string into the grid's Styles.
        ''' </summary>
        Public Property StyleInfo As String
        Public ReadOnly Property MouseRow As Integer = -1
        Public ReadOnly Property MouseCol As Integer = -1

        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1, _colSel As Integer = -1
        Private _top As Integer = 1, _sx As Integer, _stale As Boolean, _finishing As Boolean, _er As Integer = -1, _ec As Integer
        Private _src As Object, _list As IList, _sortCol As Integer = -1, _sortDesc As Boolean
        Private ReadOnly _filters As New Dictionary(Of Column, String)
        Private _dd As ToolStripDropDown, _tb As ToolStripTextBox, _fcol As Column
        Private WithEvents _vs As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private WithEvents _hs As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}
        Private WithEvents _ed As New EdBox With {.Visible = False, .BorderStyle = BorderStyle.None}

        Private Class EdBox
            Inherits TextBox
            Protected Overrides Function IsInputKey(k As Keys) As Boolean
                Select Case k And Keys.KeyCode
                    Case Keys.Enter, Keys.Escape, Keys.Up, Keys.Down : Return True
                End Select
                Return MyBase.IsInputKey(k)
            End Function
        End Class

        Public Sub New()
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            Controls.AddRange(New Control() {_ed, _vs, _hs})
            Cols.Count = 10
            Rows.Count = 50
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- cells ----
        Friend Function Val(r As Row, c As Column) As Object
            If r.Item IsNot Nothing AndAlso c.Prop IsNot Nothing Then Return c.Prop.GetValue(r.Item)
            Dim v As Object = Nothing
            r.Values.TryGetValue(c, v)
            Return v
        End Function

        Public Function GetData(row As Integer, col As Integer) As Object
            Dim c = Cols.L(col)
            If row = 0 AndAlso Rows.Fixed > 0 Then Return c.Caption
            Return Val(Rows.L(row), c)
        End Function
        Public Function GetData(row As Integer, colName As String) As Object
            Return GetData(row, ColIndex(colName))
        End Function

        Public Function SetData(row As Integer, col As Integer, value As Object) As Boolean
            Dim c = Cols.L(col), r = Rows.L(row)
            If row = 0 AndAlso Rows.Fixed > 0 Then
                c.Caption = If(value Is Nothing, "", value.ToString())
            ElseIf r.Item IsNot Nothing AndAlso c.Prop IsNot Nothing Then
                c.Prop.SetValue(r.Item, If(value, DBNull.Value))
            Else
                r.Values(c) = value
            End If
            Invalidate()
            Return True
        End Function
        Public Function SetData(row As Integer, colName As String, value As Object) As Boolean
            Return SetData(row, ColIndex(colName), value)
        End Function

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property
        Default Public Property Item(row As Integer, colName As String) As Object
            Get
                Return GetData(row, colName)
            End Get
            Set(value As Object)
                SetData(row, colName, value)
            End Set
        End Property

        Private Function ColIndex(name As String) As Integer
            Dim c = Cols(name)
            If c Is Nothing Then Throw New ArgumentException("No column named '" & name & "'.")
            Return c.Index
        End Function

        Private Function CellText(r As Integer, c As Integer) As String
            Dim v = GetData(r, c), f = If(r < Rows.Fixed, "", Cols.L(c).Format)
            Dim d As Decimal
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            If TypeOf v Is String AndAlso f <> "" AndAlso Decimal.TryParse(CStr(v), d) Then v = d
            If TypeOf v Is Date AndAlso f = "" Then f = If(CDate(v).TimeOfDay = TimeSpan.Zero, "d", "G")
            If f <> "" AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(f, Nothing)
            Return v.ToString()
        End Function

        ' ---- column layout, binding ----
        ' ColumnInfo as the designer writes it: "count,fixed,...,Columns:" then per column index{Key:value;...} and a tab.
        ' The count and the keys Name, Caption, Width, Visible and AllowEditing are read; other keys (Style...) are ignored.
        Public WriteOnly Property ColumnInfo As String
            Set(value As String)
                If String.IsNullOrEmpty(value) Then Return
                Dim n As Integer
                If Integer.TryParse(value.Split(","c)(0), n) Then Cols.Count = n
                Dim at = value.IndexOf("Columns:")
                For Each m As RegularExpressions.Match In RegularExpressions.Regex.Matches(value.Substring(at + 8), "(\d+)\{((?:""[^""]*""|[^}""])*)\}")
                    Dim i = CInt(m.Groups(1).Value)
                    For Each kv As RegularExpressions.Match In RegularExpressions.Regex.Matches(m.Groups(2).Value, "(\w+):(""[^""]*""|[^;]*);")
                        Dim v = kv.Groups(2).Value.Trim(""""c)
                        Select Case kv.Groups(1).Value
                            Case "Name" : Cols.L(i).Name = v
                            Case "Caption" : Cols.L(i).Caption = v
                            Case "Width" : Cols.L(i).Width = CInt(v)
                            Case "Visible" : Cols.L(i).Visible = CBool(v)
                            Case "AllowEditing" : Cols.L(i).AllowEditing = CBool(v)
                        End Select
                    Next
                Next
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return _src
            End Get
            Set(value As Object)
                If value Is Nothing AndAlso _src Is Nothing Then Return ' unbinding an unbound grid keeps its rows (the .xls screens rename columns over loaded rows)
                Dim bl = TryCast(_list, IBindingList)
                If bl IsNot Nothing Then RemoveHandler bl.ListChanged, AddressOf OnListChanged
                _src = value
                _list = If(TypeOf value Is DataTable, DirectCast(value, DataTable).DefaultView, TryCast(value, IList))
                bl = TryCast(_list, IBindingList)
                If bl IsNot Nothing Then AddHandler bl.ListChanged, AddressOf OnListChanged
                Bind(True)
            End Set
        End Property

        Private Sub OnListChanged(sender As Object, e As ListChangedEventArgs)
            Select Case e.ListChangedType
                Case ListChangedType.ItemChanged : Invalidate()
                Case ListChangedType.ItemAdded, ListChangedType.ItemDeleted, ListChangedType.ItemMoved : _stale = True : Invalidate()
                Case Else : Bind()
            End Select
        End Sub

        ' One column per data field after the fixed columns: columns already named after a field keep their place and settings, the rest follow.
        ' A new DataSource regenerates the columns (AutoGenerateColumns): kept columns then show the data's caption and are visible again.
        Private Sub Bind(Optional fresh As Boolean = False)
            FinishEdit()
            Dim old = Cols.L.ToList(), fx = Math.Min(Cols.Fixed, old.Count)
            For Each c In old
                c.Prop = Nothing
            Next
            If _list Is Nothing OrElse ListBindingHelper.GetListItemProperties(_list).Count = 0 Then ' no fields yet: the columns stay
                _stale = False
                TrimData()
                Changed()
                Return
            End If
            Dim dv = TryCast(If(TryCast(_list, BindingSource)?.List, _list), DataView)
            Dim props = ListBindingHelper.GetListItemProperties(_list).Cast(Of PropertyDescriptor)().ToList(), nc = old.Take(fx).ToList()
            For Each c In old.Skip(fx)
                c.Prop = props.Find(Function(p) String.Equals(p.Name, c.Name, StringComparison.OrdinalIgnoreCase) AndAlso Not nc.Any(Function(k) k.Prop Is p))
                If c.Prop IsNot Nothing Then nc.Add(c)
                If c.Prop IsNot Nothing AndAlso fresh Then c.Caption = If(dv?.Table?.Columns(c.Prop.Name)?.Caption, c.Prop.DisplayName) : c.Visible = True
            Next
            For Each p In props.Where(Function(x) Not nc.Any(Function(k) k.Prop Is x))
                nc.Add(New Column(Me) With {.Name = p.Name, .Caption = If(dv?.Table?.Columns(p.Name)?.Caption, p.DisplayName), .Prop = p})
            Next
            Cols.L.Clear()
            Cols.L.AddRange(nc)
            _stale = True
            Changed()
        End Sub

        Friend Sub Sync()
            If Not _stale Then Return
            _stale = False
            TrimData()
            For Each it In _list
                Rows.Items.Add(New Row With {.Item = it})
            Next
            ApplyFilter()
            Changed()
        End Sub

        Private Sub TrimData()
            If Rows.Items.Count > Rows.Fixed Then Rows.Items.RemoveRange(Rows.Fixed, Rows.Items.Count - Rows.Fixed)
        End Sub

        ' Called after rows or columns change: keeps the cursor inside the grid.
        Friend Sub Changed()
            If _stale Then Return
            Dim nr = Rows.Items.Count, nc = Cols.L.Count, r = Math.Min(_row, nr - 1), c = Math.Min(_col, nc - 1)
            If r < Rows.Fixed Then r = If(nr > Rows.Fixed, Rows.Fixed, -1)
            If c < Cols.Fixed Then c = If(nc > Cols.Fixed, Cols.Fixed, -1)
            If r <> _row OrElse c <> _col Then MoveTo(r, c)
            _rowSel = Math.Min(_rowSel, nr - 1)
            _colSel = Math.Min(_colSel, nc - 1)
            Invalidate()
        End Sub

        ' ---- cursor and selection ----
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= Rows.Count Then Throw New IndexOutOfRangeException()
                MoveTo(value, _col)
            End Set
        End Property
        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= Cols.Count Then Throw New IndexOutOfRangeException()
                MoveTo(_row, value)
            End Set
        End Property
        Public ReadOnly Property RowSel As Integer
            Get
                Return _rowSel
            End Get
        End Property
        Public ReadOnly Property Selection As CellRange
            Get
                Return New CellRange(Math.Min(_row, _rowSel), Math.Min(_col, _colSel), Math.Max(_row, _rowSel), Math.Max(_col, _colSel))
            End Get
        End Property
        Public Overloads Sub [Select](row As Integer, col As Integer)
            MoveTo(row, col)
        End Sub

        Private Sub MoveTo(r As Integer, c As Integer)
            FinishEdit()
            Dim old = Selection
            _rowSel = r : _colSel = c
            If r = _row AndAlso c = _col Then Invalidate() : Return
            _row = r : _col = c
            ScrollIntoView(r, c)
            Invalidate()
            RaiseEvent EnterCell(Me, EventArgs.Empty)
            RaiseEvent AfterRowColChange(Me, New RangeEventArgs(old, Selection))
        End Sub

        Private Sub ExtendTo(r As Integer, c As Integer)
            If SelectionMode = SelectionModeEnum.Cell Then _colSel = c
            _rowSel = r
            Invalidate()
        End Sub

        Public WriteOnly Property TopRow As Integer
            Set(value As Integer)
                _top = Math.Max(Rows.Fixed, Math.Min(value, Rows.Count - 1))
                UpdateScroll()
                Invalidate()
            End Set
        End Property

        Private Function NextRow(r As Integer, d As Integer) As Integer
            Dim i = Math.Max(r + d, If(d > 0, Rows.Fixed, -1))
            While i >= Rows.Fixed AndAlso i < Rows.L.Count
                If Not Rows.L(i).Hidden Then Return i
                i += d
            End While
            Return r
        End Function
        Private Function NextCol(c As Integer, d As Integer) As Integer
            Dim i = Math.Max(c + d, If(d > 0, Cols.Fixed, -1))
            While i >= Cols.Fixed AndAlso i < Cols.L.Count
                If Cols.L(i).Visible Then Return i
                i += d
            End While
            Return c
        End Function

        Public Function FindRowRegex(pattern As String, rowStart As Integer, col As Integer, wrap As Boolean) As Integer
            Dim n = Rows.Count
            For k = 0 To n - 1
                Dim r = rowStart + k
                If r >= n AndAlso Not wrap Then Exit For
                If r >= n Then r = Rows.Fixed + r - n
                If r >= Rows.Fixed AndAlso System.Text.RegularExpressions.Regex.IsMatch(If(GetData(r, col), "").ToString(), pattern) Then Return r
            Next
            Return -1
        End Function

        ' ---- sorting, filtering, totals ----
        Private Sub Sort(c As Integer)
            FinishEdit()
            _sortDesc = (_sortCol = c AndAlso Not _sortDesc)
            _sortCol = c
            RemoveNodes()
            Dim col = Cols.L(c), data = Rows.L.Skip(Rows.Fixed).ToList()
            Dim cmp = Comparer(Of Object).Create(AddressOf Compare)
            data = If(_sortDesc, data.OrderByDescending(Function(x) Val(x, col), cmp), data.OrderBy(Function(x) Val(x, col), cmp)).ToList()
            Rows.L.RemoveRange(Rows.Fixed, data.Count)
            Rows.L.AddRange(data)
            Invalidate()
            RaiseEvent AfterSort(Me, New SortColEventArgs())
        End Sub

        Private Shared Function Compare(a As Object, b As Object) As Integer
            Dim na = a Is Nothing OrElse IsDBNull(a), nb = b Is Nothing OrElse IsDBNull(b)
            If na OrElse nb Then Return If(nb, 0, -1) - If(na, 0, -1)
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            If IsNumeric(a) AndAlso IsNumeric(b) Then Return CDec(a).CompareTo(CDec(b))
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCulture)
        End Function

        ''' <summary>
        ''' The filter in this stub is a single text box, and a row stays visible only if that text
        ''' occurs in the cell's text; C1's column filter offers a list of values to tick and
        ''' conditions to combine.
        ''' </summary>
        Private Sub ShowFilter(c As Integer, pt As Point)
            If _dd Is Nothing Then
                _dd = New ToolStripDropDown
                _tb = New ToolStripTextBox
                _dd.Items.Add(New ToolStripLabel("필터 (비우면 해제)"))
                _dd.Items.Add(_tb)
                AddHandler _tb.KeyDown, Sub(s, ke)
                                            If ke.KeyCode <> Keys.Enter Then Return
                                            ke.SuppressKeyPress = True
                                            _dd.Close()
                                            SetFilter(_fcol, _tb.Text.Trim())
                                        End Sub
            End If
            _fcol = Cols.L(c)
            _tb.Text = If(_filters.ContainsKey(_fcol), _filters(_fcol), "")
            _dd.Show(Me, pt)
            _tb.Focus()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _dd?.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ' Rows whose text in the column does not contain the given text are hidden; "" removes the column's condition.
        Private Sub SetFilter(col As Column, text As String)
            If text = "" Then _filters.Remove(col) Else _filters(col) = text
            RemoveNodes()
            ApplyFilter()
            RaiseEvent AfterFilter(Me, EventArgs.Empty)
        End Sub

        Private Sub ApplyFilter()
            For i = Rows.Fixed To Rows.Items.Count - 1
                Dim ri = i
                Rows.Items(i).Hidden = _filters.Any(Function(f) f.Key.Index >= 0 AndAlso CellText(ri, f.Key.Index).IndexOf(f.Value, StringComparison.CurrentCultureIgnoreCase) < 0)
            Next
            Invalidate()
        End Sub

        Public Sub ClearFilter()
            _filters.Clear()
            ApplyFilter()
        End Sub

        Private Sub RemoveNodes()
            If Rows.L.RemoveAll(Function(x) x.Node) > 0 Then Changed()
        End Sub

        ' Grand total (groupOn -1): one total row at SubtotalPosition, summing the visible data rows of column totalOn.
        Public Sub Subtotal(aggType As AggregateEnum, Optional level As Integer = 0, Optional groupOn As Integer = -1, Optional totalOn As Integer = -1, Optional caption As String = Nothing)
            If aggType = AggregateEnum.Clear Then RemoveNodes() : Return
            Dim node = Rows.L.Find(Function(x) x.Node)
            If node Is Nothing Then
                node = New Row With {.Node = True}
                If SubtotalPosition = SubtotalPositionEnum.AboveData Then Rows.L.Insert(Rows.Fixed, node) Else Rows.L.Add(node)
                Changed()
            End If
            Dim col = Cols.L(totalOn), sum As Decimal = 0
            For Each r In Rows.L.Skip(Rows.Fixed)
                Dim v = Val(r, col)
                If Not r.Node AndAlso Not r.Hidden AndAlso v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then sum += CDec(v)
            Next
            node.Values(col) = sum
            Dim cc = Math.Max(groupOn, Cols.Fixed)
            If caption IsNot Nothing AndAlso cc <> totalOn AndAlso cc < Cols.Count Then node.Values(Cols.L(cc)) = caption
            Invalidate()
        End Sub

        ' ---- editing ----
        Public ReadOnly Property Editor As Control
            Get
                Return _ed
            End Get
        End Property

        Public Function StartEditing(row As Integer, col As Integer) As Boolean
            MoveTo(row, col)
            BeginEdit(Nothing)
            Return _er >= 0
        End Function

        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return AllowEditing AndAlso r >= Rows.Fixed AndAlso c >= Cols.Fixed AndAlso r < Rows.Count AndAlso c < Cols.Count AndAlso
                   Cols.L(c).AllowEditing AndAlso Not Rows.L(r).Node
        End Function

        ''' <summary>
        ''' Every cell is edited as plain text in this stub's TextBox, unlike C1, which picks the
        ''' editor from the column, such as a check box for Boolean data or a drop-down list for a
        ''' ComboList or DataMap.
        ''' </summary>
        Private Sub BeginEdit(typed As String)
            If _er >= 0 OrElse Not CanEdit(_row, _col) Then Return
            Dim e As New RowColEventArgs(_row, _col)
            RaiseEvent StartEdit(Me, e)
            If e.Cancel Then Return
            ScrollIntoView(_row, _col)
            Dim rc = CellRect(_row, _col)
            If rc.IsEmpty Then Return
            _er = _row : _ec = _col
            _ed.Font = Font
            _ed.SetBounds(rc.X + 2, rc.Y + (rc.Height - _ed.PreferredHeight) \ 2 + 1, rc.Width - 3, _ed.PreferredHeight)
            Dim v = GetData(_row, _col)
            _ed.Text = If(typed, If(v Is Nothing OrElse IsDBNull(v), "", v.ToString()))
            _ed.Visible = True
            _ed.Focus()
            If typed Is Nothing Then _ed.SelectAll() Else _ed.SelectionStart = _ed.Text.Length
        End Sub

        ' Raises ValidateEdit; unless cancelled, stores the editor's text ("" as empty) and raises AfterEdit. The editor closes,
        ' except when ValidateEdit cancels a key's end of the edit (keep): then it stays open, as in C1.
        Private Function FinishEdit(Optional keep As Boolean = False) As Boolean
            If _er < 0 OrElse _finishing Then Return _er < 0
            _finishing = True
            Try
                Dim r = _er, c = _ec, v As New ValidateEditEventArgs(r, c), had = _ed.Focused
                RaiseEvent ValidateEdit(Me, v)
                If v.Cancel AndAlso keep Then
                    If had AndAlso FindForm()?.ActiveControl Is _ed Then _ed.Focus()
                    Return False
                End If
                If Not v.Cancel Then
                    Try
                        SetData(r, c, If(_ed.Text = "", Nothing, _ed.Text))
                    Catch ex As Exception
                        v.Cancel = True
                    End Try
                End If
                CloseEditor(had)
                If Not v.Cancel Then RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
                Return Not v.Cancel
            Finally
                _finishing = False
            End Try
        End Function

        ' Gives the focus back to the grid if the editor had it (before ValidateEdit's dialogs, for FinishEdit).
        Private Sub CloseEditor(Optional had As Boolean = False)
            had = had OrElse _ed.Focused
            _er = -1
            _ed.Visible = False
            If had Then Focus()
            Invalidate()
        End Sub

        Private Sub _ed_KeyDown(sender As Object, e As KeyEventArgs) Handles _ed.KeyDown
            Dim ke As New KeyEditEventArgs(e.KeyData)
            RaiseEvent KeyDownEdit(Me, ke)
            If ke.Handled OrElse _er < 0 Then e.SuppressKeyPress = True : Return
            Select Case e.KeyCode
                Case Keys.Escape : e.SuppressKeyPress = True : CloseEditor()
                Case Keys.Enter, Keys.Up, Keys.Down
                    e.SuppressKeyPress = True
                    If FinishEdit(True) Then Navigate(e.KeyCode)
            End Select
        End Sub

        Private Sub _ed_LostFocus(sender As Object, e As EventArgs) Handles _ed.LostFocus
            FinishEdit()
        End Sub

        ' ---- keyboard and mouse ----
        Protected Overrides Function IsInputKey(k As Keys) As Boolean
            Select Case k And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.PageUp, Keys.PageDown : Return True
            End Select
            Return MyBase.IsInputKey(k)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            If e.KeyCode = Keys.F2 Then BeginEdit(Nothing) : e.Handled = True
            If Navigate(e.KeyData) Then e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) Then BeginEdit(e.KeyChar.ToString()) : e.Handled = True
        End Sub

        Private Function Navigate(k As Keys) As Boolean
            Dim r = _row, c = _col, page = Math.Max(1, (ClientSize.Height \ Rows.DefaultSize) - Rows.Fixed - 1)
            Select Case k And Keys.KeyCode
                Case Keys.Up, Keys.Down
                    Dim d = If((k And Keys.KeyCode) = Keys.Up, -1, 1)
                    If (k And Keys.Shift) = Keys.Shift Then ExtendTo(NextRow(_rowSel, d), _colSel) : Return True
                    r = NextRow(r, d)
                Case Keys.PageUp, Keys.PageDown
                    For i = 1 To page
                        r = NextRow(r, If((k And Keys.KeyCode) = Keys.PageUp, -1, 1))
                    Next
                Case Keys.Left : c = NextCol(c, -1)
                Case Keys.Right : c = NextCol(c, 1)
                Case Keys.Enter
                    If KeyActionEnter = KeyActionEnum.MoveAcross Then
                        c = NextCol(c, 1)
                        If c = _col AndAlso NextRow(r, 1) <> r Then r = NextRow(r, 1) : c = NextCol(-1, 1)
                    Else
                        r = NextRow(r, 1)
                    End If
                Case Else : Return False
            End Select
            MoveTo(r, c)
            Return True
        End Function

        Private Function HitTest(p As Point) As Point
            Dim rps = RowPos(), i = rps.FindLastIndex(Function(x) x.Y <= p.Y), fw = FixedW()
            Dim c = ColPos().Find(Function(x) p.X >= If(x(0) < Cols.Fixed, x(1), Math.Max(x(1), fw)) AndAlso p.X < x(1) + x(2))
            If i < 0 OrElse c Is Nothing OrElse p.Y >= rps(i).Y + Rows.DefaultSize Then Return New Point(-1, -1)
            Return New Point(rps(i).X, c(0))
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Focus()
            MyBase.OnMouseDown(e)
            Dim h = HitTest(e.Location)
            _MouseRow = h.X : _MouseCol = h.Y
            If e.Button <> MouseButtons.Left OrElse h.X < 0 Then Return
            If h.X < Rows.Fixed Then
                If h.Y < Cols.Fixed Then Return
                Dim rc = CellRect(h.X, h.Y)
                If AllowFiltering AndAlso e.X >= rc.Right - 14 Then
                    ShowFilter(h.Y, New Point(rc.Left, rc.Bottom))
                ElseIf AllowSorting <> AllowSortingEnum.None Then
                    Sort(h.Y)
                End If
            ElseIf (ModifierKeys And Keys.Shift) = Keys.Shift Then
                ExtendTo(h.X, Math.Max(h.Y, Cols.Fixed))
            Else
                MoveTo(h.X, If(h.Y < Cols.Fixed, Math.Max(_col, Cols.Fixed), h.Y))
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim h = HitTest(e.Location)
            _MouseRow = h.X : _MouseCol = h.Y
            If e.Button = MouseButtons.Left AndAlso h.X >= Rows.Fixed AndAlso h.Y >= Cols.Fixed AndAlso _row >= 0 Then ExtendTo(h.X, h.Y)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            MyBase.OnMouseLeave(e)
            _MouseRow = -1 : _MouseCol = -1
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If _MouseRow >= Rows.Fixed AndAlso _MouseCol >= Cols.Fixed Then BeginEdit(Nothing)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            FinishEdit()
            TopRow = _top - Math.Sign(e.Delta) * 3
        End Sub

        ' ---- layout and painting ----
        Private Function CW(c As Integer) As Integer
            Dim col = Cols.L(c)
            Return If(Not col.Visible, 0, If(col.Width > 0, col.Width, 75))
        End Function
        Private Function FixedW() As Integer
            Dim w = 0
            For c = 0 To Math.Min(Cols.Fixed, Cols.L.Count) - 1
                w += CW(c)
            Next
            Return w
        End Function

        ' Visible rows as (row index, y).
        Private Function RowPos() As List(Of Point)
            Dim l As New List(Of Point), y = 0, r = 0
            While r < Rows.L.Count AndAlso y < ClientSize.Height
                If r = Rows.Fixed Then r = Math.Max(r, _top)
                If r >= Rows.L.Count Then Exit While
                If Not Rows.L(r).Hidden Then l.Add(New Point(r, y)) : y += Rows.DefaultSize
                r += 1
            End While
            Return l
        End Function

        ' Visible columns as {index, x, width}.
        Private Function ColPos() As List(Of Integer())
            Dim l As New List(Of Integer()), x = 0
            For c = 0 To Cols.L.Count - 1
                If c = Cols.Fixed Then x -= _sx
                Dim w = CW(c)
                If w > 0 AndAlso x + w > 0 Then l.Add({c, x, w})
                x += w
                If x > ClientSize.Width Then Exit For
            Next
            Return l
        End Function

        Private Function CellRect(r As Integer, c As Integer) As Rectangle
            Dim rp = RowPos().FindIndex(Function(p) p.X = r), cp = ColPos().Find(Function(x) x(0) = c)
            If rp < 0 OrElse cp Is Nothing Then Return Rectangle.Empty
            Return New Rectangle(cp(1), RowPos()(rp).Y, cp(2), Rows.DefaultSize)
        End Function

        Private Sub ScrollIntoView(r As Integer, c As Integer)
            Dim h = Rows.DefaultSize, avail = Math.Max(1, (ClientSize.Height - If(_hs.Visible, _hs.Height, 0)) \ h - Rows.Fixed)
            If r >= Rows.Fixed Then
                If r < _top Then _top = r
                Dim n = 0
                For i = _top To r
                    If Not Rows.L(i).Hidden Then n += 1
                Next
                If n > avail Then _top = r - avail + 1
            End If
            If c >= Cols.Fixed AndAlso c < Cols.L.Count Then
                Dim x = 0, fw = FixedW(), aw = ClientSize.Width - fw - If(_vs.Visible, _vs.Width, 0)
                For i = Cols.Fixed To c - 1
                    x += CW(i)
                Next
                If x < _sx Then _sx = x
                If x + CW(c) > _sx + aw Then _sx = Math.Max(0, x + CW(c) - aw)
            End If
            UpdateScroll()
        End Sub

        Private Sub UpdateScroll()
            Dim h = Rows.DefaultSize, fh = Rows.Fixed * h, n = Rows.L.Skip(Rows.Fixed).Count(Function(x) Not x.Hidden)
            Dim fw = FixedW(), tw = 0
            For c = Cols.Fixed To Cols.L.Count - 1
                tw += CW(c)
            Next
            Dim needV = fh + n * h > ClientSize.Height, needH = fw + tw > ClientSize.Width - If(needV, _vs.Width, 0)
            If needH AndAlso Not needV Then needV = fh + n * h > ClientSize.Height - _hs.Height
            _vs.Visible = needV : _hs.Visible = needH
            If needV Then
                _vs.Minimum = Rows.Fixed
                _vs.Maximum = Math.Max(Rows.Fixed, Rows.L.Count - 1)
                _vs.LargeChange = Math.Max(1, (ClientSize.Height - If(needH, _hs.Height, 0) - fh) \ h)
                _top = Math.Max(Rows.Fixed, Math.Min(_top, _vs.Maximum - _vs.LargeChange + 1))
                _vs.Value = _top
            Else
                _top = Rows.Fixed
            End If
            If needH Then
                _hs.Maximum = tw
                _hs.LargeChange = Math.Max(1, ClientSize.Width - fw - If(needV, _vs.Width, 0))
                _sx = Math.Max(0, Math.Min(_sx, tw - _hs.LargeChange + 1))
                _hs.Value = _sx
            Else
                _sx = 0
            End If
        End Sub

        Private Sub _vs_Scroll(sender As Object, e As ScrollEventArgs) Handles _vs.Scroll
            FinishEdit()
            _top = e.NewValue
            Invalidate()
        End Sub
        Private Sub _hs_Scroll(sender As Object, e As ScrollEventArgs) Handles _hs.Scroll
            FinishEdit()
            _sx = e.NewValue
            Invalidate()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Sync()
            UpdateScroll()
            Dim g = e.Graphics, h = Rows.DefaultSize, sel = Selection
            g.Clear(BackColor)
            Dim cps = ColPos().OrderBy(Function(x) If(x(0) < Cols.Fixed, 1, 0)).ToList()
            Using sf As New StringFormat(StringFormatFlags.NoWrap) With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter},
                  bold As New Font(Font, FontStyle.Bold)
                For Each rp In RowPos()
                    For Each cp In cps
                        Dim r = rp.X, c = cp(0), rc As New Rectangle(cp(1), rp.Y, cp(2), h), col = Cols.L(c)
                        Dim fx = r < Rows.Fixed OrElse c < Cols.Fixed, bk = BackColor, fc = ForeColor, fn = Font
                        If col.St IsNot Nothing AndAlso Not col.St.BackColor.IsEmpty Then bk = col.St.BackColor
                        If fx Then
                            bk = SystemColors.Control : fc = SystemColors.ControlText
                        ElseIf Rows.L(r).Node Then
                            bk = Color.FromArgb(255, 242, 204) : fn = bold
                        End If
                        If DrawMode = DrawModeEnum.OwnerDraw Then
                            Dim oe As New OwnerDrawCellEventArgs(r, c)
                            RaiseEvent OwnerDrawCell(Me, oe)
                            If oe.Style IsNot Nothing Then
                                If Not oe.Style.BackColor.IsEmpty Then bk = oe.Style.BackColor
                                If Not oe.Style.ForeColor.IsEmpty Then fc = oe.Style.ForeColor
                                If oe.Style.Font IsNot Nothing Then fn = oe.Style.Font
                            End If
                        End If
                        If Not fx AndAlso r >= sel.r1 AndAlso r <= sel.r2 AndAlso (SelectionMode = SelectionModeEnum.Row OrElse (c >= sel.c1 AndAlso c <= sel.c2)) Then
                            bk = SystemColors.Highlight : fc = SystemColors.HighlightText
                        End If
                        Using b As New SolidBrush(bk)
                            g.FillRectangle(b, rc)
                        End Using
                        Dim v = GetData(r, c)
                        sf.Alignment = If(If(fx, col.TextAlignFixed, col.TextAlign) = TextAlignEnum.CenterCenter, StringAlignment.Center,
                                          If(Not fx AndAlso v IsNot Nothing AndAlso Not TypeOf v Is String AndAlso IsNumeric(v), StringAlignment.Far, StringAlignment.Near))
                        Using b As New SolidBrush(fc)
                            g.DrawString(CellText(r, c), fn, b, New RectangleF(rc.X + 2, rc.Y, rc.Width - 4 - If(fx AndAlso r < Rows.Fixed AndAlso AllowFiltering, 10, 0), rc.Height), sf)
                        End Using
                        g.DrawLine(If(fx, SystemPens.ControlDark, Pens.LightGray), rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                        g.DrawLine(If(fx, SystemPens.ControlDark, Pens.LightGray), rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                        If fx AndAlso r < Rows.Fixed AndAlso c >= Cols.Fixed AndAlso AllowFiltering Then
                            g.FillPolygon(If(_filters.ContainsKey(col), Brushes.RoyalBlue, Brushes.Gray),
                                          {New Point(rc.Right - 12, rc.Top + h \ 2 - 2), New Point(rc.Right - 4, rc.Top + h \ 2 - 2), New Point(rc.Right - 8, rc.Top + h \ 2 + 3)})
                        End If
                        If r = _row AndAlso c = _col AndAlso SelectionMode = SelectionModeEnum.Cell Then g.DrawRectangle(Pens.Black, rc.X, rc.Y, rc.Width - 2, rc.Height - 2)
                    Next
                Next
            End Using
            MyBase.OnPaint(e)
        End Sub

        Public Sub AutoSizeCols()
            Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                For c = 0 To Cols.L.Count - 1
                    Dim w = 20
                    For r = 0 To Math.Min(Rows.L.Count, 1000) - 1
                        If Not Rows.L(r).Hidden Then w = Math.Max(w, CInt(g.MeasureString(CellText(r, c), Font).Width) + If(r < Rows.Fixed AndAlso AllowFiltering, 22, 10))
                    Next
                    Cols.L(c).Width = Math.Min(w, 400)
                Next
            End Using
            UpdateScroll()
            Invalidate()
        End Sub

        ' ---- .xls files ----
        Public Sub SaveExcel(fileName As String, flags As FileFlags)
            FinishEdit()
            Dim wb As New HSSFWorkbook(), sh = wb.CreateSheet("Sheet1"), fx = flags.HasFlag(FileFlags.IncludeFixedCells), vis = flags.HasFlag(FileFlags.VisibleOnly)
            Dim ri = 0
            For r = If(fx, 0, Rows.Fixed) To Rows.Count - 1
                If vis AndAlso Rows.L(r).Hidden Then Continue For
                Dim xr = sh.CreateRow(ri), ci = 0
                ri += 1
                For c = If(fx, 0, Cols.Fixed) To Cols.Count - 1
                    If vis AndAlso Not Cols.L(c).Visible Then Continue For
                    Global.C1.C1Excel.Xls.Write(wb, xr.CreateCell(ci), GetData(r, c))
                    ci += 1
                Next
            Next
            Using fs = File.Create(fileName)
                wb.Write(fs)
            End Using
        End Sub

        Public Sub LoadExcel(fileName As String, sheetName As String, flags As FileFlags)
            FinishEdit()
            DataSource = Nothing
            Dim sh As NPOI.SS.UserModel.ISheet
            Using fs = File.OpenRead(fileName)
                sh = New HSSFWorkbook(fs).GetSheet(sheetName)
            End Using
            If sh Is Nothing Then Throw New ArgumentException("No sheet named '" & sheetName & "'.")
            Dim r0 = If(flags.HasFlag(FileFlags.IncludeFixedCells), 0, Rows.Fixed), c0 = If(flags.HasFlag(FileFlags.IncludeFixedCells), 0, Cols.Fixed)
            Dim nr = If(sh.PhysicalNumberOfRows = 0, 0, sh.LastRowNum + 1), nc = 0
            For r = 0 To nr - 1
                If sh.GetRow(r) IsNot Nothing Then nc = Math.Max(nc, CInt(sh.GetRow(r).LastCellNum))
            Next
            Rows.Count = Rows.Fixed
            Rows.Count = Math.Max(Rows.Fixed, r0 + nr)
            Cols.Count = Math.Max(Cols.Fixed, c0 + nc)
            For r = 0 To nr - 1
                For c = 0 To nc - 1
                    SetData(r0 + r, c0 + c, Global.C1.C1Excel.Xls.Read(sh.GetRow(r)?.GetCell(c)))
                Next
            Next
        End Sub

        Public Function LoadExcelSheetNames(fileName As String) As String()
            Using fs = File.OpenRead(fileName)
                Dim wb As New HSSFWorkbook(fs)
                Return Enumerable.Range(0, wb.NumberOfSheets).Select(Function(i) wb.GetSheetName(i)).ToArray()
            End Using
        End Function

    End Class

End Namespace
