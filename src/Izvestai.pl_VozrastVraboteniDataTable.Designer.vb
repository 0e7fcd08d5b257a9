Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_Rekap_PersDanokSRDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
            attribute2.FixedValue = "pl_Rekap_PersDanokSRDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class pl_VozrastVraboteniDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnRbr As Global.System.Data.DataColumn
        
        Private columnImeKolona As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnBr_Rabot As Global.System.Data.DataColumn
        
        Private columnBrVrabPrethMesec As Global.System.Data.DataColumn
        
        Private columnVrabPrevzDelSub As Global.System.Data.DataColumn
        
        Private columnNovoVrabRab As Global.System.Data.DataColumn
        
        Private columnNovoVrabBezRab As Global.System.Data.DataColumn
        
        Private columnVrabPref As Global.System.Data.DataColumn
        
        Private columnVrabPenz As Global.System.Data.DataColumn
        
        Private columnVrabOtkaz As Global.System.Data.DataColumn
        
        Private columnBrVrabKrajMesec As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_VozrastVraboteni"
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
        Public ReadOnly Property RbrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeKolonaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeKolona
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Br_RabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_Rabot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BrVrabPrethMesecColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrVrabPrethMesec
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VrabPrevzDelSubColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVrabPrevzDelSub
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NovoVrabRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNovoVrabRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NovoVrabBezRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNovoVrabBezRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VrabPrefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVrabPref
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VrabPenzColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVrabPenz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VrabOtkazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVrabOtkaz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BrVrabKrajMesecColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrVrabKrajMesec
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_VozrastVraboteniRow
            Get
                Return CType(Me.Rows(index),pl_VozrastVraboteniRow)
            End Get
        End Property
        
        Public Event pl_VozrastVraboteniRowChanging As pl_VozrastVraboteniRowChangeEventHandler
        
        Public Event pl_VozrastVraboteniRowChanged As pl_VozrastVraboteniRowChangeEventHandler
        
        Public Event pl_VozrastVraboteniRowDeleting As pl_VozrastVraboteniRowChangeEventHandler
        
        Public Event pl_VozrastVraboteniRowDeleted As pl_VozrastVraboteniRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_VozrastVraboteniRow(ByVal row As pl_VozrastVraboteniRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_VozrastVraboteniRow(ByVal Rbr As Integer, ByVal ImeKolona As String, ByVal GodMes As String, ByVal Br_Rabot As Short, ByVal BrVrabPrethMesec As Short, ByVal VrabPrevzDelSub As Short, ByVal NovoVrabRab As Short, ByVal NovoVrabBezRab As Short, ByVal VrabPref As Integer, ByVal VrabPenz As Short, ByVal VrabOtkaz As Short, ByVal BrVrabKrajMesec As Short) As pl_VozrastVraboteniRow
            Dim rowpl_VozrastVraboteniRow As pl_VozrastVraboteniRow = CType(Me.NewRow,pl_VozrastVraboteniRow)
            Dim columnValuesArray() As Object = New Object() {Rbr, ImeKolona, GodMes, Br_Rabot, BrVrabPrethMesec, VrabPrevzDelSub, NovoVrabRab, NovoVrabBezRab, VrabPref, VrabPenz, VrabOtkaz, BrVrabKrajMesec}
            rowpl_VozrastVraboteniRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_VozrastVraboteniRow)
            Return rowpl_VozrastVraboteniRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_VozrastVraboteniDataTable = CType(MyBase.Clone,pl_VozrastVraboteniDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_VozrastVraboteniDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnRbr = MyBase.Columns("Rbr")
            Me.columnImeKolona = MyBase.Columns("ImeKolona")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnBr_Rabot = MyBase.Columns("Br_Rabot")
            Me.columnBrVrabPrethMesec = MyBase.Columns("BrVrabPrethMesec")
            Me.columnVrabPrevzDelSub = MyBase.Columns("VrabPrevzDelSub")
            Me.columnNovoVrabRab = MyBase.Columns("NovoVrabRab")
            Me.columnNovoVrabBezRab = MyBase.Columns("NovoVrabBezRab")
            Me.columnVrabPref = MyBase.Columns("VrabPref")
            Me.columnVrabPenz = MyBase.Columns("VrabPenz")
            Me.columnVrabOtkaz = MyBase.Columns("VrabOtkaz")
            Me.columnBrVrabKrajMesec = MyBase.Columns("BrVrabKrajMesec")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnRbr = New Global.System.Data.DataColumn("Rbr", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbr)
            Me.columnImeKolona = New Global.System.Data.DataColumn("ImeKolona", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeKolona)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnBr_Rabot = New Global.System.Data.DataColumn("Br_Rabot", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_Rabot)
            Me.columnBrVrabPrethMesec = New Global.System.Data.DataColumn("BrVrabPrethMesec", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrVrabPrethMesec)
            Me.columnVrabPrevzDelSub = New Global.System.Data.DataColumn("VrabPrevzDelSub", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrabPrevzDelSub)
            Me.columnNovoVrabRab = New Global.System.Data.DataColumn("NovoVrabRab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNovoVrabRab)
            Me.columnNovoVrabBezRab = New Global.System.Data.DataColumn("NovoVrabBezRab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNovoVrabBezRab)
            Me.columnVrabPref = New Global.System.Data.DataColumn("VrabPref", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrabPref)
            Me.columnVrabPenz = New Global.System.Data.DataColumn("VrabPenz", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrabPenz)
            Me.columnVrabOtkaz = New Global.System.Data.DataColumn("VrabOtkaz", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrabOtkaz)
            Me.columnBrVrabKrajMesec = New Global.System.Data.DataColumn("BrVrabKrajMesec", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrVrabKrajMesec)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_VozrastVraboteniRow() As pl_VozrastVraboteniRow
            Return CType(Me.NewRow,pl_VozrastVraboteniRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_VozrastVraboteniRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_VozrastVraboteniRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_VozrastVraboteniRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_VozrastVraboteniRowChanged(Me, New pl_VozrastVraboteniRowChangeEvent(CType(e.Row,pl_VozrastVraboteniRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_VozrastVraboteniRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_VozrastVraboteniRowChanging(Me, New pl_VozrastVraboteniRowChangeEvent(CType(e.Row,pl_VozrastVraboteniRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_VozrastVraboteniRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_VozrastVraboteniRowDeleted(Me, New pl_VozrastVraboteniRowChangeEvent(CType(e.Row,pl_VozrastVraboteniRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_VozrastVraboteniRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_VozrastVraboteniRowDeleting(Me, New pl_VozrastVraboteniRowChangeEvent(CType(e.Row,pl_VozrastVraboteniRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_VozrastVraboteniRow(ByVal row As pl_VozrastVraboteniRow)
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
            attribute2.FixedValue = "pl_VozrastVraboteniDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class pl_ObrazovanieVraboteniDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_obraz As Global.System.Data.DataColumn
        
        Private columnIme_Obraz As Global.System.Data.DataColumn
        
        Private columnOpredeleno As Global.System.Data.DataColumn
        
        Private columnNeopredeleno As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_ObrazovanieVraboteni"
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
        Public ReadOnly Property Sif_obrazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_obraz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_ObrazColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Obraz
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpredelenoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpredeleno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NeopredelenoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeopredeleno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.ComponentModel.Browsable(false),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_ObrazovanieVraboteniRow
            Get
                Return CType(Me.Rows(index),pl_ObrazovanieVraboteniRow)
            End Get
        End Property
        
        Public Event pl_ObrazovanieVraboteniRowChanging As pl_ObrazovanieVraboteniRowChangeEventHandler
        
        Public Event pl_ObrazovanieVraboteniRowChanged As pl_ObrazovanieVraboteniRowChangeEventHandler
        
        Public Event pl_ObrazovanieVraboteniRowDeleting As pl_ObrazovanieVraboteniRowChangeEventHandler
        
        Public Event pl_ObrazovanieVraboteniRowDeleted As pl_ObrazovanieVraboteniRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_ObrazovanieVraboteniRow(ByVal row As pl_ObrazovanieVraboteniRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_ObrazovanieVraboteniRow(ByVal Sif_obraz As Short, ByVal Ime_Obraz As String, ByVal Opredeleno As String, ByVal Neopredeleno As String, ByVal GodMes As String) As pl_ObrazovanieVraboteniRow
            Dim rowpl_ObrazovanieVraboteniRow As pl_ObrazovanieVraboteniRow = CType(Me.NewRow,pl_ObrazovanieVraboteniRow)
            Dim columnValuesArray() As Object = New Object() {Sif_obraz, Ime_Obraz, Opredeleno, Neopredeleno, GodMes}
            rowpl_ObrazovanieVraboteniRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_ObrazovanieVraboteniRow)
            Return rowpl_ObrazovanieVraboteniRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_ObrazovanieVraboteniDataTable = CType(MyBase.Clone,pl_ObrazovanieVraboteniDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_ObrazovanieVraboteniDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_obraz = MyBase.Columns("Sif_obraz")
            Me.columnIme_Obraz = MyBase.Columns("Ime_Obraz")
            Me.columnOpredeleno = MyBase.Columns("Opredeleno")
            Me.columnNeopredeleno = MyBase.Columns("Neopredeleno")
            Me.columnGodMes = MyBase.Columns("GodMes")
        End Sub
        
    End Class
    
End Class
