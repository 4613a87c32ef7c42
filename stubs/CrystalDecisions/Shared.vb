' Stand-in for the Crystal Reports runtime: the export options of CrystalDecisions.Shared.
Namespace CrystalDecisions.Shared

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    Public Enum ExportFormatType
        Excel = 4
    End Enum

    Public Class ExportOptions
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    ''' <summary>
    ''' Empty here, unlike the real class, which holds Excel export settings.
    ''' </summary>
    Public Class ExcelFormatOptions
    End Class

End Namespace
