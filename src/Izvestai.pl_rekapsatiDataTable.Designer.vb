Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_SpecTrezorDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_SpecTrezorRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_SpecTrezorRowChanging(Me, New pl_SpecTrezorRowChangeEvent(CType(e.Row,pl_SpecTrezorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_SpecTrezorRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_SpecTrezorRowDeleted(Me, New pl_SpecTrezorRowChangeEvent(CType(e.Row,pl_SpecTrezorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_SpecTrezorRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_SpecTrezorRowDeleting(Me, New pl_SpecTrezorRowChangeEvent(CType(e.Row,pl_SpecTrezorRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_SpecTrezorRow(ByVal row As pl_SpecTrezorRow)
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
            attribute2.FixedValue = "pl_SpecTrezorDataTable"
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
    Partial Public Class pl_rekapsatiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnRedovniCasovi As Global.System.Data.DataColumn
        
        Private columnNokniCasovi As Global.System.Data.DataColumn
        
        Private columnPraznikCasoviDen As Global.System.Data.DataColumn
        
        Private columnPraznikCasoviNok As Global.System.Data.DataColumn
        
        Private columnPrivatno As Global.System.Data.DataColumn
        
        Private columnGodOdmor As Global.System.Data.DataColumn
        
        Private columnPrekuvremeniCasovi As Global.System.Data.DataColumn
        
        Private columnSluzbenPat As Global.System.Data.DataColumn
        
        Private columnBoleduvanje As Global.System.Data.DataColumn
        
        Private columnBoleduvanjeFond As Global.System.Data.DataColumn
        
        Private columnNeopravdano As Global.System.Data.DataColumn
        
        Private columnDrugo As Global.System.Data.DataColumn
        
        Private columnBrRabDen As Global.System.Data.DataColumn
        
        Private columnRedSatiBezKart As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_rekapsati"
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
        Public ReadOnly Property RedovniCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRedovniCasovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NokniCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNokniCasovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PraznikCasoviDenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPraznikCasoviDen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PraznikCasoviNokColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPraznikCasoviNok
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrivatnoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrivatno
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodOdmorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodOdmor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrekuvremeniCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrekuvremeniCasovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SluzbenPatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSluzbenPat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BoleduvanjeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoleduvanje
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BoleduvanjeFondColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoleduvanjeFond
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NeopravdanoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeopravdano
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DrugoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDrugo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BrRabDenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBrRabDen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RedSatiBezKartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRedSatiBezKart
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_rekapsatiRow
            Get
                Return CType(Me.Rows(index),pl_rekapsatiRow)
            End Get
        End Property
        
        Public Event pl_rekapsatiRowChanging As pl_rekapsatiRowChangeEventHandler
        
        Public Event pl_rekapsatiRowChanged As pl_rekapsatiRowChangeEventHandler
        
        Public Event pl_rekapsatiRowDeleting As pl_rekapsatiRowChangeEventHandler
        
        Public Event pl_rekapsatiRowDeleted As pl_rekapsatiRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_rekapsatiRow(ByVal row As pl_rekapsatiRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_rekapsatiRow(ByVal Sif_Rabot As String, ByVal ImeRab As String, ByVal RedovniCasovi As Integer, ByVal NokniCasovi As Integer, ByVal PraznikCasoviDen As Integer, ByVal PraznikCasoviNok As Integer, ByVal Privatno As Integer, ByVal GodOdmor As Integer, ByVal PrekuvremeniCasovi As Integer, ByVal SluzbenPat As Integer, ByVal Boleduvanje As Integer, ByVal BoleduvanjeFond As Integer, ByVal Neopravdano As Integer, ByVal Drugo As Integer, ByVal BrRabDen As Integer, ByVal RedSatiBezKart As Integer) As pl_rekapsatiRow
            Dim rowpl_rekapsatiRow As pl_rekapsatiRow = CType(Me.NewRow,pl_rekapsatiRow)
            Dim columnValuesArray() As Object = New Object() {Sif_Rabot, ImeRab, RedovniCasovi, NokniCasovi, PraznikCasoviDen, PraznikCasoviNok, Privatno, GodOdmor, PrekuvremeniCasovi, SluzbenPat, Boleduvanje, BoleduvanjeFond, Neopravdano, Drugo, BrRabDen, RedSatiBezKart}
            rowpl_rekapsatiRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_rekapsatiRow)
            Return rowpl_rekapsatiRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_rekapsatiDataTable = CType(MyBase.Clone,pl_rekapsatiDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_rekapsatiDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnRedovniCasovi = MyBase.Columns("RedovniCasovi")
            Me.columnNokniCasovi = MyBase.Columns("NokniCasovi")
            Me.columnPraznikCasoviDen = MyBase.Columns("PraznikCasoviDen")
            Me.columnPraznikCasoviNok = MyBase.Columns("PraznikCasoviNok")
            Me.columnPrivatno = MyBase.Columns("Privatno")
            Me.columnGodOdmor = MyBase.Columns("GodOdmor")
            Me.columnPrekuvremeniCasovi = MyBase.Columns("PrekuvremeniCasovi")
            Me.columnSluzbenPat = MyBase.Columns("SluzbenPat")
            Me.columnBoleduvanje = MyBase.Columns("Boleduvanje")
            Me.columnBoleduvanjeFond = MyBase.Columns("BoleduvanjeFond")
            Me.columnNeopravdano = MyBase.Columns("Neopravdano")
            Me.columnDrugo = MyBase.Columns("Drugo")
            Me.columnBrRabDen = MyBase.Columns("BrRabDen")
            Me.columnRedSatiBezKart = MyBase.Columns("RedSatiBezKart")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnRedovniCasovi = New Global.System.Data.DataColumn("RedovniCasovi", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRedovniCasovi)
            Me.columnNokniCasovi = New Global.System.Data.DataColumn("NokniCasovi", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNokniCasovi)
            Me.columnPraznikCasoviDen = New Global.System.Data.DataColumn("PraznikCasoviDen", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPraznikCasoviDen)
            Me.columnPraznikCasoviNok = New Global.System.Data.DataColumn("PraznikCasoviNok", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPraznikCasoviNok)
            Me.columnPrivatno = New Global.System.Data.DataColumn("Privatno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrivatno)
            Me.columnGodOdmor = New Global.System.Data.DataColumn("GodOdmor", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodOdmor)
            Me.columnPrekuvremeniCasovi = New Global.System.Data.DataColumn("PrekuvremeniCasovi", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrekuvremeniCasovi)
            Me.columnSluzbenPat = New Global.System.Data.DataColumn("SluzbenPat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSluzbenPat)
            Me.columnBoleduvanje = New Global.System.Data.DataColumn("Boleduvanje", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoleduvanje)
            Me.columnBoleduvanjeFond = New Global.System.Data.DataColumn("BoleduvanjeFond", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoleduvanjeFond)
            Me.columnNeopravdano = New Global.System.Data.DataColumn("Neopravdano", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNeopravdano)
            Me.columnDrugo = New Global.System.Data.DataColumn("Drugo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDrugo)
            Me.columnBrRabDen = New Global.System.Data.DataColumn("BrRabDen", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBrRabDen)
            Me.columnRedSatiBezKart = New Global.System.Data.DataColumn("RedSatiBezKart", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRedSatiBezKart)
            Me.CaseSensitive = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_rekapsatiRow() As pl_rekapsatiRow
            Return CType(Me.NewRow,pl_rekapsatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_rekapsatiRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_rekapsatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_rekapsatiRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_rekapsatiRowChanged(Me, New pl_rekapsatiRowChangeEvent(CType(e.Row,pl_rekapsatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_rekapsatiRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_rekapsatiRowChanging(Me, New pl_rekapsatiRowChangeEvent(CType(e.Row,pl_rekapsatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_rekapsatiRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_rekapsatiRowDeleted(Me, New pl_rekapsatiRowChangeEvent(CType(e.Row,pl_rekapsatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_rekapsatiRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_rekapsatiRowDeleting(Me, New pl_rekapsatiRowChangeEvent(CType(e.Row,pl_rekapsatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_rekapsatiRow(ByVal row As pl_rekapsatiRow)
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
            attribute2.FixedValue = "pl_rekapsatiDataTable"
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
    Partial Public Class pl_IzrabPoNormaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnSifra_Smena As Global.System.Data.DataColumn
        
        Private columnBroj_RabN As Global.System.Data.DataColumn
        
        Private columnSifra_Art As Global.System.Data.DataColumn
        
        Private columnImeArt As Global.System.Data.DataColumn
        
        Private columnSif_Oper As Global.System.Data.DataColumn
        
        Private columnImeOper As Global.System.Data.DataColumn
        
        Private columnIzrabKolic As Global.System.Data.DataColumn
        
        Private columnVremeZastoj As Global.System.Data.DataColumn
        
        Private columnPricinaZastoj As Global.System.Data.DataColumn
        
        Private columnPresmIznos As Global.System.Data.DataColumn
        
        Private columnSif_OperGR As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_IzrabPoNorma"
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
        Public ReadOnly Property Sif_rabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_rabot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_SmenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Smena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Broj_RabNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj_RabN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_ArtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Art
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeArtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeArt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_OperColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Oper
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeOperColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeOper
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IzrabKolicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzrabKolic
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VremeZastojColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVremeZastoj
            End Get
        End Property
        
    End Class
    
End Class
