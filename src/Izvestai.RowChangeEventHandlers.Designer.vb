Option Strict Off
Option Explicit On

Partial Public Class Izvestai
    Inherits Global.System.Data.DataSet
    
#Region "Delegates"
    Public Delegate Sub pl_RekapPlataSRRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_RekapPlataSRRowChangeEvent)
    
    Public Delegate Sub pl_RekapPlata_PoOrgedRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_RekapPlata_PoOrgedRowChangeEvent)
    
    Public Delegate Sub pl_RekapProgramiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_RekapProgramiRowChangeEvent)
    
    Public Delegate Sub pl_RekapZadrskiOeRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_RekapZadrskiOeRowChangeEvent)
    
    Public Delegate Sub pl_RekapZadrskiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_RekapZadrskiRowChangeEvent)
    
    Public Delegate Sub pl_Rekap_PPODRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Rekap_PPODRowChangeEvent)
    
    Public Delegate Sub pl_Rekap_PersDanokKSRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Rekap_PersDanokKSRowChangeEvent)
    
    Public Delegate Sub pl_Rekap_PersDanokRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Rekap_PersDanokRowChangeEvent)
    
    Public Delegate Sub pl_Rekap_PersDanokSRRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Rekap_PersDanokSRRowChangeEvent)
    
    Public Delegate Sub pl_Rekapitular_DanPridRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Rekapitular_DanPridRowChangeEvent)
    
    Public Delegate Sub pl_Rekapitular_DanPridSRRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Rekapitular_DanPridSRRowChangeEvent)
    
    Public Delegate Sub pl_SmetkaBankaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_SmetkaBankaRowChangeEvent)
    
    Public Delegate Sub pl_SpecTrezorRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_SpecTrezorRowChangeEvent)
    
    Public Delegate Sub pl_Spec_PPODRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Spec_PPODRowChangeEvent)
    
    Public Delegate Sub pl_Spec_PPOPJRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_Spec_PPOPJRowChangeEvent)
    
    Public Delegate Sub pl_SpisokBonoviPrevozRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_SpisokBonoviPrevozRowChangeEvent)
    
    Public Delegate Sub pl_SpisokFZORowChangeEventHandler(ByVal sender As Object, ByVal e As pl_SpisokFZORowChangeEvent)
    
    Public Delegate Sub pl_SpisokOdredeniZarabRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_SpisokOdredeniZarabRowChangeEvent)
    
    Public Delegate Sub pl_SpisokPrimanjaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_SpisokPrimanjaRowChangeEvent)
    
    Public Delegate Sub pl_StatIzvRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_StatIzvRowChangeEvent)
    
    Public Delegate Sub pl_VisinaPrimanjaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_VisinaPrimanjaRowChangeEvent)
    
    Public Delegate Sub pl_VozrastVraboteniRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_VozrastVraboteniRowChangeEvent)
    
    Public Delegate Sub pl_ZadrskiZaNaloziRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_ZadrskiZaNaloziRowChangeEvent)
    
    Public Delegate Sub pl_kadrovoRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_kadrovoRowChangeEvent)
    
    Public Delegate Sub pl_opremaRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_opremaRowChangeEvent)
    
    Public Delegate Sub pl_prijavaOdjavaFZORowChangeEventHandler(ByVal sender As Object, ByVal e As pl_prijavaOdjavaFZORowChangeEvent)
    
    Public Delegate Sub pl_rekapAvansiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_rekapAvansiRowChangeEvent)
    
    Public Delegate Sub pl_rekapDrIsplatiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_rekapDrIsplatiRowChangeEvent)
    
    Public Delegate Sub pl_rekap_persdanok_opstiniRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_rekap_persdanok_opstiniRowChangeEvent)
    
    Public Delegate Sub pl_rekapsatiRowChangeEventHandler(ByVal sender As Object, ByVal e As pl_rekapsatiRowChangeEvent)
    
#End Region
    
End Class
