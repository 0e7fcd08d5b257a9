' Collects the parameters for the report of changed workers: organisational unit, a date range or
' all dates, and a from/to worker code range. DrugoLoad sets the From date to the first day of the
' current month and focuses the unit field. IzvrsiPrikaz passes the dates as text, or leaves them
' unset when all dates are ticked, and trims the unit and worker codes before calling
' IzvIzvestai.IzmenetiRabotnici.
Option Strict Off
Option Explicit On
Public Class PodgIzmenaRabotnik
	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost, False)
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	Protected Overrides Function ImeInterno() As String
		ImeInterno = ImeNaUserot & "ProdSporedba"
	End Function
	Protected Overrides Function ImeIzvestaj() As String
		ImeIzvestaj = ""
	End Function
	Protected Overrides Sub NacrtajEkran()
		GreskaProv.ContainerControl = Me
		Call OpstiPodatociForma("", 550, fontTekNum, 9, 880)
		Call SetirajParamForma(TipoviMaski.Gusta)
		Call NovContainer(pnlLev)
		Call DodPoleOpisMe("p-orged", 6, lblOrgEd, txtOrgEd, lblImeOrgEd, 10)
        Call DodPoleMe("m-datumoddo", 8, lblOd, txtOd)
        ' Places the To date on the same row, to the right of the From date.
        Call DodPoleMeDesnoTxt(1, 8, lblDo, txtDo)
		Call DodPoleMe("prazen", 10, lblSiteDat, chSiteDat)
		Call DodPoleOpisMe("p-rab_od", 6, lblSif_RabotOd, txtSif_RabotOd, lblImeRabOd, 10)
		Call DodPoleOpisMe("p-rab_do", 6, lblSif_RabotDo, txtSif_RabotDo, lblImeRabDo, 10)
		Call ZavrsiNovBezGroup()
		Call NovContainer(pnlDesen)
		Call DefContainer()
	End Sub
	Protected Overloads Overrides Sub DrugoLoad()
		Me.ActiveControl = txtOrgEd
		' Only the From date is preset; the To date keeps whatever value its control starts with.
		txtOd.Value = PrvDatumMesec(Now)
		Call IminjataPostavi()
		' The all-dates checkbox label is read from the resource key "p-check", since the field
		' itself was added with the key "prazen".
		chSiteDat.Text = resTek.GetStrRob("p-check")
		btnEkran.Checked = True
	End Sub
	Private Sub IminjataPostavi()
		txtOrgEd.Name = "tOrgEd"
	End Sub
	
	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = txtOrgEd
	End Sub
	Protected Overrides Function TocnaVisina() As Integer
		TocnaVisina = ZgolemenaVisina(2.9)
	End Function
	Protected Overrides Sub IzvrsiPrikaz()
		Dim tDatOd, tDatDo As String
		' With all dates ticked, both dates stay Nothing, so the dates do not limit the report.
		If Not chSiteDat.Checked Then
			tDatOd = txtOd.Value.ToString
			tDatDo = txtDo.Value.ToString
		End If
		' The worker bounds and the unit code are trimmed, so values made only of spaces reach the
		' report as empty strings.
		Call IzvIzvestai.IzmenetiRabotnici(KadeIzv, tDatOd, tDatDo, txtOrgEd.Text.Trim, txtSif_RabotOd.Text.Trim, txtSif_RabotDo.Text.Trim)
	End Sub
End Class
