' Builds a fixed parameter form with a firm list, three code fields, a year picker and two check
' boxes, then hands those values to IzvIzvestai. IzvrsiPrikaz posts the selected firm first. It
' then calls KartVrabEkr when btnEkran is checked and KartVrab otherwise, with identical
' arguments. Validating the firm list loads the firm record and copies its year-month value into
' txtGodMes.
#Region " Imports "

Imports wMaski.Opsti
Imports System.Windows.Forms

#End Region

Public Class PodgKartVrab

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


        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        DodPoleOpisMe("m-orged", 6, lblOrgEd, txtOrgEd, lblImeOrgEd, 30)

        ' The from/to texts are passed to the report as typed, so empty fields arrive as empty
        ' strings.
        DodPoleOpisMe("p-rab_od", 6, lblRabOd, txtRabOd, lblImeRabOd, 30)
        DodPoleOpisMe("p-rab_do", 6, lblRabDo, txtRabDo, lblImeRabDo, 30)

        DodPoleMe("p-god", 6, lblGod, txtGod)
        DodPoleMe("p-bruto", 15, lblBruto, chBruto)
        DodPoleMe("p-evidstaz", 15, lblEvidStaz, chEvidStaz)

		ZavrsiNovBezGroup()
        NovContainer(pnlDesen)

        DefContainer()

    End Sub

	Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma
        txtGod.Format = DateTimePickerFormat.Custom
        ' The picker shows only the year and starts at today's date; the report receives only
        ' Value.Year.
        txtGod.CustomFormat = "yyyy"
        txtGod.Value = Date.Now
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        txtRabOd.VoForma = Me
        txtRabDo.VoForma = Me
        ' Resets the flag on every load, so chEvidStaz starts as False.
        chEvidStaz.Checked = False

    End Sub

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' Both branches take the same eight arguments; only the target call differs.
        If btnEkran.Checked = True Then
            IzvIzvestai.KartVrabEkr(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabOd.Text, txtRabDo.Text, txtGod.Value.Year, chBruto.Checked, txtOrgEd.Text, chEvidStaz.Checked)
        Else
            IzvIzvestai.KartVrab(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtRabOd.Text, txtRabDo.Text, txtGod.Value.Year, chBruto.Checked, txtOrgEd.Text, chEvidStaz.Checked)
        End If

    End Sub

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated

        Dim GGreski As Greski
        Dim GFirma As New BazaFirmi
        ' Runs on every validation of the firm list; a failed load or an empty period leaves
        ' txtGodMes unchanged.
        If GFirma.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, GGreski) Then
            If GFirma.Tek_GodMes_Pres <> "" Then
                txtGodMes.Text = GFirma.Tek_GodMes_Pres
            End If
        End If

    End Sub
#End Region

End Class
