' Stand-in for Microsoft.Office.Interop.Excel, which needs Excel and COM. It holds only the
' members FrmVoterEntry's ExportToExcel and ImportFromExcelAndUpdate call, and hands them on
' to ClosedXML, so the workbooks written and read are real .xlsx files.
Imports ClosedXML.Excel

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlDirection
        xlUp
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks()

        ' Quitting closes, without saving, every workbook still open.
        Public Sub Quit()
            For Each wb In Workbooks.openBooks.ToList()
                wb.Close(False)
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly openBooks As New List(Of Workbook)

        ' A new workbook has one empty sheet, Sheet1.
        Public Function Add() As Workbook
            Dim book As New XLWorkbook()
            book.Worksheets.Add("Sheet1")
            Return Track(book)
        End Function

        Public Function Open(fileName As String) As Workbook
            Return Track(New XLWorkbook(fileName))
        End Function

        Private Function Track(book As XLWorkbook) As Workbook
            Dim wb As New Workbook(book, Me)
            openBooks.Add(wb)
            Return wb
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly book As XLWorkbook
        Private ReadOnly owner As Workbooks

        Friend Sub New(book As XLWorkbook, owner As Workbooks)
            Me.book = book
            Me.owner = owner
            Sheets = New Sheets(book)
        End Sub

        Public ReadOnly Property Sheets As Sheets

        Public Sub SaveAs(fileName As String)
            book.SaveAs(fileName)
        End Sub

        Public Sub Close(SaveChanges As Boolean)
            If SaveChanges Then book.Save()
            owner.openBooks.Remove(Me)
            book.Dispose()
        End Sub
    End Class

    Public Class Sheets
        Private ReadOnly book As XLWorkbook

        Friend Sub New(book As XLWorkbook)
            Me.book = book
        End Sub

        ' Sheets are counted from 1, in workbook order.
        Default Public ReadOnly Property Item(index As Object) As Worksheet
            Get
                Return New Worksheet(book.Worksheet(CInt(index)))
            End Get
        End Property
    End Class

    Public Class Worksheet
        Private ReadOnly sheet As IXLWorksheet

        Friend Sub New(sheet As IXLWorksheet)
            Me.sheet = sheet
        End Sub

        Public ReadOnly Property Cells(row As Integer, col As Integer) As Range
            Get
                Return New Range(sheet.Cell(row, col))
            End Get
        End Property

        Public ReadOnly Property Rows As New Rows()
    End Class

    Public Class Rows
        ' Every sheet has the full 1,048,576 rows of an .xlsx sheet.
        Public ReadOnly Property Count As Integer
            Get
                Return XLHelper.MaxRowNumber
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly cell As IXLCell

        Friend Sub New(cell As IXLCell)
            Me.cell = cell
        End Sub

        Public ReadOnly Property Row As Integer
            Get
                Return cell.Address.RowNumber
            End Get
        End Property

        ' An empty cell reads as Nothing; writing Nothing or "" empties the cell. Strings are
        ' kept as text and numbers as numbers.
        Public Property Value As Object
            Get
                Dim v = cell.Value
                Select Case v.Type
                    Case XLDataType.Blank : Return Nothing
                    Case XLDataType.Number : Return v.GetNumber()
                    Case XLDataType.Boolean : Return v.GetBoolean()
                    Case XLDataType.DateTime : Return v.GetDateTime()
                    Case Else : Return v.ToString()
                End Select
            End Get
            Set(value As Object)
                If value Is Nothing OrElse "".Equals(value) Then
                    cell.Clear(XLClearOptions.Contents)
                Else
                    cell.Value = XLCellValue.FromObject(value)
                End If
            End Set
        End Property

        ' Only xlUp is used: the nearest filled cell above this one in its column, or row 1
        ' when there is none.
        Public Function [End](direction As XlDirection) As Range
            Dim col = cell.Address.ColumnNumber
            Dim top = cell.Worksheet.Column(col).CellsUsed().
                Select(Function(c) c.Address.RowNumber).Where(Function(r) r < Row).DefaultIfEmpty(1).Max()
            Return New Range(cell.Worksheet.Cell(top, col))
        End Function
    End Class

End Namespace
