''' <summary>
''' Edits one BazaZarab record on a form. NacrtajEkran lays out a label and an input control for
''' each field. The record's DodeliOdObj event copies its values into those controls, and each
''' control's Validated handler writes its text back into the matching property, so MojZarab is the
''' state shared in both directions. OdPocetok resets the record, refills the checklist and reloads
''' the controls. DrugoProveriAkc rejects a record whose Osn_Izved choice conflicts with its
''' Sif_NacPresZ code or its Zarab_Osn selection.
''' </summary>
Public Class MaskZarab

	''' <summary>
	''' When True, MozePreviewNavig returns False; it starts False and nothing shown here changes
	''' it.
	''' </summary>
	Private bGridAktiven As Boolean = False

	''' <summary>
	''' Declared WithEvents so that MojZarab_DodeliOdObj can handle the record's DodeliOdObj event.
	''' </summary>
	Private WithEvents MojZarab As BazaZarab

	''' <summary>
	''' Shared by the StrTextBox and BridanoSifra controls below; NacrtajEkran attaches it to this
	''' form through ContainerControl.
	''' </summary>
	Private GreskaProv As New System.Windows.Forms.ErrorProvider
	Private lblSifra As New System.Windows.Forms.Label
	Private lblIme As New System.Windows.Forms.Label
	Private lblImeZarOsn As New System.Windows.Forms.Label
	Private lblSif_NacPresZ As New Label
	Private lblImeNacPresZ As New Label
	Private lblOsn_Izved As New Label
	Private lblKol_Sati_Oz As New Label
	Private lblKol_Izn_Oz As New Label
	Private lblPrik_PriVnes As New Label
	Private lblOsn_Danok As New Label
	Private lblProcent As New Label
	Private lblOsn_ProcZadr As New Label
	Private lblVo_MesFondSati As New Label
	Private lblZa_Prosek_Bol As New Label
	Private lblZa_Prosek_Odmor As New Label
	Private lblZa_HranaPrevoz As New Label
	Private lblValuta As New Label
	Private lblSif_Staz As New Label
	Private lblSif_Nadomest As New Label
	Private lblKolonaVoKartica As New Label
	Private lblOpZaBol As New Label
	Private lblOpZaOdm As New Label

	Private lblDodVal As New Label

	Private lblVid_Sati As New Label
	Private lblVidSati As New Label

	Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
	''' <summary>
	''' lblImeNacPresZ is the same label that DodPoleOpis later places beside this field with width
	''' 20.
	''' </summary>
	Private WithEvents txtSifNacPresZ As New BridanoSifra("NacinPresmZ", 4, lblImeNacPresZ, GreskaProv)

	Private WithEvents txtOsnIzved As New StrTextBox(1, "IO", False, GreskaProv)
	Private WithEvents txtPrikPriVnes As New StrTextBox(1, "DN", False, GreskaProv)
	Private WithEvents txtOsnDanok As New StrTextBox(1, "ND", False, GreskaProv)
	Private WithEvents txtProcent As New NumTextBox
	Private WithEvents txtOsnProcZadr As New StrTextBox(1, "ND", False, GreskaProv)
	Private WithEvents txtVoMesFondSati As New StrTextBox(1, "ND", False, GreskaProv)
	Private WithEvents txtZaProsekBol As New StrTextBox(1, "132", False, GreskaProv)
	Private WithEvents txtZaProsekOdm As New StrTextBox(1, "132", False, GreskaProv)
	Private WithEvents txtZaHranaPrevoz As New StrTextBox(1, "ND", False, GreskaProv)
	Private WithEvents txtValuta As New StrTextBox(1, "12 ", False, GreskaProv)
	Private WithEvents txtSifStaz As New OpstTextBox
	Private WithEvents txtSifNadomest As New OpstTextBox
	Private WithEvents txtKolonaVoKartica As New NumTextBox

	''' <summary>
	''' Created in the constructor rather than here, because it needs MojZarab and the navigation
	''' buttons.
	''' </summary>
	Private WithEvents txtSifra As Kluc
	Private WithEvents txtVid_Sati As New StrTextBox(1, "PNE", False, GreskaProv)

	Private lblSif_GrupaZarab As New System.Windows.Forms.Label
	Private WithEvents txtSif_GrupaZarab As New StrTextBox(5, "", True, GreskaProv)

	Private grboxOsn As New System.Windows.Forms.GroupBox

	Private sPoraka As String = ""
	''' <summary>
	''' Holds the Zarab_Osn values between the record and lstZarabOsn; it is rebuilt on each load
	''' and each validation of the list.
	''' </summary>
	Private sZarOsn() As String
	Private WithEvents lstZarabOsn As New OpstChkListBox

	''' <summary>
	''' These two are filled and written back in every case, but NacrtajEkran places them on the
	''' screen only when TekParam.Drzava is "SR".
	''' </summary>
	Private WithEvents txtKol_Sati_Oz As New OpstTextBox
	Private WithEvents txtKol_Izn_Oz As New NumTextBox

	Sub New(ByVal LokObj As BazaZarab, ByVal AktMoznost As String)

		MyBase.New(LokObj, AktMoznost)

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
		MojZarab = LokObj
		' MojZarab is assigned on the previous line, so Kluc receives the live record rather than
		' Nothing.
		txtSifra = New Kluc("Zarab", 6, MojZarab, True, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)

	End Sub

	Protected Overrides Sub NacrtajEkran()
		Dim x As New System.Drawing.Font(LorriBex.fontTekNum, 10)
		' The error provider can only show its icons on controls inside the container it is given.
		GreskaProv.ContainerControl = Me
		OpstiPodatociForma("p-gr_orged", 600, LorriBex.fontTekNum, 9)
		SetirajParamForma(LorriBex.TipoviMaski.Gusta)

		' Every field up to ZavrsiGroup(624) is laid out inside grboxOsn; NovBezGroup then places
		' the checklist outside the group.
		NovGroup(grboxOsn)

		DodPole("m-sifzar", 6, lblSifra, txtSifra)
		DodPole("Ime", 30, lblIme, txtIme)
		DodPoleOpis("m-sifnacpr", 4, lblSif_NacPresZ, txtSifNacPresZ, lblImeNacPresZ, 20)

		DodPole("m-procent", 6, lblProcent, txtProcent)
		DodPoleDesno("m-kolonakart", 2, lblKolonaVoKartica, txtKolonaVoKartica)
		DodPole("m-osnizved", 2, lblOsn_Izved, txtOsnIzved)
		DodPoleDesno("m-prikprivnes", 2, lblPrik_PriVnes, txtPrikPriVnes)
		DodPole("m-osndanok", 2, lblOsn_Danok, txtOsnDanok)
		DodPoleDesno("m-osnproczadr", 2, lblOsn_ProcZadr, txtOsnProcZadr)
		DodPole("m-vofondsati", 2, lblVo_MesFondSati, txtVoMesFondSati)

		DodPole("m-zaprosekbol", 2, lblZa_Prosek_Bol, txtZaProsekBol, lblOpZaBol, "m-zaprosek")
		DodPole("m-zaprosekodm", 2, lblZa_Prosek_Odmor, txtZaProsekOdm, lblOpZaOdm, "m-zaprosek")

		DodPole("m-zahranaprevoz", 2, lblZa_HranaPrevoz, txtZaHranaPrevoz)
		DodPoleDesno("m-valuta", 2, lblValuta, txtValuta, lblDodVal, "m-izbval")
		DodPole("m-sifstaz", 4, lblSif_Staz, txtSifStaz)
		DodPoleDesno("m-sifnadom", 3, lblSif_Nadomest, txtSifNadomest)

		DodPoleOpis("m-vidsati", 2, lblVid_Sati, txtVid_Sati, lblVidSati, 25)

		' Only for this Drzava value do the Kol_Sati_Oz and Kol_Izn_Oz fields get a place on the
		' form.
		If TekParam.Drzava = "SR" Then
			DodPole("m-kolsati", 7, lblKol_Sati_Oz, txtKol_Sati_Oz)
			DodPoleDesno("m-kolizn", 9, lblKol_Izn_Oz, txtKol_Izn_Oz)
		End If

		DodPole("m-grzarab", 6, lblSif_GrupaZarab, txtSif_GrupaZarab)

		ZavrsiGroup(624)
		NovBezGroup()

		DodPoleMe("m-zarzaosn", 15, lblImeZarOsn, lstZarabOsn)

	End Sub

	Protected Overrides Sub DrugoLoad()
		Me.ActiveControl = txtSifra

		' Both sizes grow by 100 over the size DodPoleMe gives the list, so more entries are
		' visible.
		Me.lstZarabOsn.Width += 100
		Me.lstZarabOsn.Height += 100

		Me.lblVidSati.Text = modPrv.resTek.GetStrRob("m-vidsatipis")

		' The list must hold its entries before CekirajOdLista can mark any of them as checked.
		Me.lstZarabOsn.PopolniLista("Zarab")
		Me.lblOpZaBol.Width = 200
		Me.lblOpZaOdm.Width = 200
	End Sub

	Protected Overrides Sub OdPocetok()
		' The record is reset first; the controls are then refilled from it by a direct call
		' rather than through the event.
		MojZarab.Odnovo()
		' Refilled before MojZarab_DodeliOdObj, so the check marks apply to the current set of
		' entries.
		Me.lstZarabOsn.PopolniLista("Zarab")
		MojZarab_DodeliOdObj()
		' Focus returns to the key field only when that field can take it.
		If txtSifra.Visible = True And txtSifra.Enabled = True Then
			Me.ActiveControl = txtSifra
		End If

	End Sub

	''' <summary>
	''' Copies the record into the controls; Zarab_Osn must be an array, because UBound fails on
	''' Nothing.
	''' </summary>
	Private Sub MojZarab_DodeliOdObj() Handles MojZarab.DodeliOdObj
		Dim iGorna As Integer
		With MojZarab
			iGorna = UBound(.Zarab_Osn)
			' For example, a UBound of 2 sizes the buffer to 3 slots, and Array.Copy below then
			' copies iGorna + 1 = 3 elements.
			ReDim sZarOsn(iGorna)
			txtSifra.Text = .Sif_Zarab
			txtIme.Text = .Ime_Zarab
			txtSifNacPresZ.Text = .Sif_NacPresZ
			txtProcent.Text = .Procent.ToString
			txtOsnIzved.Text = .Osn_Izved
			txtPrikPriVnes.Text = .Prik_PriVnes
			txtOsnDanok.Text = .Osn_Danok
			txtOsnProcZadr.Text = .Osn_ProcZadr
			txtVoMesFondSati.Text = .Vo_MesFondSati
			txtZaProsekBol.Text = .Za_Prosek_Bol
			txtZaProsekOdm.Text = .Za_Prosek_Odmor
			txtZaHranaPrevoz.Text = .Za_HranaPrevoz

			txtValuta.Text = .Valuta
			txtSifStaz.Text = .Sif_Staz
			txtSifNadomest.Text = .Sif_Nadomest
			txtKolonaVoKartica.Text = .KolonaVoKartica.ToString
			txtVid_Sati.Text = .Vid_Sati

			txtKol_Sati_Oz.Text = .Kol_Sati_Oz
			txtKol_Izn_Oz.Text = .Kol_Izn_Oz

			txtSif_GrupaZarab.Text = .Sif_GrupaZarab

			' The copy gives the checklist its own array instead of the record's Zarab_Osn.
			Array.Copy(.Zarab_Osn, sZarOsn, iGorna + 1)
		End With

		Me.lstZarabOsn.CekirajOdLista(sZarOsn)

	End Sub

	Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
		MojZarab.Ime_Zarab = txtIme.Text
	End Sub

	Private Sub lstZarabOsn_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstZarabOsn.Validated
		ReDim sZarOsn(0)
		' Whatever is checked replaces the buffer, and the record is assigned that returned array.
		sZarOsn = Me.lstZarabOsn.DajListaCekirani()
		MojZarab.Zarab_Osn = sZarOsn
	End Sub

	''' <summary>
	''' Reads the Osn_Izved and Sif_NacPresZ boxes directly, but asks the record for
	''' DajNizaZarabOsn.
	''' </summary>
	Protected Overrides Function DrugoProveriAkc() As Boolean
		Dim x As String

		' With "O", the record must have no Zarab_Osn string and a code other than 0003, 0300 or
		' 0301. For example, "O" with 0003 fails with GresNacOsn.
		If txtOsnIzved.Text = "O" Then
			x = MojZarab.DajNizaZarabOsn
			If x <> "" Then
				Msg.Por("NeMozeZarOsn")
				Return False
			End If
			' The comparison is on the exact text, so a code must carry its leading zeros to
			' match.
			If txtSifNacPresZ.Text = "0003" OrElse _
				txtSifNacPresZ.Text = "0300" OrElse _
				txtSifNacPresZ.Text = "0301" Then

				Msg.Por("GresNacOsn")
				Return False
			End If
		Else
			If txtSifNacPresZ.Text <> "0003" AndAlso _
				txtSifNacPresZ.Text <> "0300" AndAlso _
				txtSifNacPresZ.Text <> "0301" Then

				Msg.Por("GresNacIzv")
				Return False
			End If
		End If

		Return True

	End Function


	Protected Overrides Function MozePreviewNavig() As Boolean
		If bGridAktiven = True Then Return False
		Return True
	End Function

	Protected Overrides Function DefMeniLevo() As String()
		Return New String() {"a-pregorged", "a-orged"}
	End Function

	''' <summary>
	''' From here on, each handler copies one control into its record property as soon as that
	''' control passes validation.
	''' </summary>
	Private Sub txtSifNacPresZ_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifNacPresZ.Validated
		MojZarab.Sif_NacPresZ = txtSifNacPresZ.Text
	End Sub

	''' <summary>
	''' Stored exactly as typed, which is the same text that DrugoProveriAkc compares against "O".
	''' </summary>
	Private Sub txtOsnIzved_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOsnIzved.Validated
		MojZarab.Osn_Izved = txtOsnIzved.Text
	End Sub

	Private Sub txtPrikPriVnes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrikPriVnes.Validated
		MojZarab.Prik_PriVnes = txtPrikPriVnes.Text
	End Sub

	Private Sub txtVid_Sati_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVid_Sati.Validated
		MojZarab.Vid_Sati = txtVid_Sati.Text
	End Sub

	Private Sub txtOsnDanok_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOsnDanok.Validated
		MojZarab.Osn_Danok = txtOsnDanok.Text
	End Sub

	Private Sub txtProcent_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProcent.Validated
		' Converted with Konv.TxtVoDec rather than CDec, like Kol_Izn_Oz below.
		MojZarab.Procent = Konv.TxtVoDec(txtProcent.Text)
	End Sub

	Private Sub txtOsnProcZadr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOsnProcZadr.Validated
		MojZarab.Osn_ProcZadr = txtOsnProcZadr.Text
	End Sub

	Private Sub txtVoMesFondSati_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVoMesFondSati.Validated
		MojZarab.Vo_MesFondSati = txtVoMesFondSati.Text
	End Sub

	Private Sub txtZaProsekBol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZaProsekBol.Validated
		MojZarab.Za_Prosek_Bol = txtZaProsekBol.Text
	End Sub

	Private Sub txtZaProsekOdm_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZaProsekOdm.Validated
		MojZarab.Za_Prosek_Odmor = txtZaProsekOdm.Text
	End Sub

	Private Sub txtZaHranaPrevoz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZaHranaPrevoz.Validated
		MojZarab.Za_HranaPrevoz = txtZaHranaPrevoz.Text
	End Sub

	Private Sub txtValuta_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValuta.Validated
		MojZarab.Valuta = txtValuta.Text
	End Sub

	Private Sub txtSifStaz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifStaz.Validated
		MojZarab.Sif_Staz = txtSifStaz.Text
	End Sub

	Private Sub txtSifNadomest_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifNadomest.Validated
		MojZarab.Sif_Nadomest = txtSifNadomest.Text
	End Sub

	''' <summary>
	''' Konv.TxtVoInt turns the box text into the integer column number that the record holds.
	''' </summary>
	Private Sub txtKolonaVoKartica_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKolonaVoKartica.Validated
		MojZarab.KolonaVoKartica = Konv.TxtVoInt(txtKolonaVoKartica.Text)
	End Sub

	Private Sub txtKol_Sati_Oz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKol_Sati_Oz.Validated
		' This value stays text, unlike Kol_Izn_Oz below, which is converted to a decimal.
		MojZarab.Kol_Sati_Oz = txtKol_Sati_Oz.Text
	End Sub

	Private Sub txtKol_Izn_Oz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKol_Izn_Oz.Validated
		MojZarab.Kol_Izn_Oz = Konv.TxtVoDec(txtKol_Izn_Oz.Text)
	End Sub

	Private Sub txtSif_GrupaZarab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_GrupaZarab.Validated
		' This is the only handler that trims the text before storing it, so padded group codes
		' are saved without their spaces.
		MojZarab.Sif_GrupaZarab = txtSif_GrupaZarab.Text.Trim
	End Sub

End Class
