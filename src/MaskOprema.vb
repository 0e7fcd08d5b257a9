''' <summary>
''' Lets the user edit one BazaOprema object through a form built from the inherited MaskOpst layout
''' helpers. The constructor stores the object, sets its ImeBridanoSifra flag and builds the
''' txtSifra key box, which is wired to the base form's navigation buttons. The object's DodeliOdObj
''' event copies its properties into the text boxes. Each box's Validated handler writes its text
''' back to the object. OdPocetok resets the object with Odnovo and then refreshes the boxes.
''' </summary>
Public Class MaskOprema
	Inherits MaskOpst

	''' <summary>
	''' Declared WithEvents so that the object's DodeliOdObj event reaches the handler that refills
	''' the boxes.
	''' </summary>
	Private WithEvents MojOprema As BazaOprema
	Private GreskaProv As New ErrorProvider

	Private lblSifra As New Label
	Private lblIme As New Label
	Private lblTekCena As New Label
	Private lblRokTraenjeMes As New Label
	Private lblOpis As New Label

	Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
	Private WithEvents txtTekCena As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)
	Private WithEvents txtRokTraenjeMes As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)
	Private WithEvents txtOpis As New OpstTextBoxMulti
	Private grboxOsn As New GroupBox
	''' <summary>
	''' Left unassigned here because its constructor takes MojOprema, which is set only inside New.
	''' </summary>
	Private WithEvents txtSifra As Kluc

	Public Sub New(ByVal LokObj As BazaOprema, ByVal AktMoznost As String)
		MyBase.New(LokObj, AktMoznost)
		InitializeComponent()

		MojOprema = LokObj
		MojOprema.ImeBridanoSifra = True

		' Must run after MojOprema is assigned. It receives the base form's four navigation
		' buttons.
		txtSifra = New Kluc("Oprema", 10, MojOprema, True, Me.cmdNazad, Me.cmdNapred, Me.cmdPrv, Me.cmdPosleden)

	End Sub

	Protected Overrides Sub NacrtajEkran()
		GreskaProv.ContainerControl = Me
		Me.OpstiPodatociForma("meni-podgr", 500, fontTekNum, 9)
		Me.SetirajParamForma(TipoviMaski.Sredna)

		NovGroup(grboxOsn)
		DodPole("m-sifraoprema", 10, lblSifra, txtSifra)
		DodPole("m-ime", 30, lblIme, txtIme)
		DodPole("m-tekcena", 5, lblTekCena, txtTekCena)
		DodPole("m-rok", 5, lblRokTraenjeMes, txtRokTraenjeMes)
		DodPole("m-opis", 30, lblOpis, txtOpis)
		ZavrsiGroup(624)

	End Sub

	Protected Overrides Sub DrugoLoad() 'VAZNOTO : Ne nasleduva od okolu, od pr. klasa
		Me.ActiveControl = txtSifra
		' Grows the group by the same 60 given to txtOpis below, so the taller multi-line box
		' still fits.
		grboxOsn.Height += 60
		txtOpis.Height = 60
		txtOpis.TabStop = True
	End Sub

	Protected Overrides Function TocnaVisina() As Integer
		Return 550
	End Function

	Protected Overrides Sub OdPocetok()
		MojOprema.Odnovo()
		' Calls the handler directly so the boxes show the values left by Odnovo.
		MojOprema_DodeliOdObj()
		Me.ActiveControl = txtSifra
	End Sub

	Private Sub MojOprema_DodeliOdObj() Handles MojOprema.DodeliOdObj
		With MojOprema
			txtSifra.Text = .Sif_Oprema
			txtIme.Text = .Ime
			txtTekCena.Text = .TekCena.ToString()
			txtRokTraenjeMes.Text = .RokTraenjeMes.ToString()
			txtOpis.Text = .Opis
		End With
	End Sub

	Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
		MojOprema.Ime = txtIme.Text
	End Sub

	Private Sub txtTekCena_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTekCena.Validated
		' Changes reach the object only when validation passes and focus leaves the box, converted
		' with Konv.
		MojOprema.TekCena = Konv.TxtVoDec(txtTekCena.Text)
	End Sub

	Private Sub txtRokTraenjeMes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRokTraenjeMes.Validated
		MojOprema.RokTraenjeMes = Konv.TxtVoInt(txtRokTraenjeMes.Text)
	End Sub

	Private Sub txtOpis_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.Validated
		MojOprema.Opis = txtOpis.Text
	End Sub

	Protected Overrides Function DefMeniLevo() As String()
		Return New String() {""}
	End Function
End Class
