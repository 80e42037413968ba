Imports System.IO

''' <summary>Export to Excel from the screens that have the button; the Excel stand-in writes the cells to a CSV file and prints its path.</summary>
Public Class ExcelTests
    Inherits UITest

    ''' <summary>
    ''' Each case seeds one catalogue table, opens the screen by its menu text and gives the
    ''' expected file as lines joined by "|"; the TOAN case shows that a name containing a comma
    ''' comes back wrapped in double quotes.
    ''' </summary>
    <Theory>
    <InlineData("Danh mục khoa", "INSERT INTO svKhoa (Ma_khoa, Ten_khoa, Ten_khoa_en) VALUES ('CNTT', 'Công nghệ thông tin', 'IT'), ('TOAN', 'Toán, Tin', 'Maths')",
                "Mã khoa,Tên khoa,Tên tiếng Anh|CNTT,Công nghệ thông tin,IT|TOAN,""Toán, Tin"",Maths")>
    <InlineData("Danh mục ngành đào tạo", "INSERT INTO svNganh (Ma_nganh, Ten_nganh, Ten_nganh_en) VALUES ('N1', 'Kinh tế', 'Economics'), ('N2', 'Luật', 'Law')",
                "Mã ngành,Tên ngành,Tên tiếng Anh|N1,Kinh tế,Economics|N2,Luật,Law")>
    <InlineData("Danh mục chuyên ngành", "INSERT INTO svNganh (Ma_nganh, Ten_nganh) VALUES ('N1', 'Kinh tế'); INSERT INTO svChuyenNganh (Ma_chuyen_nganh, Chuyen_nganh, Chuyen_nganh_en, ID_nganh) VALUES ('KT1', 'Kế toán', 'Accounting', 1), ('KT2', 'Kiểm toán', 'Auditing', 1)",
                "Mã chuyên ngành,Tên chuyên ngành,Tên tiếng Anh|KT1,Kế toán,Accounting|KT2,Kiểm toán,Auditing")>
    Public Sub Excel_writes_the_headers_and_rows_of_the_grid(ByVal menu As String, ByVal seed As String, ByVal expected As String)
        UDB.Execute(seed)
        ' Console output is captured here because the export reports the file path it wrote by
        ' printing it.
        Dim printed As New StringWriter
        ' The current writer is kept so it can be put back once the export has run.
        Dim console As TextWriter = System.Console.Out
        OnUI(Sub()
                 Dim frm As Form = Open(menu)
                 ' Output is redirected only after the screen is open, so anything printed while
                 ' opening stays out of the captured text.
                 System.Console.SetOut(printed)
                 Try
                     Click(frm, "cmdExport")
                 Finally
                     ' The restore sits in Finally so that a failing click still leaves later
                     ' tests writing to the real console.
                     System.Console.SetOut(console)
                 End Try
             End Sub)
        ' Trim drops whitespace around the printed text, such as a trailing line break, leaving
        ' just the path.
        Dim path As String = printed.ToString().Trim()
        ' Splitting on "|" gives the header followed by one string per row, and these are compared
        ' in order with the file's lines.
        Assert.Equal(expected.Split("|"c), File.ReadAllLines(path))
    End Sub
End Class
