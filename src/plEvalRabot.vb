' Wraps the embedded layout plEvalRabot.rpt as a typed report class. The ReportClass base finds
' the layout through ResourceName, and the read-only properties then return its six sections and
' four parameter fields by fixed position. No state is kept here, and every getter reads straight
' from the loaded definition.
Imports System.ComponentModel

Public Class plEvalRabot
  Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

  Public Sub New()
    ' Does no setup beyond what the ReportClass constructor does.
    MyBase.New
  End Sub

  Public Overrides Property ResourceName() As String
    Get
      ' This must equal the embedded .rpt resource name. The setter ignores any assigned value, so
      ' the name stays fixed.
      Return "plEvalRabot.rpt"
    End Get
    Set(ByVal value As String)
      ' Do nothing
    End Set
  End Property

  ''' <summary>
  ''' These attributes hide each accessor from the property grid and from designer-generated code.
  ''' </summary>
  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(0)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(1)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section6() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Section6 is at position 2, so the names do not follow layout order. Reordering sections in
      ' the .rpt changes what each getter returns.
      Return Me.ReportDefinition.Sections(2)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(3)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Position 5 is the last one read, so this class expects six sections.
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_IMEPRET() As CrystalDecisions.Shared.IParameterField
    Get
      ' Parameters are read by position, 0 to 3, so the .rpt must keep this parameter order.
      Return Me.DataDefinition.ParameterFields(0)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_ADRESA() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(1)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_SMESTO() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(2)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_AltBoja() As CrystalDecisions.Shared.IParameterField
    Get
      Return Me.DataDefinition.ParameterFields(3)
    End Get
  End Property
End Class
