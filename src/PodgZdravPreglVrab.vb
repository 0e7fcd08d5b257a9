''' <summary>
''' A parameter form for a health-examination report. NacrtajEkran stacks the filter fields in the
''' left panel. DrugoLoad then fills the two description labels and repositions the rows below them.
''' IzvrsiPrikaz passes the entered values to one of two IzvIzvestai report calls, and the chSlPregl
''' checkbox decides which one. The chBezPregled checkbox switches the output button between
''' btnEkran and btnPreview.
''' </summary>
Public Class PodgZdravPreglVrab '' Podgotovka za izveduvanje na izvestaj Skrining za kardiovaskularni zaboluvanja
	Inherits PodgOpst

	Public Sub New(ByVal AktMoznost As String)
		MyBase.New("", AktMoznost)
		InitializeComponent()
	End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function
    Protected Overrides Function ImeInterno() As String
        ' Built from the current user's name plus a fixed suffix, so the value differs from user
        ' to user.
        Return ImeNaUserot & "PodgZdravPregl"
    End Function


	Protected Overrides Function ImeIzvestaj() As String
        Return ""
	End Function
	''' <summary>
	''' Fields are placed in call order, each below the previous one, so reordering these calls
	''' reorders the form. The two rows with 0 as the second argument hold only the description
	''' labels that DrugoLoad fills in.
	''' </summary>
	Protected Overrides Sub NacrtajEkran()
		GreskaProv.ContainerControl = Me
		OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
		NovContainer(pnlLev)
		NovBezGroup()
		NadoluTekMe(1)
		DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
		DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
		DodPoleOpisMe("m-sifrabotnik", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)
        DodPoleMe("m-datumod", 8, lblDatum, txtDatum)
        DodPoleMe("m-datumdo", 8, lblDatum1, txtDatum1)
		DodPoleOpisMe("m-sifrakup", 6, lblSifra_Kup, txtSifra_Kup, lblImeKup, 10)
        DodPoleMe("m-tippregl", 2, lblTip_Pregl, txtTip_Pregl)
        DodPoleMe("m-tippreglop", 0, lblOpisTip, lblA)
        DodPoleMe("m-rezultattip", 2, lblRezultat_Tip, txtRezTip)
        DodPoleMe("m-reztipop", 0, lblOpisRezTip, lblAA)
        DodPoleMe("m-dajslpregl", 3, lblSlPregl, chSlPregl)
        NadoluTekMe(1.2)
        DodPoleMe("m-bezpregled", 15, lblBezPregled, chBezPregled)
        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)
		DefContainer()
	End Sub
	Protected Overrides Sub DrugoLoad()
		Me.ActiveControl = lstSifra_Firma
		' A default company from the current parameters is preselected only when one is set.
		If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        lblOpisTip.Text = resTek.GetStrRob("m-tippreglop")
        lblOpisRezTip.Text = resTek.GetStrRob("m-reztipop")
        lblOpisTip.Width = 300
        lblOpisRezTip.Width = 300
        ' The rows are restacked by hand. The result-type row moves directly under the exam-type
        ' description, its own description goes under that row, and the chSlPregl row sits 25
        ' pixels below lblAA.
        lblRezultat_Tip.Top = lblOpisTip.Bottom
        txtRezTip.Top = lblOpisTip.Bottom
        lblOpisRezTip.Top = lblRezultat_Tip.Bottom
        IminjataPostavi()
        lblSlPregl.Top = lblAA.Bottom + 25
        chSlPregl.Top = lblAA.Bottom + 25
        lblSlPregl.BringToFront()
        txtSifra_Rab.VoForma = Me

    End Sub
    Private Sub IminjataPostavi()
    End Sub
	Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
	End Function
	Protected Overrides Sub NaknPoPotv()
		Me.ActiveControl = lstSifra_Firma
	End Sub
	Protected Overrides Sub IzvrsiPrikaz()
		PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' No report runs if the privilege check on txtSifra_Oe and the selected company fails.
        If Not ProveriPrivil(txtSifra_Oe.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub
        ' This branch passes neither the customer code, the result type nor the chBezPregled flag,
        ' so those fields have no effect while chSlPregl is checked.
        If chSlPregl.Checked = True Then
            IzvIzvestai.PregZdravpreglIdni(KadeIzv, lstSifra_Firma.SelektiranaSifra, _
            txtSifra_Rab.Text, txtDatum.Text, txtDatum1.Text, _
            txtSifra_Oe.Text, txtTip_Pregl.Text)
        Else
            IzvIzvestai.PregZdravpregl(KadeIzv, lstSifra_Firma.SelektiranaSifra, _
            txtSifra_Rab.Text, txtDatum.Text, txtSifra_Kup.Text, _
            txtTip_Pregl.Text, txtRezTip.Text, txtDatum1.Text, _
            txtSifra_Oe.Text, _
            chBezPregled.Checked)

        End If
    End Sub

    Private Sub chSlPregl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chSlPregl.Validated


    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", _
                            "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", _
                            "a-pregvlzil", "a-rekapsati", "a-edenkod", _
                            "h-F8p", "h-F11", "h-F12"}
    End Function

    Private Sub chBezPregled_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chBezPregled.CheckedChanged
        ' Checking the box selects btnEkran output, and clearing it falls back to btnPreview.
        If chBezPregled.Checked = True Then
            btnEkran.Checked = True
        Else
            btnPreview.Checked = True
        End If
    End Sub
End Class
