Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System
''' <summary>
''' Report-server factory for plAktRabotGodMesBlankoListiKS. Its cache settings are fixed, and
''' values assigned to them are ignored. Subclass and override these members to change them.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplAktRabotGodMesBlankoListiKS
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' The request is never read, and no custom key is built.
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
    ''' Each call yields a new report that this wrapper does not keep, so the caller disposes it.
    ''' Site may be Nothing when the wrapper is unsited.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As New plAktRabotGodMesBlankoListiKS
        rpt.Site = Me.Site
        Return rpt
    End Function
End Class
