''' <summary>
''' Sets up a parameter screen with a firm list, a year-month field, a group box holding a checkable
''' list of OrgEd units, and a checkbox. When the report is shown, their values go to
''' IzvIzvestai.DanociZaKnizi. The first time the firm list is validated, the handler copies that
''' firm's Tek_GodMes_Pres into txtGodMes, and wPrvoVl stops any later firm change from overwriting
''' what was typed. IzvrsiPrikaz reduces the checked units to a code string plus a caption, and how
''' that caption is built depends on how many units are checked.
''' </summary>
Public Class PodgDanociZaKnizi

    ''' <summary>
    ''' Starts True and is cleared after the first validation even if loading the firm fails, so the
    ''' automatic fill is attempted only once.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        DaliMozePrekin = True
    End Function

    Protected Overrides Function ImeInterno() As String
        ImeInterno = ImeNaUserot & "PodgDanociZaKnizi"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        ImeIzvestaj = ""

    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me 'Inaku nema da dava (!) greska se fali

        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(TipoviMaski.Gusta)

        NovContainer(pnlLev)

        NovBezGroup()

        NadoluTekMe(1)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmes", 8, lblDat, txtGodMes)
        ZavrsiNovBezGroup()

        NovGroup(grboxOe, pnlLev, "m-sifoe") 'groupbox
        DodPole("", 5, lblSifra_Oe, lstSifra_Oe)
        ZavrsiGroup(390)

        NovBezGroup()
        NadoluTekMe(2)
        DodPoleMe("m-so_rabot", 10, lblDaliRabot, chDaliRabot)
        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)

        DefContainer()


    End Sub

    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = lstSifra_Firma


        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()

        ' Sizes are forced after the layout is built: the list is 205 by 100 and the box is 120
        ' tall, which leaves 20 of box height around the list.
        lstSifra_Oe.Width = 205 : lstSifra_Oe.Height = 100
        grboxOe.Height = 120
        lstSifra_Oe.PopolniLista("OrgEd")

    End Sub

    Private Sub IminjataPostavi()
        ' These assignments overwrite the designer names, so the controls' Name no longer matches
        ' their field names from here on.
        lstSifra_Firma.Name = "tRabot"
        txtGodMes.Name = "dDatDo"
        chDaliRabot.Name = "dDaliRabot"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        Dim SifriOe As String = lstSifra_Oe.DajCekiraniPoNovo
        Dim ImeOe As String = "", ka As Integer = 0
        ka = lstSifra_Oe.KolkuImaCekirani
        ' With 0, 1 or 2 checked units the caption lists their names through DajImeCekirani; from
        ' 3 upward, for example 4 checked, DajCekirani is used instead.
        If ka < 3 Then
            ImeOe = lstSifra_Oe.DajImeCekirani
        Else
            ImeOe = lstSifra_Oe.DajCekirani
        End If
        ' The year-month text is passed untrimmed, unlike the trimmed fields in PodgClenSemejstvo.
        IzvIzvestai.DanociZaKnizi(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtGodMes.Text, SifriOe, ImeOe, chDaliRabot.Checked)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        DefMeniLevo = New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        If wPrvoVl = True Then

            Dim BF As New BazaFirmi, Greska As Greski
            ' txtGodMes changes only when Podigni succeeds with PodigniOpcii.Postoecki and the
            ' loaded year-month is non-empty; otherwise it keeps its text.
            If BF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) = True Then
                If BF.Tek_GodMes_Pres <> "" Then
                    txtGodMes.Text = BF.Tek_GodMes_Pres
                End If
            End If
        End If

        wPrvoVl = False
    End Sub
End Class
