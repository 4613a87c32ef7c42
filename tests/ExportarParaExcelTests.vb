Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel
Imports Xunit

' ExportarParaExcel, clicked on the real form under Xvfb, against the SQL Server stand-in.
Public Class ExportarParaExcelTests
    ''' <summary>
    ''' The workbooks that the Crystal method and the Excel-object method are expected to write; the
    ''' tests delete them first and then open them with NPOI to check their contents.
    ''' </summary>
    Private Const CrystalFile = "F:\Dados\CrystalExporta.xls", ExcelFile = "F:\Dados\CrystalExport.xlsx"

    <Fact>
    Public Sub StartOpensTheWindow()
        ' The entry point runs on its own thread, with an empty argument array, so that this
        ' thread can look for its window and later wait for Main to return.
        Dim program As New Thread(Sub() GetType(ExportarParaExcel).Assembly.EntryPoint.Invoke(Nothing, {New String() {}}))
        program.Start()
        Dim window As Form = Nothing
        ' Polls every 100 ms for up to about 10 seconds; if the window never becomes visible,
        ' window is left Nothing or hidden and the lookups below fail.
        For i = 1 To 100
            window = Application.OpenForms.OfType(Of ExportarParaExcel)().FirstOrDefault()
            If window IsNot Nothing AndAlso window.Visible Then Exit For
            Thread.Sleep(100)
        Next
        ' The texts of the group box's direct children in the order of its Controls collection, so
        ' both the order and the exact text, including the trailing space, must match.
        Dim names = window.Controls.Find("GroupBoxExportType", False)(0).Controls.Cast(Of Control).Select(Function(c) c.Text).ToList()
        Assert.Equal({"&Exportar", "&Objeto Excel ", "&Método Crystal Report"}, names)
        Assert.Equal("&Gerar Relatório", window.Controls.Find("btnGerarRelatorio", True)(0).Text)
        Assert.True(window.Controls.Find("CrystalReportViewerExport", False)(0).Visible)
        ' The form belongs to the program's thread, so it is closed through Invoke; closing it
        ' must end the message loop so that the entry point returns within the 10 seconds that
        ' Join waits.
        window.Invoke(New MethodInvoker(AddressOf window.Close))
        Assert.True(program.Join(10000))
    End Sub

    <Fact>
    Public Sub GerarRelatorioShowsTheDatabaseRows()
        Using form = ReportedForm()
            Dim shown = Viewer(form).Controls(0).Text
            ' Each row of both tables, joined with tabs as the viewer stub writes them, must occur
            ' in the viewer's text box, so each value must turn into the same text on both sides.
            For Each row In ScriptRows("SELECT * FROM Categories ORDER BY CategoryID").Concat(ScriptRows("SELECT * FROM Products ORDER BY ProductID"))
                Assert.Contains(String.Join(vbTab, row), shown)
            Next
            ' ReportSource must hold a Report_Excel, not just any report.
            Assert.IsType(Of Report_Excel)(Viewer(form).ReportSource)
        End Using
    End Sub

    <Fact>
    Public Sub GerarRelatorioWithoutServerShowsTheError()
        Using form As New ExportarParaExcel
            form.Show()
            ' No server is started here, so the connection fails; exactly one message box with
            ' some text is expected, and the viewer must stay empty.
            Dim messages = Click(form, "btnGerarRelatorio")
            Assert.Single(messages)
            Assert.NotEmpty(messages(0))
            Assert.Null(Viewer(form).ReportSource)
            Assert.Equal("", Viewer(form).Controls(0).Text)
        End Using
        ' Clears the connection pools so that the failed attempt leaves no pool state behind for
        ' the next test.
        SqlConnection.ClearAllPools()
    End Sub

    <Fact>
    Public Sub ExportarBeforeAnyReportIsRefused()
        ' Deleting first lets the last assertion show that the refused click wrote nothing.
        File.Delete(CrystalFile)
        Using form As New ExportarParaExcel
            form.Show()
            Assert.Equal({"Tentativa de exportar dados inválidos."}, Click(form, "btnExportar"))
        End Using
        Assert.False(File.Exists(CrystalFile))
    End Sub

    <Fact>
    Public Sub ExportarCrystalWritesTheXls()
        File.Delete(CrystalFile)
        Using form = ReportedForm()
            ' btnExportar first deletes the name with a lower-case d.
            Dim messages = ExportWhileLocked(form, "F:\dados\CrystalExporta.xls")
            ' Deleting the undeletable file must fail and be reported by a single message other
            ' than success, and the form must set its cursor back to Default; a second click, with
            ' the file free, must then succeed.
            Assert.NotEqual("Relatório exportado com sucesso.", Assert.Single(messages))
            Assert.Equal(Cursors.Default, form.Cursor)
            Assert.Equal({"Relatório exportado com sucesso."}, Click(form, "btnExportar"))
        End Using
        ' Each table has a sheet of its name with the headers in row 0, so data row r is read from
        ' sheet row r + 1.
        Dim book As New HSSFWorkbook(File.OpenRead(CrystalFile))
        For Each table In {"Categories", "Products"}
            Dim expected = ScriptRows("SELECT * FROM " & table)
            Dim sheet = book.GetSheet(table)
            ' LastRowNum is the zero-based index of the last row, so with a header and 3 data rows
            ' it is 3, the row count.
            Assert.Equal(expected.Count, sheet.LastRowNum)
            For r = 0 To expected.Count - 1
                For c = 0 To expected(r).Length - 1
                    Dim cell = sheet.GetRow(r + 1).GetCell(c)
                    ' Strings are compared as text and every other value as a Double, as the
                    ' engine stub writes each non-null, non-string value as a numeric cell.
                    If TypeOf expected(r)(c) Is String Then
                        Assert.Equal(expected(r)(c), cell.StringCellValue)
                    Else
                        Assert.Equal(Convert.ToDouble(expected(r)(c)), cell.NumericCellValue)
                    End If
                Next
            Next
        Next
        ' Checks a header by position: the fifth column of Products must be ReorderLevel.
        Assert.Equal("ReorderLevel", book.GetSheet("Products").GetRow(0).GetCell(4).StringCellValue)
    End Sub

    <Fact>
    Public Sub ExportarExcelWritesTheXlsx()
        File.Delete(ExcelFile)
        Using form = ReportedForm()
            CType(form.Controls.Find("RadioButtonExcel", True)(0), RadioButton).Checked = True
            ' Here the xlsx itself is locked, and the Excel method must show the same failure,
            ' then succeed once the file is free.
            Assert.NotEqual("Relatório exportado com sucesso.", Assert.Single(ExportWhileLocked(form, ExcelFile)))
            Assert.Equal(Cursors.Default, form.Cursor)
            Assert.Equal({"Relatório exportado com sucesso."}, Click(form, "btnExportar"))
        End Using
        Dim book As New XSSFWorkbook(File.OpenRead(ExcelFile))
        Dim category = book.GetSheet("Category"), products = book.GetSheet("Products")
        ' Category must be the workbook's first sheet.
        Assert.Equal(0, book.GetSheetIndex("Category"))
        Assert.Equal({"Category ID", "Category", "Description"}, category.GetRow(0).Cells.Select(Function(c) c.StringCellValue))
        Assert.True(category.GetRow(0).GetCell(0).CellStyle.GetFont(book).IsBold)
        Dim categories = ScriptRows("SELECT CategoryID, CategoryName, Description FROM Categories ORDER BY CategoryID")
        For r = 0 To categories.Count - 1
            ' Every value is read with StringCellValue, which NPOI refuses on numeric cells, so
            ' each cell must have been written as text; the ID 1, for instance, must be the string
            ' "1".
            Assert.Equal(categories(r).Select(Function(v) v.ToString()), category.GetRow(r + 1).Cells.Select(Function(c) c.StringCellValue))
        Next
        Assert.Equal({"Product ID", "Product", "Unit Price", "Reorder Level"}, products.GetRow(0).Cells.Select(Function(c) c.StringCellValue))
        Dim rows = ScriptRows("SELECT ProductID, ProductName, UnitPrice, ReorderLevel FROM Products ORDER BY ProductID")
        For r = 0 To rows.Count - 1
            Dim cells = products.GetRow(r + 1).Cells
            ' The reorder level must be padded to two digits by the format "00": 5 gives "05" and
            ' 12 gives "12".
            Assert.Equal({rows(r)(0).ToString(), rows(r)(1).ToString(), rows(r)(2).ToString(), CInt(rows(r)(3)).ToString("00")}, cells.Select(Function(c) c.StringCellValue))
            Dim style = CType(cells(3).CellStyle, XSSFCellStyle)
            ' A reorder level of zero or less must be bold, with font colour 255, 49, 49 and fill
            ' 208, 226, 171 as red, green and blue bytes; other cells must have neither colour,
            ' which ?. turns into Nothing.
            Dim highlighted = CInt(rows(r)(3)) <= 0
            Assert.Equal(highlighted, style.GetFont().IsBold)
            Assert.Equal(If(highlighted, New Byte() {255, 49, 49}, Nothing), style.GetFont().GetXSSFColor()?.RGB)
            Assert.Equal(If(highlighted, New Byte() {208, 226, 171}, Nothing), style.FillForegroundXSSFColor?.RGB)
            ' Every reorder level cell, highlighted or not, must be centred.
            Assert.Equal(NPOI.SS.UserModel.HorizontalAlignment.Center, style.Alignment)
        Next
        ' Needs some product with reorder level 5, so that the padding is really exercised.
        Assert.Contains("05", Enumerable.Range(1, rows.Count).Select(Function(r) products.GetRow(r).GetCell(3).StringCellValue))
        ' Only the first product's unit price is checked for the number format.
        Assert.Equal("#,##0.00", products.GetRow(1).GetCell(2).CellStyle.GetDataFormatString())
        ' The product name column must end up wider than the ID column, as the Excel stub's
        ' AutoFit gives when names are longer than IDs.
        Assert.True(products.GetColumnWidth(1) > products.GetColumnWidth(0))
    End Sub

    ' A form whose report was generated from the SQL Server stand-in at the setting's address.
    Private Function ReportedForm() As ExportarParaExcel
        ' Starts the SqlServer program on port 1433 with Database.sql, both taken from the test's
        ' output folder; its output is redirected so that its first line can be awaited.
        Dim server = Process.Start(New ProcessStartInfo("mono", "SqlServer.exe 1433 Database.sql") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        Try
            ' The program prints this line only after loading the script and starting to listen,
            ' so the form does not connect too early.
            server.StandardOutput.ReadLine()
            Dim form As New ExportarParaExcel
            form.Show()
            ' Generating the report must show no message box.
            Assert.Empty(Click(form, "btnGerarRelatorio"))
            Return form
        Finally
            ' The server is stopped whatever happens; the export tests then run with it gone,
            ' relying on the data that the form already holds.
            server.Kill()
            server.WaitForExit()
            ' Drops pooled connections to the stopped server so that no later test reuses them.
            SqlConnection.ClearAllPools()
        End Try
    End Function

    Private Function Viewer(ByVal form As Form) As CrystalDecisions.Windows.Forms.CrystalReportViewer
        ' Only the form's direct children are searched for the viewer.
        Return CType(form.Controls.Find("CrystalReportViewerExport", False)(0), CrystalDecisions.Windows.Forms.CrystalReportViewer)
    End Function

    ' Clicks a button and returns the text of each message box that the click shows, closing them.
    Private Function Click(ByVal form As Form, ByVal button As String) As List(Of String)
        Dim messages As New List(Of String)
        ' PerformClick does not return while a modal message box is open; this timer ticks on the
        ' UI thread inside that box's message loop, which is how each box gets read and closed.
        Using timer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' Message boxes are found by the type name MessageBoxForm
                                       ' and read through the non-public field msgbox_text,
                                       ' internal names of the WinForms implementation in use;
                                       ' ToList copies the list because closing a box changes
                                       ' OpenForms.
                                       For Each box In Application.OpenForms.OfType(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                           messages.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                           box.Close()
                                       Next
                                   End Sub
            timer.Start()
            CType(form.Controls.Find(button, True)(0), Button).PerformClick()
        End Using
        ' Only boxes that appear before the click returns are caught, since the timer is disposed
        ' with the Using.
        Return messages
    End Function

    ' Clicks Exportar while the file that it deletes first can't be deleted, as one open in Excel.
    Private Function ExportWhileLocked(ByVal form As Form, ByVal locked As String) As List(Of String)
        ' An empty file at the path, made immutable with chattr +i so that deleting it fails;
        ' setting that attribute needs root or the CAP_LINUX_IMMUTABLE capability and a file
        ' system that supports it.
        File.WriteAllText(locked, "")
        Process.Start(New ProcessStartInfo("chattr", "+i """ & locked & """") With {.UseShellExecute = False}).WaitForExit()
        Try
            Return Click(form, "btnExportar")
        Finally
            ' The attribute is removed first, since an immutable file cannot be deleted, and in
            ' Finally so that a failed click does not leave it behind.
            Process.Start(New ProcessStartInfo("chattr", "-i """ & locked & """") With {.UseShellExecute = False}).WaitForExit()
            File.Delete(locked)
        End Try
    End Function

    ' The rows that the database script holds, read from it with SQLite.
    Private Function ScriptRows(ByVal query As String) As List(Of Object())
        Dim rows As New List(Of Object())
        Using db As New SqliteConnection("Data Source=:memory:")
            db.Open()
            ' Each call loads the script into a fresh in-memory database, as the SqlServer program
            ' does, so the expected rows come from the same data.
            Call New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database.sql")), db).ExecuteNonQuery()
            Dim reader = New SqliteCommand(query, db).ExecuteReader()
            While reader.Read()
                Dim values(reader.FieldCount - 1) As Object
                ' Values stay as SQLite gives them, such as Int64, Double, String or DBNull.
                reader.GetValues(values)
                rows.Add(values)
            End While
        End Using
        Return rows
    End Function
End Class
