Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports System
''' <summary>
''' Report-server factory for plAktRabotGodMesBlankoListi. All cache settings are constants, and
''' assignments to them have no effect. Override the Overridable members to vary them.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplAktRabotGodMesBlankoListi
    Inherits Component
    Implements ICachedReport
    ''' <summary>
    ''' No custom key is derived, and the request argument is not used.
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
    ''' A fresh report is created per call and not retained, so disposing it is up to the caller.
    ''' Site is copied from the wrapper and may be Nothing.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As New plAktRabotGodMesBlankoListi
        rpt.Site = Me.Site
        Return rpt
    End Function
End Class
