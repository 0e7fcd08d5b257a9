' Izvestai is a DataSet holding typed tables named pl_PrimVrab, pl_StatIzv and pl_GodPrijava, each
' a DataTable subclass that sets up its columns and then hands out rows of its own typed row
' class. A table's InitClass creates the columns, adds them and stores them in fields. InitVars
' looks the same columns up again by name whenever the column objects have been replaced, as after
' Clone or deserialization, so the fields must be re-bound before the typed accessors are used.
' New rows come from NewRowFromBuilder, which is what lets the typed indexers and row events cast
' each DataRow to the table's row class. GetTypedTableSchema describes a table for XML
' serialization and adds the Izvestai schema to the caller's schema set, skipping the add when a
' byte-identical schema is already there.
Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_PrimVrabDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' MyBase.Clone builds the copy through CreateInstance, so it is already a
        ''' pl_PrimVrabDataTable and the CType cannot fail. InitVars then sets the copy's column
        ''' fields from the copy's own Columns collection by name, so each typed accessor on the
        ''' copy refers to a column of the copy itself.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_PrimVrabDataTable = CType(MyBase.Clone, pl_PrimVrabDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' DataTable calls this whenever it needs a new empty table of the same kind, as Clone
        ''' does; returning the typed class is what keeps copies typed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_PrimVrabDataTable()
        End Function
        
        ''' <summary>
        ''' Looks each column up by name rather than by position, so these names must match the ones
        ''' used in InitClass; a name absent from Columns leaves that field Nothing. It only sets
        ''' fields and adds no columns, which is why it suits tables whose columns were already
        ''' built by Clone or deserialization.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnSif_Zarab = MyBase.Columns("Sif_Zarab")
            Me.columnIme_Zarab = MyBase.Columns("Ime_Zarab")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnSati = MyBase.Columns("Sati")
            Me.columnIznos = MyBase.Columns("Iznos")
            Me.columnKolonaVoKartica = MyBase.Columns("KolonaVoKartica")
            Me.columnImeKolonaKV = MyBase.Columns("ImeKolonaKV")
            Me.columnIzn_Bruto = MyBase.Columns("Izn_Bruto")
            Me.columnRbr = MyBase.Columns("Rbr")
        End Sub
        
        ''' <summary>
        ''' Creates the columns in the order they take in ItemArray and adds each to Columns, all
        ''' element-mapped with no expression. Sif_Rabot, Sati, KolonaVoKartica and Rbr are Integer,
        ''' Iznos and Izn_Bruto Decimal, and the rest String. Sifra_Firma is String here while
        ''' pl_StatIzv types it as Short, so values moved between the two tables need converting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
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
            Me.columnKolonaVoKartica = New Global.System.Data.DataColumn("KolonaVoKartica", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolonaVoKartica)
            Me.columnImeKolonaKV = New Global.System.Data.DataColumn("ImeKolonaKV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeKolonaKV)
            Me.columnIzn_Bruto = New Global.System.Data.DataColumn("Izn_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Bruto)
            Me.columnRbr = New Global.System.Data.DataColumn("Rbr", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbr)
            ' GodMes is given the caption Godina; every other column in this table keeps the
            ' default caption, which is its column name.
            Me.columnGodMes.Caption = "Godina"
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with this table's schema; it is not in Rows until added. The cast
        ''' holds because NewRowFromBuilder builds every row of this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_PrimVrabRow() As pl_PrimVrabRow
            Return CType(Me.NewRow,pl_PrimVrabRow)
        End Function
        
        ''' <summary>
        ''' DataTable calls this for each new row it makes, including rows it loads or merges, so
        ''' every row of this table is a pl_PrimVrabRow; the casts in Newpl_PrimVrabRow and the
        ''' event overrides rely on that.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_PrimVrabRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports the row class to DataTable, which uses it wherever it needs the table's row
        ''' type, such as when building arrays of rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_PrimVrabRow)
        End Function
        
        ''' <summary>
        ''' Runs the base handling first, so the untyped RowChanged event fires before the typed
        ''' one. The typed event is raised only when a handler is attached, and it wraps the row and
        ''' the action, such as Add or Change, in a pl_PrimVrabRowChangeEvent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_PrimVrabRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_PrimVrabRowChanged(Me, New pl_PrimVrabRowChangeEvent(CType(e.Row,pl_PrimVrabRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors OnRowChanged for the event raised before a change takes effect: base handling
        ''' first, then the typed event if anyone listens.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_PrimVrabRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_PrimVrabRowChanging(Me, New pl_PrimVrabRowChangeEvent(CType(e.Row,pl_PrimVrabRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row is deleted; the row handed on is then in Deleted state, so handlers
        ''' that read its current values get an exception and must ask for the Original version.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_PrimVrabRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_PrimVrabRowDeleted(Me, New pl_PrimVrabRowChangeEvent(CType(e.Row,pl_PrimVrabRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the deletion, while the row's values can still be read normally.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_PrimVrabRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_PrimVrabRowDeleting(Me, New pl_PrimVrabRowChangeEvent(CType(e.Row,pl_PrimVrabRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove deletes the row and accepts the deletion at once, so the row leaves the
        ''' collection outright instead of staying as a Deleted row that a later update would act
        ''' on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_PrimVrabRow(ByVal row As pl_PrimVrabRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Builds the XML type that stands for this table and makes sure the whole Izvestai DataSet
        ''' schema is in xs. The type is a sequence of any number of XML Schema elements followed by
        ''' a diffgram element, plus fixed attributes naming the DataSet namespace and the table
        ''' class, so the table is carried as schema plus diffgram.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As Izvestai = New Izvestai()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' MaxOccurs of Decimal.MaxValue is how the schema object model expresses unbounded, so
            ' any count of schema elements, including none, may come first.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 makes exactly one diffgram element
            ' required.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The namespace is read from a freshly made Izvestai, so the fixed value is what a new
            ' instance has, not what any live instance may have been changed to.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "pl_PrimVrabDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' GetSchemaSerializable returns the schema of the whole DataSet, not of this table, so
            ' both tables' methods offer the same schema to xs.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' When xs already holds schemas for that target namespace, each is compared with
            ' dsSchema byte for byte, so the same schema is not added a second time when several
            ' Izvestai tables are described into one set.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' dsSchema is written once into s1; each candidate is written into s2, which
                    ' SetLength(0) empties first so bytes from the previous candidate cannot
                    ' remain.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Lengths are compared first as a cheap filter, since streams of different
                        ' sizes cannot match.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' ReadByte advances both streams before comparing, so a mismatch ends
                            ' the loop with Position one past the differing byte. For example, two
                            ' 500-byte streams that differ at index 120 stop at Position 121, not
                            ' 500, and the next candidate is tried; if all 500 bytes match,
                            ' Position reaches 500 and the type is returned.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block runs on every exit, including the early Return inside the
                    ' loop, so both streams are closed either way.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when xs held no schema for the namespace or none matched byte for byte;
            ' dsSchema is then added before the type is returned.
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
    Partial Public Class pl_StatIzvDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field is set by InitClass when the table is built and re-bound by InitVars
        ''' after Clone or deserialization; the typed Column properties below return them.
        ''' </summary>
        Private columnTabela As Global.System.Data.DataColumn
        
        Private columnSto As Global.System.Data.DataColumn
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnBruto_Plata As Global.System.Data.DataColumn
        
        Private columnNeto_Plata As Global.System.Data.DataColumn
        
        Private columnBr_Vrab As Global.System.Data.DataColumn
        
        Private columnBr_IspVrab As Global.System.Data.DataColumn
        
        Private columnBr_PlCasovi As Global.System.Data.DataColumn
        
        Private columnPreCas As Global.System.Data.DataColumn
        
        Private columnBolCas As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates an empty standalone table: TableName first, then InitClass between BeginInit and
        ''' EndInit, which defers the table's initialization until all columns are in place.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_StatIzv"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Takes its name and settings from an existing table, which must belong to a DataSet
        ''' because that DataSet's settings are read. No columns are created here, so the column
        ''' fields stay Nothing until InitVars runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the
            ' source's DataSet, so a value the source merely inherited is not fixed on this table
            ' and it keeps following whatever DataSet it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, so two CultureInfo objects for the
            ' same culture count as equal.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied without any comparison.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base restores columns and rows from info, so only InitVars is needed to bind the
        ''' fields; calling InitClass here would try to add columns whose names already exist.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The Column properties return the fields directly, giving callers the DataColumn objects
        ''' without a lookup by name; they are Nothing if InitVars found no column of that name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TabelaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTabela
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSto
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
        Public ReadOnly Property Bruto_PlataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBruto_Plata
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
        Public ReadOnly Property Br_IspVrabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_IspVrab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Br_PlCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_PlCasovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PreCasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPreCas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BolCasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBolCas
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        ''' <summary>
        ''' Browsable(false) hides Count from designer property grids; the value simply mirrors
        ''' Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the row at the given index to pl_StatIzvRow; an index outside 0 to Count - 1
        ''' throws from Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_StatIzvRow
            Get
                Return CType(Me.Rows(index),pl_StatIzvRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The typed events are raised by the OnRow overrides below, each after the matching base
        ''' DataTable event.
        ''' </summary>
        Public Event pl_StatIzvRowChanging As pl_StatIzvRowChangeEventHandler
        
        Public Event pl_StatIzvRowChanged As pl_StatIzvRowChangeEventHandler
        
        Public Event pl_StatIzvRowDeleting As pl_StatIzvRowChangeEventHandler
        
        Public Event pl_StatIzvRowDeleted As pl_StatIzvRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row made by Newpl_StatIzvRow; Rows.Add throws for a row that already belongs to
        ''' this or another table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_StatIzvRow(ByVal row As pl_StatIzvRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' ItemArray assigns by position, so the array must follow InitClass's order, Tabela first
        ''' and GodMes last. The Short and Decimal parameters match the column types, so the values
        ''' are stored without conversion, and adding raises the Changing and Changed events with
        ''' action Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_StatIzvRow(ByVal Tabela As String, ByVal Sto As String, ByVal Sifra_Firma As Short, ByVal ImeFirma As String, ByVal Bruto_Plata As Decimal, ByVal Neto_Plata As Decimal, ByVal Br_Vrab As Short, ByVal Br_IspVrab As Short, ByVal Br_PlCasovi As Short, ByVal PreCas As Short, ByVal BolCas As Short, ByVal GodMes As String) As pl_StatIzvRow
            Dim rowpl_StatIzvRow As pl_StatIzvRow = CType(Me.NewRow,pl_StatIzvRow)
            Dim columnValuesArray() As Object = New Object() {Tabela, Sto, Sifra_Firma, ImeFirma, Bruto_Plata, Neto_Plata, Br_Vrab, Br_IspVrab, Br_PlCasovi, PreCas, BolCas, GodMes}
            rowpl_StatIzvRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_StatIzvRow)
            Return rowpl_StatIzvRow
        End Function
        
        ''' <summary>
        ''' Enumerates Rows directly, so For Each over the table yields its pl_StatIzvRow objects
        ''' typed as Object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' As in pl_PrimVrab, the CType holds because CreateInstance returns this class, and
        ''' InitVars binds the copy's fields to the copy's own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_StatIzvDataTable = CType(MyBase.Clone, pl_StatIzvDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_StatIzvDataTable()
        End Function
        
        ''' <summary>
        ''' Column names here must match InitClass exactly; any missing name leaves its field
        ''' Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTabela = MyBase.Columns("Tabela")
            Me.columnSto = MyBase.Columns("Sto")
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnBruto_Plata = MyBase.Columns("Bruto_Plata")
            Me.columnNeto_Plata = MyBase.Columns("Neto_Plata")
            Me.columnBr_Vrab = MyBase.Columns("Br_Vrab")
            Me.columnBr_IspVrab = MyBase.Columns("Br_IspVrab")
            Me.columnBr_PlCasovi = MyBase.Columns("Br_PlCasovi")
            Me.columnPreCas = MyBase.Columns("PreCas")
            Me.columnBolCas = MyBase.Columns("BolCas")
            Me.columnGodMes = MyBase.Columns("GodMes")
        End Sub
        
        ''' <summary>
        ''' Sifra_Firma, Br_Vrab, Br_IspVrab, Br_PlCasovi, PreCas and BolCas are Short, so values
        ''' above 32767 fail when stored; Bruto_Plata and Neto_Plata are Decimal, and Tabela, Sto,
        ''' ImeFirma and GodMes are String. No caption is set, so each caption equals its column
        ''' name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTabela = New Global.System.Data.DataColumn("Tabela", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTabela)
            Me.columnSto = New Global.System.Data.DataColumn("Sto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSto)
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnBruto_Plata = New Global.System.Data.DataColumn("Bruto_Plata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBruto_Plata)
            Me.columnNeto_Plata = New Global.System.Data.DataColumn("Neto_Plata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNeto_Plata)
            Me.columnBr_Vrab = New Global.System.Data.DataColumn("Br_Vrab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_Vrab)
            Me.columnBr_IspVrab = New Global.System.Data.DataColumn("Br_IspVrab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_IspVrab)
            Me.columnBr_PlCasovi = New Global.System.Data.DataColumn("Br_PlCasovi", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_PlCasovi)
            Me.columnPreCas = New Global.System.Data.DataColumn("PreCas", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPreCas)
            Me.columnBolCas = New Global.System.Data.DataColumn("BolCas", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBolCas)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with this table's schema that is not in Rows until added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_StatIzvRow() As pl_StatIzvRow
            Return CType(Me.NewRow,pl_StatIzvRow)
        End Function
        
        ''' <summary>
        ''' DataTable calls this for each new row, so every row here is a pl_StatIzvRow and the
        ''' casts in Item and the event overrides succeed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_StatIzvRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_StatIzvRow)
        End Function
        
        ''' <summary>
        ''' Base RowChanged fires first; the typed event follows only if a handler is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_StatIzvRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_StatIzvRowChanged(Me, New pl_StatIzvRowChangeEvent(CType(e.Row,pl_StatIzvRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the change takes effect, after the base RowChanging handling.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_StatIzvRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_StatIzvRowChanging(Me, New pl_StatIzvRowChangeEvent(CType(e.Row,pl_StatIzvRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' The row is already Deleted here, so handlers must read its Original version.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_StatIzvRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_StatIzvRowDeleted(Me, New pl_StatIzvRowChangeEvent(CType(e.Row,pl_StatIzvRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before the deletion, while current values are still readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_StatIzvRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_StatIzvRowDeleting(Me, New pl_StatIzvRowChangeEvent(CType(e.Row,pl_StatIzvRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row outright rather than leaving a Deleted row pending.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_StatIzvRow(ByVal row As pl_StatIzvRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' The XmlSchemaProvider attribute on this class names this method. It returns the same
        ''' shape of type as pl_PrimVrab's version and likewise adds the Izvestai schema to xs
        ''' unless a byte-identical one is already present.
        ''' </summary>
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
            ' The tableTypeName value is the only part of the returned type that differs from
            ' pl_PrimVrab's version.
            attribute2.FixedValue = "pl_StatIzvDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Existing schemas for the namespace are compared byte for byte with dsSchema, length
            ' first and then content.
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
                            
                            ' On a mismatch Position stops one past the differing byte, short of
                            ' Length, so the next candidate is tried.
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
            ' Reached when no byte-identical schema was found in xs for the namespace.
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
    Partial Public Class pl_GodPrijavaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' TableName is set before BeginInit, and InitClass runs between BeginInit and EndInit so
        ''' the table finishes initializing only once its columns are set up.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_GodPrijava"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' As in pl_StatIzv, table must belong to a DataSet, and CaseSensitive, Locale and
        ''' Namespace are copied only when they differ from that DataSet's values, so inherited
        ''' settings are not fixed on the new table.
        ''' </summary>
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
        
    End Class
    
End Class
