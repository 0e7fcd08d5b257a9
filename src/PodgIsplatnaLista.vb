' Collects the parameters for the payment list report: firm, period, organisational unit and
' worker on the left, with a sort order choice and, for Serbia only, a form checkbox; net, mailer
' filter and a worker range sit on the right. IzvrsiPrikaz posts the selected firm as current and
' checks privileges. It then picks one of five report calls, first by the form checkbox, then by
' the net option, then by TekParam.Drzava. On its first validation the firm list fills the single
' period field from the firm's current period.
Option Strict Off
Option Explicit On
Public Class PodgIsplatnaLista
    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        DaliMozePrekin = True
    End Function
    Protected Overrides Function ImeInterno() As String
        ImeInterno = ImeNaUserot & "IspLista"
    End Function
    Protected Overrides Function ImeIzvestaj() As String
        ImeIzvestaj = ""
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        Call OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        Call SetirajParamForma(TipoviMaski.Gusta)
        Call NovContainer(pnlLev)
        Call NovBezGroup()
        Call NadoluTekMe(1)
        Call DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        ' This report uses one period, stored in txtDatDo; there is no From field here.
        Call DodPoleMe("m-godmes", 8, lblDat, txtDatDo)
        Call DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
        Call DodPoleOpisMe("m-sifrab", 6, lblSif_Rabot, txtRabot, lblIme_Rabot, 30)
        Call ZavrsiNovBezGroup()
        Call NovGroupRadio(grBoxPodred, pnlLev, "p-podr")
        Call DodPoleRadio("m-sifra", btnSifra)
        Call DodPoleRadio("m-ime", btnIme)
        Call ZavrsiGroupRadio(192)
        ' The group with the form checkbox is built only when the country setting is "SR".
        If TekParam.Drzava = "SR" Then
            Call NovGroupRadio(grnovo, pnlLev, "")
            Call DodPoleCheckBox("m-obroz", btnObrazecOZ)
            Call ZavrsiGroupRadio(192)
        End If
        Call NovContainer(pnlDesen)
        Call NovBezGroup()
        Call DodPoleMe("a-neto", 10, lblNeto, chNeto)
        Call DodPoleMe("a-datamailer", 10, lblDataMailer, chDataMailer)
        ' Both worker range bounds are used only by the net report.
        Call DodPoleOpisMe("m-sifrabod", 6, lblSif_RabOd, txtRabOd, lblIme_RabOd, 30)
        Call DodPoleOpisMe("m-sifrabdo", 6, lblSif_RabDo, txtRabDo, lblIme_RabDo, 30)
        Call ZavrsiNovBezGroup()
        Call DefContainer()
    End Sub
    Protected Overloads Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        Call IminjataPostavi()
        btnSifra.Checked = True
        txtRabot.VoForma = Me
        ' Puts grnovo 5 units below the sort-order group so the two groups do not overlap.
        grnovo.top = grboxPodred.bottom + 5
    End Sub
    Private Sub IminjataPostavi()
        ' Assigns fixed control names at load time; note that chDataMailer is given the name
        ' "chPlik".
        lstSifra_Firma.Name = "tRabot"
        chNeto.Name = "chNeto"
        chDataMailer.Name = "chPlik"
    End Sub
    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub
	Protected Overrides Sub IzvrsiPrikaz()
		UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)
		If Not ProveriPrivil(txtSifra_Oe.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub
		Dim TekPodred As String
		Dim FilterReg As Boolean
		' The sort code defaults to "S" (by code) and becomes "I" when the by-name button is
		' checked. FilterReg is simply the mailer checkbox state.
		TekPodred = "S"
		FilterReg = False
        If btnIme.Checked = True Then TekPodred = "I"
        If chDataMailer.Checked = True Then FilterReg = True
        ' The form report takes priority: when btnObrazecOZ is checked, the net and country
        ' options are ignored. Otherwise the net option comes before the country choice.
        If btnObrazecOZ.Checked = False Then
            If chNeto.Checked = True Then
                ' Only the net report receives FilterReg and the txtRabOd/txtRabDo range. For
                ' example, with net unchecked and country "KS", the mailer option and the range
                ' have no effect.
                IzvIzvestai.PreglIsplatnaListaNeto(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabot.Text, txtDatDo.Text, txtSifra_Oe.Text, FilterReg, TekPodred, txtRabOd.Text, txtRabDo.Text)
            Else
                ' Countries other than "SR" and "KS" fall through to the general
                ' PreglIsplatnaLista report.
                If TekParam.Drzava = "SR" Then
                    IzvIzvestai.PreglIsplatnaListaSR(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabot.Text, txtDatDo.Text, txtSifra_Oe.Text, TekPodred)
                ElseIf TekParam.Drzava = "KS" Then
                    IzvIzvestai.PreglIsplatnaListaKS(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabot.Text, txtDatDo.Text, txtSifra_Oe.Text, TekPodred)
                Else
                    IzvIzvestai.PreglIsplatnaLista(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabot.Text, txtDatDo.Text, txtSifra_Oe.Text, TekPodred)
                End If
            End If
        Else
            IzvIzvestai.PreglIsplatnaListaObrazec(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabot.Text, txtDatDo.Text, txtSifra_Oe.Text, TekPodred)
        End If
	End Sub
	Protected Overrides Function DefMeniLevo() As String()
		Dim Meni(10) As String
		Meni(0) = ""
        Meni(1) = "a-vlizl"
        Meni(2) = "a-prisutnost"
        Meni(3) = "a-popravivlizl"
        Meni(4) = "a-rabkalendar"
        Meni(5) = "a-pregvlzil"
        Meni(6) = "a-rekapsati"
        Meni(7) = "a-edenkod"

        Meni(8) = "h-F8p"
        Meni(9) = "h-F11"
        Meni(10) = "h-F12"
        DefMeniLevo = Meni
    End Function

    Dim wPrvoVl As Boolean = True
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        ' Runs once per form instance. It fills only txtDatDo, and only if the firm loads and has
        ' a non-empty current period.
        If wPrvoVl Then
            Dim Tek As Greski
            Dim BazaFirmi As New BazaFirmi
            If BazaFirmi.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Tek) Then
                If BazaFirmi.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = BazaFirmi.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub
End Class
