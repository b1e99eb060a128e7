' Stand-in for Microsoft.Office.Interop.Excel (reading .xls workbooks) over NPOI. Only the members
' that the program calls.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Workbooks As New Workbooks

        Public Sub Quit()
            For Each book As Workbook In Workbooks.Opened.ToArray()
                book.Close()
            Next
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Opened As New List(Of Workbook)

        Public Function Open(ByVal Filename As String) As Workbook
            Using stream As New System.IO.FileStream(Filename.Replace("\"c, System.IO.Path.DirectorySeparatorChar), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim book As New Workbook(New HSSFWorkbook(stream), Me)
                Opened.Add(book)
                Return book
            End Using
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly book As IWorkbook
        Private ReadOnly owner As Workbooks

        Friend Sub New(ByVal book As IWorkbook, ByVal owner As Workbooks)
            Me.book = book
            Me.owner = owner
        End Sub

        ' A missing sheet throws, as Excel does.
        Public ReadOnly Property Worksheets(ByVal Index As String) As Worksheet
            Get
                Dim sheet As ISheet = book.GetSheet(Index)
                If sheet Is Nothing Then Throw New ArgumentException("シートがありません: " & Index)
                Return New Worksheet(sheet)
            End Get
        End Property

        Public Sub Close()
            book.Close()
            owner.Opened.Remove(Me)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly sheet As ISheet

        Friend Sub New(ByVal sheet As ISheet)
            Me.sheet = sheet
        End Sub

        ' Row and column count from 1.
        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Dim row As IRow = sheet.GetRow(RowIndex - 1)
                Return New Range(If(row Is Nothing, Nothing, row.GetCell(ColumnIndex - 1)))
            End Get
        End Property
    End Class

    Public Class Range
        Private ReadOnly cell As ICell

        Friend Sub New(ByVal cell As ICell)
            Me.cell = cell
        End Sub

        ' A number reads as Double, text as String, an empty cell as Nothing.
        Public ReadOnly Property Value As Object
            Get
                If cell Is Nothing Then Return Nothing
                Dim kind As CellType = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                Select Case kind
                    Case CellType.Numeric
                        ' A date-formatted cell comes back as its serial Double here, where
                        ' Excel's Value gives a Date.
                        Return cell.NumericCellValue
                    Case CellType.String
                        ' Empty text reads as Nothing here, where Excel's Value gives an empty
                        ' String.
                        Return If(cell.StringCellValue = "", Nothing, cell.StringCellValue)
                    Case CellType.Boolean
                        Return cell.BooleanCellValue
                    Case Else
                        ' An error cell reads as Nothing here, where Excel's Value gives an
                        ' Integer error code.
                        Return Nothing
                End Select
            End Get
        End Property
    End Class

End Namespace
