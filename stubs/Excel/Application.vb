' Stand-in for Excel's automation object, which can't be had here: only the members that
' GarviLin.UniLibrary.ExportToExcel calls. It keeps the cells it is given and, where Excel would
' show the workbook, writes them to a CSV file in the temp folder and prints that file's path.
Imports System.IO
Imports System.Runtime.InteropServices
Namespace Excel
    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>Showing the application writes each workbook's first sheet to a CSV file.</summary>
        Public Property Visible As Boolean
            Get
                Return shown
            End Get
            Set(ByVal value As Boolean)
                shown = value
                If value Then Workbooks.Items.ForEach(Sub(book) Console.WriteLine(book.Sheet.WriteCsv()))
            End Set
        End Property
        Private shown As Boolean
    End Class

    Public Class Workbooks
        Friend ReadOnly Items As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim book As New Workbook
            Items.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Sheet As New Worksheet

        Public Function Worksheets(ByVal index As Integer) As Worksheet
            Return Sheet
        End Function
    End Class

    Public Class Worksheet
        Friend ReadOnly Values As New Dictionary(Of Tuple(Of Integer, Integer), Object)
        Public ReadOnly Property Cells As New Range(Me, 0, 0)

        ''' <summary>The cells from row 1 and column 1 to the last ones set, as CSV; returns the file's path.</summary>
        Friend Function WriteCsv() As String
            Dim lastRow As Integer = Values.Keys.Select(Function(k) k.Item1).DefaultIfEmpty(0).Max()
            Dim lastColumn As Integer = Values.Keys.Select(Function(k) k.Item2).DefaultIfEmpty(0).Max()
            Dim lines As New List(Of String)
            For r As Integer = 1 To lastRow
                Dim fields As New List(Of String)
                For c As Integer = 1 To lastColumn
                    Dim value As Object = Nothing
                    Values.TryGetValue(Tuple.Create(r, c), value)
                    Dim text As String = Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
                    fields.Add(If(text.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0, """" & text.Replace("""", """""") & """", text))
                Next
                lines.Add(String.Join(",", fields))
            Next
            Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "excel-" & Guid.NewGuid().ToString("N") & ".csv")
            File.WriteAllLines(path, lines)
            Return path
        End Function
    End Class

    ''' <summary>A cell, or (row 0) all the cells of a sheet.</summary>
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row, column As Integer
        Public ReadOnly Property Font As New Font

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal column As Integer)
            Me.sheet = sheet
            Me.row = row
            Me.column = column
        End Sub

        Default Public ReadOnly Property Item(ByVal row As Integer, ByVal column As Integer) As Range
            Get
                Return New Range(sheet, row, column)
            End Get
        End Property

        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                sheet.Values.TryGetValue(Tuple.Create(row, column), v)
                Return v
            End Get
            Set(ByVal v As Object)
                sheet.Values(Tuple.Create(row, column)) = v
            End Set
        End Property
    End Class

    Public Class Font
        Public Property Name As String
        Public Property Size As Object
    End Class
End Namespace
