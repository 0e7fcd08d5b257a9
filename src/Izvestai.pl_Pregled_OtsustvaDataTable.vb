Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_Rekapitular_DanPridDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Only xs is changed, and only by the final Add. The complex type is a new object on every
        ''' call and is never stored, so a caller that wants to reuse it has to keep the returned
        ''' value itself.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Schema provider named by the XmlSchemaProviderAttribute pattern: it describes the
            ' table's XML as an optional inline schema plus one diffgram, and registers the data
            ' set schema in xs at most once.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            ' Because this is a sequence, order matters: the schema elements have to come before
            ' the diffgram element, so XML with the diffgram first does not fit this particle.
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            ' The Izvestai instance is used only for its Namespace and its serializable schema.
            ' The instance itself is not kept after the call returns.
            Dim ds As Izvestai = New Izvestai
            ' Matches any number of elements from the XML Schema namespace, including none, so an
            ' inline schema may come before the data.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' Lax processing validates elements when a declaration for them is known and passes
            ' them through without error when none is.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is the value that XmlSchemaParticle uses for an unbounded upper
            ' limit. Together with MinOccurs 0, the range runs from none to unbounded.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' Matches exactly one diffgram element: MinOccurs is 1 and MaxOccurs keeps its default
            ' of 1.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' This is the namespace of the DataSet diffgram format, which carries rows together
            ' with their change state.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' The two fixed attributes carry the data set namespace and the table type name, so a
            ' reader can tell which typed table the XML belongs to.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' The fixed value is read from a fresh Izvestai, so changing the data set's namespace
            ' changes this attribute too.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            ' This literal repeats the class name by hand. Renaming the class does not update it.
            attribute2.FixedValue = "pl_Rekapitular_DanPridDataTable"
            type.Attributes.Add(attribute2)
            ' The attributes and the particle are both set before either return path below, so the
            ' caller gets the same complete type whether or not xs changes.
            type.Particle = sequence
            ' The schema of a fresh Izvestai instance; its target namespace decides which schemas
            ' already in xs are compared.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' When xs has nothing under this target namespace, the comparison is skipped and
            ' dsSchema is added directly.
            If xs.Contains(dsSchema.TargetNamespace) Then
                ' s1 will hold dsSchema once, and s2 is refilled for each candidate. Both exist
                ' only while the comparison runs.
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' Both schemas are serialized to memory so they can be compared as bytes
                    ' rather than as object graphs.
                    dsSchema.Write(s1)
                    ' xs.Schemas(namespace) yields only the schemas with that target namespace, so
                    ' schemas under other namespaces are never compared.
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is reused for every candidate and must be emptied first, or the
                        ' previous schema's bytes would stay in front of the new ones.
                        s2.SetLength(0)
                        ' Write produces the schema's XML text, so two schemas compare equal here
                        ' only when their serialized text matches byte for byte.
                        schema.Write(s2)
                        ' Streams of different lengths cannot match, so only equal-length
                        ' candidates are scanned.
                        If (s1.Length = s2.Length) Then
                            ' Both streams are left at their end by Write, and s1 is read again
                            ' for every candidate, so both positions are rewound before each scan.
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' The scan stops at the first pair of bytes that differ or when s1 is
                            ' exhausted; the loop body is empty on purpose.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' Reaching the end of s1 counts as a match: type is returned and
                            ' dsSchema is not added a second time.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Runs on every exit, including the early Return inside the loop, so both
                    ' memory streams are always closed.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached only when no candidate matched, so each call adds at most one copy of the
            ' data set schema.
            xs.Add(dsSchema)
            ' Both return paths hand back the same type object, so the caller cannot tell from the
            ' result whether dsSchema was added.
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class pl_Pregled_OtsustvaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field refers to a column in this table's Columns collection. InitClass
        ''' creates the columns in the public constructor, and InitVars rebinds the fields by name
        ''' after cloning or deserialization.
        ''' </summary>
        Private columnSifra_Rab As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatum_Od As Global.System.Data.DataColumn
        
        Private columnDatum_Do As Global.System.Data.DataColumn
        
        Private columnKod As Global.System.Data.DataColumn
        
        Private columnKoef As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Like the other fields, this stays Nothing if InitVars runs on a table that has no column
        ''' with this name, because Columns(name) returns Nothing for a missing name.
        ''' </summary>
        Private columnKomentar As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' BeginInit and EndInit bracket InitClass so the columns are added as one initialization
        ''' step.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' TableName is the name the table goes by inside the data set and in its XML.
            Me.TableName = "pl_Pregled_Otsustva"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies only settings that differ from the owning data set; settings left unset follow
        ''' the data set the table is added to. table.DataSet must not be Nothing, or the
        ''' comparisons throw. No columns are created here, so the column fields stay Nothing until
        ''' InitVars runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            ' TableName is copied unconditionally, unlike the three settings checked below.
            Me.TableName = table.TableName
            ' For example, in a case-insensitive data set, a source table with CaseSensitive True
            ' passes True to the new table. When the two values are equal, nothing is set here.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their ToString names, so two CultureInfo objects for the
            ' same culture name count as equal and nothing is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied whether or not they differ from the data set.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the columns from the stream; InitVars then binds the
        ''' fields by column name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' Without this call, every column property of a deserialized table would return
            ' Nothing, even though the columns exist.
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Each column property returns the stored field rather than looking up the column, so it
        ''' reflects the most recent InitClass or InitVars call.
        ''' </summary>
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
        Public ReadOnly Property KodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KoefColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKoef
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KomentarColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKomentar
            End Get
        End Property
        
        ''' <summary>
        ''' Browsable(false) hides Count from designer property grids; it is the same value as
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
        ''' Rows(index) throws for an index outside 0 to Count - 1.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_Pregled_OtsustvaRow
            Get
                ' The cast relies on NewRowFromBuilder, through which DataTable creates the rows
                ' of this table.
                Return CType(Me.Rows(index),pl_Pregled_OtsustvaRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised from the On overrides below. Each one fires after the
        ''' base handler, and only when it has at least one subscriber.
        ''' </summary>
        Public Event pl_Pregled_OtsustvaRowChanging As pl_Pregled_OtsustvaRowChangeEventHandler
        
        Public Event pl_Pregled_OtsustvaRowChanged As pl_Pregled_OtsustvaRowChangeEventHandler
        
        Public Event pl_Pregled_OtsustvaRowDeleting As pl_Pregled_OtsustvaRowChangeEventHandler
        
        Public Event pl_Pregled_OtsustvaRowDeleted As pl_Pregled_OtsustvaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_Pregled_OtsustvaRow(ByVal row As pl_Pregled_OtsustvaRow)
            ' Rows.Add throws when the row already belongs to this or another table. On success,
            ' it raises the changing and changed events with the Add action.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_Pregled_OtsustvaRow(ByVal Sifra_Rab As Short, ByVal ImeRab As String, ByVal Datum_Od As Date, ByVal Datum_Do As Date, ByVal Kod As String, ByVal Koef As Decimal, ByVal Komentar As String) As pl_Pregled_OtsustvaRow
            ' NewRow goes through NewRowFromBuilder, so this cast holds. The row stays detached
            ' until Rows.Add below.
            Dim rowpl_Pregled_OtsustvaRow As pl_Pregled_OtsustvaRow = CType(Me.NewRow,pl_Pregled_OtsustvaRow)
            ' The order must match the column order in InitClass: Sifra_Rab, ImeRab, Datum_Od,
            ' Datum_Do, Kod, Koef, Komentar. For example, a Sifra_Rab of 7 lands in column 0 as a
            ' Short. Reordering either the array or InitClass puts values in the wrong columns.
            Dim columnValuesArray() As Object = New Object() {Sifra_Rab, ImeRab, Datum_Od, Datum_Do, Kod, Koef, Komentar}
            ' ItemArray assigns the values by position. If a value does not fit its column, the
            ' assignment throws before the row is added.
            rowpl_Pregled_OtsustvaRow.ItemArray = columnValuesArray
            ' Adding the row raises RowChanging and then RowChanged with the Add action, so the
            ' typed events for it fire too.
            Me.Rows.Add(rowpl_Pregled_OtsustvaRow)
            Return rowpl_Pregled_OtsustvaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' The enumerator yields the table's rows as plain objects. Callers that iterate must
            ' cast each one to pl_Pregled_OtsustvaRow to use the typed members.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The cast holds because CreateInstance returns this type. InitVars then binds the
            ' fields to the clone's own columns; without it they stay Nothing.
            Dim cln As pl_Pregled_OtsustvaDataTable = CType(MyBase.Clone,pl_Pregled_OtsustvaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this whenever it needs a new empty table of the same type, as
            ' in Clone. Returning this type is what makes the typed cast in Clone valid.
            Return New pl_Pregled_OtsustvaDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Binding is by column name, so these names must stay equal to those in InitClass. A
            ' name that no longer matches leaves its field Nothing instead of throwing here.
            Me.columnSifra_Rab = MyBase.Columns("Sifra_Rab")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDatum_Od = MyBase.Columns("Datum_Od")
            Me.columnDatum_Do = MyBase.Columns("Datum_Do")
            Me.columnKod = MyBase.Columns("Kod")
            Me.columnKoef = MyBase.Columns("Koef")
            Me.columnKomentar = MyBase.Columns("Komentar")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Each column is created with no expression and mapped as an XML element. The columns
            ' are added in the order the Add overload's value array depends on. Sifra_Rab is Short
            ' in this table.
            Me.columnSifra_Rab = New Global.System.Data.DataColumn("Sifra_Rab", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Rab)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDatum_Od = New Global.System.Data.DataColumn("Datum_Od", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum_Od)
            Me.columnDatum_Do = New Global.System.Data.DataColumn("Datum_Do", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum_Do)
            Me.columnKod = New Global.System.Data.DataColumn("Kod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKod)
            ' Koef is stored as Decimal, so a value such as 1.25 keeps its exact decimal digits.
            Me.columnKoef = New Global.System.Data.DataColumn("Koef", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKoef)
            Me.columnKomentar = New Global.System.Data.DataColumn("Komentar", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKomentar)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_Pregled_OtsustvaRow() As pl_Pregled_OtsustvaRow
            ' The new row has this table's columns but is not in Rows until it is passed to
            ' Addpl_Pregled_OtsustvaRow or Rows.Add.
            Return CType(Me.NewRow,pl_Pregled_OtsustvaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row of this table is created here, which is why the casts in Item, in the Add
            ' and New methods and in the event overrides hold.
            Return New pl_Pregled_OtsustvaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' The base class uses this type when it builds arrays of rows for this table.
            Return GetType(pl_Pregled_OtsustvaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so subscribers to the untyped RowChanged event see the
            ' change before subscribers to the typed event.
            MyBase.OnRowChanged(e)
            ' pl_Pregled_OtsustvaRowChangedEvent is the hidden delegate field that Visual Basic
            ' generates for the event. Checking it first avoids creating the event argument when
            ' nobody is listening.
            If (Not (Me.pl_Pregled_OtsustvaRowChangedEvent) Is Nothing) Then
                ' The cast of e.Row holds because NewRowFromBuilder creates every row of this
                ' table as pl_Pregled_OtsustvaRow.
                RaiseEvent pl_Pregled_OtsustvaRowChanged(Me, New pl_Pregled_OtsustvaRowChangeEvent(CType(e.Row,pl_Pregled_OtsustvaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Changing handlers run before the change is applied, so a handler that throws here
            ' stops the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_Pregled_OtsustvaRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_Pregled_OtsustvaRowChanging(Me, New pl_Pregled_OtsustvaRowChangeEvent(CType(e.Row,pl_Pregled_OtsustvaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' By the time this runs, the row has been deleted, so reading its current values from
            ' a typed handler throws.
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_Pregled_OtsustvaRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_Pregled_OtsustvaRowDeleted(Me, New pl_Pregled_OtsustvaRowChangeEvent(CType(e.Row,pl_Pregled_OtsustvaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Deleting runs before the row's state changes, so handlers can still read the row's
            ' current values here.
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_Pregled_OtsustvaRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_Pregled_OtsustvaRowDeleting(Me, New pl_Pregled_OtsustvaRowChangeEvent(CType(e.Row,pl_Pregled_OtsustvaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_Pregled_OtsustvaRow(ByVal row As pl_Pregled_OtsustvaRow)
            ' Rows.Remove deletes the row and accepts that change at once. The row leaves the
            ' table entirely instead of staying in the Deleted state, so no deletion remains to
            ' send in a later update.
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same as the schema provider of pl_Rekapitular_DanPridDataTable, except for the
        ''' tableTypeName value. The data set schema is added to xs only when no equal serialized
        ''' schema is already there under its target namespace.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Every local here is rebuilt on each call, so separate calls with the same xs share
            ' nothing except the schemas already added to xs.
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
            ' This value is the only difference from the schema provider of
            ' pl_Rekapitular_DanPridDataTable. It must name this class.
            attribute2.FixedValue = "pl_Pregled_OtsustvaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Without a schema under this target namespace, the streams are never created and the
            ' method goes straight to xs.Add.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    ' The candidate comparison is byte-based: equal length first, then a scan that
                    ' stops at the first differing byte.
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' s2 is emptied before each write, so only the current candidate's bytes
                        ' are compared.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' For example, a 900-byte s1 and a 901-byte candidate skip the scan
                        ' immediately, while two 900-byte streams go on to the byte-by-byte scan.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                ' Returning here means dsSchema is never added. The Finally block
                                ' below still closes both streams.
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
            ' This line is reached when xs had no schema for this namespace, or when no candidate
            ' passed the comparison.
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
    Partial Public Class pl_Pregled_VlezIzlezDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' As in the other table, these fields point into Columns. InitClass fills them for a new
        ''' table, and InitVars refills them by name after Clone or deserialization.
        ''' </summary>
        Private columnSifra_Rab As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatOd As Global.System.Data.DataColumn
        
        Private columnDatDo As Global.System.Data.DataColumn
        
        Private columnKod As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' So_UredOd and So_UredDo are String columns, while DatOd, DatDo and SkrDat are Date
        ''' columns.
        ''' </summary>
        Private columnSo_UredOd As Global.System.Data.DataColumn
        
        Private columnSo_UredDo As Global.System.Data.DataColumn
        
        Private columnSkrDat As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds the eight columns of pl_Pregled_VlezIzlez inside a BeginInit and EndInit pair, in
        ''' the order the Add overload's value array expects.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_Pregled_VlezIzlez"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' When the flag equals the data set's, it is left unset here, so the table follows
            ' whichever data set it is added to.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Compared by culture name, so equal names mean no Locale is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied from the source table.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Columns come from the serialized state; InitVars binds the fields to them by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' These properties return the stored fields, so they are Nothing until InitClass or
        ''' InitVars has run.
        ''' </summary>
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
        Public ReadOnly Property DatOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KodColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKod
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property So_UredOdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSo_UredOd
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property So_UredDoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSo_UredDo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SkrDatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSkrDat
            End Get
        End Property
        
        ''' <summary>
        ''' Hidden from designer property grids; equals Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Throws for an index outside 0 to Count - 1, and the cast holds only for rows made by
        ''' NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_Pregled_VlezIzlezRow
            Get
                Return CType(Me.Rows(index),pl_Pregled_VlezIzlezRow)
            End Get
        End Property
        
        Public Event pl_Pregled_VlezIzlezRowChanging As pl_Pregled_VlezIzlezRowChangeEventHandler
        
        Public Event pl_Pregled_VlezIzlezRowChanged As pl_Pregled_VlezIzlezRowChangeEventHandler
        
        Public Event pl_Pregled_VlezIzlezRowDeleting As pl_Pregled_VlezIzlezRowChangeEventHandler
        
        Public Event pl_Pregled_VlezIzlezRowDeleted As pl_Pregled_VlezIzlezRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_Pregled_VlezIzlezRow(ByVal row As pl_Pregled_VlezIzlezRow)
            ' Rows.Add throws for a row that already belongs to a table, and raises the base
            ' change events with the Add action.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_Pregled_VlezIzlezRow(ByVal Sifra_Rab As Long, ByVal ImeRab As String, ByVal DatOd As Date, ByVal DatDo As Date, ByVal Kod As String, ByVal So_UredOd As String, ByVal So_UredDo As String, ByVal SkrDat As Date) As pl_Pregled_VlezIzlezRow
            ' The cast holds because NewRow creates rows through NewRowFromBuilder below.
            Dim rowpl_Pregled_VlezIzlezRow As pl_Pregled_VlezIzlezRow = CType(Me.NewRow,pl_Pregled_VlezIzlezRow)
            ' Positions must match InitClass. For example, SkrDat is the eighth value and lands in
            ' the eighth column, SkrDat. Swapping DatOd and DatDo in this array would swap the
            ' stored dates.
            Dim columnValuesArray() As Object = New Object() {Sifra_Rab, ImeRab, DatOd, DatDo, Kod, So_UredOd, So_UredDo, SkrDat}
            ' ItemArray assigns the values by position and throws on a value its column cannot
            ' take, so no row is added in that case.
            rowpl_Pregled_VlezIzlezRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_Pregled_VlezIzlezRow)
            Return rowpl_Pregled_VlezIzlezRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Rows are yielded as plain objects, so callers cast each one to
            ' pl_Pregled_VlezIzlezRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The cast relies on CreateInstance returning this type. The following InitVars binds
            ' the fields to the clone's own columns.
            Dim cln As pl_Pregled_VlezIzlezDataTable = CType(MyBase.Clone,pl_Pregled_VlezIzlezDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class creates new tables of this type through this method, as in Clone.
            Return New pl_Pregled_VlezIzlezDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Lookup is by name, so these names must stay equal to those in InitClass. A missing
            ' column leaves its field Nothing.
            Me.columnSifra_Rab = MyBase.Columns("Sifra_Rab")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDatOd = MyBase.Columns("DatOd")
            Me.columnDatDo = MyBase.Columns("DatDo")
            Me.columnKod = MyBase.Columns("Kod")
            Me.columnSo_UredOd = MyBase.Columns("So_UredOd")
            Me.columnSo_UredDo = MyBase.Columns("So_UredDo")
            Me.columnSkrDat = MyBase.Columns("SkrDat")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Sifra_Rab is Long in this table, while the other table's Sifra_Rab is Short. Each
            ' table's Add overload matches its own column type.
            Me.columnSifra_Rab = New Global.System.Data.DataColumn("Sifra_Rab", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Rab)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDatOd = New Global.System.Data.DataColumn("DatOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatOd)
            Me.columnDatDo = New Global.System.Data.DataColumn("DatDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatDo)
            Me.columnKod = New Global.System.Data.DataColumn("Kod", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKod)
            Me.columnSo_UredOd = New Global.System.Data.DataColumn("So_UredOd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSo_UredOd)
            Me.columnSo_UredDo = New Global.System.Data.DataColumn("So_UredDo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSo_UredDo)
            ' SkrDat is the last column, so its value is the last entry in the Add overload's
            ' array.
            Me.columnSkrDat = New Global.System.Data.DataColumn("SkrDat", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSkrDat)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_Pregled_VlezIzlezRow() As pl_Pregled_VlezIzlezRow
            ' The returned row is detached until it is added through Addpl_Pregled_VlezIzlezRow or
            ' Rows.Add.
            Return CType(Me.NewRow,pl_Pregled_VlezIzlezRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row this table creates goes through here, which is what makes the casts in
            ' Item, NewRow callers and Add valid.
            Return New pl_Pregled_VlezIzlezRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' The base class uses this type when it builds arrays of rows for this table.
            Return GetType(pl_Pregled_VlezIzlezRow)
        End Function
        
    End Class
    
End Class
