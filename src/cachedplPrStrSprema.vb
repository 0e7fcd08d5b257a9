' Serves plPrStrSprema reports to the Crystal Reports cache through ICachedReport. CreateReport
' makes a new report on each call and sites it with this component, while the cache properties
' report fixed values.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

<System.Drawing.ToolboxBitmap(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedplPrStrSprema
    Inherits Component
    Implements ICachedReport

#Region " Component Designer Generated Code "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

    ''' <summary>
    ''' Nothing is returned for every request, since the request argument is never examined.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String _
      Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As plPrStrSprema = New plPrStrSprema
        ' Setting Site from the wrapper puts the report in the same container, or leaves it
        ' unsited if the wrapper has none.
        report.Site = Me.Site
        Return report
    End Function

    ''' <summary>
    ''' Writes are ignored, so caching is always reported as enabled. The two properties below also
    ''' ignore writes and return False and the default timeout.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
End Class
