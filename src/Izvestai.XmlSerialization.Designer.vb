Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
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
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub
    
End Class
