''' <summary>
''' Three parameter screens share one pattern: NacrtajEkran lays out fields through inherited
''' helpers, DrugoLoad fills defaults and renames controls, and IzvrsiPrikaz passes the entered
''' values to a single IzvIzvestai method. PodgPreglProgramiGodMes and PodgPreglVnZadr also keep a
''' wPrvoVl flag, so only the first validation of lstSifra_Firma copies Tek_GodMes_Pres from a
''' loaded BazaFirmi into their period boxes. All three return the same DefMeniLevo entries.
''' </summary>
Public Class PodgPreglProgramiGodMes

#Region " Konstruktori "

	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)
		'Ova go povikuvame tuka bidejkji inaku ne go prepoznava kako BaseContainer
		InitializeComponent()
	End Sub

#End Region

#Region " Overrides "

	Protected Overrides Function DaliMozePrekin() As Boolean
		Return True
	End Function

	Protected Overrides Function ImeInterno() As String
		Return modPrv.ImeNaUserot & "PodgPrimVrab"
	End Function

	Protected Overrides Function ImeIzvestaj() As String
		Return ""
	End Function

	Protected Overrides Sub NacrtajEkran()
		' GreskaProv is pointed at this form before any field is added, so every field below is
		' laid out with it already set.
		GreskaProv.ContainerControl = Me

		OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
		SetirajParamForma(LorriBex.TipoviMaski.Gusta)

		NovContainer(pnlLev)
		' Each NovBezGroup, NovGroupRadio or NovGroup is closed by its matching Zavrsi call before
		' the next one opens. Adding a field outside such a pair, or dropping a Zavrsi, breaks the
		' pairing that later calls rely on.
		NovBezGroup()
		NadoluTekMe(0.5)
		DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
		DodPoleMe("m-godmesod", 8, lblDatOd, txtDatOd)
		DodPoleMe("m-godmesdo", 8, lblDatDO, txtDatDo)
		DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtOe, lblIme_Oe, 10)
		DodPoleMe("m-sifprogr", 20, lblSif_Progr, lstSif_Progr)
		ZavrsiNovBezGroup()
		NovGroupRadio(grBoxPodred, pnlLev, "p-podr")
		DodPoleRadio("m-sifra", btnSifra)
		DodPoleRadio("m-ime", btnIme)
		ZavrsiGroupRadio(250)
		NovGroup(grBoxPrikazzi, pnlLev, "p-prik")
		DodPoleCheckBox("m-prikbruto", chBruto)
		DodPoleCheckBox("m-neto", chNeto)
		DodPoleCheckBox("m-pridonesi", chPridonesi)
		ZavrsiGroup(250)

		' The right panel is opened only after the left panel's groups are all closed, and
		' DefContainer finishes the layout.
		NovContainer(pnlDesen)
		DefContainer()

	End Sub

	Protected Overrides Sub DrugoLoad()
		Me.ActiveControl = lstSifra_Firma
		If TekParam.DefFirma <> "" Then
			' NajdiPrikazi is skipped when TekParam.DefFirma is empty, so the list then starts
			' with no preset selection.
			lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
		End If

		IminjataPostavi()

		' btnSifra is the default order, so IzvrsiPrikaz sends "S" unless the user switches to
		' btnIme.
		btnSifra.Checked = True

		lstSif_Progr.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)

		chBruto.Checked = True
		chPridonesi.Checked = True

	End Sub

	Private Sub IminjataPostavi()
		' Control Name values are overwritten at load time, so any lookup by Name sees these
		' strings, not the designer names.
		lstSifra_Firma.Name = "tRabot"
		txtDatDo.Name = "dDatDo"
		lstSif_Progr.Name = "lstProgr"
	End Sub

	Protected Overrides Function TocnaVisina() As Integer
		Return ZgolemenaVisina(2.9)
	End Function

	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = lstSifra_Firma
	End Sub

	Protected Overrides Sub IzvrsiPrikaz()
		' PostTekFirma runs before the privilege check, so the selected code is posted even when
		' ProveriPrivil then stops the report.
		PostTekFirma(lstSifra_Firma.SelektiranaSifra())
		If Not ProveriPrivil(txtOe.Text, lstSifra_Firma.SelektiranaSifra()) Then Exit Sub
		Dim SifImeStr As String = "S"
		' The radio choice becomes one letter: btnSifra gives "S" and btnIme gives "I".
		If btnIme.Checked Then SifImeStr = "I"
		IzvIzvestai.PreglProgramiGodMes(KadeIzv, lstSifra_Firma.SelektiranaSifra(), txtDatOd.Text, txtDatDo.Text, txtOe.Text, SifImeStr, lstSif_Progr.SelektiranaSifra(), chBruto.Checked, chNeto.Checked, chPridonesi.Checked)
	End Sub

	Protected Overrides Function DefMeniLevo() As String()
		Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
	End Function

#End Region

#Region "Control Level SQL Events"

	''' <summary>
	''' Starts True and is cleared after the first validation of lstSifra_Firma, whether or not the
	''' load succeeded.
	''' </summary>
	Private wPrvoVl As Boolean = True

	Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
		Dim Greska As Greski
		' Only the first validation fills the dates, so choosing another lstSifra_Firma later
		' leaves the user's dates untouched. For example, if Podigni fails or Tek_GodMes_Pres is
		' empty, both boxes keep their text and the flag still clears.
		If wPrvoVl Then
			Dim Firmi As New BazaFirmi
			If Firmi.Podigni(lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki, Greska) Then
				If Firmi.Tek_GodMes_Pres <> "" Then
					txtDatOd.Text = Firmi.Tek_GodMes_Pres
					txtDatDo.Text = Firmi.Tek_GodMes_Pres
				End If
			End If
			wPrvoVl = False
		End If
	End Sub

#End Region

#Region "Work Methods and Functions"

#End Region

End Class
''' <summary>
''' Its fields cover lstSifra_Firma, an Oe code, a txtRabot code, a type list and a date range.
''' There is no first-validation handler, and txtDatOd is seeded on load instead.
''' </summary>
Public Class PodgPreglRes

#Region " Konstruktori "

	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)
		'Ova go povikuvame tuka bidejkji inaku ne go prepoznava kako BaseContainer
		InitializeComponent()
	End Sub

#End Region

#Region " Overrides "

	Protected Overrides Function DaliMozePrekin() As Boolean
		Return True
	End Function

	Protected Overrides Function ImeInterno() As String
		Return modPrv.ImeNaUserot & "PodgResenija"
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
		NadoluTekMe(1)

		DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
		DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
		DodPoleOpisMe("m-sifrab", 6, lblSif_Rabot, txtRabot, lblIme_Rabot, 10)
		DodPoleMe("m-tip", 20, lblTip, lstTip)

		DodPoleMe("m-datumod", 8, lblDat, txtDatOd)
		DodPoleMe("m-datumdo", 8, lblDatDo, txtDatDo)
		ZavrsiNovBezGroup()

		NovContainer(pnlDesen)
		DefContainer()
	End Sub

	Protected Overrides Sub DrugoLoad()
		If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
		Me.ActiveControl = lstSifra_Firma
		' txtDatOd starts from DatVre.PrvDatumMesec(Now) on every load, while txtDatDo is left
		' empty for the user.
		txtDatOd.Value = DatVre.PrvDatumMesec(Now)
		IminjataPostavi()
		' txtRabot.VoForma is set after IminjataPostavi, so the control is handed this form once
		' its Name has already changed.
		txtRabot.VoForma = Me
	End Sub

	Private Sub IminjataPostavi()
		txtRabot.Name = "tRabot"
		txtDatOd.Name = "dDatOd"
	End Sub

	Protected Overrides Function TocnaVisina() As Integer
		Return ZgolemenaVisina(2.9)
	End Function

	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = lstSifra_Firma
	End Sub

	Protected Overrides Sub IzvrsiPrikaz()

		PostTekFirma(lstSifra_Firma.SelektiranaSifra())
		' A failed ProveriPrivil on the Oe code ends the method before any report call.
		If Not ProveriPrivil(txtSifra_Oe.Text, lstSifra_Firma.SelektiranaSifra()) Then Exit Sub

		' txtDatOd goes in as its Value and txtDatDo as its Text. lstTip contributes both its
		' selected code and its trimmed selected name.
		IzvIzvestai.PreglResVrab(KadeIzv, lstSifra_Firma.SelektiranaSifra(), txtSifra_Oe.Text, txtRabot.Text, txtDatOd.Value, txtDatDo.Text, lstTip.SelektiranaSifra(), lstTip.SelektiranoIme().Trim)
	End Sub

	Protected Overrides Function DefMeniLevo() As String()
		Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", _
		"h-F8p", "h-F11", "h-F12"}
	End Function

#End Region

End Class
''' <summary>
''' Its fields cover one period, a txtSif_Zadr code, a range of codes from txtRab to txtRabDo, and a
''' chNenapZadr switch. The first validation of lstSifra_Firma copies Tek_GodMes_Pres into txtGodMes
''' only.
''' </summary>
Public Class PodgPreglVnZadr

#Region " Konstruktori "

	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)
		'Ova go povikuvame tuka bidejkji inaku ne go prepoznava kako BaseContainer
		InitializeComponent()
	End Sub

#End Region

#Region "  Overrides  "

	Protected Overrides Function DaliMozePrekin() As Boolean
		Return True
	End Function

	Protected Overrides Function ImeInterno() As String
		Return modPrv.ImeNaUserot & "PodgVnZadr"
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
		NadoluTekMe(1)

		DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
		DodPoleMe("m-godmes", 8, lblDat, txtGodMes)
		DodPoleOpisMe("m-sifzadr", 5, lblSif_Zadr, txtSif_Zadr, lblImeZadr, 30)

		DodPoleOpisMe("p-rab_od", 6, lblRab, txtRab, lblImeRab, 10)
		DodPoleOpisMe("p-rab_do", 6, lblRabDo, txtRabDo, lblImeRabDo, 10)

		DodPoleMe("p-nenapzadr", 15, lblNenapZadr, chNenapZadr)

		ZavrsiNovBezGroup()

		NovContainer(pnlDesen)
		DefContainer()

	End Sub

	Protected Overrides Sub DrugoLoad()
		Me.ActiveControl = lstSifra_Firma
		If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
		IminjataPostavi()
		' Both ends of the range get VoForma set to this form after the renames in
		' IminjataPostavi.
		txtRab.VoForma = Me
		txtRabDo.VoForma = Me
	End Sub

	Private Sub IminjataPostavi()
		lstSifra_Firma.Name = "tFirma"
		txtGodMes.Name = "dMesec"
		txtSif_Zadr.Name = "tZadr"
	End Sub

	Protected Overrides Function TocnaVisina() As Integer
		Return ZgolemenaVisina(2.9)
	End Function

	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = lstSifra_Firma
	End Sub

	Protected Overrides Sub IzvrsiPrikaz()
		' Unlike the other two screens, this one calls no ProveriPrivil after posting the
		' selection.
		PostTekFirma(lstSifra_Firma.SelektiranaSifra())

		' When chNenapZadr is checked, PreglNenapZadr runs and txtSif_Zadr is ignored. Otherwise
		' PreglVnZadr receives the same range and period plus the trimmed txtSif_Zadr text.
		If chNenapZadr.Checked Then
			IzvIzvestai.PreglNenapZadr(KadeIzv, lstSifra_Firma.SelektiranaSifra(), txtRab.Text, txtRabDo.Text, txtGodMes.Text)
		Else
			IzvIzvestai.PreglVnZadr(KadeIzv, lstSifra_Firma.SelektiranaSifra(), txtRab.Text, txtRabDo.Text, txtGodMes.Text, txtSif_Zadr.Text.Trim)
		End If

	End Sub

	Protected Overrides Function DefMeniLevo() As String()
		Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", _
		 "h-F8p", "h-F11", "h-F12"}
	End Function

#End Region

#Region "  Work Methods and Functions  "

#End Region

#Region " Control Level SQL Events "

	Private wPrvoVl As Boolean = True

	Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
		Dim Greska As Greski
		' Same one-shot rule as the first class, but only the single txtGodMes box is filled.
		If wPrvoVl Then
			Dim Firmi As New BazaFirmi
			If Firmi.Podigni(lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki, Greska) Then
				If Firmi.Tek_GodMes_Pres <> "" Then
					txtGodMes.Text = Firmi.Tek_GodMes_Pres
				End If
			End If
			wPrvoVl = False
		End If
	End Sub

#End Region

End Class
