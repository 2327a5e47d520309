' Stand-in for the Excel.Application COM object, which does not exist off Windows. CreateObject
' finds this class by its full name. Only the members that 合并文件 calls are here, doing the
' real work with NPOI: .xls and .xlsx workbooks are opened, cell values are read, written and
' copied, and a new workbook is saved as .xlsx.
Imports System.IO
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace Excel

    Public Class Application
        ''' <summary>The range last copied, pasted by Range.PasteSpecial.</summary>
        Friend Clipboard As Range

        Public ReadOnly Property Workbooks As New Workbooks(Me)

        Public WriteOnly Property CutCopyMode As Object
            Set(value As Object)
                If value = False Then Clipboard = Nothing
            End Set
        End Property

        ''' <summary>
        ''' Quit does nothing in this stub, whereas Excel's Quit closes the running Excel
        ''' application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly excel As Application

        Friend Sub New(excel As Application)
            Me.excel = excel
        End Sub

        Public Function Add() As Workbook
            Dim book As New XSSFWorkbook()
            book.CreateSheet("Sheet1")
            Return New Workbook(excel, book)
        End Function

        Public Function Open(fileName As String) As Workbook
            Using stream = File.OpenRead(fileName)
                Return New Workbook(excel, WorkbookFactory.Create(stream))
            End Using
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly book As IWorkbook

        Friend Sub New(excel As Application, book As IWorkbook)
            Me.Application = excel
            Me.book = book
        End Sub

        Public ReadOnly Property Application As Application

        ''' <summary>The sheet at a 1-based index.</summary>
        Public ReadOnly Property Sheets(index As Integer) As Worksheet
            Get
                ' Only a number is accepted here, whereas Excel's Sheets also takes a sheet's
                ' name.
                Return New Worksheet(Application, book.GetSheetAt(index - 1))
            End Get
        End Property

        Public Sub SaveAs(fileName As String)
            Using stream = File.Create(fileName)
                book.Write(stream)
            End Using
        End Sub

        Public Sub Close()
            book.Close()
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly excel As Application
        Friend ReadOnly Sheet As ISheet

        Friend Sub New(excel As Application, sheet As ISheet)
            Me.excel = excel
            Me.Sheet = sheet
        End Sub

        ''' <summary>The cell at a 1-based row and column; assigning it sets the cell's value.</summary>
        Public Property Cells(row As Integer, column As Integer) As Object
            Get
                Return New Range(excel, Me, row, column, row, column)
            End Get
            Set(value As Object)
                Global.Excel.Range.Write(Sheet, row, column, value)
            End Set
        End Property

        Public Function Range(cell1 As Range, cell2 As Range) As Range
            Return New Range(excel, Me, cell1.Top, cell1.Left, cell2.Top, cell2.Left)
        End Function

        ''' <summary>The rows and columns from the first used cell to the last.</summary>
        Public ReadOnly Property UsedRange As Range
            Get
                Dim rows = Enumerable.Range(Sheet.FirstRowNum, Sheet.LastRowNum - Sheet.FirstRowNum + 1).Select(Function(i) Sheet.GetRow(i)).Where(Function(r) r IsNot Nothing AndAlso r.LastCellNum > 0).ToList()
                If rows.Count = 0 Then Return New Range(excel, Me, 1, 1, 1, 1)
                Return New Range(excel, Me, rows.First().RowNum + 1, rows.Min(Function(r) r.FirstCellNum) + 1, rows.Last().RowNum + 1, rows.Max(Function(r) r.LastCellNum))
            End Get
        End Property
    End Class

    ''' <summary>A block of cells, 1-based and inclusive.</summary>
    Public Class Range
        Private ReadOnly excel As Application
        Private ReadOnly sheet As Worksheet
        Friend ReadOnly Top, Left, Bottom, Right As Integer

        Friend Sub New(excel As Application, sheet As Worksheet, top As Integer, left As Integer, bottom As Integer, right As Integer)
            Me.excel = excel
            Me.sheet = sheet
            Me.Top = top
            Me.Left = left
            Me.Bottom = bottom
            Me.Right = right
        End Sub

        Public ReadOnly Property Rows As Counted
            Get
                Return New Counted(Bottom - Top + 1)
            End Get
        End Property

        Public ReadOnly Property Columns As Counted
            Get
                Return New Counted(Right - Left + 1)
            End Get
        End Property

        ''' <summary>
        ''' Select does nothing in this stub, whereas Excel's Select makes the range the selection.
        ''' </summary>
        Public Sub [Select]()
        End Sub

        Public Sub Copy()
            ' The range is kept in this Application and not put on the system clipboard, as
            ' Excel's Copy does, so only this stub's PasteSpecial can paste it.
            excel.Clipboard = Me
        End Sub

        ''' <summary>Pastes the copied range's values with this cell at its top left.</summary>
        Public Sub PasteSpecial(Optional paste As Object = Nothing)
            ' The paste argument is ignored and only values are pasted, whereas Excel's
            ' PasteSpecial by default also pastes formulas and formats.
            Dim source = excel.Clipboard
            For row = source.Top To source.Bottom
                For column = source.Left To source.Right
                    Write(sheet.Sheet, Top + row - source.Top, Left + column - source.Left, Read(source.sheet.Sheet, row, column))
                Next
            Next
        End Sub

        Friend Shared Function Read(sheet As ISheet, row As Integer, column As Integer) As Object
            Dim cell = sheet.GetRow(row - 1)?.GetCell(column - 1)
            If cell Is Nothing Then Return Nothing
            Dim type = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
            Select Case type
                Case CellType.Numeric : Return cell.NumericCellValue
                Case CellType.Boolean : Return cell.BooleanCellValue
                Case CellType.String : Return cell.StringCellValue
                Case Else : Return Nothing
            End Select
        End Function

        Friend Shared Sub Write(sheet As ISheet, row As Integer, column As Integer, value As Object)
            ' A Nothing value leaves the cell as it was in this stub, whereas Excel clears a cell
            ' that is assigned an empty value.
            If value Is Nothing Then Return
            Dim cells = If(sheet.GetRow(row - 1), sheet.CreateRow(row - 1))
            Dim cell = If(cells.GetCell(column - 1), cells.CreateCell(column - 1))
            If TypeOf value Is Boolean Then
                cell.SetCellValue(CBool(value))
            ElseIf IsNumeric(value) AndAlso TypeOf value IsNot String Then
                cell.SetCellValue(CDbl(value))
            Else
                cell.SetCellValue(value.ToString())
            End If
        End Sub
    End Class

    Public Class Counted
        Friend Sub New(count As Integer)
            Me.Count = count
        End Sub

        Public ReadOnly Property Count As Integer
    End Class
End Namespace
