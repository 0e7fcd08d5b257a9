' Declares the report DataSet's typed tables: pl_IzvStazDataTable builds six columns of integer,
' text and date values, and pl_prijavaOdjavaFZODataTable builds twenty-three columns, all typed as
' String, including E-mail and two date fields held as text. Columns are created in InitClass and
' held in fields that the typed properties return; InitVars rebinds those fields by column name
' after cloning or deserialization. NewRowFromBuilder makes NewRow produce the typed row classes,
' and the Add, indexer and event methods depend on that when they cast rows. Base row
' notifications run first and are then re-raised as typed events, but only when a handler is
' attached. GetTypedTableSchema gives the XML serializer a schema type and adds the DataSet schema
' to the caller's schema set unless a byte-identical copy is already there.
Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IzvStazDataTable
        Inherits Global.System.Data.DataTable
        
        ''' <summary>
        ''' Builds the six columns in the order they are added, which fixes their ordinal positions
        ''' in the table. Sifra_Rab is Integer and the two Datum columns are Date, so values
        ''' assigned to them are converted to those types or rejected. Every column uses
        ''' MappingType.Element, so each one is written as a child XML element rather than as an
        ''' attribute.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Rab = New Global.System.Data.DataColumn("Sifra_Rab", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Rab)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDatumOd = New Global.System.Data.DataColumn("DatumOd", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumOd)
            Me.columnDatumDo = New Global.System.Data.DataColumn("DatumDo", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumDo)
            Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Oe)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            ' The caption is "Sto" rather than the column name. Caption is only a display label;
            ' lookups by name such as Columns("Sifra_Rab") still use ColumnName.
            Me.columnSifra_Rab.Caption = "Sto"
        End Sub
        
        ''' <summary>
        ''' Calls the base NewRow, which creates the row through NewRowFromBuilder, so the CType
        ''' always gets a pl_IzvStazRow. The row is detached and has to be added to Rows before it
        ''' belongs to the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_IzvStazRow() As pl_IzvStazRow
            Return CType(Me.NewRow,pl_IzvStazRow)
        End Function
        
        ''' <summary>
        ''' Overrides the base row factory so every row this table creates, whether from NewRow,
        ''' Rows.Add of values or loading, is a pl_IzvStazRow. The casts in the event methods below
        ''' rely on this.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_IzvStazRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports the typed row class to the base DataTable, which uses it wherever it has to
        ''' create arrays of this table's rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_IzvStazRow)
        End Function
        
        ''' <summary>
        ''' The base handler runs first, so untyped RowChanged subscribers see the change before
        ''' typed ones. The hidden pl_IzvStazRowChangedEvent field is the event's delegate in VB,
        ''' and checking it for Nothing avoids allocating event arguments when nobody listens.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_IzvStazRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_IzvStazRowChanged(Me, New pl_IzvStazRowChangeEvent(CType(e.Row,pl_IzvStazRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Runs before a change is committed. The base call comes first, so an exception thrown by
        ''' an untyped handler stops the change before the typed event fires.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_IzvStazRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_IzvStazRowChanging(Me, New pl_IzvStazRowChangeEvent(CType(e.Row,pl_IzvStazRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after a row is deleted; e.Action tells handlers which operation it was.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_IzvStazRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_IzvStazRowDeleted(Me, New pl_IzvStazRowChangeEvent(CType(e.Row,pl_IzvStazRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a deletion, with the row still readable, so a handler can inspect the
        ''' row's values before it is marked deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_IzvStazRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_IzvStazRowDeleting(Me, New pl_IzvStazRowChangeEvent(CType(e.Row,pl_IzvStazRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection entirely, unlike row.Delete, which only
        ''' marks it Deleted. A removed row therefore leaves no deleted record behind for a later
        ''' update to act on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_IzvStazRow(ByVal row As pl_IzvStazRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' XmlSchemaProviderAttribute points the XML serializer at this shared method to obtain the
        ''' table's schema type. The type is a sequence of any elements, and two fixed attributes
        ''' tell a reader which DataSet namespace and which table class to rebuild.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As Izvestai = New Izvestai
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' The first wildcard takes zero or more elements from the XML Schema namespace, which
            ' is where an inline schema appears. Lax processing validates them only when a
            ' matching declaration is known.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            ' The second wildcard requires exactly one element from the DataSet diffgram
            ' namespace. MinOccurs is 1 and MaxOccurs is left at its default, so the table data
            ' must be present once.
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
            attribute2.FixedValue = "pl_IzvStazDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' Serializes a fresh Izvestai's schema so that it can be compared against schemas the
            ' caller has already registered under the same target namespace.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' A schema set can hold several schemas for one namespace, so Contains alone does not
            ' show that this schema is already present. Each candidate is written out and compared
            ' byte by byte with dsSchema.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        ' SetLength(0) empties the reused second stream before each candidate is
                        ' written, so bytes from an earlier, longer candidate cannot remain and
                        ' distort the length check.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Streams of different lengths cannot match, so the byte loop runs only
                        ' when the lengths are equal. For example, with a 4000-byte dsSchema, a
                        ' 3990-byte candidate is skipped at once.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Both streams advance one byte per test, and the loop stops at the
                            ' first differing pair or at the end of s1. The loop body is empty
                            ' because the condition does all the work.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            ' A full match leaves s1 at its end. In that case the type is returned
                            ' without adding dsSchema, which keeps the set from holding a
                            ' duplicate for this namespace.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The Finally block closes both memory streams on every path out of the Try,
                    ' including the early Return inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when no registered schema for the target namespace matched, or when none
            ' existed. The DataSet schema is added so that the fixed namespace attribute above can
            ' be resolved.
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
    Partial Public Class pl_prijavaOdjavaFZODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' References to the table's columns, set by InitClass when the table is built and reset by
        ''' InitVars after Clone or deserialization. The typed Column properties return these fields
        ''' directly, so they are Nothing until one of those two methods has run.
        ''' </summary>
        Private columnReg_Br As Global.System.Data.DataColumn
        
        Private columnDejnost As Global.System.Data.DataColumn
        
        Private columnMat_br As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnAdresa As Global.System.Data.DataColumn
        
        Private columnDanocen As Global.System.Data.DataColumn
        
        Private columnSmetka As Global.System.Data.DataColumn
        
        Private columnBr_ZdrLeg As Global.System.Data.DataColumn
        
        Private columnMatBr As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnMastoReg As Global.System.Data.DataColumn
        
        Private columnAdresaR As Global.System.Data.DataColumn
        
        Private columnAdresa2 As Global.System.Data.DataColumn
        
        Private columnRbrClen As Global.System.Data.DataColumn
        
        Private columnIme_Clen As Global.System.Data.DataColumn
        
        Private columnMat_brC As Global.System.Data.DataColumn
        
        Private columnOpstinaZivee As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The column is named "E-mail", and a hyphen is not allowed in a VB identifier. That is
        ''' why the field and its property carry a leading underscore instead of the usual name.
        ''' </summary>
        Private _columnE_mail As Global.System.Data.DataColumn
        
        Private columnMesto As Global.System.Data.DataColumn
        
        Private columnIme_StrSprema As Global.System.Data.DataColumn
        
        Private columnSrodstvo As Global.System.Data.DataColumn
        
        Private columnDatumPrijava As Global.System.Data.DataColumn
        
        Private columnDatumOdjava As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sets TableName before InitClass builds the columns. BeginInit and EndInit bracket column
        ''' creation so the base DataTable defers initialization work until all columns are in
        ''' place.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_prijavaOdjavaFZO"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from another table, which must belong to a DataSet because
        ''' its DataSet is read for comparison. CaseSensitive, Locale and Namespace are copied only
        ''' when they differ from the DataSet's own values, so a table that inherited them stays
        ''' inheriting. Prefix and MinimumCapacity are always copied. This constructor creates no
        ''' columns, and the column fields stay unset until InitVars runs against columns added
        ''' later.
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
        
        ''' <summary>
        ''' The base deserialization constructor restores the columns and rows from the stream.
        ''' InitVars then points the column fields at those restored columns by name, since
        ''' InitClass is not run on this path.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Reg_BrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnReg_Br
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DejnostColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDejnost
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mat_brColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMat_br
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeFirmaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeFirma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdresaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdresa
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DanocenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDanocen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SmetkaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSmetka
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Br_ZdrLegColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_ZdrLeg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MatBrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMatBr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MastoRegColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMastoReg
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AdresaRColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdresaR
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Adresa2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnAdresa2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RbrClenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbrClen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_ClenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Clen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mat_brCColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMat_brC
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpstinaZiveeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpstinaZivee
            End Get
        End Property
        
        ''' <summary>
        ''' Exposes the column whose ColumnName is "E-mail"; look it up by that exact name, hyphen
        ''' included, not by the property name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _E_mailColumn() As Global.System.Data.DataColumn
            Get
                Return Me._columnE_mail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MestoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMesto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_StrSpremaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_StrSprema
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SrodstvoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSrodstvo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumPrijavaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumPrijava
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatumOdjavaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatumOdjava
            End Get
        End Property
        
        ''' <summary>
        ''' Returns the number of rows in Rows, deleted-state rows included. Browsable(False) keeps
        ''' the property out of designer property grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Casts the base row at that position to the typed row. An index outside 0 to Count minus
        ''' 1 throws from the Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_prijavaOdjavaFZORow
            Get
                Return CType(Me.Rows(index),pl_prijavaOdjavaFZORow)
            End Get
        End Property
        
        Public Event pl_prijavaOdjavaFZORowChanging As pl_prijavaOdjavaFZORowChangeEventHandler
        
        Public Event pl_prijavaOdjavaFZORowChanged As pl_prijavaOdjavaFZORowChangeEventHandler
        
        Public Event pl_prijavaOdjavaFZORowDeleting As pl_prijavaOdjavaFZORowChangeEventHandler
        
        Public Event pl_prijavaOdjavaFZORowDeleted As pl_prijavaOdjavaFZORowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row the caller already built, usually obtained from Newpl_prijavaOdjavaFZORow.
        ''' Adding a row that already belongs to a table throws from Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_prijavaOdjavaFZORow(ByVal row As pl_prijavaOdjavaFZORow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates a typed row and fills it positionally from the 23 arguments. The array order
        ''' must match the column order created in InitClass, so reordering columns there without
        ''' changing this array would put values into the wrong fields. All parameters are String,
        ''' including the two dates, which are stored as text unparsed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_prijavaOdjavaFZORow(ByVal Reg_Br As String, ByVal Dejnost As String, ByVal Mat_br As String, ByVal ImeFirma As String, ByVal Adresa As String, ByVal Danocen As String, ByVal Smetka As String, ByVal Br_ZdrLeg As String, ByVal MatBr As String, ByVal ImeRab As String, ByVal MastoReg As String, ByVal AdresaR As String, ByVal Adresa2 As String, ByVal RbrClen As String, ByVal Ime_Clen As String, ByVal Mat_brC As String, ByVal OpstinaZivee As String, ByVal _E_mail As String, ByVal Mesto As String, ByVal Ime_StrSprema As String, ByVal Srodstvo As String, ByVal DatumPrijava As String, ByVal DatumOdjava As String) As pl_prijavaOdjavaFZORow
            Dim rowpl_prijavaOdjavaFZORow As pl_prijavaOdjavaFZORow = CType(Me.NewRow,pl_prijavaOdjavaFZORow)
            Dim columnValuesArray() As Object = New Object() {Reg_Br, Dejnost, Mat_br, ImeFirma, Adresa, Danocen, Smetka, Br_ZdrLeg, MatBr, ImeRab, MastoReg, AdresaR, Adresa2, RbrClen, Ime_Clen, Mat_brC, OpstinaZivee, _E_mail, Mesto, Ime_StrSprema, Srodstvo, DatumPrijava, DatumOdjava}
            ' ItemArray assigns each element to the column at the same ordinal. A Nothing element
            ' leaves that column at its default value, which for these columns is DBNull.
            rowpl_prijavaOdjavaFZORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_prijavaOdjavaFZORow)
            Return rowpl_prijavaOdjavaFZORow
        End Function
        
        ''' <summary>
        ''' Lets a For Each loop run over the table itself. The enumerator yields the rows of Rows
        ''' as Object, and they are typed rows because of NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the schema into a new table obtained from CreateInstance. InitVars
        ''' then rebinds the clone's column fields by name to the columns the clone actually holds,
        ''' so its typed properties do not point at this table's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_prijavaOdjavaFZODataTable = CType(MyBase.Clone,pl_prijavaOdjavaFZODataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Used by the base Clone and copy operations so that they produce this typed table rather
        ''' than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_prijavaOdjavaFZODataTable
        End Function
        
        ''' <summary>
        ''' Looks each column up by name. A name missing from the collection leaves its field as
        ''' Nothing, so a later typed property or row accessor would get Nothing. The E-mail lookup
        ''' uses the hyphenated column name, not the field name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnReg_Br = MyBase.Columns("Reg_Br")
            Me.columnDejnost = MyBase.Columns("Dejnost")
            Me.columnMat_br = MyBase.Columns("Mat_br")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnAdresa = MyBase.Columns("Adresa")
            Me.columnDanocen = MyBase.Columns("Danocen")
            Me.columnSmetka = MyBase.Columns("Smetka")
            Me.columnBr_ZdrLeg = MyBase.Columns("Br_ZdrLeg")
            Me.columnMatBr = MyBase.Columns("MatBr")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnMastoReg = MyBase.Columns("MastoReg")
            Me.columnAdresaR = MyBase.Columns("AdresaR")
            Me.columnAdresa2 = MyBase.Columns("Adresa2")
            Me.columnRbrClen = MyBase.Columns("RbrClen")
            Me.columnIme_Clen = MyBase.Columns("Ime_Clen")
            Me.columnMat_brC = MyBase.Columns("Mat_brC")
            Me.columnOpstinaZivee = MyBase.Columns("OpstinaZivee")
            Me._columnE_mail = MyBase.Columns("E-mail")
            Me.columnMesto = MyBase.Columns("Mesto")
            Me.columnIme_StrSprema = MyBase.Columns("Ime_StrSprema")
            Me.columnSrodstvo = MyBase.Columns("Srodstvo")
            Me.columnDatumPrijava = MyBase.Columns("DatumPrijava")
            Me.columnDatumOdjava = MyBase.Columns("DatumOdjava")
        End Sub
        
        ''' <summary>
        ''' Builds the 23 String columns in a fixed order. That order sets the column ordinals used
        ''' positionally by the value-array Add overload. Every column maps as an XML element.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnReg_Br = New Global.System.Data.DataColumn("Reg_Br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnReg_Br)
            Me.columnDejnost = New Global.System.Data.DataColumn("Dejnost", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDejnost)
            Me.columnMat_br = New Global.System.Data.DataColumn("Mat_br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_br)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnAdresa = New Global.System.Data.DataColumn("Adresa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdresa)
            Me.columnDanocen = New Global.System.Data.DataColumn("Danocen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDanocen)
            Me.columnSmetka = New Global.System.Data.DataColumn("Smetka", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSmetka)
            Me.columnBr_ZdrLeg = New Global.System.Data.DataColumn("Br_ZdrLeg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_ZdrLeg)
            Me.columnMatBr = New Global.System.Data.DataColumn("MatBr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMatBr)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnMastoReg = New Global.System.Data.DataColumn("MastoReg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMastoReg)
            Me.columnAdresaR = New Global.System.Data.DataColumn("AdresaR", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdresaR)
            Me.columnAdresa2 = New Global.System.Data.DataColumn("Adresa2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAdresa2)
            Me.columnRbrClen = New Global.System.Data.DataColumn("RbrClen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbrClen)
            Me.columnIme_Clen = New Global.System.Data.DataColumn("Ime_Clen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Clen)
            Me.columnMat_brC = New Global.System.Data.DataColumn("Mat_brC", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_brC)
            Me.columnOpstinaZivee = New Global.System.Data.DataColumn("OpstinaZivee", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpstinaZivee)
            ' The extended properties record the field name used in the table and the column's
            ' user-facing name "E-mail", since the two differ. They are stored with the column's
            ' schema and are not read anywhere in the code shown.
            Me._columnE_mail = New Global.System.Data.DataColumn("E-mail", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me._columnE_mail.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "_columnE_mail")
            Me._columnE_mail.ExtendedProperties.Add("Generator_UserColumnName", "E-mail")
            MyBase.Columns.Add(Me._columnE_mail)
            Me.columnMesto = New Global.System.Data.DataColumn("Mesto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMesto)
            Me.columnIme_StrSprema = New Global.System.Data.DataColumn("Ime_StrSprema", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_StrSprema)
            Me.columnSrodstvo = New Global.System.Data.DataColumn("Srodstvo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrodstvo)
            Me.columnDatumPrijava = New Global.System.Data.DataColumn("DatumPrijava", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumPrijava)
            Me.columnDatumOdjava = New Global.System.Data.DataColumn("DatumOdjava", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatumOdjava)
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row with default column values. It must be passed to
        ''' Addpl_prijavaOdjavaFZORow before it is part of the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_prijavaOdjavaFZORow() As pl_prijavaOdjavaFZORow
            Return CType(Me.NewRow,pl_prijavaOdjavaFZORow)
        End Function
        
        ''' <summary>
        ''' Makes every row this table creates a pl_prijavaOdjavaFZORow. The CType casts in Item, in
        ''' the Add overload and in the row events depend on this.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_prijavaOdjavaFZORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_prijavaOdjavaFZORow)
        End Function
        
        ''' <summary>
        ''' Re-raises the base RowChanged notification as a typed event, and only when a handler is
        ''' attached to the event's hidden pl_prijavaOdjavaFZORowChangedEvent delegate field. Base
        ''' subscribers are notified first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_prijavaOdjavaFZORowChangedEvent) Is Nothing) Then
                RaiseEvent pl_prijavaOdjavaFZORowChanged(Me, New pl_prijavaOdjavaFZORowChangeEvent(CType(e.Row,pl_prijavaOdjavaFZORow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before a row change is accepted. An exception from a base or typed handler here
        ''' stops the change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_prijavaOdjavaFZORowChangingEvent) Is Nothing) Then
                RaiseEvent pl_prijavaOdjavaFZORowChanging(Me, New pl_prijavaOdjavaFZORowChangeEvent(CType(e.Row,pl_prijavaOdjavaFZORow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires after a row is deleted; e.Action tells handlers which operation occurred.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_prijavaOdjavaFZORowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_prijavaOdjavaFZORowDeleted(Me, New pl_prijavaOdjavaFZORowChangeEvent(CType(e.Row,pl_prijavaOdjavaFZORow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Fires before a row is deleted, while its current values can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_prijavaOdjavaFZORowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_prijavaOdjavaFZORowDeleting(Me, New pl_prijavaOdjavaFZORowChangeEvent(CType(e.Row,pl_prijavaOdjavaFZORow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the row out of Rows completely instead of marking it Deleted, so nothing remains
        ''' in the table to record the removal. A row that does not belong to this table throws from
        ''' Rows.Remove.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_prijavaOdjavaFZORow(ByVal row As pl_prijavaOdjavaFZORow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
