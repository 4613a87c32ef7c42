' Stand-in for the Crystal Reports runtime: the viewer control of CrystalDecisions.Windows.Forms.
' It shows the data that its report was given: for each table, its name, its column names and its rows.
Imports System.Data
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly Page As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill}
        Private Source As Object

        ''' <summary>
        ''' These settings are only stored and change nothing, and ReportSource shows its tables as
        ''' tab-separated text, unlike the real viewer, which applies them and renders the report's
        ''' pages.
        ''' </summary>
        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String
        Public Property ShowCloseButton As Boolean
        Public Property ShowExportButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ViewTimeSelectionFormula As String

        Public Sub New()
            Controls.Add(Page)
        End Sub

        Public Property ReportSource As Object
            Get
                Return Source
            End Get
            Set(ByVal value As Object)
                Source = value
                Dim lines As New List(Of String)
                Dim report = TryCast(value, ReportDocument)
                If report IsNot Nothing AndAlso report.DataSource IsNot Nothing Then
                    For Each table As DataTable In report.DataSource.Tables
                        lines.Add(table.TableName)
                        lines.Add(String.Join(vbTab, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                        For Each row As DataRow In table.Rows
                            lines.Add(String.Join(vbTab, row.ItemArray))
                        Next
                        lines.Add("")
                    Next
                End If
                Page.Lines = lines.ToArray()
            End Set
        End Property
    End Class

End Namespace
