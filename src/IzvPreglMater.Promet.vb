' Passes report options into a loaded Crystal Reports document through the shared members sOutput,
' oRpt and pvCollection. Each method acts only when sOutput is E, P, G or XLS. For each argument
' it wraps the value in a ParameterDiscreteValue, adds it to pvCollection and applies that
' collection to the named parameter field of oRpt. oRpt must already hold a report whose parameter
' fields carry these exact names, because every lookup is by string. In this file only GrOrgEd and
' ZalihaMMO clear pvCollection, so the values a parameter receives also depend on what the
' collection held when the method was entered.
Imports CrystalDecisions.Shared

Partial Public Class IzvPreglMater
    Inherits wPlata5.IzvPreglOpst

    ''' <summary>
    ''' Applies eight string options to the report, each to a parameter field of its own name. Podr
    ''' receives the Podr argument unchanged.
    ''' </summary>
    Public Sub DetMatDok(ByVal OrgEd As String, ByVal BrNal As String, ByVal SoRabat As String, ByVal SoStavki As String, ByVal SoNabVred As String, ByVal SoMagVred As String, ByVal CeniSoDanok As String, ByVal Podr As String)
        ' For any other sOutput value the report is left as it was and the method returns without
        ' effect. The same four-value gate opens every method in this file.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pOrgEd As New ParameterDiscreteValue
            Dim pBrNal As New ParameterDiscreteValue
            Dim pSoRabat As New ParameterDiscreteValue
            Dim pSoStavki As New ParameterDiscreteValue
            Dim pSoNabVred As New ParameterDiscreteValue
            Dim pSoMagVred As New ParameterDiscreteValue
            Dim pCeniSoDanok As New ParameterDiscreteValue
            Dim pPodr As New ParameterDiscreteValue

            pOrgEd.Value = OrgEd
            pvCollection.Add(pOrgEd)
            ' ApplyCurrentValues is handed the whole pvCollection, which this method never clears.
            ' By the last parameter the collection therefore holds all eight values added here,
            ' plus anything it already contained on entry.
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)


            pBrNal.Value = BrNal
            pvCollection.Add(pBrNal)
            oRpt.DataDefinition.ParameterFields("BrNal").ApplyCurrentValues(pvCollection)

            pSoRabat.Value = SoRabat
            pvCollection.Add(pSoRabat)
            oRpt.DataDefinition.ParameterFields("SoRabat").ApplyCurrentValues(pvCollection)

            pSoStavki.Value = SoStavki
            pvCollection.Add(pSoStavki)
            oRpt.DataDefinition.ParameterFields("SoStavki").ApplyCurrentValues(pvCollection)

            pSoNabVred.Value = SoNabVred
            pvCollection.Add(pSoNabVred)
            oRpt.DataDefinition.ParameterFields("SoNabVred").ApplyCurrentValues(pvCollection)

            pSoMagVred.Value = SoMagVred
            pvCollection.Add(pSoMagVred)
            oRpt.DataDefinition.ParameterFields("SoMagVred").ApplyCurrentValues(pvCollection)

            pCeniSoDanok.Value = CeniSoDanok
            pvCollection.Add(pCeniSoDanok)
            oRpt.DataDefinition.ParameterFields("CeniSoDanok").ApplyCurrentValues(pvCollection)

            pPodr.Value = Podr
            pvCollection.Add(pPodr)
            ' After this call pvCollection still holds every value added above. A later method
            ' that does not clear it passes those values along with its own.
            oRpt.DataDefinition.ParameterFields("Podr").ApplyCurrentValues(pvCollection)

        End If
    End Sub

    ''' <summary>
    ''' Sets only the SoStavki parameter. It appends to pvCollection without clearing it first.
    ''' </summary>
    Public Sub OrcPoDok(ByVal SoStavki As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pSoStavki As New ParameterDiscreteValue
            pSoStavki.Value = SoStavki
            pvCollection.Add(pSoStavki)
            oRpt.DataDefinition.ParameterFields("SoStavki").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    ''' <summary>
    ''' Sets fourteen parameters. Outside cross-tab mode it also filters report groups by their
    ''' summed quantity between KolicOd and KolicDo. The bounds are strings because they are pasted
    ''' verbatim into formula text.
    ''' </summary>
    Public Sub GrOrgEd(ByVal sSoDanok As String, ByVal Stavki As String, ByVal KojaCena As String, ByVal PrikUL As String, ByVal Podreduvanje As String, ByVal sPrikPakuv As String, ByVal sPrikTezina As String, ByVal sPrikVredn As String, ByVal DecVoKolic As Integer, ByVal PrikPoEdMera As String, ByVal sPrikLok As String, ByVal PrikImeArt2 As String, ByVal KolicOd As String, ByVal KolicDo As String, ByVal DalieSoDanok As String, ByVal VoCrossTab As DaNe, ByVal PrikAltSifra As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pSoDanok As New ParameterDiscreteValue
            Dim pSoStavki As New ParameterDiscreteValue
            Dim pKoja As New ParameterDiscreteValue
            Dim pPrikUl As New ParameterDiscreteValue
            Dim pPodred As New ParameterDiscreteValue
            Dim pPrikPakuv As New ParameterDiscreteValue
            Dim pPrikTezina As New ParameterDiscreteValue
            Dim pPrikVredn As New ParameterDiscreteValue
            Dim pPrikLok As New ParameterDiscreteValue
            Dim pDecKolic As New ParameterDiscreteValue
            Dim pPrikPoEdMera As New ParameterDiscreteValue
            Dim pPrikImeArt2 As New ParameterDiscreteValue
            Dim pDalieSoDanok As New ParameterDiscreteValue
            Dim pPrikAltSifra As New ParameterDiscreteValue

            ' An empty bound becomes a very wide numeric literal, so the group filter below passes
            ' any realistic sum on that side. A non-empty bound must already be a valid number in
            ' Crystal formula syntax, since nothing here converts or checks it. Example: KolicOd
            ' "" and KolicDo "50" give a lower limit of -9999999999999999999.99 and an upper limit
            ' of 50.
            If KolicOd = "" Then KolicOd = "-9999999999999999999.99"
            If KolicDo = "" Then KolicDo = "9999999999999999999.99"

            pSoDanok.Value = sSoDanok
            pvCollection.Add(pSoDanok)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)

            pSoStavki.Value = Stavki
            pvCollection.Add(pSoStavki)
            ' The Stavki argument goes to the parameter field named Stavki. Podreduvanje goes to
            ' the field named Podred further down.
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)

            pKoja.Value = KojaCena
            pvCollection.Add(pKoja)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)

            pPrikUl.Value = PrikUL
            pvCollection.Add(pPrikUl)
            oRpt.DataDefinition.ParameterFields("PrikUl").ApplyCurrentValues(pvCollection)

            pPodred.Value = Podreduvanje
            pvCollection.Add(pPodred)
            oRpt.DataDefinition.ParameterFields("Podred").ApplyCurrentValues(pvCollection)

            pPrikPakuv.Value = sPrikPakuv
            pvCollection.Add(pPrikPakuv)
            oRpt.DataDefinition.ParameterFields("PrikPakuv").ApplyCurrentValues(pvCollection)

            pPrikTezina.Value = sPrikTezina
            pvCollection.Add(pPrikTezina)
            oRpt.DataDefinition.ParameterFields("PrikTezina").ApplyCurrentValues(pvCollection)

            pPrikVredn.Value = sPrikVredn
            pvCollection.Add(pPrikVredn)
            oRpt.DataDefinition.ParameterFields("PrikVredn").ApplyCurrentValues(pvCollection)

            pPrikLok.Value = sPrikLok
            pvCollection.Add(pPrikLok)
            oRpt.DataDefinition.ParameterFields("PrikLok").ApplyCurrentValues(pvCollection)

            pPrikPoEdMera.Value = PrikPoEdMera
            pvCollection.Add(pPrikPoEdMera)
            oRpt.DataDefinition.ParameterFields("PrikPoEdMera").ApplyCurrentValues(pvCollection)

            pPrikImeArt2.Value = PrikImeArt2
            pvCollection.Add(pPrikImeArt2)
            oRpt.DataDefinition.ParameterFields("PrikImeArt2").ApplyCurrentValues(pvCollection)

            pDalieSoDanok.Value = DalieSoDanok
            pvCollection.Add(pDalieSoDanok)
            oRpt.DataDefinition.ParameterFields("DalieSoDanok").ApplyCurrentValues(pvCollection)

            pPrikAltSifra.Value = PrikAltSifra
            pvCollection.Add(pPrikAltSifra)
            oRpt.DataDefinition.ParameterFields("PrikAltSifra").ApplyCurrentValues(pvCollection)

            ' Empties the shared collection so that DecVoKolic, the only Integer value, is applied
            ' alone. Without this it would be applied together with the thirteen string values
            ' accumulated above. The collection is left holding just that one value when the
            ' method returns.
            pvCollection.Clear()

            pDecKolic.Value = DecVoKolic
            pvCollection.Add(pDecKolic)
            oRpt.DataDefinition.ParameterFields("DecVoKolic").ApplyCurrentValues(pvCollection)

            ' When VoCrossTab is anything other than DaNe.Ne, the report keeps whatever group
            ' selection formula it already had. Example: KolicOd "5" and KolicDo "" yield Sum
            ' ({@Kolic}, {@Podreduvanje})>=5 and Sum ({@Kolic},
            ' {@Podreduvanje})<=9999999999999999999.99. That formula keeps only groups whose
            ' summed @Kolic is at least 5.
            If VoCrossTab = DaNe.Ne Then
                Dim StrSelection As String = ""
                ' The formula names {@Kolic} and {@Podreduvanje}, so the report must define both
                ' formula fields and be grouped by the latter for Sum over that group to be valid.
                StrSelection = "Sum ({@Kolic}, {@Podreduvanje})>=" & KolicOd & " and Sum ({@Kolic}, {@Podreduvanje})<=" & KolicDo
                ' Assigning replaces, rather than extends, any group selection formula stored in
                ' the report.
                oRpt.DataDefinition.GroupSelectionFormula = StrSelection
            End If

        End If

    End Sub

    ''' <summary>
    ''' Follows the same parameter flow as GrOrgEd but has no quantity filter. It applies PrikGrPodg
    ''' and KojaNarac in place of SoDanok, DalieSoDanok and PrikAltSifra.
    ''' </summary>
    Public Sub ZalihaMMO(ByVal Stavki As String, ByVal KojaCena As String, ByVal PrikUL As String, ByVal Podreduvanje As String, ByVal sPrikPakuv As String, ByVal sPrikTezina As String, ByVal sPrikVredn As String, ByVal DecVoKolic As Integer, ByVal PrikPoEdMera As String, ByVal sPrikLok As String, ByVal PrikImeArt2 As String, ByVal PrikGrPodg As String, ByVal KojaNarac As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pSoStavki As New ParameterDiscreteValue
            Dim pKoja As New ParameterDiscreteValue
            Dim pPrikUl As New ParameterDiscreteValue
            Dim pPodred As New ParameterDiscreteValue
            Dim pPrikPakuv As New ParameterDiscreteValue
            Dim pPrikTezina As New ParameterDiscreteValue
            Dim pPrikVredn As New ParameterDiscreteValue
            Dim pPrikLok As New ParameterDiscreteValue
            Dim pDecKolic As New ParameterDiscreteValue
            Dim pPrikPoEdMera As New ParameterDiscreteValue
            Dim pPrikImeArt2 As New ParameterDiscreteValue
            Dim pPrikGrPodg As New ParameterDiscreteValue
            Dim pKojaNarac As New ParameterDiscreteValue

            pSoStavki.Value = Stavki
            pvCollection.Add(pSoStavki)
            ' Like GrOrgEd, this starts adding to pvCollection without clearing it, so values left
            ' by an earlier call travel with these string parameters.
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)

            pKoja.Value = KojaCena
            pvCollection.Add(pKoja)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)

            pPrikUl.Value = PrikUL
            pvCollection.Add(pPrikUl)
            oRpt.DataDefinition.ParameterFields("PrikUl").ApplyCurrentValues(pvCollection)

            pPodred.Value = Podreduvanje
            pvCollection.Add(pPodred)
            oRpt.DataDefinition.ParameterFields("Podred").ApplyCurrentValues(pvCollection)

            pPrikPakuv.Value = sPrikPakuv
            pvCollection.Add(pPrikPakuv)
            oRpt.DataDefinition.ParameterFields("PrikPakuv").ApplyCurrentValues(pvCollection)

            pPrikTezina.Value = sPrikTezina
            pvCollection.Add(pPrikTezina)
            oRpt.DataDefinition.ParameterFields("PrikTezina").ApplyCurrentValues(pvCollection)

            pPrikVredn.Value = sPrikVredn
            pvCollection.Add(pPrikVredn)
            oRpt.DataDefinition.ParameterFields("PrikVredn").ApplyCurrentValues(pvCollection)

            pPrikLok.Value = sPrikLok
            pvCollection.Add(pPrikLok)
            oRpt.DataDefinition.ParameterFields("PrikLok").ApplyCurrentValues(pvCollection)

            pPrikPoEdMera.Value = PrikPoEdMera
            pvCollection.Add(pPrikPoEdMera)
            oRpt.DataDefinition.ParameterFields("PrikPoEdMera").ApplyCurrentValues(pvCollection)

            pPrikImeArt2.Value = PrikImeArt2
            pvCollection.Add(pPrikImeArt2)
            oRpt.DataDefinition.ParameterFields("PrikImeArt2").ApplyCurrentValues(pvCollection)

            pPrikGrPodg.Value = PrikGrPodg
            pvCollection.Add(pPrikGrPodg)
            oRpt.DataDefinition.ParameterFields("PrikGrPodg").ApplyCurrentValues(pvCollection)

            pKojaNarac.Value = KojaNarac
            pvCollection.Add(pKojaNarac)
            oRpt.DataDefinition.ParameterFields("KojaNarac").ApplyCurrentValues(pvCollection)

            ' As in GrOrgEd, clearing here lets the Integer DecVoKolic be applied as the
            ' collection's only value. It then stays in pvCollection for whatever method runs
            ' next.
            pvCollection.Clear()

            pDecKolic.Value = DecVoKolic
            pvCollection.Add(pDecKolic)
            oRpt.DataDefinition.ParameterFields("DecVoKolic").ApplyCurrentValues(pvCollection)

        End If

    End Sub

    ''' <summary>
    ''' Sets three parameters and makes no change to sorting or selection.
    ''' </summary>
    Public Sub IzvRazlCeni(ByVal Danok As String, ByVal SoKolicina As String, ByVal IstiDatum As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pSoDanok As New ParameterDiscreteValue
            Dim pSoKolicina As New ParameterDiscreteValue
            Dim pIstiDatum As New ParameterDiscreteValue


            pSoDanok.Value = Danok
            pvCollection.Add(pSoDanok)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)

            pSoKolicina.Value = SoKolicina
            pvCollection.Add(pSoKolicina)
            oRpt.DataDefinition.ParameterFields("SoKolicina").ApplyCurrentValues(pvCollection)

            pIstiDatum.Value = IstiDatum
            pvCollection.Add(pIstiDatum)
            ' The IstiDatum argument is applied to the parameter field named BrDok. BrDok is
            ' therefore the name the report must define for this value.
            oRpt.DataDefinition.ParameterFields("BrDok").ApplyCurrentValues(pvCollection)

        End If


    End Sub

    ''' <summary>
    ''' Podred is not sent to the report as a parameter. It only decides whether the first sort
    ''' field is switched to ImeArt.
    ''' </summary>
    Public Sub PromArt(ByVal Podred As String, ByVal SoStavki As String, ByVal SoPodzbirovi As String, ByVal sSamoDecProm As String, ByVal sPrikCena As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pSoStavki As New ParameterDiscreteValue
            Dim pPodzbir As New ParameterDiscreteValue
            Dim pSamoDecProm As New ParameterDiscreteValue
            Dim pPrikCena As New ParameterDiscreteValue

            pSoStavki.Value = SoStavki
            pvCollection.Add(pSoStavki)
            oRpt.DataDefinition.ParameterFields("SoStavki").ApplyCurrentValues(pvCollection)

            pPodzbir.Value = SoPodzbirovi
            pvCollection.Add(pPodzbir)
            oRpt.DataDefinition.ParameterFields("SoPodzbirovi").ApplyCurrentValues(pvCollection)

            pSamoDecProm.Value = sSamoDecProm
            pvCollection.Add(pSamoDecProm)
            oRpt.DataDefinition.ParameterFields("SamoDecProm").ApplyCurrentValues(pvCollection)

            pPrikCena.Value = sPrikCena
            pvCollection.Add(pPrikCena)
            ' After the four parameters are applied, pvCollection still holds their values,
            ' together with anything it held on entry.
            oRpt.DataDefinition.ParameterFields("PrikCena").ApplyCurrentValues(pvCollection)

            'Dodadeno podreduvanje
            If Podred = "I" Then
                Dim myFieldDefinition As CrystalDecisions.CrystalReports.Engine.FieldDefinition
                ' Looks up ImeArt in the report's first table. The report must have that field
                ' there and define at least one sort field, because SortFields(0) is overwritten
                ' rather than added to. Any Podred other than "I" keeps the sort order designed
                ' into the report.
                myFieldDefinition = oRpt.Database.Tables(0).Fields("ImeArt")
                oRpt.DataDefinition.SortFields(0).Field = myFieldDefinition
            End If

        End If

    End Sub

    ''' <summary>
    ''' Unlike PromArt, this passes Podred through unchanged as the parameter field Podr and leaves
    ''' sorting alone.
    ''' </summary>
    Public Sub PromArt2(ByVal PrikVoIzv As String, ByVal sPrikGrPodg As String, ByVal Podred As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pPrikVoIzv As New ParameterDiscreteValue
            Dim pPrikGrPodg As New ParameterDiscreteValue
            Dim pPodr As New ParameterDiscreteValue

            pPrikVoIzv.Value = PrikVoIzv
            pvCollection.Add(pPrikVoIzv)
            oRpt.DataDefinition.ParameterFields("PrikVoIzv").ApplyCurrentValues(pvCollection)

            pPrikGrPodg.Value = sPrikGrPodg
            pvCollection.Add(pPrikGrPodg)
            oRpt.DataDefinition.ParameterFields("PrikGrPodg").ApplyCurrentValues(pvCollection)

            pPodr.Value = Podred
            pvCollection.Add(pPodr)
            ' Nothing here clears pvCollection, so all three values added above remain in it
            ' afterwards.
            oRpt.DataDefinition.ParameterFields("Podr").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    ''' <summary>
    ''' Applies six string parameters, then uses Podred for the same optional ImeArt sort switch as
    ''' PromArt.
    ''' </summary>
    Public Sub Odjava(ByVal Podred As String, ByVal SoVredSaldo As String, ByVal SoStavki As String, ByVal sOpis1 As String, ByVal sOpis2 As String, ByVal sPoOrgEd As String, ByVal sPrikVredVlez As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pSoVredSaldo As New ParameterDiscreteValue
            Dim pPoOrgEd As New ParameterDiscreteValue
            Dim pSoStavki As New ParameterDiscreteValue
            Dim pOpis1 As New ParameterDiscreteValue
            Dim pOpis2 As New ParameterDiscreteValue
            Dim pPrikVredVlez As New ParameterDiscreteValue

            pSoVredSaldo.Value = SoVredSaldo
            pvCollection.Add(pSoVredSaldo)
            oRpt.DataDefinition.ParameterFields("SoVredSaldo").ApplyCurrentValues(pvCollection)

            pPoOrgEd.Value = sPoOrgEd
            pvCollection.Add(pPoOrgEd)
            ' sPoOrgEd is applied to the parameter field PoOrgEd, in the same accumulating
            ' collection as the other values.
            oRpt.DataDefinition.ParameterFields("PoOrgEd").ApplyCurrentValues(pvCollection)

            pSoStavki.Value = SoStavki
            pvCollection.Add(pSoStavki)
            oRpt.DataDefinition.ParameterFields("SoStavki").ApplyCurrentValues(pvCollection)

            pOpis1.Value = sOpis1
            pvCollection.Add(pOpis1)
            oRpt.DataDefinition.ParameterFields("Opis1").ApplyCurrentValues(pvCollection)

            pOpis2.Value = sOpis2
            pvCollection.Add(pOpis2)
            oRpt.DataDefinition.ParameterFields("Opis2").ApplyCurrentValues(pvCollection)

            pPrikVredVlez.Value = sPrikVredVlez
            pvCollection.Add(pPrikVredVlez)
            ' sPrikVredVlez is applied to the parameter field named PrikVlez, so that is the name
            ' the report must carry.
            oRpt.DataDefinition.ParameterFields("PrikVlez").ApplyCurrentValues(pvCollection)


            'Dodadeno podreduvanje
            If Podred = "I" Then
                Dim myFieldDefinition As CrystalDecisions.CrystalReports.Engine.FieldDefinition
                ' Same rule as PromArt: Podred "I" replaces the first sort field with ImeArt from
                ' table 0. This requires that field and at least one existing sort field.
                myFieldDefinition = oRpt.Database.Tables(0).Fields("ImeArt")
                oRpt.DataDefinition.SortFields(0).Field = myFieldDefinition
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the two parameters NaGolemo and ProcRazl, both passed on unchanged as strings.
    ''' </summary>
    Public Sub PreglORC(ByVal NaGolemo As String, ByVal sProcRazl As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            'Parametri
            Dim pNaGolemo As New ParameterDiscreteValue
            Dim pProcRazl As New ParameterDiscreteValue

            pNaGolemo.Value = NaGolemo
            pvCollection.Add(pNaGolemo)
            oRpt.DataDefinition.ParameterFields("NaGolemo").ApplyCurrentValues(pvCollection)

            pProcRazl.Value = sProcRazl
            pvCollection.Add(pProcRazl)
            ' As in most methods here, pvCollection is not cleared, so ProcRazl is applied
            ' together with NaGolemo and any values already in the collection.
            oRpt.DataDefinition.ParameterFields("ProcRazl").ApplyCurrentValues(pvCollection)

        End If

    End Sub

End Class
