' Builds a parameter form with a firm list, a from/to date pair and two code fields. IzvrsiPrikaz
' then posts the selected firm and passes the codes and date texts to
' IzvIzvestai.PregKarticaZadrski. Focus starts on the from-date after load and moves to
' txtSifra_Rab after each confirmation. The internal name is built per user, and the left menu is
' a fixed list of option keys.
#Region " Imports "

Imports wMaski.Opsti
Imports System.Windows.Forms

#End Region

Public Class PodgKarticaZadrska

	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

#Region " Deklaracii "

    Private wPrvoVl As Boolean = True

#End Region

#Region " Metodi "

	Protected Overrides Function DaliMozePrekin() As Boolean
		Return True
	End Function

	Protected Overrides Function ImeInterno() As String
		' Prefixing the user name gives each user a separate internal name for this form.
		Return modPrv.ImeNaUserot & "PodgKartZadr"
	End Function

	Protected Overrides Function ImeIzvestaj() As String
		Return ""
	End Function

	Protected Overrides Sub NacrtajEkran()
		GreskaProv.ContainerControl = Me

		OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
		SetirajParamForma(LorriBex.TipoviMaski.Gusta)

		NovContainer(pnlLev)

		NovBezGroup()
		NadoluTekMe(1.0F)

		DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
		DodPoleMe("m-datumod", 8, lblDatum_Od, txtDatum_Od)
		DodPoleMe("m-datumdo", 8, lblDatum_Do, txtDatum_Do)

        DodPoleOpisMe("m-sifzadr", 6, lblSif_Zadr, txtSif_Zadr, lblIme_Zadr, 10)
        DodPoleOpisMe("m-sifrabotnik", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)

        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)

        DefContainer()

    End Sub

	Protected Overrides Sub DrugoLoad()
		' Focus skips the firm list, which the next line may already fill from TekParam.DefFirma.
		Me.ActiveControl = txtDatum_Od
		If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
		IminjataPostavi()

        txtSifra_Rab.VoForma = Me
	End Sub

	Private Sub IminjataPostavi()
	End Sub

	Protected Overrides Function TocnaVisina() As Integer
		Return ZgolemenaVisina(2.9F)
	End Function


	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = txtSifra_Rab
	End Sub


    Protected Overrides Sub IzvrsiPrikaz()

        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra())
        ' The dates go as raw text, so the report receives whatever format the boxes hold. The
        ' firm code is only posted; it is not an argument to the report.
        IzvIzvestai.PregKarticaZadrski(KadeIzv, txtSifra_Rab.Text, txtSif_Zadr.Text, txtDatum_Od.Text, txtDatum_Do.Text)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()

        ' The keys are returned in this order, and the first entry is empty.
        Dim Opcii() As String = {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return Opcii

    End Function
#End Region

End Class
