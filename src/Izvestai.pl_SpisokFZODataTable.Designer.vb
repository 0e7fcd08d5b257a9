Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_SpisokFZODataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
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
        Public ReadOnly Property rbrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrbr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_RabotColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Rabot
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrezimeImeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrezimeIme
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Mat_BrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMat_Br
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R_DenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_Dena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R_SatiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_Sati
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property R_IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnR_Iznos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property B_DenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnB_Dena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property B_SatiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnB_Sati
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property B_IznosColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnB_Iznos
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SatiFondColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSatiFond
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VkupnoNetoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVkupnoNeto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Dan_OslColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDan_Osl
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_PDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_PD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_PIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_PIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_Dopl_PIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Dopl_PIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_ZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Zdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_Dopl_ZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Dopl_Zdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_Dopol_ZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Dopol_Zdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_Dopl_Dopol_ZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Dopl_Dopol_Zdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_VrabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Vrab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_Dopl_VrabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Dopl_Vrab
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_SpisokFZORow
            Get
                Return CType(Me.Rows(index),pl_SpisokFZORow)
            End Get
        End Property
        
        Public Event pl_SpisokFZORowChanging As pl_SpisokFZORowChangeEventHandler
        
        Public Event pl_SpisokFZORowChanged As pl_SpisokFZORowChangeEventHandler
        
        Public Event pl_SpisokFZORowDeleting As pl_SpisokFZORowChangeEventHandler
        
        Public Event pl_SpisokFZORowDeleted As pl_SpisokFZORowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_SpisokFZORow(ByVal row As pl_SpisokFZORow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_SpisokFZORow( _
                    ByVal rbr As Short,  _
                    ByVal Sif_Rabot As Long,  _
                    ByVal PrezimeIme As String,  _
                    ByVal Mat_Br As String,  _
                    ByVal R_Dena As Short,  _
                    ByVal R_Sati As Short,  _
                    ByVal R_Iznos As Short,  _
                    ByVal B_Dena As Short,  _
                    ByVal B_Sati As Short,  _
                    ByVal B_Iznos As Decimal,  _
                    ByVal SatiFond As Short,  _
                    ByVal VkupnoNeto As Decimal,  _
                    ByVal Dan_Osl As Decimal,  _
                    ByVal Izn_PD As Decimal,  _
                    ByVal Bruto As Decimal,  _
                    ByVal Izn_PIO As Decimal,  _
                    ByVal Izn_Dopl_PIO As Decimal,  _
                    ByVal Izn_Zdr As Decimal,  _
                    ByVal Izn_Dopl_Zdr As Decimal,  _
                    ByVal Izn_Dopol_Zdr As Decimal,  _
                    ByVal Izn_Dopl_Dopol_Zdr As Decimal,  _
                    ByVal Izn_Vrab As Decimal,  _
                    ByVal Izn_Dopl_Vrab As Decimal,  _
                    ByVal GodMes As String) As pl_SpisokFZORow
            Dim rowpl_SpisokFZORow As pl_SpisokFZORow = CType(Me.NewRow,pl_SpisokFZORow)
            Dim columnValuesArray() As Object = New Object() {rbr, Sif_Rabot, PrezimeIme, Mat_Br, R_Dena, R_Sati, R_Iznos, B_Dena, B_Sati, B_Iznos, SatiFond, VkupnoNeto, Dan_Osl, Izn_PD, Bruto, Izn_PIO, Izn_Dopl_PIO, Izn_Zdr, Izn_Dopl_Zdr, Izn_Dopol_Zdr, Izn_Dopl_Dopol_Zdr, Izn_Vrab, Izn_Dopl_Vrab, GodMes}
            rowpl_SpisokFZORow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_SpisokFZORow)
            Return rowpl_SpisokFZORow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_SpisokFZODataTable = CType(MyBase.Clone,pl_SpisokFZODataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_SpisokFZODataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnrbr = MyBase.Columns("rbr")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnPrezimeIme = MyBase.Columns("PrezimeIme")
            Me.columnMat_Br = MyBase.Columns("Mat_Br")
            Me.columnR_Dena = MyBase.Columns("R_Dena")
            Me.columnR_Sati = MyBase.Columns("R_Sati")
            Me.columnR_Iznos = MyBase.Columns("R_Iznos")
            Me.columnB_Dena = MyBase.Columns("B_Dena")
            Me.columnB_Sati = MyBase.Columns("B_Sati")
            Me.columnB_Iznos = MyBase.Columns("B_Iznos")
            Me.columnSatiFond = MyBase.Columns("SatiFond")
            Me.columnVkupnoNeto = MyBase.Columns("VkupnoNeto")
            Me.columnDan_Osl = MyBase.Columns("Dan_Osl")
            Me.columnIzn_PD = MyBase.Columns("Izn_PD")
            Me.columnBruto = MyBase.Columns("Bruto")
            Me.columnIzn_PIO = MyBase.Columns("Izn_PIO")
            Me.columnIzn_Dopl_PIO = MyBase.Columns("Izn_Dopl_PIO")
            Me.columnIzn_Zdr = MyBase.Columns("Izn_Zdr")
            Me.columnIzn_Dopl_Zdr = MyBase.Columns("Izn_Dopl_Zdr")
            Me.columnIzn_Dopol_Zdr = MyBase.Columns("Izn_Dopol_Zdr")
            Me.columnIzn_Dopl_Dopol_Zdr = MyBase.Columns("Izn_Dopl_Dopol_Zdr")
            Me.columnIzn_Vrab = MyBase.Columns("Izn_Vrab")
            Me.columnIzn_Dopl_Vrab = MyBase.Columns("Izn_Dopl_Vrab")
            Me.columnGodMes = MyBase.Columns("GodMes")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnrbr = New Global.System.Data.DataColumn("rbr", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrbr)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnPrezimeIme = New Global.System.Data.DataColumn("PrezimeIme", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrezimeIme)
            Me.columnMat_Br = New Global.System.Data.DataColumn("Mat_Br", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMat_Br)
            Me.columnR_Dena = New Global.System.Data.DataColumn("R_Dena", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_Dena)
            Me.columnR_Sati = New Global.System.Data.DataColumn("R_Sati", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_Sati)
            Me.columnR_Iznos = New Global.System.Data.DataColumn("R_Iznos", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnR_Iznos)
            Me.columnB_Dena = New Global.System.Data.DataColumn("B_Dena", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB_Dena)
            Me.columnB_Sati = New Global.System.Data.DataColumn("B_Sati", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB_Sati)
            Me.columnB_Iznos = New Global.System.Data.DataColumn("B_Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnB_Iznos)
            Me.columnSatiFond = New Global.System.Data.DataColumn("SatiFond", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSatiFond)
            Me.columnVkupnoNeto = New Global.System.Data.DataColumn("VkupnoNeto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVkupnoNeto)
            Me.columnDan_Osl = New Global.System.Data.DataColumn("Dan_Osl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDan_Osl)
            Me.columnIzn_PD = New Global.System.Data.DataColumn("Izn_PD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_PD)
            Me.columnBruto = New Global.System.Data.DataColumn("Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBruto)
            Me.columnIzn_PIO = New Global.System.Data.DataColumn("Izn_PIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_PIO)
            Me.columnIzn_Dopl_PIO = New Global.System.Data.DataColumn("Izn_Dopl_PIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Dopl_PIO)
            Me.columnIzn_Zdr = New Global.System.Data.DataColumn("Izn_Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Zdr)
            Me.columnIzn_Dopl_Zdr = New Global.System.Data.DataColumn("Izn_Dopl_Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Dopl_Zdr)
            Me.columnIzn_Dopol_Zdr = New Global.System.Data.DataColumn("Izn_Dopol_Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Dopol_Zdr)
            Me.columnIzn_Dopl_Dopol_Zdr = New Global.System.Data.DataColumn("Izn_Dopl_Dopol_Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Dopl_Dopol_Zdr)
            Me.columnIzn_Vrab = New Global.System.Data.DataColumn("Izn_Vrab", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Vrab)
            Me.columnIzn_Dopl_Vrab = New Global.System.Data.DataColumn("Izn_Dopl_Vrab", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Dopl_Vrab)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_SpisokFZORow() As pl_SpisokFZORow
            Return CType(Me.NewRow,pl_SpisokFZORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_SpisokFZORow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_SpisokFZORow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_SpisokFZORowChangedEvent) Is Nothing) Then
                RaiseEvent pl_SpisokFZORowChanged(Me, New pl_SpisokFZORowChangeEvent(CType(e.Row,pl_SpisokFZORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_SpisokFZORowChangingEvent) Is Nothing) Then
                RaiseEvent pl_SpisokFZORowChanging(Me, New pl_SpisokFZORowChangeEvent(CType(e.Row,pl_SpisokFZORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_SpisokFZORowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_SpisokFZORowDeleted(Me, New pl_SpisokFZORowChangeEvent(CType(e.Row,pl_SpisokFZORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_SpisokFZORowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_SpisokFZORowDeleting(Me, New pl_SpisokFZORowChangeEvent(CType(e.Row,pl_SpisokFZORow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_SpisokFZORow(ByVal row As pl_SpisokFZORow)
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
            attribute2.FixedValue = "pl_SpisokFZODataTable"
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
    Partial Public Class pl_rekapAvansiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnSif_rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnSif_zadr As Global.System.Data.DataColumn
        
        Private columnIznos As Global.System.Data.DataColumn
        
        Private columnProcent As Global.System.Data.DataColumn
        
        Private columnIzn_PD As Global.System.Data.DataColumn
        
        Private columnIzn_PIO As Global.System.Data.DataColumn
        
        Private columnIzn_Zdr As Global.System.Data.DataColumn
        
        Private columnIzn_DopolZdr As Global.System.Data.DataColumn
        
        Private columnIzn_Vrab As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_rekapAvansi"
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
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_zadrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_zadr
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
        Public ReadOnly Property Izn_PDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_PD
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_PIOColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_PIO
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_ZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Zdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_DopolZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_DopolZdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_VrabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Vrab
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_rekapAvansiRow
            Get
                Return CType(Me.Rows(index),pl_rekapAvansiRow)
            End Get
        End Property
        
        Public Event pl_rekapAvansiRowChanging As pl_rekapAvansiRowChangeEventHandler
        
        Public Event pl_rekapAvansiRowChanged As pl_rekapAvansiRowChangeEventHandler
        
        Public Event pl_rekapAvansiRowDeleting As pl_rekapAvansiRowChangeEventHandler
        
        Public Event pl_rekapAvansiRowDeleted As pl_rekapAvansiRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_rekapAvansiRow(ByVal row As pl_rekapAvansiRow)
            Me.Rows.Add(row)
        End Sub
        
    End Class
    
End Class
