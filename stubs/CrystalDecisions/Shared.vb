' Stand-in for Crystal Reports (CrystalDecisions.Shared): the real renderer can't be had here.
Namespace CrystalDecisions.Shared

    Public Enum Alignment
        LeftAlign = 1
        HorizontalCenterAlign = 2
        RightAlign = 3
    End Enum

    Public Enum SortDirection
        AscendingOrder = 0
        DescendingOrder = 1
    End Enum

    ' The values are the printer driver paper ids, which the code also passes as raw numbers.
    Public Enum PaperSize
        PaperA4 = 9
        PaperA5 = 11
        PaperFanfoldStdGerman = 40
    End Enum

    Public Enum PaperOrientation
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum ExportFormatType
        Excel = 1
    End Enum

    Public Enum ExportDestinationType
        DiskFile = 1
    End Enum

    Public Enum ReportObjectKind
        FieldObject = 1
        TextObject = 2
        SubreportObject = 3
        BlobFieldObject = 4
        CrossTabObject = 5
        ChartObject = 6
    End Enum

    Public Structure PageMargins
        Public leftMargin As Integer
    End Structure

    Public Interface IParameterField
    End Interface

    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterDiscreteValue)
    End Class

    Public Class ExcelFormatOptions
        Public Property ExcelTabHasColumnHeadings As Boolean
        Public Property ExcelUseConstantColumnWidth As Boolean
        Public Property ExcelConstantColumnWidth As Double
    End Class

    Public Class DiskFileDestinationOptions
        Public Property DiskFileName As String
    End Class

    Public Class ExportOptions
        Public Property DestinationOptions As Object
        Public Property FormatOptions As Object
        Public Property ExportDestinationType As ExportDestinationType
        Public Property ExportFormatType As ExportFormatType
    End Class

    Public Class RequestContext
    End Class

End Namespace
