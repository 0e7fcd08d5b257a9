Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablepl_KartPlata = CType(MyBase.Tables("pl_KartPlata"),pl_KartPlataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_KartPlata) Is Nothing) Then
                Me.tablepl_KartPlata.InitVars
            End If
        End If
        Me.tablepl_Rekapitular_DanPrid = CType(MyBase.Tables("pl_Rekapitular_DanPrid"),pl_Rekapitular_DanPridDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Rekapitular_DanPrid) Is Nothing) Then
                Me.tablepl_Rekapitular_DanPrid.InitVars
            End If
        End If
        Me.tablepl_Pregled_Otsustva = CType(MyBase.Tables("pl_Pregled_Otsustva"),pl_Pregled_OtsustvaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Pregled_Otsustva) Is Nothing) Then
                Me.tablepl_Pregled_Otsustva.InitVars
            End If
        End If
        Me.tablepl_Pregled_VlezIzlez = CType(MyBase.Tables("pl_Pregled_VlezIzlez"),pl_Pregled_VlezIzlezDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Pregled_VlezIzlez) Is Nothing) Then
                Me.tablepl_Pregled_VlezIzlez.InitVars
            End If
        End If
        Me.tablepl_Rekap_PersDanok = CType(MyBase.Tables("pl_Rekap_PersDanok"),pl_Rekap_PersDanokDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Rekap_PersDanok) Is Nothing) Then
                Me.tablepl_Rekap_PersDanok.InitVars
            End If
        End If
        Me.tablepl_SmetkaBanka = CType(MyBase.Tables("pl_SmetkaBanka"),pl_SmetkaBankaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_SmetkaBanka) Is Nothing) Then
                Me.tablepl_SmetkaBanka.InitVars
            End If
        End If
        Me.tablepl_Potvrda = CType(MyBase.Tables("pl_Potvrda"),pl_PotvrdaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Potvrda) Is Nothing) Then
                Me.tablepl_Potvrda.InitVars
            End If
        End If
        Me.tablepl_IsplatnaSmetka = CType(MyBase.Tables("pl_IsplatnaSmetka"),pl_IsplatnaSmetkaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IsplatnaSmetka) Is Nothing) Then
                Me.tablepl_IsplatnaSmetka.InitVars
            End If
        End If
        Me.tablepl_RekapZadrski = CType(MyBase.Tables("pl_RekapZadrski"),pl_RekapZadrskiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_RekapZadrski) Is Nothing) Then
                Me.tablepl_RekapZadrski.InitVars
            End If
        End If
        Me.tablepl_RekapPlata = CType(MyBase.Tables("pl_RekapPlata"),pl_RekapPlataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_RekapPlata) Is Nothing) Then
                Me.tablepl_RekapPlata.InitVars
            End If
        End If
        Me.tablepl_SpisokFZO = CType(MyBase.Tables("pl_SpisokFZO"),pl_SpisokFZODataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_SpisokFZO) Is Nothing) Then
                Me.tablepl_SpisokFZO.InitVars
            End If
        End If
        Me.tablepl_rekapAvansi = CType(MyBase.Tables("pl_rekapAvansi"),pl_rekapAvansiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_rekapAvansi) Is Nothing) Then
                Me.tablepl_rekapAvansi.InitVars
            End If
        End If
        Me.tablepl_rekapDrIsplati = CType(MyBase.Tables("pl_rekapDrIsplati"),pl_rekapDrIsplatiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_rekapDrIsplati) Is Nothing) Then
                Me.tablepl_rekapDrIsplati.InitVars
            End If
        End If
        Me.tablepl_PregZdravpregl = CType(MyBase.Tables("pl_PregZdravpregl"),pl_PregZdravpreglDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PregZdravpregl) Is Nothing) Then
                Me.tablepl_PregZdravpregl.InitVars
            End If
        End If
        Me.tablepl_ObukiVrab = CType(MyBase.Tables("pl_ObukiVrab"),pl_ObukiVrabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ObukiVrab) Is Nothing) Then
                Me.tablepl_ObukiVrab.InitVars
            End If
        End If
        Me.tablepl_kadrovo = CType(MyBase.Tables("pl_kadrovo"),pl_kadrovoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_kadrovo) Is Nothing) Then
                Me.tablepl_kadrovo.InitVars
            End If
        End If
        Me.tablepl_oprema = CType(MyBase.Tables("pl_oprema"),pl_opremaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_oprema) Is Nothing) Then
                Me.tablepl_oprema.InitVars
            End If
        End If
        Me.tablepl_DosieVraboten = CType(MyBase.Tables("pl_DosieVraboten"),pl_DosieVrabotenDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_DosieVraboten) Is Nothing) Then
                Me.tablepl_DosieVraboten.InitVars
            End If
        End If
        Me.tablepl_SpisokOdredeniZarab = CType(MyBase.Tables("pl_SpisokOdredeniZarab"),pl_SpisokOdredeniZarabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_SpisokOdredeniZarab) Is Nothing) Then
                Me.tablepl_SpisokOdredeniZarab.InitVars
            End If
        End If
        Me.tablepl_KartVrab = CType(MyBase.Tables("pl_KartVrab"),pl_KartVrabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_KartVrab) Is Nothing) Then
                Me.tablepl_KartVrab.InitVars
            End If
        End If
        Me.tablepl_KarticaZadrski = CType(MyBase.Tables("pl_KarticaZadrski"),pl_KarticaZadrskiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_KarticaZadrski) Is Nothing) Then
                Me.tablepl_KarticaZadrski.InitVars
            End If
        End If
        Me.tablepl_PrimVrab = CType(MyBase.Tables("pl_PrimVrab"),pl_PrimVrabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PrimVrab) Is Nothing) Then
                Me.tablepl_PrimVrab.InitVars
            End If
        End If
        Me.tablepl_StatIzv = CType(MyBase.Tables("pl_StatIzv"),pl_StatIzvDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_StatIzv) Is Nothing) Then
                Me.tablepl_StatIzv.InitVars
            End If
        End If
        Me.tablepl_GodPrijava = CType(MyBase.Tables("pl_GodPrijava"),pl_GodPrijavaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_GodPrijava) Is Nothing) Then
                Me.tablepl_GodPrijava.InitVars
            End If
        End If
        Me.tablepl_EvalRabot = CType(MyBase.Tables("pl_EvalRabot"),pl_EvalRabotDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_EvalRabot) Is Nothing) Then
                Me.tablepl_EvalRabot.InitVars
            End If
        End If
        Me.tablepl_PregVnZadr = CType(MyBase.Tables("pl_PregVnZadr"),pl_PregVnZadrDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PregVnZadr) Is Nothing) Then
                Me.tablepl_PregVnZadr.InitVars
            End If
        End If
        Me.tablepl_ClenSemejstvo = CType(MyBase.Tables("pl_ClenSemejstvo"),pl_ClenSemejstvoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ClenSemejstvo) Is Nothing) Then
                Me.tablepl_ClenSemejstvo.InitVars
            End If
        End If
        Me.tablepl_ObrazecNP1 = CType(MyBase.Tables("pl_ObrazecNP1"),pl_ObrazecNP1DataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ObrazecNP1) Is Nothing) Then
                Me.tablepl_ObrazecNP1.InitVars
            End If
        End If
        Me.tablepl_ObrazecNP2 = CType(MyBase.Tables("pl_ObrazecNP2"),pl_ObrazecNP2DataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ObrazecNP2) Is Nothing) Then
                Me.tablepl_ObrazecNP2.InitVars
            End If
        End If
        Me.tablepl_ObrazecNP3 = CType(MyBase.Tables("pl_ObrazecNP3"),pl_ObrazecNP3DataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ObrazecNP3) Is Nothing) Then
                Me.tablepl_ObrazecNP3.InitVars
            End If
        End If
        Me.tablepl_IsplatnaSmetkaNeto = CType(MyBase.Tables("pl_IsplatnaSmetkaNeto"),pl_IsplatnaSmetkaNetoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IsplatnaSmetkaNeto) Is Nothing) Then
                Me.tablepl_IsplatnaSmetkaNeto.InitVars
            End If
        End If
        Me.tablepl_PregZdravpreglIdni = CType(MyBase.Tables("pl_PregZdravpreglIdni"),pl_PregZdravpreglIdniDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PregZdravpreglIdni) Is Nothing) Then
                Me.tablepl_PregZdravpreglIdni.InitVars
            End If
        End If
        Me.tablepl_EvalRabotAVG = CType(MyBase.Tables("pl_EvalRabotAVG"),pl_EvalRabotAVGDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_EvalRabotAVG) Is Nothing) Then
                Me.tablepl_EvalRabotAVG.InitVars
            End If
        End If
        Me.tablepl_RekapZadrskiOe = CType(MyBase.Tables("pl_RekapZadrskiOe"),pl_RekapZadrskiOeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_RekapZadrskiOe) Is Nothing) Then
                Me.tablepl_RekapZadrskiOe.InitVars
            End If
        End If
        Me.tablepl_PrimVrabxml = CType(MyBase.Tables("pl_PrimVrabxml"),pl_PrimVrabxmlDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PrimVrabxml) Is Nothing) Then
                Me.tablepl_PrimVrabxml.InitVars
            End If
        End If
        Me.tablepl_PreglVnZarab = CType(MyBase.Tables("pl_PreglVnZarab"),pl_PreglVnZarabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PreglVnZarab) Is Nothing) Then
                Me.tablepl_PreglVnZarab.InitVars
            End If
        End If
        Me.tablepl_SpisokPrimanja = CType(MyBase.Tables("pl_SpisokPrimanja"),pl_SpisokPrimanjaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_SpisokPrimanja) Is Nothing) Then
                Me.tablepl_SpisokPrimanja.InitVars
            End If
        End If
        Me.tablepl_IsplatnaSmetkaSR = CType(MyBase.Tables("pl_IsplatnaSmetkaSR"),pl_IsplatnaSmetkaSRDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IsplatnaSmetkaSR) Is Nothing) Then
                Me.tablepl_IsplatnaSmetkaSR.InitVars
            End If
        End If
        Me.tablepl_RekapPlataSR = CType(MyBase.Tables("pl_RekapPlataSR"),pl_RekapPlataSRDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_RekapPlataSR) Is Nothing) Then
                Me.tablepl_RekapPlataSR.InitVars
            End If
        End If
        Me.tablepl_Rekapitular_DanPridSR = CType(MyBase.Tables("pl_Rekapitular_DanPridSR"),pl_Rekapitular_DanPridSRDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Rekapitular_DanPridSR) Is Nothing) Then
                Me.tablepl_Rekapitular_DanPridSR.InitVars
            End If
        End If
        Me.tablepl_Spec_PPOPJ = CType(MyBase.Tables("pl_Spec_PPOPJ"),pl_Spec_PPOPJDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Spec_PPOPJ) Is Nothing) Then
                Me.tablepl_Spec_PPOPJ.InitVars
            End If
        End If
        Me.tablepl_Spec_PPOD = CType(MyBase.Tables("pl_Spec_PPOD"),pl_Spec_PPODDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Spec_PPOD) Is Nothing) Then
                Me.tablepl_Spec_PPOD.InitVars
            End If
        End If
        Me.tablepl_IsplatnaSmetkaObrazec = CType(MyBase.Tables("pl_IsplatnaSmetkaObrazec"),pl_IsplatnaSmetkaObrazecDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IsplatnaSmetkaObrazec) Is Nothing) Then
                Me.tablepl_IsplatnaSmetkaObrazec.InitVars
            End If
        End If
        Me.tablepl_Rekap_PPOD = CType(MyBase.Tables("pl_Rekap_PPOD"),pl_Rekap_PPODDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Rekap_PPOD) Is Nothing) Then
                Me.tablepl_Rekap_PPOD.InitVars
            End If
        End If
        Me.tablepl_VisinaPrimanja = CType(MyBase.Tables("pl_VisinaPrimanja"),pl_VisinaPrimanjaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_VisinaPrimanja) Is Nothing) Then
                Me.tablepl_VisinaPrimanja.InitVars
            End If
        End If
        Me.tablepl_IsplataNaObvrznik = CType(MyBase.Tables("pl_IsplataNaObvrznik"),pl_IsplataNaObvrznikDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IsplataNaObvrznik) Is Nothing) Then
                Me.tablepl_IsplataNaObvrznik.InitVars
            End If
        End If
        Me.tablepl_PreglNenapZadr = CType(MyBase.Tables("pl_PreglNenapZadr"),pl_PreglNenapZadrDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PreglNenapZadr) Is Nothing) Then
                Me.tablepl_PreglNenapZadr.InitVars
            End If
        End If
        Me.tablepl_ZadrskiZaNalozi = CType(MyBase.Tables("pl_ZadrskiZaNalozi"),pl_ZadrskiZaNaloziDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ZadrskiZaNalozi) Is Nothing) Then
                Me.tablepl_ZadrskiZaNalozi.InitVars
            End If
        End If
        Me.tablepl_DanociZaKnizi = CType(MyBase.Tables("pl_DanociZaKnizi"),pl_DanociZaKniziDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_DanociZaKnizi) Is Nothing) Then
                Me.tablepl_DanociZaKnizi.InitVars
            End If
        End If
        Me.tablepl_Rekap_PersDanokSR = CType(MyBase.Tables("pl_Rekap_PersDanokSR"),pl_Rekap_PersDanokSRDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Rekap_PersDanokSR) Is Nothing) Then
                Me.tablepl_Rekap_PersDanokSR.InitVars
            End If
        End If
        Me.tablepl_VozrastVraboteni = CType(MyBase.Tables("pl_VozrastVraboteni"),pl_VozrastVraboteniDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_VozrastVraboteni) Is Nothing) Then
                Me.tablepl_VozrastVraboteni.InitVars
            End If
        End If
        Me.tablepl_ObrazovanieVraboteni = CType(MyBase.Tables("pl_ObrazovanieVraboteni"),pl_ObrazovanieVraboteniDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ObrazovanieVraboteni) Is Nothing) Then
                Me.tablepl_ObrazovanieVraboteni.InitVars
            End If
        End If
        Me.tablepl_rekap_persdanok_opstini = CType(MyBase.Tables("pl_rekap_persdanok_opstini"),pl_rekap_persdanok_opstiniDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_rekap_persdanok_opstini) Is Nothing) Then
                Me.tablepl_rekap_persdanok_opstini.InitVars
            End If
        End If
        Me.tablepl_RekapProgrami = CType(MyBase.Tables("pl_RekapProgrami"),pl_RekapProgramiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_RekapProgrami) Is Nothing) Then
                Me.tablepl_RekapProgrami.InitVars
            End If
        End If
        Me.tablepl_PreglProgramGodMes = CType(MyBase.Tables("pl_PreglProgramGodMes"),pl_PreglProgramGodMesDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PreglProgramGodMes) Is Nothing) Then
                Me.tablepl_PreglProgramGodMes.InitVars
            End If
        End If
        Me.tablepl_PromenaStaz = CType(MyBase.Tables("pl_PromenaStaz"),pl_PromenaStazDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PromenaStaz) Is Nothing) Then
                Me.tablepl_PromenaStaz.InitVars
            End If
        End If
        Me.tablepl_SpecTrezor = CType(MyBase.Tables("pl_SpecTrezor"),pl_SpecTrezorDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_SpecTrezor) Is Nothing) Then
                Me.tablepl_SpecTrezor.InitVars
            End If
        End If
        Me.tablepl_rekapsati = CType(MyBase.Tables("pl_rekapsati"),pl_rekapsatiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_rekapsati) Is Nothing) Then
                Me.tablepl_rekapsati.InitVars
            End If
        End If
        Me.tablepl_IzrabPoNorma = CType(MyBase.Tables("pl_IzrabPoNorma"),pl_IzrabPoNormaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IzrabPoNorma) Is Nothing) Then
                Me.tablepl_IzrabPoNorma.InitVars
            End If
        End If
        Me.tablepl_IzrabPoNormaZbirno = CType(MyBase.Tables("pl_IzrabPoNormaZbirno"),pl_IzrabPoNormaZbirnoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IzrabPoNormaZbirno) Is Nothing) Then
                Me.tablepl_IzrabPoNormaZbirno.InitVars
            End If
        End If
        Me.tablepl_IsplataNaObvrznikZbirno = CType(MyBase.Tables("pl_IsplataNaObvrznikZbirno"),pl_IsplataNaObvrznikZbirnoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IsplataNaObvrznikZbirno) Is Nothing) Then
                Me.tablepl_IsplataNaObvrznikZbirno.InitVars
            End If
        End If
        Me.tablepl_KartDrIsplati = CType(MyBase.Tables("pl_KartDrIsplati"),pl_KartDrIsplatiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_KartDrIsplati) Is Nothing) Then
                Me.tablepl_KartDrIsplati.InitVars
            End If
        End If
        Me.tablepl_OperacListaArt = CType(MyBase.Tables("pl_OperacListaArt"),pl_OperacListaArtDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_OperacListaArt) Is Nothing) Then
                Me.tablepl_OperacListaArt.InitVars
            End If
        End If
        Me.tablepl_IzrabPoNormaNadminati = CType(MyBase.Tables("pl_IzrabPoNormaNadminati"),pl_IzrabPoNormaNadminatiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IzrabPoNormaNadminati) Is Nothing) Then
                Me.tablepl_IzrabPoNormaNadminati.InitVars
            End If
        End If
        Me.tablepl_ObrazecNP1_1 = CType(MyBase.Tables("pl_ObrazecNP1_1"),pl_ObrazecNP1_1DataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ObrazecNP1_1) Is Nothing) Then
                Me.tablepl_ObrazecNP1_1.InitVars
            End If
        End If
        Me.tablepl_AktRabotGodMes = CType(MyBase.Tables("pl_AktRabotGodMes"),pl_AktRabotGodMesDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_AktRabotGodMes) Is Nothing) Then
                Me.tablepl_AktRabotGodMes.InitVars
            End If
        End If
        Me.tablepl_IzvStaz = CType(MyBase.Tables("pl_IzvStaz"),pl_IzvStazDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_IzvStaz) Is Nothing) Then
                Me.tablepl_IzvStaz.InitVars
            End If
        End If
        Me.tablepl_prijavaOdjavaFZO = CType(MyBase.Tables("pl_prijavaOdjavaFZO"),pl_prijavaOdjavaFZODataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_prijavaOdjavaFZO) Is Nothing) Then
                Me.tablepl_prijavaOdjavaFZO.InitVars
            End If
        End If
        Me.tablepl_PreglStazKartVrab = CType(MyBase.Tables("pl_PreglStazKartVrab"),pl_PreglStazKartVrabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PreglStazKartVrab) Is Nothing) Then
                Me.tablepl_PreglStazKartVrab.InitVars
            End If
        End If
        Me.tablepl_SpisokBonoviPrevoz = CType(MyBase.Tables("pl_SpisokBonoviPrevoz"),pl_SpisokBonoviPrevozDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_SpisokBonoviPrevoz) Is Nothing) Then
                Me.tablepl_SpisokBonoviPrevoz.InitVars
            End If
        End If
        Me.tablepl_RekapPlataKS = CType(MyBase.Tables("pl_RekapPlataKS"),pl_RekapPlataKSDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_RekapPlataKS) Is Nothing) Then
                Me.tablepl_RekapPlataKS.InitVars
            End If
        End If
        Me.tablepl_Rekap_PersDanokKS = CType(MyBase.Tables("pl_Rekap_PersDanokKS"),pl_Rekap_PersDanokKSDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_Rekap_PersDanokKS) Is Nothing) Then
                Me.tablepl_Rekap_PersDanokKS.InitVars
            End If
        End If
        Me.tablepl_PreglVnZarabKS = CType(MyBase.Tables("pl_PreglVnZarabKS"),pl_PreglVnZarabKSDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PreglVnZarabKS) Is Nothing) Then
                Me.tablepl_PreglVnZarabKS.InitVars
            End If
        End If
        Me.tablepl_PecResenijaVrab = CType(MyBase.Tables("pl_PecResenijaVrab"),pl_PecResenijaVrabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PecResenijaVrab) Is Nothing) Then
                Me.tablepl_PecResenijaVrab.InitVars
            End If
        End If
        Me.tablepl_RekapPlata_PoOrged = CType(MyBase.Tables("pl_RekapPlata_PoOrged"),pl_RekapPlata_PoOrgedDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_RekapPlata_PoOrged) Is Nothing) Then
                Me.tablepl_RekapPlata_PoOrged.InitVars
            End If
        End If
        Me.tablepl_PresmVremeVrab = CType(MyBase.Tables("pl_PresmVremeVrab"),pl_PresmVremeVrabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_PresmVremeVrab) Is Nothing) Then
                Me.tablepl_PresmVremeVrab.InitVars
            End If
        End If
        Me.tablepl_ProsBrVrab = CType(MyBase.Tables("pl_ProsBrVrab"),pl_ProsBrVrabDataTable)
        If (initTable = true) Then
            If (Not (Me.tablepl_ProsBrVrab) Is Nothing) Then
                Me.tablepl_ProsBrVrab.InitVars
            End If
        End If
    End Sub
    
End Class
