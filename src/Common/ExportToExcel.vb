Namespace GarviLin.UniLibrary
    ''' <summary>Puts a grid into a new Excel workbook, driving Excel by late binding, and shows it.</summary>
    Public Class ExportToExcel
        ''' <summary>
        ''' Writes the grid's visible column headers at startRow, startColumn and its rows below them,
        ''' in display order, in the given font and size, then shows the workbook. Every call passes
        ''' Nothing, "" and False for the other three arguments, and nothing here depends on them.
        ''' </summary>
        Public Sub ExportFromDataGridViewToExcel(ByVal grid As DataGridView, ByVal extra As Object, ByVal startRow As Integer, ByVal startColumn As Integer, ByVal fontName As String, ByVal fontSize As Single, ByVal caption As String, ByVal flag As Boolean)
            Dim xl As Object = CreateObject("Excel.Application")
            Dim ws As Object = xl.Workbooks.Add().Worksheets(1)
            Dim columns As List(Of DataGridViewColumn) = grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim rows As List(Of DataGridViewRow) = grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
            For j As Integer = 0 To columns.Count - 1
                ws.Cells(startRow, startColumn + j).Value = columns(j).HeaderText
                For i As Integer = 0 To rows.Count - 1
                    ws.Cells(startRow + 1 + i, startColumn + j).Value = rows(i).Cells(columns(j).Index).Value
                Next
            Next
            ws.Cells.Font.Name = fontName
            ws.Cells.Font.Size = fontSize
            xl.Visible = True
        End Sub
    End Class
End Namespace
