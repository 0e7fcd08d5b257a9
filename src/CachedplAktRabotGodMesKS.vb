Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System
''' <summary>
''' Report-server factory for plAktRabotGodMesKS. Each cache setting is fixed, and its setter
''' ignores assigned values. To change one, override it in a subclass.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplAktRabotGodMesKS
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' The request is never examined, so no custom key is built from it.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing, this is by design
            'Changing this property will have no effect

        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            'Do nothing, this is by design
            'Changing this property will have no effect
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            'Do nothing, this is by design
            'Changing this property will have no effect
        End Set
    End Property


    ''' <summary>
    ''' Each call returns a new report and keeps no reference to it, so the caller owns and disposes
    ''' it. Site is Nothing when the wrapper is unsited.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As New plAktRabotGodMesKS
        rpt.Site = Me.Site
        Return rpt
    End Function
End Class
