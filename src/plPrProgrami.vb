Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed report class for plPrProgrami.rpt; the viewer loads the layout by name, like its siblings.
''' </summary>
Public Class plPrProgrami
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "plPrProgrami.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property
End Class
