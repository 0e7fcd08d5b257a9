Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_PregZdravpreglIdniDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Izvestai = New Izvestai()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "pl_PregZdravpreglIdniDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class pl_EvalRabotAVGDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatum_eval As Global.System.Data.DataColumn
        
        Private columnSif_KritEval As Global.System.Data.DataColumn
        
        Private columnImeKritEval As Global.System.Data.DataColumn
        
        Private columnOcenaC As Global.System.Data.DataColumn
        
        Private columnOcenaN As Global.System.Data.DataColumn
        
        Private columnOcenuvac As Global.System.Data.DataColumn
        
        Private columnTip As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_EvalRabotAVG"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_RabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Rabot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Datum_evalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum_eval
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_KritEvalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_KritEval
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeKritEvalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeKritEval
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OcenaCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOcenaC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OcenaNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOcenaN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OcenuvacColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOcenuvac
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTip
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_EvalRabotAVGRow
            Get
                Return CType(Me.Rows(index),pl_EvalRabotAVGRow)
            End Get
        End Property
        
        Public Event pl_EvalRabotAVGRowChanging As pl_EvalRabotAVGRowChangeEventHandler
        
        Public Event pl_EvalRabotAVGRowChanged As pl_EvalRabotAVGRowChangeEventHandler
        
        Public Event pl_EvalRabotAVGRowDeleting As pl_EvalRabotAVGRowChangeEventHandler
        
        Public Event pl_EvalRabotAVGRowDeleted As pl_EvalRabotAVGRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_EvalRabotAVGRow(ByVal row As pl_EvalRabotAVGRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_EvalRabotAVGRow(ByVal Sif_Rabot As Integer, ByVal ImeRab As String, ByVal Datum_eval As Date, ByVal Sif_KritEval As Integer, ByVal ImeKritEval As String, ByVal OcenaC As String, ByVal OcenaN As Decimal, ByVal Ocenuvac As String, ByVal Tip As String) As pl_EvalRabotAVGRow
            Dim rowpl_EvalRabotAVGRow As pl_EvalRabotAVGRow = CType(Me.NewRow,pl_EvalRabotAVGRow)
            Dim columnValuesArray() As Object = New Object() {Sif_Rabot, ImeRab, Datum_eval, Sif_KritEval, ImeKritEval, OcenaC, OcenaN, Ocenuvac, Tip}
            rowpl_EvalRabotAVGRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_EvalRabotAVGRow)
            Return rowpl_EvalRabotAVGRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_EvalRabotAVGDataTable = CType(MyBase.Clone,pl_EvalRabotAVGDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_EvalRabotAVGDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDatum_eval = MyBase.Columns("Datum_eval")
            Me.columnSif_KritEval = MyBase.Columns("Sif_KritEval")
            Me.columnImeKritEval = MyBase.Columns("ImeKritEval")
            Me.columnOcenaC = MyBase.Columns("OcenaC")
            Me.columnOcenaN = MyBase.Columns("OcenaN")
            Me.columnOcenuvac = MyBase.Columns("Ocenuvac")
            Me.columnTip = MyBase.Columns("Tip")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDatum_eval = New Global.System.Data.DataColumn("Datum_eval", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum_eval)
            Me.columnSif_KritEval = New Global.System.Data.DataColumn("Sif_KritEval", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_KritEval)
            Me.columnImeKritEval = New Global.System.Data.DataColumn("ImeKritEval", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeKritEval)
            Me.columnOcenaC = New Global.System.Data.DataColumn("OcenaC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOcenaC)
            Me.columnOcenaN = New Global.System.Data.DataColumn("OcenaN", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOcenaN)
            Me.columnOcenuvac = New Global.System.Data.DataColumn("Ocenuvac", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOcenuvac)
            Me.columnTip = New Global.System.Data.DataColumn("Tip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTip)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_EvalRabotAVGRow() As pl_EvalRabotAVGRow
            Return CType(Me.NewRow,pl_EvalRabotAVGRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_EvalRabotAVGRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_EvalRabotAVGRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_EvalRabotAVGRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_EvalRabotAVGRowChanged(Me, New pl_EvalRabotAVGRowChangeEvent(CType(e.Row,pl_EvalRabotAVGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_EvalRabotAVGRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_EvalRabotAVGRowChanging(Me, New pl_EvalRabotAVGRowChangeEvent(CType(e.Row,pl_EvalRabotAVGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_EvalRabotAVGRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_EvalRabotAVGRowDeleted(Me, New pl_EvalRabotAVGRowChangeEvent(CType(e.Row,pl_EvalRabotAVGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_EvalRabotAVGRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_EvalRabotAVGRowDeleting(Me, New pl_EvalRabotAVGRowChangeEvent(CType(e.Row,pl_EvalRabotAVGRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_EvalRabotAVGRow(ByVal row As pl_EvalRabotAVGRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Izvestai = New Izvestai()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "pl_EvalRabotAVGDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class pl_RekapZadrskiOeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_firma As Global.System.Data.DataColumn
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnImeKup As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnSif_Zadr As Global.System.Data.DataColumn
        
        Private columnIme_Zadr As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnSifra_Oe As Global.System.Data.DataColumn
        
        Private columnImeOrgEd As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_RekapZadrskiOe"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_firmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_firma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_RabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Rabot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeKupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeKup
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_ZadrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Zadr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_ZadrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Zadr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_OeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Oe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeOrgEdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeOrgEd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_RekapZadrskiOeRow
            Get
                Return CType(Me.Rows(index),pl_RekapZadrskiOeRow)
            End Get
        End Property
        
        Public Event pl_RekapZadrskiOeRowChanging As pl_RekapZadrskiOeRowChangeEventHandler
        
        Public Event pl_RekapZadrskiOeRowChanged As pl_RekapZadrskiOeRowChangeEventHandler
        
        Public Event pl_RekapZadrskiOeRowDeleting As pl_RekapZadrskiOeRowChangeEventHandler
        
        Public Event pl_RekapZadrskiOeRowDeleted As pl_RekapZadrskiOeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_RekapZadrskiOeRow(ByVal row As pl_RekapZadrskiOeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_RekapZadrskiOeRow(ByVal Sifra_firma As String, ByVal Sif_Rabot As String, ByVal ImeKup As String, ByVal Iznos As Decimal, ByVal Sif_Zadr As String, ByVal Ime_Zadr As String, ByVal GodMes As String, ByVal Sifra_Oe As String, ByVal ImeOrgEd As String) As pl_RekapZadrskiOeRow
            Dim rowpl_RekapZadrskiOeRow As pl_RekapZadrskiOeRow = CType(Me.NewRow,pl_RekapZadrskiOeRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_firma, Sif_Rabot, ImeKup, Iznos, Sif_Zadr, Ime_Zadr, GodMes, Sifra_Oe, ImeOrgEd}
            rowpl_RekapZadrskiOeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_RekapZadrskiOeRow)
            Return rowpl_RekapZadrskiOeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_RekapZadrskiOeDataTable = CType(MyBase.Clone,pl_RekapZadrskiOeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_RekapZadrskiOeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_firma = MyBase.Columns("Sifra_firma")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeKup = MyBase.Columns("ImeKup")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnSif_Zadr = MyBase.Columns("Sif_Zadr")
            Me.columnIme_Zadr = MyBase.Columns("Ime_Zadr")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrgEd = MyBase.Columns("ImeOrgEd")
        End Sub
        
    End Class
    
End Class
