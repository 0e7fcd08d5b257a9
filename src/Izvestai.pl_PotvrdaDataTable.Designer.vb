Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_SmetkaBankaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_SmetkaBankaRow(ByVal row As pl_SmetkaBankaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_SmetkaBankaRow( _
                    ByVal Sifra_Rab As Integer,  _
                    ByVal ImeRab As String,  _
                    ByVal Mat_Br As String,  _
                    ByVal Rab_Smetka As String,  _
                    ByVal Iznos As Decimal,  _
                    ByVal Sifra_Firma As String,  _
                    ByVal GodMes As String,  _
                    ByVal ImeBanka As String,  _
                    ByVal Iznos2 As Decimal,  _
                    ByVal Sifra_oe As String,  _
                    ByVal ImeOrg As String,  _
                    ByVal Sif_RabMesto As String,  _
                    ByVal Ime_RabMesto As String) As pl_SmetkaBankaRow
            Dim rowpl_SmetkaBankaRow As pl_SmetkaBankaRow = CType(Me.NewRow,pl_SmetkaBankaRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Rab, ImeRab, Mat_Br, Rab_Smetka, Iznos, Sifra_Firma, GodMes, ImeBanka, Iznos2, Sifra_oe, ImeOrg, Sif_RabMesto, Ime_RabMesto}
            rowpl_SmetkaBankaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_SmetkaBankaRow)
            Return rowpl_SmetkaBankaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_SmetkaBankaDataTable = CType(MyBase.Clone,pl_SmetkaBankaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_SmetkaBankaDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Rab = MyBase.Columns("Sifra_Rab")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnMat_Br = MyBase.Columns("Mat_Br")
            Me.columnRab_Smetka = MyBase.Columns("Rab_Smetka")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnImeBanka = MyBase.Columns("ImeBanka")
            Me.columnIznos2 = MyBase.Columns("Iznos2")
            Me.columnSifra_oe = MyBase.Columns("Sifra_oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnSif_RabMesto = MyBase.Columns("Sif_RabMesto")
            Me.columnIme_RabMesto = MyBase.Columns("Ime_RabMesto")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Rab = New Global.System.Data.DataColumn("Sifra_Rab", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Rab)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnMat_Br = New Global.System.Data.DataColumn("Mat_Br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_Br)
            Me.columnRab_Smetka = New Global.System.Data.DataColumn("Rab_Smetka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRab_Smetka)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnImeBanka = New Global.System.Data.DataColumn("ImeBanka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeBanka)
            Me.columnIznos2 = New Global.System.Data.DataColumn("Iznos2", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos2)
            Me.columnSifra_oe = New Global.System.Data.DataColumn("Sifra_oe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_oe)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnSif_RabMesto = New Global.System.Data.DataColumn("Sif_RabMesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_RabMesto)
            Me.columnIme_RabMesto = New Global.System.Data.DataColumn("Ime_RabMesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_RabMesto)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_SmetkaBankaRow() As pl_SmetkaBankaRow
            Return CType(Me.NewRow,pl_SmetkaBankaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_SmetkaBankaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_SmetkaBankaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent pl_SmetkaBankaRowChanged(Me, New pl_SmetkaBankaRowChangeEvent(CType(e.Row,pl_SmetkaBankaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent pl_SmetkaBankaRowChanging(Me, New pl_SmetkaBankaRowChangeEvent(CType(e.Row,pl_SmetkaBankaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent pl_SmetkaBankaRowDeleted(Me, New pl_SmetkaBankaRowChangeEvent(CType(e.Row,pl_SmetkaBankaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent pl_SmetkaBankaRowDeleting(Me, New pl_SmetkaBankaRowChangeEvent(CType(e.Row,pl_SmetkaBankaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_SmetkaBankaRow(ByVal row As pl_SmetkaBankaRow)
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
            attribute2.FixedValue = "pl_SmetkaBankaDataTable"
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
    Partial Public Class pl_PotvrdaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnGodMesOd As Global.System.Data.DataColumn
        
        Private columnGodMesDo As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnIme_RabMesto As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnProsPlata As Global.System.Data.DataColumn
        
        Private columnPocnal As Global.System.Data.DataColumn
        
        Private columnPoslednaPrijavaDo As Global.System.Data.DataColumn
        
        Private columnPoslednaPrijava As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_Potvrda"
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
        Public ReadOnly Property Sifra_FirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Firma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMesOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMesDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_RabMestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_RabMesto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeFirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeFirma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProsPlataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProsPlata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PocnalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPocnal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PoslednaPrijavaDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPoslednaPrijavaDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PoslednaPrijavaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPoslednaPrijava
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_PotvrdaRow
            Get
                Return CType(Me.Rows(index),pl_PotvrdaRow)
            End Get
        End Property
        
        Public Event pl_PotvrdaRowChanging As pl_PotvrdaRowChangeEventHandler
        
        Public Event pl_PotvrdaRowChanged As pl_PotvrdaRowChangeEventHandler
        
        Public Event pl_PotvrdaRowDeleting As pl_PotvrdaRowChangeEventHandler
        
        Public Event pl_PotvrdaRowDeleted As pl_PotvrdaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_PotvrdaRow(ByVal row As pl_PotvrdaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_PotvrdaRow( _
                    ByVal Sif_Rabot As Integer,  _
                    ByVal Sifra_Firma As Integer,  _
                    ByVal GodMesOd As String,  _
                    ByVal GodMesDo As String,  _
                    ByVal ImeRab As String,  _
                    ByVal Ime_RabMesto As String,  _
                    ByVal ImeFirma As String,  _
                    ByVal Iznos As Decimal,  _
                    ByVal ProsPlata As String,  _
                    ByVal Pocnal As Date,  _
                    ByVal PoslednaPrijavaDo As Date,  _
                    ByVal PoslednaPrijava As Date) As pl_PotvrdaRow
            Dim rowpl_PotvrdaRow As pl_PotvrdaRow = CType(Me.NewRow,pl_PotvrdaRow)
            Dim columnValuesArray() As Object = New Object() {Sif_Rabot, Sifra_Firma, GodMesOd, GodMesDo, ImeRab, Ime_RabMesto, ImeFirma, Iznos, ProsPlata, Pocnal, PoslednaPrijavaDo, PoslednaPrijava}
            rowpl_PotvrdaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_PotvrdaRow)
            Return rowpl_PotvrdaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_PotvrdaDataTable = CType(MyBase.Clone,pl_PotvrdaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_PotvrdaDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnGodMesOd = MyBase.Columns("GodMesOd")
            Me.columnGodMesDo = MyBase.Columns("GodMesDo")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnIme_RabMesto = MyBase.Columns("Ime_RabMesto")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnProsPlata = MyBase.Columns("ProsPlata")
            Me.columnPocnal = MyBase.Columns("Pocnal")
            Me.columnPoslednaPrijavaDo = MyBase.Columns("PoslednaPrijavaDo")
            Me.columnPoslednaPrijava = MyBase.Columns("PoslednaPrijava")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnGodMesOd = New Global.System.Data.DataColumn("GodMesOd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMesOd)
            Me.columnGodMesDo = New Global.System.Data.DataColumn("GodMesDo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMesDo)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnIme_RabMesto = New Global.System.Data.DataColumn("Ime_RabMesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_RabMesto)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnProsPlata = New Global.System.Data.DataColumn("ProsPlata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProsPlata)
            Me.columnPocnal = New Global.System.Data.DataColumn("Pocnal", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPocnal)
            Me.columnPoslednaPrijavaDo = New Global.System.Data.DataColumn("PoslednaPrijavaDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoslednaPrijavaDo)
            Me.columnPoslednaPrijava = New Global.System.Data.DataColumn("PoslednaPrijava", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPoslednaPrijava)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_PotvrdaRow() As pl_PotvrdaRow
            Return CType(Me.NewRow,pl_PotvrdaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_PotvrdaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_PotvrdaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent pl_PotvrdaRowChanged(Me, New pl_PotvrdaRowChangeEvent(CType(e.Row,pl_PotvrdaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent pl_PotvrdaRowChanging(Me, New pl_PotvrdaRowChangeEvent(CType(e.Row,pl_PotvrdaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent pl_PotvrdaRowDeleted(Me, New pl_PotvrdaRowChangeEvent(CType(e.Row,pl_PotvrdaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent pl_PotvrdaRowDeleting(Me, New pl_PotvrdaRowChangeEvent(CType(e.Row,pl_PotvrdaRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_PotvrdaRow(ByVal row As pl_PotvrdaRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
