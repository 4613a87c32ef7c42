' Stand-in for Excel's automation object model (Microsoft.Office.Interop.Excel): the workbook is kept in
' memory, each cell with the value and the formats that were assigned to it, and SaveAs writes it as .xlsx
' with NPOI. Colours are VB RGB values, red in the low byte.
Imports System.IO
Imports System.Text.RegularExpressions
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlHAlign
        xlHAlignCenter = -4108
        xlHAlignLeft = -4131
        xlHAlignRight = -4152
    End Enum

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
            Workbooks.Open.Clear()
        End Sub
    End Class

    Public Class Workbooks
        Friend ReadOnly Open As New List(Of Workbook)

        ' A new workbook has three sheets, Sheet1 to Sheet3, as in Excel.
        Public Function Add() As Workbook
            Dim book As New Workbook With {.Owner = Me}
            For i = 1 To 3
                book.Worksheets.List.Add(New Worksheet With {.Name = "Sheet" & i})
            Next
            Open.Add(book)
            Return book
        End Function
    End Class

    Public Class Sheets
        Friend ReadOnly List As New List(Of Worksheet)

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                ' A name that no sheet has gives Nothing here, where Excel raises an error.
                If TypeOf Index Is String Then Return List.Find(Function(s) s.Name = Index)
                Return List(Index - 1)
            End Get
        End Property
    End Class

    Public Class Workbook
        Friend Owner As Workbooks
        Public ReadOnly Property Worksheets As New Sheets

        Public Sub Close()
            Owner.Open.Remove(Me)
        End Sub

        ' A name with no extension gets Excel's default, .xlsx; a file that is there is replaced.
        Public Sub SaveAs(ByVal Filename As Object)
            ' A file that already exists is overwritten without the prompt that Excel shows when
            ' its alerts are on.
            If Path.GetExtension(Filename) = "" Then Filename &= ".xlsx"
            Dim book As New XSSFWorkbook
            Dim styles As New Dictionary(Of String, ICellStyle)
            For Each source In Worksheets.List
                Dim sheet = book.CreateSheet(source.Name)
                For Each entry In source.Cells_
                    Dim row = If(sheet.GetRow(entry.Key.Item1 - 1), sheet.CreateRow(entry.Key.Item1 - 1))
                    Dim cell = row.CreateCell(entry.Key.Item2 - 1)
                    Dim attrs = entry.Value
                    Dim value = If(attrs.ContainsKey("Value"), attrs("Value"), Nothing)
                    If TypeOf value Is String Then
                        cell.SetCellValue(CStr(value))
                    ElseIf value IsNot Nothing Then
                        cell.SetCellValue(CDbl(value))
                    End If
                    Dim key = String.Join("|", attrs.Where(Function(a) a.Key <> "Value").OrderBy(Function(a) a.Key).Select(Function(a) a.Key & "=" & a.Value))
                    If Not styles.ContainsKey(key) Then styles(key) = NewStyle(book, attrs)
                    cell.CellStyle = styles(key)
                Next
                For Each width In source.Widths
                    sheet.SetColumnWidth(width.Key - 1, CInt(width.Value * 256))
                Next
            Next
            Using file As New FileStream(Filename, FileMode.Create)
                book.Write(file)
            End Using
        End Sub

        Private Shared Function NewStyle(ByVal book As XSSFWorkbook, ByVal attrs As Dictionary(Of String, Object)) As ICellStyle
            Dim style = CType(book.CreateCellStyle(), XSSFCellStyle)
            Dim font = CType(book.CreateFont(), XSSFFont)
            font.FontName = If(attrs.ContainsKey("Font.Name"), attrs("Font.Name"), "Calibri")
            font.FontHeightInPoints = If(attrs.ContainsKey("Font.Size"), attrs("Font.Size"), 11)
            font.IsBold = Worksheet.IsBold(attrs)
            If attrs.ContainsKey("Font.Color") Then font.SetColor(New XSSFColor(RgbBytes(attrs("Font.Color"))))
            style.SetFont(font)
            If attrs.ContainsKey("Interior.Color") Then
                style.SetFillForegroundColor(New XSSFColor(RgbBytes(attrs("Interior.Color"))))
                style.FillPattern = FillPattern.SolidForeground
            End If
            If attrs.ContainsKey("HorizontalAlignment") Then
                Select Case attrs("HorizontalAlignment")
                    Case XlHAlign.xlHAlignCenter : style.Alignment = HorizontalAlignment.Center
                    Case XlHAlign.xlHAlignLeft : style.Alignment = HorizontalAlignment.Left
                    Case XlHAlign.xlHAlignRight : style.Alignment = HorizontalAlignment.Right
                End Select
            End If
            If attrs.ContainsKey("NumberFormat") Then style.DataFormat = book.CreateDataFormat().GetFormat(CStr(attrs("NumberFormat")))
            Return style
        End Function

        Private Shared Function RgbBytes(ByVal color As Integer) As Byte()
            Return New Byte() {CByte(color And &HFF), CByte((color >> 8) And &HFF), CByte((color >> 16) And &HFF)}
        End Function
    End Class

    Public Class Worksheet
        Friend Const LastRow = 1048576, LastColumn = 16384
        Friend ReadOnly Cells_ As New Dictionary(Of (Integer, Integer), Dictionary(Of String, Object))
        Friend ReadOnly Widths As New Dictionary(Of Integer, Double)

        Public Property Name As String

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, LastRow, LastColumn)
            End Get
        End Property

        Public ReadOnly Property Columns As Range
            Get
                ' Indexing this with a number does not give a whole column as Excel's Columns(1)
                ' does; only an address such as "A:A" picks whole columns here.
                Return Cells
            End Get
        End Property

        ' An address such as "A1", "A1:C1" or "A:A"; with Cell2, the block from Cell1 to Cell2.
        Public ReadOnly Property Range(ByVal Cell1 As Object, Optional ByVal Cell2 As Object = Nothing) As Range
            Get
                ' Only upper-case column letters are read here, while Excel also takes lower-case
                ' addresses such as "a1".
                Dim parts = Regex.Matches(Cell1 & If(Cell2 Is Nothing, "", ":" & Cell2), "([A-Z]*)(\d*)")
                Dim rows As New List(Of Integer), cols As New List(Of Integer)
                For Each part As Match In parts
                    If part.Length = 0 Then Continue For
                    Dim col = 0
                    For Each letter In part.Groups(1).Value
                        col = col * 26 + AscW(letter) - 64
                    Next
                    cols.Add(If(col = 0, -1, col))
                    rows.Add(If(part.Groups(2).Value = "", -1, CInt(part.Groups(2).Value)))
                Next
                Return New Range(Me, If(rows.Min() < 0, 1, rows.Min()), If(cols.Min() < 0, 1, cols.Min()),
                                 If(rows.Min() < 0, LastRow, rows.Max()), If(cols.Min() < 0, LastColumn, cols.Max()))
            End Get
        End Property

        Friend Shared Function IsBold(ByVal attrs As Dictionary(Of String, Object)) As Boolean
            Return attrs.ContainsKey("Font.FontStyle") AndAlso attrs("Font.FontStyle").ToString().Contains("Bold")
        End Function

        Friend Function Cell(ByVal row As Integer, ByVal col As Integer) As Dictionary(Of String, Object)
            If Not Cells_.ContainsKey((row, col)) Then Cells_((row, col)) = New Dictionary(Of String, Object)
            Return Cells_((row, col))
        End Function
    End Class

    Public Class Range
        Private ReadOnly Sheet As Worksheet
        Private ReadOnly Row1, Col1, Row2, Col2 As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            Me.Sheet = sheet : Me.Row1 = row1 : Me.Col1 = col1 : Me.Row2 = row2 : Me.Col2 = col2
        End Sub

        ' Read: the cell at (RowIndex, ColumnIndex) of this range, or the range at an address. Assigned: that cell's value.
        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                If TypeOf RowIndex Is String Then Return Sheet.Range(RowIndex)
                Return New Range(Sheet, Row1 + RowIndex - 1, Col1 + ColumnIndex - 1, Row1 + RowIndex - 1, Col1 + ColumnIndex - 1)
            End Get
            Set(ByVal value As Object)
                Item(RowIndex, ColumnIndex).Value = value
            End Set
        End Property

        ' A format of the range: read from its first cell, assigned to each of its cells.
        Friend Property Attr(ByVal name As String) As Object
            Get
                Dim first As Dictionary(Of String, Object) = Nothing
                Return If(Sheet.Cells_.TryGetValue((Row1, Col1), first) AndAlso first.ContainsKey(name), first(name), Nothing)
            End Get
            Set(ByVal value As Object)
                For r = Row1 To Row2
                    For c = Col1 To Col2
                        Sheet.Cell(r, c)(name) = value
                    Next
                Next
            End Set
        End Property

        Public Property Value As Object
            Get
                Return Attr("Value")
            End Get
            Set(ByVal value As Object)
                Attr("Value") = value
            End Set
        End Property

        Public Property HorizontalAlignment As Object
            Get
                Return Attr("HorizontalAlignment")
            End Get
            Set(ByVal value As Object)
                Attr("HorizontalAlignment") = value
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return Attr("NumberFormat")
            End Get
            Set(ByVal value As Object)
                Attr("NumberFormat") = value
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font With {.Owner = Me}
            End Get
        End Property

        Public ReadOnly Property Interior As Interior
            Get
                Return New Interior With {.Owner = Me}
            End Get
        End Property

        Public ReadOnly Property EntireColumn As Range
            Get
                Return New Range(Sheet, 1, Col1, Worksheet.LastRow, Col2)
            End Get
        End Property

        Public Property ColumnWidth As Object
            Get
                Return If(Sheet.Widths.ContainsKey(Col1), Sheet.Widths(Col1), 8.43)
            End Get
            Set(ByVal value As Object)
                For c = Col1 To Col2
                    Sheet.Widths(c) = value
                Next
            End Set
        End Property

        ' Sizes each column to its widest text, scaled by the cell's font size and boldness.
        Public Function AutoFit() As Object
            For c = Col1 To Col2
                Dim column = c, widest = 0.0
                For Each entry In Sheet.Cells_.Where(Function(e) e.Key.Item2 = column AndAlso e.Value.ContainsKey("Value"))
                    Dim attrs = entry.Value
                    Dim size = If(attrs.ContainsKey("Font.Size"), CDbl(attrs("Font.Size")), 11.0)
                    Dim bold = If(Worksheet.IsBold(attrs), 1.1, 1.0)
                    widest = Math.Max(widest, attrs("Value").ToString().Length * size / 11 * bold + 1)
                Next
                If widest > 0 Then Sheet.Widths(c) = widest
            Next
            Return True
        End Function
    End Class

    Public Class Font
        Friend Owner As Range

        Public Property Name As Object
            Get
                Return Owner.Attr("Font.Name")
            End Get
            Set(ByVal value As Object)
                Owner.Attr("Font.Name") = value
            End Set
        End Property

        Public Property Size As Object
            Get
                Return Owner.Attr("Font.Size")
            End Get
            Set(ByVal value As Object)
                Owner.Attr("Font.Size") = value
            End Set
        End Property

        Public Property FontStyle As Object
            Get
                Return Owner.Attr("Font.FontStyle")
            End Get
            Set(ByVal value As Object)
                Owner.Attr("Font.FontStyle") = value
            End Set
        End Property

        Public Property Color As Object
            Get
                Return Owner.Attr("Font.Color")
            End Get
            Set(ByVal value As Object)
                Owner.Attr("Font.Color") = value
            End Set
        End Property
    End Class

    Public Class Interior
        Friend Owner As Range

        Public Property Color As Object
            Get
                Return Owner.Attr("Interior.Color")
            End Get
            Set(ByVal value As Object)
                Owner.Attr("Interior.Color") = value
            End Set
        End Property
    End Class

End Namespace
