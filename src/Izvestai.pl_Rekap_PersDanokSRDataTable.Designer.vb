Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_DanociZaKniziDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_DanociZaKniziRow( _
                    ByVal Sifra_Oe As Decimal,  _
                    ByVal ImeOrg As String,  _
                    ByVal Sif_Rabot As Decimal,  _
                    ByVal ImeRab As String,  _
                    ByVal Neto As Decimal,  _
                    ByVal PD As Decimal,  _
                    ByVal PIO As Decimal,  _
                    ByVal Zdr As Decimal,  _
                    ByVal Vrab As Decimal,  _
                    ByVal Dopol_Zdr As Decimal,  _
                    ByVal Komora_Dr As Decimal,  _
                    ByVal Komora_Rm As Decimal,  _
                    ByVal Vodostop As Decimal,  _
                    ByVal PD_Osl As Decimal,  _
                    ByVal Zdr_Osl As Decimal,  _
                    ByVal GodMes As String,  _
                    ByVal Bruto As Decimal) As pl_DanociZaKniziRow
            Dim rowpl_DanociZaKniziRow As pl_DanociZaKniziRow = CType(Me.NewRow,pl_DanociZaKniziRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Oe, ImeOrg, Sif_Rabot, ImeRab, Neto, PD, PIO, Zdr, Vrab, Dopol_Zdr, Komora_Dr, Komora_Rm, Vodostop, PD_Osl, Zdr_Osl, GodMes, Bruto}
            rowpl_DanociZaKniziRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_DanociZaKniziRow)
            Return rowpl_DanociZaKniziRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_DanociZaKniziDataTable = CType(MyBase.Clone,pl_DanociZaKniziDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_DanociZaKniziDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnNeto = MyBase.Columns("Neto")
            Me.columnPD = MyBase.Columns("PD")
            Me.columnPIO = MyBase.Columns("PIO")
            Me.columnZdr = MyBase.Columns("Zdr")
            Me.columnVrab = MyBase.Columns("Vrab")
            Me.columnDopol_Zdr = MyBase.Columns("Dopol_Zdr")
            Me.columnKomora_Dr = MyBase.Columns("Komora_Dr")
            Me.columnKomora_Rm = MyBase.Columns("Komora_Rm")
            Me.columnVodostop = MyBase.Columns("Vodostop")
            Me.columnPD_Osl = MyBase.Columns("PD_Osl")
            Me.columnZdr_Osl = MyBase.Columns("Zdr_Osl")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnBruto = MyBase.Columns("Bruto")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Oe)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnNeto = New Global.System.Data.DataColumn("Neto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNeto)
            Me.columnPD = New Global.System.Data.DataColumn("PD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPD)
            Me.columnPIO = New Global.System.Data.DataColumn("PIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPIO)
            Me.columnZdr = New Global.System.Data.DataColumn("Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZdr)
            Me.columnVrab = New Global.System.Data.DataColumn("Vrab", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVrab)
            Me.columnDopol_Zdr = New Global.System.Data.DataColumn("Dopol_Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDopol_Zdr)
            Me.columnKomora_Dr = New Global.System.Data.DataColumn("Komora_Dr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKomora_Dr)
            Me.columnKomora_Rm = New Global.System.Data.DataColumn("Komora_Rm", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKomora_Rm)
            Me.columnVodostop = New Global.System.Data.DataColumn("Vodostop", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVodostop)
            Me.columnPD_Osl = New Global.System.Data.DataColumn("PD_Osl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPD_Osl)
            Me.columnZdr_Osl = New Global.System.Data.DataColumn("Zdr_Osl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZdr_Osl)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnBruto = New Global.System.Data.DataColumn("Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBruto)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_DanociZaKniziRow() As pl_DanociZaKniziRow
            Return CType(Me.NewRow,pl_DanociZaKniziRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_DanociZaKniziRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_DanociZaKniziRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_DanociZaKniziRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_DanociZaKniziRowChanged(Me, New pl_DanociZaKniziRowChangeEvent(CType(e.Row,pl_DanociZaKniziRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_DanociZaKniziRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_DanociZaKniziRowChanging(Me, New pl_DanociZaKniziRowChangeEvent(CType(e.Row,pl_DanociZaKniziRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_DanociZaKniziRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_DanociZaKniziRowDeleted(Me, New pl_DanociZaKniziRowChangeEvent(CType(e.Row,pl_DanociZaKniziRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_DanociZaKniziRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_DanociZaKniziRowDeleting(Me, New pl_DanociZaKniziRowChangeEvent(CType(e.Row,pl_DanociZaKniziRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_DanociZaKniziRow(ByVal row As pl_DanociZaKniziRow)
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
            attribute2.FixedValue = "pl_DanociZaKniziDataTable"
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
    Partial Public Class pl_Rekap_PersDanokSRDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_Opst_Zivee As Global.System.Data.DataColumn
        
        Private columnIme_Opstina As Global.System.Data.DataColumn
        
        Private columnNeto_Plata As Global.System.Data.DataColumn
        
        Private columnBr_Vrab As Global.System.Data.DataColumn
        
        Private columnPer_Dan As Global.System.Data.DataColumn
        
        Private columnNeto_Osl As Global.System.Data.DataColumn
        
        Private columnBr_Vrab_Osl As Global.System.Data.DataColumn
        
        Private columnPer_Dan_Osl As Global.System.Data.DataColumn
        
        Private columnVkPersDan As Global.System.Data.DataColumn
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnZdr As Global.System.Data.DataColumn
        
        Private columnSkaPD As Global.System.Data.DataColumn
        
        Private columnSkaZdr As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_Rekap_PersDanokSR"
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
        Public ReadOnly Property Sif_Opst_ZiveeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Opst_Zivee
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_OpstinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Opstina
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Neto_PlataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeto_Plata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Br_VrabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_Vrab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Per_DanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPer_Dan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Neto_OslColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeto_Osl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Br_Vrab_OslColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_Vrab_Osl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Per_Dan_OslColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPer_Dan_Osl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VkPersDanColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVkPersDan
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_FirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Firma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnZdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SkaPDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSkaPD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SkaZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSkaZdr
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_Rekap_PersDanokSRRow
            Get
                Return CType(Me.Rows(index),pl_Rekap_PersDanokSRRow)
            End Get
        End Property
        
        Public Event pl_Rekap_PersDanokSRRowChanging As pl_Rekap_PersDanokSRRowChangeEventHandler
        
        Public Event pl_Rekap_PersDanokSRRowChanged As pl_Rekap_PersDanokSRRowChangeEventHandler
        
        Public Event pl_Rekap_PersDanokSRRowDeleting As pl_Rekap_PersDanokSRRowChangeEventHandler
        
        Public Event pl_Rekap_PersDanokSRRowDeleted As pl_Rekap_PersDanokSRRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_Rekap_PersDanokSRRow(ByVal row As pl_Rekap_PersDanokSRRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_Rekap_PersDanokSRRow( _
                    ByVal Sif_Opst_Zivee As Short,  _
                    ByVal Ime_Opstina As String,  _
                    ByVal Neto_Plata As Decimal,  _
                    ByVal Br_Vrab As Short,  _
                    ByVal Per_Dan As Decimal,  _
                    ByVal Neto_Osl As Decimal,  _
                    ByVal Br_Vrab_Osl As Short,  _
                    ByVal Per_Dan_Osl As Decimal,  _
                    ByVal VkPersDan As Decimal,  _
                    ByVal Sifra_Firma As Short,  _
                    ByVal GodMes As String,  _
                    ByVal Zdr As Decimal,  _
                    ByVal SkaPD As String,  _
                    ByVal SkaZdr As String) As pl_Rekap_PersDanokSRRow
            Dim rowpl_Rekap_PersDanokSRRow As pl_Rekap_PersDanokSRRow = CType(Me.NewRow,pl_Rekap_PersDanokSRRow)
            Dim columnValuesArray() As Object = New Object() {Sif_Opst_Zivee, Ime_Opstina, Neto_Plata, Br_Vrab, Per_Dan, Neto_Osl, Br_Vrab_Osl, Per_Dan_Osl, VkPersDan, Sifra_Firma, GodMes, Zdr, SkaPD, SkaZdr}
            rowpl_Rekap_PersDanokSRRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_Rekap_PersDanokSRRow)
            Return rowpl_Rekap_PersDanokSRRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_Rekap_PersDanokSRDataTable = CType(MyBase.Clone,pl_Rekap_PersDanokSRDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_Rekap_PersDanokSRDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_Opst_Zivee = MyBase.Columns("Sif_Opst_Zivee")
            Me.columnIme_Opstina = MyBase.Columns("Ime_Opstina")
            Me.columnNeto_Plata = MyBase.Columns("Neto_Plata")
            Me.columnBr_Vrab = MyBase.Columns("Br_Vrab")
            Me.columnPer_Dan = MyBase.Columns("Per_Dan")
            Me.columnNeto_Osl = MyBase.Columns("Neto_Osl")
            Me.columnBr_Vrab_Osl = MyBase.Columns("Br_Vrab_Osl")
            Me.columnPer_Dan_Osl = MyBase.Columns("Per_Dan_Osl")
            Me.columnVkPersDan = MyBase.Columns("VkPersDan")
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnZdr = MyBase.Columns("Zdr")
            Me.columnSkaPD = MyBase.Columns("SkaPD")
            Me.columnSkaZdr = MyBase.Columns("SkaZdr")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_Opst_Zivee = New Global.System.Data.DataColumn("Sif_Opst_Zivee", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Opst_Zivee)
            Me.columnIme_Opstina = New Global.System.Data.DataColumn("Ime_Opstina", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Opstina)
            Me.columnNeto_Plata = New Global.System.Data.DataColumn("Neto_Plata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNeto_Plata)
            Me.columnBr_Vrab = New Global.System.Data.DataColumn("Br_Vrab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_Vrab)
            Me.columnPer_Dan = New Global.System.Data.DataColumn("Per_Dan", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPer_Dan)
            Me.columnNeto_Osl = New Global.System.Data.DataColumn("Neto_Osl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNeto_Osl)
            Me.columnBr_Vrab_Osl = New Global.System.Data.DataColumn("Br_Vrab_Osl", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_Vrab_Osl)
            Me.columnPer_Dan_Osl = New Global.System.Data.DataColumn("Per_Dan_Osl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPer_Dan_Osl)
            Me.columnVkPersDan = New Global.System.Data.DataColumn("VkPersDan", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVkPersDan)
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnZdr = New Global.System.Data.DataColumn("Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnZdr)
            Me.columnSkaPD = New Global.System.Data.DataColumn("SkaPD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSkaPD)
            Me.columnSkaZdr = New Global.System.Data.DataColumn("SkaZdr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSkaZdr)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_Rekap_PersDanokSRRow() As pl_Rekap_PersDanokSRRow
            Return CType(Me.NewRow,pl_Rekap_PersDanokSRRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_Rekap_PersDanokSRRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_Rekap_PersDanokSRRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_Rekap_PersDanokSRRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_Rekap_PersDanokSRRowChanged(Me, New pl_Rekap_PersDanokSRRowChangeEvent(CType(e.Row,pl_Rekap_PersDanokSRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_Rekap_PersDanokSRRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_Rekap_PersDanokSRRowChanging(Me, New pl_Rekap_PersDanokSRRowChangeEvent(CType(e.Row,pl_Rekap_PersDanokSRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_Rekap_PersDanokSRRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_Rekap_PersDanokSRRowDeleted(Me, New pl_Rekap_PersDanokSRRowChangeEvent(CType(e.Row,pl_Rekap_PersDanokSRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_Rekap_PersDanokSRRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_Rekap_PersDanokSRRowDeleting(Me, New pl_Rekap_PersDanokSRRowChangeEvent(CType(e.Row,pl_Rekap_PersDanokSRRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_Rekap_PersDanokSRRow(ByVal row As pl_Rekap_PersDanokSRRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
