' Stands in for Crystal Reports: the CrystalDecisions.Shared types the program uses.
Namespace CrystalDecisions.[Shared]

    Public Interface IParameterField
        ReadOnly Property Name As String
    End Interface

    Public Class RequestContext
    End Class

    ''' <summary>
    ''' Two formats only; the Crystal Reports enum lists many more export formats.
    ''' </summary>
    Public Enum ExportFormatType
        NoFormat = 0
        PortableDocFormat = 5
    End Enum

    Public Enum ExportDestinationType
        NoDestination = 0
        DiskFile = 1
    End Enum

    Public Class ExportOptions
        Public Property ExportFormatType As ExportFormatType
        Public Property ExportDestinationType As ExportDestinationType
        Public Property FormatOptions As Object
        Public Property DestinationOptions As Object
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class PdfRtfWordFormatOptions
    End Class

End Namespace
