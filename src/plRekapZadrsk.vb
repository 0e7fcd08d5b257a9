Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

#Region "CachedReport Class"

''' <summary>
''' Cache factory for plRekapZadrski reports. The toolbox attribute only sets the designer icon,
''' which is looked up as the resource report.bmp beside the ExportOptions type.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplRekapZadrski
	Inherits Component
	Implements ICachedReport
	''' <summary>
	''' The getter always returns True, so the report source may keep and reuse the document built
	''' by CreateReport. The setter is empty and discards any value assigned to it, so this
	''' behaviour can only be changed by overriding the property.
	''' </summary>
	Public Overridable Property IsCacheable As Boolean Implements ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set
		End Set
	End Property

	''' <summary>
	''' False keeps the database logon information with each cached report instead of sharing it
	''' across report instances. Assigning the property has no effect.
	''' </summary>
	Public Overridable Property ShareDBLogonInfo As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set
		End Set
	End Property

	''' <summary>
	''' Entry lifetime comes from the shared CachedReportConstants.DEFAULT_TIMEOUT. Every cache
	''' factory in this file reads that same constant, so changing it changes them all together.
	''' </summary>
	Public Overridable Property CacheTimeOut As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		' Each call returns a new report object. Whether it is reused is decided by the caller
		' that caches it, not here.
		Dim rptDoc As plRekapZadrski = New plRekapZadrski()
		' Handing on this component's Site places the report in the same container context as the
		' factory. When the factory is not sited, Site is Nothing and the report is left unsited
		' too.
		rptDoc.Site = Site
		Return rptDoc
	End Function

	''' <summary>
	''' The request argument is never read, so nothing about the incoming request affects the key
	''' returned from here.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		'  The default cache Key is produced by ReportClientDocument
		' returning null.
		Return key

	End Function
End Class

#End Region

''' <summary>
''' Typed wrapper over the embedded layout plRekapZadrskiKS.rpt. ReportClass uses ResourceName to
''' find that layout, and every property below is a plain positional lookup into what it loaded.
''' </summary>
Public Class plRekapZadrskiKS
    Inherits ReportClass
    ''' <summary>
    ''' The setter ignores value, so each class is bound to one .rpt for good and cannot be pointed
    ''' at another resource at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "plRekapZadrskiKS.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps these accessors out of the property grid, and Hidden stops the
    ''' designer from writing code for them, because each one is computed from the loaded report
    ''' rather than stored.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are reached by their position in the layout, not by name. Index 0 is
            ' whichever section comes first in the .rpt.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 1, the second section of the layout.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section6 maps to position 2, so the number in these names does not follow layout
            ' order. Rely on the index, not the name, when picking a section.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The group header is at position 3 here, after three plain sections.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 4 lies between the group header at 3 and the group footer at 5.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This layout has eight sections, numbered 0 to 7. Adding or removing a section in the
            ' .rpt shifts every later index, and these accessors would then return the wrong
            ' section without any warning.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 6, the section right after the group footer.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 7 is the last section this wrapper reaches.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IMEPRET() As IParameterField
        Get
            ' Parameter fields are also positional. Index 0 must be the first parameter defined in
            ' the .rpt; if the order there changes, this property returns a different field under
            ' the IMEPRET name.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ADRESA() As IParameterField
        Get
            ' Position 1 of the parameter fields.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SMESTO() As IParameterField
        Get
            ' Position 2 of the parameter fields.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_AltBoja() As IParameterField
        Get
            ' Position 3, the fourth and last parameter exposed, in the same order every wrapper
            ' in this file uses.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

End Class

#Region "CachedReport Class"

''' <summary>
''' Cache factory for plRekapZadrskiKS. Its settings match the other factories, so only the type
''' built by CreateReport differs.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplRekapZadrskiKS
	Inherits Component
	Implements ICachedReport
	Public Overridable Property IsCacheable As Boolean Implements ICachedReport.IsCacheable
		Get
			' The getter always returns True, so instances may be kept by the cache. Setting the
			' property is ignored.
			Return True
		End Get
		Set
		End Set
	End Property

	Public Overridable Property ShareDBLogonInfo As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			' Logon details are not shared between cached instances, and assignments are dropped.
			Return False
		End Get
		Set
		End Set
	End Property

	Public Overridable Property CacheTimeOut As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			' Uses the same shared timeout constant as every factory in this file.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		' A new plRekapZadrskiKS is created per call, so no state carries over between reports
		' this factory hands out.
		Dim rptDoc As plRekapZadrskiKS = New plRekapZadrskiKS()
		' Gives the report the factory's container site, or Nothing when the factory is unsited.
		rptDoc.Site = Site
		Return rptDoc
	End Function

	''' <summary>
	''' request is not consulted, so every request for this report gets the same result from this
	''' method.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		'  The default cache Key is produced by ReportClientDocument
		' returning null.
		Return key

	End Function
End Class

#End Region

''' <summary>
''' Wrapper for plRekapZadrskiOe.rpt. Unlike the KS layout it has seven sections and no Section6, so
''' the group header moves up to position 2 and every later index drops by one.
''' </summary>
Public Class plRekapZadrskiOe
    Inherits ReportClass
    ''' <summary>
    ''' Fixed resource name, and the setter discards assignments, as in the other wrappers.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "plRekapZadrskiOe.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the designer and the property grid because the value is read live from the
    ''' loaded layout.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 0, the first section of this seven-section layout.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group header at position 2, one place earlier than in the eight-section layouts such
            ' as plRekapZadrskiKS.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 3, between the group header and the group footer.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group footer at position 4. An example of the shift: GroupFooterSection1 here is
            ' Sections(4), but in plRekapZadrskiKS it is Sections(5).
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 5, after the group footer.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 6 is the last section of this layout; there is no seventh index to reach.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IMEPRET() As IParameterField
        Get
            ' The parameter order matches the eight-section wrappers: IMEPRET at 0, then ADRESA,
            ' SMESTO and AltBoja. So only the section indexes differ between the two shapes.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ADRESA() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SMESTO() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_AltBoja() As IParameterField
        Get
            ' Position 3, the last parameter field reached.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

End Class

#Region "CachedReport Class"

''' <summary>
''' Cache factory producing plRekapZadrskiOe instances, with the same cache settings as its
''' neighbours.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplRekapZadrskiOe
	Inherits Component
	Implements ICachedReport
	Public Overridable Property IsCacheable As Boolean Implements ICachedReport.IsCacheable
		Get
			' Always cacheable; the empty setter ignores writes.
			Return True
		End Get
		Set
		End Set
	End Property

	Public Overridable Property ShareDBLogonInfo As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			' Each cached instance keeps its own logon information.
			Return False
		End Get
		Set
		End Set
	End Property

	Public Overridable Property CacheTimeOut As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			' Same shared timeout as the rest of the file.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		' A fresh plRekapZadrskiOe is created on every call.
		Dim rptDoc As plRekapZadrskiOe = New plRekapZadrskiOe()
		' Copies the factory's site onto the report, which may be Nothing.
		rptDoc.Site = Site
		Return rptDoc
	End Function

	''' <summary>
	''' The request is ignored, and Nothing is returned regardless of its contents.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		'  The default cache Key is produced by ReportClientDocument
		' returning null.
		Return key

	End Function
End Class

#End Region

''' <summary>
''' Wrapper for plRekapZadrskiOeKS.rpt, with the same seven-section shape and parameter order as
''' plRekapZadrskiOe. Only the embedded resource it loads is different.
''' </summary>
Public Class plRekapZadrskiOeKS
    Inherits ReportClass
    Public Overrides Property ResourceName() As String
        Get
            ' The name must match the embedded resource exactly for ReportClass to find the
            ' layout; the setter cannot override it.
            Return "plRekapZadrskiOeKS.rpt"
        End Get
        Set(ByVal value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' These are computed accessors, so they are hidden from the designer and never serialized.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group header at position 2, as in the other seven-section layout.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group footer at position 4, so sections 3 and 4 hold the grouped content and its
            ' closing.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 6, the final section.
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IMEPRET() As IParameterField
        Get
            ' Parameter at index 0; its position depends on the order of parameters in the .rpt,
            ' not on the IMEPRET name.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ADRESA() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SMESTO() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_AltBoja() As IParameterField
        Get
            ' Position 3, the fourth parameter field.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

End Class

#Region "CachedReport Class"

''' <summary>
''' Cache factory for plRekapZadrskiOeKS, configured like the others in this file.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplRekapZadrskiOeKS
	Inherits Component
	Implements ICachedReport
	Public Overridable Property IsCacheable As Boolean Implements ICachedReport.IsCacheable
		Get
			' Always True; writes to the property are silently dropped.
			Return True
		End Get
		Set
		End Set
	End Property

	Public Overridable Property ShareDBLogonInfo As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			' Logon information is not shared, and setting the property changes nothing.
			Return False
		End Get
		Set
		End Set
	End Property

	Public Overridable Property CacheTimeOut As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			' The timeout comes from the common constant.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		' Builds a new plRekapZadrskiOeKS for each request made by the cache.
		Dim rptDoc As plRekapZadrskiOeKS = New plRekapZadrskiOeKS()
		' The report inherits the factory's site, or none when the factory is unsited.
		rptDoc.Site = Site
		Return rptDoc
	End Function

	''' <summary>
	''' The request is not read, so no per-request variation enters the key from this method.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		'  The default cache Key is produced by ReportClientDocument
		' returning null.
		Return key

	End Function
End Class

#End Region


''' <summary>
''' Wrapper for plRekapZadrskiSR.rpt, with the same eight-section shape as plRekapZadrskiKS,
''' including Section6 at position 2.
''' </summary>
Public Class plRekapZadrskiSR
    Inherits ReportClass
    ''' <summary>
    ''' The resource name is fixed, and the assigned Value is discarded.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "plRekapZadrskiSR.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Excluded from the property grid and from designer serialization, since the value comes from
    ''' the loaded layout.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section6 again maps to position 2, not 6.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group header at position 3 in this eight-section layout.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group footer at position 5. Sections 0 to 7 must exist in the .rpt for every
            ' accessor here to resolve.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 7, the last section.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IMEPRET() As IParameterField
        Get
            ' Parameter index 0. The four parameters keep the same order as in every other wrapper
            ' here.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ADRESA() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SMESTO() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_AltBoja() As IParameterField
        Get
            ' Position 3, the last parameter exposed.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

End Class

#Region "CachedReport Class"

''' <summary>
''' Cache factory for plRekapZadrskiSR, with the same fixed settings as the others.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplRekapZadrskiSR
	Inherits Component
	Implements ICachedReport
	Public Overridable Property IsCacheable As Boolean Implements ICachedReport.IsCacheable
		Get
			' Always reports True, and assigned values are ignored.
			Return True
		End Get
		Set
		End Set
	End Property

	Public Overridable Property ShareDBLogonInfo As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			' Keeps logon information per cached report.
			Return False
		End Get
		Set
		End Set
	End Property

	Public Overridable Property CacheTimeOut As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			' Same shared timeout constant.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		' A new plRekapZadrskiSR is created on each call.
		Dim rptDoc As plRekapZadrskiSR = New plRekapZadrskiSR()
		' Passes on the factory's site, which is Nothing outside a container.
		rptDoc.Site = Site
		Return rptDoc
	End Function

	''' <summary>
	''' The request argument plays no part in the key returned here.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		'  The default cache Key is produced by ReportClientDocument
		' returning null.
		Return key

	End Function
End Class

#End Region


''' <summary>
''' Wrapper for plSpecTrezor.rpt, with the same eight-section and four-parameter shape as the SR and
''' KS wrappers, so each accessor name maps to the same index as in those classes.
''' </summary>
Public Class plSpecTrezor
    Inherits ReportClass
    ''' <summary>
    ''' Bound to plSpecTrezor.rpt; the setter ignores any other name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "plSpecTrezor.rpt"
        End Get
        Set(ByVal Value As String)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the designer and the property grid, because it is read live from the report
    ''' definition.
    ''' </summary>
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 2, named Section6 as in the other eight-section wrappers.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group header at position 3.
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Group footer at position 5, after Section3 at position 4.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 7 is the last section; a layout with fewer sections would leave this
            ' accessor without a section to return.
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_IMEPRET() As IParameterField
        Get
            ' Parameter at index 0, resolved by position in the .rpt.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_ADRESA() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_SMESTO() As IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property


    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_AltBoja() As IParameterField
        Get
            ' Position 3, the fourth and final parameter.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

End Class

#Region "CachedReport Class"

''' <summary>
''' Cache factory for plSpecTrezor, configured the same way as every other factory in this file.
''' </summary>
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedplSpecTrezor
	Inherits Component
	Implements ICachedReport
	Public Overridable Property IsCacheable As Boolean Implements ICachedReport.IsCacheable
		Get
			' Always cacheable; the setter ignores writes.
			Return True
		End Get
		Set
		End Set
	End Property

	Public Overridable Property ShareDBLogonInfo As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			' Logon information is not shared between cached instances.
			Return False
		End Get
		Set
		End Set
	End Property

	Public Overridable Property CacheTimeOut As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			' Expiry follows the shared DEFAULT_TIMEOUT constant.
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set
		End Set
	End Property

	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		' A fresh plSpecTrezor is created per call; reuse happens only through the cache.
		Dim rptDoc As plSpecTrezor = New plSpecTrezor()
		' The report takes on the factory's site, or none if the factory is unsited.
		rptDoc.Site = Site
		Return rptDoc
	End Function

	''' <summary>
	''' request is unused, so no part of it enters the key from this method.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing
		'  The default cache Key is produced by ReportClientDocument
		' returning null.
		Return key

	End Function
End Class

#End Region
