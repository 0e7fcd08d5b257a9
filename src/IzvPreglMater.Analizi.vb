' Pushes user-chosen options for material and stock reports into a loaded Crystal Reports document
' as discrete parameter values, and for some reports also builds a group or record selection
' formula. Each public method acts only when sOutput is "E", "P", "G" or "XLS" and does nothing
' otherwise. Each one fills the shared pvCollection one value at a time and hands it to
' ApplyCurrentValues for the matching parameter name. So oRpt must already hold a report that
' defines every parameter field the method names before the method is called. FormSelectFla is the
' helper that turns optional amount bounds into a formula fragment.
Imports CrystalDecisions.Shared

Partial Public Class IzvPreglMater
    Inherits IzvPreglOpst

    'MATERIJALNO POLOZBA
    'Zaliha na datum
    Public Sub ZalDat(ByVal SoStavki As String, ByVal sPrikPakuv As String, _
    ByVal sPrikTezina As String, ByVal sKojaCena As String, _
    ByVal DalieSoDanok As String, ByVal SoDanok As String, _
    ByVal Podred As String, ByVal PrikPoEdMera As String, _
    ByVal PrikUL As String, ByVal PrikVredn As String, ByVal sPrikLok As String, ByVal PrikImeArt2 As String, _
    ByVal KolicOd As String, ByVal KolicDo As String, ByVal sImeRep As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim kojaVr As New ParameterDiscreteValue
            Dim Soda, Sostav, Prpak, Prtez, kojace, dalisoda, Predme, Prppereme, Prul, Prvre01n, Prlo As New ParameterDiscreteValue
            Dim SoArtSt2 As New ParameterDiscreteValue
            ' An empty lower bound becomes a very large negative literal so the formula always
            ' compares against a number. For example, KolicOd "" and KolicDo "100" on
            ' crZalNaDatumBezVredn give "{@Vl-Iz}>=-9999999999999999999.99 and {@Vl-Iz}<=100".
            If KolicOd = "" Then
                KolicOd = "-9999999999999999999.99"
            End If

            ' An empty upper bound likewise becomes a very large positive literal, so one formula
            ' shape covers open-ended ranges.
            If KolicDo = "" Then
                KolicDo = "9999999999999999999.99"
            End If

            ' Every value is added to the same pvCollection before ApplyCurrentValues is called
            ' with that collection, so the order of these pairs is the order in which values enter
            ' it.
            Soda.Value = SoDanok
            pvCollection.Add(Soda)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)
            Sostav.Value = SoStavki
            pvCollection.Add(Sostav)
            oRpt.DataDefinition.ParameterFields("SoStavki").ApplyCurrentValues(pvCollection)
            Prpak.Value = sPrikPakuv
            pvCollection.Add(Prpak)
            oRpt.DataDefinition.ParameterFields("PrikPakuv").ApplyCurrentValues(pvCollection)
            Prtez.Value = sPrikTezina
            pvCollection.Add(Prtez)
            oRpt.DataDefinition.ParameterFields("PrikTezina").ApplyCurrentValues(pvCollection)
            kojace.Value = sKojaCena
            pvCollection.Add(kojace)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)
            dalisoda.Value = DalieSoDanok
            pvCollection.Add(dalisoda)
            oRpt.DataDefinition.ParameterFields("DalieSoDanok").ApplyCurrentValues(pvCollection)
            Predme.Value = Podred
            pvCollection.Add(Predme)
            oRpt.DataDefinition.ParameterFields("Podred").ApplyCurrentValues(pvCollection)
            Prppereme.Value = PrikPoEdMera
            pvCollection.Add(Prppereme)
            oRpt.DataDefinition.ParameterFields("PrikPoEdMera").ApplyCurrentValues(pvCollection)
            Prul.Value = PrikUL
            pvCollection.Add(Prul)
            oRpt.DataDefinition.ParameterFields("PrikUL").ApplyCurrentValues(pvCollection)
            Prvre01n.Value = PrikVredn
            pvCollection.Add(Prvre01n)
            oRpt.DataDefinition.ParameterFields("PrikVredn").ApplyCurrentValues(pvCollection)
            Prlo.Value = sPrikLok
            pvCollection.Add(Prlo)
            oRpt.DataDefinition.ParameterFields("PrikLok").ApplyCurrentValues(pvCollection)
            SoArtSt2.Value = PrikImeArt2
            pvCollection.Add(SoArtSt2)
            oRpt.DataDefinition.ParameterFields("PrikImeArt2").ApplyCurrentValues(pvCollection)

            ' KolicOd and KolicDo are pasted into the formula text unchanged, so they must be
            ' valid Crystal numeric literals, with a dot as the decimal point as in the defaults
            ' above.
            Dim FormulaSelect As String = ""
            If sImeRep = "crZalNaDatum" Then
                ' Group selection filters on the summed {@Vl-Iz} per {@Podred} group, so whole
                ' groups are kept or dropped rather than single records.
                FormulaSelect = "Sum ({@Vl-Iz}, {@Podred})>=" & KolicOd & " and " & _
                "Sum ({@Vl-Iz}, {@Podred})<=" & KolicDo
                oRpt.DataDefinition.GroupSelectionFormula = FormulaSelect
            ElseIf sImeRep = "crZalNaDatumBezVredn" Then
                ' This report filters each record on its own {@Vl-Iz}, using the record selection
                ' formula instead of the group one.
                FormulaSelect = "{@Vl-Iz}>=" & KolicOd & " and " & "{@Vl-Iz}<=" & KolicDo
                oRpt.DataDefinition.RecordSelectionFormula = FormulaSelect
            ElseIf sImeRep = "crZalNaDatumPoArt" Then
                ' Same group filter as crZalNaDatum, but the sum is taken per {@GroupBy} group.
                FormulaSelect = "Sum ({@Vl-Iz}, {@GroupBy})>=" & KolicOd & " and " & _
                                "Sum ({@Vl-Iz}, {@GroupBy})<=" & KolicDo
                oRpt.DataDefinition.GroupSelectionFormula = FormulaSelect
            End If
        End If
    End Sub
    Public Sub ZalDveBazi(ByVal SoStavki As String, ByVal sPrikPakuv As String, _
    ByVal sPrikTezina As String, ByVal sKojaCena As String, _
    ByVal DalieSoDanok As String, ByVal SoDanok As String, _
    ByVal Podred As String, ByVal PrikPoEdMera As String, ByVal PrikUL As String, ByVal PrikVredn As String, ByVal sPrikLok As String, _
    ByVal PrikImeArt2 As String, _
    ByVal KolicOd As String, ByVal KolicDo As String, ByVal sImeRep As String, _
    ByVal sPocSo As String, ByVal sPrikZaedno As String, ByVal KojaZal As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            ' The comparison suffix defaults to "=0" and is kept for any non-empty KojaZal other
            ' than S, N or P.
            Dim Vr200 As String = "=0"
            Dim kojaVr As New ParameterDiscreteValue
            Dim Soda, Sostav, Prpak, Prtez, kojace, dalisoda, Predme, Prppereme, Prul, Prvre01n, Prlo As New ParameterDiscreteValue
            Dim PrikImeArt2Par, ParSoGrPodg, ParPrikZaed As New ParameterDiscreteValue
            ' For example, KojaZal "N" makes the formula "Sum ({@Vl-Iz}, {@Artikal})<0", and "S"
            ' makes "Sum ({@Vl-Iz}, {@Artikal})<>0".
            If KojaZal = "S" Then
                Vr200 = "<>0"
            ElseIf KojaZal = "N" Then
                Vr200 = "<0"
            ElseIf KojaZal = "P" Then
                Vr200 = ">0"
            End If

            Soda.Value = SoDanok
            pvCollection.Add(Soda)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)
            Sostav.Value = SoStavki
            pvCollection.Add(Sostav)
            oRpt.DataDefinition.ParameterFields("SoStavki").ApplyCurrentValues(pvCollection)
            Prpak.Value = sPrikPakuv
            pvCollection.Add(Prpak)
            oRpt.DataDefinition.ParameterFields("PrikPakuv").ApplyCurrentValues(pvCollection)
            Prtez.Value = sPrikTezina
            pvCollection.Add(Prtez)
            oRpt.DataDefinition.ParameterFields("PrikTezina").ApplyCurrentValues(pvCollection)
            kojace.Value = sKojaCena
            pvCollection.Add(kojace)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)
            dalisoda.Value = DalieSoDanok
            pvCollection.Add(dalisoda)
            oRpt.DataDefinition.ParameterFields("DalieSoDanok").ApplyCurrentValues(pvCollection)
            Predme.Value = Podred
            pvCollection.Add(Predme)
            oRpt.DataDefinition.ParameterFields("Podred").ApplyCurrentValues(pvCollection)
            Prppereme.Value = PrikPoEdMera
            pvCollection.Add(Prppereme)
            oRpt.DataDefinition.ParameterFields("PrikPoEdMera").ApplyCurrentValues(pvCollection)
            Prul.Value = PrikUL
            pvCollection.Add(Prul)
            oRpt.DataDefinition.ParameterFields("PrikUL").ApplyCurrentValues(pvCollection)
            Prvre01n.Value = PrikVredn
            pvCollection.Add(Prvre01n)
            oRpt.DataDefinition.ParameterFields("PrikVredn").ApplyCurrentValues(pvCollection)
            Prlo.Value = sPrikLok
            pvCollection.Add(Prlo)
            oRpt.DataDefinition.ParameterFields("PrikLok").ApplyCurrentValues(pvCollection)
            PrikImeArt2Par.Value = PrikImeArt2
            pvCollection.Add(PrikImeArt2Par)
            oRpt.DataDefinition.ParameterFields("PrikImeArt2").ApplyCurrentValues(pvCollection)
            ' The SoGrPodg parameter receives sPocSo.
            ParSoGrPodg.Value = sPocSo
            pvCollection.Add(ParSoGrPodg)
            oRpt.DataDefinition.ParameterFields("SoGrPodg").ApplyCurrentValues(pvCollection)
            ParPrikZaed.Value = sPrikZaedno
            pvCollection.Add(ParPrikZaed)
            oRpt.DataDefinition.ParameterFields("PrikZaedno").ApplyCurrentValues(pvCollection)
            ' An empty KojaZal sets no group selection formula at all, so the default "=0" never
            ' reaches the report in that case.
            If KojaZal <> "" Then
                Dim FormulaSelect As String = ""
                FormulaSelect = "Sum ({@Vl-Iz}, {@Artikal})" & Vr200
                oRpt.DataDefinition.GroupSelectionFormula = FormulaSelect
            End If
        End If
    End Sub
    'Blischen pregled popislist - cena so/bez danok
    Public Sub BlanpopLst(ByVal Cena As String, ByVal Danok As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim Vr200, Stav As New ParameterDiscreteValue
            Vr200.Value = Danok
            pvCollection.Add(Vr200)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)
            Stav.Value = Cena
            pvCollection.Add(Stav)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    Public Sub SpAmb(ByVal ImaOrgEd As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim ParImaOrgEd As New ParameterDiscreteValue
            ParImaOrgEd.Value = ImaOrgEd
            pvCollection.Add(ParImaOrgEd)
            oRpt.DataDefinition.ParameterFields("ImaOrgEd").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Cena is applied to KojaCena before Stavki is applied to the Stavki parameter.
    ''' </summary>
    Public Sub BrandZal(ByVal Stavki As String, ByVal Cena As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim ParStavki, ParCena As New ParameterDiscreteValue
            ParCena.Value = Cena
            pvCollection.Add(ParCena)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)
            ParStavki.Value = Stavki
            pvCollection.Add(ParStavki)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    Public Sub SamoStavki(ByVal Stavki As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim ParStavki As New ParameterDiscreteValue
            ParStavki.Value = Stavki
            pvCollection.Add(ParStavki)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Applies ten parameters; note that Stavki feeds the parameter DaliSub and GroupBy feeds
    ''' GroupBy. For every report kind except Zbiren it then sets a record selection formula from
    ''' the optional amount range.
    ''' </summary>
    Public Sub AnalMatDok(ByVal Danok As String, ByVal Stavki As String, _
        ByVal OrgEd As String, ByVal BrNal As String, _
        ByVal PrikPoPodg As String, ByVal PrikDatDosp As String, _
        ByVal AMDStavr As String, ByVal GroupBy As String, _
        ByVal sKakovRep As KakovReport, ByVal IznosOd As String, _
        ByVal Iznosdo As String, ByVal PoToc200 As DaNe, ByVal SamoFisc As String, _
        ByVal Podr As String, ByVal sFinRazl As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'params
            Dim ParDanok, ParStavki, ParOrgEd, ParBrNal, ParPrikPoPodg, ParPrikDatDosp, AMDStavrep, ParSamoFisc As New ParameterDiscreteValue
            Dim ParPodr, ParFinRazl As New ParameterDiscreteValue
            ParDanok.Value = Danok
            pvCollection.Add(ParDanok)
            oRpt.DataDefinition.ParameterFields("danok").ApplyCurrentValues(pvCollection)
            ParStavki.Value = Stavki
            pvCollection.Add(ParStavki)
            oRpt.DataDefinition.ParameterFields("DaliSub").ApplyCurrentValues(pvCollection)
            ParOrgEd.Value = OrgEd
            pvCollection.Add(ParOrgEd)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)
            ParBrNal.Value = BrNal
            pvCollection.Add(ParBrNal)
            oRpt.DataDefinition.ParameterFields("BrNal").ApplyCurrentValues(pvCollection)
            ParPrikPoPodg.Value = PrikPoPodg
            pvCollection.Add(ParPrikPoPodg)
            oRpt.DataDefinition.ParameterFields("PrikPoPodg").ApplyCurrentValues(pvCollection)
            ParPrikDatDosp.Value = PrikDatDosp
            pvCollection.Add(ParPrikDatDosp)
            oRpt.DataDefinition.ParameterFields("PrikDatDosp").ApplyCurrentValues(pvCollection)
            AMDStavrep.Value = GroupBy
            pvCollection.Add(AMDStavrep)
            oRpt.DataDefinition.ParameterFields("GroupBy").ApplyCurrentValues(pvCollection)
            ParSamoFisc.Value = SamoFisc
            pvCollection.Add(ParSamoFisc)
            oRpt.DataDefinition.ParameterFields("SamoFisc").ApplyCurrentValues(pvCollection)
            ParPodr.Value = Podr
            pvCollection.Add(ParPodr)
            oRpt.DataDefinition.ParameterFields("Podr").ApplyCurrentValues(pvCollection)
            ParFinRazl.Value = sFinRazl
            pvCollection.Add(ParFinRazl)

            oRpt.DataDefinition.ParameterFields("PrikFinRazl").ApplyCurrentValues(pvCollection)

            'formula select
            If sKakovRep <> KakovReport.Zbiren Then
                Dim kojeselect, ImePole1, ImePole2 As String
                kojeselect = ""
                ImePole1 = "{@KupDolzi}"
                ImePole2 = "{@PoDokCena}"
                If PoToc200 = DaNe.Da Then
                    kojeselect = FormSelectFla(kojeselect, IznosOd, Iznosdo, ImePole1)
                Else
                    kojeselect = FormSelectFla(kojeselect, IznosOd, Iznosdo, ImePole2)
                End If

                ' When both IznosOd and Iznosdo are empty, FormSelectFla returns the empty base,
                ' and an empty string is assigned as the record selection formula.
                oRpt.DataDefinition.RecordSelectionFormula = kojeselect
            End If
        End If
    End Sub
    Private Function FormSelectFla(ByVal Fla As String, ByVal IznOd As String, ByVal IznDo As String, ByVal ImePole As String) As String
        If IznOd = "" AndAlso IznDo = "" Then
            Return Fla
        End If
        ' When Fla is empty, FlaNova is never assigned before use. VB's & operator treats Nothing
        ' as an empty string, so the result then starts directly with the field name.
        Dim FlaNova As String
        If Fla <> "" Then
            FlaNova = Fla & " and "
        End If
        If IznOd = "" AndAlso IznDo = "" Then
        ElseIf IznOd = "" AndAlso IznDo <> "" Then
            ' Only an upper bound is given, so an open-ended "<=" condition is produced. The bound
            ' text is inserted as is.
            FlaNova = FlaNova & ImePole & "<= " & IznDo
        ElseIf IznOd <> "" AndAlso IznDo = "" Then
            FlaNova = FlaNova & ImePole & ">= " & IznOd
        Else
            FlaNova = FlaNova & ImePole & ">=" & IznOd & " and " & ImePole & "<=" & IznDo
        End If
        Return FlaNova
    End Function
    ''' <summary>
    ''' Sets the order-analysis parameters; note that Stavki feeds DaliSub and PoEdMera feeds
    ''' PrikPoEdMera. PodrPoReg is set only for the PoArtikl report kind.
    ''' </summary>
    Public Sub AnalNaracki(ByVal Danok As String, ByVal Stavki As String, _
    ByVal OrgEd As String, ByVal BrNal As String, _
    ByVal PrikPoPodg As String, ByVal PrikKolic As String, _
    ByVal PrikZbPoArt As String, ByVal KojRep As KakovReport, _
    ByVal PodrPoReg As DaNe, ByVal PoEdMera As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim Danok2, Stavki2, OrgEd2, BrNal2, PrikPoPodg2, PrikKolic2, PrikPoArt2, PrMesta2, paPodrepo As New ParameterDiscreteValue
            Danok2.Value = Danok
            pvCollection.Add(Danok2)
            oRpt.DataDefinition.ParameterFields("danok").ApplyCurrentValues(pvCollection)
            Stavki2.Value = Stavki
            pvCollection.Add(Stavki2)
            oRpt.DataDefinition.ParameterFields("DaliSub").ApplyCurrentValues(pvCollection)
            OrgEd2.Value = OrgEd
            pvCollection.Add(OrgEd2)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)
            BrNal2.Value = BrNal
            pvCollection.Add(BrNal2)
            oRpt.DataDefinition.ParameterFields("BrNal").ApplyCurrentValues(pvCollection)
            PrikPoPodg2.Value = PrikPoPodg
            pvCollection.Add(PrikPoPodg2)
            oRpt.DataDefinition.ParameterFields("PrikPoPodg").ApplyCurrentValues(pvCollection)
            PrikKolic2.Value = PrikKolic
            pvCollection.Add(PrikKolic2)
            oRpt.DataDefinition.ParameterFields("PrikKolic").ApplyCurrentValues(pvCollection)
            PrikPoArt2.Value = PrikZbPoArt
            pvCollection.Add(PrikPoArt2)
            oRpt.DataDefinition.ParameterFields("PrikZbPoArt").ApplyCurrentValues(pvCollection)
            PrMesta2.Value = PoEdMera
            pvCollection.Add(PrMesta2)
            oRpt.DataDefinition.ParameterFields("PrikPoEdMera").ApplyCurrentValues(pvCollection)
            ' Other report kinds never set PodrPoReg, so only PoArtikl needs that parameter in its
            ' report. Da maps to "R" and every other DaNe value maps to "O".
            If KojRep = KakovReport.PoArtikl Then
                If PodrPoReg = DaNe.Da Then
                    paPodrepo.Value = "R"
                    pvCollection.Add(paPodrepo)
                    oRpt.DataDefinition.ParameterFields("PodrPoReg").ApplyCurrentValues(pvCollection)
                Else
                    paPodrepo.Value = "O"
                    pvCollection.Add(paPodrepo)
                    oRpt.DataDefinition.ParameterFields("PodrPoReg").ApplyCurrentValues(pvCollection)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Parameter-only variant of AnalMatDok with no selection formula. Stavki again feeds DaliSub,
    ''' and PrikSubRep is passed through under its own name.
    ''' </summary>
    Public Sub AAnalMatDok(ByVal Danok As String, ByVal Stavki As String, _
        ByVal OrgEd As String, ByVal BrNal As String, _
        ByVal PrikPoPodg As String, ByVal PrikSubRep As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'params
            Dim ParDanok, Subst, ParOrgEd, ParBrNal, ParPrikPoPodg, PrikSubRep2 As New ParameterDiscreteValue
            ParDanok.Value = Danok
            pvCollection.Add(ParDanok)
            oRpt.DataDefinition.ParameterFields("danok").ApplyCurrentValues(pvCollection)
            Subst.Value = Stavki
            pvCollection.Add(Subst)
            oRpt.DataDefinition.ParameterFields("DaliSub").ApplyCurrentValues(pvCollection)
            ParOrgEd.Value = OrgEd
            pvCollection.Add(ParOrgEd)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)
            ParBrNal.Value = BrNal
            pvCollection.Add(ParBrNal)
            oRpt.DataDefinition.ParameterFields("BrNal").ApplyCurrentValues(pvCollection)
            ParPrikPoPodg.Value = PrikPoPodg
            pvCollection.Add(ParPrikPoPodg)
            oRpt.DataDefinition.ParameterFields("PrikPoPodg").ApplyCurrentValues(pvCollection)
            PrikSubRep2.Value = PrikSubRep
            pvCollection.Add(PrikSubRep2)
            oRpt.DataDefinition.ParameterFields("PrikSubRep").ApplyCurrentValues(pvCollection)
        End If
    End Sub
End Class
