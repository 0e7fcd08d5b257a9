' Parameter form for the report run by IzvIzvestai.PreglIzvStaz: the user picks a firm, a date
' range, an 'all' checkbox and a unit code. NacrtajEkran lays the fields out. DrugoLoad sets the
' defaults: the checkbox on and a start date from DatVre.PrvDatumGod of the current time.
' IzvrsiPrikaz sends the selections after ProveriPrivil passes. The checkbox decides whether the
' date range reaches the report at all.
Imports wBaza
Partial Public Class PodgIzvStaz

    Private wPrvoVl As Boolean = True

#Region " Code added by the developer "

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        InitializeComponent()
    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function
    Protected Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgIzvStaz"
    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me 'in order to tell which control to make RIGHT prenositForm

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(Me.pnlLev)

        'siffirama
        NovBezGroup()

        NadoluTekMe(1)
        DodPoleOpisMe("m-siffirma", 20, Me.lblSifra_Firma, Me.lstSifra_Firma, Me.lblIme_Firma, 10)

        DodPoleMe("m-datum", 8, Me.lblDatumOd, Me.txtDatumOd)
        DodPoleMeDesnoTxt(1, 8, Me.lblDatumDo, Me.txtDatumDo)
        DodPoleMe("site", 10, Me.lblSite, Me.chSite)
        DodPoleOpisMe("m-sifoe", 6, Me.lblSifra_Oe, Me.txtOe, Me.lblIme_Oe, 10)

        ZavrsiNovBezGroup()

        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub
    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()
        ' The caption comes from the resource key 'p-check', and the box starts checked, so by
        ' default no date range is sent.
        chSite.Text = modPrv.resTek.GetStrRob("p-check")
        chSite.Checked = True
        txtDatumOd.Value = DatVre.PrvDatumGod(Now)
    End Sub

    Private Sub IminjataPostavi()
        Me.lstSifra_Firma.Name = "tRabot"
        Me.txtDatumOd.Name = "dDatOd"
        Me.txtDatumDo.Name = "dDatDo"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function
    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        ' The firm is posted as current before the privilege check, so it is recorded even when
        ' the check then stops the report.
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        If Not ProveriPrivil(txtOe.Text, lstSifra_Firma.SelektiranaSifra) Then Return
        Dim DatumOd As String
        Dim DatumDo As String
        ' With chSite checked, both strings stay Nothing and the report gets no dates, whatever
        ' the fields hold. When it is unchecked, each Value is turned into text with
        ' Convert.ToString. For example, with the box checked and dates entered, the call still
        ' receives Nothing, Nothing.
        If Not chSite.Checked Then
            DatumOd = Convert.ToString(Me.txtDatumOd.Value)
            DatumDo = Convert.ToString(Me.txtDatumDo.Value)
        End If
        ' An empty firm code goes as 0, for which PreglIzvStaz asks for a firm. The unit code is
        ' passed untrimmed.
        IzvIzvestai.PreglIzvStaz(KadeIzv, Konv.ObjVoInt(lstSifra_Firma.SelektiranaSifra), DatumOd, DatumDo, txtOe.Text)
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        ' Same eleven-entry left menu as the other parameter forms, with index 0 empty.
        Dim RedMeni(10) As String

        RedMeni(0) = ""
        RedMeni(1) = "a-vlizl"
        RedMeni(2) = "a-prisutnost"
        RedMeni(3) = "a-popravivlizl"
        RedMeni(4) = "a-rabkalendar"
        RedMeni(5) = "a-pregvlzil"
        RedMeni(6) = "a-rekapsati"
        RedMeni(7) = "a-edenkod"
        RedMeni(8) = "h-F8p"
        RedMeni(9) = "h-F11"
        RedMeni(10) = "h-F12"

        Return RedMeni
    End Function
#End Region

End Class
