Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class pl_PregZdravpreglDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnTip_Pregl As Global.System.Data.DataColumn
        
        Private columnRezultat_Tip As Global.System.Data.DataColumn
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnRezultat_Opis As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_PregZdravpregl"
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
        Public ReadOnly Property Tip_PreglColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTip_Pregl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rezultat_TipColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRezultat_Tip
            End Get
        End Property
        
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
        Public ReadOnly Property Rezultat_OpisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRezultat_Opis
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_PregZdravpreglRow
            Get
                Return CType(Me.Rows(index),pl_PregZdravpreglRow)
            End Get
        End Property
        
        Public Event pl_PregZdravpreglRowChanging As pl_PregZdravpreglRowChangeEventHandler
        
        Public Event pl_PregZdravpreglRowChanged As pl_PregZdravpreglRowChangeEventHandler
        
        Public Event pl_PregZdravpreglRowDeleting As pl_PregZdravpreglRowChangeEventHandler
        
        Public Event pl_PregZdravpreglRowDeleted As pl_PregZdravpreglRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_PregZdravpreglRow(ByVal row As pl_PregZdravpreglRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_PregZdravpreglRow( _
                    ByVal Sif_rabot As Short,  _
                    ByVal ImeRab As String,  _
                    ByVal Datum As Date,  _
                    ByVal Tip_Pregl As String,  _
                    ByVal Rezultat_Tip As String,  _
                    ByVal Sifra_Firma As Short,  _
                    ByVal ImeFirma As String,  _
                    ByVal Rezultat_Opis As String,  _
                    ByVal ImeOrg As String) As pl_PregZdravpreglRow
            Dim rowpl_PregZdravpreglRow As pl_PregZdravpreglRow = CType(Me.NewRow,pl_PregZdravpreglRow)
            Dim columnValuesArray() As Object = New Object() {Sif_rabot, ImeRab, Datum, Tip_Pregl, Rezultat_Tip, Sifra_Firma, ImeFirma, Rezultat_Opis, ImeOrg}
            rowpl_PregZdravpreglRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_PregZdravpreglRow)
            Return rowpl_PregZdravpreglRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_PregZdravpreglDataTable = CType(MyBase.Clone,pl_PregZdravpreglDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_PregZdravpreglDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_rabot = MyBase.Columns("Sif_rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnTip_Pregl = MyBase.Columns("Tip_Pregl")
            Me.columnRezultat_Tip = MyBase.Columns("Rezultat_Tip")
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnRezultat_Opis = MyBase.Columns("Rezultat_Opis")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_rabot = New Global.System.Data.DataColumn("Sif_rabot", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnTip_Pregl = New Global.System.Data.DataColumn("Tip_Pregl", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTip_Pregl)
            Me.columnRezultat_Tip = New Global.System.Data.DataColumn("Rezultat_Tip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRezultat_Tip)
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnRezultat_Opis = New Global.System.Data.DataColumn("Rezultat_Opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRezultat_Opis)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_PregZdravpreglRow() As pl_PregZdravpreglRow
            Return CType(Me.NewRow,pl_PregZdravpreglRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_PregZdravpreglRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_PregZdravpreglRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_PregZdravpreglRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_PregZdravpreglRowChanged(Me, New pl_PregZdravpreglRowChangeEvent(CType(e.Row,pl_PregZdravpreglRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_PregZdravpreglRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_PregZdravpreglRowChanging(Me, New pl_PregZdravpreglRowChangeEvent(CType(e.Row,pl_PregZdravpreglRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_PregZdravpreglRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_PregZdravpreglRowDeleted(Me, New pl_PregZdravpreglRowChangeEvent(CType(e.Row,pl_PregZdravpreglRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_PregZdravpreglRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_PregZdravpreglRowDeleting(Me, New pl_PregZdravpreglRowChangeEvent(CType(e.Row,pl_PregZdravpreglRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_PregZdravpreglRow(ByVal row As pl_PregZdravpreglRow)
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
            attribute2.FixedValue = "pl_PregZdravpreglDataTable"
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
    Partial Public Class pl_ObukiVrabDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnOcena As Global.System.Data.DataColumn
        
        Private columnSif_Obuka As Global.System.Data.DataColumn
        
        Private columnIme_Obuka As Global.System.Data.DataColumn
        
        Private columnTip_Obuka As Global.System.Data.DataColumn
        
        Private columnDatum_Od As Global.System.Data.DataColumn
        
        Private columnDatum_Do As Global.System.Data.DataColumn
        
        Private columnKomentar As Global.System.Data.DataColumn
        
        Private columnMesto As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_ObukiVrab"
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
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeFirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeFirma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OcenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOcena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_ObukaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Obuka
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_ObukaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Obuka
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Tip_ObukaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTip_Obuka
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Datum_OdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum_Od
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Datum_DoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum_Do
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KomentarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKomentar
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMesto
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_ObukiVrabRow
            Get
                Return CType(Me.Rows(index),pl_ObukiVrabRow)
            End Get
        End Property
        
        Public Event pl_ObukiVrabRowChanging As pl_ObukiVrabRowChangeEventHandler
        
        Public Event pl_ObukiVrabRowChanged As pl_ObukiVrabRowChangeEventHandler
        
        Public Event pl_ObukiVrabRowDeleting As pl_ObukiVrabRowChangeEventHandler
        
        Public Event pl_ObukiVrabRowDeleted As pl_ObukiVrabRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_ObukiVrabRow(ByVal row As pl_ObukiVrabRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_ObukiVrabRow( _
                    ByVal ImeRab As String,  _
                    ByVal ImeFirma As String,  _
                    ByVal Ocena As String,  _
                    ByVal Sif_Obuka As Short,  _
                    ByVal Ime_Obuka As String,  _
                    ByVal Tip_Obuka As String,  _
                    ByVal Datum_Od As Date,  _
                    ByVal Datum_Do As Date,  _
                    ByVal Komentar As String,  _
                    ByVal Mesto As String) As pl_ObukiVrabRow
            Dim rowpl_ObukiVrabRow As pl_ObukiVrabRow = CType(Me.NewRow,pl_ObukiVrabRow)
            Dim columnValuesArray() As Object = New Object() {ImeRab, ImeFirma, Ocena, Sif_Obuka, Ime_Obuka, Tip_Obuka, Datum_Od, Datum_Do, Komentar, Mesto}
            rowpl_ObukiVrabRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_ObukiVrabRow)
            Return rowpl_ObukiVrabRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_ObukiVrabDataTable = CType(MyBase.Clone,pl_ObukiVrabDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_ObukiVrabDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnOcena = MyBase.Columns("Ocena")
            Me.columnSif_Obuka = MyBase.Columns("Sif_Obuka")
            Me.columnIme_Obuka = MyBase.Columns("Ime_Obuka")
            Me.columnTip_Obuka = MyBase.Columns("Tip_Obuka")
            Me.columnDatum_Od = MyBase.Columns("Datum_Od")
            Me.columnDatum_Do = MyBase.Columns("Datum_Do")
            Me.columnKomentar = MyBase.Columns("Komentar")
            Me.columnMesto = MyBase.Columns("Mesto")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnOcena = New Global.System.Data.DataColumn("Ocena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOcena)
            Me.columnSif_Obuka = New Global.System.Data.DataColumn("Sif_Obuka", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Obuka)
            Me.columnIme_Obuka = New Global.System.Data.DataColumn("Ime_Obuka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Obuka)
            Me.columnTip_Obuka = New Global.System.Data.DataColumn("Tip_Obuka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTip_Obuka)
            Me.columnDatum_Od = New Global.System.Data.DataColumn("Datum_Od", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum_Od)
            Me.columnDatum_Do = New Global.System.Data.DataColumn("Datum_Do", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum_Do)
            Me.columnKomentar = New Global.System.Data.DataColumn("Komentar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKomentar)
            Me.columnMesto = New Global.System.Data.DataColumn("Mesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMesto)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_ObukiVrabRow() As pl_ObukiVrabRow
            Return CType(Me.NewRow,pl_ObukiVrabRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_ObukiVrabRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_ObukiVrabRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_ObukiVrabRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_ObukiVrabRowChanged(Me, New pl_ObukiVrabRowChangeEvent(CType(e.Row,pl_ObukiVrabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_ObukiVrabRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_ObukiVrabRowChanging(Me, New pl_ObukiVrabRowChangeEvent(CType(e.Row,pl_ObukiVrabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_ObukiVrabRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_ObukiVrabRowDeleted(Me, New pl_ObukiVrabRowChangeEvent(CType(e.Row,pl_ObukiVrabRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_ObukiVrabRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_ObukiVrabRowDeleting(Me, New pl_ObukiVrabRowChangeEvent(CType(e.Row,pl_ObukiVrabRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
