''' <summary>
''' Sets up a parameter screen with an employee code, a date range and five checkboxes, and passes
''' them to IzvIzvestai.PregDosieVrab when the report is shown. DrugoLoad focuses the code field,
''' replaces the ignore-date checkbox's text and checks chPodrDatum by default. NaknPoPotv returns
''' focus to the code field after confirmation.
''' </summary>
Public Class PodgDosieVraboten

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        DaliMozePrekin = True
    End Function

    Protected Overrides Function ImeInterno() As String
        ImeInterno = ImeNaUserot & "PodgDosieVrab"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        ImeIzvestaj = ""

    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me 'Inaku nema da dava (!) greska se fali

        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovBezGroup()

        NadoluTekMe(1)
        DodPoleOpisMe("m-sifrabotnik", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)
        DodPoleMe("m-datumoddo", 8, lblDatum_Od, txtDatum_Od)
        DodPoleMeDesnoTxt(1, 8, lblDatum_Do, txtDatum_Do)

        ' The field is laid out with the "prazen" key, and DrugoLoad later replaces its text with
        ' the m-igndat resource string.
        DodPoleMe("prazen", 17, lblIgnDat, chIgnDat)

        DodPoleMe("rabvreme", 15, lblRabVreme, chRabVreme)
        DodPoleMe("m-bezeval", 15, lblBezEval, chBezEval)
        DodPoleMe("m-podrdatum", 15, lblPodrDatum, chPodrDatum)

        NadoluTekMe(1.2)
        DodPoleMe("m-bezstaz", 15, lblBezStaz, chBezStaz)
        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)

        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra_Rab
        IminjataPostavi()
        txtSifra_Rab.VoForma = Me

        chIgnDat.Text = resTek.GetStrRob("m-igndat") 'Za da zeme tekovno
        ' Only chPodrDatum is checked here; the other checkboxes keep their designer state.
        chPodrDatum.Checked = True
    End Sub

    Private Sub IminjataPostavi()

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = txtSifra_Rab
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        ' Both date texts go through CDate, so a field that is empty or not a date raises an
        ' InvalidCastException at this point. The checkbox arguments follow the report's parameter
        ' order rather than the screen order, with chIgnDat passed third.
        IzvIzvestai.PregDosieVrab(KadeIzv, txtSifra_Rab.Text, CDate(txtDatum_Od.Text), CDate(txtDatum_Do.Text), chRabVreme.Checked, chBezEval.Checked, chIgnDat.Checked, chPodrDatum.Checked, chBezStaz.Checked)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        DefMeniLevo = New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
