' Fills the parameters, formula fields and sort order of a Crystal Reports document held in oRpt
' before it is output. DevFakt serves one report layout and Kalk another whose parameters depend
' on a TipObrazec value. Both work only when sOutput is E, P, G or XLS. Both push values through
' the shared pvCollection by setting a ParameterDiscreteValue, adding it, then calling
' ApplyCurrentValues on a named parameter field. pvCollection is cleared only at certain points,
' so the order of these steps decides which values each parameter receives. The report must
' already define every named parameter and formula field, and a first sort field when Podred
' selects a sort.
Partial Public Class IzvPreglMater
    Inherits wPlata5.IzvPreglOpst
    ''' <summary>
    ''' Sets about thirty report parameters and two formula fields from its arguments, and does
    ''' nothing for any other sOutput value. pvCollection is not cleared on entry, so anything
    ''' already in it is passed to every ApplyCurrentValues call up to the Clear further down.
    ''' </summary>
    Public Sub DevFakt(ByVal BrojDok As String, ByVal sTar As String, ByVal Podred As String, ByVal ImeVal As String, ByVal ImePret As String, ByVal Adresa As String, ByVal Mesto As String, ByVal Smetka As String, ByVal Banka As String, ByVal DDVBroj As String, ByVal Telefon As String, ByVal EMail As String, ByVal SlobTekst As String, ByVal Tekst2 As String, ByVal Tekst3 As String, ByVal Tekst4 As String, ByVal Tekst5 As String, ByVal Tekst6 As String, ByVal Koleti As String, ByVal Bruto As String, ByVal Neto As String, ByVal Swift As String, ByVal Vozilo As String, ByVal sIznosSoBukvi As String, ByVal Paleti As String, ByVal Tekst7 As String, ByVal TekstPred As String, ByVal dDevIznos As Decimal, ByVal PrikBarKod As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or (sOutput = "XLS") Then
            Dim pom2, tabl1, tabl2, pom As Integer
            ' Several of these variables get new instances before reuse because pvCollection keeps
            ' references to the objects already added. Writing a new Value into an object already
            ' in the collection would change what later ApplyCurrentValues calls send for the
            ' earlier parameter too.
            Dim pDiskVal, pDiskVal2 As New CrystalDecisions.Shared.ParameterDiscreteValue, prm, prm1, prm2, prm3, prm4, prm5, _
                prm6, prm7, prm8, prm9, prm10, pVozilo, pIznosSoBukvi, pPaleti As New CrystalDecisions.Shared.ParameterDiscreteValue
            prm4 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm6 = New CrystalDecisions.Shared.ParameterDiscreteValue : _
                prm1 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm7 = New CrystalDecisions.Shared.ParameterDiscreteValue : _
                prm10 = New CrystalDecisions.Shared.ParameterDiscreteValue 'ova mora
            Dim prm11, prm12, prm13, prm14, prm15, prm16, prm17, prm18, prm19, pPrikBarKod As New CrystalDecisions.Shared.ParameterDiscreteValue
            prm5 = New CrystalDecisions.Shared.ParameterDiscreteValue : pVozilo = New CrystalDecisions.Shared.ParameterDiscreteValue : pIznosSoBukvi = New CrystalDecisions.Shared.ParameterDiscreteValue : _
                prm2 = New CrystalDecisions.Shared.ParameterDiscreteValue : pPrikBarKod = New CrystalDecisions.Shared.ParameterDiscreteValue
            ' Until the Clear below, each ApplyCurrentValues call passes the whole accumulated
            ' collection, which grows by one each step. For example, TAR1 receives both the
            ' BrojDok and the sTar values.
            pDiskVal.Value = BrojDok
            pvCollection.Add(pDiskVal)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)

            pDiskVal2.Value = sTar
            pvCollection.Add(pDiskVal2)
            oRpt.DataDefinition.ParameterFields("TAR1").ApplyCurrentValues(pvCollection)

            prm4.Value = ImeVal
            pvCollection.Add(prm4)
            oRpt.DataDefinition.ParameterFields("ImeVal").ApplyCurrentValues(pvCollection)

            prm6.Value = Koleti
            pvCollection.Add(prm6)
            oRpt.DataDefinition.ParameterFields("Koleti").ApplyCurrentValues(pvCollection)

            prm1.Value = Bruto
            pvCollection.Add(prm1)
            oRpt.DataDefinition.ParameterFields("Bruto").ApplyCurrentValues(pvCollection)

            prm7.Value = Neto
            pvCollection.Add(prm7)
            oRpt.DataDefinition.ParameterFields("Neto").ApplyCurrentValues(pvCollection)

            ' prm10 carries Swift here and is replaced by a new instance further down before it
            ' carries Banka, so the Swift value already in the collection stays as it is.
            prm10.Value = Swift
            pvCollection.Add(prm10)
            oRpt.DataDefinition.ParameterFields("Swift").ApplyCurrentValues(pvCollection)

            pVozilo.Value = Vozilo
            pvCollection.Add(pVozilo)
            oRpt.DataDefinition.ParameterFields("Vozilo").ApplyCurrentValues(pvCollection)

            pIznosSoBukvi.Value = sIznosSoBukvi
            pvCollection.Add(pIznosSoBukvi)
            oRpt.DataDefinition.ParameterFields("IznosSoBukvi").ApplyCurrentValues(pvCollection)

            pPaleti.Value = Paleti
            pvCollection.Add(pPaleti)
            oRpt.DataDefinition.ParameterFields("Paleti").ApplyCurrentValues(pvCollection)

            pPrikBarKod.Value = PrikBarKod
            pvCollection.Add(pPrikBarKod)
            oRpt.DataDefinition.ParameterFields("PrikBarKod").ApplyCurrentValues(pvCollection)
            ' prm10, prm4 and prm1 already sit in pvCollection holding Swift, ImeVal and Bruto.
            ' They get new objects here, along with the rest of the second batch, so later
            ' assignments leave those applied values untouched.
            prm3 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm = New CrystalDecisions.Shared.ParameterDiscreteValue : prm8 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm9 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm10 = New CrystalDecisions.Shared.ParameterDiscreteValue

            prm2 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm11 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm12 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm13 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm14 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm15 = New CrystalDecisions.Shared.ParameterDiscreteValue
            prm16 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm17 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm18 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm19 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm5 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm1 = New CrystalDecisions.Shared.ParameterDiscreteValue : prm4 = New CrystalDecisions.Shared.ParameterDiscreteValue

            prm3.Value = ImePret
            pvCollection.Add(prm3)
            oRpt.DataDefinition.ParameterFields("ImePret").ApplyCurrentValues(pvCollection)

            prm.Value = Adresa
            pvCollection.Add(prm)
            oRpt.DataDefinition.ParameterFields("Adresa").ApplyCurrentValues(pvCollection)

            prm8.Value = Mesto
            pvCollection.Add(prm8)
            oRpt.DataDefinition.ParameterFields("SMesto").ApplyCurrentValues(pvCollection)

            prm9.Value = Smetka
            pvCollection.Add(prm9)
            oRpt.DataDefinition.ParameterFields("Smetka").ApplyCurrentValues(pvCollection)

            prm10.Value = Banka
            pvCollection.Add(prm10)
            oRpt.DataDefinition.ParameterFields("Banka").ApplyCurrentValues(pvCollection)

            prm2.Value = DDVBroj
            pvCollection.Add(prm2)
            oRpt.DataDefinition.ParameterFields("DDVBroj").ApplyCurrentValues(pvCollection)

            prm11.Value = Telefon
            pvCollection.Add(prm11)
            oRpt.DataDefinition.ParameterFields("Telefon").ApplyCurrentValues(pvCollection)

            prm12.Value = EMail
            pvCollection.Add(prm12)
            oRpt.DataDefinition.ParameterFields("EMail").ApplyCurrentValues(pvCollection)

            tabl1 = Len(Tekst2.Trim) : tabl2 = Len(Tekst3.Trim)
            Dim T22, T23, T32, T33 As String
            T22 = "" : T23 = "" : T32 = "" : T33 = ""
            ' A trimmed length over 250 splits Tekst2 at pom, the rounded half length, and
            ' Math.Round sends a .5 to the even integer. Length 301 gives 150.5, rounded to 150,
            ' so T22 is characters 1 to 150 and T23 is characters 151 to 301. Length 251 gives
            ' 125.5, rounded to 126, so T22 has 126 characters and T23 the remaining 125. At 250
            ' or less the whole text goes to T22.
            If tabl1 > 250 Then
                pom = Konv.ObjVoInt(Math.Round(tabl1 / 2))
                T22 = Mid(Tekst2, 1, pom)
                T23 = Mid(Tekst2, pom + 1, tabl1 - pom) 'tie razl se od AdresOpst-ot
            Else
                T22 = Tekst2
                T23 = ""
            End If
            ' Same split for Tekst3 into T32 and T33 with pom2 as the cut point; a trimmed length
            ' of 260 gives pom2 of 130 and two 130-character parts.
            If tabl2 > 250 Then
                pom2 = Konv.ObjVoInt(Math.Round(tabl2 / 2))
                T32 = Mid(Tekst3, 1, pom2)
                T33 = Mid(Tekst3, pom2 + 1, tabl2 - pom2) 'tie razl se od AdresOpst-ot
            Else
                T32 = Tekst3
                T33 = ""
            End If
            'Computed TekstPred goes into field@TekstPred and SLOBODENTEKST goes into SlobodenTekst
            Dim TestTxt As String
            TestTxt = ""
            Dim oFFs As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions
            Dim oFF As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition
            ' The free texts go into formula fields, not parameters. The formula text of
            ' SlobodenTekst and TekstPred is replaced by what UnvFunkcii.KreirajRTF returns for
            ' SlobTekst and TekstPred, and pvCollection is not involved.
            oFFs = oRpt.DataDefinition.FormulaFields
            oFF = oFFs.Item("SlobodenTekst")
            oFF.Text = UnvFunkcii.KreirajRTF(SlobTekst)
            oFF = oFFs.Item("TekstPred")
            oFF.Text = UnvFunkcii.KreirajRTF(TekstPred)
            'slednite x4 se problematicni kako ke se prikazuvaat
            prm13.Value = T22 'ImePret e tekst 1
            pvCollection.Add(prm13)
            oRpt.DataDefinition.ParameterFields("Tekst2").ApplyCurrentValues(pvCollection)

            ' Tekst2a and Tekst3a stay empty unless the matching text exceeds 250 trimmed
            ' characters; the Tekst2 and Tekst3 parameters get the full texts, or the first halves when split.
            prm14.Value = T23 'ImePret e tekst 1
            pvCollection.Add(prm14)
            oRpt.DataDefinition.ParameterFields("Tekst2a").ApplyCurrentValues(pvCollection)

            prm15.Value = T32 'Adresa e tekst 2
            pvCollection.Add(prm15)
            oRpt.DataDefinition.ParameterFields("Tekst3").ApplyCurrentValues(pvCollection)

            prm16.Value = T33 'Adresa e tekst 2
            pvCollection.Add(prm16)
            oRpt.DataDefinition.ParameterFields("Tekst3a").ApplyCurrentValues(pvCollection)

            ' Tekst4 to Tekst7 are passed as given, with no length check or split, and they still
            ' join the accumulated pvCollection.
            prm17.Value = Tekst4
            pvCollection.Add(prm17)
            oRpt.DataDefinition.ParameterFields("Tekst4").ApplyCurrentValues(pvCollection)

            'Tekst 4,5,6 ne vazat vo kreiran rtf za ovie vakvi i drug tip krajni labelicki.
            prm18.Value = Tekst5
            pvCollection.Add(prm18)
            oRpt.DataDefinition.ParameterFields("Tekst5").ApplyCurrentValues(pvCollection)

            prm19.Value = Tekst6 ' Smetka e tekst 3
            pvCollection.Add(prm19)
            oRpt.DataDefinition.ParameterFields("Tekst6").ApplyCurrentValues(pvCollection)

            prm5.Value = Tekst7
            pvCollection.Add(prm5)
            oRpt.DataDefinition.ParameterFields("Tekst7").ApplyCurrentValues(pvCollection)

            ' Emptying the collection here means DevIznos receives only the Decimal dDevIznos, not
            ' the string values gathered above. prm1 is a new instance by now, so setting its
            ' Value does not touch the Bruto object that was applied earlier.
            pvCollection.Clear()

            prm1.Value = dDevIznos
            pvCollection.Add(prm1)
            oRpt.DataDefinition.ParameterFields("DevIznos").ApplyCurrentValues(pvCollection)
            Dim fldDef As CrystalDecisions.CrystalReports.Engine.FieldDefinition
            ' Podred picks the report's first sort field. A sorts ascending by imeart and S
            ' ascending by sifra_art, both taken from the table at index 1. Any other value leaves
            ' the report's own sort. SortFields(0) is overwritten, not added, so the report must
            ' already define it.
            If Podred = "A" Then
                fldDef = oRpt.Database.Tables(1).Fields("imeart")
                oRpt.DataDefinition.SortFields(0).Field = fldDef
                oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
            ElseIf Podred = "S" Then
                fldDef = oRpt.Database.Tables(1).Fields("sifra_art")
                oRpt.DataDefinition.SortFields(0).Field = fldDef
                oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sets the price, tax, document and cash parameters plus the SlobodenTekst formula, and does
    ''' nothing for any other sOutput value. The Podred sort here handles fewer cases than in
    ''' DevFakt.
    ''' </summary>
    Public Sub Kalk(ByVal BrojDok As String, ByVal sMarza As String, ByVal dToc200 As Decimal, ByVal sTar As String, ByVal Podred As String, ByVal Kasa As Decimal, ByVal DaliIspr As String, ByVal KojObrazec As TipObrazec, ByVal SlobTekst As String, ByVal KasaPoDDV As Decimal, ByVal sImeCena1 As String, ByVal sDalieSoDanok1 As String, ByVal sImeCena2 As String, ByVal sDalieSoDanok2 As String, ByVal DaliPrenosnica As String, ByVal OrgEdPoNabavni As String, ByVal PrikPodg As String, ByVal TrebCenaSoDanok As String, ByVal DDVBroj As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or (sOutput = "XLS") Then
            Dim pDiskVal, pDiskVal2, kas, toc As New CrystalDecisions.Shared.ParameterDiscreteValue, _
                pCena1, pDan1, pCena2, pDan2, pOrgEdPoNabavni, pPrikPodg, pTrebCena As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pTar, prm2, pIspr As New CrystalDecisions.Shared.ParameterDiscreteValue, pDaliPrenosnica, pKasaPoDDV, pToc200, pDDVBroj As New CrystalDecisions.Shared.ParameterDiscreteValue

            ' Unlike DevFakt, this starts from an empty collection, so ImeCena1 receives only
            ' sImeCena1. Each later string parameter receives every string value added before it,
            ' up to the Clear further down.
            pvCollection.Clear()

            pCena1.Value = sImeCena1
            pvCollection.Add(pCena1)
            oRpt.DataDefinition.ParameterFields("ImeCena1").ApplyCurrentValues(pvCollection)

            pCena2.Value = sImeCena2
            pvCollection.Add(pCena2)
            oRpt.DataDefinition.ParameterFields("ImeCena2").ApplyCurrentValues(pvCollection)
            pDan1.Value = sDalieSoDanok1
            pvCollection.Add(pDan1)
            oRpt.DataDefinition.ParameterFields("DanokCena1").ApplyCurrentValues(pvCollection)

            pDan2.Value = sDalieSoDanok2
            pvCollection.Add(pDan2)
            oRpt.DataDefinition.ParameterFields("DanokCena2").ApplyCurrentValues(pvCollection)

            pDiskVal.Value = BrojDok
            pvCollection.Add(pDiskVal)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)

            pDiskVal2.Value = sMarza
            pvCollection.Add(pDiskVal2)
            oRpt.DataDefinition.ParameterFields("BrNal").ApplyCurrentValues(pvCollection)

            pTar.Value = sTar
            pvCollection.Add(pTar)
            oRpt.DataDefinition.ParameterFields("TAR1").ApplyCurrentValues(pvCollection)

            pIspr.Value = DaliIspr
            pvCollection.Add(pIspr)
            oRpt.DataDefinition.ParameterFields("DaliIspr").ApplyCurrentValues(pvCollection)
            'OrgEdPoNabavni spedemo ja da prikazeme OrgED po nabavni-a mesto Single-ot = 1
            pOrgEdPoNabavni.Value = OrgEdPoNabavni
            pvCollection.Add(pOrgEdPoNabavni)
            oRpt.DataDefinition.ParameterFields("OrgEdPoNabavni").ApplyCurrentValues(pvCollection)

            ' Priemnica and Trebuvanje get the PrikPodg and TrebCenaSoDanok values, while PLT gets
            ' DDVBroj instead. Any other KojObrazec sets none of these three parameters, and the
            ' values skipped here are not added to pvCollection.
            If KojObrazec = TipObrazec.Priemnica OrElse KojObrazec = TipObrazec.Trebuvanje Then
                pPrikPodg.Value = PrikPodg
                pvCollection.Add(pPrikPodg)
                oRpt.DataDefinition.ParameterFields("PrikPodg").ApplyCurrentValues(pvCollection)

                pTrebCena.Value = TrebCenaSoDanok
                pvCollection.Add(pTrebCena)
                oRpt.DataDefinition.ParameterFields("TrebCenaSoDanok").ApplyCurrentValues(pvCollection)
            ElseIf KojObrazec = TipObrazec.PLT Then
                pDDVBroj.Value = DDVBroj
                pvCollection.Add(pDDVBroj)
                oRpt.DataDefinition.ParameterFields("DDVBroj").ApplyCurrentValues(pvCollection)
            End If

            Dim Priemnica As String
            Priemnica = ""
            'SlobodenTekst ako ima tekst vo tebela go punime-znaci pustame skript koj go f-ja KreirajRTF
            Dim oFFs As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinitions
            Dim oFF As CrystalDecisions.CrystalReports.Engine.FormulaFieldDefinition
            oFFs = oRpt.DataDefinition.FormulaFields
            ' As in DevFakt, the SlobodenTekst formula text comes from UnvFunkcii.KreirajRTF
            ' applied to SlobTekst, independent of pvCollection.
            oFF = oFFs.Item("SlobodenTekst")
            oFF.Text = UnvFunkcii.KreirajRTF(SlobTekst)

            prm2.Value = DaliPrenosnica
            pvCollection.Add(prm2)
            oRpt.DataDefinition.ParameterFields("DaliPrenosnica").ApplyCurrentValues(pvCollection)

            ' Clearing here keeps the string values away from the three Decimal parameters. Kasa
            ' receives only its own value, KasaPoDDV receives Kasa and KasaPoDDV, and Toc200
            ' receives all three.
            pvCollection.Clear()

            kas.Value = Kasa
            pvCollection.Add(kas)
            oRpt.DataDefinition.ParameterFields("Kasa").ApplyCurrentValues(pvCollection)
            'KasaPoDDV
            pKasaPoDDV.Value = KasaPoDDV
            pvCollection.Add(pKasaPoDDV)
            oRpt.DataDefinition.ParameterFields("KasaPoDDV").ApplyCurrentValues(pvCollection)


            toc.Value = dToc200
            pvCollection.Add(toc)
            oRpt.DataDefinition.ParameterFields("Toc200").ApplyCurrentValues(pvCollection)

            Dim fldDef As CrystalDecisions.CrystalReports.Engine.FieldDefinition
            ' Only A is handled, sorting ascending by imeart from the table at index 0, whereas
            ' DevFakt uses index 1 and also handles S. Any other Podred keeps the report's
            ' existing sort.
            If Podred = "A" Then
                fldDef = oRpt.Database.Tables(0).Fields("imeart")
                oRpt.DataDefinition.SortFields.Item(0).Field = fldDef
                oRpt.DataDefinition.SortFields.Item(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
            End If

        End If

    End Sub
End Class
