' Collects the parameters for a payment report per obligor: firm, a from/to period, organisational
' unit, worker, payment type, a summary option and, where enabled, an honorarium layout option.
' NacrtajEkran builds the fields, DrugoLoad preselects the default firm and sets focus, and the
' firm list's first validation fills both period fields from the firm's current period.
' IzvrsiPrikaz then records the selected firm as current, stops if the privilege check fails, and
' runs either the summary or the detailed report.
Option Strict Off
Option Explicit On
Public Class PodgIsplataObvrznik
	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Protected Overrides Function DaliMozePrekin() As Boolean
		DaliMozePrekin = True
	End Function
	Protected Overrides Function ImeInterno() As String
		ImeInterno = ImeNaUserot & "IspObvrznik"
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
		
        Call DodPoleMe("m-godmesod", 8, lblDatOd, txtDatOd)
        Call DodPoleMe("m-godmesdo", 8, lblDatDo, txtDatDo)

        Call DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
		Call DodPoleOpisMe("m-sifrab", 6, lblSif_Rabot, txtRabot, lblIme_Rabot, 30)
		Call DodPoleOpisMe("m-sifispl", 20, lblSif_Isplata, lstSif_Isplata, lblVid_Isplata, 10)
        Call DodPoleMe("m-vk", 10, lblZbirno, chZbirno)
        ' The honorarium layout option is placed on the screen only when TekParam.ImaProgrami is
        ' "D".
        If TekParam.ImaProgrami = "D" Then Call DodPoleMe("m-formathronorar", 10, lblFormatHronorar, chFormatHronorar)
        Call ZavrsiNovBezGroup()
	End Sub
	Protected Overloads Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
		Call IminjataPostavi()
        btnSifra.Checked = True
        txtRabot.VoForma = Me
        grnovo.top = grboxPodred.bottom + 5
    End Sub
    ''' <summary>
    ''' Starts True and is cleared after the firm list is validated once, so the periods are
    ''' prefilled only that one time and later firm changes leave typed periods alone.
    ''' </summary>
    Dim wPrvoVl As Boolean = True
	Private Sub IminjataPostavi()
        lstSifra_Firma.Name = "tRabot"
	End Sub
	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = lstSifra_Firma
	End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        ' The selected firm is posted as current before the privilege check, so it is recorded
        ' even when the check then stops the report.
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        If Not ProveriPrivil(txtSifra_Oe.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub
        ' The summary report takes no layout flag; only the detailed report receives
        ' chFormatHronorar.Checked. In both calls the payment code is trimmed and the other fields
        ' are passed exactly as typed.
        If chZbirno.Checked = True Then
            IzvIzvestai.IsplataObvrznikZbirno(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabot.Text, txtDatOd.Text, txtDatDo.Text, txtSifra_Oe.Text, lstSif_Isplata.SelektiranaSifra.Trim)
        Else
            IzvIzvestai.IsplataObvrZnik(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabot.Text, txtDatOd.Text, txtDatDo.Text, txtSifra_Oe.Text, lstSif_Isplata.SelektiranaSifra.Trim, chFormatHronorar.Checked)
        End If
    End Sub
	Protected Overrides Function DefMeniLevo() As String()
		' An upper bound of 10 gives 11 entries; slot 0 is left empty and slots 1 to 10 hold
		' resource keys for the left menu.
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

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        If wPrvoVl Then
            Dim Tek As Greski
            Dim BazaFirmi As New BazaFirmi
            ' Only a successful load with a non-empty current period changes the fields, and both
            ' From and To get that same value. The flag is still cleared when the load fails, so
            ' there is no second attempt.
            If BazaFirmi.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Tek) Then
                If BazaFirmi.Tek_GodMes_Pres <> "" Then
                    txtDatOd.Text = BazaFirmi.Tek_GodMes_Pres
                    txtDatDo.Text = BazaFirmi.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub
End Class
