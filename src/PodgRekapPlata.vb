''' <summary>
''' Collects report parameters on the PodgOpst base and passes them to IzvIzvestai.PreglRekapPlata.
''' The left panel holds the company combo, a year-month box, a single OrgEd code, a program combo
''' and two check boxes. The right panel holds an OrgEd from/to pair and, only when
''' TekParam.KojaFirma equals one literal, a RabMesta code. IzvrsiPrikaz derives Casovi from the
''' year-month, checks ProveriPrivil and stops without a report when that check fails. As on the
''' other screens, the first company validation may fill the year-month from the company record.
''' </summary>
Public Class PodgRekapPlata
    Inherits wPlata5.PodgOpst

    ''' <summary>
    ''' Must precede txtRabMestno and txtDatDo, which receive it in their initializers; field
    ''' initializers run in declaration order.
    ''' </summary>
    Private GreskaProv As New ErrorProvider

    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblSifra_Oe As New Label
    Private lblSifra_OeOd As New Label
    Private lblSifra_OeDo As New Label
    Private lblIme_Oe As New Label
    Private lblIme_OeOd As New Label
    Private lblIme_OeDo As New Label
    Private lblSif_Progr As New Label
    Private lblIskluciProgr As New Label
    ''' <summary>
    ''' The name labels passed here are declared above, so they already exist when these
    ''' initializers run; these three pass Nothing where txtRabMestno passes GreskaProv.
    ''' </summary>
    Private WithEvents txtOe As New BridanoSifra("OrgEd", 6, lblIme_Oe, Nothing)
    Private WithEvents txtOeOd As New BridanoSifra("OrgEd", 6, lblIme_OeOd, Nothing)
    Private WithEvents txtOeDo As New BridanoSifra("OrgEd", 6, lblIme_OeDo, Nothing)

    Private lblRabMesto As New Label()
    Private lblImeRabMesto As New Label()
    Private txtRabMestno As New BridanoSifra("RabMesta", 6, lblImeRabMesto, GreskaProv)

    Private lblDat As New Label()
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    Private wPrvoVl As Boolean = True


    Private WithEvents lstSif_Progr As New OpstBridanoComboBox("Programi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents chIskluciProgr As New OpstCheckBox

    Private lblPoOrged As New Label
    Private WithEvents chPoOrgEd As New OpstCheckBox

    ''' <summary>
    ''' Set only in IzvrsiPrikaz, from the working-day count times 8, and then passed as the Casovi
    ''' argument of the report call.
    ''' </summary>
    Private Casovi As String

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean

        'ovaa e TOCKATA NA PROMENA.

        'Ovde podesuvame dali moze da se napusti Maskata (Dosieto) bez korektno zatvoranje ili ne

        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgRekapPlata"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()

        'Tredinziski potprogram za greska proviter!
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(TipoviMaski.Gusta)

        'pnlLev
        NovContainer(pnlLev)

        NovBezGroup()
        NadoluTekMe(1)

        'Textbox za SifraFirma
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)

        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)

        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtOe, lblIme_Oe, 10)

        DodPoleMe("m-sifprogr", 20, lblSif_Progr, lstSif_Progr)

        DodPoleMe("m-iskluciprogr", 8, lblIskluciProgr, chIskluciProgr)

        DodPoleMe("m-po-orged", 8, lblPoOrged, chPoOrgEd)

        ZavrsiNovBezGroup()

        'pnlDesen
        NovContainer(pnlDesen)

        NovBezGroup()
        DodPoleOpisMe("m-orgedod", 6, lblSifra_OeOd, txtOeOd, lblIme_OeOd, 10)
        DodPoleOpisMe("m-orgeddo", 6, lblSifra_OeDo, txtOeDo, lblIme_OeDo, 10)

        ' When the literal does not match, txtRabMestno is never placed on the screen, yet
        ' IzvrsiPrikaz still passes its trimmed text.
        If TekParam.KojaFirma = "JALVOTIX" Then
            DodPoleOpisMe("rabmes", 6, lblRabMesto, txtRabMestno, lblImeRabMesto, 10)
        End If

        ZavrsiNovBezGroup()
        DefContainer()

    End Sub

    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

        IminjataPostavi()
    End Sub

    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()

        Me.ActiveControl = lstSifra_Firma

    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        Dim RabotDenovi As Integer

        Dim Iskluci As String

        Dim PoOE As DaNe = DaNe.Ne
        If chPoOrgEd.Checked Then PoOE = DaNe.Da

        Dim pom As Integer
        ' RabotniDenovi receives the parsed year-month text; e.g. a result of 22 gives pom = 176,
        ' which ObjVoInt turns into Casovi.
        RabotDenovi = RabotniDenovi(Date.Parse(txtDatDo.Text))
        pom = (RabotDenovi * 8)

        Casovi = ObjVoInt(pom)

        ' PostTekFirma runs before the privilege check, so it takes effect even when ProveriPrivil
        ' then ends the sub.
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' ProveriPrivil is given the single OrgEd code, not the from/to pair; on False the sub
        ' exits and no report is produced.
        If ProveriPrivil(txtOe.Text, lstSifra_Firma.SelektiranaSifra) = False Then Exit Sub

        ' The report call takes this option as a string, so the check box is encoded as "D" when
        ' checked and "N" otherwise.
        If chIskluciProgr.Checked = True Then

            Iskluci = "D"

        Else

            Iskluci = "N"

        End If

        ' Both txtRabMestno's text and the program code are trimmed before passing, while the
        ' three OrgEd fields and the year-month go as typed.
        IzvIzvestai.PreglRekapPlata(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text, txtOe.Text, txtOeOd.Text, txtOeDo.Text, txtRabMestno.Text.Trim, _
        lstSif_Progr.SelektiranaSifra.Trim, Iskluci, Casovi, PoOE)


    End Sub

    Protected Overrides Function DefMeniLevo() As String()

        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", _
                            "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function

    ''' <summary>
    ''' The same first-validation lookup as on the other screens: a successful Podigni with a
    ''' non-empty Tek_GodMes_Pres replaces txtDatDo's text.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        If wPrvoVl = True Then
            Dim FirmiBaza As New BazaFirmi
            Dim Greska As Greski
            With FirmiBaza
                If .Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then
                    If FirmiBaza.Tek_GodMes_Pres <> "" Then txtDatDo.Text = FirmiBaza.Tek_GodMes_Pres
                End If
            End With
        End If
        ' Cleared regardless of the lookup result, so later company changes never touch the date.
        wPrvoVl = False
    End Sub


End Class
