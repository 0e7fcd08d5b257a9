Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_RekapProgramiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event pl_RekapProgramiRowDeleted As pl_RekapProgramiRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_RekapProgramiRow(ByVal row As pl_RekapProgramiRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_RekapProgramiRow(ByVal Sifra As Integer, ByVal SifSubTot As String, ByVal Sifra_Oe As String, ByVal Izn_Neto As Decimal, ByVal Izn_Bruto As Decimal, ByVal Izn_PD As Decimal, ByVal Izn_PIO As Decimal, ByVal Izn_Zdr As Decimal, ByVal Izn_Vrab As Decimal, ByVal Izn_ProfZ As Decimal, ByVal ImeSubTot As String, ByVal ImeTotal As String, ByVal Ime As String) As pl_RekapProgramiRow
            Dim rowpl_RekapProgramiRow As pl_RekapProgramiRow = CType(Me.NewRow,pl_RekapProgramiRow)
            Dim columnValuesArray() As Object = New Object() {Sifra, SifSubTot, Sifra_Oe, Izn_Neto, Izn_Bruto, Izn_PD, Izn_PIO, Izn_Zdr, Izn_Vrab, Izn_ProfZ, ImeSubTot, ImeTotal, Ime}
            rowpl_RekapProgramiRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_RekapProgramiRow)
            Return rowpl_RekapProgramiRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Overloads Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_RekapProgramiDataTable = CType(MyBase.Clone,pl_RekapProgramiDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_RekapProgramiDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra = MyBase.Columns("Sifra")
            Me.columnSifSubTot = MyBase.Columns("SifSubTot")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnIzn_Neto = MyBase.Columns("Izn_Neto")
            Me.columnIzn_Bruto = MyBase.Columns("Izn_Bruto")
            Me.columnIzn_PD = MyBase.Columns("Izn_PD")
            Me.columnIzn_PIO = MyBase.Columns("Izn_PIO")
            Me.columnIzn_Zdr = MyBase.Columns("Izn_Zdr")
            Me.columnIzn_Vrab = MyBase.Columns("Izn_Vrab")
            Me.columnIzn_ProfZ = MyBase.Columns("Izn_ProfZ")
            Me.columnImeSubTot = MyBase.Columns("ImeSubTot")
            Me.columnImeTotal = MyBase.Columns("ImeTotal")
            Me.columnIme = MyBase.Columns("Ime")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra = New Global.System.Data.DataColumn("Sifra", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra)
            Me.columnSifSubTot = New Global.System.Data.DataColumn("SifSubTot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifSubTot)
            Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Oe)
            Me.columnIzn_Neto = New Global.System.Data.DataColumn("Izn_Neto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Neto)
            Me.columnIzn_Bruto = New Global.System.Data.DataColumn("Izn_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Bruto)
            Me.columnIzn_PD = New Global.System.Data.DataColumn("Izn_PD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_PD)
            Me.columnIzn_PIO = New Global.System.Data.DataColumn("Izn_PIO", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_PIO)
            Me.columnIzn_Zdr = New Global.System.Data.DataColumn("Izn_Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Zdr)
            Me.columnIzn_Vrab = New Global.System.Data.DataColumn("Izn_Vrab", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Vrab)
            Me.columnIzn_ProfZ = New Global.System.Data.DataColumn("Izn_ProfZ", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_ProfZ)
            Me.columnImeSubTot = New Global.System.Data.DataColumn("ImeSubTot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeSubTot)
            Me.columnImeTotal = New Global.System.Data.DataColumn("ImeTotal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeTotal)
            Me.columnIme = New Global.System.Data.DataColumn("Ime", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme)
            Me.columnSifra.Caption = "Sif_Opstina"
            Me.columnSifSubTot.Caption = "Ime_Opstina"
            Me.columnSifra_Oe.Caption = "Sifra_Firma"
            Me.columnIzn_Neto.Caption = "GodMes"
            Me.columnIzn_Bruto.Caption = "Iznos"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_RekapProgramiRow() As pl_RekapProgramiRow
            Return CType(Me.NewRow,pl_RekapProgramiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_RekapProgramiRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_RekapProgramiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_RekapProgramiRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_RekapProgramiRowChanged(Me, New pl_RekapProgramiRowChangeEvent(CType(e.Row,pl_RekapProgramiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_RekapProgramiRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_RekapProgramiRowChanging(Me, New pl_RekapProgramiRowChangeEvent(CType(e.Row,pl_RekapProgramiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_RekapProgramiRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_RekapProgramiRowDeleted(Me, New pl_RekapProgramiRowChangeEvent(CType(e.Row,pl_RekapProgramiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_RekapProgramiRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_RekapProgramiRowDeleting(Me, New pl_RekapProgramiRowChangeEvent(CType(e.Row,pl_RekapProgramiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_RekapProgramiRow(ByVal row As pl_RekapProgramiRow)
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
            attribute2.FixedValue = "pl_RekapProgramiDataTable"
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
    Partial Public Class pl_PreglProgramGodMesDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Firma As Global.System.Data.DataColumn
        
        Private columnImeFirma As Global.System.Data.DataColumn
        
        Private columnSif_Rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnSifra_Oe As Global.System.Data.DataColumn
        
        Private columnImeOrg As Global.System.Data.DataColumn
        
        Private columnIzn_Neto As Global.System.Data.DataColumn
        
        Private columnIzn_Bruto As Global.System.Data.DataColumn
        
        Private columnPridonesi As Global.System.Data.DataColumn
        
        Private columnSif_Progr As Global.System.Data.DataColumn
        
        Private columnIme_Progr As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_PreglProgramGodMes"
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
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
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
        Public ReadOnly Property Izn_NetoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Neto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_BrutoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Bruto
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PridonesiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPridonesi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_ProgrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Progr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Ime_ProgrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIme_Progr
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_PreglProgramGodMesRow
            Get
                Return CType(Me.Rows(index),pl_PreglProgramGodMesRow)
            End Get
        End Property
        
        Public Event pl_PreglProgramGodMesRowChanging As pl_PreglProgramGodMesRowChangeEventHandler
        
        Public Event pl_PreglProgramGodMesRowChanged As pl_PreglProgramGodMesRowChangeEventHandler
        
        Public Event pl_PreglProgramGodMesRowDeleting As pl_PreglProgramGodMesRowChangeEventHandler
        
        Public Event pl_PreglProgramGodMesRowDeleted As pl_PreglProgramGodMesRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_PreglProgramGodMesRow(ByVal row As pl_PreglProgramGodMesRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_PreglProgramGodMesRow(ByVal Sifra_Firma As Integer, ByVal ImeFirma As String, ByVal Sif_Rabot As Integer, ByVal ImeRab As String, ByVal GodMes As String, ByVal Sifra_Oe As Integer, ByVal ImeOrg As String, ByVal Izn_Neto As Decimal, ByVal Izn_Bruto As Decimal, ByVal Pridonesi As Decimal, ByVal Sif_Progr As String, ByVal Ime_Progr As String) As pl_PreglProgramGodMesRow
            Dim rowpl_PreglProgramGodMesRow As pl_PreglProgramGodMesRow = CType(Me.NewRow,pl_PreglProgramGodMesRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Firma, ImeFirma, Sif_Rabot, ImeRab, GodMes, Sifra_Oe, ImeOrg, Izn_Neto, Izn_Bruto, Pridonesi, Sif_Progr, Ime_Progr}
            rowpl_PreglProgramGodMesRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_PreglProgramGodMesRow)
            Return rowpl_PreglProgramGodMesRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Overloads Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_PreglProgramGodMesDataTable = CType(MyBase.Clone,pl_PreglProgramGodMesDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_PreglProgramGodMesDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnImeFirma = MyBase.Columns("ImeFirma")
            Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
            Me.columnImeOrg = MyBase.Columns("ImeOrg")
            Me.columnIzn_Neto = MyBase.Columns("Izn_Neto")
            Me.columnIzn_Bruto = MyBase.Columns("Izn_Bruto")
            Me.columnPridonesi = MyBase.Columns("Pridonesi")
            Me.columnSif_Progr = MyBase.Columns("Sif_Progr")
            Me.columnIme_Progr = MyBase.Columns("Ime_Progr")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnImeFirma = New Global.System.Data.DataColumn("ImeFirma", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeFirma)
            Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Oe)
            Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOrg)
            Me.columnIzn_Neto = New Global.System.Data.DataColumn("Izn_Neto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Neto)
            Me.columnIzn_Bruto = New Global.System.Data.DataColumn("Izn_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Bruto)
            Me.columnPridonesi = New Global.System.Data.DataColumn("Pridonesi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPridonesi)
            Me.columnSif_Progr = New Global.System.Data.DataColumn("Sif_Progr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Progr)
            Me.columnIme_Progr = New Global.System.Data.DataColumn("Ime_Progr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIme_Progr)
            Me.columnImeFirma.Caption = "Ime_Firma"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_PreglProgramGodMesRow() As pl_PreglProgramGodMesRow
            Return CType(Me.NewRow,pl_PreglProgramGodMesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_PreglProgramGodMesRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_PreglProgramGodMesRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_PreglProgramGodMesRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_PreglProgramGodMesRowChanged(Me, New pl_PreglProgramGodMesRowChangeEvent(CType(e.Row,pl_PreglProgramGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_PreglProgramGodMesRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_PreglProgramGodMesRowChanging(Me, New pl_PreglProgramGodMesRowChangeEvent(CType(e.Row,pl_PreglProgramGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_PreglProgramGodMesRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_PreglProgramGodMesRowDeleted(Me, New pl_PreglProgramGodMesRowChangeEvent(CType(e.Row,pl_PreglProgramGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_PreglProgramGodMesRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_PreglProgramGodMesRowDeleting(Me, New pl_PreglProgramGodMesRowChangeEvent(CType(e.Row,pl_PreglProgramGodMesRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_PreglProgramGodMesRow(ByVal row As pl_PreglProgramGodMesRow)
            Me.Rows.Remove(row)
        End Sub
        
    End Class
    
End Class
