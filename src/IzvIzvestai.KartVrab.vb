Imports SReportsInterface
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient


Partial Public Class IzvIzvestai
    ''' <summary>
    ''' Runs pl_KartVrab for a company, an optional worker range and org unit, and a year. It then
    ''' runs pl_PreglStazKartVrab over the same worker range as a subreport. PrikEvidStaz becomes
    ''' "D" when True and "N" otherwise, and that value goes to the window's KartVrab after
    ''' Startuvaj.
    ''' </summary>
    Public Shared Sub KartVrab(ByVal EkranPrinter As String, ByVal Firma As String, ByVal RabOd As String, ByVal RabDo As String, ByVal God As Integer, _
                                SoBruto As Boolean, ByVal OrgEd As String, ByVal PrikEvidStaz As Boolean)

        Dim Cmd As New SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim Faktori As String
        Dim Korisnici As String
        Dim CrRept As String = "plKartVrab"
        Dim StorProc As String = "pl_KartVrab"
        Dim SoStaz As String = "N"
        Dim Naslov As String = "KARTON ZA LI^EN DOHOD"
        Faktori = ""
        Korisnici = ""

        ' The title and layout depend on TekParam.Drzava: "SR" and "KS" each get their own
        ' variant, and any other value keeps the defaults. For example, SoBruto True with "KS"
        ' ends at plKartVrabSoBrutoKS, and SoBruto False with "SR" ends at plKartVrabSR.
        If TekParam.Drzava = "SR" Then
            Naslov = "KARTICA PLATE"
        End If

        If TekParam.Drzava = "KS" Then
            Naslov = "PAGA KARTË"
        End If

        If SoBruto = True Then
            CrRept = "plKartVrabSoBruto"
            If TekParam.Drzava = "SR" Then
                CrRept = "plKartVrabSoBrutoSR"
            End If

            If TekParam.Drzava = "KS" Then
                CrRept = "plKartVrabSoBrutoKS"
            End If

        Else
            CrRept = "plKartVrab"
            If TekParam.Drzava = "SR" Then
                CrRept = "plKartVrabSR"
            End If

            If TekParam.Drzava = "KS" Then
                CrRept = "plKartVrabKS"
            End If

        End If


        ' This check runs after layout selection but before any command or window exists, so an
        ' empty company code produces only the VnFirma message and no report.
        If Firma = "" Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        With Cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem()
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc
            ' Codes arrive as strings. An empty one is sent as DBNull, and any other is turned
            ' into an integer by Konv.ObjVoInt. The year is always sent as given.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Sifra_RabOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sifra_RabDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OrgEd = "", DBNull.Value, Konv.ObjVoInt(OrgEd))))
            .Parameters.Add(New SqlParameter("@Godina", God))

        End With

        If PrikEvidStaz = True Then
            SoStaz = "D"
        End If

        Izv = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Faktori, Korisnici, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.Orientacija = "L"

        ' The main command must be posted before Cmd is rewritten below. After the rewrite, the
        ' same object holds only the subreport procedure and its two worker-range parameters, so
        ' reordering would post the wrong query as the main report.
        Izv.PostTekRep(Cmd)

        With Cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem()
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_PreglStazKartVrab"
            ' Parameters.Clear drops the firm, org unit and year parameters left from the main
            ' query, because the subreport is filtered by worker range only.
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra_RabOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sifra_RabDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))

        End With

        ' The subreport is posted under the procedure's own name, which is passed as the second
        ' argument.
        Izv.PostSubReport(Cmd, "pl_PreglStazKartVrab")


        ' Startuvaj runs before KartVrab(SoStaz). For output targets other than "E" and "G", no
        ' Show call is made here.
        Izv.Startuvaj()
        Izv.KartVrab(SoStaz)

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Izv.Show()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same layout, title, validation and main command as KartVrab. The difference is that
    ''' only the main command is posted: no subreport command is attached, and the window's KartVrab
    ''' step is not called.
    ''' </summary>
    Public Shared Sub KartVrabEkr(ByVal EkranPrinter As String, ByVal Firma As String, ByVal RabOd As String, _
                     ByVal RabDo As String, ByVal God As Integer, SoBruto As Boolean, ByVal OrgEd As String, ByVal PrikEvidStaz As Boolean)

        Dim Cmd As New SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim Faktori As String
        Dim Korisnici As String
        Dim CrRept As String = "plKartVrab"
        Dim StorProc As String = "pl_KartVrab"
        Dim SoStaz As String = "N"
        Dim Naslov As String = "KARTON ZA LI^EN DOHOD"
        Faktori = ""
        Korisnici = ""

        If TekParam.Drzava = "SR" Then
            Naslov = "KARTICA PLATE"
        End If

        If TekParam.Drzava = "KS" Then
            Naslov = "PAGA KARTË"
        End If

        If SoBruto = True Then
            CrRept = "plKartVrabSoBruto"
            If TekParam.Drzava = "SR" Then
                CrRept = "plKartVrabSoBrutoSR"
            End If

            If TekParam.Drzava = "KS" Then
                CrRept = "plKartVrabSoBrutoKS"
            End If

        Else
            CrRept = "plKartVrab"
            If TekParam.Drzava = "SR" Then
                CrRept = "plKartVrabSR"
            End If

            If TekParam.Drzava = "KS" Then
                CrRept = "plKartVrabKS"
            End If

        End If

        If Firma = "" Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        With Cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem()
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc

            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Sifra_RabOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sifra_RabDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OrgEd = "", DBNull.Value, Konv.ObjVoInt(OrgEd))))
            .Parameters.Add(New SqlParameter("@Godina", God))

        End With

        If PrikEvidStaz = True Then
            SoStaz = "D"
        End If


        Izv = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Faktori, Korisnici, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.Orientacija = "L"

        ' Startuvaj follows PostTekRep directly because nothing else is attached in this variant.
        Izv.PostTekRep(Cmd)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Izv.Show()
        End If
    End Sub

    ''' <summary>
    ''' Runs pl_StatIzv for one company and a GodMes string, with an optional org unit. Only "KS"
    ''' changes the layout and the title.
    ''' </summary>
    Public Shared Sub PreglStatIzv(ByVal EkranPrinter As String, ByVal Firma As String, _
                            ByVal GodMes As String, ByVal Oe As String, ByVal ImeOe As String)

        Dim Cmd As New SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim Faktori As String
        Dim Korisnici As String
        Dim CrRept As String = "plStatIzv"
        Dim StorProc As String = "pl_StatIzv"
        Dim Naslov As String = "STATISTI^KI IZVE[TAJ"

        Faktori = ""
        Korisnici = ""

        If TekParam.Drzava = "KS" Then
            CrRept = "plStatIzvKS"
            Naslov = "RAPORTI STATISTIKOR"
        End If

        If Firma = "" Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        ' ImeOe is used only as header text. Oe is the value actually sent, and it is passed as a
        ' string rather than converted to an integer. The two arguments are handled separately, so
        ' the header and the filter can disagree.
        If ImeOe <> "" Then
            Faktori = Faktori + " za Org. Ed. " & ImeOe

        End If
        Dim DaliGodOrm As String
        ' Two settings are read from TekParam by key and passed to the procedure unchanged as
        ' @ZarZaGodOrmor and @ZarZaDrPraznik, so their effect depends on the stored configuration.
        DaliGodOrm = TekParam.ZemiStr("koizarzagododmor")
        Dim DaliDrPrazn As String
        DaliDrPrazn = TekParam.ZemiStr("koizarzadrpraznik")

        With Cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem()
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            ' GodMes is sent as given, even when empty, unlike the coded filters.
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))
            .Parameters.Add(New SqlParameter("@OrgEd", IIf(Oe = "", DBNull.Value, Oe)))
            .Parameters.Add(New SqlParameter("@ZarZaGodOrmor", DaliGodOrm))
            .Parameters.Add(New SqlParameter("@ZarZaDrPraznik", DaliDrPrazn))

        End With

        ' No Orientacija is set here, so the window keeps whatever orientation it already holds.
        Izv = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Faktori, Korisnici, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter

        Izv.PostTekRep(Cmd)
        Izv.Startuvaj()


        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Izv.Show()
        End If
    End Sub
    ''' <summary>
    ''' Runs pl_GodPrijava for a company between two month values given as strings, optionally for
    ''' one org unit. The header text is built from the org unit's name and the period.
    ''' </summary>
    Public Shared Sub PreglGodPrijava(ByVal EkranPrinter As String, ByVal Firma As String, _
                            ByVal DatumOd As String, ByVal DatumDo As String, ByVal OrgEd As String)

        Dim Cmd As New SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim Faktori As String
        Dim Filtri As String
        Dim CrRept As String = "plGodPrijava"
        Dim StorProc As String = "pl_GodPrijava"
        Dim Naslov As String = "GODI[NA PRIJAVA"
        Dim PomF As Greski
        Faktori = ""
        Filtri = ""
        CrRept = "plGodPrijava"

        If TekParam.Drzava = "KS" Then
            Naslov = "AKUZAT VJETORE"
            CrRept = "plGodPrijavaKS"
        End If

        ' The early check compares Firma untrimmed, but the parameter below trims it. A code made
        ' only of spaces therefore passes this check and is then sent as DBNull.
        If Firma = "" Then
            Msg.Por("VnFirma")
            Exit Sub
        End If

        If OrgEd <> "" Then
            Dim BOrgEd As New BazaOrgEd

            ' The org unit header is added only when Podigni finds the code as an existing record.
            ' If it does not, the header stays empty, yet the code is still sent as a filter.
            If BOrgEd.Podigni(OrgEd, PodigniOpcii.Postoecki, PomF) Then
                Faktori = "za organizaciona edinica: " & OrgEd & " " & BOrgEd.ImeOE & vbCrLf
            End If
        End If

        ' The period line is worded for "KS" or for the default. DatumOd and DatumDo appear as
        ' passed and are sent unconverted as @Datum_Od and @Datum_Do.
        If TekParam.Drzava = "KS" Then
            Filtri = "të muajit: " & DatumOd & " në muaj: " & DatumDo
        Else
            Filtri = "od mesec: " & DatumOd & " do mesec: " & DatumDo
        End If


        With Cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem()
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc

            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma.Trim() = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Datum_Od", DatumOd))
            .Parameters.Add(New SqlParameter("@Datum_Do", DatumDo))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OrgEd.Trim() = "", DBNull.Value, Konv.ObjVoInt(OrgEd))))

        End With

        ' Filtri goes into the constructor slot where the other methods pass Korisnici.
        Izv = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Faktori, Filtri, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        Izv.Orientacija = "L"
        Izv.PostTekRep(Cmd)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Izv.Show()
        End If
    End Sub

    ''' <summary>
    ''' Runs either pl_EvalRabot or pl_EvalRabotAVG for a company over a date range, with an
    ''' optional worker and org unit, depending on Filtriraj.
    ''' </summary>
    Public Shared Sub PreglEvalRabot(ByVal EkranPrinter As String, ByVal Firma As String, _
                            ByVal Rabot As String, ByVal Datum As Date, ByVal DatumDo As Date, ByVal Filtriraj As Boolean, ByVal OrgEd As String)

        Dim Cmd As New SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim Faktori As String
        Dim Korisnici As String
        Dim CrRept As String = "plEvalRabot"
        Dim StorProc As String = "pl_EvalRabot"
        Dim Naslov As String = "PODATOCI ZA EVALUACIJA"
        Dim PomF As Greski
        Faktori = ""
        Korisnici = ""

        If TekParam.Drzava = "KS" Then
            CrRept = "plEvalRabotKS"
            Naslov = "TË DHËNAT E VLERËSIMIT"
        End If

        ' Filtriraj picks both the report and the procedure: plEvalRabotOsn with pl_EvalRabot, or
        ' plEvalRabot with pl_EvalRabotAVG. KS picks its layout of each below.
        If Filtriraj = True Then
            CrRept = "plEvalRabotOsn"
            StorProc = "pl_EvalRabot"
        Else
            CrRept = "plEvalRabot"
            StorProc = "pl_EvalRabotAVG"
        End If

        ' The "SR" override replaces whatever layout Filtriraj chose. For "SR" the layout is
        ' therefore always plEvalRabotSR, while the procedure still follows Filtriraj. For
        ' example, Filtriraj True gives plEvalRabotSR with pl_EvalRabot.
        If TekParam.Drzava = "SR" Then
            CrRept = "plEvalRabotSR"
            Naslov = "PODATCI ZA EVALUACIJU"
        End If

        If TekParam.Drzava = "KS" Then
            ' For "KS" with Filtriraj True, CrRept goes from plEvalRabotKS to plEvalRabotOsn and
            ' then to plEvalRabotOsnKS here. The "KS" title was already set above, and no later
            ' step changes it.
            CrRept = IIf(Filtriraj, "plEvalRabotOsnKS", "plEvalRabotKS")
        End If


        If OrgEd <> "" Then
            Dim BOrgEd As New BazaOrgEd

            If BOrgEd.Podigni(OrgEd, PodigniOpcii.Postoecki, PomF) Then
                Faktori = "za organizaciona edinica: " & OrgEd & " " & BOrgEd.ImeOE & vbCrLf
            End If
        End If

        With Cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem()
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            ' Worker and org unit codes go through Konv.ObjVoStr here, not ObjVoInt. Both dates
            ' are always sent.
            .Parameters.Add(New SqlParameter("@Sif_Rabot", IIf(Rabot = "", DBNull.Value, Konv.ObjVoStr(Rabot))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(OrgEd = "", DBNull.Value, Konv.ObjVoStr(OrgEd))))
            .Parameters.Add(New SqlParameter("@Datum", Datum))
            .Parameters.Add(New SqlParameter("@DatumDo", DatumDo))

        End With

        ' The date-range line is appended after any org unit line, which already ends with vbCrLf,
        ' so the header shows the org unit first.
        Faktori = Faktori & "Datum na evaluacija od " & Format(Datum, "dd/MM/yyyy") & " do " & Format(DatumDo, "dd/MM/yyyy") & vbCrLf

        Izv = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Faktori, Korisnici, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        ' Only the pl_EvalRabotAVG variant is set to landscape; the filtered variant leaves the
        ' window's orientation as it is.
        If Filtriraj = False Then
            Izv.Orientacija = "L"
        End If
        Izv.PostTekRep(Cmd)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Izv.Show()
        End If
    End Sub


    ''' <summary>
    ''' Runs pl_PregVnZadr for a worker range, one GodMes string and an optional Sif_Zadr code.
    ''' Unlike the other methods here, it does not stop on an empty Firma; that code is then sent to
    ''' the procedure as DBNull.
    ''' </summary>
    Public Shared Sub PreglVnZadr(ByVal EkranPrinter As String, ByVal Firma As String, _
                            ByVal RabOd As String, ByVal RabDo As String, ByVal GodMes As String, ByVal Sif_Zadr As String)

        Dim Cmd As New SqlCommand
        Dim Izv As IzvPreglIzvestai
        Dim Faktori As String
        Dim Filtri As String
        Dim CrRept As String = "plPregVnZadr"
        Dim StorProc As String = "pl_PregVnZadr"
        Dim Naslov As String = "PREGLED NA VNESENI ZADR[KI"
        Dim orijentacija As String = "P"
        Dim PomF As Greski
        Faktori = ""
        Filtri = ""

        If TekParam.Drzava = "SR" Then
            Naslov = "PREGLED UNETIH OBUSTAVA"
            CrRept = "plPregVnZadrSR"
        End If

        If TekParam.Drzava = "KS" Then
            Naslov = "SHQYRTIM PËRFSHIRË FITIMET"
            CrRept = "plPregVnZadrKS"
        End If

        ' Filtri carries GodMes on its own line, while the lookups below build Faktori.
        Filtri = GodMes & vbCrLf

        ' Each lookup adds text only when Podigni finds the record, and the same PomF is passed to
        ' every lookup. With both ends found, for example RabOd "5" and RabDo "9", Faktori becomes
        ' "od: 5 " plus a name, " do: 9 " plus a name, and a line break. With only RabDo found,
        ' Faktori starts with " do:". The codes are still sent as filters whether or not they are
        ' found.
        If RabOd <> "" Then
            Dim BRabOd As New BazaRabotnik

            If BRabOd.Podigni(RabOd, PodigniOpcii.Postoecki, PomF) Then
                Faktori = Faktori + "od: " & RabOd & " " & BRabOd.ImeRab

            End If
        End If

        If RabDo <> "" Then
            Dim BRabDo As New BazaRabotnik

            If BRabDo.Podigni(RabDo, PodigniOpcii.Postoecki, PomF) Then
                Faktori = Faktori + " do: " & RabDo & " " & BRabDo.ImeRab & vbCrLf

            End If
        End If

        ' The Sif_Zadr text is appended after the worker range, led by a space.
        If Not Sif_Zadr = "" Then
            Dim BSifZadr As New BazaZadrski

            If BSifZadr.Podigni(Sif_Zadr, PodigniOpcii.Postoecki, PomF) Then
                Faktori = Faktori + " zadr{ka: " & Sif_Zadr & " " & BSifZadr.Ime_Zadr & vbCrLf

            End If
        End If

        With Cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem()
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()

            .CommandText = StorProc
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Firma = "", DBNull.Value, Konv.ObjVoInt(Firma))))
            .Parameters.Add(New SqlParameter("@Sif_RabotOd", IIf(RabOd = "", DBNull.Value, Konv.ObjVoInt(RabOd))))
            .Parameters.Add(New SqlParameter("@Sif_RabotDo", IIf(RabDo = "", DBNull.Value, Konv.ObjVoInt(RabDo))))
            .Parameters.Add(New SqlParameter("@Sif_Zadr", IIf(Sif_Zadr = "", DBNull.Value, Konv.ObjVoInt(Sif_Zadr))))
            .Parameters.Add(New SqlParameter("@GodMes", GodMes))

        End With

        Izv = New IzvPreglIzvestai(CrRept, StorProc, Naslov, Faktori, Filtri, EkranPrinter)
        Izv.Text = Naslov
        Izv.OutPutNa = EkranPrinter
        ' Orientation is fixed to "P" for this report and does not depend on TekParam.Drzava.
        Izv.Orientacija = orijentacija

        Izv.PostTekRep(Cmd)
        Izv.Startuvaj()

        If EkranPrinter = "E" Or EkranPrinter = "G" Then
            Izv.Show()
        End If
    End Sub


End Class
