Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IsplatnaSmetkaNetoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_IsplatnaSmetkaNetoRow( _
                    ByVal Sifra_Firma As Short,  _
                    ByVal Sif_Rabot As String,  _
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
                    ByVal ImeBanka As String,  _
                    ByVal RabMesto As String,  _
                    ByVal VkStaz As Decimal,  _
                    ByVal Koef_Sloz As Decimal) As pl_IsplatnaSmetkaNetoRow
            Dim rowpl_IsplatnaSmetkaNetoRow As pl_IsplatnaSmetkaNetoRow = CType(Me.NewRow,pl_IsplatnaSmetkaNetoRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Firma, Sif_Rabot, GodMes, Sto, Sifra, Opis, Procent, Sati, Bodovi, Dopl, Denari, ImeRab, Dog_brutoplata, Izn_Bruto, Iznos, Br_Prijava, VoMesFondSati, VredBod, DatumIspl, Sifra_Oe, ImeOrg, Rab_smetka, ImeBanka, RabMesto, VkStaz, Koef_Sloz}
            rowpl_IsplatnaSmetkaNetoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_IsplatnaSmetkaNetoRow)
            Return rowpl_IsplatnaSmetkaNetoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_IsplatnaSmetkaNetoDataTable = CType(MyBase.Clone,pl_IsplatnaSmetkaNetoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_IsplatnaSmetkaNetoDataTable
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
            Me.columnRabMesto = MyBase.Columns("RabMesto")
            Me.columnVkStaz = MyBase.Columns("VkStaz")
            Me.columnKoef_Sloz = MyBase.Columns("Koef_Sloz")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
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
            Me.columnRabMesto = New Global.System.Data.DataColumn("RabMesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabMesto)
            Me.columnVkStaz = New Global.System.Data.DataColumn("VkStaz", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVkStaz)
            Me.columnKoef_Sloz = New Global.System.Data.DataColumn("Koef_Sloz", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKoef_Sloz)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_IsplatnaSmetkaNetoRow() As pl_IsplatnaSmetkaNetoRow
            Return CType(Me.NewRow,pl_IsplatnaSmetkaNetoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_IsplatnaSmetkaNetoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_IsplatnaSmetkaNetoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent pl_IsplatnaSmetkaNetoRowChanged(Me, New pl_IsplatnaSmetkaNetoRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaNetoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent pl_IsplatnaSmetkaNetoRowChanging(Me, New pl_IsplatnaSmetkaNetoRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaNetoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent pl_IsplatnaSmetkaNetoRowDeleted(Me, New pl_IsplatnaSmetkaNetoRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaNetoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent pl_IsplatnaSmetkaNetoRowDeleting(Me, New pl_IsplatnaSmetkaNetoRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaNetoRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_IsplatnaSmetkaNetoRow(ByVal row As pl_IsplatnaSmetkaNetoRow)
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
            attribute2.FixedValue = "pl_IsplatnaSmetkaNetoDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class pl_PregZdravpreglIdniDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnIme_RabMesto As Global.System.Data.DataColumn
        
        Private columnMes_SistPregl As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnSledenDatum As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        Private columnStatus As Global.System.Data.DataColumn
        
        Private columnSifra_OE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_PregZdravpreglIdni"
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
        Public ReadOnly Property Ime_RabMestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_RabMesto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mes_SistPreglColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMes_SistPregl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeFirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeFirma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SledenDatumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSledenDatum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeOrgColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeOrg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_OEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_OE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_PregZdravpreglIdniRow
            Get
                Return CType(Me.Rows(index),pl_PregZdravpreglIdniRow)
            End Get
        End Property
        
        Public Event pl_PregZdravpreglIdniRowChanging As pl_PregZdravpreglIdniRowChangeEventHandler
        
        Public Event pl_PregZdravpreglIdniRowChanged As pl_PregZdravpreglIdniRowChangeEventHandler
        
        Public Event pl_PregZdravpreglIdniRowDeleting As pl_PregZdravpreglIdniRowChangeEventHandler
        
        Public Event pl_PregZdravpreglIdniRowDeleted As pl_PregZdravpreglIdniRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_PregZdravpreglIdniRow(ByVal row As pl_PregZdravpreglIdniRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_PregZdravpreglIdniRow( _
                    ByVal Sif_rabot As Short,  _
                    ByVal ImeRab As String,  _
                    ByVal Datum As Date,  _
                    ByVal Ime_RabMesto As String,  _
                    ByVal Mes_SistPregl As Short,  _
                    ByVal ImeFirma As String,  _
                    ByVal SledenDatum As Date,  _
                    ByVal ImeOrg As String,  _
                    ByVal Status As String,  _
                    ByVal Sifra_OE As Short) As pl_PregZdravpreglIdniRow
            Dim rowpl_PregZdravpreglIdniRow As pl_PregZdravpreglIdniRow = CType(Me.NewRow,pl_PregZdravpreglIdniRow)
            Dim columnValuesArray() As Object = New Object() {Sif_rabot, ImeRab, Datum, Ime_RabMesto, Mes_SistPregl, ImeFirma, SledenDatum, ImeOrg, Status, Sifra_OE}
            rowpl_PregZdravpreglIdniRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_PregZdravpreglIdniRow)
            Return rowpl_PregZdravpreglIdniRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_PregZdravpreglIdniDataTable = CType(MyBase.Clone,pl_PregZdravpreglIdniDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_PregZdravpreglIdniDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_rabot = MyBase.Columns("Sif_rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnIme_RabMesto = MyBase.Columns("Ime_RabMesto")
            Me.columnMes_SistPregl = MyBase.Columns("Mes_SistPregl")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnSledenDatum = MyBase.Columns("SledenDatum")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnSifra_OE = MyBase.Columns("Sifra_OE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_rabot = New Global.System.Data.DataColumn("Sif_rabot", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnIme_RabMesto = New Global.System.Data.DataColumn("Ime_RabMesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_RabMesto)
            Me.columnMes_SistPregl = New Global.System.Data.DataColumn("Mes_SistPregl", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMes_SistPregl)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnSledenDatum = New Global.System.Data.DataColumn("SledenDatum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSledenDatum)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnStatus = New Global.System.Data.DataColumn("Status", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStatus)
            Me.columnSifra_OE = New Global.System.Data.DataColumn("Sifra_OE", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_OE)
            Me.columnIme_RabMesto.Caption = "Tip_Pregl"
            Me.columnMes_SistPregl.Caption = "Rezultat_Tip"
            Me.columnSledenDatum.Caption = "Rezultat_Opis"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_PregZdravpreglIdniRow() As pl_PregZdravpreglIdniRow
            Return CType(Me.NewRow,pl_PregZdravpreglIdniRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_PregZdravpreglIdniRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_PregZdravpreglIdniRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent pl_PregZdravpreglIdniRowChanged(Me, New pl_PregZdravpreglIdniRowChangeEvent(CType(e.Row,pl_PregZdravpreglIdniRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent pl_PregZdravpreglIdniRowChanging(Me, New pl_PregZdravpreglIdniRowChangeEvent(CType(e.Row,pl_PregZdravpreglIdniRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent pl_PregZdravpreglIdniRowDeleted(Me, New pl_PregZdravpreglIdniRowChangeEvent(CType(e.Row,pl_PregZdravpreglIdniRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent pl_PregZdravpreglIdniRowDeleting(Me, New pl_PregZdravpreglIdniRowChangeEvent(CType(e.Row,pl_PregZdravpreglIdniRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_PregZdravpreglIdniRow(ByVal row As pl_PregZdravpreglIdniRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
