' Stand-in for ComponentOne C1FlexGrid: the grid's rows, columns, styles, enums and event arguments as the program uses them.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1FlexGrid

    Public Enum AllowSortingEnum
        None
        SingleColumn
    End Enum
    Public Enum AllowDraggingEnum
        None
    End Enum
    Public Enum AllowResizingEnum
        None
        Rows
    End Enum
    Public Enum KeyActionEnum
        MoveDown
        MoveAcross
    End Enum
    Public Enum SelectionModeEnum
        Cell
        Row
    End Enum
    Public Enum ShowButtonsEnum
        Always
    End Enum
    Public Enum VisualStyle
        Office2007Silver
        Office2010Blue
        Office2010Silver
    End Enum
    Public Enum TextAlignEnum
        GeneralCenter
        CenterCenter
    End Enum
    Public Enum DrawModeEnum
        Normal
        OwnerDraw
    End Enum
    Public Enum SubtotalPositionEnum
        AboveData = 0
        BelowData = 1
    End Enum
    Public Enum AggregateEnum
        Clear
        Sum
    End Enum
    Public Enum ClearFlags
        All
    End Enum
    <Flags> Public Enum FileFlags
        IncludeFixedCells = 1
        VisibleOnly = 2
        SaveMergedRanges = 4
        LoadMergedRanges = 8
    End Enum

    Public Class CellStyle
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
    End Class

    Public Class CellStyleCollection
        Private ReadOnly d As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Public Function Add(name As String) As CellStyle
            If Not d.ContainsKey(name) Then d(name) = New CellStyle()
            Return d(name)
        End Function
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Dim s As CellStyle = Nothing
                d.TryGetValue(name, s)
                Return s
            End Get
        End Property
    End Class

    Public Class Column
        Friend ReadOnly G As C1FlexGrid
        Friend Prop As PropertyDescriptor
        Friend St As CellStyle
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
        End Sub
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property AllowEditing As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Width As Integer = -1
        Public Property Format As String = ""
        Public Property TextAlign As TextAlignEnum
        Public Property TextAlignFixed As TextAlignEnum
        Public ReadOnly Property Index As Integer
            Get
                Return G.Cols.L.IndexOf(Me)
            End Get
        End Property
        ''' <summary>
        ''' Reading Style here creates and keeps an empty CellStyle on first use, as C1FlexGrid's
        ''' StyleNew does. C1FlexGrid's own Style gives null for a column with no custom style and
        ''' can also be set, which this read-only property cannot.
        ''' </summary>
        Public ReadOnly Property Style As CellStyle
            Get
                If St Is Nothing Then St = New CellStyle()
                Return St
            End Get
        End Property
    End Class

    Public Class Row
        Friend Item As Object
        Friend Node As Boolean
        Friend Hidden As Boolean
        Friend ReadOnly Values As New Dictionary(Of Column, Object)
        ''' <summary>
        ''' Only the Hidden flag counts here. C1FlexGrid's IsVisible is also false for a row inside
        ''' a collapsed outline node, which this stub does not track.
        ''' </summary>
        Public ReadOnly Property IsVisible As Boolean
            Get
                Return Not Hidden
            End Get
        End Property
        ''' <summary>
        ''' The flags argument is ignored and only the cell values are dropped. C1FlexGrid clears
        ''' content, styles or user data according to the flags given.
        ''' </summary>
        Public Sub Clear(flags As ClearFlags)
            Values.Clear()
        End Sub
    End Class

    Public Class ColumnCollection
        Implements IEnumerable
        Friend ReadOnly L As New List(Of Column)
        Private ReadOnly G As C1FlexGrid
        Private _fixed As Integer = 1
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
        End Sub
        Public Property Count As Integer
            Get
                Return L.Count
            End Get
            Set(value As Integer)
                If L.Count > value Then L.RemoveRange(value, L.Count - value)
                While L.Count < value
                    L.Add(New Column(G))
                End While
                G.Changed()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = value
                G.Changed()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return L(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return L.Find(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return L.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class RowCollection
        Friend ReadOnly Items As New List(Of Row)
        Private ReadOnly G As C1FlexGrid
        Private _fixed As Integer = 1
        Friend Sub New(g As C1FlexGrid)
            Me.G = g
        End Sub
        Friend ReadOnly Property L As List(Of Row)
            Get
                G.Sync()
                Return Items
            End Get
        End Property
        Public Property DefaultSize As Integer = 20
        Public Property Frozen As Integer
        Public Property Count As Integer
            Get
                Return L.Count
            End Get
            Set(value As Integer)
                If L.Count > value Then L.RemoveRange(value, L.Count - value)
                While L.Count < value
                    L.Add(New Row())
                End While
                G.Changed()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = value
                G.Changed()
            End Set
        End Property
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return L(index)
            End Get
        End Property
        Public Sub Add()
            L.Add(New Row())
            G.Changed()
        End Sub
        Public Sub Remove(index As Integer)
            RemoveRange(index, 1)
        End Sub
        Public Sub RemoveRange(index As Integer, count As Integer)
            L.RemoveRange(index, count)
            G.Changed()
        End Sub
    End Class

    Public Structure CellRange
        Public r1, c1, r2, c2 As Integer
        Public Sub New(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
        End Sub
        Public ReadOnly Property IsValid As Boolean
            Get
                Return r1 >= 0 AndAlso c1 >= 0 AndAlso r2 >= 0 AndAlso c2 >= 0
            End Get
        End Property
    End Structure

    Public Class RangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property OldRange As CellRange
        Public ReadOnly Property NewRange As CellRange
        Public Sub New(oldRange As CellRange, newRange As CellRange)
            Me.OldRange = oldRange : Me.NewRange = newRange
        End Sub
    End Class

    Public Class RowColEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Sub New(row As Integer, col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
    End Class

    Public Class ValidateEditEventArgs
        Inherits RowColEventArgs
        Public Sub New(row As Integer, col As Integer)
            MyBase.New(row, col)
        End Sub
    End Class

    Public Class KeyEditEventArgs
        Inherits KeyEventArgs
        Public Sub New(keyData As Keys)
            MyBase.New(keyData)
        End Sub
    End Class

    ''' <summary>
    ''' This stub carries no members, unlike C1FlexGrid's, which reports the sorted column and order
    ''' and lets a handler mark the sort as handled.
    ''' </summary>
    Public Class SortColEventArgs
        Inherits EventArgs
    End Class

    Public Class OwnerDrawCellEventArgs
        Inherits EventArgs
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
        Public Property Style As CellStyle
        Public Sub New(row As Integer, col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
    End Class

End Namespace
