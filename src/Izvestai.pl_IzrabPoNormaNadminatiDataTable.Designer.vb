Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_IzrabPoNormaNadminatiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_IzrabPoNormaNadminati"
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
        Public ReadOnly Property Sifra_SmenaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Smena
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Broj_RabNColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBroj_RabN
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sifra_ArtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSifra_Art
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeArtColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeArt
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Sif_OperColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSif_Oper
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeOperColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeOper
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IzrabKolicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzrabKolic
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property KolicRabNalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnKolicRabNal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrijaveniPovekeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrijaveniPoveke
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_IzrabPoNormaNadminatiRow
            Get
                Return CType(Me.Rows(index),pl_IzrabPoNormaNadminatiRow)
            End Get
        End Property
        
        Public Event pl_IzrabPoNormaNadminatiRowChanging As pl_IzrabPoNormaNadminatiRowChangeEventHandler
        
        Public Event pl_IzrabPoNormaNadminatiRowChanged As pl_IzrabPoNormaNadminatiRowChangeEventHandler
        
        Public Event pl_IzrabPoNormaNadminatiRowDeleting As pl_IzrabPoNormaNadminatiRowChangeEventHandler
        
        Public Event pl_IzrabPoNormaNadminatiRowDeleted As pl_IzrabPoNormaNadminatiRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_IzrabPoNormaNadminatiRow(ByVal row As pl_IzrabPoNormaNadminatiRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_IzrabPoNormaNadminatiRow( _
                    ByVal Sif_rabot As Integer,  _
                    ByVal ImeRab As String,  _
                    ByVal Datum As Date,  _
                    ByVal Sifra_Smena As String,  _
                    ByVal Broj_RabN As Integer,  _
                    ByVal Sifra_Art As String,  _
                    ByVal ImeArt As String,  _
                    ByVal Sif_Oper As String,  _
                    ByVal ImeOper As String,  _
                    ByVal IzrabKolic As Decimal,  _
                    ByVal KolicRabNal As Decimal,  _
                    ByVal PrijaveniPoveke As Decimal) As pl_IzrabPoNormaNadminatiRow
            Dim rowpl_IzrabPoNormaNadminatiRow As pl_IzrabPoNormaNadminatiRow = CType(Me.NewRow,pl_IzrabPoNormaNadminatiRow)
            Dim columnValuesArray() As Object = New Object() {Sif_rabot, ImeRab, Datum, Sifra_Smena, Broj_RabN, Sifra_Art, ImeArt, Sif_Oper, ImeOper, IzrabKolic, KolicRabNal, PrijaveniPoveke}
            rowpl_IzrabPoNormaNadminatiRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_IzrabPoNormaNadminatiRow)
            Return rowpl_IzrabPoNormaNadminatiRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_IzrabPoNormaNadminatiDataTable = CType(MyBase.Clone,pl_IzrabPoNormaNadminatiDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_IzrabPoNormaNadminatiDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSif_rabot = MyBase.Columns("Sif_rabot")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnDatum = MyBase.Columns("Datum")
            Me.columnSifra_Smena = MyBase.Columns("Sifra_Smena")
            Me.columnBroj_RabN = MyBase.Columns("Broj_RabN")
            Me.columnSifra_Art = MyBase.Columns("Sifra_Art")
            Me.columnImeArt = MyBase.Columns("ImeArt")
            Me.columnSif_Oper = MyBase.Columns("Sif_Oper")
            Me.columnImeOper = MyBase.Columns("ImeOper")
            Me.columnIzrabKolic = MyBase.Columns("IzrabKolic")
            Me.columnKolicRabNal = MyBase.Columns("KolicRabNal")
            Me.columnPrijaveniPoveke = MyBase.Columns("PrijaveniPoveke")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSif_rabot = New Global.System.Data.DataColumn("Sif_rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_rabot)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
            Me.columnSifra_Smena = New Global.System.Data.DataColumn("Sifra_Smena", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Smena)
            Me.columnBroj_RabN = New Global.System.Data.DataColumn("Broj_RabN", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBroj_RabN)
            Me.columnSifra_Art = New Global.System.Data.DataColumn("Sifra_Art", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Art)
            Me.columnImeArt = New Global.System.Data.DataColumn("ImeArt", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeArt)
            Me.columnSif_Oper = New Global.System.Data.DataColumn("Sif_Oper", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Oper)
            Me.columnImeOper = New Global.System.Data.DataColumn("ImeOper", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOper)
            Me.columnIzrabKolic = New Global.System.Data.DataColumn("IzrabKolic", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzrabKolic)
            Me.columnKolicRabNal = New Global.System.Data.DataColumn("KolicRabNal", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnKolicRabNal)
            Me.columnPrijaveniPoveke = New Global.System.Data.DataColumn("PrijaveniPoveke", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrijaveniPoveke)
            Me.columnDatum.Caption = "RbrClen"
            Me.columnSifra_Smena.Caption = "Ime_Clen"
            Me.columnBroj_RabN.Caption = "Pol"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_IzrabPoNormaNadminatiRow() As pl_IzrabPoNormaNadminatiRow
            Return CType(Me.NewRow,pl_IzrabPoNormaNadminatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_IzrabPoNormaNadminatiRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_IzrabPoNormaNadminatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_IzrabPoNormaNadminatiRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_IzrabPoNormaNadminatiRowChanged(Me, New pl_IzrabPoNormaNadminatiRowChangeEvent(CType(e.Row,pl_IzrabPoNormaNadminatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_IzrabPoNormaNadminatiRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_IzrabPoNormaNadminatiRowChanging(Me, New pl_IzrabPoNormaNadminatiRowChangeEvent(CType(e.Row,pl_IzrabPoNormaNadminatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_IzrabPoNormaNadminatiRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_IzrabPoNormaNadminatiRowDeleted(Me, New pl_IzrabPoNormaNadminatiRowChangeEvent(CType(e.Row,pl_IzrabPoNormaNadminatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_IzrabPoNormaNadminatiRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_IzrabPoNormaNadminatiRowDeleting(Me, New pl_IzrabPoNormaNadminatiRowChangeEvent(CType(e.Row,pl_IzrabPoNormaNadminatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_IzrabPoNormaNadminatiRow(ByVal row As pl_IzrabPoNormaNadminatiRow)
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
            attribute2.FixedValue = "pl_IzrabPoNormaNadminatiDataTable"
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
    Partial Public Class pl_ObrazecNP1_1DataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGodMes As Global.System.Data.DataColumn
        
        Private columnRabDenovi As Global.System.Data.DataColumn
        
        Private columnRabCasovi As Global.System.Data.DataColumn
        
        Private columnNetoPlata As Global.System.Data.DataColumn
        
        Private columnIzn_Zdr As Global.System.Data.DataColumn
        
        Private columnDatIsp As Global.System.Data.DataColumn
        
        Private columnVkCasovi As Global.System.Data.DataColumn
        
        Private columnBolDenovi As Global.System.Data.DataColumn
        
        Private columnBolCasovi As Global.System.Data.DataColumn
        
        Private columnNetoPlataBol As Global.System.Data.DataColumn
        
        Private columnRabotVreme As Global.System.Data.DataColumn
        
        Private columnPrekuvCasovi As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_ObrazecNP1_1"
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
        Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodMes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RabDenoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabDenovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RabCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabCasovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NetoPlataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetoPlata
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Izn_ZdrColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIzn_Zdr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DatIspColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDatIsp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VkCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVkCasovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BolDenoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBolDenovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BolCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBolCasovi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NetoPlataBolColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNetoPlataBol
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RabotVremeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRabotVreme
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrekuvCasoviColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrekuvCasovi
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_ObrazecNP1_1Row
            Get
                Return CType(Me.Rows(index),pl_ObrazecNP1_1Row)
            End Get
        End Property
        
        Public Event pl_ObrazecNP1_1RowChanging As pl_ObrazecNP1_1RowChangeEventHandler
        
        Public Event pl_ObrazecNP1_1RowChanged As pl_ObrazecNP1_1RowChangeEventHandler
        
        Public Event pl_ObrazecNP1_1RowDeleting As pl_ObrazecNP1_1RowChangeEventHandler
        
        Public Event pl_ObrazecNP1_1RowDeleted As pl_ObrazecNP1_1RowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_ObrazecNP1_1Row(ByVal row As pl_ObrazecNP1_1Row)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_ObrazecNP1_1Row( _
                    ByVal GodMes As String,  _
                    ByVal RabDenovi As Integer,  _
                    ByVal RabCasovi As Integer,  _
                    ByVal NetoPlata As Decimal,  _
                    ByVal Izn_Zdr As Decimal,  _
                    ByVal DatIsp As Date,  _
                    ByVal VkCasovi As String,  _
                    ByVal BolDenovi As String,  _
                    ByVal BolCasovi As String,  _
                    ByVal NetoPlataBol As String,  _
                    ByVal RabotVreme As String,  _
                    ByVal PrekuvCasovi As String) As pl_ObrazecNP1_1Row
            Dim rowpl_ObrazecNP1_1Row As pl_ObrazecNP1_1Row = CType(Me.NewRow,pl_ObrazecNP1_1Row)
            Dim columnValuesArray() As Object = New Object() {GodMes, RabDenovi, RabCasovi, NetoPlata, Izn_Zdr, DatIsp, VkCasovi, BolDenovi, BolCasovi, NetoPlataBol, RabotVreme, PrekuvCasovi}
            rowpl_ObrazecNP1_1Row.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_ObrazecNP1_1Row)
            Return rowpl_ObrazecNP1_1Row
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_ObrazecNP1_1DataTable = CType(MyBase.Clone,pl_ObrazecNP1_1DataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_ObrazecNP1_1DataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnRabDenovi = MyBase.Columns("RabDenovi")
            Me.columnRabCasovi = MyBase.Columns("RabCasovi")
            Me.columnNetoPlata = MyBase.Columns("NetoPlata")
            Me.columnIzn_Zdr = MyBase.Columns("Izn_Zdr")
            Me.columnDatIsp = MyBase.Columns("DatIsp")
            Me.columnVkCasovi = MyBase.Columns("VkCasovi")
            Me.columnBolDenovi = MyBase.Columns("BolDenovi")
            Me.columnBolCasovi = MyBase.Columns("BolCasovi")
            Me.columnNetoPlataBol = MyBase.Columns("NetoPlataBol")
            Me.columnRabotVreme = MyBase.Columns("RabotVreme")
            Me.columnPrekuvCasovi = MyBase.Columns("PrekuvCasovi")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnRabDenovi = New Global.System.Data.DataColumn("RabDenovi", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabDenovi)
            Me.columnRabCasovi = New Global.System.Data.DataColumn("RabCasovi", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabCasovi)
            Me.columnNetoPlata = New Global.System.Data.DataColumn("NetoPlata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetoPlata)
            Me.columnIzn_Zdr = New Global.System.Data.DataColumn("Izn_Zdr", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_Zdr)
            Me.columnDatIsp = New Global.System.Data.DataColumn("DatIsp", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatIsp)
            Me.columnVkCasovi = New Global.System.Data.DataColumn("VkCasovi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVkCasovi)
            Me.columnBolDenovi = New Global.System.Data.DataColumn("BolDenovi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBolDenovi)
            Me.columnBolCasovi = New Global.System.Data.DataColumn("BolCasovi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBolCasovi)
            Me.columnNetoPlataBol = New Global.System.Data.DataColumn("NetoPlataBol", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNetoPlataBol)
            Me.columnRabotVreme = New Global.System.Data.DataColumn("RabotVreme", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRabotVreme)
            Me.columnPrekuvCasovi = New Global.System.Data.DataColumn("PrekuvCasovi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrekuvCasovi)
        End Sub
        
    End Class
    
End Class
