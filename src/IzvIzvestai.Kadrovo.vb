' Builds and opens personnel reports, one shared sub per report. Each sub chooses a layout name
' and title, and uses a different layout and title when TekParam.Drzava is "KS" or "SR". It builds
' subtitle text (SopstPodnasl) and extra header text (PomString) from the filters, then fills a
' stored-procedure SqlCommand on the shared connection cn; empty filters are usually sent as
' DBNull. The command then goes to a new IzvPreglIzvestai in a fixed order: constructor, Text,
' OutPutNa, PostTekRep, then Startuvaj. The window is shown only when EkranPrinter is "E" or "G".
' Some subs stop early with Msg.Por before any command is built.
Partial Public Class IzvIzvestai

    ''' <summary>
    ''' Lists staff training. Each non-empty filter adds to the subtitle, and the org unit, training
    ''' type and worker also add their looked-up names. BezObuki changes both the procedure
    ''' parameters and the Startuvaj argument.
    ''' </summary>
    Public Shared Sub PregObukiVrab(ByVal EkranPrinter As String, ByVal Firma As String, ByVal Sif_Rabot As String, ByVal Sif_Obuka As String, ByVal DatumOd As String, ByVal DatumDo As String, ByVal Sifra_Oe As String, ByVal Sif_TipObuka As String, ByVal BezObuki As Boolean)
        Dim comm As New SqlClient.SqlCommand
        Dim Naslov As String, imeExe As String
        Dim PomString As String, SopstPodnasl As String
        Dim RepName As String, RepStorPrAgr As String, RepStorPrAgrRegres As String
        Dim Greska As Greski

        RepName = "plObukiVrab"
        RepStorPrAgr = "pl_ObukiVrab"

        Naslov = "IZVE[TAJ - OBUKI NA VRABOTENI"
        SopstPodnasl = ""
        PomString = ""

        imeExe = "x"

        ' The two country checks are independent. Any Drzava other than "KS" or "SR" keeps the
        ' default layout and title set above.
        If TekParam.Drzava = "KS" Then
            RepName = "plObukiVrabKS"
            Naslov = "RAPORTI - TRAJNIMIN E PUNONJËSVE"
        End If

        If TekParam.Drzava = "SR" Then
            RepName = "plObukiVrabSR"
            Naslov = "OBUKI ZAPOSLENE"
        End If

        ' The date range appears in the subtitle only when both bounds are given, but a single
        ' bound is still passed to the procedure below. Convert.ToDateTime parses with the current
        ' culture, so an unparsable date throws here, before the command exists.
        If DatumOd <> "" AndAlso DatumDo <> "" Then
            SopstPodnasl = SopstPodnasl & "od " & Format(Convert.ToDateTime(DatumOd), "dd/MM/yyyy") & " do " & Format(Convert.ToDateTime(DatumDo), "dd/MM/yyyy") & vbCrLf
        End If

        If Sifra_Oe <> "" Then
            Dim baza As New BazaOrgEd
            ' A name is appended only when Podigni returns True. If the lookup fails, the code
            ' still reaches the procedure as a filter but is missing from the subtitle.
            If baza.Podigni(Sifra_Oe, PodigniOpcii.Postoecki, Greska) Then
                SopstPodnasl += "za organizaciona edinica: " + Sifra_Oe + " " + baza.ImeOE + vbCrLf
            End If
        End If

        If Sif_TipObuka <> "" Then
            Dim baza As New BazaTipObuki
            If baza.Podigni(Sif_TipObuka, PodigniOpcii.Postoecki, Greska) Then
                SopstPodnasl += "tip na obuka: " + Sif_TipObuka + " " + baza.Ime_TipObuka + vbCrLf
            End If
        End If

        If Sif_Rabot <> "" Then
            Dim baza As New BazaRabotnik
            If baza.Podigni(Sif_Rabot, PodigniOpcii.Postoecki, Greska) Then
                SopstPodnasl += "za rabotnik: " + Sif_Rabot + " " + baza.ImeRab + vbCrLf
            End If
        End If

        ' Each empty filter string becomes DBNull. Non-empty codes except Firma go through
        ' Konv.ObjVoInt, and Firma is passed as the raw string.
        With comm
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = RepStorPrAgr
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Firma", IIf(Firma = "", DBNull.Value, Firma)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Rabot", IIf(Sif_Rabot = "", DBNull.Value, Konv.ObjVoInt(Sif_Rabot))))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_TipObuka", IIf(Sif_TipObuka = "", DBNull.Value, Konv.ObjVoInt(Sif_TipObuka))))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Obuka", IIf(Sif_Obuka = "", DBNull.Value, Konv.ObjVoInt(Sif_Obuka))))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Konv.ObjVoInt(Sifra_Oe))))

            ' Dates are converted with Konv.ObjVoDate here, while the subtitle above used
            ' Convert.ToDateTime. Both must accept the same input for the report and its subtitle
            ' to match.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@DatumOd", IIf(DatumOd = "", DBNull.Value, Konv.ObjVoDate(DatumOd))))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@DatumDo", IIf(DatumDo = "", DBNull.Value, Konv.ObjVoDate(DatumDo))))

            ' @BezObuki is added only when set, so otherwise the procedure runs with its own
            ' default for that parameter.
            If BezObuki Then
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@BezObuki", "D"))
            End If
        End With

        ' The report window receives the layout, procedure name, title and both header texts. The
        ' prepared command is handed over through PostTekRep before Startuvaj, the same order
        ' every report in this class uses.
        Dim pp As New IzvPreglIzvestai(RepName, RepStorPrAgr, Naslov, SopstPodnasl, PomString, EkranPrinter)
        pp.Text = Naslov
        pp.OutPutNa = EkranPrinter
        pp.PostTekRep(comm)
        ' The "NE" argument goes with the @BezObuki flag sent above, so the two must be changed
        ' together.
        If BezObuki Then
            pp.Startuvaj("NE")
        Else
            pp.Startuvaj()
        End If

        ' For any other EkranPrinter value the window is started but not shown.
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            pp.Show()
        End If

    End Sub

    ''' <summary>
    ''' Lists equipment handed to staff. Unlike the training report, the dates are non-optional
    ''' DateTime values that are always sent. FiltProcenka selects both the "D"/"N" flag and the
    ''' subtitle wording, and the org unit name comes from the caller instead of a lookup.
    ''' </summary>
    Public Shared Sub PreglOprema(ByVal EkranPrinter As String, ByVal Firma As String, ByVal Rab As String, ByVal Oprema As String, ByVal DatumOd As DateTime, ByVal DatumDo As DateTime, ByVal FiltProcenka As Boolean, ByVal OrgEd As String, ByVal ImeOrgEd As String)
        Dim comm As New SqlClient.SqlCommand
        Dim Naslov As String, imeExe As String
        Dim PomString As String, SopstPodnasl As String
        Dim RepName As String, RepStorPrAgr As String, RepStorPrAgrRegres As String

        RepName = "plOprema"
        RepStorPrAgr = "pl_Oprema"

        Naslov = "SPISOK ZA ZADOL@UVAWE SO OPREMA"
        SopstPodnasl = ""
        PomString = ""


        If TekParam.Drzava = "KS" Then
            RepName = "plOpremaKS"
            Naslov = "LISTA E PAJISJEVE HUAMARRJES"
        End If

        If TekParam.Drzava = "SR" Then
            RepName = "plOpremaSR"
            Naslov = "SPISAK ZA ZADOL@UVANJE OPREMU"
        End If

        With comm
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = RepStorPrAgr
            ' All codes here are passed as strings without integer conversion. An empty code
            ' becomes DBNull.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Firma)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Rab", IIf(Rab = "", DBNull.Value, Rab)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Oprema", IIf(Oprema = "", DBNull.Value, Oprema)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@DatumOd", DatumOd))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@DatumDo", DatumDo))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@OrgEd", IIf(OrgEd = "", DBNull.Value, OrgEd)))
            ' The Boolean is sent as "D" or "N" rather than as a bit. The parameter is always
            ' present, unlike the optional flags in the other reports.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@FiltProcenka", IIf(FiltProcenka, "D", "N")))

        End With

        ' The subtitle is built after the command but is independent of it. Only its date label
        ' differs between the two FiltProcenka cases.
        If FiltProcenka Then
            SopstPodnasl = "Datum na procenka od: " & Format(DatumOd, "dd/MM/yyyy") & " do " & Format(DatumDo, "dd/MM/yyyy") & vbCrLf
        Else
            SopstPodnasl = "Datum na predavawe od: " & Format(DatumOd, "dd/MM/yyyy") & " do " & Format(DatumDo, "dd/MM/yyyy") & vbCrLf
        End If

        ' ImeOrgEd is shown exactly as supplied. If OrgEd is empty the org unit line is skipped
        ' even when a name was passed.
        If OrgEd <> "" Then
            SopstPodnasl += "za org. ed " + ImeOrgEd + vbCrLf
        End If


        Dim pp As New IzvPreglIzvestai(RepName, RepStorPrAgr, Naslov, SopstPodnasl, PomString, EkranPrinter)
        pp.Text = Naslov
        pp.OutPutNa = EkranPrinter
        pp.PostTekRep(comm)
        pp.Startuvaj()
        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            pp.Show()
        End If

    End Sub

    ''' <summary>
    ''' Builds a worker's dossier. PomString becomes a two-line worker header taken from
    ''' BazaRabotnik, and IgnDat replaces the start date in both the parameter and the subtitle.
    ''' Four Booleans become optional "D" flags.
    ''' </summary>
    Public Shared Sub PregDosieVrab(ByVal EkranPrinter As String, ByVal Rabotnik As String, ByVal DatumOd As Date, ByVal DatumDo As Date, ByVal vreme As Boolean, ByVal BezEval As Boolean, ByVal IgnDat As Boolean, ByVal Podredi As Boolean, ByVal BezStaz As Boolean)
        Dim comm As New SqlClient.SqlCommand
        Dim Naslov As String, imeExe As String
        Dim PomString As String, SopstPodnasl As String
        Dim RepName As String, RepStorPrAgr As String, RepStorPrAgrRegres As String
        RepName = "plDosieVraboten"
        RepStorPrAgr = "pl_DosieVraboten"

        Naslov = "DOSIE NA VRABOTEN"
        SopstPodnasl = ""
        PomString = ""

        imeExe = "x"


        If TekParam.Drzava = "KS" Then
            RepName = "plDosieVrabotenKS"
            Naslov = "PUNONJËSI FOTOGRAFI"
        End If
        If TekParam.Drzava = "SR" Then
            RepName = "plDosieVrabotenSR" : Naslov = "DOSIE NA ZAPOSLENI"
        End If

        Dim baza As New BazaRabotnik
        ' This call uses the single-argument Podigni overload. When it returns False, PomString
        ' stays empty and the report has no worker header.
        If baza.Podigni(Rabotnik) Then
            ' The header's two lines are separated by vbCr alone, not vbCrLf.
            PomString = "Vraboten:" & baza.ImeRab & "  Org.ed:" & baza.Sifra_Oe & "  Pol:" & baza.Pol & "  Rab.Mesto:" & baza.Sif_RabMesto & vbCr
            PomString = PomString & "Adresa:" & baza.Adresa & " Tel:" & baza.Telefon_Mob & " Datum ra|awe:" & Konv.ObjVoStr(baza.DatumRag.Date)
        End If

        With comm
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = RepStorPrAgr
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_rabot", IIf(Rabotnik = "", DBNull.Value, Rabotnik)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@DatumOd", IIf(IgnDat, Konv.DefDatum, DatumOd)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@DatumDo", DatumDo))
            ' Each flag is added only when True and always carries "D". When a flag is False its
            ' parameter is omitted, not sent as "N".
            If vreme Then
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@RabVreme", "D"))
            End If
            If BezEval Then
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@BezEval", "D"))
            End If

            If Podredi Then
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Podredi", "D"))
            End If
            If BezStaz Then
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@BezStaz", "D"))
            End If
        End With

        ' IIf returns Object, so Format receives a boxed Date. For example, with IgnDat False the
        ' subtitle shows DatumOd and DatumDo as dd/MM/yyyy.
        SopstPodnasl += "od " & Format(IIf(IgnDat, Konv.DefDatum, DatumOd), "dd/MM/yyyy") & " do " & Format(DatumDo, "dd/MM/yyyy") & vbCrLf

        Dim ff As New IzvPreglIzvestai(RepName, RepStorPrAgr, Naslov, SopstPodnasl, PomString, EkranPrinter)
        ff.Text = Naslov
        ff.OutPutNa = EkranPrinter
        ff.PostTekRep(comm)
        ff.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            ff.Show()
        End If


    End Sub

    ''' <summary>
    ''' Lists chosen earnings over a month range for a company. Firma 0 stops the report with the
    ''' "VnFirma" message. The month bounds are sent as given, with no null substitution.
    ''' </summary>
    Public Shared Sub PreglSpisokZarab(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMesOd As String, ByVal Oe As String, ByVal Zarabotki As String, ByVal GodMesDo As String)
        Dim KomTxt As String
        Dim g As New SqlClient.SqlCommand
        Dim ok As Boolean, Naslov As String, imeExe As String
        Dim SopstPodnasl As String, PomString As String
        Dim DefinRepName As String
        Dim DefinRepStor As String
        Dim Greska As Greski

        DefinRepStor = "pl_SpisokOdredeniZarab"

        Naslov = "SPISOK ZA ODREDENI ZARABOTKI"
        DefinRepName = "plSpisokOdredeniZarab"

        SopstPodnasl = ""
        PomString = ""

        If TekParam.Drzava = "SR" Then
            Naslov = "SPISAK ZA ODRE\ENE ZARADE"
            DefinRepName = "plSpisokOdredeniZarabSR"
        End If

        If TekParam.Drzava = "KS" Then
            Naslov = "LISTË PËR TË ARDHURAT E CAKTUARA"
            DefinRepName = "plSpisokOdredeniZarabKS"
        End If


        ' The period goes into PomString rather than the subtitle, joined with a hyphen. If
        ' GodMesOd and GodMesDo are empty it reads "Period: -".
        PomString = PomString + "Period: " + GodMesOd + "-" + GodMesDo

        ' This check comes before the command is built, so the procedure never receives a zero
        ' company.
        If Firma = 0 Then
            Msg.Por("VnFirma") : Exit Sub
        End If

        ' Plain assignment is used here because SopstPodnasl is still empty at this point. Adding
        ' earlier subtitle text would require changing it to +=.
        If Oe <> "" Then
            Dim bazaOE As New BazaOrgEd
            If bazaOE.Podigni(Oe, PodigniOpcii.Postoecki, Greska) Then
                SopstPodnasl = "za organizaciona edinica: " + Oe + " " + bazaOE.ImeOE + vbCrLf
            End If
        End If

        With g
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = DefinRepStor
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMesOd", GodMesOd))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            ' Zarabotki is passed as one string, unchanged. An empty value becomes DBNull.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Zarabotki", IIf(Zarabotki = "", DBNull.Value, Zarabotki)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMesDo", GodMesDo))
        End With

        Dim ff As New IzvPreglIzvestai(DefinRepName, DefinRepStor, Naslov, SopstPodnasl, PomString, EkranPrinter)
        ff.Text = Naslov
        ff.OutPutNa = EkranPrinter
        ff.PostTekRep(g)
        ff.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            ff.Show()
        End If

    End Sub

    ''' <summary>
    ''' Builds a deduction card for a worker and deduction code. For "KS" it shows a message and
    ''' exits before any command is built. "SR" has no override and uses the default layout and
    ''' title.
    ''' </summary>
    Public Shared Sub PregKarticaZadrski(ByVal EkranPrinter As String, ByVal Rabotnik As String, ByVal Zadrska As String, ByVal DatumOd As String, ByVal DatumDo As String)
        Dim comm As New SqlClient.SqlCommand
        Dim Naslov As String, imeExe As String
        Dim PomString As String, SopstPodnasl As String
        Dim RepName As String, RepStorPrAgr As String, RepStorPrAgrRegres As String
        RepName = "plKarticaZadrski"
        RepStorPrAgr = "pl_KarticaZadrski"

        Naslov = "KARTICA NA ZADR[KA"
        SopstPodnasl = ""
        PomString = ""

        imeExe = "x"


        If TekParam.Drzava = "KS" Then
            Naslov = "MBAJTJES KARTË"
            RepName = "plKarticaZadrskiKS"
            Msg.Por("", "Reportot plKarticaZadrskiKS.rpt ne postoi") : Exit Sub
        End If

        ' The bounds are shown as the raw strings the caller passed, with no date formatting. The
        ' same strings are sent as @GodMesOd and @GodMesDo.
        SopstPodnasl += "od: " & DatumOd
        SopstPodnasl += " do: " & DatumDo

        With comm
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = RepStorPrAgr
            ' Worker and deduction codes are sent as strings, or DBNull when empty. The month
            ' bounds are always sent, even when empty.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Rabot", IIf(Rabotnik = "", DBNull.Value, Rabotnik)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Zadr", IIf(Zadrska = "", DBNull.Value, Zadrska)))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMesOd", DatumOd))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMesDo", DatumDo))
        End With

        Dim ff As New IzvPreglIzvestai(RepName, RepStorPrAgr, Naslov, SopstPodnasl, PomString, EkranPrinter)
        ff.Text = Naslov
        ff.OutPutNa = EkranPrinter
        ff.PostTekRep(comm)
        ff.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            ff.Show()
        End If


    End Sub

    ''' <summary>
    ''' Lists earnings per worker. The org unit name and program go into PomString, and the month
    ''' range goes into the subtitle. The Firma 0 check comes after the texts are built but before
    ''' the command, and only this report sets landscape orientation.
    ''' </summary>
    Public Shared Sub PreglPrimaVrab(ByVal EkranPrinter As String, ByVal Firma As Integer, ByVal GodMesOd As String, ByVal GodMesDo As String, ByVal Oe As String, ByVal soZadrski As Boolean, ByVal Podred As String, ByVal Program As String, ByVal Rabotnik As String)
        Dim KomTxt As String
        Dim g As New SqlClient.SqlCommand
        Dim ok As Boolean, Naslov As String, imeExe As String
        Dim SopstPodnasl As String, PomString As String
        Dim DefinRepName As String
        Dim DefinRepStor As String
        Dim Greska As Greski

        DefinRepStor = "pl_PrimVrab"

        Naslov = "PRIMAWA PO VRABOTEN"
        DefinRepName = "plPrimVrab"

        SopstPodnasl = ""
        PomString = ""

        If TekParam.Drzava = "SR" Then
            Naslov = "PRIMAWA PO ZAPOSLENICIMA"
            DefinRepName = "plPrimVrabSR"
        End If

        If TekParam.Drzava = "KS" Then
            Naslov = "TË ARDHURAT PËR PUNONJËSIT"
            DefinRepName = "plPrimVrabKS"
        End If


        If Oe <> "" Then
            Dim bazaOE As New BazaOrgEd
            If bazaOE.Podigni(Oe, PodigniOpcii.Postoecki, Greska) Then
                PomString += "Org. Ed. " + bazaOE.ImeOE + vbCrLf
            End If
        End If

        ' The month range wording depends on whether Drzava is "KS". Both versions start with a
        ' space because SopstPodnasl is empty at this point.
        If TekParam.Drzava = "KS" Then
            SopstPodnasl = SopstPodnasl & " në muaj: " & GodMesOd & " të muaj: " & GodMesDo & vbCrLf
        Else
            SopstPodnasl = SopstPodnasl & " od mesec: " & GodMesOd & " do mesec: " & GodMesDo & vbCrLf
        End If

        If Program <> "" Then
            PomString += "Programa: " & Program & vbCrLf
        End If

        If Firma = 0 Then
            Msg.Por("VnFirma") : Exit Sub
        End If

        With g
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = DefinRepStor
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", IIf(Firma = 0, DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMesOd", GodMesOd))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMesDo", GodMesDo))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Oe", IIf(Oe = "", DBNull.Value, Konv.ObjVoInt(Oe))))
            ' soZadrski always goes out as "D" or "N". Podred is passed unchanged, so an empty
            ' string is sent as an empty string, not DBNull.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@SoZadrski", IIf(soZadrski, "D", "N")))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Podred", Podred))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Program", IIf(Program = "", DBNull.Value, Program)))
            ' The worker code goes through Konv.ObjVoInt like the org unit, while Program is sent
            ' as a string.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Rabot", IIf(Rabotnik = "", DBNull.Value, Konv.ObjVoInt(Rabotnik))))

        End With

        Dim ff As New IzvPreglIzvestai(DefinRepName, DefinRepStor, Naslov, SopstPodnasl, PomString, EkranPrinter)
        ff.Text = Naslov
        ff.OutPutNa = EkranPrinter
        ' Orientation is set before PostTekRep and Startuvaj, so the window has it before the
        ' report starts.
        ff.Orientacija = "L"
        ff.PostTekRep(g)
        ff.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            ff.Show()
        End If

    End Sub

End Class
