' Runs one of several reports chosen by the KojIzv string ("Kod", "VlIzl", "Prekuvremeno",
' "Zadocneti", or any other value, which falls to the hours recap), all sharing the same firm,
' employee, unit and date filters. NacrtajEkran lays out those filters plus check boxes and radio
' groups that depend on the variant. DrugoLoad then fills in defaults, and IzvrsiPrikaz reads the
' filters and hands them to the matching IzvIzvestai method. In the recap variant a checked
' VnZarab box also runs VnesiZarabVoPlata. It pulls per-employee hour totals from pl_RekapSati and
' maps each hour column to an earning code from pl_PodigniZarabMap. Through stored procedures on
' the shared connection cn, it then saves a monthly record for each employee found, plus one
' earning row for each positive column whose code loads.
Imports System.Data.SqlClient


Partial Public Class PodgPreglKod
    Inherits PodgOpst

    ''' <summary>
    ''' Variant key behind KojIzv. "" selects the recap layout, and in IzvrsiPrikaz every value
    ''' other than the four named ones runs the recap.
    ''' </summary>
    Private sKojIzv As String
    ''' <summary>
    ''' Cleared only by the constructor's privilege check; while False, the VnZarab check box is
    ''' never laid out.
    ''' </summary>
    Private bMozeVnesPlata As Boolean = True

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Passes an empty first argument and the menu option to PodgOpst, and builds the designer
    ''' controls before the privilege is read.
    ''' </summary>
    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
        ' Only an exact "N" removes the earnings-entry option; any other result leaves it
        ' available.
        If TekKorisnik.ProvPrivKoncept(Korisnik.PrivKoncept.VnesPlata) = "N" Then
            bMozeVnesPlata = False
        End If
    End Sub

#End Region

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        ' Joins the user name, the variant and a fixed suffix, so each user and variant pair gets
        ' its own internal name.
        Return ImeNaUserot & KojIzv & "PreglKod"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        ' Both branches give an empty string, whatever the variant.
        If Me.sKojIzv = "VlIzl" Then
            Return ""
        Else
            Return ""
        End If
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        ' All filters go into the left panel; nothing is added to pnlDesen before DefContainer.
        Me.NovContainer(Me.pnlLev)
        Me.NovBezGroup()
        Me.NadoluTekMe(1.0!)

        Me.DodPoleOpisMe("m-siffirma", 20, Me.lblSif_Firma, Me.lstSifra_Firma, Me.lblIme_Firma, 10)
        Me.DodPoleOpisMe("p-rab", 6, Me.lblRab, Me.txtRab, Me.lblImeRab, 30)
        Me.DodPoleMeDesnoTxt(1, 6, Me.lblRab, Me.txtRabDo)
        Me.DodPoleMe("prazen", 30, Me.lblImeRabDo, Me.lblImeRab)
        Me.DodPoleOpisMe("m-sifoe", 6, Me.lblOrgEd, Me.txtOrgEdOd, Me.lblImeOrgEd, 10)
        Me.DodPoleMeDesnoTxt(1, 6, Me.lblOrgEd, Me.txtOrgEdDo)
        Me.DodPoleMe("prazen", 30, Me.lblImeOrgEdDo, Me.lblImeOrgEd)
        Me.DodPoleMe("p-datum", 8, Me.lblDat, Me.txtDatOd)
        Me.DodPoleMeDesnoTxt(1, 8, Me.lblDat, Me.txtDatDo)

        ' The unregistered-workers box appears only for the recap and VlIzl variants, the two that
        ' pass chNePrijaveni to their report.
        If sKojIzv = "" Or Me.sKojIzv = "VlIzl" Then
            Me.DodPoleMe("neprij", 15, Me.lblNePrijaveni, Me.chNePrijaveni)
        End If
        ' Earnings entry is offered only in the recap layout, and only to users who passed the
        ' privilege check.
        If bMozeVnesPlata = True AndAlso sKojIzv = "" Then
            Me.NadoluTekMe(1.2!)
            Me.DodPoleMe("m-vnzarab", 15, Me.lblVnZarab, Me.chVnZarab)
        End If

        Me.ZavrsiNovBezGroup()

        ' Each radio here is turned into a one-letter status code by IzvrsiPrikaz.
        If Me.sKojIzv = "Kod" Then
            NovGroupRadio(grboxKod, Me.pnlLev, "p-pris_ots")
            DodPoleRadio("p-boled", Me.optBoled)
            DodPoleRadio("p-godisen", Me.optGodisen)
            DodPoleRadio("p-neopr", Me.optNeopr)
            DodPoleRadio("p-prekuvr", Me.optPrekuVr)
            DodPoleRadio("p-priv", Me.optPriv)
            DodPoleRadio("p-sluzb", Me.optSluzb)
            DodPoleRadio("p-boledfond", Me.optBolFond)
            DodPoleRadio("p-nedfond", Me.optNedelOdmor)
            DodPoleRadioDesno("m-site", Me.optVk)
            ZavrsiGroupRadio(250)
        End If

        ' VlIzl reuses grboxKod for a two-way grouping choice, which IzvrsiPrikaz reads back as
        ' sPoRaboten "R" or "D".
        If Me.sKojIzv = "VlIzl" Then
            Me.NovGroupRadio(Me.grboxKod, Me.pnlLev, "prik-po")
            Me.DodPoleRadio("rabotnik", Me.optPoRabotnik)
            Me.DodPoleRadio("den", Me.optPoDen)
            Me.ZavrsiGroupRadio(250)
        End If

        Me.NovContainer(Me.pnlDesen)

        Me.DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.lstSifra_Firma
        ' The name labels take the left edge of their input fields.
        Me.lblImeRab.Left = Me.txtRab.Left
        Me.lblImeOrgEd.Left = Me.txtOrgEdOd.Left

        ' Matches the "B" that StatusKodVkupno starts with in IzvrsiPrikaz.
        optBoled.Checked = True
        txtDatOd.Value = PrvDatumMesec(Now)
        Me.IminjataPostavi()

        txtRab.VoForma = Me
        txtRabDo.VoForma = Me

        ' The "to" labels copy the fonts of their "from" counterparts so both rows match; the unit
        ' label is also made 5 pixels taller.
        Me.lblImeOrgEdDo.Height += 5
        Me.lblImeOrgEdDo.Font = Me.lblImeOrgEd.Font
        Me.lblImeRabDo.Font = Me.lblImeRab.Font

        ' Preselects the firm when the parameters name a default one.
        If TekParam.DefFirma <> "" Then
            Me.lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        'ovoa e redefinirano zatoa sto inaku avtomatski ke go povika NakPoPotv
        If Me.sKojIzv = "Prekuvremeno" Or Me.sKojIzv = "Zadocneti" Then
            Me.btnEkran.Checked = True
        End If

        ' The VlIzl grouping defaults to per-employee, which gives sPoRaboten "R".
        Me.optPoRabotnik.Checked = True
    End Sub

    Private Sub IminjataPostavi()
        ' Sets fixed Name strings on the filter controls, in place of the designer names.
        Me.lstSifra_Firma.Name = "tFirma"
        Me.txtOrgEdOd.Name = "tOrgEdOd"
        Me.txtOrgEdDo.Name = "tOrgEdDo"
        Me.txtRab.Name = "tRabOd"
        Me.txtRabDo.Name = "tRabDo"
        Me.optBoled.Name = "oBoled"
        Me.optSluzb.Name = "oSluzb"

        Me.optGodisen.Name = "oGodisen"
        Me.optNeopr.Name = "oNeopr"
        Me.optPrekuVr.Name = "oPrekuVr"
        Me.optPriv.Name = "oPriv"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return Me.ZgolemenaVisina(2.9!)
    End Function

    Protected Overrides Sub NaknPoPotv()
        ' After confirmation, focus goes back to the firm list so a new run starts from the first
        ' filter.
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        Dim DatumOd, DatumDo As String
        ' Starts at "B", the code for optBoled. Each other checked radio overrides it and optVk
        ' sets it to "", so with no radio checked the code stays "B".
        Dim StatusKodVkupno As String = "B"


        PostTekFirma(Me.lstSifra_Firma.SelektiranaSifra)

        ' Dates reach the report methods as strings built by Convert.ToString, in the current
        ' culture.
        DatumOd = Convert.ToString(Me.txtDatOd.Value)
        DatumDo = Convert.ToString(Me.txtDatDo.Value)


        If Me.optPrekuVr.Checked = True Then
            StatusKodVkupno = "O"
        ElseIf Me.optSluzb.Checked = True Then
            StatusKodVkupno = "S"
        ElseIf Me.optPriv.Checked = True Then
            StatusKodVkupno = "P"
        ElseIf Me.optGodisen.Checked = True Then
            StatusKodVkupno = "G"
        ElseIf optNeopr.Checked = True Then
            StatusKodVkupno = "N"
        ElseIf optBolFond.Checked = True Then
            StatusKodVkupno = "F"
        ElseIf optNedelOdmor.Checked = True Then
            StatusKodVkupno = "E"
        ElseIf optVk.Checked = True Then
            StatusKodVkupno = ""
        End If

        ' Read only by PreglVI: "D" when grouping by day is checked, otherwise "R".
        Dim sPoRaboten As String = "R"
        If optPoDen.Checked Then
            sPoRaboten = "D"
        End If

        If Me.sKojIzv = "Kod" Then
            IzvIzvestai.PreglKod(KadeIzv, Me.lstSifra_Firma.SelektiranaSifra, Me.txtRab.Text, Me.txtRabDo.Text, DatumOd, DatumDo, Me.txtOrgEdOd.Text, Me.txtOrgEdDo.Text, StatusKodVkupno)
        ElseIf Me.sKojIzv = "VlIzl" Then
            IzvIzvestai.PreglVI(KadeIzv, Me.lstSifra_Firma.SelektiranaSifra, Me.txtRab.Text, Me.txtRabDo.Text, DatumOd, DatumDo, Me.txtOrgEdOd.Text, Me.txtOrgEdDo.Text, Me.chNePrijaveni.Checked, sPoRaboten)
        ElseIf Me.sKojIzv = "Prekuvremeno" Then
            IzvIzvestai.Prekuvremeno(KadeIzv, Me.lstSifra_Firma.SelektiranaSifra, Me.txtRab.Text, Me.txtRabDo.Text, DatumOd, DatumDo, Me.txtOrgEdOd.Text, Me.txtOrgEdDo.Text, 0)
        ElseIf Me.sKojIzv = "Zadocneti" Then
            IzvIzvestai.Izvzadocneti(KadeIzv, Me.lstSifra_Firma.SelektiranaSifra, Me.txtRab.Text, Me.txtRabDo.Text, DatumOd, DatumDo, Me.txtOrgEdOd.Text, Me.txtOrgEdDo.Text, 0)
        Else
            ' NekompBodovi stays 0 unless both dates have the same month number.
            Dim RedDeni, NekompBodovi As Integer
            If Me.txtDatOd.Value.Month = Me.txtDatDo.Value.Month Then
                Dim DatTmp As Date = Date.Parse(DatumOd)
                ' Counts weekdays from DatumOd up to, but not including, the same day one month
                ' later; DatTmp comes from re-parsing the DatumOd string. Example: a 30-day month
                ' starting on a Monday, run from day 1, has 22 weekdays, so NekompBodovi = 22 * 8
                ' = 176.
                RedDeni = Me.RabotniDenovi(DatTmp, DateAdd(DateInterval.Month, 1.0#, DatTmp))
                NekompBodovi = RedDeni * 8
            End If
            IzvIzvestai.RekapSati(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra, Me.txtRab.Text, Me.txtRabDo.Text, DatumOd, DatumDo, Me.txtOrgEdOd.Text, Me.txtOrgEdDo.Text, NekompBodovi, Me.chNePrijaveni.Checked)
            ' Earnings entry runs after the recap report and queries the same filter fields again
            ' through pl_RekapSati.
            If Me.chVnZarab.Checked Then
                VnesiZarabVoPlata()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selects the variant that the layout, the internal name, the screen default in DrugoLoad and
    ''' the report dispatch all read.
    ''' </summary>
    Public Property KojIzv() As String
        Get
            Return Me.sKojIzv
        End Get
        Set(ByVal Value As String)
            Me.sKojIzv = Value
        End Set
    End Property

    Protected Overrides Function DefMeniLevo() As String()
        Dim MeniLevo() As String
        ' Menu keys for the left pane, with an empty string as the first element.
        MeniLevo = New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return MeniLevo
    End Function

    Private Sub txtOrgEdOd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOrgEdOd.Validated
        ' Copies a non-empty "from" unit into "to", so a single unit becomes the range; any
        ' earlier "to" value is overwritten each time this runs.
        If Me.txtOrgEdOd.Text <> "" Then
            Me.txtOrgEdDo.Text = Me.txtOrgEdOd.Text
        End If
    End Sub

#Region "Vnes na zarabotki vo plata"
    Private Sub VnesiZarabVoPlata()

        ' One command and one adapter serve both queries below.
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim dsWorkTime As New DataSet
        Dim dsZarabMap As New DataSet
        Dim BrojVnesuvani As Integer = 0
        Dim BrojRabVnesuvani As Integer = 0
        Dim bResult As Boolean

        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = "pl_RekapSati"
            ' An empty filter field is sent as DBNull and a filled one is converted with ObjVoInt;
            ' both dates are always sent.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Me.lstSifra_Firma.SelektiranaSifra = "", DBNull.Value, ObjVoInt(Me.lstSifra_Firma.SelektiranaSifra))))
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Od", IIf(Me.txtRab.Text = "", DBNull.Value, ObjVoInt(Me.txtRab.Text))))
            .Parameters.Add(New SqlParameter("@Sifra_Rab_Do", IIf(Me.txtRabDo.Text = "", DBNull.Value, ObjVoInt(Me.txtRabDo.Text))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Od", IIf(Me.txtOrgEdOd.Text = "", DBNull.Value, ObjVoInt(Me.txtOrgEdOd.Text))))
            .Parameters.Add(New SqlParameter("@Sifra_Oe_Do", IIf(Me.txtOrgEdDo.Text = "", DBNull.Value, ObjVoInt(Me.txtOrgEdDo.Text))))
            .Parameters.Add(New SqlParameter("@Datum_Od", ObjVoDate(Me.txtDatOd.Value)))
            .Parameters.Add(New SqlParameter("@Datum_Do", ObjVoDate(Me.txtDatDo.Value)))
        End With
        da.SelectCommand = cmd
        da.Fill(dsWorkTime)
        ' Writes the result set to zarab.xml in the process's current directory, replacing any
        ' earlier file; zarabmap.xml below is handled the same way.
        dsWorkTime.WriteXml("zarab.xml")

        ' The same command is reused with its parameters cleared, so no recap filter reaches
        ' pl_PodigniZarabMap.
        With cmd
            .Connection = cn
            .CommandTimeout = TekOpc.TimeOutGolem
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = "pl_PodigniZarabMap"
        End With
        da.SelectCommand = cmd
        da.Fill(dsZarabMap)
        dsZarabMap.WriteXml("zarabmap.xml")


        ' The map is read by row position, not by key, so rows 0 to 12 must come back in this
        ' fixed order; fewer than 13 rows throws here.
        Dim dtZarabMap As DataTable = dsZarabMap.Tables(0)
        Dim sBolFond, sRegRad, sNeopRad, sPrivat, sVkRadVoNed, sRegRadBezKart, sNokniRad, sPrazNokRad, sPrazDnevRad, sGodOdmor, sPrekuvrRad, sSluzbPat, sRegBolCas As String
        sRegRad = ObjVoStr(dtZarabMap.Rows(0).Item("Sif_Zarab"))
        sBolFond = ObjVoStr(dtZarabMap.Rows(1).Item("Sif_Zarab"))
        sNeopRad = ObjVoStr(dtZarabMap.Rows(2).Item("Sif_Zarab"))
        sVkRadVoNed = ObjVoStr(dtZarabMap.Rows(3).Item("Sif_Zarab"))
        sRegRadBezKart = ObjVoStr(dtZarabMap.Rows(4).Item("Sif_Zarab"))
        sNokniRad = ObjVoStr(dtZarabMap.Rows(5).Item("Sif_Zarab"))
        sPrazDnevRad = ObjVoStr(dtZarabMap.Rows(6).Item("Sif_Zarab"))
        sPrazNokRad = ObjVoStr(dtZarabMap.Rows(7).Item("Sif_Zarab"))
        sPrivat = ObjVoStr(dtZarabMap.Rows(8).Item("Sif_Zarab"))
        sGodOdmor = ObjVoStr(dtZarabMap.Rows(9).Item("Sif_Zarab"))
        sPrekuvrRad = ObjVoStr(dtZarabMap.Rows(10).Item("Sif_Zarab"))
        sSluzbPat = ObjVoStr(dtZarabMap.Rows(11).Item("Sif_Zarab"))
        sRegBolCas = ObjVoStr(dtZarabMap.Rows(12).Item("Sif_Zarab"))
        dtZarabMap = Nothing

        ' One instance of each serves every row and column; their fields are read right after each
        ' successful Podigni.
        Dim rab As New BazaRabotnik
        Dim zarab As New BazaZarab
        Dim SifMesRab As String
        Dim Koeficient As Decimal
        Dim Procent As String
        Dim SifRabBolCas8 As String


        If dsWorkTime Is Nothing Then
            Exit Sub
        End If


        ' BrojRabVnesuvani counts employees that Podigni found, whether or not VnesiMesPodRab
        ' succeeded. A row whose employee Podigni does not find is skipped.
        For Each r As DataRow In dsWorkTime.Tables(0).Rows

            ' The employee's unit and Br_Boda are captured and the monthly record is saved before
            ' any earning rows; SifMesRab then tags every earning row for this employee.
            If rab.Podigni(ObjVoStr(r("Sif_rabot"))) Then
                SifMesRab = rab.Sifra_Oe
                Koeficient = rab.Br_Boda
                bResult = VnesiMesPodRab((ObjVoStr(r("Sif_rabot"))), Koeficient)
                BrojRabVnesuvani = BrojRabVnesuvani + 1
            Else
                Continue For
            End If

            ' Every column below follows the same pattern. A value is saved only if it is positive
            ' after ObjVoInt and its mapped earning code loads; it goes with Iznos "0" and that
            ' earning's Procent, and each successful save adds one to BrojVnesuvani. Example:
            ' RedovniCasovi 160 with NokniCasovi 0 gives one row under sRegRad with Sati 160.
            If ObjVoInt(r("RedovniCasovi")) > 0 Then
                If zarab.Podigni(sRegRad) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sRegRad, SifMesRab, ObjVoInt(r("RedovniCasovi")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("NokniCasovi")) > 0 Then
                If zarab.Podigni(sNokniRad) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sNokniRad, SifMesRab, ObjVoInt(r("NokniCasovi")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("PraznikCasoviDen")) > 0 Then
                If zarab.Podigni(sPrazDnevRad) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sPrazDnevRad, SifMesRab, ObjVoInt(r("PraznikCasoviDen")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("PraznikCasoviNok")) > 0 Then
                If zarab.Podigni(sPrazNokRad) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sPrazNokRad, SifMesRab, ObjVoInt(r("PraznikCasoviNok")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("Privatno")) > 0 Then
                If zarab.Podigni(sPrivat) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sPrivat, SifMesRab, ObjVoInt(r("Privatno")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("GodOdmor")) > 0 Then
                If zarab.Podigni(sGodOdmor) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sGodOdmor, SifMesRab, ObjVoInt(r("GodOdmor")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("PrekuvremeniCasovi")) > 0 Then
                If zarab.Podigni(sPrekuvrRad) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sPrekuvrRad, SifMesRab, ObjVoInt(r("PrekuvremeniCasovi")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            ' Sick-leave hours are saved under sRegBolCas, the map's row 12.
            If ObjVoInt(r("Boleduvanje")) > 0 Then
                SifRabBolCas8 = TekParam.ZemiStr("SifBolCas8")
                Dim SifRabBolCas16 As String = TekParam.ZemiStr("SifBolCas16")
                If zarab.Podigni(sRegBolCas) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sRegBolCas, SifMesRab, ObjVoInt(r("Boleduvanje")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("BoleduvanjeFond")) > 0 Then
                If zarab.Podigni(sBolFond) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sBolFond, SifMesRab, ObjVoInt(r("BoleduvanjeFond")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("SluzbenPat")) > 0 Then
                If zarab.Podigni(sSluzbPat) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sSluzbPat, SifMesRab, ObjVoInt(r("SluzbenPat")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("RedSatiBezKart")) > 0 Then
                If zarab.Podigni(sRegRadBezKart) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sRegRadBezKart, SifMesRab, ObjVoInt(r("RedSatiBezKart")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
            If ObjVoInt(r("Neopravdano")) > 0 Then
                If zarab.Podigni(sNeopRad) Then
                    Procent = ObjVoStr(zarab.Procent)
                    bResult = Me.ZacuvajVnZarab(ObjVoStr(r("Sif_rabot")), sNeopRad, SifMesRab, ObjVoInt(r("Neopravdano")), "0", Procent)
                    If bResult Then BrojVnesuvani = BrojVnesuvani + 1
                End If
            End If
        Next
        ' The message shows the earning and employee counts; when no employee was found, nothing
        ' is shown.
        If BrojVnesuvani > 0 Or BrojRabVnesuvani > 0 Then
            MsgBox("Vneseni se  " & ObjVoStr(BrojVnesuvani) & "  zarabotki za  " & ObjVoStr(BrojRabVnesuvani) & "  rabotnici")
        End If
        ' Empties both datasets once the loop is done.
        dsWorkTime.Clear()
        dsZarabMap.Clear()
    End Sub

    ''' <summary>
    ''' Saves one earning row for employee Rab in the month of txtDatOd through pl_ZacuvajVnZarab.
    ''' Any exception is shown in a message box and returned as False, so the caller's loop goes on
    ''' with the next column.
    ''' </summary>
    Private Function ZacuvajVnZarab(ByVal Rab As String, ByVal Sif_Zarab As String, ByVal Sifra_oe As String, ByVal Sati As Integer, ByVal Iznos As String, ByVal proc As String) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Dim sGodMes As String
        ' GodMes is the year, a slash and a two-digit month: month 3 gives "year/03" and month 11
        ' gives "year/11". Only txtDatOd is used, so a range spanning two months is stored under
        ' its first month.
        If ObjVoInt(Me.txtDatOd.Value.Month) > 9 Then
            sGodMes = ObjVoStr(Me.txtDatOd.Value.Year) & "/" & ObjVoStr(Me.txtDatOd.Value.Month)
        Else
            sGodMes = ObjVoStr(Me.txtDatOd.Value.Year) & "/0" & ObjVoStr(Me.txtDatOd.Value.Month)
        End If

        Try
            With cmd
                .Connection = cn
                .CommandTimeout = TekOpc.TimeOutGolem
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .CommandText = "pl_ZacuvajVnZarab"
                ' @Sif_Progr and @Sifra_Prj go as DBNull, @Br_Prijava as "1", and @Bodovi and
                ' @Kolicina as 0; the data lies in @Sif_Zarab, @Sifra_Oe, @Sati, @Iznos and
                ' @Procent.
                .Parameters.Add(New SqlParameter("@Sifra_Firma", ObjVoInt(lstSifra_Firma.SelektiranaSifra)))
                .Parameters.Add(New SqlParameter("@Sif_Rabot", ObjVoInt(Rab)))
                .Parameters.Add(New SqlParameter("@GodMes", sGodMes))
                .Parameters.Add(New SqlParameter("@Sif_Progr", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Sifra_Prj", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Br_Prijava", "1"))
                .Parameters.Add(New SqlParameter("@Sif_Zarab", ObjVoInt(Sif_Zarab)))
                .Parameters.Add(New SqlParameter("@Sifra_Oe", ObjVoInt(Sifra_oe)))
                .Parameters.Add(New SqlParameter("@Sati", ObjVoInt(Sati)))
                .Parameters.Add(New SqlParameter("@Iznos", ObjVoDec(Iznos)))
                .Parameters.Add(New SqlParameter("@Bodovi", ObjVoDec(0)))
                .Parameters.Add(New SqlParameter("@Procent", ObjVoDec(proc)))
                .Parameters.Add(New SqlParameter("@Kolicina", ObjVoDec(0)))
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Saves the employee's monthly record through pl_ZacuvajMesPodRab, with the same GodMes format
    ''' as ZacuvajVnZarab. Only BR_Boda carries a value and the other amounts are sent as 0; errors
    ''' are shown and returned as False.
    ''' </summary>
    Private Function VnesiMesPodRab(ByVal Rab As String, ByVal BrBoda As Decimal) As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Dim sGodMes As String
        If ObjVoInt(Me.txtDatOd.Value.Month) > 9 Then
            sGodMes = ObjVoStr(Me.txtDatOd.Value.Year) & "/" & ObjVoStr(Me.txtDatOd.Value.Month)
        Else
            sGodMes = ObjVoStr(Me.txtDatOd.Value.Year) & "/0" & ObjVoStr(Me.txtDatOd.Value.Month)
        End If
        Try
            With cmd
                .Connection = cn
                .CommandTimeout = TekOpc.TimeOutGolem
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                .CommandText = "pl_ZacuvajMesPodRab"
                .Parameters.Add(New SqlParameter("@Sifra_Firma", ObjVoInt(lstSifra_Firma.SelektiranaSifra)))
                .Parameters.Add(New SqlParameter("@Sif_Rabot", ObjVoInt(Rab)))
                .Parameters.Add(New SqlParameter("@GodMes", sGodMes))
                .Parameters.Add(New SqlParameter("Celo_Osl", ObjVoDec(0)))
                .Parameters.Add(New SqlParameter("@Proc_Osl", ObjVoDec(0)))
                .Parameters.Add(New SqlParameter("@Vred_Bod", ObjVoDec(0)))
                .Parameters.Add(New SqlParameter("@Proc_Ostv", ObjVoDec(0)))
                .Parameters.Add(New SqlParameter("@BR_Boda", ObjVoDec(BrBoda)))

                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function
#End Region
    ''' <summary>
    ''' Counts Monday to Friday in the half-open range from StartDate to EndDate; with Sunday as the
    ''' first day, Weekday gives 1 for Sunday and 7 for Saturday, and those add nothing. An EndDate
    ''' not after StartDate gives 0. Example: a Monday start with EndDate seven days later gives 5.
    ''' </summary>
    Public Function RabotniDenovi(ByVal StartDate As Date, ByVal EndDate As Date) As Integer
        Dim d As Date
        Dim RedDeni As Integer = 0

        d = StartDate

        Do While (d < EndDate)
            Select Case Weekday(d, FirstDayOfWeek.Sunday)
                Case 1, 7
                    RedDeni = RedDeni
                Case 2, 3, 4, 5, 6
                    RedDeni = RedDeni + 1
            End Select
            d = DateAdd(DateInterval.Day, 1.0#, d)
        Loop

        RabotniDenovi = RedDeni

    End Function

    ''' <summary>
    ''' Checking the box switches output to the screen, and unchecking it switches to preview.
    ''' </summary>
    Private Sub chNePrijaveni_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chNePrijaveni.CheckedChanged
        If Me.chNePrijaveni.Checked = True Then
            Me.btnEkran.Checked = True
        Else
            Me.btnPreview.Checked = True
        End If
    End Sub
End Class
