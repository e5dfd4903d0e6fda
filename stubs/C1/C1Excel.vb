' Stand-in for ComponentOne C1Excel (C1XLBook, XLSheet, XLStyle): builds and saves .xls workbooks through NPOI HSSF.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace C1.C1Excel

    Public Enum XLAlignHorzEnum
        General
        Center
    End Enum
    Public Enum XLAlignVertEnum
        Bottom
        Center
    End Enum

    ' Cell values to and from NPOI: numbers as numbers, dates as dates, empty cells as Nothing.
    Friend Module Xls
        Private ReadOnly DateStyles As New Runtime.CompilerServices.ConditionalWeakTable(Of IWorkbook, ICellStyle)

        Sub Write(wb As IWorkbook, cell As ICell, v As Object)
            If v Is Nothing OrElse IsDBNull(v) Then Return
            Dim tc = Type.GetTypeCode(v.GetType())
            If tc = TypeCode.Boolean Then
                cell.SetCellValue(CBool(v))
            ElseIf tc >= TypeCode.SByte AndAlso tc <= TypeCode.Decimal Then
                cell.SetCellValue(Convert.ToDouble(v))
            ElseIf tc = TypeCode.DateTime Then
                cell.SetCellValue(CDate(v))
                cell.CellStyle = DateStyles.GetValue(wb, Function(w)
                                                           Dim s = w.CreateCellStyle()
                                                           s.DataFormat = w.CreateDataFormat().GetFormat("yyyy-mm-dd")
                                                           Return s
                                                       End Function)
            Else
                cell.SetCellValue(v.ToString())
            End If
        End Sub

        Function Read(cell As ICell) As Object
            If cell Is Nothing Then Return Nothing
            Dim t = cell.CellType
            If t = CellType.Formula Then t = cell.CachedFormulaResultType
            Select Case t
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then Return CType(cell.DateCellValue, Object)
                    Return cell.NumericCellValue
                Case CellType.String
                    Return If(cell.StringCellValue = "", Nothing, cell.StringCellValue)
                Case CellType.Boolean
                    Return cell.BooleanCellValue
            End Select
            Return Nothing
        End Function
    End Module

    Public Class C1XLBook
        ''' <summary>
        ''' A new book here has no sheets until Sheets.Add is called, whereas a new C1XLBook starts
        ''' with one sheet.
        ''' </summary>
        Friend WB As IWorkbook = New HSSFWorkbook()
        Public ReadOnly Property Sheets As New XLSheetCollection(Me)

        Public Sub Clear()
            WB = New HSSFWorkbook()
        End Sub

        Public WriteOnly Property DefaultFont As Font
            Set(value As Font)
                Dim f = WB.GetFontAt(0)
                f.FontName = value.Name
                f.FontHeightInPoints = CShort(Math.Round(value.SizeInPoints))
            End Set
        End Property

        ''' <summary>
        ''' This always writes the binary .xls format whatever the file name's extension, whereas
        ''' C1Excel picks the format from the extension.
        ''' </summary>
        Public Sub Save(fileName As String)
            If WB.NumberOfSheets = 0 Then WB.CreateSheet("Sheet1")
            Using fs = File.Create(fileName)
                WB.Write(fs)
            End Using
        End Sub
    End Class

    Public Class XLSheetCollection
        Private ReadOnly B As C1XLBook
        Friend Sub New(b As C1XLBook)
            Me.B = b
        End Sub
        Public Function Add(name As String) As XLSheet
            Return New XLSheet(B, B.WB.CreateSheet(name))
        End Function
        Public Sub Clear()
            While B.WB.NumberOfSheets > 0
                B.WB.RemoveSheetAt(0)
            End While
        End Sub
    End Class

    Public Class XLSheet
        Private ReadOnly B As C1XLBook, S As ISheet
        Friend Sub New(b As C1XLBook, s As ISheet)
            Me.B = b : Me.S = s
        End Sub
        Default Public ReadOnly Property Item(row As Integer, col As Integer) As XLCell
            Get
                Dim r = If(S.GetRow(row), S.CreateRow(row))
                Return New XLCell(B, If(r.GetCell(col), r.CreateCell(col)))
            End Get
        End Property
        Public ReadOnly Property Columns As XLColumnCollection
            Get
                Return New XLColumnCollection(S)
            End Get
        End Property
    End Class

    Public Class XLCell
        Private ReadOnly B As C1XLBook, C As ICell
        Friend Sub New(b As C1XLBook, c As ICell)
            Me.B = b : Me.C = c
        End Sub
        Public Property Value As Object
            Get
                Return Xls.Read(C)
            End Get
            Set(v As Object)
                Xls.Write(B.WB, C, v)
            End Set
        End Property
    End Class

    Public Class XLColumnCollection
        Private ReadOnly S As ISheet
        Friend Sub New(s As ISheet)
            Me.S = s
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As XLColumn
            Get
                Return New XLColumn(S, index)
            End Get
        End Property
    End Class

    Public Class XLColumn
        Private ReadOnly S As ISheet, I As Integer
        Friend Sub New(s As ISheet, i As Integer)
            Me.S = s : Me.I = i
        End Sub
        Public WriteOnly Property Style As XLStyle
            Set(value As XLStyle)
                S.SetDefaultColumnStyle(I, value.S)
            End Set
        End Property
        ' Width in twips, as C1Excel takes it; the sheet counts 1/256 of a character (about 7 pixels = 105 twips).
        Public WriteOnly Property Width As Integer
            Set(value As Integer)
                S.SetColumnWidth(I, CInt(value * 256 / 105))
            End Set
        End Property
    End Class

    Public Class XLStyle
        Friend ReadOnly S As ICellStyle, B As C1XLBook
        Public Sub New(book As C1XLBook)
            B = book
            S = book.WB.CreateCellStyle()
        End Sub
        ''' <summary>
        ''' This returns the format unchanged, whereas C1Excel converts a .NET format string into
        ''' Excel's format syntax.
        ''' </summary>
        Public Shared Function FormatDotNetToXL(fmt As String) As String
            Return fmt
        End Function
        Public WriteOnly Property Format As String
            Set(value As String)
                S.DataFormat = B.WB.CreateDataFormat().GetFormat(value)
            End Set
        End Property
        Public WriteOnly Property AlignHorz As XLAlignHorzEnum
            Set(value As XLAlignHorzEnum)
                S.Alignment = If(value = XLAlignHorzEnum.Center, HorizontalAlignment.Center, HorizontalAlignment.General)
            End Set
        End Property
        Public WriteOnly Property AlignVert As XLAlignVertEnum
            Set(value As XLAlignVertEnum)
                S.VerticalAlignment = If(value = XLAlignVertEnum.Center, VerticalAlignment.Center, VerticalAlignment.Bottom)
            End Set
        End Property
    End Class

End Namespace
