Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class pl_IsplataNaObvrznikDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnMat_Br As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnBruto As Global.System.Data.DataColumn
        
        Private columnOdbitoci As Global.System.Data.DataColumn
        
        Private columnOsnovica As Global.System.Data.DataColumn
        
        Private columnDanOsl As Global.System.Data.DataColumn
        
        Private columnPDOsn As Global.System.Data.DataColumn
        
        Private columnPD As Global.System.Data.DataColumn
        
        Private columnNeto As Global.System.Data.DataColumn
        
        Private columnGodMesOd As Global.System.Data.DataColumn
        
        Private columnGodMesDo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_IsplataNaObvrznik"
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
        Public ReadOnly Property Mat_BrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMat_Br
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OdbitociColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOdbitoci
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OsnovicaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOsnovica
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DanOslColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDanOsl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PDOsnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPDOsn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NetoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNeto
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_IsplataNaObvrznikRow
            Get
                Return CType(Me.Rows(index),pl_IsplataNaObvrznikRow)
            End Get
        End Property
        
        Public Event pl_IsplataNaObvrznikRowChanging As pl_IsplataNaObvrznikRowChangeEventHandler
        
        Public Event pl_IsplataNaObvrznikRowChanged As pl_IsplataNaObvrznikRowChangeEventHandler
        
        Public Event pl_IsplataNaObvrznikRowDeleting As pl_IsplataNaObvrznikRowChangeEventHandler
        
        Public Event pl_IsplataNaObvrznikRowDeleted As pl_IsplataNaObvrznikRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_IsplataNaObvrznikRow(ByVal row As pl_IsplataNaObvrznikRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_IsplataNaObvrznikRow(ByVal Sif_Rabot As String, ByVal Mat_Br As String, ByVal ImeRab As String, ByVal Bruto As String, ByVal Odbitoci As String, ByVal Osnovica As String, ByVal DanOsl As String, ByVal PDOsn As String, ByVal PD As String, ByVal Neto As String, ByVal GodMesOd As String, ByVal GodMesDo As String) As pl_IsplataNaObvrznikRow
            Dim rowpl_IsplataNaObvrznikRow As pl_IsplataNaObvrznikRow = CType(Me.NewRow,pl_IsplataNaObvrznikRow)
            Dim columnValuesArray() As Object = New Object() {Sif_Rabot, Mat_Br, ImeRab, Bruto, Odbitoci, Osnovica, DanOsl, PDOsn, PD, Neto, GodMesOd, GodMesDo}
            rowpl_IsplataNaObvrznikRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_IsplataNaObvrznikRow)
            Return rowpl_IsplataNaObvrznikRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_IsplataNaObvrznikDataTable = CType(MyBase.Clone,pl_IsplataNaObvrznikDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_IsplataNaObvrznikDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnMat_Br = MyBase.Columns("Mat_Br")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnBruto = MyBase.Columns("Bruto")
            Me.columnOdbitoci = MyBase.Columns("Odbitoci")
            Me.columnOsnovica = MyBase.Columns("Osnovica")
            Me.columnDanOsl = MyBase.Columns("DanOsl")
            Me.columnPDOsn = MyBase.Columns("PDOsn")
            Me.columnPD = MyBase.Columns("PD")
            Me.columnNeto = MyBase.Columns("Neto")
            Me.columnGodMesOd = MyBase.Columns("GodMesOd")
            Me.columnGodMesDo = MyBase.Columns("GodMesDo")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnMat_Br = New Global.System.Data.DataColumn("Mat_Br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_Br)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnBruto = New Global.System.Data.DataColumn("Bruto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBruto)
            Me.columnOdbitoci = New Global.System.Data.DataColumn("Odbitoci", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOdbitoci)
            Me.columnOsnovica = New Global.System.Data.DataColumn("Osnovica", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOsnovica)
            Me.columnDanOsl = New Global.System.Data.DataColumn("DanOsl", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDanOsl)
            Me.columnPDOsn = New Global.System.Data.DataColumn("PDOsn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPDOsn)
            Me.columnPD = New Global.System.Data.DataColumn("PD", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPD)
            Me.columnNeto = New Global.System.Data.DataColumn("Neto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNeto)
            Me.columnGodMesOd = New Global.System.Data.DataColumn("GodMesOd", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMesOd)
            Me.columnGodMesDo = New Global.System.Data.DataColumn("GodMesDo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMesDo)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_IsplataNaObvrznikRow() As pl_IsplataNaObvrznikRow
            Return CType(Me.NewRow,pl_IsplataNaObvrznikRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_IsplataNaObvrznikRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_IsplataNaObvrznikRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_IsplataNaObvrznikRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_IsplataNaObvrznikRowChanged(Me, New pl_IsplataNaObvrznikRowChangeEvent(CType(e.Row,pl_IsplataNaObvrznikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_IsplataNaObvrznikRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_IsplataNaObvrznikRowChanging(Me, New pl_IsplataNaObvrznikRowChangeEvent(CType(e.Row,pl_IsplataNaObvrznikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_IsplataNaObvrznikRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_IsplataNaObvrznikRowDeleted(Me, New pl_IsplataNaObvrznikRowChangeEvent(CType(e.Row,pl_IsplataNaObvrznikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_IsplataNaObvrznikRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_IsplataNaObvrznikRowDeleting(Me, New pl_IsplataNaObvrznikRowChangeEvent(CType(e.Row,pl_IsplataNaObvrznikRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_IsplataNaObvrznikRow(ByVal row As pl_IsplataNaObvrznikRow)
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
            attribute2.FixedValue = "pl_IsplataNaObvrznikDataTable"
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
    Partial Public Class pl_PreglNenapZadrDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnSif_Zadr As Global.System.Data.DataColumn
        
        Private columnImeZadr As Global.System.Data.DataColumn
        
        Private columniznos As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_PreglNenapZadr"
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
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_ZadrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Zadr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeZadrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeZadr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property iznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columniznos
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_PreglNenapZadrRow
            Get
                Return CType(Me.Rows(index),pl_PreglNenapZadrRow)
            End Get
        End Property
        
        Public Event pl_PreglNenapZadrRowChanging As pl_PreglNenapZadrRowChangeEventHandler
        
        Public Event pl_PreglNenapZadrRowChanged As pl_PreglNenapZadrRowChangeEventHandler
        
        Public Event pl_PreglNenapZadrRowDeleting As pl_PreglNenapZadrRowChangeEventHandler
        
        Public Event pl_PreglNenapZadrRowDeleted As pl_PreglNenapZadrRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_PreglNenapZadrRow(ByVal row As pl_PreglNenapZadrRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_PreglNenapZadrRow(ByVal Sif_Rabot As String, ByVal ImeRab As String, ByVal Sif_Zadr As String, ByVal ImeZadr As String, ByVal iznos As Decimal) As pl_PreglNenapZadrRow
            Dim rowpl_PreglNenapZadrRow As pl_PreglNenapZadrRow = CType(Me.NewRow,pl_PreglNenapZadrRow)
            Dim columnValuesArray() As Object = New Object() {Sif_Rabot, ImeRab, Sif_Zadr, ImeZadr, iznos}
            rowpl_PreglNenapZadrRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_PreglNenapZadrRow)
            Return rowpl_PreglNenapZadrRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_PreglNenapZadrDataTable = CType(MyBase.Clone,pl_PreglNenapZadrDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_PreglNenapZadrDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnSif_Zadr = MyBase.Columns("Sif_Zadr")
            Me.columnImeZadr = MyBase.Columns("ImeZadr")
            Me.columniznos = MyBase.Columns("iznos")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnSif_Zadr = New Global.System.Data.DataColumn("Sif_Zadr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Zadr)
            Me.columnImeZadr = New Global.System.Data.DataColumn("ImeZadr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeZadr)
            Me.columniznos = New Global.System.Data.DataColumn("iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columniznos)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_PreglNenapZadrRow() As pl_PreglNenapZadrRow
            Return CType(Me.NewRow,pl_PreglNenapZadrRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_PreglNenapZadrRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_PreglNenapZadrRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_PreglNenapZadrRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_PreglNenapZadrRowChanged(Me, New pl_PreglNenapZadrRowChangeEvent(CType(e.Row,pl_PreglNenapZadrRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_PreglNenapZadrRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_PreglNenapZadrRowChanging(Me, New pl_PreglNenapZadrRowChangeEvent(CType(e.Row,pl_PreglNenapZadrRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_PreglNenapZadrRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_PreglNenapZadrRowDeleted(Me, New pl_PreglNenapZadrRowChangeEvent(CType(e.Row,pl_PreglNenapZadrRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_PreglNenapZadrRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_PreglNenapZadrRowDeleting(Me, New pl_PreglNenapZadrRowChangeEvent(CType(e.Row,pl_PreglNenapZadrRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_PreglNenapZadrRow(ByVal row As pl_PreglNenapZadrRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
