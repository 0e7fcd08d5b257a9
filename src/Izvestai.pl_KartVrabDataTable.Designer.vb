Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_SpisokOdredeniZarabDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_SpisokOdredeniZarabRow( _
                    ByVal Sifra_Rab As Short,  _
                    ByVal ImeRab As String,  _
                    ByVal Ime_Zarab As String,  _
                    ByVal ImeFirma As String,  _
                    ByVal GodMes As String,  _
                    ByVal Sati As Short,  _
                    ByVal Iznos As Decimal,  _
                    ByVal Izn_Bruto As Decimal,  _
                    ByVal Sifra_OE As Short,  _
                    ByVal Sif_Zarab As String) As pl_SpisokOdredeniZarabRow
            Dim rowpl_SpisokOdredeniZarabRow As pl_SpisokOdredeniZarabRow = CType(Me.NewRow,pl_SpisokOdredeniZarabRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Rab, ImeRab, Ime_Zarab, ImeFirma, GodMes, Sati, Iznos, Izn_Bruto, Sifra_OE, Sif_Zarab}
            rowpl_SpisokOdredeniZarabRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_SpisokOdredeniZarabRow)
            Return rowpl_SpisokOdredeniZarabRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_SpisokOdredeniZarabDataTable = CType(MyBase.Clone,pl_SpisokOdredeniZarabDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_SpisokOdredeniZarabDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Rab = MyBase.Columns("Sifra_Rab")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnIme_Zarab = MyBase.Columns("Ime_Zarab")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnSati = MyBase.Columns("Sati")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnIzn_Bruto = MyBase.Columns("Izn_Bruto")
            Me.columnSifra_OE = MyBase.Columns("Sifra_OE")
            Me.columnSif_Zarab = MyBase.Columns("Sif_Zarab")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Rab = New Global.System.Data.DataColumn("Sifra_Rab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Rab)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnIme_Zarab = New Global.System.Data.DataColumn("Ime_Zarab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Zarab)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnSati = New Global.System.Data.DataColumn("Sati", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSati)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnIzn_Bruto = New Global.System.Data.DataColumn("Izn_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Bruto)
            Me.columnSifra_OE = New Global.System.Data.DataColumn("Sifra_OE", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_OE)
            Me.columnSif_Zarab = New Global.System.Data.DataColumn("Sif_Zarab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Zarab)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_SpisokOdredeniZarabRow() As pl_SpisokOdredeniZarabRow
            Return CType(Me.NewRow,pl_SpisokOdredeniZarabRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_SpisokOdredeniZarabRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_SpisokOdredeniZarabRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_SpisokOdredeniZarabRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_SpisokOdredeniZarabRowChanged(Me, New pl_SpisokOdredeniZarabRowChangeEvent(CType(e.Row,pl_SpisokOdredeniZarabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_SpisokOdredeniZarabRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_SpisokOdredeniZarabRowChanging(Me, New pl_SpisokOdredeniZarabRowChangeEvent(CType(e.Row,pl_SpisokOdredeniZarabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_SpisokOdredeniZarabRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_SpisokOdredeniZarabRowDeleted(Me, New pl_SpisokOdredeniZarabRowChangeEvent(CType(e.Row,pl_SpisokOdredeniZarabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_SpisokOdredeniZarabRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_SpisokOdredeniZarabRowDeleting(Me, New pl_SpisokOdredeniZarabRowChangeEvent(CType(e.Row,pl_SpisokOdredeniZarabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_SpisokOdredeniZarabRow(ByVal row As pl_SpisokOdredeniZarabRow)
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
            attribute2.FixedValue = "pl_SpisokOdredeniZarabDataTable"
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
    Partial Public Class pl_KartVrabDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnGodina As Global.System.Data.DataColumn
        
        Private columnSif_Zarab As Global.System.Data.DataColumn
        
        Private columnIme_Zarab As Global.System.Data.DataColumn
        
        Private columnSifra_Oe As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        Private columnSati As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnProcent As Global.System.Data.DataColumn
        
        Private columnKolonaVoKartica As Global.System.Data.DataColumn
        
        Private columnImeKolonaKV As Global.System.Data.DataColumn
        
        Private columnIzn_Bruto As Global.System.Data.DataColumn
        
        Private columnMesec As Global.System.Data.DataColumn
        
        Private columnMat_Br As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_KartVrab"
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
        Public ReadOnly Property ImeFirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeFirma
            End Get
        End Property
        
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
        Public ReadOnly Property GodinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodina
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_ZarabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Zarab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_ZarabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Zarab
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
        Public ReadOnly Property SatiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSati
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIznos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KolonaVoKarticaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolonaVoKartica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeKolonaKVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeKolonaKV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_BrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Bruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MesecColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMesec
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mat_BrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMat_Br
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_KartVrabRow
            Get
                Return CType(Me.Rows(index),pl_KartVrabRow)
            End Get
        End Property
        
        Public Event pl_KartVrabRowChanging As pl_KartVrabRowChangeEventHandler
        
        Public Event pl_KartVrabRowChanged As pl_KartVrabRowChangeEventHandler
        
        Public Event pl_KartVrabRowDeleting As pl_KartVrabRowChangeEventHandler
        
        Public Event pl_KartVrabRowDeleted As pl_KartVrabRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_KartVrabRow(ByVal row As pl_KartVrabRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_KartVrabRow( _
                    ByVal Sifra_Firma As String,  _
                    ByVal ImeFirma As String,  _
                    ByVal Sif_Rabot As String,  _
                    ByVal ImeRab As String,  _
                    ByVal Godina As String,  _
                    ByVal Sif_Zarab As String,  _
                    ByVal Ime_Zarab As String,  _
                    ByVal Sifra_Oe As String,  _
                    ByVal ImeOrg As String,  _
                    ByVal Sati As Integer,  _
                    ByVal Iznos As Decimal,  _
                    ByVal Procent As Decimal,  _
                    ByVal KolonaVoKartica As Integer,  _
                    ByVal ImeKolonaKV As String,  _
                    ByVal Izn_Bruto As Decimal,  _
                    ByVal Mesec As String,  _
                    ByVal Mat_Br As String) As pl_KartVrabRow
            Dim rowpl_KartVrabRow As pl_KartVrabRow = CType(Me.NewRow,pl_KartVrabRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Firma, ImeFirma, Sif_Rabot, ImeRab, Godina, Sif_Zarab, Ime_Zarab, Sifra_Oe, ImeOrg, Sati, Iznos, Procent, KolonaVoKartica, ImeKolonaKV, Izn_Bruto, Mesec, Mat_Br}
            rowpl_KartVrabRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_KartVrabRow)
            Return rowpl_KartVrabRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_KartVrabDataTable = CType(MyBase.Clone,pl_KartVrabDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_KartVrabDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnGodina = MyBase.Columns("Godina")
            Me.columnSif_Zarab = MyBase.Columns("Sif_Zarab")
            Me.columnIme_Zarab = MyBase.Columns("Ime_Zarab")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnSati = MyBase.Columns("Sati")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnProcent = MyBase.Columns("Procent")
            Me.columnKolonaVoKartica = MyBase.Columns("KolonaVoKartica")
            Me.columnImeKolonaKV = MyBase.Columns("ImeKolonaKV")
            Me.columnIzn_Bruto = MyBase.Columns("Izn_Bruto")
            Me.columnMesec = MyBase.Columns("Mesec")
            Me.columnMat_Br = MyBase.Columns("Mat_Br")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnGodina = New Global.System.Data.DataColumn("Godina", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodina)
            Me.columnSif_Zarab = New Global.System.Data.DataColumn("Sif_Zarab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Zarab)
            Me.columnIme_Zarab = New Global.System.Data.DataColumn("Ime_Zarab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Zarab)
            Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Oe)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnSati = New Global.System.Data.DataColumn("Sati", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSati)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnProcent = New Global.System.Data.DataColumn("Procent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcent)
            Me.columnKolonaVoKartica = New Global.System.Data.DataColumn("KolonaVoKartica", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolonaVoKartica)
            Me.columnImeKolonaKV = New Global.System.Data.DataColumn("ImeKolonaKV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeKolonaKV)
            Me.columnIzn_Bruto = New Global.System.Data.DataColumn("Izn_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Bruto)
            Me.columnMesec = New Global.System.Data.DataColumn("Mesec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMesec)
            Me.columnMat_Br = New Global.System.Data.DataColumn("Mat_Br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_Br)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_KartVrabRow() As pl_KartVrabRow
            Return CType(Me.NewRow,pl_KartVrabRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_KartVrabRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_KartVrabRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_KartVrabRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_KartVrabRowChanged(Me, New pl_KartVrabRowChangeEvent(CType(e.Row,pl_KartVrabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_KartVrabRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_KartVrabRowChanging(Me, New pl_KartVrabRowChangeEvent(CType(e.Row,pl_KartVrabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_KartVrabRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_KartVrabRowDeleted(Me, New pl_KartVrabRowChangeEvent(CType(e.Row,pl_KartVrabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_KartVrabRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_KartVrabRowDeleting(Me, New pl_KartVrabRowChangeEvent(CType(e.Row,pl_KartVrabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_KartVrabRow(ByVal row As pl_KartVrabRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
