Option Explicit On
Option Strict On

Imports System
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

''' <summary>
''' Component wrapper that lets the report viewer cache plObrazovanieKS; every setting is a
''' fixed constant.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions),"report.bmp")> _
Public Class CachedplObrazovanieKS
	Inherits Component
	Implements ICachedReport
	
       Public Sub New()
           MyBase.New()
       End Sub
	
	Private Const _isCacheable As Boolean = True
	Private Const _shareDBLogonInfo As Boolean = False
	
	''' <summary>
	''' Returning Nothing means no custom key, so the viewer falls back to its default key.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		
		'
		' The default key is the RequestContext.ToString() value. If that is not sufficient, you can return
		' a string value containing a customize representation of the key instead.
		' Note, when overriding this method, consider whether you should also override 'ShareDBLogonInfo' property.
		'
		
		Return key
	End Function
	
	''' <summary>
	''' Writes are ignored; edit _isCacheable to change caching.
	''' </summary>
	Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
		Get
			Return _isCacheable
		End Get
		
		Set (Value As Boolean)
		 ' do nothing
		End Set
	End Property
	
	''' <summary>
	''' False keeps database logon details from being shared between cached copies; writes are
	''' ignored.
	''' </summary>
	Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			Return _shareDBLogonInfo
		End Get
		
		Set (Value As Boolean)
		 ' do nothing
		End Set
	End Property
	
	''' <summary>
	''' Always the library default timeout; writes are ignored.
	''' </summary>
	Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		
		Set (Value As System.TimeSpan)
			' do nothing
		End Set
	End Property
	
	Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		Dim rpt As New plObrazovanieKS()
		' Each call builds a new report placed in this component's container.
		rpt.Site = Me.Site
		
		Return rpt
	End Function
End Class
