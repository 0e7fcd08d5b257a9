' Wraps the embedded layout plDosieVraboten.rpt as a typed report class. The ReportClass base
' finds the layout through ResourceName, and the read-only properties then return its seven
' sections and four parameter fields by fixed position. No field or state is kept here, and every
' getter reads straight from the loaded definition.
Imports System.ComponentModel

Public Class plDosieVraboten
  Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

  Public Sub New()
    ' Does no setup beyond what the ReportClass constructor does.
    MyBase.New
  End Sub

  Public Overrides Property ResourceName() As String
    Get
      ' This must equal the embedded .rpt resource name. The setter ignores any assigned value, so
      ' the name stays fixed.
      Return "plDosieVraboten.rpt"
    End Get
    Set(ByVal value As String)
      ' Do nothing
    End Set
  End Property

  ''' <summary>
  ''' These two attributes hide each accessor from the property grid and from designer-generated
  ''' code. Every accessor below carries the same pair.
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
      ' Section6 sits at position 2 because getters index Sections by layout order, not by the
      ' number in their names. Reordering sections in the .rpt therefore changes what each
      ' property returns.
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
  Public ReadOnly Property DetailSection1() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      ' Positions 4 to 6 follow, so this class expects seven sections in the layout.
      Return Me.ReportDefinition.Sections(4)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(5)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
    Get
      Return Me.ReportDefinition.Sections(6)
    End Get
  End Property

  <Browsable(False), _
   DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
  Public ReadOnly Property Parameter_IMEPRET() As CrystalDecisions.Shared.IParameterField
    Get
      ' Parameters are also read by position, 0 to 3, so the .rpt must keep this parameter order.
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
