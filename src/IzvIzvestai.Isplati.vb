' Builds and launches payroll and personnel reports. Each shared routine picks a report layout, a
' title and a stored procedure, and switches to a local layout and title when TekParam.Drzava is
' "KS" (and in two routines also "SR"). It then fills a SqlCommand on the shared connection cn
' with the caller's filters, sending DBNull for blank ones. The command is handed to a new
' IzvPreglIzvestai through PostTekRep, then Startuvaj is called, in that order. The form is shown
' only when the output target EkranPrinter is "E" or "G", and four of the routines stop with the
' "VnFirma" message when no firm is given.
Partial Public Class IzvIzvestai

    ''' <summary>
    ''' Lists paid salaries, taxes and contributions for the period GodMesOd to GodMesDo. The two
    ''' boolean options become one-letter codes that go to the procedure and later to SpisokFZO, so
    ''' the data and the report layout agree on grouping and ordering.
    ''' </summary>
    Public Shared Sub PreglSpisokFZO(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMesDo As String, _
            ByVal DaliDanok As String, ByVal GodMesOd As String, ByVal Sif_Rabot As String, ByVal PoIme As Boolean, _
            ByVal poSif As Boolean, ByVal PoMeseci As Boolean, ByVal Invalidi As String, ByVal Minplata As String, ByVal GPlata As String)

        Dim RepCmd As New SqlClient.SqlCommand

        Dim CrRept As String = "plSpisokFZO"
        Dim StorProc As String = "pl_SpisokFZO"
        Dim Naslov As String = "SPISOK ZA ISPLATENI PLATI, DANOCI I PRIDONESI"
        Dim PodNaslov As String = ""
        Dim PodNaslovDole As String = ""

        ' Only the layout and title change for "KS"; the same stored procedure is used.
        If TekParam.Drzava = "KS" Then
            CrRept = "plSpisokFZOKS"
            Naslov = "LISTA E PAGAVE TË PAGUARA, TAKSAT DHE"
        End If

        ' This check runs before anything is built, so a zero firm never reaches the command; the
        ' IIf below therefore always sends the converted firm number.
        If Firma = 0 Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        ' The bottom subtitle reads "Od:<from> Do:<to>", using the period strings exactly as
        ' passed.
        PodNaslovDole &= "Od:" _
                  & GodMesOd _
                  & " Do:" _
                  & GodMesDo


        ' Grouping code defaults to "R" and becomes "M" when PoMeseci is set; the same value is
        ' reused for SpisokFZO below.
        Dim PoMes As String = "R"
        If PoMeseci = True Then
            PoMes = "M"
        End If

        ' Ordering code defaults to "S" and becomes "I" when PoIme is set.
        Dim PoIme1 As String = "S"
        If PoIme = True Then
            PoIme1 = "I"
        End If

        With RepCmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, System.DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMesOd", GodMesOd))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMesDo", GodMesDo))
            ' DaliDanok and Sif_Rabot are trimmed before the blank test, so an all-space value is
            ' sent as DBNull.
            .Parameters.Add(New SqlClient.SqlParameter("@DaliDanok", IIf(DaliDanok.Trim = "", System.DBNull.Value, DaliDanok)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Rabot", IIf(Sif_Rabot.Trim = "", System.DBNull.Value, Sif_Rabot)))
            .Parameters.Add(New SqlClient.SqlParameter("@GrupirajPo", PoMes))
            .Parameters.Add(New SqlClient.SqlParameter("@PodrediPo", PoIme1))
            ' When Invalidi is "S" the parameter is left off entirely, so the procedure's own
            ' default for @Invalidi applies.
            If Invalidi <> "S" Then
                .Parameters.Add(New SqlClient.SqlParameter("@Invalidi", Invalidi))
            End If

            ' Only an exactly empty string becomes DBNull here; unlike DaliDanok, these values are
            ' not trimmed.
            If Minplata = "" Then
                .Parameters.Add(New SqlClient.SqlParameter("@MinPlata", System.DBNull.Value))
            Else
                .Parameters.Add(New SqlClient.SqlParameter("@MinPlata", Minplata))
            End If
            If GPlata = "" Then
                .Parameters.Add(New SqlClient.SqlParameter("@GPlata", System.DBNull.Value))
            Else
                .Parameters.Add(New SqlClient.SqlParameter("@GPlata", GPlata))
            End If
        End With

        ' The subtitle depends on the untrimmed DaliDanok: "Z" and "B" each get a fixed line, and
        ' any other value leaves the subtitle empty.
        If DaliDanok = "Z" Then
            PodNaslov = "Oslobodeni od pridones za zdravstvo"
        ElseIf DaliDanok = "B" Then
            PodNaslov = "Oslobodeni od personalen danok"
        End If


        Dim iz As New IzvPreglIzvestai(CrRept, StorProc, Naslov, PodNaslov, PodNaslovDole, EkranPrinter)
        iz.Text = Naslov
        iz.OutPutNa = EkranPrinter

        iz.Orientacija = "L"

        ' The command must be attached before Startuvaj, which runs after it.
        iz.PostTekRep(RepCmd)
        iz.Startuvaj()

        ' SpisokFZO gets the same grouping code, period and ordering code that were sent to the
        ' procedure.
        iz.SpisokFZO(PoMes, GodMesOd, GodMesDo, PoIme1)

        ' Any other EkranPrinter value leaves the form unshown after Startuvaj.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            iz.Show()
        End If

    End Sub


    ''' <summary>
    ''' Recaps advances for a single month GodMes. Zadr and Oe are optional filters that are
    ''' converted to integers when given.
    ''' </summary>
    Public Shared Sub PreglRekapAvansi(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMes As String, ByVal Zadr As String, ByVal Oe As String)

        Dim RepCmd As New SqlClient.SqlCommand

        Dim CrRept As String = "plRekapAvansi"

        Dim StorProc As String = "pl_RekapAvansi"
        Dim Naslov As String = "REKAPITULACIJA NA AVANSI"
        Dim PodNaslov As String = ""
        Dim PodNaslovDole As String = ""
        Dim Greska As Greski

        ' Only the layout and title change for "KS"; the stored procedure stays the same.
        If TekParam.Drzava = "KS" Then
            CrRept = "plRekapAvansiKS"
            Naslov = "PËRPARIMET E PËRMBLEDHJES"

        End If

        If Firma = 0 Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        ' The unit name is looked up only for the subtitle. If Podigni fails, the subtitle stays
        ' empty, but the unit code is still sent as a filter.
        If Oe <> "" Then
            Dim Oe1 As New BazaOrgEd
            If Oe1.Podigni(Oe, PodigniOpcii.Postoecki, Greska) Then
                PodNaslov &= "za organizaciona edinica: " & Oe & " " & Oe1.ImeOE & vbCrLf
            End If
        End If


        With RepCmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, System.DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            ' Blank Zadr and Oe are sent as DBNull; otherwise Konv.ObjVoInt turns them into
            ' integers.
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zadr", IIf(Zadr = "", System.DBNull.Value, Konv.ObjVoInt(Zadr))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", System.DBNull.Value, Konv.ObjVoInt(Oe))))
        End With

        Dim iz As New IzvPreglIzvestai(CrRept, StorProc, Naslov, PodNaslov, PodNaslovDole, EkranPrinter)
        iz.Text = Naslov
        iz.OutPutNa = EkranPrinter

        iz.PostTekRep(RepCmd)
        iz.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            iz.Show()
        End If

    End Sub
    ''' <summary>
    ''' Recaps other payments for a month. Firma arrives as a string and is checked for empty rather
    ''' than zero. DatOd and DatDo reach the command only when the PKB procedure is chosen.
    ''' </summary>
    Public Shared Sub PreglRekapDrIsplati(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, ByVal Sif_Isplata As String, ByVal Oe As String, ByVal Banka As String, ByVal DatOd As Date, ByVal DatDo As Date)

        Dim RepCmd As New SqlClient.SqlCommand

        Dim CrRept As String = "plRekapDrIsplati" 'za crystal report
        Dim StorProc As String = "pl_rekapdrisplati"
        Dim Naslov As String = "REKAPITULACIJA NA DRUGI ISPLATI"
        Dim PodNaslov As String = ""
        Dim PodNaslovDole As String = ""
        Dim Greska As Greski

        If TekParam.Drzava = "KS" Then
            CrRept = "plRekapDrIsplatiKS"
            Naslov = "PËRMBLEDHJA E PAGESAVE TË TJERA"
        End If

        If Firma = "" Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        If Oe <> "" Then
            Dim Oe1 As New BazaOrgEd
            If Oe1.Podigni(Oe, PodigniOpcii.Postoecki, Greska) Then
                PodNaslov &= "za organizaciona edinica: " & Oe & " " & Oe1.ImeOE & vbCrLf
            End If
        End If

        ' When the "firmaozn" setting, trimmed, equals "PKB", the variant procedure is used. This
        ' must happen before the command is filled, because the date parameters below depend on
        ' the chosen name.
        If TekParam.ZemiStr("firmaozn").Trim = "PKB" Then
            StorProc = "pl_rekapdrisplati_PKB"

        End If

        With RepCmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", System.DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", IIf(Sif_Isplata.Trim = "", System.DBNull.Value, Konv.ObjVoStr(Sif_Isplata))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", System.DBNull.Value, Konv.ObjVoInt(Oe))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Ban", IIf(Banka = "", System.DBNull.Value, Banka)))
            ' The extra date parameters are keyed on the procedure name, so renaming either
            ' procedure means changing this test too.
            If StorProc = "pl_rekapdrisplati_PKB" Then
                .Parameters.Add(New SqlClient.SqlParameter("@DatOd", DatOd))
                .Parameters.Add(New SqlClient.SqlParameter("@DatDo", DatDo))
            End If

        End With

        ' StorProc is reset to the base name before the viewer is created. The command's
        ' CommandText was already set above, so it still runs whichever procedure was chosen; the
        ' viewer receives the base name.
        StorProc = "pl_rekapdrisplati"
        Dim iz As New IzvPreglIzvestai(CrRept, StorProc, Naslov, PodNaslov, PodNaslovDole, EkranPrinter)
        iz.Text = Naslov
        iz.OutPutNa = EkranPrinter

        iz.PostTekRep(RepCmd)
        iz.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            iz.Show()
        End If

    End Sub
    ''' <summary>
    ''' Recaps personal tax on other payments through pl_rekap_persdanok_opstini. The parameters
    ''' match PreglRekapDrIsplati without the bank, and the title is the same as that routine's.
    ''' </summary>
    Public Shared Sub PreglPersDanokDrIsplati(ByVal EkranPrinter As String, ByVal Firma As String, ByVal GodMes As String, ByVal Sif_Isplata As String, ByVal Oe As String)

        Dim RepCmd As New SqlClient.SqlCommand

        Dim CrRept As String = "plRekapPDOpst" 'za crystal report
        Dim StorProc As String = "pl_rekap_persdanok_opstini"
        Dim Naslov As String = "REKAPITULACIJA NA DRUGI ISPLATI"
        Dim PodNaslov As String = ""
        Dim PodNaslovDole As String = ""
        Dim Greska As Greski

        If TekParam.Drzava = "KS" Then
            CrRept = "plRekapPDOpstKS"
            Naslov = "PËRMBLEDHJA E PAGESAVE TË TJERA"
        End If

        If Firma = "" Then
            Msg.Por("VnFirma")
            Exit Sub
        End If


        If Oe <> "" Then
            Dim Oe1 As New BazaOrgEd
            If Oe1.Podigni(Oe, PodigniOpcii.Postoecki, Greska) Then
                PodNaslov &= "za organizaciona edinica: " & Oe & " " & Oe1.ImeOE & vbCrLf
            End If
        End If

        With RepCmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", System.DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlClient.SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlClient.SqlParameter("@Sif_Isplata", IIf(Sif_Isplata.Trim = "", System.DBNull.Value, Konv.ObjVoStr(Sif_Isplata))))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", System.DBNull.Value, Konv.ObjVoInt(Oe))))
        End With

        Dim iz As New IzvPreglIzvestai(CrRept, StorProc, Naslov, PodNaslov, PodNaslovDole, EkranPrinter)
        iz.Text = Naslov
        iz.OutPutNa = EkranPrinter

        iz.PostTekRep(RepCmd)
        iz.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            iz.Show()
        End If

    End Sub

    ''' <summary>
    ''' Gives an overview of employees. Each filter code comes with a display name: codes go to the
    ''' procedure as strings, or DBNull when empty, and names are used only in the subtitles. Firma
    ''' is not validated, so an empty firm sends DBNull. Pol, RabOdnos, Danok, Ver, VozD, jazik and
    ''' SifRab filter the data but never appear in a subtitle.
    ''' </summary>
    Public Shared Sub PreglKadrovo(ByVal EkranPrinter As String, ByVal Firma As String, ByVal StrSprema As String, _
            ByVal RabMesto As String, ByVal Pol As String, ByVal Obraz As String, ByVal StsRabMesto As String, _
            ByVal Banka As String, ByVal Opstina As String, ByVal OrgEd As String, _
            ByVal ImeFirma As String, ByVal ImeStrSprema As String, ByVal ImeRabMesto As String, _
            ByVal ImeObraz As String, ByVal ImeStsRabMesto As String, ByVal ImeBanka As String, _
            ByVal ImeOpstina As String, ByVal ImeOrgEd As String, ByVal RabOdnos As String, _
            ByVal Danok As String, ByVal Ver As String, ByVal VozD As String, _
            ByVal jazik As String, ByVal SifRab As String)

        Dim RepCmd As New SqlClient.SqlCommand

        Dim CrRept As String = "plKadrovo"
        Dim StorProc As String = "pl_Kadrovo"
        Dim Naslov As String = "OP[IREN PREGLED NA VRABOTENI"
        Dim PodNaslov As String = ""
        Dim PodNaslovDole As String = ""
        Dim Rep As String = "x"

        If TekParam.Drzava = "KS" Then
            CrRept = "plKadrovoKS"
            Naslov = "SHQYRTIM GJITHËPËRFSHIRËS I PERSONELIT"
        End If

        ' The "KS" and "SR" tests are separate Ifs, and since Drzava holds one value, at most one
        ' applies.
        If TekParam.Drzava = "SR" Then
            CrRept = "plKadrovoSR"
            Naslov = "PREGLED ZAPOSLENIH"
        End If

        With RepCmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Firma", IIf(Firma = "", System.DBNull.Value, Firma)))
            .Parameters.Add(New SqlClient.SqlParameter("@StrSprema", IIf(StrSprema = "", System.DBNull.Value, StrSprema)))
            .Parameters.Add(New SqlClient.SqlParameter("@RabMesto", IIf(RabMesto = "", System.DBNull.Value, RabMesto)))
            .Parameters.Add(New SqlClient.SqlParameter("@Obraz", IIf(Obraz = "", System.DBNull.Value, Obraz)))
            .Parameters.Add(New SqlClient.SqlParameter("@StsRabMesto", IIf(StsRabMesto = "", System.DBNull.Value, StsRabMesto)))
            .Parameters.Add(New SqlClient.SqlParameter("@Banka", IIf(Banka = "", System.DBNull.Value, Banka)))
            .Parameters.Add(New SqlClient.SqlParameter("@Opstina", IIf(Opstina = "", System.DBNull.Value, Opstina)))
            .Parameters.Add(New SqlClient.SqlParameter("@OrgEd", IIf(OrgEd = "", System.DBNull.Value, OrgEd)))
            .Parameters.Add(New SqlClient.SqlParameter("@Pol", IIf(Pol = "", System.DBNull.Value, Pol)))
            .Parameters.Add(New SqlClient.SqlParameter("@RabOdnos", IIf(RabOdnos = "", System.DBNull.Value, RabOdnos)))
            .Parameters.Add(New SqlClient.SqlParameter("@Danok", IIf(Danok = "", System.DBNull.Value, Danok)))
            .Parameters.Add(New SqlClient.SqlParameter("@Veroispoved", IIf(Ver = "", System.DBNull.Value, Ver)))
            .Parameters.Add(New SqlClient.SqlParameter("@VozDozv", IIf(VozD = "", System.DBNull.Value, VozD)))
            .Parameters.Add(New SqlClient.SqlParameter("@Jazici", IIf(jazik = "", System.DBNull.Value, jazik)))
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_rab", IIf(SifRab = "", System.DBNull.Value, SifRab)))
        End With


        ' Firm, unit, bank, qualification and education lines go to the top subtitle, while
        ' workplace, workplace status and municipality go to the bottom one. Lines appear in the
        ' order of these Ifs, each ending with vbCrLf; for example, a firm plus a bank gives the
        ' "Firma:" line above the "Banka:" line.
        If Firma <> "" Then
            PodNaslov &= "Firma: " & ImeFirma & vbCrLf
        End If

        If OrgEd <> "" Then
            PodNaslov &= "Organizaciona Edinica: " & ImeOrgEd & vbCrLf
        End If

        If Banka <> "" Then
            PodNaslov &= "Banka: " & ImeBanka & vbCrLf
        End If

        If StrSprema <> "" Then
            PodNaslov &= "Stru~na sprema: " & ImeStrSprema & vbCrLf
        End If

        If RabMesto <> "" Then
            PodNaslovDole &= "Rabotno Mesto: " & ImeRabMesto & vbCrLf
        End If

        If Obraz <> "" Then
            PodNaslov &= "Obrazovanie: " & ImeObraz & vbCrLf
        End If

        If StsRabMesto <> "" Then
            PodNaslovDole &= "Status Rabotno Mesto: " & ImeStsRabMesto & vbCrLf
        End If

        If Opstina <> "" Then
            PodNaslovDole &= "Op{tina: " & ImeOpstina & vbCrLf
        End If

        Dim iz As New IzvPreglIzvestai(CrRept, StorProc, Naslov, PodNaslov, PodNaslovDole, EkranPrinter)
        iz.Text = Naslov
        iz.OutPutNa = EkranPrinter

        iz.Orientacija = "L"

        iz.PostTekRep(RepCmd)
        iz.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            iz.Show()
        End If

    End Sub
    ''' <summary>
    ''' Reports health checks between Datum and DatumDo, with optional employee, buyer, type, result
    ''' type and unit filters. BezPregled changes both the parameters and how Startuvaj is called.
    ''' </summary>
    Public Shared Sub PregZdravpregl(ByVal EkranPrinter As String, ByVal Firma As String, _
     ByVal Rabotnik As String, ByVal Datum As Date, ByVal Kupuvac As String, ByVal Tip As String, _
     ByVal TipRez As String, ByVal DatumDo As Date, ByVal Oe As String, Optional ByVal BezPregled As Boolean = False)

        Dim RepCmd As New SqlClient.SqlCommand
        Dim CrRept As String = "plZdravPreglVrab"
        Dim StorProc As String = "pl_PregZdravpregl"
        Dim Naslov As String = "IZVE[TAJ - ZDRAVSTVENI PREGLEDI"
        Dim PodNaslov As String = ""
        Dim PodNaslovDole As String = ""
        Dim Rep As String = "x"
        Dim Greska As Greski

        If TekParam.Drzava = "KS" Then
            CrRept = "plZdravPreglVrabKS"
            Naslov = "RAPORTI - KONTROLLE SHËNDETËSORE"
        End If

        If TekParam.Drzava = "SR" Then
            CrRept = "plZdravPreglVrabSR"
            Naslov = "DOSIE NA ZAPOSLENI"
        End If

        ' The period line is always the first subtitle line, formatted dd/MM/yyyy, and comes ahead
        ' of any unit line.
        PodNaslov &= "od " & Format(Datum, "dd/MM/yyyy") _
              & " do " & Format(DatumDo, "dd/MM/yyyy") & vbCrLf

        If Oe <> "" Then
            Dim Oe1 As New BazaOrgEd
            If Oe1.Podigni(Oe, PodigniOpcii.Postoecki, Greska) Then
                PodNaslov &= "za organizaciona edinica: " & Oe & " " & Oe1.ImeOE & vbCrLf
            End If
        End If

        With RepCmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = StorProc
            .Parameters.Add(New SqlClient.SqlParameter("@Firma", IIf(Firma = "", System.DBNull.Value, Firma)))
            .Parameters.Add(New SqlClient.SqlParameter("@Rabotnik", IIf(Rabotnik = "", System.DBNull.Value, Rabotnik)))
            .Parameters.Add(New SqlClient.SqlParameter("@Datum", Datum))
            .Parameters.Add(New SqlClient.SqlParameter("@DatumDo", DatumDo))
            .Parameters.Add(New SqlClient.SqlParameter("@Kupuvac", IIf(Kupuvac = "", System.DBNull.Value, Kupuvac)))
            .Parameters.Add(New SqlClient.SqlParameter("@Tip", IIf(Tip = "", System.DBNull.Value, Tip)))
            .Parameters.Add(New SqlClient.SqlParameter("@TipRez", IIf(TipRez = "", System.DBNull.Value, TipRez)))
            ' Unlike the other routines, the unit code here is passed as the raw string, not
            ' converted with Konv.ObjVoInt.
            .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", System.DBNull.Value, Oe)))
            ' @BezPregled is sent as "D" only when the flag is set; otherwise it is left out and
            ' the procedure's default applies.
            If BezPregled Then
                .Parameters.Add(New SqlClient.SqlParameter("@BezPregled", "D"))
            End If
        End With

        Dim iz As New IzvPreglIzvestai(CrRept, StorProc, Naslov, PodNaslov, PodNaslovDole, EkranPrinter)
        iz.Text = Naslov
        iz.OutPutNa = EkranPrinter

        iz.PostTekRep(RepCmd)
        ' With BezPregled set, Startuvaj receives "NE"; otherwise it is called with no argument.
        If BezPregled Then
            iz.Startuvaj("NE")
        Else
            iz.Startuvaj()
        End If


        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            iz.Show()
        End If

    End Sub
End Class
