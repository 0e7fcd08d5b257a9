Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed report class for plRekapZadrski.rpt; the viewer loads the layout by name, like its siblings.
''' </summary>
Public Class plRekapZadrski
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "plRekapZadrski.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property
End Class
