' Prepares an already loaded Crystal Reports document (the inherited oRpt) before output by
' copying caller arguments into named report parameters, and in some methods also rewriting a
' formula field, the record selection formula or the first sort field. Every method goes through
' the shared parameter collection pvCollection: it puts a ParameterDiscreteValue into it and then
' applies it to one parameter by name. All work is gated on sOutput being E, P, G or XLS; for any
' other output code the methods return without touching the report. The parameter, formula-field
' and database-field names used here must exist in whichever report oRpt holds when a method is
' called. Several methods write the same parameter names, such as Opis2, Opis3, Stavki, ImaKomint,
' Vlez and Podred, so each method suits only the reports that define its names.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class IzvPreglMater
    Inherits wPlata5.IzvPreglOpst

    ''' <summary>
    ''' Turns the enum and text choices into the single-letter codes and filter text the report
    ''' expects. GroupBy becomes A, C or E, and Stavki becomes D or N. KojIzv picks the extra
    ''' parameter and the filter fields, and KojaSost picks the zero or non-zero filter.
    ''' </summary>
    Public Sub SostKons(ByVal sImeProc As String, ByVal GrupPo As GrupirajPo, ByVal KojaSost As KojaZaliha, ByVal Stavki As DaNe, ByVal Opis1 As String, ByVal Opis2 As String, ByVal KojIzv As String, ByVal VlezIzlez As String, ByVal sBTezina As String)
        Dim s1 As String
        ' Only these four output codes configure the report; any other code leaves oRpt unchanged.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pvGroupBy As New ParameterDiscreteValue
            Dim pvPrikazStav As New ParameterDiscreteValue
            Dim pv1 As New ParameterDiscreteValue
            Dim pv2 As New ParameterDiscreteValue
            Dim pvVlezIzlez As New ParameterDiscreteValue
            Dim pvPrikBTez As New ParameterDiscreteValue
            ' Formula fields are fetched so the GroupBy formula's text can be repointed at a
            ' column of the result set named by sImeProc.
            Dim cfieldss As FormulaFieldDefinitions = oRpt.DataDefinition.FormulaFields
            Dim cField As FormulaFieldDefinition
            ' Crystal field references are written as {table.field}, so sImeProc = "spSost" gives
            ' the formula text "{spSost.Sifra_Art}". In the E case the GroupBy formula keeps
            ' whatever text the report already has.
            If GrupPo = GrupirajPo.PoArtkl Then
                pvGroupBy.Value = "A"
                cField = cfieldss.Item("GroupBy")
                cField.Text = "{" & sImeProc & ".Sifra_Art}"
            ElseIf GrupPo = GrupirajPo.PoNisto Then
                pvGroupBy.Value = "C"
                cField = cfieldss.Item("GroupBy")
                cField.Text = "{" & sImeProc & ".CarBroj}"
            Else : pvGroupBy.Value = "E"
            End If
            ' Clearing before adding means GroupBy receives exactly this one value.
            pvCollection.Clear()
            pvCollection.Add(pvGroupBy)
            oRpt.DataDefinition.ParameterFields("GroupBy").ApplyCurrentValues(pvCollection)
            ' Only DaNe.Da gives "D"; every other value of Stavki gives "N".
            If Stavki = DaNe.Da Then
                pvPrikazStav.Value = "D"
            Else : pvPrikazStav.Value = "N"
            End If
            pvCollection.Clear()
            pvCollection.Add(pvPrikazStav)
            oRpt.DataDefinition.ParameterFields("PrikStavki").ApplyCurrentValues(pvCollection)

            ' Opis1 and Opis2 are passed through unchanged; DodOpis sets the same pair on its own.
            pv1.Value = Opis1
            pvCollection.Clear()
            pvCollection.Add(pv1)
            oRpt.DataDefinition.ParameterFields("Opis1").ApplyCurrentValues(pvCollection)

            pv2.Value = Opis2
            pvCollection.Clear()
            pvCollection.Add(pv2)
            oRpt.DataDefinition.ParameterFields("Opis2").ApplyCurrentValues(pvCollection)

            ' The comparison is against the exact strings "Pecati" and "Kartica". For any other
            ' KojIzv, neither VlIzl nor PrikBTezina is set here.
            If KojIzv = "Pecati" Then
                pvVlezIzlez.Value = VlezIzlez
                pvCollection.Clear()
                pvCollection.Add(pvVlezIzlez)
                oRpt.DataDefinition.ParameterFields("VlIzl").ApplyCurrentValues(pvCollection)

            ElseIf KojIzv = "Kartica" Then
                pvPrikBTez.Value = sBTezina
                pvCollection.Clear()
                pvCollection.Add(pvPrikBTez)
                oRpt.DataDefinition.ParameterFields("PrikBTezina").ApplyCurrentValues(pvCollection)

            End If

            ' The Kartica report filters on its @VrSost formula, and the other reports filter on
            ' @Vrednost and @Kolicina. Pozitivni uses "<> 0", so rows with negative values are
            ' kept as well. Nula keeps a row when either value is zero.
            If KojaSost = KojaZaliha.Pozitivni Then
                If KojIzv = "Kartica" Then
                    s1 = "{@VrSost} <> 0"
                Else : s1 = "{@Vrednost} <> 0 " & "or " & "{@Kolicina} <> 0"
                End If
            ElseIf KojaSost = KojaZaliha.Nula Then
                If KojIzv = "Kartica" Then
                    s1 = "{@VrSost} = 0"
                Else : s1 = "{@Vrednost}= 0" & " or " & "{@Kolicina} = 0"
                End If
            End If


            ' This replaces any record selection formula the report already had. The formula text
            ' is the one chosen above for the given KojaSost.
            oRpt.DataDefinition.RecordSelectionFormula = s1

        End If

    End Sub


    ''' <summary>
    ''' Sets only the Opis1 and Opis2 text parameters, clearing pvCollection before each, so each
    ''' parameter gets one value.
    ''' </summary>
    Public Sub DodOpis(ByVal Opis1 As String, ByVal Opis2 As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pv1 As New ParameterDiscreteValue
            Dim pv2 As New ParameterDiscreteValue
            pvCollection.Clear()
            pv1.Value = Opis1
            pvCollection.Add(pv1)
            oRpt.DataDefinition.ParameterFields("Opis1").ApplyCurrentValues(pvCollection)
            pvCollection.Clear()
            pv2.Value = Opis2
            pvCollection.Add(pv2)
            oRpt.DataDefinition.ParameterFields("Opis2").ApplyCurrentValues(pvCollection)

        End If
    End Sub

    ''' <summary>
    ''' Passes both strings unchanged to the parameters KojIzv and PrazenKomint; no mapping or
    ''' validation is done here.
    ''' </summary>
    Public Sub PrCenpoKom(ByVal KojIzv As String, ByVal PrazenKomint As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim pv1 As New ParameterDiscreteValue
            Dim pv2 As New ParameterDiscreteValue
            pvCollection.Clear()
            pv1.Value = KojIzv
            pvCollection.Add(pv1)
            oRpt.DataDefinition.ParameterFields("KojIzv").ApplyCurrentValues(pvCollection)

            pv2.Value = PrazenKomint
            pvCollection.Clear()
            pvCollection.Add(pv2)
            oRpt.DataDefinition.ParameterFields("PrazenKomint").ApplyCurrentValues(pvCollection)
        End If


    End Sub

    ''' <summary>
    ''' Sends ImaKomint unchanged to the report parameter of the same name.
    ''' </summary>
    Public Sub SostAmb(ByVal ImaKomint As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim pv2 As New ParameterDiscreteValue

            pv2.Value = ImaKomint
            pvCollection.Add(pv2)
            oRpt.DataDefinition.ParameterFields("ImaKomint").ApplyCurrentValues(pvCollection)
        End If

    End Sub

    ''' <summary>
    ''' Maps sPoArt to the PoArtikal parameter and sStavki to Stavki, unchanged.
    ''' </summary>
    Public Sub PFTros(ByVal sPoArt As String, ByVal sStavki As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim pv11 As New ParameterDiscreteValue
            Dim pv22 As New ParameterDiscreteValue

            pv11.Value = sPoArt
            pvCollection.Add(pv11)
            oRpt.DataDefinition.ParameterFields("PoArtikal").ApplyCurrentValues(pvCollection)

            pv22.Value = sStavki
            pvCollection.Add(pv22)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    ''' <summary>
    ''' Sets the Opis2 and Opis3 text parameters. Opis23 and Opis3456 both write Opis3, so a report
    ''' using both receives it from each call.
    ''' </summary>
    Public Sub Opis23(ByVal Opis2 As String, ByVal Opis3 As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim pv1 As New ParameterDiscreteValue
            Dim pv2 As New ParameterDiscreteValue

            pv1.Value = Opis2
            pvCollection.Add(pv1)
            oRpt.DataDefinition.ParameterFields("Opis2").ApplyCurrentValues(pvCollection)

            pv2.Value = Opis3
            pvCollection.Add(pv2)
            oRpt.DataDefinition.ParameterFields("Opis3").ApplyCurrentValues(pvCollection)

        End If
    End Sub

    ''' <summary>
    ''' Works like KArt, sending the same four entry and exit quantities and values and the same
    ''' date sort, but also sets ImaOrgEd first.
    ''' </summary>
    Public Sub KartAmb(ByVal KolVl As Decimal, ByVal KolIzl As Decimal, ByVal VrVl As Decimal, _
        ByVal VrIZl As Decimal, ByVal RO As String, ByVal ImaOrgEd As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then


            Dim pvVlez As New ParameterDiscreteValue
            Dim pvIzlez As New ParameterDiscreteValue
            Dim pvVrVlez As New ParameterDiscreteValue
            Dim pvVrIzlez As New ParameterDiscreteValue
            Dim pvImaOrgEd As New ParameterDiscreteValue
            Dim nField As FieldDefinition


            pvImaOrgEd.Value = ImaOrgEd
            pvCollection.Add(pvImaOrgEd)
            oRpt.DataDefinition.ParameterFields("ImaOrgEd").ApplyCurrentValues(pvCollection)


            ' pvCollection is emptied after the ImaOrgEd parameter has been applied and before the
            ' quantities are added.
            pvCollection.Clear()
            pvVlez.Value = KolVl
            pvCollection.Add(pvVlez)
            oRpt.DataDefinition.ParameterFields("Vlez").ApplyCurrentValues(pvCollection)

            pvIzlez.Value = KolIzl
            pvCollection.Add(pvIzlez)
            oRpt.DataDefinition.ParameterFields("Izlez").ApplyCurrentValues(pvCollection)

            pvVrVlez.Value = VrVl
            pvCollection.Add(pvVrVlez)
            oRpt.DataDefinition.ParameterFields("Vr_Vlez").ApplyCurrentValues(pvCollection)

            pvVrIzlez.Value = VrIZl
            pvCollection.Add(pvVrIzlez)
            oRpt.DataDefinition.ParameterFields("Vr_Izlez").ApplyCurrentValues(pvCollection)

            ' The first sort field of the report is repointed to the Datum_Dok column of the first
            ' database table. The report must therefore already define at least one sort field,
            ' and its first table must contain Datum_Dok.
            nField = oRpt.Database.Tables(0).Fields.Item("Datum_Dok")
            oRpt.DataDefinition.SortFields(0).Field = nField
            ' Only RO = "O" sorts newest first. Any other value, including an empty string, sorts
            ' by ascending Datum_Dok.
            If RO = "O" Then
                oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.DescendingOrder
            Else : oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends the entry and exit quantities (Vlez, Izlez) and values (Vr_Vlez, Vr_Izlez) as Decimal
    ''' parameter values, then orders the rows by Datum_Dok.
    ''' </summary>
    Public Sub KArt(ByVal KolVl As Decimal, ByVal KolIzl As Decimal, ByVal VrVl As Decimal, _
        ByVal VrIZl As Decimal, ByVal RO As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim pvVlez As New ParameterDiscreteValue
            Dim pvIzlez As New ParameterDiscreteValue
            Dim pvVrVlez As New ParameterDiscreteValue
            Dim pvVrIzlez As New ParameterDiscreteValue
            Dim nField As FieldDefinition

            pvCollection.Clear()
            pvVlez.Value = KolVl
            pvCollection.Add(pvVlez)
            oRpt.DataDefinition.ParameterFields("Vlez").ApplyCurrentValues(pvCollection)

            pvIzlez.Value = KolIzl
            pvCollection.Add(pvIzlez)
            oRpt.DataDefinition.ParameterFields("Izlez").ApplyCurrentValues(pvCollection)

            pvVrVlez.Value = VrVl
            pvCollection.Add(pvVrVlez)
            oRpt.DataDefinition.ParameterFields("Vr_Vlez").ApplyCurrentValues(pvCollection)

            pvVrIzlez.Value = VrIZl
            pvCollection.Add(pvVrIzlez)
            oRpt.DataDefinition.ParameterFields("Vr_Izlez").ApplyCurrentValues(pvCollection)


            nField = oRpt.Database.Tables(0).Fields.Item("Datum_Dok")
            oRpt.DataDefinition.SortFields(0).Field = nField
            If RO = "O" Then
                oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.DescendingOrder
            Else : oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
            End If

        End If
    End Sub
    ''' <summary>
    ''' Changes only the date ordering, for reports that need no quantity or value parameters. It
    ''' uses the same RO rule as KArt: "O" sorts descending, anything else ascending.
    ''' </summary>
    Public Sub KartArtVar1(ByVal RO As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim nField As FieldDefinition

            nField = oRpt.Database.Tables(0).Fields.Item("Datum_Dok")
            oRpt.DataDefinition.SortFields(0).Field = nField
            If RO = "O" Then
                oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.DescendingOrder
            Else : oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
            End If

        End If
    End Sub

    ''' <summary>
    ''' Some argument names differ from the report parameter names they feed. RazlNeto goes to TAR1,
    ''' RazlDan to TAR2, sSoDDV to VI, sSoRazlCeni to DaliSub, PrCena to ProdCena and PrikMagCeni to
    ''' PoMagCeni. The rest go to parameters of their own names. The method ends with the same
    ''' Datum_Dok sort as KArt.
    ''' </summary>
    Public Sub KArtNabCeni(ByVal KolVl As Decimal, ByVal KolIzl As Decimal, ByVal VrVl As Decimal, _
        ByVal VrIZl As Decimal, ByVal RazlNeto As Decimal, ByVal RazlDan As Decimal, _
        ByVal sSoDDV As String, ByVal sSoRazlCeni As String, ByVal PrCena As String, _
        ByVal RO As String, ByVal PrikMagCeni As String, ByVal ImaKomint As String, _
        ByVal RazlVlez As Decimal, ByVal RazlIzlez As Decimal, ByVal DDVBroj As String, _
        ByVal SoartCena As Decimal)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim pvVlez As New ParameterDiscreteValue
            Dim pvIzlez As New ParameterDiscreteValue
            Dim pvVrVlez As New ParameterDiscreteValue
            Dim pvVrIzlez As New ParameterDiscreteValue
            Dim pvRazlVlez As New ParameterDiscreteValue
            Dim pvRazlIzlez As New ParameterDiscreteValue

            Dim pvTar1 As New ParameterDiscreteValue
            Dim pvTar2 As New ParameterDiscreteValue
            Dim pvVI As New ParameterDiscreteValue
            Dim pvDaliSub As New ParameterDiscreteValue
            Dim pvProdCena As New ParameterDiscreteValue
            Dim pvPrikMagCeni As New ParameterDiscreteValue
            Dim pvImaKomint As New ParameterDiscreteValue
            Dim pvDDVBroj As New ParameterDiscreteValue
            Dim pvSoartCena As New ParameterDiscreteValue
            Dim nField As FieldDefinition

            ' DDVBroj is applied first, before the TAR1 and TAR2 differences and the flag
            ' parameters.
            pvDDVBroj.Value = DDVBroj
            pvCollection.Add(pvDDVBroj)
            oRpt.DataDefinition.ParameterFields("DDVBroj").ApplyCurrentValues(pvCollection)



            pvTar1.Value = RazlNeto
            pvCollection.Add(pvTar1)
            oRpt.DataDefinition.ParameterFields("TAR1").ApplyCurrentValues(pvCollection)

            pvTar2.Value = RazlDan
            pvCollection.Add(pvTar2)
            oRpt.DataDefinition.ParameterFields("TAR2").ApplyCurrentValues(pvCollection)

            pvVI.Value = sSoDDV
            pvCollection.Add(pvVI)
            oRpt.DataDefinition.ParameterFields("VI").ApplyCurrentValues(pvCollection)

            pvDaliSub.Value = sSoRazlCeni
            pvCollection.Add(pvDaliSub)
            oRpt.DataDefinition.ParameterFields("DaliSub").ApplyCurrentValues(pvCollection)

            pvProdCena.Value = PrCena
            pvCollection.Add(pvProdCena)
            oRpt.DataDefinition.ParameterFields("ProdCena").ApplyCurrentValues(pvCollection)

            pvPrikMagCeni.Value = PrikMagCeni
            pvCollection.Add(pvPrikMagCeni)
            oRpt.DataDefinition.ParameterFields("PoMagCeni").ApplyCurrentValues(pvCollection)

            pvImaKomint.Value = ImaKomint
            pvCollection.Add(pvImaKomint)
            oRpt.DataDefinition.ParameterFields("ImaKomint").ApplyCurrentValues(pvCollection)

            ' The collection is emptied between the flag parameters and the numeric quantity and
            ' value parameters that follow.
            pvCollection.Clear()

            pvVlez.Value = KolVl
            pvCollection.Add(pvVlez)
            oRpt.DataDefinition.ParameterFields("Vlez").ApplyCurrentValues(pvCollection)

            pvIzlez.Value = KolIzl
            pvCollection.Add(pvIzlez)
            oRpt.DataDefinition.ParameterFields("Izlez").ApplyCurrentValues(pvCollection)

            pvVrVlez.Value = VrVl
            pvCollection.Add(pvVrVlez)
            oRpt.DataDefinition.ParameterFields("Vr_Vlez").ApplyCurrentValues(pvCollection)

            pvVrIzlez.Value = VrIZl
            pvCollection.Add(pvVrIzlez)
            oRpt.DataDefinition.ParameterFields("Vr_Izlez").ApplyCurrentValues(pvCollection)

            ' RazlVlez, RazlIzlez and SoartCena are parameters that KArt does not send; only this
            ' method passes them.
            pvRazlVlez.Value = RazlVlez
            pvCollection.Add(pvRazlVlez)
            oRpt.DataDefinition.ParameterFields("RazlVlez").ApplyCurrentValues(pvCollection)

            pvRazlIzlez.Value = RazlIzlez
            pvCollection.Add(pvRazlIzlez)
            oRpt.DataDefinition.ParameterFields("RazlIzlez").ApplyCurrentValues(pvCollection)

            pvSoartCena.Value = SoartCena
            pvCollection.Add(pvSoartCena)
            oRpt.DataDefinition.ParameterFields("SoartCena").ApplyCurrentValues(pvCollection)

            ' Same ordering rule as in KArt: Datum_Dok of the first table, descending only when RO
            ' is "O".
            nField = oRpt.Database.Tables(0).Fields.Item("Datum_Dok")
            oRpt.DataDefinition.SortFields(0).Field = nField

            If RO = "O" Then
                oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.DescendingOrder
            Else : oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each text is trimmed before it is applied, so surrounding spaces never reach the report.
    ''' Trim is an instance call, so all four arguments must be non-Nothing.
    ''' </summary>
    Public Sub Opis3456(ByVal Opis3 As String, ByVal Opis4 As String, ByVal Opis5 As String, ByVal Opis6 As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim pv3 As New ParameterDiscreteValue
            Dim pv4 As New ParameterDiscreteValue
            Dim pv5 As New ParameterDiscreteValue
            Dim pv6 As New ParameterDiscreteValue

            pv3.Value = Opis3.Trim
            pvCollection.Add(pv3)
            oRpt.DataDefinition.ParameterFields("Opis3").ApplyCurrentValues(pvCollection)

            pv4.Value = Opis4.Trim
            pvCollection.Add(pv4)
            oRpt.DataDefinition.ParameterFields("Opis4").ApplyCurrentValues(pvCollection)

            pv5.Value = Opis5.Trim
            pvCollection.Add(pv5)
            oRpt.DataDefinition.ParameterFields("Opis5").ApplyCurrentValues(pvCollection)

            pv6.Value = Opis6.Trim
            pvCollection.Add(pv6)
            oRpt.DataDefinition.ParameterFields("Opis6").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    Public Sub ZalSoSerBr(ByVal Stavki As String, ByVal Danok As String, ByVal sPrikLok As String, _
        ByVal sKojaCena As String, ByVal DalieSoDanok As String, ByVal KolicOd As String, _
        ByVal KolicDo As String, ByVal Podred As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pvStavk As New ParameterDiscreteValue
            Dim pvDanok As New ParameterDiscreteValue
            Dim pvLokacija As New ParameterDiscreteValue
            Dim pvKojaCena As New ParameterDiscreteValue
            Dim pvSoDanok As New ParameterDiscreteValue
            Dim pvPodred As New ParameterDiscreteValue
            Dim s1 As String
            ' An empty bound is replaced by a very wide number so that side of the range does not
            ' limit the rows. With both bounds empty, no row is excluded by quantity unless its
            ' value is beyond these limits.
            If KolicOd = "" Then
                KolicOd = "-9999999999999999999.99"
            End If

            If KolicDo = "" Then
                KolicDo = "9999999999999999999.99"
            End If

            pvDanok.Value = Danok
            pvCollection.Add(pvDanok)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)

            pvStavk.Value = Stavki
            pvCollection.Add(pvStavk)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)

            pvLokacija.Value = sPrikLok
            pvCollection.Add(pvLokacija)
            oRpt.DataDefinition.ParameterFields("PrikLok").ApplyCurrentValues(pvCollection)

            pvKojaCena.Value = sKojaCena
            pvCollection.Add(pvKojaCena)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)

            pvSoDanok.Value = DalieSoDanok
            pvCollection.Add(pvSoDanok)
            oRpt.DataDefinition.ParameterFields("DalieSoDanok").ApplyCurrentValues(pvCollection)

            pvPodred.Value = Podred
            pvCollection.Add(pvPodred)
            oRpt.DataDefinition.ParameterFields("Podred").ApplyCurrentValues(pvCollection)

            s1 = ""

            ' Example: KolicOd = "5" and KolicDo = "" give "{@Vl-Iz}>=5 and
            ' {@Vl-Iz}<=9999999999999999999.99". This replaces any selection formula already on
            ' the report.
            s1 = "{@Vl-Iz}>=" & KolicOd & " and" & " {@Vl-Iz}<=" & KolicDo

            oRpt.DataDefinition.RecordSelectionFormula = s1
        End If
    End Sub

    ''' <summary>
    ''' Sends SoStavki to the Stavki parameter and Podred to Podred, unchanged.
    ''' </summary>
    Public Sub PromArtSerBr(ByVal Podred As String, ByVal SoStavki As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pvSoStavki As New ParameterDiscreteValue
            Dim pvPodred As New ParameterDiscreteValue

            pvSoStavki.Value = SoStavki
            pvCollection.Add(pvSoStavki)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)

            pvPodred.Value = Podred
            pvCollection.Add(pvPodred)
            oRpt.DataDefinition.ParameterFields("Podred").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Same two values as PromArtSerBr, but the ordering parameter in this report is named Podr
    ''' rather than Podred.
    ''' </summary>
    Public Sub OdjavaSerBr(ByVal SoStavki As String, ByVal Podred As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pvSoStavki As New ParameterDiscreteValue
            Dim pvPodred As New ParameterDiscreteValue

            pvSoStavki.Value = SoStavki
            pvCollection.Add(pvSoStavki)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)

            pvPodred.Value = Podred
            pvCollection.Add(pvPodred)
            oRpt.DataDefinition.ParameterFields("Podr").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Sets only the Stavki parameter. ZalSoSerBr, PromArtSerBr, OdjavaSerBr and PFTros also write
    ''' it, alongside their other parameters.
    ''' </summary>
    Public Sub Stavki(ByVal SoStavki As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pvSoStavki As New ParameterDiscreteValue

            pvSoStavki.Value = SoStavki
            pvCollection.Add(pvSoStavki)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)

        End If
    End Sub

End Class
