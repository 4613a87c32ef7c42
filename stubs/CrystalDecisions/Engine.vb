' Stand-in for the Crystal Reports runtime: the report engine of CrystalDecisions.CrystalReports.Engine.
' A report holds the data set it was given; Export writes it to an Excel 97-2003 workbook with NPOI.
Imports System.Data
Imports System.IO
Imports CrystalDecisions.Shared
Imports NPOI.HSSF.UserModel

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Friend DataSource As DataSet

        Public ReadOnly Property ExportOptions As New ExportOptions

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub

        ' Writes a sheet per table: the column names in the first row, then a row per data row.
        Public Sub Export()
            Dim book As New HSSFWorkbook
            For Each table As DataTable In DataSource.Tables
                Dim sheet = book.CreateSheet(table.TableName)
                Dim header = sheet.CreateRow(0)
                For c = 0 To table.Columns.Count - 1
                    header.CreateCell(c).SetCellValue(table.Columns(c).ColumnName)
                Next
                For r = 0 To table.Rows.Count - 1
                    Dim row = sheet.CreateRow(r + 1)
                    For c = 0 To table.Columns.Count - 1
                        Dim value = table.Rows(r)(c)
                        If TypeOf value Is String Then
                            row.CreateCell(c).SetCellValue(CStr(value))
                        ElseIf Not IsDBNull(value) Then
                            row.CreateCell(c).SetCellValue(Convert.ToDouble(value))
                        End If
                    Next
                Next
            Next
            Using file As New FileStream(CType(ExportOptions.DestinationOptions, DiskFileDestinationOptions).DiskFileName, FileMode.Create)
                book.Write(file)
            End Using
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

End Namespace
