' A typed DataSet that holds 77 report tables in one in-memory cache. InitClass sets the DataSet's
' name, namespace, culture, constraint and schema-serialization settings, then creates each table,
' stores it in its own field and registers it in Tables. The ShouldSerialize functions stop the
' designer from persisting the table properties. SchemaChanged re-runs InitVars whenever a table
' is removed from the collection. GetTypedDataSetSchema gives XML serialization its schema and
' adds the DataSet's schema to the caller's set only when no identical copy is already there. The
' nested pl_KartPlataDataTable shows the table pattern: constructors that set the table up, and
' typed accessors for its columns.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("Izvestai"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Sets up the whole DataSet in one pass. Settings come first, then each table is created and
    ''' added in turn, so the order of the Add calls fixes each table's index in Tables:
    ''' pl_KartPlata is index 0 and pl_ProsBrVrab, the last one added, is index 76.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' This name matches the XmlRootAttribute on the class, so XML written from the DataSet and
        ' the XML serializer's root element both use "Izvestai".
        Me.DataSetName = "Izvestai"
        Me.Prefix = ""
        ' GetTypedDataSetSchema reuses this namespace as the target of its xs:any element and to
        ' find schemas already in a schema set, so changing it changes which schemas count as this
        ' DataSet's.
        Me.Namespace = "http://tempuri.org/Izvestai.xsd"
        ' Fixes the culture to en-US rather than the machine culture, so string comparison,
        ' sorting and value conversion inside the DataSet behave the same on every computer.
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        ' With constraints enforced, any row change that breaks a unique or foreign-key constraint
        ' throws at once instead of being held until later.
        Me.EnforceConstraints = true
        ' IncludeSchema makes serialized copies of the DataSet carry the full schema with the
        ' data, so a receiver can rebuild the tables without this class.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The field is set before Tables.Add, so the typed field and the entry in Tables point to
        ' the same DataTable object; rows added through either one show up in both.
        Me.tablepl_KartPlata = New pl_KartPlataDataTable()
        ' MyBase.Tables is used because it is the collection DataSet itself owns; the tables added
        ' here become the DataSet's Tables entries by this order.
        MyBase.Tables.Add(Me.tablepl_KartPlata)
        Me.tablepl_Rekapitular_DanPrid = New pl_Rekapitular_DanPridDataTable()
        MyBase.Tables.Add(Me.tablepl_Rekapitular_DanPrid)
        Me.tablepl_Pregled_Otsustva = New pl_Pregled_OtsustvaDataTable()
        MyBase.Tables.Add(Me.tablepl_Pregled_Otsustva)
        Me.tablepl_Pregled_VlezIzlez = New pl_Pregled_VlezIzlezDataTable()
        MyBase.Tables.Add(Me.tablepl_Pregled_VlezIzlez)
        Me.tablepl_Rekap_PersDanok = New pl_Rekap_PersDanokDataTable()
        MyBase.Tables.Add(Me.tablepl_Rekap_PersDanok)
        Me.tablepl_SmetkaBanka = New pl_SmetkaBankaDataTable()
        MyBase.Tables.Add(Me.tablepl_SmetkaBanka)
        Me.tablepl_Potvrda = New pl_PotvrdaDataTable()
        MyBase.Tables.Add(Me.tablepl_Potvrda)
        Me.tablepl_IsplatnaSmetka = New pl_IsplatnaSmetkaDataTable()
        MyBase.Tables.Add(Me.tablepl_IsplatnaSmetka)
        Me.tablepl_RekapZadrski = New pl_RekapZadrskiDataTable()
        MyBase.Tables.Add(Me.tablepl_RekapZadrski)
        Me.tablepl_RekapPlata = New pl_RekapPlataDataTable()
        MyBase.Tables.Add(Me.tablepl_RekapPlata)
        Me.tablepl_SpisokFZO = New pl_SpisokFZODataTable()
        MyBase.Tables.Add(Me.tablepl_SpisokFZO)
        Me.tablepl_rekapAvansi = New pl_rekapAvansiDataTable()
        MyBase.Tables.Add(Me.tablepl_rekapAvansi)
        Me.tablepl_rekapDrIsplati = New pl_rekapDrIsplatiDataTable()
        MyBase.Tables.Add(Me.tablepl_rekapDrIsplati)
        Me.tablepl_PregZdravpregl = New pl_PregZdravpreglDataTable()
        MyBase.Tables.Add(Me.tablepl_PregZdravpregl)
        Me.tablepl_ObukiVrab = New pl_ObukiVrabDataTable()
        MyBase.Tables.Add(Me.tablepl_ObukiVrab)
        Me.tablepl_kadrovo = New pl_kadrovoDataTable()
        MyBase.Tables.Add(Me.tablepl_kadrovo)
        Me.tablepl_oprema = New pl_opremaDataTable()
        MyBase.Tables.Add(Me.tablepl_oprema)
        Me.tablepl_DosieVraboten = New pl_DosieVrabotenDataTable()
        MyBase.Tables.Add(Me.tablepl_DosieVraboten)
        Me.tablepl_SpisokOdredeniZarab = New pl_SpisokOdredeniZarabDataTable()
        MyBase.Tables.Add(Me.tablepl_SpisokOdredeniZarab)
        Me.tablepl_KartVrab = New pl_KartVrabDataTable()
        MyBase.Tables.Add(Me.tablepl_KartVrab)
        Me.tablepl_KarticaZadrski = New pl_KarticaZadrskiDataTable()
        MyBase.Tables.Add(Me.tablepl_KarticaZadrski)
        Me.tablepl_PrimVrab = New pl_PrimVrabDataTable()
        MyBase.Tables.Add(Me.tablepl_PrimVrab)
        Me.tablepl_StatIzv = New pl_StatIzvDataTable()
        MyBase.Tables.Add(Me.tablepl_StatIzv)
        Me.tablepl_GodPrijava = New pl_GodPrijavaDataTable()
        MyBase.Tables.Add(Me.tablepl_GodPrijava)
        Me.tablepl_EvalRabot = New pl_EvalRabotDataTable()
        MyBase.Tables.Add(Me.tablepl_EvalRabot)
        Me.tablepl_PregVnZadr = New pl_PregVnZadrDataTable()
        MyBase.Tables.Add(Me.tablepl_PregVnZadr)
        Me.tablepl_ClenSemejstvo = New pl_ClenSemejstvoDataTable()
        MyBase.Tables.Add(Me.tablepl_ClenSemejstvo)
        Me.tablepl_ObrazecNP1 = New pl_ObrazecNP1DataTable()
        MyBase.Tables.Add(Me.tablepl_ObrazecNP1)
        Me.tablepl_ObrazecNP2 = New pl_ObrazecNP2DataTable()
        MyBase.Tables.Add(Me.tablepl_ObrazecNP2)
        Me.tablepl_ObrazecNP3 = New pl_ObrazecNP3DataTable()
        MyBase.Tables.Add(Me.tablepl_ObrazecNP3)
        Me.tablepl_IsplatnaSmetkaNeto = New pl_IsplatnaSmetkaNetoDataTable()
        MyBase.Tables.Add(Me.tablepl_IsplatnaSmetkaNeto)
        Me.tablepl_PregZdravpreglIdni = New pl_PregZdravpreglIdniDataTable()
        MyBase.Tables.Add(Me.tablepl_PregZdravpreglIdni)
        Me.tablepl_EvalRabotAVG = New pl_EvalRabotAVGDataTable()
        MyBase.Tables.Add(Me.tablepl_EvalRabotAVG)
        Me.tablepl_RekapZadrskiOe = New pl_RekapZadrskiOeDataTable()
        MyBase.Tables.Add(Me.tablepl_RekapZadrskiOe)
        Me.tablepl_PrimVrabxml = New pl_PrimVrabxmlDataTable()
        MyBase.Tables.Add(Me.tablepl_PrimVrabxml)
        Me.tablepl_PreglVnZarab = New pl_PreglVnZarabDataTable()
        MyBase.Tables.Add(Me.tablepl_PreglVnZarab)
        Me.tablepl_SpisokPrimanja = New pl_SpisokPrimanjaDataTable()
        MyBase.Tables.Add(Me.tablepl_SpisokPrimanja)
        ' The tables from here on follow the same create-then-add step; each new table must get
        ' both a field assignment and an Add call, or the typed field and the Tables collection
        ' fall out of step.
        Me.tablepl_IsplatnaSmetkaSR = New pl_IsplatnaSmetkaSRDataTable()
        MyBase.Tables.Add(Me.tablepl_IsplatnaSmetkaSR)
        Me.tablepl_RekapPlataSR = New pl_RekapPlataSRDataTable()
        MyBase.Tables.Add(Me.tablepl_RekapPlataSR)
        Me.tablepl_Rekapitular_DanPridSR = New pl_Rekapitular_DanPridSRDataTable()
        MyBase.Tables.Add(Me.tablepl_Rekapitular_DanPridSR)
        Me.tablepl_Spec_PPOPJ = New pl_Spec_PPOPJDataTable()
        MyBase.Tables.Add(Me.tablepl_Spec_PPOPJ)
        Me.tablepl_Spec_PPOD = New pl_Spec_PPODDataTable()
        MyBase.Tables.Add(Me.tablepl_Spec_PPOD)
        Me.tablepl_IsplatnaSmetkaObrazec = New pl_IsplatnaSmetkaObrazecDataTable()
        MyBase.Tables.Add(Me.tablepl_IsplatnaSmetkaObrazec)
        Me.tablepl_Rekap_PPOD = New pl_Rekap_PPODDataTable()
        MyBase.Tables.Add(Me.tablepl_Rekap_PPOD)
        Me.tablepl_VisinaPrimanja = New pl_VisinaPrimanjaDataTable()
        MyBase.Tables.Add(Me.tablepl_VisinaPrimanja)
        Me.tablepl_IsplataNaObvrznik = New pl_IsplataNaObvrznikDataTable()
        MyBase.Tables.Add(Me.tablepl_IsplataNaObvrznik)
        Me.tablepl_PreglNenapZadr = New pl_PreglNenapZadrDataTable()
        MyBase.Tables.Add(Me.tablepl_PreglNenapZadr)
        Me.tablepl_ZadrskiZaNalozi = New pl_ZadrskiZaNaloziDataTable()
        MyBase.Tables.Add(Me.tablepl_ZadrskiZaNalozi)
        Me.tablepl_DanociZaKnizi = New pl_DanociZaKniziDataTable()
        MyBase.Tables.Add(Me.tablepl_DanociZaKnizi)
        Me.tablepl_Rekap_PersDanokSR = New pl_Rekap_PersDanokSRDataTable()
        MyBase.Tables.Add(Me.tablepl_Rekap_PersDanokSR)
        Me.tablepl_VozrastVraboteni = New pl_VozrastVraboteniDataTable()
        MyBase.Tables.Add(Me.tablepl_VozrastVraboteni)
        Me.tablepl_ObrazovanieVraboteni = New pl_ObrazovanieVraboteniDataTable()
        MyBase.Tables.Add(Me.tablepl_ObrazovanieVraboteni)
        Me.tablepl_rekap_persdanok_opstini = New pl_rekap_persdanok_opstiniDataTable()
        MyBase.Tables.Add(Me.tablepl_rekap_persdanok_opstini)
        Me.tablepl_RekapProgrami = New pl_RekapProgramiDataTable()
        MyBase.Tables.Add(Me.tablepl_RekapProgrami)
        Me.tablepl_PreglProgramGodMes = New pl_PreglProgramGodMesDataTable()
        MyBase.Tables.Add(Me.tablepl_PreglProgramGodMes)
        Me.tablepl_PromenaStaz = New pl_PromenaStazDataTable()
        MyBase.Tables.Add(Me.tablepl_PromenaStaz)
        Me.tablepl_SpecTrezor = New pl_SpecTrezorDataTable()
        MyBase.Tables.Add(Me.tablepl_SpecTrezor)
        Me.tablepl_rekapsati = New pl_rekapsatiDataTable()
        MyBase.Tables.Add(Me.tablepl_rekapsati)
        Me.tablepl_IzrabPoNorma = New pl_IzrabPoNormaDataTable()
        MyBase.Tables.Add(Me.tablepl_IzrabPoNorma)
        Me.tablepl_IzrabPoNormaZbirno = New pl_IzrabPoNormaZbirnoDataTable()
        MyBase.Tables.Add(Me.tablepl_IzrabPoNormaZbirno)
        Me.tablepl_IsplataNaObvrznikZbirno = New pl_IsplataNaObvrznikZbirnoDataTable()
        MyBase.Tables.Add(Me.tablepl_IsplataNaObvrznikZbirno)
        Me.tablepl_KartDrIsplati = New pl_KartDrIsplatiDataTable()
        MyBase.Tables.Add(Me.tablepl_KartDrIsplati)
        Me.tablepl_OperacListaArt = New pl_OperacListaArtDataTable()
        MyBase.Tables.Add(Me.tablepl_OperacListaArt)
        Me.tablepl_IzrabPoNormaNadminati = New pl_IzrabPoNormaNadminatiDataTable()
        MyBase.Tables.Add(Me.tablepl_IzrabPoNormaNadminati)
        Me.tablepl_ObrazecNP1_1 = New pl_ObrazecNP1_1DataTable()
        MyBase.Tables.Add(Me.tablepl_ObrazecNP1_1)
        Me.tablepl_AktRabotGodMes = New pl_AktRabotGodMesDataTable()
        MyBase.Tables.Add(Me.tablepl_AktRabotGodMes)
        Me.tablepl_IzvStaz = New pl_IzvStazDataTable()
        MyBase.Tables.Add(Me.tablepl_IzvStaz)
        Me.tablepl_prijavaOdjavaFZO = New pl_prijavaOdjavaFZODataTable()
        MyBase.Tables.Add(Me.tablepl_prijavaOdjavaFZO)
        Me.tablepl_PreglStazKartVrab = New pl_PreglStazKartVrabDataTable()
        MyBase.Tables.Add(Me.tablepl_PreglStazKartVrab)
        Me.tablepl_SpisokBonoviPrevoz = New pl_SpisokBonoviPrevozDataTable()
        MyBase.Tables.Add(Me.tablepl_SpisokBonoviPrevoz)
        Me.tablepl_RekapPlataKS = New pl_RekapPlataKSDataTable()
        MyBase.Tables.Add(Me.tablepl_RekapPlataKS)
        Me.tablepl_Rekap_PersDanokKS = New pl_Rekap_PersDanokKSDataTable()
        MyBase.Tables.Add(Me.tablepl_Rekap_PersDanokKS)
        Me.tablepl_PreglVnZarabKS = New pl_PreglVnZarabKSDataTable()
        MyBase.Tables.Add(Me.tablepl_PreglVnZarabKS)
        Me.tablepl_PecResenijaVrab = New pl_PecResenijaVrabDataTable()
        MyBase.Tables.Add(Me.tablepl_PecResenijaVrab)
        Me.tablepl_RekapPlata_PoOrged = New pl_RekapPlata_PoOrgedDataTable()
        MyBase.Tables.Add(Me.tablepl_RekapPlata_PoOrged)
        Me.tablepl_PresmVremeVrab = New pl_PresmVremeVrabDataTable()
        MyBase.Tables.Add(Me.tablepl_PresmVremeVrab)
        Me.tablepl_ProsBrVrab = New pl_ProsBrVrabDataTable()
        ' This is the last table added, so it sits at the highest index in Tables.
        MyBase.Tables.Add(Me.tablepl_ProsBrVrab)
    End Sub
    
    ''' <summary>
    ''' The designer serializer and the property grid look up ShouldSerialize methods by name
    ''' through reflection; returning false here keeps the pl_KartPlata table property out of
    ''' generated designer code, since InitClass already builds the table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_KartPlata() As Boolean
        ' The answer is the same in every state of the DataSet, so the property is never persisted
        ' by the designer, even when the table holds rows.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Rekapitular_DanPrid() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Pregled_Otsustva() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Pregled_VlezIzlez() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Rekap_PersDanok() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_SmetkaBanka() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Potvrda() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IsplatnaSmetka() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_RekapZadrski() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_RekapPlata() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_SpisokFZO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_rekapAvansi() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_rekapDrIsplati() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PregZdravpregl() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ObukiVrab() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_kadrovo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_oprema() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_DosieVraboten() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_SpisokOdredeniZarab() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_KartVrab() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_KarticaZadrski() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PrimVrab() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_StatIzv() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_GodPrijava() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_EvalRabot() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PregVnZadr() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ClenSemejstvo() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Each table property has its own function of this form; a new table added in InitClass needs
    ''' a matching function, or the designer may try to persist that property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ObrazecNP1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ObrazecNP2() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ObrazecNP3() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IsplatnaSmetkaNeto() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PregZdravpreglIdni() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_EvalRabotAVG() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_RekapZadrskiOe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PrimVrabxml() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PreglVnZarab() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_SpisokPrimanja() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IsplatnaSmetkaSR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_RekapPlataSR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Rekapitular_DanPridSR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Spec_PPOPJ() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Spec_PPOD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IsplatnaSmetkaObrazec() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Rekap_PPOD() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_VisinaPrimanja() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IsplataNaObvrznik() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PreglNenapZadr() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ZadrskiZaNalozi() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_DanociZaKnizi() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Rekap_PersDanokSR() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_VozrastVraboteni() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ObrazovanieVraboteni() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_rekap_persdanok_opstini() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_RekapProgrami() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PreglProgramGodMes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PromenaStaz() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_SpecTrezor() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_rekapsati() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IzrabPoNorma() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IzrabPoNormaZbirno() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IsplataNaObvrznikZbirno() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_KartDrIsplati() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_OperacListaArt() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IzrabPoNormaNadminati() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ObrazecNP1_1() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_AktRabotGodMes() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_IzvStaz() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_prijavaOdjavaFZO() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PreglStazKartVrab() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_SpisokBonoviPrevoz() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_RekapPlataKS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_Rekap_PersDanokKS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PreglVnZarabKS() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PecResenijaVrab() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_RekapPlata_PoOrged() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_PresmVremeVrab() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' This is the last of the ShouldSerialize functions and covers the last table InitClass adds;
    ''' like all the others it always returns false.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializepl_ProsBrVrab() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reacts to changes in a collection. Only a Remove action does anything: removing a table runs
    ''' InitVars, while Add and Refresh actions pass through with no effect.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' For example, calling Tables.Remove on one table raises a change with Action Remove and
        ' reaches InitVars, whereas Tables.Add raises Add and is ignored here.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' XmlSchemaProviderAttribute on the class names this shared function, and the XML serializer
    ''' calls it to get the DataSet's type. It returns a complex type made of a sequence holding one
    ''' xs:any element, and it puts the DataSet's full schema into xs unless a byte-identical copy
    ''' is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A new instance is made only to read its Namespace and its schema. Its settings come from
        ' the DataSet's setup, so they match those of any other Izvestai.
        Dim ds As Izvestai = New Izvestai()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        ' The xs:any accepts elements from the DataSet's own namespace, so the serializer's
        ' content model lets the DataSet write whatever its schema describes.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' GetSchemaSerializable gives the schema of this DataSet's tables. It is compared with
        ' existing schemas and, if no exact copy exists, added to xs.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Checking for the target namespace first skips the stream work when xs has no schema for
        ' this namespace, which goes straight to Add below.
        If xs.Contains(dsSchema.TargetNamespace) Then
            ' s1 holds the serialized DataSet schema, and s2 is reused to hold each candidate
            ' schema from xs in turn; both are closed in the Finally block however the loop exits.
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The DataSet schema is written once, and its bytes are compared with each
                ' candidate below.
                dsSchema.Write(s1)
                ' A schema set can hold more than one schema for the same target namespace, so
                ' every one of them is checked, not just the first.
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' Clearing s2 before each write stops the bytes of an earlier, longer
                    ' candidate from staying at the end and spoiling the comparison.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas of different byte length cannot be identical, so the byte-by-byte
                    ' comparison only runs when the two lengths are equal.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Reads both streams one byte at a time until s1 reaches its end or a pair
                        ' of bytes differs. Because ReadByte moves the position on before the
                        ' test, a difference at byte 120 of 500 leaves s1.Position at 121, not
                        ' 500.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 means every byte matched, so an identical schema
                        ' is already in xs and the type is returned without adding a second copy.
                        ' A mismatch moves on to the next candidate.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The streams are closed here on every path out of the Try, including the early
                ' Return inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when xs has no schema for the namespace, or none of its schemas for that
        ' namespace matched byte for byte; the DataSet's schema is then added to xs.
        xs.Add(dsSchema)
        ' The same type object is returned whether or not the schema was added, so callers always
        ' get the sequence holding one xs:any.
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class pl_KartPlataDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Builds an empty table named "pl_KartPlata", which is the name it has in the DataSet's
        ''' Tables collection and in XML.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "pl_KartPlata"
            ' DataTable implements ISupportInitialize. Wrapping InitClass in BeginInit and EndInit
            ' makes the setup done there be completed together at EndInit rather than step by
            ' step.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies settings from an existing table whose DataSet is set; if table.DataSet is
        ''' Nothing, the comparisons below throw a NullReferenceException. Only the name and
        ''' settings are copied here, with no columns or rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only where the source table overrides
            ' its DataSet's value. A table that just inherits the DataSet's setting therefore
            ' keeps inheriting it.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Cultures are compared by their ToString name. For example, a source table with
            ' "mk-MK" inside a DataSet with "en-US" differs, so the table's locale is copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity have no DataSet-level counterpart to compare with, so
            ' they are always copied from the source table.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' Constructor used during runtime deserialization. The base DataTable first rebuilds the
        ''' table from the SerializationInfo, and only then is InitVars called on the rebuilt table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the stored DataColumn field directly instead of looking the column up by name in
        ''' Columns, so callers get the same object the table holds.
        ''' </summary>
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
        
        ''' <summary>
        ''' Like the other column accessors, this one has no setter; the column object can only be
        ''' assigned from inside the class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ImeRabColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnImeRab
            End Get
        End Property
        
        ''' <summary>
        ''' This is the last column accessor of this table; it follows the same pattern as the
        ''' others and returns its stored field unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GodinaColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGodina
            End Get
        End Property
        
    End Class
    
End Class
