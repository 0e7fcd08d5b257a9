Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet

    <Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class pl_PregVnZadrDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnSif_Zadr As Global.System.Data.DataColumn

        Private columnIme_Zadr As Global.System.Data.DataColumn

        Private columnImeRab As Global.System.Data.DataColumn

        Private columnDogovor_br As Global.System.Data.DataColumn

        Private columnImeKup As Global.System.Data.DataColumn

        Private columnVk_Iznos As Global.System.Data.DataColumn

        Private columnPrva_Rata As Global.System.Data.DataColumn

        Private columnMes_Rata As Global.System.Data.DataColumn

        Private columnsif_rabot As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "pl_PregVnZadr"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Sif_ZadrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Zadr
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Ime_ZadrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Zadr
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Dogovor_brColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDogovor_br
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ImeKupColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeKup
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Vk_IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVk_Iznos
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Prva_RataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrva_Rata
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Mes_RataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMes_Rata
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property sif_rabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsif_rabot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_PregVnZadrRow
            Get
                Return CType(Me.Rows(index), pl_PregVnZadrRow)
            End Get
        End Property

        Public Event pl_PregVnZadrRowChanging As pl_PregVnZadrRowChangeEventHandler

        Public Event pl_PregVnZadrRowChanged As pl_PregVnZadrRowChangeEventHandler

        Public Event pl_PregVnZadrRowDeleting As pl_PregVnZadrRowChangeEventHandler

        Public Event pl_PregVnZadrRowDeleted As pl_PregVnZadrRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub Addpl_PregVnZadrRow(ByVal row As pl_PregVnZadrRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function Addpl_PregVnZadrRow(ByVal Sif_Zadr As String, ByVal Ime_Zadr As String, ByVal ImeRab As String, ByVal Dogovor_br As String, ByVal ImeKup As String, ByVal Vk_Iznos As Decimal, ByVal Prva_Rata As Decimal, ByVal Mes_Rata As Decimal, ByVal sif_rabot As Integer) As pl_PregVnZadrRow
            Dim rowpl_PregVnZadrRow As pl_PregVnZadrRow = CType(Me.NewRow, pl_PregVnZadrRow)
            Dim columnValuesArray() As Object = New Object() {Sif_Zadr, Ime_Zadr, ImeRab, Dogovor_br, ImeKup, Vk_Iznos, Prva_Rata, Mes_Rata, sif_rabot}
            rowpl_PregVnZadrRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_PregVnZadrRow)
            Return rowpl_PregVnZadrRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_PregVnZadrDataTable = CType(MyBase.Clone, pl_PregVnZadrDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_PregVnZadrDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnSif_Zadr = MyBase.Columns("Sif_Zadr")
            Me.columnIme_Zadr = MyBase.Columns("Ime_Zadr")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDogovor_br = MyBase.Columns("Dogovor_br")
            Me.columnImeKup = MyBase.Columns("ImeKup")
            Me.columnVk_Iznos = MyBase.Columns("Vk_Iznos")
            Me.columnPrva_Rata = MyBase.Columns("Prva_Rata")
            Me.columnMes_Rata = MyBase.Columns("Mes_Rata")
            Me.columnsif_rabot = MyBase.Columns("sif_rabot")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnSif_Zadr = New Global.System.Data.DataColumn("Sif_Zadr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Zadr)
            Me.columnIme_Zadr = New Global.System.Data.DataColumn("Ime_Zadr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Zadr)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDogovor_br = New Global.System.Data.DataColumn("Dogovor_br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDogovor_br)
            Me.columnImeKup = New Global.System.Data.DataColumn("ImeKup", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeKup)
            Me.columnVk_Iznos = New Global.System.Data.DataColumn("Vk_Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVk_Iznos)
            Me.columnPrva_Rata = New Global.System.Data.DataColumn("Prva_Rata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrva_Rata)
            Me.columnMes_Rata = New Global.System.Data.DataColumn("Mes_Rata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMes_Rata)
            Me.columnsif_rabot = New Global.System.Data.DataColumn("sif_rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsif_rabot)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Newpl_PregVnZadrRow() As pl_PregVnZadrRow
            Return CType(Me.NewRow, pl_PregVnZadrRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_PregVnZadrRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_PregVnZadrRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_PregVnZadrRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_PregVnZadrRowChanged(Me, New pl_PregVnZadrRowChangeEvent(CType(e.Row, pl_PregVnZadrRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_PregVnZadrRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_PregVnZadrRowChanging(Me, New pl_PregVnZadrRowChangeEvent(CType(e.Row, pl_PregVnZadrRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_PregVnZadrRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_PregVnZadrRowDeleted(Me, New pl_PregVnZadrRowChangeEvent(CType(e.Row, pl_PregVnZadrRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_PregVnZadrRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_PregVnZadrRowDeleting(Me, New pl_PregVnZadrRowChangeEvent(CType(e.Row, pl_PregVnZadrRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Removepl_PregVnZadrRow(ByVal row As pl_PregVnZadrRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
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
            attribute2.FixedValue = "pl_PregVnZadrDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Partial Public Class pl_ClenSemejstvoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnSif_rabot As Global.System.Data.DataColumn

        Private columnImeRab As Global.System.Data.DataColumn

        Private columnRbrClen As Global.System.Data.DataColumn

        Private columnIme_Clen As Global.System.Data.DataColumn

        Private columnPol As Global.System.Data.DataColumn

        Private columnDatum_Rag As Global.System.Data.DataColumn

        Private columnSrodstvo As Global.System.Data.DataColumn

        Private columnOsiguran As Global.System.Data.DataColumn

        Private columnMat_Br As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "pl_ClenSemejstvo"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Sif_rabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_rabot
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property RbrClenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRbrClen
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Ime_ClenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Clen
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property PolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPol
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Datum_RagColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatum_Rag
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property SrodstvoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSrodstvo
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property OsiguranColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsiguran
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Mat_BrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMat_Br
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_ClenSemejstvoRow
            Get
                Return CType(Me.Rows(index), pl_ClenSemejstvoRow)
            End Get
        End Property

        Public Event pl_ClenSemejstvoRowChanging As pl_ClenSemejstvoRowChangeEventHandler

        Public Event pl_ClenSemejstvoRowChanged As pl_ClenSemejstvoRowChangeEventHandler

        Public Event pl_ClenSemejstvoRowDeleting As pl_ClenSemejstvoRowChangeEventHandler

        Public Event pl_ClenSemejstvoRowDeleted As pl_ClenSemejstvoRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub Addpl_ClenSemejstvoRow(ByVal row As pl_ClenSemejstvoRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function Addpl_ClenSemejstvoRow(ByVal Sif_rabot As Short, ByVal ImeRab As String, ByVal RbrClen As Short, ByVal Ime_Clen As String, ByVal Pol As String, ByVal Datum_Rag As Date, ByVal Srodstvo As String, ByVal Osiguran As String, ByVal Mat_Br As String) As pl_ClenSemejstvoRow
            Dim rowpl_ClenSemejstvoRow As pl_ClenSemejstvoRow = CType(Me.NewRow, pl_ClenSemejstvoRow)
            Dim columnValuesArray() As Object = New Object() {Sif_rabot, ImeRab, RbrClen, Ime_Clen, Pol, Datum_Rag, Srodstvo, Osiguran, Mat_Br}
            rowpl_ClenSemejstvoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_ClenSemejstvoRow)
            Return rowpl_ClenSemejstvoRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_ClenSemejstvoDataTable = CType(MyBase.Clone, pl_ClenSemejstvoDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_ClenSemejstvoDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnSif_rabot = MyBase.Columns("Sif_rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnRbrClen = MyBase.Columns("RbrClen")
            Me.columnIme_Clen = MyBase.Columns("Ime_Clen")
            Me.columnPol = MyBase.Columns("Pol")
            Me.columnDatum_Rag = MyBase.Columns("Datum_Rag")
            Me.columnSrodstvo = MyBase.Columns("Srodstvo")
            Me.columnOsiguran = MyBase.Columns("Osiguran")
            Me.columnMat_Br = MyBase.Columns("Mat_Br")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnSif_rabot = New Global.System.Data.DataColumn("Sif_rabot", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnRbrClen = New Global.System.Data.DataColumn("RbrClen", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRbrClen)
            Me.columnIme_Clen = New Global.System.Data.DataColumn("Ime_Clen", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Clen)
            Me.columnPol = New Global.System.Data.DataColumn("Pol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPol)
            Me.columnDatum_Rag = New Global.System.Data.DataColumn("Datum_Rag", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum_Rag)
            Me.columnSrodstvo = New Global.System.Data.DataColumn("Srodstvo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSrodstvo)
            Me.columnOsiguran = New Global.System.Data.DataColumn("Osiguran", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsiguran)
            Me.columnMat_Br = New Global.System.Data.DataColumn("Mat_Br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_Br)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Newpl_ClenSemejstvoRow() As pl_ClenSemejstvoRow
            Return CType(Me.NewRow, pl_ClenSemejstvoRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_ClenSemejstvoRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_ClenSemejstvoRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_ClenSemejstvoRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_ClenSemejstvoRowChanged(Me, New pl_ClenSemejstvoRowChangeEvent(CType(e.Row, pl_ClenSemejstvoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_ClenSemejstvoRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_ClenSemejstvoRowChanging(Me, New pl_ClenSemejstvoRowChangeEvent(CType(e.Row, pl_ClenSemejstvoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_ClenSemejstvoRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_ClenSemejstvoRowDeleted(Me, New pl_ClenSemejstvoRowChangeEvent(CType(e.Row, pl_ClenSemejstvoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_ClenSemejstvoRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_ClenSemejstvoRowDeleting(Me, New pl_ClenSemejstvoRowChangeEvent(CType(e.Row, pl_ClenSemejstvoRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Removepl_ClenSemejstvoRow(ByVal row As pl_ClenSemejstvoRow)
            Me.Rows.Remove(row)
        End Sub

    End Class

End Class
