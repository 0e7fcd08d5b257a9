Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Partial Public Class pl_KartDrIsplatiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event pl_KartDrIsplatiRowChanged As pl_KartDrIsplatiRowChangeEventHandler
        
        Public Event pl_KartDrIsplatiRowDeleting As pl_KartDrIsplatiRowChangeEventHandler
        
        Public Event pl_KartDrIsplatiRowDeleted As pl_KartDrIsplatiRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_KartDrIsplatiRow(ByVal row As pl_KartDrIsplatiRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_KartDrIsplatiRow(ByVal Sifra_Firma As Short, ByVal Sif_rabot As Short, ByVal GodMes As String, ByVal Sif_Isplata As Short, ByVal Iznos_Bruto As Decimal, ByVal Izn_PD As Decimal, ByVal ImeRab As String, ByVal Iznos_Neto As Decimal, ByVal Vid_Isplata As String, ByVal Dan_Osl As Decimal, ByVal Datum As Date) As pl_KartDrIsplatiRow
            Dim rowpl_KartDrIsplatiRow As pl_KartDrIsplatiRow = CType(Me.NewRow,pl_KartDrIsplatiRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Firma, Sif_rabot, GodMes, Sif_Isplata, Iznos_Bruto, Izn_PD, ImeRab, Iznos_Neto, Vid_Isplata, Dan_Osl, Datum}
            rowpl_KartDrIsplatiRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_KartDrIsplatiRow)
            Return rowpl_KartDrIsplatiRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_KartDrIsplatiDataTable = CType(MyBase.Clone,pl_KartDrIsplatiDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_KartDrIsplatiDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Firma = MyBase.Columns("Sifra_Firma")
            Me.columnSif_rabot = MyBase.Columns("Sif_rabot")
            Me.columnGodMes = MyBase.Columns("GodMes")
            Me.columnSif_Isplata = MyBase.Columns("Sif_Isplata")
            Me.columnIznos_Bruto = MyBase.Columns("Iznos_Bruto")
            Me.columnIzn_PD = MyBase.Columns("Izn_PD")
            Me.columnImeRab = MyBase.Columns("ImeRab")
            Me.columnIznos_Neto = MyBase.Columns("Iznos_Neto")
            Me.columnVid_Isplata = MyBase.Columns("Vid_Isplata")
            Me.columnDan_Osl = MyBase.Columns("Dan_Osl")
            Me.columnDatum = MyBase.Columns("Datum")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Firma = New Global.System.Data.DataColumn("Sifra_Firma", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Firma)
            Me.columnSif_rabot = New Global.System.Data.DataColumn("Sif_rabot", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_rabot)
            Me.columnGodMes = New Global.System.Data.DataColumn("GodMes", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGodMes)
            Me.columnSif_Isplata = New Global.System.Data.DataColumn("Sif_Isplata", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Isplata)
            Me.columnIznos_Bruto = New Global.System.Data.DataColumn("Iznos_Bruto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos_Bruto)
            Me.columnIzn_PD = New Global.System.Data.DataColumn("Izn_PD", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIzn_PD)
            Me.columnImeRab = New Global.System.Data.DataColumn("ImeRab", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeRab)
            Me.columnIznos_Neto = New Global.System.Data.DataColumn("Iznos_Neto", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIznos_Neto)
            Me.columnVid_Isplata = New Global.System.Data.DataColumn("Vid_Isplata", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVid_Isplata)
            Me.columnDan_Osl = New Global.System.Data.DataColumn("Dan_Osl", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDan_Osl)
            Me.columnDatum = New Global.System.Data.DataColumn("Datum", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDatum)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_KartDrIsplatiRow() As pl_KartDrIsplatiRow
            Return CType(Me.NewRow,pl_KartDrIsplatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_KartDrIsplatiRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_KartDrIsplatiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_KartDrIsplatiRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_KartDrIsplatiRowChanged(Me, New pl_KartDrIsplatiRowChangeEvent(CType(e.Row,pl_KartDrIsplatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_KartDrIsplatiRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_KartDrIsplatiRowChanging(Me, New pl_KartDrIsplatiRowChangeEvent(CType(e.Row,pl_KartDrIsplatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_KartDrIsplatiRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_KartDrIsplatiRowDeleted(Me, New pl_KartDrIsplatiRowChangeEvent(CType(e.Row,pl_KartDrIsplatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_KartDrIsplatiRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_KartDrIsplatiRowDeleting(Me, New pl_KartDrIsplatiRowChangeEvent(CType(e.Row,pl_KartDrIsplatiRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_KartDrIsplatiRow(ByVal row As pl_KartDrIsplatiRow)
            Me.Rows.Remove(row)
        End Sub
        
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
            attribute2.FixedValue = "pl_KartDrIsplatiDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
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
    Partial Public Class pl_OperacListaArtDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSifra_Art As Global.System.Data.DataColumn
        
        Private columnImeArt As Global.System.Data.DataColumn
        
        Private columnSif_Oper As Global.System.Data.DataColumn
        
        Private columnImeOper As Global.System.Data.DataColumn
        
        Private columnBr_Norma As Global.System.Data.DataColumn
        
        Private columnVreme_Izrab As Global.System.Data.DataColumn
        
        Private columnPovtor As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_OperacListaArt"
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
        Public ReadOnly Property Br_NormaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBr_Norma
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Vreme_IzrabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVreme_Izrab
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PovtorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPovtor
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As pl_OperacListaArtRow
            Get
                Return CType(Me.Rows(index),pl_OperacListaArtRow)
            End Get
        End Property
        
        Public Event pl_OperacListaArtRowChanging As pl_OperacListaArtRowChangeEventHandler
        
        Public Event pl_OperacListaArtRowChanged As pl_OperacListaArtRowChangeEventHandler
        
        Public Event pl_OperacListaArtRowDeleting As pl_OperacListaArtRowChangeEventHandler
        
        Public Event pl_OperacListaArtRowDeleted As pl_OperacListaArtRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addpl_OperacListaArtRow(ByVal row As pl_OperacListaArtRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addpl_OperacListaArtRow(ByVal Sifra_Art As Short, ByVal ImeArt As Short, ByVal Sif_Oper As String, ByVal ImeOper As Short, ByVal Br_Norma As Decimal, ByVal Vreme_Izrab As Decimal, ByVal Povtor As String) As pl_OperacListaArtRow
            Dim rowpl_OperacListaArtRow As pl_OperacListaArtRow = CType(Me.NewRow,pl_OperacListaArtRow)
            Dim columnValuesArray() As Object = New Object() {Sifra_Art, ImeArt, Sif_Oper, ImeOper, Br_Norma, Vreme_Izrab, Povtor}
            rowpl_OperacListaArtRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowpl_OperacListaArtRow)
            Return rowpl_OperacListaArtRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As pl_OperacListaArtDataTable = CType(MyBase.Clone,pl_OperacListaArtDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New pl_OperacListaArtDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSifra_Art = MyBase.Columns("Sifra_Art")
            Me.columnImeArt = MyBase.Columns("ImeArt")
            Me.columnSif_Oper = MyBase.Columns("Sif_Oper")
            Me.columnImeOper = MyBase.Columns("ImeOper")
            Me.columnBr_Norma = MyBase.Columns("Br_Norma")
            Me.columnVreme_Izrab = MyBase.Columns("Vreme_Izrab")
            Me.columnPovtor = MyBase.Columns("Povtor")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSifra_Art = New Global.System.Data.DataColumn("Sifra_Art", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSifra_Art)
            Me.columnImeArt = New Global.System.Data.DataColumn("ImeArt", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeArt)
            Me.columnSif_Oper = New Global.System.Data.DataColumn("Sif_Oper", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSif_Oper)
            Me.columnImeOper = New Global.System.Data.DataColumn("ImeOper", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnImeOper)
            Me.columnBr_Norma = New Global.System.Data.DataColumn("Br_Norma", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBr_Norma)
            Me.columnVreme_Izrab = New Global.System.Data.DataColumn("Vreme_Izrab", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVreme_Izrab)
            Me.columnPovtor = New Global.System.Data.DataColumn("Povtor", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPovtor)
            Me.columnSifra_Art.Caption = "Sifra_Art"
            Me.columnImeArt.Caption = "ImeArt"
            Me.columnSif_Oper.Caption = "Sif_Oper"
            Me.columnImeOper.Caption = "ImeOper"
            Me.columnBr_Norma.Caption = "Br_Norma"
            Me.columnVreme_Izrab.Caption = "Vreme_Izrab"
            Me.columnPovtor.Caption = "Povtor"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newpl_OperacListaArtRow() As pl_OperacListaArtRow
            Return CType(Me.NewRow,pl_OperacListaArtRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New pl_OperacListaArtRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(pl_OperacListaArtRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.pl_OperacListaArtRowChangedEvent) Is Nothing) Then
                RaiseEvent pl_OperacListaArtRowChanged(Me, New pl_OperacListaArtRowChangeEvent(CType(e.Row,pl_OperacListaArtRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.pl_OperacListaArtRowChangingEvent) Is Nothing) Then
                RaiseEvent pl_OperacListaArtRowChanging(Me, New pl_OperacListaArtRowChangeEvent(CType(e.Row,pl_OperacListaArtRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.pl_OperacListaArtRowDeletedEvent) Is Nothing) Then
                RaiseEvent pl_OperacListaArtRowDeleted(Me, New pl_OperacListaArtRowChangeEvent(CType(e.Row,pl_OperacListaArtRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.pl_OperacListaArtRowDeletingEvent) Is Nothing) Then
                RaiseEvent pl_OperacListaArtRowDeleting(Me, New pl_OperacListaArtRowChangeEvent(CType(e.Row,pl_OperacListaArtRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removepl_OperacListaArtRow(ByVal row As pl_OperacListaArtRow)
            Me.Rows.Remove(row)
        End Sub
        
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
            attribute2.FixedValue = "pl_OperacListaArtDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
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
    Partial Public Class pl_IzrabPoNormaNadminatiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnSif_rabot As Global.System.Data.DataColumn
        
        Private columnImeRab As Global.System.Data.DataColumn
        
        Private columnDatum As Global.System.Data.DataColumn
        
        Private columnSifra_Smena As Global.System.Data.DataColumn
        
        Private columnBroj_RabN As Global.System.Data.DataColumn
        
        Private columnSifra_Art As Global.System.Data.DataColumn
        
        Private columnImeArt As Global.System.Data.DataColumn
        
        Private columnSif_Oper As Global.System.Data.DataColumn
        
        Private columnImeOper As Global.System.Data.DataColumn
        
        Private columnIzrabKolic As Global.System.Data.DataColumn
        
        Private columnKolicRabNal As Global.System.Data.DataColumn
        
        Private columnPrijaveniPoveke As Global.System.Data.DataColumn
        
    End Class
    
End Class
