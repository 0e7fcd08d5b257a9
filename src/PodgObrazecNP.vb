' Collects the parameters for one of four NP form reports and runs the chosen one. NacrtajEkran
' lays out firm, worker and year-month fields, a four-way radio group and an earnings list, and
' DrugoLoad then presets them. IzvrsiPrikaz sends the same firm, worker, year-month and checked
' earnings to one ObrazecNP report, picked by the radio button. The first validation of the firm
' list fills the year-month field from the firm's record, and later validations leave it alone.
Imports wPlata5.modPrv
Imports wPlata5.modChartOf
Imports wPlata5.modFunkcii

Public Class PodgObrazecNP
    Inherits wPlata5.PodgOpst

    ''' <summary>
    ''' Stays True until the firm list is first validated, so only that first firm choice can
    ''' overwrite the year-month text.
    ''' </summary>
    Private wPrvoVl As Boolean = True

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
        Return modPrv.ImeNaUserot & "ObrazecNP"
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

        DodPoleOpisMe("m-siffirma", 20, lblSif_Firma, Me.lstSifra_Firma, lblIme_Firma, 10)
        DodPoleOpisMe("m-sifrab", 6, lblSif_Rabot, Me.txtRabot, lblIme_Rabot, 30)
        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        ZavrsiNovBezGroup()

        ' The four buttons share one group box, so checking one clears the others and at most one
        ' report variant is selected.
        NovGroupRadio(grBoxKojNp, pnlLev, "prazen")
        DodPoleRadio("m-np1", btnNp1)
        DodPoleRadio("m-np1_1", btnNp1_1)
        DodPoleRadio("m-np2", btnNp2)
        DodPoleRadio("m-np3", btnNp3)
        ZavrsiGroupRadio(192)

        'Prvo Zarabotuvacki Prikaz
        NovGroup(Me.grboxZarab, Me.pnlLev, "Zarabotki")
        DodPole("", 5, lblSif_Zarab, lstSif_Zarab)
        ZavrsiGroup(240 + 150)

        NovContainer(Me.pnlDesen)
        DefContainer()

    End Sub
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.lstSifra_Firma
        ' A firm is preselected only when a default firm code is set; otherwise the list keeps
        ' whatever it shows.
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

        ' The earnings list and its group box get fixed sizes here, with the group 20 taller than
        ' the list.
        lstSif_Zarab.Width = 205
        lstSif_Zarab.Height = 100
        grboxZarab.Height = 120

        ' Loads the earnings codes; whichever of them the user checks is what every report variant
        ' receives.
        lstSif_Zarab.PopolniLista("Zarab")

        IminjataPostavi()
        ' Starts with the first variant selected so that IzvrsiPrikaz has a branch to take from
        ' the first run.
        btnNp1.Checked = True

        txtRabot.VoForma = Me
    End Sub

    Private Sub IminjataPostavi()
#If STANDARDEN = 0 Then
        lstSifra_Firma.Name = "tRabot"
        txtGodMes.Name = "dGodMes"

        btnNp1.Name = "btnNP1"
        btnNp1_1.Name = "btnNP11"
        btnNp2.Name = "btnNP2"
        btnNp3.Name = "btnNP3"

        lstSif_Zarab.Name = "lstZarab"
#End If
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        ' The selected firm is recorded as current before the report runs, whichever variant is
        ' chosen.
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' Only the report called differs between branches; if no button were checked, no report
        ' would run.
        If btnNp1.Checked Then
            IzvIzvestai.ObrazecNP1(KadeIzv, Me.txtRabot.Text, txtGodMes.Text, lstSifra_Firma.SelektiranaSifra, lstSif_Zarab.DajCekiraniPoNovo)
        ElseIf btnNp1_1.Checked Then
            IzvIzvestai.ObrazecNP1_1(KadeIzv, Me.txtRabot.Text, txtGodMes.Text, lstSifra_Firma.SelektiranaSifra, lstSif_Zarab.DajCekiraniPoNovo)
        ElseIf btnNp2.Checked Then
            IzvIzvestai.ObrazecNP2(KadeIzv, Me.txtRabot.Text, txtGodMes.Text, lstSifra_Firma.SelektiranaSifra, lstSif_Zarab.DajCekiraniPoNovo)
        ElseIf btnNp3.Checked Then
            IzvIzvestai.ObrazecNP3(KadeIzv, Me.txtRabot.Text, txtGodMes.Text, lstSifra_Firma.SelektiranaSifra, lstSif_Zarab.DajCekiraniPoNovo)
        End If
    End Sub

    ''' <summary>
    ''' Builds a new array on every call, so a caller that changes the result does not affect later
    ''' calls.
    ''' </summary>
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

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim bFir As BazaFirmi
        Dim gr As Greski
        If wPrvoVl Then
            bFir = New BazaFirmi
            ' The year-month is copied only when the firm loads as an existing record and its
            ' stored value is not empty; otherwise the field keeps its text.
            If bFir.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, gr) Then
                If bFir.Tek_GodMes_Pres <> "" Then
                    txtGodMes.Text = bFir.Tek_GodMes_Pres
                End If
            End If
            ' Cleared even when loading failed, so a failed first lookup is never retried on later
            ' validations.
            wPrvoVl = False
        End If

    End Sub

End Class
