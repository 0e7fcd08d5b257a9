' Collects filters for the employee training report and hands them to PregObukiVrab. The filters
' are firm, organisational unit, training type, worker, training code and a date range, plus an
' option to ignore dates and an option for workers without training. Before the report runs, the
' firm is recorded as current and a privilege check on the unit and firm can stop it. Checking the
' without-training option also moves the output choice to the screen, and unchecking it moves it
' to preview.
Imports wPlata5.modPrv
Imports wPlata5.modChartOf

Public Class PodgObukiVrab
    Inherits wPlata5.PodgOpst

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgObukiVrab"
    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(Me.pnlLev)
        NovBezGroup()
        NadoluTekMe(1)

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, Me.lstSifra_Firma, lblIme_Firma, 10)
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
        DodPoleMe("m-tipobuka", 20, lblSif_TipObuka, lstSif_TipObuka)

        DodPoleOpisMe("m-sifrabotnik", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)
        DodPoleOpisMe("m-sifobuka", 6, lblSif_Obuka, txtSif_Obuka, lblIme_Obuka, 10)
        DodPoleMe("m-datumoddo", 8, lblDatum_Od, txtDatum_Od)
        ' Places the To date beside the From date on the same labelled row, so both share one
        ' caption.
        DodPoleMeDesnoTxt(1, 8, lblDatum_Od, txtDatum_Do)
        DodPoleMe("prazen", 10, lblSiteDat, Me.chSiteDat)
        DodPoleMe("m-bezobuki", 15, lblBezObuki, Me.chBezObuki)
        ZavrsiNovBezGroup()

        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.lstSifra_Firma
        ' Preselects the default firm only when one is configured.
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

        lblTipObuka.Text = resTek.GetStrRob("m-tobuka")
        chSiteDat.Text = resTek.GetStrRob("p-check")

        IminjataPostavi()

        txtSifra_Rab.VoForma = Me
        ' The From date starts at the first day of the current month; the To date keeps its
        ' designer value.
        txtDatum_Od.Value = DatVre.PrvDatumMesec(Now)
    End Sub

    Private Sub IminjataPostavi()
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        UnvFunkcii.PostTekFirma(Me.lstSifra_Firma.SelektiranaSifra)
        ' If the privilege check for this unit and firm fails, the method returns before any
        ' report is requested.
        If Not ProveriPrivil(txtSifra_Oe.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub

        Dim od As String
        Dim do2 As String
        ' With the all-dates box checked, od and do2 are never assigned and reach the report as
        ' Nothing, which the report takes as no date limits.
        If Not chSiteDat.Checked Then
            od = Convert.ToString(txtDatum_Od.Value)
            do2 = Convert.ToString(txtDatum_Do.Value)
        End If
        ' Codes are trimmed so stray spaces typed around them are not passed on, and an empty
        ' field goes through as an empty string.
        IzvIzvestai.PregObukiVrab(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtSifra_Rab.Text.Trim, txtSif_Obuka.Text.Trim, od, do2, txtSifra_Oe.Text.Trim, lstSif_TipObuka.SelektiranaSifra.Trim, Me.chBezObuki.Checked)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim meni() As String
        Dim meni1() As String = {"", _
                                "a-vlizl", _
                                "a-prisutnost", _
                                "a-popravivlizl", _
                                "a-rabkalendar", _
                                "a-pregvlzil", _
                                "a-rekapsati", _
                                "a-edenkod", _
                                "h-F8p", _
                                "h-F11", _
                                "h-F12"}
        meni = meni1
        Return meni
    End Function

    Private Sub chBezObuki_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chBezObuki.CheckedChanged
        If Me.chBezObuki.Checked Then
            ' Ties the output target to this option: checked selects the screen, unchecked selects
            ' preview, which overrides any earlier choice by the user.
            Me.btnEkran.Checked = True
        Else
            Me.btnPreview.Checked = True
        End If
    End Sub
End Class
