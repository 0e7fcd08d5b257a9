Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_PotvrdaDataTable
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
            attribute2.FixedValue = "pl_PotvrdaDataTable"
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
    Public Class pl_IsplatnaSmetkaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnSto As Global.System.Data.DataColumn
        
        Private columnSifra As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        Private columnProcent As Global.System.Data.DataColumn
        
        Private columnSati As Global.System.Data.DataColumn
        
        Private columnBodovi As Global.System.Data.DataColumn
        
        Private columnDopl As Global.System.Data.DataColumn
        
        Private columnDenari As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDog_brutoplata As Global.System.Data.DataColumn
        
        Private columnIzn_Bruto As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnBr_Prijava As Global.System.Data.DataColumn
        
        Private columnVoMesFondSati As Global.System.Data.DataColumn
        
        Private columnVredBod As Global.System.Data.DataColumn
        
        Private columnDatumIspl As Global.System.Data.DataColumn
        
        Private columnSifra_Oe As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        Private columnRab_smetka As Global.System.Data.DataColumn
        
        Private columnImeBanka As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_IsplatnaSmetka"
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
        Public ReadOnly Property Sifra_FirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Firma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_RabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Rabot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SifraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SatiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSati
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BodoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBodovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DoplColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDopl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DenariColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDenari
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Dog_brutoplataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDog_brutoplata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_BrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Bruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Br_PrijavaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_Prijava
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VoMesFondSatiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVoMesFondSati
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VredBodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVredBod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumIsplColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumIspl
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rab_smetkaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRab_smetka
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeBankaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeBanka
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_IsplatnaSmetkaRow
            Get
                Return CType(Me.Rows(index),pl_IsplatnaSmetkaRow)
            End Get
        End Property
        
        Public Event pl_IsplatnaSmetkaRowChanging As pl_IsplatnaSmetkaRowChangeEventHandler
        
        Public Event pl_IsplatnaSmetkaRowChanged As pl_IsplatnaSmetkaRowChangeEventHandler
        
        Public Event pl_IsplatnaSmetkaRowDeleting As pl_IsplatnaSmetkaRowChangeEventHandler
        
        Public Event pl_IsplatnaSmetkaRowDeleted As pl_IsplatnaSmetkaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_IsplatnaSmetkaRow(ByVal row As pl_IsplatnaSmetkaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_IsplatnaSmetkaRow( _
                    ByVal Sifra_Firma As Short,  _
                    ByVal Sif_Rabot As Integer,  _
                    ByVal GodMes As String,  _
                    ByVal Sto As String,  _
                    ByVal Sifra As String,  _
                    ByVal Opis As String,  _
                    ByVal Procent As String,  _
                    ByVal Sati As Decimal,  _
                    ByVal Bodovi As Decimal,  _
                    ByVal Dopl As Decimal,  _
                    ByVal Denari As Decimal,  _
                    ByVal ImeRab As String,  _
                    ByVal Dog_brutoplata As Decimal,  _
                    ByVal Izn_Bruto As Decimal,  _
                    ByVal Iznos As Decimal,  _
                    ByVal Br_Prijava As String,  _
                    ByVal VoMesFondSati As String,  _
                    ByVal VredBod As Decimal,  _
                    ByVal DatumIspl As String,  _
                    ByVal Sifra_Oe As Short,  _
                    ByVal ImeOrg As String,  _
                    ByVal Rab_smetka As String,  _
                    ByVal ImeBanka As String) As pl_IsplatnaSmetkaRow
            Dim rowpl_IsplatnaSmetkaRow As pl_IsplatnaSmetkaRow = CType(Me.NewRow,pl_IsplatnaSmetkaRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Firma, Sif_Rabot, GodMes, Sto, Sifra, Opis, Procent, Sati, Bodovi, Dopl, Denari, ImeRab, Dog_brutoplata, Izn_Bruto, Iznos, Br_Prijava, VoMesFondSati, VredBod, DatumIspl, Sifra_Oe, ImeOrg, Rab_smetka, ImeBanka}
            rowpl_IsplatnaSmetkaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_IsplatnaSmetkaRow)
            Return rowpl_IsplatnaSmetkaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_IsplatnaSmetkaDataTable = CType(MyBase.Clone,pl_IsplatnaSmetkaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_IsplatnaSmetkaDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnSto = MyBase.Columns("Sto")
            Me.columnSifra = MyBase.Columns("Sifra")
            Me.columnOpis = MyBase.Columns("Opis")
            Me.columnProcent = MyBase.Columns("Procent")
            Me.columnSati = MyBase.Columns("Sati")
            Me.columnBodovi = MyBase.Columns("Bodovi")
            Me.columnDopl = MyBase.Columns("Dopl")
            Me.columnDenari = MyBase.Columns("Denari")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDog_brutoplata = MyBase.Columns("Dog_brutoplata")
            Me.columnIzn_Bruto = MyBase.Columns("Izn_Bruto")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnBr_Prijava = MyBase.Columns("Br_Prijava")
            Me.columnVoMesFondSati = MyBase.Columns("VoMesFondSati")
            Me.columnVredBod = MyBase.Columns("VredBod")
            Me.columnDatumIspl = MyBase.Columns("DatumIspl")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnRab_smetka = MyBase.Columns("Rab_smetka")
            Me.columnImeBanka = MyBase.Columns("ImeBanka")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnSto = New Global.System.Data.DataColumn("Sto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSto)
            Me.columnSifra = New Global.System.Data.DataColumn("Sifra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra)
            Me.columnOpis = New Global.System.Data.DataColumn("Opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpis)
            Me.columnProcent = New Global.System.Data.DataColumn("Procent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcent)
            Me.columnSati = New Global.System.Data.DataColumn("Sati", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSati)
            Me.columnBodovi = New Global.System.Data.DataColumn("Bodovi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBodovi)
            Me.columnDopl = New Global.System.Data.DataColumn("Dopl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDopl)
            Me.columnDenari = New Global.System.Data.DataColumn("Denari", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDenari)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDog_brutoplata = New Global.System.Data.DataColumn("Dog_brutoplata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDog_brutoplata)
            Me.columnIzn_Bruto = New Global.System.Data.DataColumn("Izn_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Bruto)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnBr_Prijava = New Global.System.Data.DataColumn("Br_Prijava", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_Prijava)
            Me.columnVoMesFondSati = New Global.System.Data.DataColumn("VoMesFondSati", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVoMesFondSati)
            Me.columnVredBod = New Global.System.Data.DataColumn("VredBod", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVredBod)
            Me.columnDatumIspl = New Global.System.Data.DataColumn("DatumIspl", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumIspl)
            Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Oe)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnRab_smetka = New Global.System.Data.DataColumn("Rab_smetka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRab_smetka)
            Me.columnImeBanka = New Global.System.Data.DataColumn("ImeBanka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeBanka)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_IsplatnaSmetkaRow() As pl_IsplatnaSmetkaRow
            Return CType(Me.NewRow,pl_IsplatnaSmetkaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_IsplatnaSmetkaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_IsplatnaSmetkaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_IsplatnaSmetkaRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaRowChanged(Me, New pl_IsplatnaSmetkaRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_IsplatnaSmetkaRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaRowChanging(Me, New pl_IsplatnaSmetkaRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_IsplatnaSmetkaRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaRowDeleted(Me, New pl_IsplatnaSmetkaRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_IsplatnaSmetkaRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_IsplatnaSmetkaRowDeleting(Me, New pl_IsplatnaSmetkaRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_IsplatnaSmetkaRow(ByVal row As pl_IsplatnaSmetkaRow)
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
            attribute2.FixedValue = "pl_IsplatnaSmetkaDataTable"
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
    Partial Public Class pl_RekapZadrskiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra As Global.System.Data.DataColumn
        
        Private columnIme As Global.System.Data.DataColumn
        
        Private columnPrezime As Global.System.Data.DataColumn
        
        Private columnImeKup As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnIme_zadr As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_RekapZadrski"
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
        Public ReadOnly Property SifraColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezime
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
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        Public Event pl_RekapZadrskiRowChanging As pl_RekapZadrskiRowChangeEventHandler
        
        Public Event pl_RekapZadrskiRowChanged As pl_RekapZadrskiRowChangeEventHandler
        
        Public Event pl_RekapZadrskiRowDeleting As pl_RekapZadrskiRowChangeEventHandler
        
        Public Event pl_RekapZadrskiRowDeleted As pl_RekapZadrskiRowChangeEventHandler
        
    End Class
    
End Class
