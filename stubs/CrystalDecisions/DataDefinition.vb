' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine data definitions): the real renderer
' can't be had here. Parameters, formulas, sort fields, tables and fields are made on first lookup.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class DataDefinition
        Dim bParameterFields As New ParameterFieldDefinitions
        Dim bFormulaFields As New FormulaFieldDefinitions
        Dim bSortFields As New SortFields

        ''' <summary>
        ''' Both selection formulas are only kept as text in this stub: nothing filters the rows by
        ''' them. Crystal Reports applies them when it reads the records.
        ''' </summary>
        Public Property RecordSelectionFormula As String = ""
        Public Property GroupSelectionFormula As String = ""

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return bParameterFields
            End Get
        End Property

        Public ReadOnly Property FormulaFields As FormulaFieldDefinitions
            Get
                Return bFormulaFields
            End Get
        End Property

        Public ReadOnly Property SortFields As SortFields
            Get
                Return bSortFields
            End Get
        End Property
    End Class

    Public Class FieldDefinition
        Dim bName As String
        Dim bFormulaName As String

        Friend Sub New(ByVal name As String, ByVal formulaName As String)
            bName = name
            bFormulaName = formulaName
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return bName
            End Get
        End Property

        Public ReadOnly Property FormulaName As String
            Get
                Return bFormulaName
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinition
        Inherits FieldDefinition
        Implements IParameterField

        ' The values of the last ApplyCurrentValues, copied: the caller clears and reuses its collection.
        Friend Vrednosti As New List(Of Object)

        Friend Sub New(ByVal name As String)
            MyBase.New(name, "{?" & name & "}")
        End Sub

        Public Sub ApplyCurrentValues(ByVal currentValues As ParameterValues)
            Vrednosti = New List(Of Object)
            For Each v As ParameterDiscreteValue In currentValues
                Vrednosti.Add(v.Value)
            Next
        End Sub

        ' The callers keep adding to one collection, so the value meant is the last one given.
        Friend ReadOnly Property Vrednost As Object
            Get
                If Vrednosti.Count = 0 Then Return Nothing
                Return Vrednosti(Vrednosti.Count - 1)
            End Get
        End Property
    End Class

    Public Class ParameterFieldDefinitions
        Friend Lista As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As ParameterFieldDefinition
            Get
                Return Zbirka.PoBroj(Lista, index, Function(i) New ParameterFieldDefinition("Parameter" & (i + 1)))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                Return Zbirka.PoIme(Lista, fieldName, Function(p) p.Name, Function(s) New ParameterFieldDefinition(s))
            End Get
        End Property
    End Class

    Public Class FormulaFieldDefinition
        Inherits FieldDefinition

        Friend Sub New(ByVal name As String)
            MyBase.New(name, "{@" & name & "}")
        End Sub

        ''' <summary>
        ''' In this stub the formula text is only stored and shown as written in the viewer header
        ''' and the print file. Crystal Reports evaluates it.
        ''' </summary>
        Public Property Text As String = ""
    End Class

    Public Class FormulaFieldDefinitions
        Friend Lista As New List(Of FormulaFieldDefinition)

        Default Public ReadOnly Property Item(ByVal index As Integer) As FormulaFieldDefinition
            Get
                Return Zbirka.PoBroj(Lista, index, Function(i) New FormulaFieldDefinition("Formula" & (i + 1)))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal fieldName As String) As FormulaFieldDefinition
            Get
                Return Zbirka.PoIme(Lista, fieldName, Function(f) f.Name, Function(s) New FormulaFieldDefinition(s))
            End Get
        End Property
    End Class

    Public Class SortField
        Public Property Field As FieldDefinition
        ''' <summary>
        ''' Sort fields are kept but never read in this stub, so rows keep the data source's order.
        ''' Crystal Reports sorts the records by them.
        ''' </summary>
        Public Property SortDirection As SortDirection
    End Class

    Public Class SortFields
        Dim bLista As New List(Of SortField)

        Default Public ReadOnly Property Item(ByVal index As Integer) As SortField
            Get
                Return Zbirka.PoBroj(bLista, index, Function(i) New SortField)
            End Get
        End Property
    End Class

    Public Class Database
        Dim bTables As New Tables

        Public ReadOnly Property Tables As Tables
            Get
                Return bTables
            End Get
        End Property
    End Class

    Public Class Tables
        Dim bLista As New List(Of Table)

        Default Public ReadOnly Property Item(ByVal index As Integer) As Table
            Get
                Return Zbirka.PoBroj(bLista, index, Function(i) New Table("Table" & (i + 1)))
            End Get
        End Property
    End Class

    Public Class Table
        Dim bFields As DatabaseFieldDefinitions

        Friend Sub New(ByVal name As String)
            bFields = New DatabaseFieldDefinitions(name)
        End Sub

        Public ReadOnly Property Fields As DatabaseFieldDefinitions
            Get
                Return bFields
            End Get
        End Property
    End Class

    Public Class DatabaseFieldDefinitions
        Dim bTabela As String
        Dim bLista As New List(Of FieldDefinition)

        Friend Sub New(ByVal tabela As String)
            bTabela = tabela
        End Sub

        Default Public ReadOnly Property Item(ByVal fieldName As String) As FieldDefinition
            Get
                Return Zbirka.PoIme(bLista, fieldName, Function(f) f.Name, Function(s) New FieldDefinition(s, "{" & bTabela & "." & s & "}"))
            End Get
        End Property
    End Class

End Namespace
