Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Declares no members; all its behaviour comes from ReportClass.
''' </summary>
Public Class Report_Excel
    Inherits ReportClass
End Class
