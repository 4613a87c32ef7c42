' Loads the Categories and Products tables from SQL Server into a typed dataset and shows them in
' a Crystal Reports viewer. It then exports the same data to a spreadsheet file, either through
' the report engine or by filling an Excel workbook through COM automation. The generate button
' must run first, because it builds the dataset and report fields that both export paths read. The
' export button refuses to run while the viewer has no report. The two sheet writers each copy one
' table row by row into cells and then format the written ranges.
Imports Microsoft.Office.Interop
Imports Microsoft.Office
Imports System.Data.SqlClient
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class ExportarParaExcel

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Conexão com o Banco de dados
    Dim sqlcon As SqlConnection
    Dim sqlcom As SqlCommand
    Dim sqldap As SqlDataAdapter
    ''' <summary>
    ''' Filled by the generate button and read later by the export button and both sheet writers, so
    ''' it holds the data of the last successful generation.
    ''' </summary>
    Dim dset As DataSet_Excel
    Dim sqlconstr As String = My.MySettings.Default.SQLConnection
    ''' <summary>
    ''' Also set by the generate button; the Crystal export path calls Export on this instance.
    ''' </summary>
    Dim Rpt As Report_Excel

    'Gera relatório na tela apenas para demonstração
    Private Sub btnGerarRelatorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGerarRelatorio.Click
        Me.Cursor = Cursors.WaitCursor
        'Zera o relatório
        CrystalReportViewerExport.ReportSource = Nothing
        ' Because the viewer was cleared just above, a failed run leaves ReportSource empty, which
        ' the export button treats as having no valid data.
        Try
            'Abre conexão com o banco de dados
            sqlcon = New SqlConnection(sqlconstr)
            sqlcon.Open()
            'Cria instância do SQLCom e do SQLDap
            sqldap = New SqlDataAdapter
            ' One command and one adapter serve both queries: the command text is swapped between
            ' the two fills and the adapter is pointed at the command again.
            sqlcom = New SqlCommand
            'Define o schema de dados
            With sqlcom
                .Connection = sqlcon
                .CommandType = CommandType.Text
                .CommandText = _
                  "SELECT CategoryID,CategoryName,Description " & _
                  "FROM Categories " & _
                  "ORDER BY CategoryID"
            End With
            'Preenche o conjunto de dados com a consulta acima
            sqldap.SelectCommand = sqlcom
            'Cria novo conjunto de dados associados a DataSet_Excel class
            dset = New DataSet_Excel
            ' Fill targets a named table of the typed dataset, so the queried columns must match
            ' that table's schema; a name missing from the schema makes this step fail and land in
            ' the Catch.
            sqldap.Fill(dset.Tables("Categories"))
            sqlcom.Cancel()
            'Define o schema de dados
            With sqlcom
                .Connection = sqlcon
                .CommandType = CommandType.Text
                .CommandText = _
                  "SELECT ProductID,ProductName,CategoryID,UnitPrice,ReorderLevel " & _
                  "FROM Products " & _
                  "ORDER BY ProductID"
            End With
            'Executa o command do SelectCommand
            sqldap.SelectCommand = sqlcom
            'Preenche o dataset.
            sqldap.Fill(dset.Tables("Products"))
            ' Cria uma instância do relatório.
            Rpt = New Report_Excel
            ' Define a origem de dados do Relatório
            Rpt.SetDataSource(dset)
            ' Faz o relatório aparecer na tela
            CrystalReportViewerExport.ReportSource = Rpt
            ' The viewer gets the report only after both tables are filled, so a set ReportSource
            ' means dset and Rpt are both ready for export.
            CrystalReportViewerExport.Refresh()
        Catch ex As Exception
            ' The error is shown and swallowed, so the cursor reset after the Try still runs.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The fields may hold objects from this click or an earlier one; they are disposed
            ' whether the queries succeeded or not, and new ones are created on the next click.
            If sqlcom IsNot Nothing Then
                sqlcom.Cancel()
                sqlcom.Dispose()
            End If
            If sqlcon IsNot Nothing Then
                sqlcon.Close()
                sqlcon.Dispose()
            End If
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    'Exporta    
    Private Sub btnExportar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        ' ReportSource is cleared at the start of each generation and set only at its end, so this
        ' blocks export before the first successful generation or after a failed one.
        If CrystalReportViewerExport.ReportSource Is Nothing Then
            MessageBox.Show("Tentativa de exportar dados inválidos.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Me.Cursor = Cursors.WaitCursor
            ' Starts true and is cleared by either Catch, so the success message appears only when
            ' the chosen path raised no exception; with neither option checked nothing is exported
            ' but the message still shows.
            Dim exportou As Boolean = True
            If RadioButtonCrystal.Checked Then
                Dim CrystalDiskOption As New DiskFileDestinationOptions
                Dim CrystalXLSOption As New ExcelFormatOptions

                Try
                    ' The existing file is removed first so the report engine writes a fresh one
                    ' at the same path.
                    deletaArquivo("F:\dados\CrystalExporta.xls")
                    ' Define o local onde o arquivo será salvo
                    CrystalDiskOption.DiskFileName = "F:\Dados\CrystalExporta.xls"
                    ' Define as informações de exportação
                    With Rpt.ExportOptions
                        ' Sends the report in Excel format to the disk file named above.
                        .ExportDestinationType = ExportDestinationType.DiskFile
                        .ExportFormatType = ExportFormatType.Excel
                        .DestinationOptions = CrystalDiskOption
                        .FormatOptions = CrystalXLSOption
                    End With
                    ' Exporta o arquivo
                    Rpt.Export()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    exportou = False
                Finally
                    ' Only drops the local references to the option objects.
                    CrystalXLSOption = Nothing
                    CrystalDiskOption = Nothing
                End Try
            ElseIf RadioButtonExcel.Checked Then
                'Criação do objeto Excel
                Dim oExcel As Excel.Application
                ' Starts Excel through COM; the Finally closes the workbook and quits Excel
                ' whether or not the sheets were written.
                oExcel = New Excel.Application
                Dim oBook As Excel.Workbook = Nothing
                Dim oSheet As Excel.Worksheet = Nothing
                Try
                    oBook = oExcel.Workbooks.Add
                    deletaArquivo("F:\Dados\CrystalExport.xlsx")

                    ' The new workbook needs at least two sheets for both renames, and the writers
                    ' later look the sheets up by these names when setting column widths.
                    oBook.Worksheets.Item(1).Name = "Category"
                    oBook.Worksheets.Item(2).Name = "Products"
                    oSheet = oBook.Worksheets(1)
                    ' The row count tells the writer how many dataset rows to copy and how far the
                    ' formatted ranges extend.
                    salvaDadosFolhaCategoria(oBook, oSheet, dset.Tables("Categories").Rows.Count)
                    oSheet = oBook.Worksheets(2)
                    salvaDadosFolhaProdutos(oBook, oSheet, dset.Tables("Products").Rows.Count)

                    oBook.SaveAs("F:\Dados\CrystalExport")
                Catch ex As Exception
                    MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    exportou = False
                Finally
                    ' Fecha Workbook
                    oBook.Close()
                    oBook = Nothing
                    'Fecha Excel
                    oExcel.Quit()
                    oExcel = Nothing
                End Try
            End If
            If exportou Then MessageBox.Show("Relatório exportado com sucesso.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Deletes only when the file exists, so an export with no previous file does not fail.
    ''' </summary>
    Private Sub deletaArquivo(ByVal Filename As String)
        If My.Computer.FileSystem.FileExists(Filename) Then
            My.Computer.FileSystem.DeleteFile(Filename)
        End If
    End Sub

    ''' <summary>
    ''' Writes headers in row 1 and one row per category from row 2 on, then aligns and formats each
    ''' data column; Total is the number of Categories rows to copy.
    ''' </summary>
    Private Sub salvaDadosFolhaCategoria(ByRef Cat_WorkBook As Excel.Workbook, ByRef Cat_WorkSheet As Excel.Worksheet, ByVal Total As Integer)
        Dim FContador As Integer
        Dim Faixa As Excel.Range
        Cat_WorkSheet.Cells(1, 1) = "Category ID"
        Cat_WorkSheet.Cells(1, 2) = "Category"
        Cat_WorkSheet.Cells(1, 3) = "Description"
        Cat_WorkSheet.Range("A1:C1").Font.Name = "Calibri"
        Cat_WorkSheet.Range("A1:C1").Font.Size = 12
        Cat_WorkSheet.Range("A1:C1").Font.FontStyle = "Bold"

        ' Finds the sheet by the name the caller gave it, so the rename must happen before this
        ' method is called.
        Cat_WorkBook.Worksheets("Category").Columns("A:A").ColumnWidth = 11.43
        Cat_WorkBook.Worksheets("Category").Columns("B:B").ColumnWidth = 30
        Cat_WorkBook.Worksheets("Category").Columns("C:C").ColumnWidth = 60

        ' Dataset row n goes to sheet row n + 2 because row 1 holds headers; with Total = 8, rows
        ' 2 to 9 are written, and with Total = 0 the loop does nothing.
        For FContador = 0 To Total - 1
            Cat_WorkSheet.Cells(FContador + 2, 1) = dset.Tables("Categories").Rows(FContador).Item("CategoryID").ToString
            Cat_WorkSheet.Cells(FContador + 2, 2) = dset.Tables("Categories").Rows(FContador).Item("CategoryName").ToString
            Cat_WorkSheet.Cells(FContador + 2, 3) = dset.Tables("Categories").Rows(FContador).Item("Description").ToString
        Next

        ' The range ends at row Total + 1, the last data row; for Total = 8 this is A2:A9.
        Faixa = Cat_WorkSheet.Range("A2", "A" & (Total + 1).ToString)
        Faixa.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        ' Shows the ID as a whole number with no decimals.
        Faixa.NumberFormat = "#"

        Faixa = Cat_WorkSheet.Range("B2", "B" & (Total + 1).ToString)
        Faixa.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft

        Faixa = Cat_WorkSheet.Range("C2", "C" & (Total + 1).ToString)
        Faixa.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft


        ' AutoFit runs last, so the widths set above are replaced by widths fitted to what was
        ' written in columns A to C.
        Cat_WorkSheet.Range("A1:C1").EntireColumn.AutoFit()
    End Sub


    ''' <summary>
    ''' Follows the category writer's layout with four columns, plus a highlight on each product row
    ''' whose reorder level is zero or below; CategoryID is loaded into the table but not written.
    ''' </summary>
    Private Sub salvaDadosFolhaProdutos(ByRef Prd_WorkBook As Excel.Workbook, ByRef Prd_WorkSheet As Excel.Worksheet, ByVal Total As Integer)
        Dim FContador As Integer
        Dim Faixa As Excel.Range
        Dim destacaLinha As Boolean

        Prd_WorkSheet.Cells(1, 1) = "Product ID"
        Prd_WorkSheet.Cells(1, 2) = "Product"
        Prd_WorkSheet.Cells(1, 3) = "Unit Price"
        Prd_WorkSheet.Cells(1, 4) = "Reorder Level"
        Prd_WorkSheet.Range("A1:D1").Font.Name = "Calibri"
        Prd_WorkSheet.Range("A1:D1").Font.Size = 12
        Prd_WorkSheet.Range("A1:D1").Font.FontStyle = "Bold"

        Prd_WorkBook.Worksheets("Products").Columns("A:A").ColumnWidth = 11.43
        Prd_WorkBook.Worksheets("Products").Columns("B:B").ColumnWidth = 60
        Prd_WorkBook.Worksheets("Products").Columns("C:C").ColumnWidth = 12
        Prd_WorkBook.Worksheets("Products").Columns("D:D").ColumnWidth = 14

        destacaLinha = False

        For FContador = 0 To Total - 1
            ' Salvando no Excel
            Prd_WorkSheet.Cells(FContador + 2, 1) = dset.Tables("Products").Rows(FContador).Item("ProductID").ToString
            Prd_WorkSheet.Cells(FContador + 2, 2) = dset.Tables("Products").Rows(FContador).Item("ProductName").ToString
            Prd_WorkSheet.Cells(FContador + 2, 3) = dset.Tables("Products").Rows(FContador).Item("UnitPrice").ToString
            ' Convert.ToInt32 throws on DBNull, so a product with no reorder level stops the sheet
            ' and is reported by the caller's Catch.
            If Convert.ToInt32(dset.Tables("Products").Rows(FContador).Item("ReorderLevel")) <= 0 Then
                destacaLinha = True
            Else
                destacaLinha = False
            End If
            ' Format "00" pads to two digits: 5 becomes "05", 0 becomes "00", and 25 stays "25".
            Prd_WorkSheet.Cells(FContador + 2, 4) = Convert.ToInt32(dset.Tables("Products").Rows(FContador).Item("ReorderLevel")).ToString("00")

            If destacaLinha Then
                Prd_WorkSheet.Range("A" & (FContador + 2).ToString & ":D" & (FContador + 2).ToString).Font.Name = "Calibri"
                Prd_WorkSheet.Range("A" & (FContador + 2).ToString & ":D" & (FContador + 2).ToString).Font.Size = 12
                Prd_WorkSheet.Range("A" & (FContador + 2).ToString & ":D" & (FContador + 2).ToString).Font.FontStyle = "Bold"
                ' RGB puts red in the low byte, the order Excel's Color property reads, giving a
                ' red bold font on a light green fill across columns A to D of that row.
                Prd_WorkSheet.Range("A" & (FContador + 2).ToString & ":D" & (FContador + 2).ToString).Font.Color = RGB(255, 49, 49)
                Prd_WorkSheet.Range("A" & (FContador + 2).ToString & ":D" & (FContador + 2).ToString).Interior.Color = RGB(208, 226, 171)
            End If
        Next
        Faixa = Prd_WorkSheet.Range("A2", "A" & (Total + 1).ToString)
        Faixa.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        Faixa.NumberFormat = "#"

        Faixa = Prd_WorkSheet.Range("B2", "B" & (Total + 1).ToString)
        Faixa.HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft

        Faixa = Prd_WorkSheet.Range("C2", "C" & (Total + 1).ToString)
        Faixa.HorizontalAlignment = Excel.XlHAlign.xlHAlignRight
        ' Two decimals with thousands separators, right-aligned like numbers.
        Faixa.NumberFormat = "#,##0.00"

        Faixa = Prd_WorkSheet.Range("D2", "D" & (Total + 1).ToString)
        Faixa.HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
        Faixa.NumberFormat = "##"

        ' As on the category sheet, AutoFit replaces the widths set above for columns A to D.
        Prd_WorkSheet.Range("A1:D1").EntireColumn.AutoFit()
    End Sub
End Class
