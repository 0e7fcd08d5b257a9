' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine layout objects): the real renderer
' can't be had here. There is no layout, so sections are made when asked for by position and hold no
' report objects; the code's formatting walks over them then do nothing.
Imports System.Drawing
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDefinition
        Dim bSections As New Sections

        Public ReadOnly Property Sections As Sections
            Get
                Return bSections
            End Get
        End Property
    End Class

    Public Class Sections
        Implements IEnumerable

        Dim bLista As New List(Of Section)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Section
            Get
                Return Zbirka.PoBroj(bLista, index, Function(i) New Section("Section" & (i + 1)))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return bLista.GetEnumerator()
        End Function
    End Class

    Public Class Section
        Dim bName As String
        Dim bReportObjects As New ReportObjects
        Dim bSectionFormat As New SectionFormat

        Friend Sub New(ByVal name As String)
            bName = name
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return bName
            End Get
        End Property

        ''' <summary>
        ''' In this stub, Height and the suppress flags are only stored and change nothing, since no
        ''' layout is drawn. In Crystal Reports they resize or hide the section.
        ''' </summary>
        Public Property Height As Integer

        Public ReadOnly Property ReportObjects As ReportObjects
            Get
                Return bReportObjects
            End Get
        End Property

        Public ReadOnly Property SectionFormat As SectionFormat
            Get
                Return bSectionFormat
            End Get
        End Property
    End Class

    Public Class SectionFormat
        Public Property EnableSuppress As Boolean
    End Class

    Public Class ReportObjects
        Implements IEnumerable

        Dim bLista As New List(Of ReportObject)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return bLista.GetEnumerator()
        End Function
    End Class

    Public Class ObjectFormat
        Public Property HorizontalAlignment As Alignment
        Public Property EnableSuppress As Boolean
    End Class

    Public Class ReportObject
        Dim bKind As ReportObjectKind
        Dim bObjectFormat As New ObjectFormat

        Friend Sub New(ByVal kind As ReportObjectKind)
            bKind = kind
        End Sub

        Public ReadOnly Property Kind As ReportObjectKind
            Get
                Return bKind
            End Get
        End Property

        Public Property Name As String = ""
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Width As Integer
        Public Property Height As Integer

        Public ReadOnly Property ObjectFormat As ObjectFormat
            Get
                Return bObjectFormat
            End Get
        End Property
    End Class

    Public Class FieldObject
        Inherits ReportObject

        Friend Sub New()
            MyBase.New(ReportObjectKind.FieldObject)
        End Sub

        Public Property DataSource As FieldDefinition
        Friend Pismo As Font

        Public Sub ApplyFont(ByVal font As Font)
            Pismo = font
        End Sub
    End Class

    Public Class TextObject
        Inherits ReportObject

        Friend Sub New()
            MyBase.New(ReportObjectKind.TextObject)
        End Sub

        Public Property Text As String = ""
        Friend Pismo As Font

        Public Sub ApplyFont(ByVal font As Font)
            Pismo = font
        End Sub
    End Class

    Public Class BlobFieldObject
        Inherits ReportObject

        Friend Sub New()
            MyBase.New(ReportObjectKind.BlobFieldObject)
        End Sub

        Public Property DataSource As FieldDefinition
    End Class

    Public Class SubreportObject
        Inherits ReportObject

        Friend Sub New()
            MyBase.New(ReportObjectKind.SubreportObject)
        End Sub

        Public Property SubreportName As String = ""

        ''' <summary>
        ''' In this stub each call makes a new, empty ReportDocument that no report keeps. Data and
        ''' parameters set on it reach neither the parent's Subreports nor its printout. Crystal
        ''' Reports returns the subreport embedded in the main report.
        ''' </summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            Return New ReportDocument With {.Ime = subreportName}
        End Function
    End Class

    Public Class CrossTabObject
        Inherits ReportObject

        Friend Sub New()
            MyBase.New(ReportObjectKind.CrossTabObject)
        End Sub
    End Class

    Public Class ChartObject
        Inherits ReportObject

        Friend Sub New()
            MyBase.New(ReportObjectKind.ChartObject)
        End Sub
    End Class

End Namespace
