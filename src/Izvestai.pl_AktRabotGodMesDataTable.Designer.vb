Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_ObrazecNP1_1DataTable
        Inherits Global.System.Data.DataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_ObrazecNP1_1Row() As pl_ObrazecNP1_1Row
            Return CType(Me.NewRow,pl_ObrazecNP1_1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_ObrazecNP1_1Row(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_ObrazecNP1_1Row)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_ObrazecNP1_1RowChangedEvent) Is Nothing) Then
                RaiseEvent pl_ObrazecNP1_1RowChanged(Me, New pl_ObrazecNP1_1RowChangeEvent(CType(e.Row,pl_ObrazecNP1_1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_ObrazecNP1_1RowChangingEvent) Is Nothing) Then
                RaiseEvent pl_ObrazecNP1_1RowChanging(Me, New pl_ObrazecNP1_1RowChangeEvent(CType(e.Row,pl_ObrazecNP1_1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_ObrazecNP1_1RowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_ObrazecNP1_1RowDeleted(Me, New pl_ObrazecNP1_1RowChangeEvent(CType(e.Row,pl_ObrazecNP1_1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_ObrazecNP1_1RowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_ObrazecNP1_1RowDeleting(Me, New pl_ObrazecNP1_1RowChangeEvent(CType(e.Row,pl_ObrazecNP1_1Row), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_ObrazecNP1_1Row(ByVal row As pl_ObrazecNP1_1Row)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Izvestai = New Izvestai
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "pl_ObrazecNP1_1DataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Partial Public Class pl_AktRabotGodMesDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Rab As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        Private columnRab_Smetka As Global.System.Data.DataColumn
        
        Private columnDatumOd As Global.System.Data.DataColumn
        
        Private columnMat_Br As Global.System.Data.DataColumn
        
        Private columnDatumDo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_AktRabotGodMes"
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
        Public ReadOnly Property Sifra_RabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Rab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeOrgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeOrg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rab_SmetkaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRab_Smetka
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mat_BrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMat_Br
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumDo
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_AktRabotGodMesRow
            Get
                Return CType(Me.Rows(index),pl_AktRabotGodMesRow)
            End Get
        End Property
        
        Public Event pl_AktRabotGodMesRowChanging As pl_AktRabotGodMesRowChangeEventHandler
        
        Public Event pl_AktRabotGodMesRowChanged As pl_AktRabotGodMesRowChangeEventHandler
        
        Public Event pl_AktRabotGodMesRowDeleting As pl_AktRabotGodMesRowChangeEventHandler
        
        Public Event pl_AktRabotGodMesRowDeleted As pl_AktRabotGodMesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_AktRabotGodMesRow(ByVal row As pl_AktRabotGodMesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_AktRabotGodMesRow(ByVal Sifra_Rab As Short, ByVal ImeRab As String, ByVal ImeOrg As String, ByVal Rab_Smetka As String, ByVal DatumOd As Date, ByVal Mat_Br As String, ByVal DatumDo As Date) As pl_AktRabotGodMesRow
            Dim rowpl_AktRabotGodMesRow As pl_AktRabotGodMesRow = CType(Me.NewRow,pl_AktRabotGodMesRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Rab, ImeRab, ImeOrg, Rab_Smetka, DatumOd, Mat_Br, DatumDo}
            rowpl_AktRabotGodMesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_AktRabotGodMesRow)
            Return rowpl_AktRabotGodMesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_AktRabotGodMesDataTable = CType(MyBase.Clone,pl_AktRabotGodMesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_AktRabotGodMesDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Rab = MyBase.Columns("Sifra_Rab")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnRab_Smetka = MyBase.Columns("Rab_Smetka")
            Me.columnDatumOd = MyBase.Columns("DatumOd")
            Me.columnMat_Br = MyBase.Columns("Mat_Br")
            Me.columnDatumDo = MyBase.Columns("DatumDo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Rab = New Global.System.Data.DataColumn("Sifra_Rab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Rab)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnRab_Smetka = New Global.System.Data.DataColumn("Rab_Smetka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRab_Smetka)
            Me.columnDatumOd = New Global.System.Data.DataColumn("DatumOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumOd)
            Me.columnMat_Br = New Global.System.Data.DataColumn("Mat_Br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_Br)
            Me.columnDatumDo = New Global.System.Data.DataColumn("DatumDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumDo)
            Me.columnDatumOd.Caption = "Iznos_Bruto"
            Me.columnDatumDo.Caption = "Izn_PD"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_AktRabotGodMesRow() As pl_AktRabotGodMesRow
            Return CType(Me.NewRow,pl_AktRabotGodMesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_AktRabotGodMesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_AktRabotGodMesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_AktRabotGodMesRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_AktRabotGodMesRowChanged(Me, New pl_AktRabotGodMesRowChangeEvent(CType(e.Row,pl_AktRabotGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_AktRabotGodMesRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_AktRabotGodMesRowChanging(Me, New pl_AktRabotGodMesRowChangeEvent(CType(e.Row,pl_AktRabotGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_AktRabotGodMesRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_AktRabotGodMesRowDeleted(Me, New pl_AktRabotGodMesRowChangeEvent(CType(e.Row,pl_AktRabotGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_AktRabotGodMesRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_AktRabotGodMesRowDeleting(Me, New pl_AktRabotGodMesRowChangeEvent(CType(e.Row,pl_AktRabotGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_AktRabotGodMesRow(ByVal row As pl_AktRabotGodMesRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Izvestai = New Izvestai
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "pl_AktRabotGodMesDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_IzvStazDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Rab As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatumOd As Global.System.Data.DataColumn
        
        Private columnDatumDo As Global.System.Data.DataColumn
        
        Private columnSifra_Oe As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_IzvStaz"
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
        Public ReadOnly Property Sifra_RabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Rab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_OeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Oe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeOrgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeOrg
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_IzvStazRow
            Get
                Return CType(Me.Rows(index),pl_IzvStazRow)
            End Get
        End Property
        
        Public Event pl_IzvStazRowChanging As pl_IzvStazRowChangeEventHandler
        
        Public Event pl_IzvStazRowChanged As pl_IzvStazRowChangeEventHandler
        
        Public Event pl_IzvStazRowDeleting As pl_IzvStazRowChangeEventHandler
        
        Public Event pl_IzvStazRowDeleted As pl_IzvStazRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_IzvStazRow(ByVal row As pl_IzvStazRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_IzvStazRow(ByVal Sifra_Rab As Integer, ByVal ImeRab As String, ByVal DatumOd As Date, ByVal DatumDo As Date, ByVal Sifra_Oe As String, ByVal ImeOrg As String) As pl_IzvStazRow
            Dim rowpl_IzvStazRow As pl_IzvStazRow = CType(Me.NewRow,pl_IzvStazRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Rab, ImeRab, DatumOd, DatumDo, Sifra_Oe, ImeOrg}
            rowpl_IzvStazRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_IzvStazRow)
            Return rowpl_IzvStazRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_IzvStazDataTable = CType(MyBase.Clone,pl_IzvStazDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_IzvStazDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Rab = MyBase.Columns("Sifra_Rab")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDatumOd = MyBase.Columns("DatumOd")
            Me.columnDatumDo = MyBase.Columns("DatumDo")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
        End Sub
        
    End Class
    
End Class
