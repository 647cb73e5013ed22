' A stand-in for Microsoft Excel (its interop assembly Microsoft.Office.Interop.Excel), for machines without
' Excel or COM. Only the members the supervisor calls, early- or late-bound; the .xls files are written and
' read through NPOI (HSSF).
Imports System.IO
Imports System.Runtime.InteropServices
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

'CreateObject("Excel.Application") finds this class by its ProgId
<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks

    'no Excel process to end; unsaved workbooks are simply dropped
    Public Sub Quit()
    End Sub
End Class

Public Class Workbooks
    'a new workbook with one empty sheet
    Public Function Add() As Workbook
        Dim book As New HSSFWorkbook
        book.CreateSheet("Sheet1")
        Return New Workbook(book, Nothing)
    End Function

    Public Function Open(ByVal Filename As String) As Workbook
        Using s As New FileStream(Filename, FileMode.Open, FileAccess.Read)
            Return New Workbook(New HSSFWorkbook(s), Filename)
        End Using
    End Function
End Class

Public Class Workbook
    Private ReadOnly Book As HSSFWorkbook
    Private FullName As String

    Friend Sub New(ByVal book As HSSFWorkbook, ByVal fileName As String)
        Me.Book = book
        FullName = fileName
    End Sub

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return New Sheets(Book)
        End Get
    End Property

    Public ReadOnly Property Sheets As Sheets
        Get
            Return New Sheets(Book)
        End Get
    End Property

    Public Sub SaveAs(ByVal Filename As String)
        FullName = Filename
        Save()
    End Sub

    Public Sub Save()
        Using s As New FileStream(FullName, FileMode.Create, FileAccess.Write)
            Book.Write(s)
        End Using
    End Sub

    'the file was read whole in Open, so nothing stays open
    Public Sub Close()
    End Sub
End Class

Public Class Sheets
    Private ReadOnly Book As HSSFWorkbook

    Friend Sub New(ByVal book As HSSFWorkbook)
        Me.Book = book
    End Sub

    'Index counts from 1
    Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
        Get
            Return New Worksheet(Book.GetSheetAt(CInt(Index) - 1))
        End Get
    End Property
End Class

Public Class Worksheet
    Private ReadOnly Sheet As ISheet

    Friend Sub New(ByVal sheet As ISheet)
        Me.Sheet = sheet
    End Sub

    '"A1" or "A1:A20"
    Public ReadOnly Property Range(ByVal Cell1 As Object) As Range
        Get
            Return New Range(Sheet, CellRangeAddress.ValueOf(CStr(Cell1)))
        End Get
    End Property

    'the column with letter Index, e.g. "A"
    Public ReadOnly Property Columns(ByVal Index As Object) As Range
        Get
            Dim c As Integer = CellReference.ConvertColStringToIndex(CStr(Index))
            Return New Range(Sheet, New CellRangeAddress(0, 65535, c, c))
        End Get
    End Property

    'all cells; Cells(row, column) goes through Range's default property
    Public ReadOnly Property Cells As Range
        Get
            Return New Range(Sheet, New CellRangeAddress(0, 65535, 0, 255))
        End Get
    End Property
End Class

Public Class Range
    Friend ReadOnly Sheet As ISheet
    Private ReadOnly Area As CellRangeAddress

    Friend Sub New(ByVal sheet As ISheet, ByVal area As CellRangeAddress)
        Me.Sheet = sheet
        Me.Area = area
    End Sub

    'the cell at row and column, counted from 1 inside this range
    Default Public Property Item(ByVal RowIndex As Object, ByVal ColumnIndex As Object) As Object
        Get
            Return CellAt(CInt(RowIndex), CInt(ColumnIndex))
        End Get
        Set(ByVal value As Object)
            CellAt(CInt(RowIndex), CInt(ColumnIndex)).Value = value
        End Set
    End Property

    Private Function CellAt(ByVal row As Integer, ByVal column As Integer) As Range
        Dim r As Integer = Area.FirstRow + row - 1
        Dim c As Integer = Area.FirstColumn + column - 1
        Return New Range(Sheet, New CellRangeAddress(r, r, c, c))
    End Function

    'read: the first cell (Nothing when empty); write: every cell of the range
    Public Property Value As Object
        Get
            Dim row As IRow = Sheet.GetRow(Area.FirstRow)
            Dim cell As ICell = If(row Is Nothing, Nothing, row.GetCell(Area.FirstColumn))
            If cell Is Nothing Then Return Nothing
            Select Case cell.CellType
                Case CellType.String : Return cell.StringCellValue
                Case CellType.Numeric : Return cell.NumericCellValue
                Case CellType.Boolean : Return cell.BooleanCellValue
                Case Else : Return Nothing
            End Select
        End Get
        Set(ByVal value As Object)
            For Each cell As ICell In Cells()
                If TypeOf value Is Boolean Then
                    cell.SetCellValue(CBool(value))
                ElseIf value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso IsNumeric(value) Then
                    cell.SetCellValue(CDbl(value))
                Else
                    cell.SetCellValue(CStr(value))
                End If
            Next
        End Set
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font(Me)
        End Get
    End Property

    Public WriteOnly Property NumberFormat As Object
        Set(ByVal value As Object)
            Dim format As Short = Sheet.Workbook.CreateDataFormat().GetFormat(CStr(value))
            For Each cell As ICell In Cells()
                Dim style As ICellStyle = NewStyle(cell)
                style.DataFormat = format
                cell.CellStyle = style
            Next
        End Set
    End Property

    'in characters, as Excel counts it
    Public WriteOnly Property ColumnWidth As Object
        Set(ByVal value As Object)
            For c As Integer = Area.FirstColumn To Area.LastColumn
                Sheet.SetColumnWidth(c, CInt(CDbl(value) * 256))
            Next
        End Set
    End Property

    'the cells of the range, made where missing
    Friend Iterator Function Cells() As IEnumerable(Of ICell)
        For r As Integer = Area.FirstRow To Area.LastRow
            Dim row As IRow = If(Sheet.GetRow(r), Sheet.CreateRow(r))
            For c As Integer = Area.FirstColumn To Area.LastColumn
                Yield If(row.GetCell(c), row.CreateCell(c))
            Next
        Next
    End Function

    'a copy of the cell's style, to change
    Friend Function NewStyle(ByVal cell As ICell) As ICellStyle
        Dim style As ICellStyle = Sheet.Workbook.CreateCellStyle()
        style.CloneStyleFrom(cell.CellStyle)
        Return style
    End Function
End Class

Public Class Font
    Private ReadOnly Owner As Range

    Friend Sub New(ByVal owner As Range)
        Me.Owner = owner
    End Sub

    Public WriteOnly Property Bold As Object
        Set(ByVal value As Object)
            Dim f As IFont = Owner.Sheet.Workbook.CreateFont()
            f.IsBold = CBool(value)
            For Each cell As ICell In Owner.Cells()
                Dim style As ICellStyle = Owner.NewStyle(cell)
                style.SetFont(f)
                cell.CellStyle = style
            Next
        End Set
    End Property
End Class
