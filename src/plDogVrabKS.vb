Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed report class for plDogVrabKS.rpt; the viewer loads the layout by name, like its siblings.
''' </summary>
Public Class plDogVrabKS
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "plDogVrabKS.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property
End Class
