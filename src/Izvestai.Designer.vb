Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    Private tablepl_KartPlata As pl_KartPlataDataTable

    Private tablepl_Rekapitular_DanPrid As pl_Rekapitular_DanPridDataTable

    Private tablepl_Pregled_Otsustva As pl_Pregled_OtsustvaDataTable

    Private tablepl_Pregled_VlezIzlez As pl_Pregled_VlezIzlezDataTable

    Private tablepl_Rekap_PersDanok As pl_Rekap_PersDanokDataTable

    Private tablepl_SmetkaBanka As pl_SmetkaBankaDataTable

    Private tablepl_Potvrda As pl_PotvrdaDataTable

    Private tablepl_IsplatnaSmetka As pl_IsplatnaSmetkaDataTable

    Private tablepl_RekapZadrski As pl_RekapZadrskiDataTable

    Private tablepl_RekapPlata As pl_RekapPlataDataTable

    Private tablepl_SpisokFZO As pl_SpisokFZODataTable

    Private tablepl_rekapAvansi As pl_rekapAvansiDataTable

    Private tablepl_rekapDrIsplati As pl_rekapDrIsplatiDataTable

    Private tablepl_PregZdravpregl As pl_PregZdravpreglDataTable

    Private tablepl_ObukiVrab As pl_ObukiVrabDataTable

    Private tablepl_kadrovo As pl_kadrovoDataTable

    Private tablepl_oprema As pl_opremaDataTable

    Private tablepl_DosieVraboten As pl_DosieVrabotenDataTable

    Private tablepl_SpisokOdredeniZarab As pl_SpisokOdredeniZarabDataTable

    Private tablepl_KartVrab As pl_KartVrabDataTable

    Private tablepl_KarticaZadrski As pl_KarticaZadrskiDataTable

    Private tablepl_PrimVrab As pl_PrimVrabDataTable

    Private tablepl_StatIzv As pl_StatIzvDataTable

    Private tablepl_GodPrijava As pl_GodPrijavaDataTable

    Private tablepl_EvalRabot As pl_EvalRabotDataTable

    Private tablepl_PregVnZadr As pl_PregVnZadrDataTable

    Private tablepl_ClenSemejstvo As pl_ClenSemejstvoDataTable

    Private tablepl_ObrazecNP1 As pl_ObrazecNP1DataTable

    Private tablepl_ObrazecNP2 As pl_ObrazecNP2DataTable

    Private tablepl_ObrazecNP3 As pl_ObrazecNP3DataTable

    Private tablepl_IsplatnaSmetkaNeto As pl_IsplatnaSmetkaNetoDataTable

    Private tablepl_PregZdravpreglIdni As pl_PregZdravpreglIdniDataTable

    Private tablepl_EvalRabotAVG As pl_EvalRabotAVGDataTable

    Private tablepl_RekapZadrskiOe As pl_RekapZadrskiOeDataTable

    Private tablepl_PrimVrabxml As pl_PrimVrabxmlDataTable

    Private tablepl_PreglVnZarab As pl_PreglVnZarabDataTable

    Private tablepl_SpisokPrimanja As pl_SpisokPrimanjaDataTable

    Private tablepl_IsplatnaSmetkaSR As pl_IsplatnaSmetkaSRDataTable

    Private tablepl_RekapPlataSR As pl_RekapPlataSRDataTable

    Private tablepl_Rekapitular_DanPridSR As pl_Rekapitular_DanPridSRDataTable

    Private tablepl_Spec_PPOPJ As pl_Spec_PPOPJDataTable

    Private tablepl_Spec_PPOD As pl_Spec_PPODDataTable

    Private tablepl_IsplatnaSmetkaObrazec As pl_IsplatnaSmetkaObrazecDataTable

    Private tablepl_Rekap_PPOD As pl_Rekap_PPODDataTable

    Private tablepl_VisinaPrimanja As pl_VisinaPrimanjaDataTable

    Private tablepl_IsplataNaObvrznik As pl_IsplataNaObvrznikDataTable

    Private tablepl_PreglNenapZadr As pl_PreglNenapZadrDataTable

    Private tablepl_ZadrskiZaNalozi As pl_ZadrskiZaNaloziDataTable

    Private tablepl_DanociZaKnizi As pl_DanociZaKniziDataTable

    Private tablepl_Rekap_PersDanokSR As pl_Rekap_PersDanokSRDataTable

    Private tablepl_VozrastVraboteni As pl_VozrastVraboteniDataTable

    Private tablepl_ObrazovanieVraboteni As pl_ObrazovanieVraboteniDataTable

    Private tablepl_rekap_persdanok_opstini As pl_rekap_persdanok_opstiniDataTable

    Private tablepl_RekapProgrami As pl_RekapProgramiDataTable

    Private tablepl_PreglProgramGodMes As pl_PreglProgramGodMesDataTable

    Private tablepl_PromenaStaz As pl_PromenaStazDataTable

    Private tablepl_SpecTrezor As pl_SpecTrezorDataTable

    Private tablepl_rekapsati As pl_rekapsatiDataTable

    Private tablepl_IzrabPoNorma As pl_IzrabPoNormaDataTable

    Private tablepl_IzrabPoNormaZbirno As pl_IzrabPoNormaZbirnoDataTable

    Private tablepl_IsplataNaObvrznikZbirno As pl_IsplataNaObvrznikZbirnoDataTable

    Private tablepl_KartDrIsplati As pl_KartDrIsplatiDataTable

    Private tablepl_OperacListaArt As pl_OperacListaArtDataTable

    Private tablepl_IzrabPoNormaNadminati As pl_IzrabPoNormaNadminatiDataTable

    Private tablepl_ObrazecNP1_1 As pl_ObrazecNP1_1DataTable

    Private tablepl_AktRabotGodMes As pl_AktRabotGodMesDataTable

    Private tablepl_IzvStaz As pl_IzvStazDataTable

    Private tablepl_prijavaOdjavaFZO As pl_prijavaOdjavaFZODataTable

    Private tablepl_PreglStazKartVrab As pl_PreglStazKartVrabDataTable

    Private tablepl_SpisokBonoviPrevoz As pl_SpisokBonoviPrevozDataTable

    Private tablepl_RekapPlataKS As pl_RekapPlataKSDataTable

    Private tablepl_Rekap_PersDanokKS As pl_Rekap_PersDanokKSDataTable

    Private tablepl_PreglVnZarabKS As pl_PreglVnZarabKSDataTable

    Private tablepl_PecResenijaVrab As pl_PecResenijaVrabDataTable

    Private tablepl_RekapPlata_PoOrged As pl_RekapPlata_PoOrgedDataTable

    Private tablepl_PresmVremeVrab As pl_PresmVremeVrabDataTable

    Private tablepl_ProsBrVrab As pl_ProsBrVrabDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("pl_KartPlata")) Is Nothing) Then
                MyBase.Tables.Add(New pl_KartPlataDataTable(ds.Tables("pl_KartPlata")))
            End If
            If (Not (ds.Tables("pl_Rekapitular_DanPrid")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Rekapitular_DanPridDataTable(ds.Tables("pl_Rekapitular_DanPrid")))
            End If
            If (Not (ds.Tables("pl_Pregled_Otsustva")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Pregled_OtsustvaDataTable(ds.Tables("pl_Pregled_Otsustva")))
            End If
            If (Not (ds.Tables("pl_Pregled_VlezIzlez")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Pregled_VlezIzlezDataTable(ds.Tables("pl_Pregled_VlezIzlez")))
            End If
            If (Not (ds.Tables("pl_Rekap_PersDanok")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Rekap_PersDanokDataTable(ds.Tables("pl_Rekap_PersDanok")))
            End If
            If (Not (ds.Tables("pl_SmetkaBanka")) Is Nothing) Then
                MyBase.Tables.Add(New pl_SmetkaBankaDataTable(ds.Tables("pl_SmetkaBanka")))
            End If
            If (Not (ds.Tables("pl_Potvrda")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PotvrdaDataTable(ds.Tables("pl_Potvrda")))
            End If
            If (Not (ds.Tables("pl_IsplatnaSmetka")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IsplatnaSmetkaDataTable(ds.Tables("pl_IsplatnaSmetka")))
            End If
            If (Not (ds.Tables("pl_RekapZadrski")) Is Nothing) Then
                MyBase.Tables.Add(New pl_RekapZadrskiDataTable(ds.Tables("pl_RekapZadrski")))
            End If
            If (Not (ds.Tables("pl_RekapPlata")) Is Nothing) Then
                MyBase.Tables.Add(New pl_RekapPlataDataTable(ds.Tables("pl_RekapPlata")))
            End If
            If (Not (ds.Tables("pl_SpisokFZO")) Is Nothing) Then
                MyBase.Tables.Add(New pl_SpisokFZODataTable(ds.Tables("pl_SpisokFZO")))
            End If
            If (Not (ds.Tables("pl_rekapAvansi")) Is Nothing) Then
                MyBase.Tables.Add(New pl_rekapAvansiDataTable(ds.Tables("pl_rekapAvansi")))
            End If
            If (Not (ds.Tables("pl_rekapDrIsplati")) Is Nothing) Then
                MyBase.Tables.Add(New pl_rekapDrIsplatiDataTable(ds.Tables("pl_rekapDrIsplati")))
            End If
            If (Not (ds.Tables("pl_PregZdravpregl")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PregZdravpreglDataTable(ds.Tables("pl_PregZdravpregl")))
            End If
            If (Not (ds.Tables("pl_ObukiVrab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ObukiVrabDataTable(ds.Tables("pl_ObukiVrab")))
            End If
            If (Not (ds.Tables("pl_kadrovo")) Is Nothing) Then
                MyBase.Tables.Add(New pl_kadrovoDataTable(ds.Tables("pl_kadrovo")))
            End If
            If (Not (ds.Tables("pl_oprema")) Is Nothing) Then
                MyBase.Tables.Add(New pl_opremaDataTable(ds.Tables("pl_oprema")))
            End If
            If (Not (ds.Tables("pl_DosieVraboten")) Is Nothing) Then
                MyBase.Tables.Add(New pl_DosieVrabotenDataTable(ds.Tables("pl_DosieVraboten")))
            End If
            If (Not (ds.Tables("pl_SpisokOdredeniZarab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_SpisokOdredeniZarabDataTable(ds.Tables("pl_SpisokOdredeniZarab")))
            End If
            If (Not (ds.Tables("pl_KartVrab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_KartVrabDataTable(ds.Tables("pl_KartVrab")))
            End If
            If (Not (ds.Tables("pl_KarticaZadrski")) Is Nothing) Then
                MyBase.Tables.Add(New pl_KarticaZadrskiDataTable(ds.Tables("pl_KarticaZadrski")))
            End If
            If (Not (ds.Tables("pl_PrimVrab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PrimVrabDataTable(ds.Tables("pl_PrimVrab")))
            End If
            If (Not (ds.Tables("pl_StatIzv")) Is Nothing) Then
                MyBase.Tables.Add(New pl_StatIzvDataTable(ds.Tables("pl_StatIzv")))
            End If
            If (Not (ds.Tables("pl_GodPrijava")) Is Nothing) Then
                MyBase.Tables.Add(New pl_GodPrijavaDataTable(ds.Tables("pl_GodPrijava")))
            End If
            If (Not (ds.Tables("pl_EvalRabot")) Is Nothing) Then
                MyBase.Tables.Add(New pl_EvalRabotDataTable(ds.Tables("pl_EvalRabot")))
            End If
            If (Not (ds.Tables("pl_PregVnZadr")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PregVnZadrDataTable(ds.Tables("pl_PregVnZadr")))
            End If
            If (Not (ds.Tables("pl_ClenSemejstvo")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ClenSemejstvoDataTable(ds.Tables("pl_ClenSemejstvo")))
            End If
            If (Not (ds.Tables("pl_ObrazecNP1")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ObrazecNP1DataTable(ds.Tables("pl_ObrazecNP1")))
            End If
            If (Not (ds.Tables("pl_ObrazecNP2")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ObrazecNP2DataTable(ds.Tables("pl_ObrazecNP2")))
            End If
            If (Not (ds.Tables("pl_ObrazecNP3")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ObrazecNP3DataTable(ds.Tables("pl_ObrazecNP3")))
            End If
            If (Not (ds.Tables("pl_IsplatnaSmetkaNeto")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IsplatnaSmetkaNetoDataTable(ds.Tables("pl_IsplatnaSmetkaNeto")))
            End If
            If (Not (ds.Tables("pl_PregZdravpreglIdni")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PregZdravpreglIdniDataTable(ds.Tables("pl_PregZdravpreglIdni")))
            End If
            If (Not (ds.Tables("pl_EvalRabotAVG")) Is Nothing) Then
                MyBase.Tables.Add(New pl_EvalRabotAVGDataTable(ds.Tables("pl_EvalRabotAVG")))
            End If
            If (Not (ds.Tables("pl_RekapZadrskiOe")) Is Nothing) Then
                MyBase.Tables.Add(New pl_RekapZadrskiOeDataTable(ds.Tables("pl_RekapZadrskiOe")))
            End If
            If (Not (ds.Tables("pl_PrimVrabxml")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PrimVrabxmlDataTable(ds.Tables("pl_PrimVrabxml")))
            End If
            If (Not (ds.Tables("pl_PreglVnZarab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PreglVnZarabDataTable(ds.Tables("pl_PreglVnZarab")))
            End If
            If (Not (ds.Tables("pl_SpisokPrimanja")) Is Nothing) Then
                MyBase.Tables.Add(New pl_SpisokPrimanjaDataTable(ds.Tables("pl_SpisokPrimanja")))
            End If
            If (Not (ds.Tables("pl_IsplatnaSmetkaSR")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IsplatnaSmetkaSRDataTable(ds.Tables("pl_IsplatnaSmetkaSR")))
            End If
            If (Not (ds.Tables("pl_RekapPlataSR")) Is Nothing) Then
                MyBase.Tables.Add(New pl_RekapPlataSRDataTable(ds.Tables("pl_RekapPlataSR")))
            End If
            If (Not (ds.Tables("pl_Rekapitular_DanPridSR")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Rekapitular_DanPridSRDataTable(ds.Tables("pl_Rekapitular_DanPridSR")))
            End If
            If (Not (ds.Tables("pl_Spec_PPOPJ")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Spec_PPOPJDataTable(ds.Tables("pl_Spec_PPOPJ")))
            End If
            If (Not (ds.Tables("pl_Spec_PPOD")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Spec_PPODDataTable(ds.Tables("pl_Spec_PPOD")))
            End If
            If (Not (ds.Tables("pl_IsplatnaSmetkaObrazec")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IsplatnaSmetkaObrazecDataTable(ds.Tables("pl_IsplatnaSmetkaObrazec")))
            End If
            If (Not (ds.Tables("pl_Rekap_PPOD")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Rekap_PPODDataTable(ds.Tables("pl_Rekap_PPOD")))
            End If
            If (Not (ds.Tables("pl_VisinaPrimanja")) Is Nothing) Then
                MyBase.Tables.Add(New pl_VisinaPrimanjaDataTable(ds.Tables("pl_VisinaPrimanja")))
            End If
            If (Not (ds.Tables("pl_IsplataNaObvrznik")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IsplataNaObvrznikDataTable(ds.Tables("pl_IsplataNaObvrznik")))
            End If
            If (Not (ds.Tables("pl_PreglNenapZadr")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PreglNenapZadrDataTable(ds.Tables("pl_PreglNenapZadr")))
            End If
            If (Not (ds.Tables("pl_ZadrskiZaNalozi")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ZadrskiZaNaloziDataTable(ds.Tables("pl_ZadrskiZaNalozi")))
            End If
            If (Not (ds.Tables("pl_DanociZaKnizi")) Is Nothing) Then
                MyBase.Tables.Add(New pl_DanociZaKniziDataTable(ds.Tables("pl_DanociZaKnizi")))
            End If
            If (Not (ds.Tables("pl_Rekap_PersDanokSR")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Rekap_PersDanokSRDataTable(ds.Tables("pl_Rekap_PersDanokSR")))
            End If
            If (Not (ds.Tables("pl_VozrastVraboteni")) Is Nothing) Then
                MyBase.Tables.Add(New pl_VozrastVraboteniDataTable(ds.Tables("pl_VozrastVraboteni")))
            End If
            If (Not (ds.Tables("pl_ObrazovanieVraboteni")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ObrazovanieVraboteniDataTable(ds.Tables("pl_ObrazovanieVraboteni")))
            End If
            If (Not (ds.Tables("pl_rekap_persdanok_opstini")) Is Nothing) Then
                MyBase.Tables.Add(New pl_rekap_persdanok_opstiniDataTable(ds.Tables("pl_rekap_persdanok_opstini")))
            End If
            If (Not (ds.Tables("pl_RekapProgrami")) Is Nothing) Then
                MyBase.Tables.Add(New pl_RekapProgramiDataTable(ds.Tables("pl_RekapProgrami")))
            End If
            If (Not (ds.Tables("pl_PreglProgramGodMes")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PreglProgramGodMesDataTable(ds.Tables("pl_PreglProgramGodMes")))
            End If
            If (Not (ds.Tables("pl_PromenaStaz")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PromenaStazDataTable(ds.Tables("pl_PromenaStaz")))
            End If
            If (Not (ds.Tables("pl_SpecTrezor")) Is Nothing) Then
                MyBase.Tables.Add(New pl_SpecTrezorDataTable(ds.Tables("pl_SpecTrezor")))
            End If
            If (Not (ds.Tables("pl_rekapsati")) Is Nothing) Then
                MyBase.Tables.Add(New pl_rekapsatiDataTable(ds.Tables("pl_rekapsati")))
            End If
            If (Not (ds.Tables("pl_IzrabPoNorma")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IzrabPoNormaDataTable(ds.Tables("pl_IzrabPoNorma")))
            End If
            If (Not (ds.Tables("pl_IzrabPoNormaZbirno")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IzrabPoNormaZbirnoDataTable(ds.Tables("pl_IzrabPoNormaZbirno")))
            End If
            If (Not (ds.Tables("pl_IsplataNaObvrznikZbirno")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IsplataNaObvrznikZbirnoDataTable(ds.Tables("pl_IsplataNaObvrznikZbirno")))
            End If
            If (Not (ds.Tables("pl_KartDrIsplati")) Is Nothing) Then
                MyBase.Tables.Add(New pl_KartDrIsplatiDataTable(ds.Tables("pl_KartDrIsplati")))
            End If
            If (Not (ds.Tables("pl_OperacListaArt")) Is Nothing) Then
                MyBase.Tables.Add(New pl_OperacListaArtDataTable(ds.Tables("pl_OperacListaArt")))
            End If
            If (Not (ds.Tables("pl_IzrabPoNormaNadminati")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IzrabPoNormaNadminatiDataTable(ds.Tables("pl_IzrabPoNormaNadminati")))
            End If
            If (Not (ds.Tables("pl_ObrazecNP1_1")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ObrazecNP1_1DataTable(ds.Tables("pl_ObrazecNP1_1")))
            End If
            If (Not (ds.Tables("pl_AktRabotGodMes")) Is Nothing) Then
                MyBase.Tables.Add(New pl_AktRabotGodMesDataTable(ds.Tables("pl_AktRabotGodMes")))
            End If
            If (Not (ds.Tables("pl_IzvStaz")) Is Nothing) Then
                MyBase.Tables.Add(New pl_IzvStazDataTable(ds.Tables("pl_IzvStaz")))
            End If
            If (Not (ds.Tables("pl_prijavaOdjavaFZO")) Is Nothing) Then
                MyBase.Tables.Add(New pl_prijavaOdjavaFZODataTable(ds.Tables("pl_prijavaOdjavaFZO")))
            End If
            If (Not (ds.Tables("pl_PreglStazKartVrab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PreglStazKartVrabDataTable(ds.Tables("pl_PreglStazKartVrab")))
            End If
            If (Not (ds.Tables("pl_SpisokBonoviPrevoz")) Is Nothing) Then
                MyBase.Tables.Add(New pl_SpisokBonoviPrevozDataTable(ds.Tables("pl_SpisokBonoviPrevoz")))
            End If
            If (Not (ds.Tables("pl_RekapPlataKS")) Is Nothing) Then
                MyBase.Tables.Add(New pl_RekapPlataKSDataTable(ds.Tables("pl_RekapPlataKS")))
            End If
            If (Not (ds.Tables("pl_Rekap_PersDanokKS")) Is Nothing) Then
                MyBase.Tables.Add(New pl_Rekap_PersDanokKSDataTable(ds.Tables("pl_Rekap_PersDanokKS")))
            End If
            If (Not (ds.Tables("pl_PreglVnZarabKS")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PreglVnZarabKSDataTable(ds.Tables("pl_PreglVnZarabKS")))
            End If
            If (Not (ds.Tables("pl_PecResenijaVrab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PecResenijaVrabDataTable(ds.Tables("pl_PecResenijaVrab")))
            End If
            If (Not (ds.Tables("pl_RekapPlata_PoOrged")) Is Nothing) Then
                MyBase.Tables.Add(New pl_RekapPlata_PoOrgedDataTable(ds.Tables("pl_RekapPlata_PoOrged")))
            End If
            If (Not (ds.Tables("pl_PresmVremeVrab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_PresmVremeVrabDataTable(ds.Tables("pl_PresmVremeVrab")))
            End If
            If (Not (ds.Tables("pl_ProsBrVrab")) Is Nothing) Then
                MyBase.Tables.Add(New pl_ProsBrVrabDataTable(ds.Tables("pl_ProsBrVrab")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_KartPlata() As pl_KartPlataDataTable
        Get
            Return Me.tablepl_KartPlata
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_Rekapitular_DanPrid() As pl_Rekapitular_DanPridDataTable
        Get
            Return Me.tablepl_Rekapitular_DanPrid
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_Pregled_Otsustva() As pl_Pregled_OtsustvaDataTable
        Get
            Return Me.tablepl_Pregled_Otsustva
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_Pregled_VlezIzlez() As pl_Pregled_VlezIzlezDataTable
        Get
            Return Me.tablepl_Pregled_VlezIzlez
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_Rekap_PersDanok() As pl_Rekap_PersDanokDataTable
        Get
            Return Me.tablepl_Rekap_PersDanok
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_SmetkaBanka() As pl_SmetkaBankaDataTable
        Get
            Return Me.tablepl_SmetkaBanka
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_Potvrda() As pl_PotvrdaDataTable
        Get
            Return Me.tablepl_Potvrda
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    <Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content), Global.System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property pl_IsplatnaSmetka() As pl_IsplatnaSmetkaDataTable
        Get
            Return Me.tablepl_IsplatnaSmetka
        End Get
    End Property

End Class
