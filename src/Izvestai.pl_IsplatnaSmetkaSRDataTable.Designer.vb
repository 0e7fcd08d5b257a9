Option Strict Off
Option Explicit On

Partial Public Class Izvestai
	Inherits Global.System.Data.DataSet
	
	Partial Public Class pl_IsplatnaSmetkaSRDataTable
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
		Public ReadOnly Property Sifra_FirmaColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnSifra_Firma
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property Sif_RabotColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnSif_Rabot
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnGodMes
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property StoColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnSto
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
		Public ReadOnly Property ProcentColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnProcent
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property SatiColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnSati
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property BodoviColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnBodovi
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property DoplColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnDopl
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property DenariColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnDenari
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnImeRab
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property Dog_brutoplataColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnDog_brutoplata
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property Izn_BrutoColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnIzn_Bruto
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property IznosColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnIznos
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property Br_PrijavaColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnBr_Prijava
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property VoMesFondSatiColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnVoMesFondSati
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property VredBodColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnVredBod
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property DatumIsplColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnDatumIspl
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
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
		Global.System.ComponentModel.Browsable(false)>  _
		Public ReadOnly Property Count() As Integer
			Get
				Return Me.Rows.Count
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Default ReadOnly Property Item(ByVal index As Integer) As pl_IsplatnaSmetkaSRRow
			Get
				Return CType(Me.Rows(index),pl_IsplatnaSmetkaSRRow)
			End Get
		End Property
		
		Public Event pl_IsplatnaSmetkaSRRowChanging As pl_IsplatnaSmetkaSRRowChangeEventHandler
		
		Public Event pl_IsplatnaSmetkaSRRowChanged As pl_IsplatnaSmetkaSRRowChangeEventHandler
		
		Public Event pl_IsplatnaSmetkaSRRowDeleting As pl_IsplatnaSmetkaSRRowChangeEventHandler
		
		Public Event pl_IsplatnaSmetkaSRRowDeleted As pl_IsplatnaSmetkaSRRowChangeEventHandler
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overloads Sub Addpl_IsplatnaSmetkaSRRow(ByVal row As pl_IsplatnaSmetkaSRRow)
			Me.Rows.Add(row)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overloads Function Addpl_IsplatnaSmetkaSRRow(ByVal Sifra_Firma As Short, ByVal Sif_Rabot As Integer, ByVal GodMes As String, ByVal Sto As String, ByVal Sifra As String, ByVal Opis As String, ByVal Procent As String, ByVal Sati As Decimal, ByVal Bodovi As Decimal, ByVal Dopl As Decimal, ByVal Denari As Decimal, ByVal ImeRab As String, ByVal Dog_brutoplata As Decimal, ByVal Izn_Bruto As Decimal, ByVal Iznos As Decimal, ByVal Br_Prijava As String, ByVal VoMesFondSati As String, ByVal VredBod As Decimal, ByVal DatumIspl As String, ByVal Sifra_Oe As Short, ByVal ImeOrg As String) As pl_IsplatnaSmetkaSRRow
			Dim rowpl_IsplatnaSmetkaSRRow As pl_IsplatnaSmetkaSRRow = CType(Me.NewRow,pl_IsplatnaSmetkaSRRow)
			Dim columnValuesArray() As Object = New Object() {Sifra_Firma, Sif_Rabot, GodMes, Sto, Sifra, Opis, Procent, Sati, Bodovi, Dopl, Denari, ImeRab, Dog_brutoplata, Izn_Bruto, Iznos, Br_Prijava, VoMesFondSati, VredBod, DatumIspl, Sifra_Oe, ImeOrg}
			rowpl_IsplatnaSmetkaSRRow.ItemArray = columnValuesArray
			Me.Rows.Add(rowpl_IsplatnaSmetkaSRRow)
			Return rowpl_IsplatnaSmetkaSRRow
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
			Return Me.Rows.GetEnumerator
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overrides Function Clone() As Global.System.Data.DataTable
			Dim cln As pl_IsplatnaSmetkaSRDataTable = CType(MyBase.Clone,pl_IsplatnaSmetkaSRDataTable)
			cln.InitVars
			Return cln
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
			Return New pl_IsplatnaSmetkaSRDataTable
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Friend Sub InitVars()
			Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
			Me.columnSif_Rabot = MyBase.Columns("Sif_Rabot")
			Me.columnGodMes = MyBase.Columns("GodMes")
			Me.columnSto = MyBase.Columns("Sto")
			Me.columnSifra = MyBase.Columns("Sifra")
			Me.columnOpis = MyBase.Columns("Opis")
			Me.columnProcent = MyBase.Columns("Procent")
			Me.columnSati = MyBase.Columns("Sati")
			Me.columnBodovi = MyBase.Columns("Bodovi")
			Me.columnDopl = MyBase.Columns("Dopl")
			Me.columnDenari = MyBase.Columns("Denari")
			Me.columnImeRab = MyBase.Columns("ImeRab")
			Me.columnDog_brutoplata = MyBase.Columns("Dog_brutoplata")
			Me.columnIzn_Bruto = MyBase.Columns("Izn_Bruto")
			Me.columnIznos = MyBase.Columns("Iznos")
			Me.columnBr_Prijava = MyBase.Columns("Br_Prijava")
			Me.columnVoMesFondSati = MyBase.Columns("VoMesFondSati")
			Me.columnVredBod = MyBase.Columns("VredBod")
			Me.columnDatumIspl = MyBase.Columns("DatumIspl")
			Me.columnSifra_Oe = MyBase.Columns("Sifra_Oe")
			Me.columnImeOrg = MyBase.Columns("ImeOrg")
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Private Sub InitClass()
			Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnSifra_Firma)
			Me.columnSif_Rabot = New Global.System.Data.DataColumn("Sif_Rabot", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnSif_Rabot)
			Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnGodMes)
			Me.columnSto = New Global.System.Data.DataColumn("Sto", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnSto)
			Me.columnSifra = New Global.System.Data.DataColumn("Sifra", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnSifra)
			Me.columnOpis = New Global.System.Data.DataColumn("Opis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnOpis)
			Me.columnProcent = New Global.System.Data.DataColumn("Procent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnProcent)
			Me.columnSati = New Global.System.Data.DataColumn("Sati", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnSati)
			Me.columnBodovi = New Global.System.Data.DataColumn("Bodovi", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnBodovi)
			Me.columnDopl = New Global.System.Data.DataColumn("Dopl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnDopl)
			Me.columnDenari = New Global.System.Data.DataColumn("Denari", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnDenari)
			Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnImeRab)
			Me.columnDog_brutoplata = New Global.System.Data.DataColumn("Dog_brutoplata", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnDog_brutoplata)
			Me.columnIzn_Bruto = New Global.System.Data.DataColumn("Izn_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnIzn_Bruto)
			Me.columnIznos = New Global.System.Data.DataColumn("Iznos", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnIznos)
			Me.columnBr_Prijava = New Global.System.Data.DataColumn("Br_Prijava", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnBr_Prijava)
			Me.columnVoMesFondSati = New Global.System.Data.DataColumn("VoMesFondSati", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnVoMesFondSati)
			Me.columnVredBod = New Global.System.Data.DataColumn("VredBod", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnVredBod)
			Me.columnDatumIspl = New Global.System.Data.DataColumn("DatumIspl", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnDatumIspl)
			Me.columnSifra_Oe = New Global.System.Data.DataColumn("Sifra_Oe", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnSifra_Oe)
			Me.columnImeOrg = New Global.System.Data.DataColumn("ImeOrg", GetType(String), Nothing, Global.System.Data.MappingType.Element)
			MyBase.Columns.Add(Me.columnImeOrg)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Function Newpl_IsplatnaSmetkaSRRow() As pl_IsplatnaSmetkaSRRow
			Return CType(Me.NewRow,pl_IsplatnaSmetkaSRRow)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
			Return New pl_IsplatnaSmetkaSRRow(builder)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Function GetRowType() As Global.System.Type
			Return GetType(pl_IsplatnaSmetkaSRRow)
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowChanged(e)
			If (Not (Me.pl_IsplatnaSmetkaSRRowChangedEvent) Is Nothing) Then
				RaiseEvent pl_IsplatnaSmetkaSRRowChanged(Me, New pl_IsplatnaSmetkaSRRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaSRRow), e.Action))
			End If
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowChanging(e)
			If (Not (Me.pl_IsplatnaSmetkaSRRowChangingEvent) Is Nothing) Then
				RaiseEvent pl_IsplatnaSmetkaSRRowChanging(Me, New pl_IsplatnaSmetkaSRRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaSRRow), e.Action))
			End If
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowDeleted(e)
			If (Not (Me.pl_IsplatnaSmetkaSRRowDeletedEvent) Is Nothing) Then
				RaiseEvent pl_IsplatnaSmetkaSRRowDeleted(Me, New pl_IsplatnaSmetkaSRRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaSRRow), e.Action))
			End If
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
			MyBase.OnRowDeleting(e)
			If (Not (Me.pl_IsplatnaSmetkaSRRowDeletingEvent) Is Nothing) Then
				RaiseEvent pl_IsplatnaSmetkaSRRowDeleting(Me, New pl_IsplatnaSmetkaSRRowChangeEvent(CType(e.Row,pl_IsplatnaSmetkaSRRow), e.Action))
			End If
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub Removepl_IsplatnaSmetkaSRRow(ByVal row As pl_IsplatnaSmetkaSRRow)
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
			attribute2.FixedValue = "pl_IsplatnaSmetkaSRDataTable"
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
	Partial Public Class pl_RekapPlataSRDataTable
		Inherits Global.System.Data.DataTable
		Implements Global.System.Collections.IEnumerable
		
		Private columnSto As Global.System.Data.DataColumn
		
		Private columnSifra As Global.System.Data.DataColumn
		
		Private columnNaziv As Global.System.Data.DataColumn
		
		Private columnProcent As Global.System.Data.DataColumn
		
		Private columnSati As Global.System.Data.DataColumn
		
		Private columnIznos As Global.System.Data.DataColumn
		
		Private columnGodMes As Global.System.Data.DataColumn
		
		Private columnImeRab As Global.System.Data.DataColumn
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Sub New()
			MyBase.New
			Me.TableName = "pl_RekapPlataSR"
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
		Public ReadOnly Property StoColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnSto
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property SifraColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnSifra
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property NazivColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnNaziv
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property ProcentColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnProcent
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
		Public ReadOnly Property GodMesColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnGodMes
			End Get
		End Property
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
			Get
				Return Me.columnImeRab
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
		Public Default ReadOnly Property Item(ByVal index As Integer) As pl_RekapPlataSRRow
			Get
				Return CType(Me.Rows(index),pl_RekapPlataSRRow)
			End Get
		End Property
		
		Public Event pl_RekapPlataSRRowChanging As pl_RekapPlataSRRowChangeEventHandler
		
		Public Event pl_RekapPlataSRRowChanged As pl_RekapPlataSRRowChangeEventHandler
		
		Public Event pl_RekapPlataSRRowDeleting As pl_RekapPlataSRRowChangeEventHandler
		
		Public Event pl_RekapPlataSRRowDeleted As pl_RekapPlataSRRowChangeEventHandler
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overloads Sub Addpl_RekapPlataSRRow(ByVal row As pl_RekapPlataSRRow)
			Me.Rows.Add(row)
		End Sub
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overloads Function Addpl_RekapPlataSRRow(ByVal Sto As String, ByVal Sifra As String, ByVal Naziv As String, ByVal Procent As Short, ByVal Sati As Short, ByVal Iznos As Decimal, ByVal GodMes As String, ByVal ImeRab As String) As pl_RekapPlataSRRow
			Dim rowpl_RekapPlataSRRow As pl_RekapPlataSRRow = CType(Me.NewRow,pl_RekapPlataSRRow)
			Dim columnValuesArray() As Object = New Object() {Sto, Sifra, Naziv, Procent, Sati, Iznos, GodMes, ImeRab}
			rowpl_RekapPlataSRRow.ItemArray = columnValuesArray
			Me.Rows.Add(rowpl_RekapPlataSRRow)
			Return rowpl_RekapPlataSRRow
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
			Return Me.Rows.GetEnumerator
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Public Overrides Function Clone() As Global.System.Data.DataTable
			Dim cln As pl_RekapPlataSRDataTable = CType(MyBase.Clone,pl_RekapPlataSRDataTable)
			cln.InitVars
			Return cln
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
			Return New pl_RekapPlataSRDataTable
		End Function
		
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Friend Sub InitVars()
			Me.columnSto = MyBase.Columns("Sto")
			Me.columnSifra = MyBase.Columns("Sifra")
			Me.columnNaziv = MyBase.Columns("Naziv")
			Me.columnProcent = MyBase.Columns("Procent")
			Me.columnSati = MyBase.Columns("Sati")
			Me.columnIznos = MyBase.Columns("Iznos")
			Me.columnGodMes = MyBase.Columns("GodMes")
			Me.columnImeRab = MyBase.Columns("ImeRab")
		End Sub
		
	End Class
	
End Class
