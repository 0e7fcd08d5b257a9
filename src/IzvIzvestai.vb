' Builds and opens payroll and attendance reports, with one shared method per report. Each method
' picks a report template name (POMim), a stored procedure and a title, and swaps them when
' TekParam.Drzava is "KS" or "SR". It may look up firm, worker, org-unit or payment records to
' build two header texts, prn and pom. It then fills a SqlCommand on the shared connection cn with
' TekOpc.TimeOutGolem as the timeout, and passes everything to IzvPreglIzvestai in a fixed order:
' constructor, Text, OutPutNa, PostTekRep(command), any extra setup, then Startuvaj. The form is
' shown only when EkranPrinter is "E" or "G".
Option Strict Off
Option Explicit On
Partial Public Class IzvIzvestai
#Region "Pregledi"


    ''' <summary>
    ''' Builds the per-worker income card for a worker code range and a year. It is the only method
    ''' here that also passes five firm-specific column captions to the report through KartPl.
    ''' </summary>
    Public Shared Sub KartPlata(ByVal EkranPrinter As String, ByVal Firma As String, _
                ByVal RabOd As String, ByVal RabDo As String, ByVal God As Integer)
        Dim cmdPom As New SqlClient.SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim prn, pom, POMim As String
        Dim Nsl1, Nsl2, Nsl3, Nsl4, Nsl5 As String
        POMim = "plKartPlata"
        Dim proc As String = "pl_KartPlata"
        Dim Naslov As String = "KARTON ZA LI^EN DOHOD"
        prn = ""
        pom = ""
        If TekParam.Drzava = "KS" Then
            POMim = "plKartPlataKS"
            Naslov = "KARTË PËR TË ARDHURAT PERSONALE"
        End If

        ' An empty firm shows the "VnFirma" message and returns before any lookup or command is
        ' built, so the firm parameter below never takes its DBNull branch in this method.
        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub
        Dim Bf As New BazaFirmi
        Dim Greska As Greski
        ' If the firm lookup fails, Nsl1 to Nsl5 stay Nothing, and KartPl still receives them.
        If Bf.Podigni(Firma, PodigniOpcii.Postoecki, Greska) Then
            Nsl1 = Bf.KartNsl1Kol : Nsl2 = Bf.KartNsl2Kol : Nsl3 = Bf.KartNsl3Kol : Nsl4 = Bf.KartNsl4Kol : Nsl5 = Bf.KartNsl5Kol
        End If

        With cmdPom
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = proc
            'Firma, Param
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_RabOd", IIf(RabOd = "", DBNull.Value, ObjVoInt(RabOd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_RabDo", IIf(RabDo = "", DBNull.Value, ObjVoInt(RabDo))))
            .Parameters.Add(New SqlClient.SqlParameter("@Godina", God))

        End With
        ' The constructor takes the template name, procedure name, title, the two header texts
        ' (both empty here), and the output target.
        Izv = New IzvPreglIzvestai(POMim, proc, Naslov, prn, pom, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.PostTekRep(cmdPom)
        ' KartPl runs after the command is attached and before Startuvaj, so the captions are set
        ' before the report is started.
        Izv.KartPl(Nsl1, Nsl2, Nsl3, Nsl4, Nsl5)
        Izv.Startuvaj()

        ' For any EkranPrinter value other than "E" or "G", the form is never shown, and only
        ' Startuvaj has acted on it.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then Izv.Show()

    End Sub

    ''' <summary>
    ''' Builds the tax and contributions recap for one period. GodMes and prik go to the procedure
    ''' as strings, unchanged and unchecked, and no header text is built.
    ''' </summary>
    Public Shared Sub RekapPersDan(ByVal EkranPrinter As String,
                               ByVal Firma As String, ByVal GodMes As String, ByVal prik As String)
        Dim cmdPom As New SqlClient.SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim prn, pom, POMim As String


        POMim = "plRekapDanPrid"
        Dim proc As String = "pl_Rekapitular_DanPrid"
        Dim Naslov As String = "REKAPITULACIJA NA PERSONALEN DANOK I PRIDONESI"
        prn = ""
        pom = ""
        If TekParam.Drzava = "KS" Then
            POMim = "plRekapDanPridKS"
            Naslov = "PËRMBLEDHJA E TATIMIT MBI TË ARDHURAT DHE KONTRIBUTET"
        End If

        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub

        With cmdPom
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = proc
            'Firma, Param
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Prik", prik))

        End With
        Izv = New IzvPreglIzvestai(POMim, proc, Naslov, prn, pom, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.PostTekRep(cmdPom)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then Izv.Show()

    End Sub

    ''' <summary>
    ''' Builds the personal-tax recap grouped by municipality. Here Firma is an Integer, and 0
    ''' stands for "not entered".
    ''' </summary>
    Public Shared Sub RekapPersDanok(ByVal EkranPrinter As String,
                                ByVal Firma As Integer, ByVal GodMes As String)
        Dim cmdPom As New SqlClient.SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim prn, pom, POMim As String
        POMim = "plRekapPersDanok"
        Dim proc As String = "pl_Rekap_PersDanok"
        Dim Naslov As String = "REKAPITULACIJA NA PERSONALEN DANOK PO OP[TINI"
        prn = ""
        pom = ""
        ' The firm check happens before the country switch, so a zero firm returns with only the
        ' message shown.
        If Firma = 0 Then Msg.Por("VnFirma") : Exit Sub
        ' For "SR" and "KS", both the template and the procedure are replaced, not just the title.
        ' The two checks are independent, but only one can match a given Drzava value.
        If TekParam.Drzava = "SR" Then
            Naslov = "REKAPITULACIJA POREZA I ZDRAVSTVO PO OP[TINE"
            POMim = "plRekapPersDanokSR"
            proc = "pl_Rekap_PersDanokSR"
        End If

        If TekParam.Drzava = "KS" Then
            Naslov = "PËRMBLEDHJA E TATIMIT MBI TË ARDHURAT PERSONALE NGA KOMUNAT"
            POMim = "plRekapPersDanokKS"
            proc = "pl_Rekap_PersDanokKS"
        End If
        With cmdPom
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = proc
            'Firma, Param
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))

        End With
        ' The raw period string becomes the second header text, with no formatting.
        pom = GodMes
        Izv = New IzvPreglIzvestai(POMim, proc, Naslov, prn, pom, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        ' Only the "SR" variant switches the report to landscape, and it does so before the
        ' command is attached.
        If TekParam.Drzava = "SR" Then Izv.Orientacija = "L"
        Izv.PostTekRep(cmdPom)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then Izv.Show()

    End Sub

    ''' <summary>
    ''' Lists attendance and absence records for optional firm, worker-range and org-unit-range
    ''' filters between two dates, optionally narrowed by Kod.
    ''' </summary>
    Public Shared Sub PreglKod(ByVal EkranPrinter As String, ByVal Firma As String, _
                      ByVal RabOd As String, ByVal RabDo As String, _
                      ByVal DatOd As String, ByVal DatDo As String, _
                      ByVal OrgEdOd As String, ByVal OrgEdDo As String, ByVal Kod As String)

        Dim cmdPom As New SqlClient.SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim prn, pom As String
        Dim POMim As String = "plPreglKod"
        Dim proc As String = "pl_Pregled_Otsustva"
        Dim Naslov As String = "PREGLED NA PRISUSTVA OTSUSTVA" 'DenovikTep
        prn = ""
        pom = ""
        ' For "KS" only the title and template change; the procedure stays pl_Pregled_Otsustva.
        If TekParam.Drzava = "KS" Then
            Naslov = "PRANIVE SHQYRTIM MUNGOJNË"
            POMim = "pl_Pregled_OtsustvaKS"
        End If

        ' prn is built piece by piece: the firm line, then "od <code> <name>" with a line break,
        ' then " do <code> <name>" without one. For example, firm 5 with worker codes 10 and 20
        ' gives "5 <firm>", "od 10 <name>", " do 20 <name>". A failed lookup silently drops its
        ' part.
        If Firma <> "" Then
            Dim Bf3 As New BazaFirmi
            Dim Greska As Greski
            If Bf3.Podigni(Firma, PodigniOpcii.Postoecki, Greska) Then
                prn = Firma & " " & Bf3.ImeFirma & vbCrLf
            End If
        End If

        ' Convert.ToDateTime throws on a string it cannot parse, so both dates must hold valid
        ' text. In the "dd/MM/yyyy" custom format, "/" is replaced by the current culture's date
        ' separator.
        pom = "od " & Format(Convert.ToDateTime(DatOd), "dd/MM/yyyy") & " do " & Format(Convert.ToDateTime(DatDo), "dd/MM/yyyy") & vbCrLf

        If RabOd <> "" Then
            Dim Br5 As New BazaRabotnik
            Dim Greska As Greski
            If Br5.Podigni(RabOd, PodigniOpcii.Postoecki, Greska) Then
                prn = prn & "od " & RabOd & " " & Br5.ImeRab & vbCrLf
            End If
        End If

        If RabDo <> "" Then
            Dim Br5 As New BazaRabotnik
            Dim Greska As Greski
            If Br5.Podigni(RabDo, PodigniOpcii.Postoecki, Greska) Then
                prn = prn & " do " & RabDo & " " & Br5.ImeRab
            End If
        End If


        With cmdPom
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = proc
            'Firma, Param
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab_Od", IIf(RabOd = "", DBNull.Value, ObjVoInt(RabOd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab_Do", IIf(RabDo = "", DBNull.Value, ObjVoInt(RabDo))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe_Od", IIf(OrgEdOd = "", DBNull.Value, ObjVoInt(OrgEdOd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe_Do", IIf(OrgEdDo = "", DBNull.Value, ObjVoInt(OrgEdDo))))
            ' The dates are converted again by ObjVoDate for the procedure, separately from the
            ' header formatting above.
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", ObjVoDate(DatOd)))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Do", ObjVoDate(DatDo)))
            ' Kod is passed as text without conversion, and only an empty string maps to DBNull.
            .Parameters.Add(New SqlClient.SqlParameter("@Kod", IIf(Kod = "", DBNull.Value, Kod)))

        End With



        Izv = New IzvPreglIzvestai(POMim, proc, Naslov, prn, pom, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.PostTekRep(cmdPom)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then Izv.Show()
    End Sub

    'PreglVlezIzlez
    Public Shared Sub PreglVI(ByVal EkranPrinter As String, ByVal Firma As String, _
                    ByVal RabOd As String, ByVal RabDo As String, _
                    ByVal DatOd As String, ByVal DatDo As String, _
                    ByVal OrgEdOd As String, ByVal OrgEdDo As String, _
                    ByVal Neprijaveni As Boolean, ByVal PrikPo As String)

        ' Builds the entry/exit listing. The same filter parameters feed whichever of three
        ' procedures ends up selected.
        Dim cmdPom As New SqlClient.SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim prn, pom As String
        Dim POMim As String = "plVlIzlPoRab"
        Dim proc As String = "pl_Pregled_VlezIzlez"
        Dim Naslov As String = "PREGLED NA VLEZ / IZLEZ PO VRABOTENI"
        prn = ""
        pom = ""
        If TekParam.Drzava = "KS" Then
            Naslov = "PASQYRË E INPUT / OUTPUT PËR PUNONJËS"
            POMim = "plVlIzlPoRabKS"
        End If
        ' PrikPo "D" is checked after the "KS" branch, so it overrides the template, procedure and
        ' title chosen there.
        If PrikPo = "D" Then
            POMim = "plVlIzlPoDen"
            proc = "pl_PresmVremeVrab"
            Naslov = "PREGLED NA RAB. ^ASOVI PO DENOVI"
        End If

        ' Header assembly works exactly as in PreglKod: the firm line, then the worker-range
        ' lines, each dropped if its lookup fails.
        If Firma <> "" Then
            Dim Bf3 As New BazaFirmi
            Dim Greska As Greski
            If Bf3.Podigni(Firma, PodigniOpcii.Postoecki, Greska) Then
                prn = Firma & " " & Bf3.ImeFirma & vbCrLf
            End If
        End If

        pom = "od " & Format(Convert.ToDateTime(DatOd), "dd/MM/yyyy") & " do " & Format(Convert.ToDateTime(DatDo), "dd/MM/yyyy") & vbCrLf

        If RabOd <> "" Then
            Dim Br5 As New BazaRabotnik
            Dim Greska As Greski
            If Br5.Podigni(RabOd, PodigniOpcii.Postoecki, Greska) Then
                prn = prn & "od " & RabOd & " " & Br5.ImeRab & vbCrLf
            End If
        End If

        If RabDo <> "" Then
            Dim Br5 As New BazaRabotnik
            Dim Greska As Greski
            If Br5.Podigni(RabDo, PodigniOpcii.Postoecki, Greska) Then
                prn = prn & " do " & RabDo & " " & Br5.ImeRab
            End If
        End If

        ' Neprijaveni replaces only the procedure, even after PrikPo "D" has changed it; the
        ' template and title chosen above are kept.
        If Neprijaveni Then proc = "pl_NePrijaveni"

        With cmdPom
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = proc
            'Firma, Param
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab_Od", IIf(RabOd = "", DBNull.Value, ObjVoInt(RabOd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab_Do", IIf(RabDo = "", DBNull.Value, ObjVoInt(RabDo))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe_Od", IIf(OrgEdOd = "", DBNull.Value, ObjVoInt(OrgEdOd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe_Do", IIf(OrgEdDo = "", DBNull.Value, ObjVoInt(OrgEdDo))))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", ObjVoDate(DatOd)))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Do", ObjVoDate(DatDo)))

        End With

        Izv = New IzvPreglIzvestai(POMim, proc, Naslov, prn, pom, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.PostTekRep(cmdPom)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then Izv.Show()
    End Sub

    Public Shared Sub PreglResVrab(ByVal EkranPrinter As String, ByVal Firma As String, _
               ByVal OrgEd As String, ByVal Sifra_Rab As String, ByVal DatOd As DateTime, ByVal DatDo As DateTime, _
               ByVal TipResenie As String, ByVal ImeResenie As String)

        ' Lists decisions for employees, filtered by firm, org unit, worker, decision type and a
        ' DateTime range. Because the dates arrive as DateTime, no string parsing is needed here.
        Dim cmdPom As New SqlClient.SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim prn, pom As String
        Dim POMim As String = "plPrResenijaVrab"
        Dim proc As String = "pl_PreglResenija"
        Dim Naslov As String = "PREGLED NA RE[ENIJA ZA VRABOTENI"
        prn = ""
        pom = ""
        If TekParam.Drzava = "KS" Then
            Naslov = "RISHIKIMI I ZGJIDHJEVE PËR TË PUNËSUARIT"
            POMim = "plPrResenijaVrabKS"
        End If
        ' The "KS" and "SR" checks are independent; each sets its own template and title.
        If TekParam.Drzava = "SR" Then
            POMim = "plPrResenijaVrabSR"
            Naslov = "PREGLED RE[ENIJA ZAPOSLENIH"
        End If

        ' pom starts with the type line when a type is given; the date range is appended to it
        ' after the command is built.
        If TipResenie.Trim <> "" Then
            pom = "Tip: " & ImeResenie & vbCrLf
        End If
        If OrgEd <> "" Then
            Dim Boe As New BazaOrgEd
            Dim Greska As Greski
            If Boe.Podigni(OrgEd, PodigniOpcii.Postoecki, Greska) Then
                If TekParam.Drzava = "KS" Then
                    ' Header labels follow the same country switch, giving one line per org unit
                    ' or worker that was found.
                    prn = prn & "Njësia organizative" & Boe.ImeOE & vbCrLf
                Else
                    prn = prn & "za Org. Ed. " & Boe.ImeOE & vbCrLf
                End If
            End If
        End If

        If Sifra_Rab <> "" Then
            Dim Br As New BazaRabotnik
            Dim Greska As Greski
            If Br.Podigni(Sifra_Rab, PodigniOpcii.Postoecki, Greska) Then
                If TekParam.Drzava = "KS" Then
                    prn = prn & "Për punonjës " & Sifra_Rab & " " & Br.ImeRab & vbCrLf
                Else
                    prn = prn & "Za vraboten " & Sifra_Rab & " " & Br.ImeRab & vbCrLf
                End If
            End If
        End If

        With cmdPom
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = proc
            'Firma, Param
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OE", IIf(OrgEd = "", DBNull.Value, ObjVoInt(OrgEd))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sifra_Rab = "", DBNull.Value, ObjVoInt(Sifra_Rab))))
            ' Only "" or a single space count as "no type" for the procedure; any other value goes
            ' through ObjVoInt.
            .Parameters.Add(New SqlClient.SqlParameter("@Tip", IIf(TipResenie = "" Or TipResenie = " ", DBNull.Value, ObjVoInt(TipResenie))))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Od", DatOd))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum_Do", DatDo))

        End With

        ' Example: with a type given, pom holds "Tip: <name>" on the first line and "od … do …" on
        ' the second.
        pom = pom & "od " & Format(DatOd, "dd/MM/yyyy") & " do " & Format(DatDo, "dd/MM/yyyy") & vbCrLf

        ' Unlike the other methods, the second constructor argument is the fixed text
        ' "ResenijaVrab", not the procedure name.
        Izv = New IzvPreglIzvestai(POMim, "ResenijaVrab", Naslov, prn, pom, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.PostTekRep(cmdPom)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then Izv.Show()
    End Sub

    'PreglSpisokBanka
    Public Shared Sub PreglSpisokBanka(ByVal EkranPrinter As String, ByVal Firma As String, _
                ByVal GodMes As String, ByVal Banka As String, ByVal Sif_Isplata As String, _
                ByVal Potpis As Boolean, ByVal Spisok As Boolean, ByVal OrgEd As String)

        ' Builds the bank transfer list for one period, optionally narrowed by bank, payment type
        ' and org unit. It has signature-sheet and two-salary-list variants.
        Dim cmdPom As New SqlClient.SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim prn, pom As String
        Dim POMim As String = "plSpisokBanka"
        Dim proc As String = "pl_SmetkaBanka"
        Dim Naslov As String = "SPISOK ZA BANKA"
        prn = ""
        pom = ""
        If TekParam.Drzava = "SR" Then
            Naslov = "SPISAK ZA BANKU"
            POMim = "plSpisokBankaSR"
        End If
        If TekParam.Drzava = "KS" Then
            Naslov = "LISTA E BANKAVE"
            POMim = "plSpisokBankaKS"
        End If

        If Firma = "" Then Msg.Por("VnFirma") : Exit Sub

        ' The variants are applied in order: country, then Potpis, then Spisok. If both flags are
        ' set, Spisok's title and template win.
        If Potpis Then
            Naslov = "SPISOK ZA POTPIS NA VRABOTENI"
            POMim = "plSpisokBanka1"
            If TekParam.Drzava = "KS" Then
                Naslov = "LISTA E NËNSHKRIMIT TË PUNONJËSVE"
                POMim = "plSpisokBanka1KS"
            End If
        End If
        ' Spisok is the only flag that changes the procedure. For "KS" it replaces only the title,
        ' so the template stays plSpisokBanka2.
        If Spisok Then
            Naslov = "SPISOK NA VRABOTENI SO DVE MINATI PLATI"
            proc = "pl_SmetkaBanka1"
            POMim = "plSpisokBanka2"
            If TekParam.Drzava = "KS" Then
                Naslov = "NEMA NAPRAVENO REPORT ZA KOSOVSKA VERZIJA"
            End If
        End If

        If Sif_Isplata <> "" Then
            Dim bsi As New BazaIsplati
            Dim Greska As Greski
            ' This lookup uses PodigniOpcii.PostoiNepostoi, unlike the other lookups here. When it
            ' succeeds, the payment type text replaces prn entirely.
            If bsi.Podigni(Sif_Isplata, PodigniOpcii.PostoiNepostoi, Greska) Then
                prn = bsi.Vid_Isplata
            End If
        End If

        With cmdPom
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure

            .Parameters.Clear()
            .CommandText = proc
            'Firma, Param
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            ' Bank and payment codes are passed as text, not converted with ObjVoInt.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban", IIf(Banka = "", DBNull.Value, Banka)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", IIf(Sif_Isplata = "", DBNull.Value, Sif_Isplata)))
            ' @Orged is added only for pl_SmetkaBanka, so OrgEd has no effect when Spisok has
            ' switched to pl_SmetkaBanka1.
            If proc = "pl_SmetkaBanka" Then .Parameters.Add(New SqlClient.SqlParameter("@Orged", IIf(OrgEd = "", DBNull.Value, OrgEd)))
        End With

        ' CommandText was already set above, so this reassignment changes only the name given to
        ' the report constructor, not the procedure that runs.
        proc = "pl_smetkaBanka"
        Izv = New IzvPreglIzvestai(POMim, proc, Naslov, prn, pom, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        ' Landscape is tied to the Spisok template name, whatever the country.
        If POMim = "plSpisokBanka2" Then Izv.Orientacija = "L"
        Izv.PostTekRep(cmdPom)
        Izv.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then Izv.Show()
    End Sub


#End Region
End Class
