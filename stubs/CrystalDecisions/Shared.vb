' Plain stand-in for the Crystal Reports runtime's export settings (see ReportDocument.vb).
Namespace [Shared]

    Public Enum ExportFormatType
        Excel = 4
        PortableDocFormat = 5
        ExcelRecord = 8
    End Enum

    Public Enum ExportDestinationType
        DiskFile = 1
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
    ''' Holds none of Crystal's Excel settings; this Export writes plain text whatever the format.
    ''' </summary>
    Public Class ExcelFormatOptions
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

    Public Class ReportPageRequestContext
    End Class

End Namespace
