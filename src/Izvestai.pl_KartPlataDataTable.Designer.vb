Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_KartPlataDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnGodina As Global.System.Data.DataColumn
        
        Private columnMesec As Global.System.Data.DataColumn
        
        Private columnSif_Zarab As Global.System.Data.DataColumn
        
        Private columnIme_Zarab As Global.System.Data.DataColumn
        
        Private columnSifra_Oe As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        Private columnSati As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnBodovi As Global.System.Data.DataColumn
        
        Private columnProcent As Global.System.Data.DataColumn
        
        Private columnValuta As Global.System.Data.DataColumn
        
        Private columnKolonaVoKartica As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MesecColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMesec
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
        Public ReadOnly Property BodoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBodovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ProcentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProcent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValutaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValuta
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KolonaVoKarticaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolonaVoKartica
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_KartPlataRow
            Get
                Return CType(Me.Rows(index),pl_KartPlataRow)
            End Get
        End Property
        
        Public Event pl_KartPlataRowChanging As pl_KartPlataRowChangeEventHandler
        
        Public Event pl_KartPlataRowChanged As pl_KartPlataRowChangeEventHandler
        
        Public Event pl_KartPlataRowDeleting As pl_KartPlataRowChangeEventHandler
        
        Public Event pl_KartPlataRowDeleted As pl_KartPlataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_KartPlataRow(ByVal row As pl_KartPlataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_KartPlataRow(ByVal Sifra_Firma As Long, ByVal ImeFirma As String, ByVal Sif_Rabot As Long, ByVal ImeRab As String, ByVal Godina As Long, ByVal Mesec As Long, ByVal Sif_Zarab As String, ByVal Ime_Zarab As String, ByVal Sifra_Oe As Long, ByVal ImeOrg As String, ByVal Sati As Long, ByVal Iznos As Decimal, ByVal Bodovi As Decimal, ByVal Procent As Decimal, ByVal Valuta As String, ByVal KolonaVoKartica As Long) As pl_KartPlataRow
            Dim rowpl_KartPlataRow As pl_KartPlataRow = CType(Me.NewRow,pl_KartPlataRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Firma, ImeFirma, Sif_Rabot, ImeRab, Godina, Mesec, Sif_Zarab, Ime_Zarab, Sifra_Oe, ImeOrg, Sati, Iznos, Bodovi, Procent, Valuta, KolonaVoKartica}
            rowpl_KartPlataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_KartPlataRow)
            Return rowpl_KartPlataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_KartPlataDataTable = CType(MyBase.Clone,pl_KartPlataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_KartPlataDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnGodina = MyBase.Columns("Godina")
            Me.columnMesec = MyBase.Columns("Mesec")
            Me.columnSif_Zarab = MyBase.Columns("Sif_Zarab")
            Me.columnIme_Zarab = MyBase.Columns("Ime_Zarab")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnSati = MyBase.Columns("Sati")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnBodovi = MyBase.Columns("Bodovi")
            Me.columnProcent = MyBase.Columns("Procent")
            Me.columnValuta = MyBase.Columns("Valuta")
            Me.columnKolonaVoKartica = MyBase.Columns("KolonaVoKartica")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnGodina = New Global.System.Data.DataColumn("Godina", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodina)
            Me.columnMesec = New Global.System.Data.DataColumn("Mesec", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMesec)
            Me.columnSif_Zarab = New Global.System.Data.DataColumn("Sif_Zarab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Zarab)
            Me.columnIme_Zarab = New Global.System.Data.DataColumn("Ime_Zarab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Zarab)
            Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Oe)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnSati = New Global.System.Data.DataColumn("Sati", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSati)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnBodovi = New Global.System.Data.DataColumn("Bodovi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBodovi)
            Me.columnProcent = New Global.System.Data.DataColumn("Procent", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProcent)
            Me.columnValuta = New Global.System.Data.DataColumn("Valuta", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValuta)
            Me.columnKolonaVoKartica = New Global.System.Data.DataColumn("KolonaVoKartica", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolonaVoKartica)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_KartPlataRow() As pl_KartPlataRow
            Return CType(Me.NewRow,pl_KartPlataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_KartPlataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_KartPlataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_KartPlataRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_KartPlataRowChanged(Me, New pl_KartPlataRowChangeEvent(CType(e.Row,pl_KartPlataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_KartPlataRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_KartPlataRowChanging(Me, New pl_KartPlataRowChangeEvent(CType(e.Row,pl_KartPlataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_KartPlataRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_KartPlataRowDeleted(Me, New pl_KartPlataRowChangeEvent(CType(e.Row,pl_KartPlataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_KartPlataRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_KartPlataRowDeleting(Me, New pl_KartPlataRowChangeEvent(CType(e.Row,pl_KartPlataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_KartPlataRow(ByVal row As pl_KartPlataRow)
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
            attribute2.FixedValue = "pl_KartPlataDataTable"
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
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class pl_Rekapitular_DanPridDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnSif_Opst As Global.System.Data.DataColumn
        
        Private columnSifra As Global.System.Data.DataColumn
        
        Private columnOpis As Global.System.Data.DataColumn
        
        Private columnStapka As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_Rekapitular_DanPrid"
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
        Public ReadOnly Property Sif_OpstColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Opst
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
        Public ReadOnly Property StapkaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStapka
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_Rekapitular_DanPridRow
            Get
                Return CType(Me.Rows(index),pl_Rekapitular_DanPridRow)
            End Get
        End Property
        
        Public Event pl_Rekapitular_DanPridRowChanging As pl_Rekapitular_DanPridRowChangeEventHandler
        
        Public Event pl_Rekapitular_DanPridRowChanged As pl_Rekapitular_DanPridRowChangeEventHandler
        
        Public Event pl_Rekapitular_DanPridRowDeleting As pl_Rekapitular_DanPridRowChangeEventHandler
        
        Public Event pl_Rekapitular_DanPridRowDeleted As pl_Rekapitular_DanPridRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_Rekapitular_DanPridRow(ByVal row As pl_Rekapitular_DanPridRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_Rekapitular_DanPridRow(ByVal Sifra_Firma As Long, ByVal Sif_Opst As Long, ByVal Sifra As String, ByVal Opis As String, ByVal Stapka As Decimal, ByVal Iznos As Decimal, ByVal GodMes As String) As pl_Rekapitular_DanPridRow
            Dim rowpl_Rekapitular_DanPridRow As pl_Rekapitular_DanPridRow = CType(Me.NewRow,pl_Rekapitular_DanPridRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Firma, Sif_Opst, Sifra, Opis, Stapka, Iznos, GodMes}
            rowpl_Rekapitular_DanPridRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_Rekapitular_DanPridRow)
            Return rowpl_Rekapitular_DanPridRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_Rekapitular_DanPridDataTable = CType(MyBase.Clone,pl_Rekapitular_DanPridDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_Rekapitular_DanPridDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnSif_Opst = MyBase.Columns("Sif_Opst")
            Me.columnSifra = MyBase.Columns("Sifra")
            Me.columnOpis = MyBase.Columns("Opis")
            Me.columnStapka = MyBase.Columns("Stapka")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnGodMes = MyBase.Columns("GodMes")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnSif_Opst = New Global.System.Data.DataColumn("Sif_Opst", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Opst)
            Me.columnSifra = New Global.System.Data.DataColumn("Sifra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra)
            Me.columnOpis = New Global.System.Data.DataColumn("Opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpis)
            Me.columnStapka = New Global.System.Data.DataColumn("Stapka", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStapka)
            Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_Rekapitular_DanPridRow() As pl_Rekapitular_DanPridRow
            Return CType(Me.NewRow,pl_Rekapitular_DanPridRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_Rekapitular_DanPridRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_Rekapitular_DanPridRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_Rekapitular_DanPridRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_Rekapitular_DanPridRowChanged(Me, New pl_Rekapitular_DanPridRowChangeEvent(CType(e.Row,pl_Rekapitular_DanPridRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_Rekapitular_DanPridRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_Rekapitular_DanPridRowChanging(Me, New pl_Rekapitular_DanPridRowChangeEvent(CType(e.Row,pl_Rekapitular_DanPridRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_Rekapitular_DanPridRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_Rekapitular_DanPridRowDeleted(Me, New pl_Rekapitular_DanPridRowChangeEvent(CType(e.Row,pl_Rekapitular_DanPridRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_Rekapitular_DanPridRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_Rekapitular_DanPridRowDeleting(Me, New pl_Rekapitular_DanPridRowChangeEvent(CType(e.Row,pl_Rekapitular_DanPridRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_Rekapitular_DanPridRow(ByVal row As pl_Rekapitular_DanPridRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
