' Runs one of several employee income reports for a firm, a month range and an org unit.
' NacrtajEkran builds a report-choice radio group, an ordering group and a program checklist. The
' choice group holds extra options and Razdel/RKB fields only when the prikplspisok parameter is
' "D", and it leaves out the list option for Drzava "SR". DrugoLoad sets the defaults, positions
' groups after the layout and hides Razdel/RKB; btnObrf1_CheckedChanged shows those fields again.
' The first firm validation seeds both months once. IzvrsiPrikaz checks privilege and then
' dispatches on the checked report button.
Imports TextBoxMask
Imports wEdinstveniPodatoci.clsEdinstveniPodatoci
Imports wOpsto
Public Class PodgPrimanjaVraboten

    Private GreskaProv As New ErrorProvider

    ' Labeli
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    ' Sifra Lista
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi")

    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private WithEvents txtOe As New BridanoSifra("OrgEd", 6, lblIme_Oe)

    Private lblRab As New Label
    Private lblImeRab As New Label
    Private WithEvents txtRab As New BridanoSifra("Rabotnik", lblImeRab)

    Private lblDatOd As New Label
    Private WithEvents txtDatOd As New txtGodinaMesec(GreskaProv)
    Private lblDatDO As New Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    Private lblZadrski As New Label
    Private WithEvents chZadrski As New OpstCheckBox
    ''' <summary>
    ''' Stays True until the firm list is first validated, which limits the month seeding to that
    ''' one time.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    ''' <summary>
    ''' These buttons pick the report. btnPlatenSpisok and btnObrf1 are placed only when
    ''' prikplspisok is "D".
    ''' </summary>
    Private WithEvents btnPrimVrab As New OpstRadioButton
    Private WithEvents btnPrimVrabVk As New OpstRadioButton
    Private WithEvents btnSpisokVrab As New OpstRadioButton
    Private WithEvents btnPlatenSpisok As New OpstRadioButton
    Private WithEvents btnObrf1 As New OpstRadioButton
    Private grBoxPodred As New GroupBox
    Private grBoxKojIzv As New GroupBox
    Private grBoxProgram As New GroupBox
    'Radio butoni
    Private btnSifra As New OpstRadioButton
    Private btnIme As New OpstRadioButton
    Private lblSif_Progr As New Label
    Private WithEvents lstSif_Progr As New OpstChkListBox
    Private lblRazdel As New Label
    Private lblRKB As New Label
    Private WithEvents txtRazdel As New OpstTextBox
    Private WithEvents txtRKB As New OpstTextBox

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
        Return modPrv.ImeNaUserot & "PodgPrimVrab"
    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma()
        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe()
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmesod", 8, lblDatOd, txtDatOd)
        DodPoleMe("m-godmesdo", 8, lblDatDO, txtDatDo)
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtOe, lblIme_Oe, 10)
        ZavrsiNovBezGroup()
        NovGroupRadio(grBoxKojIzv, pnlLev, " ")
        DodPoleRadio("p-primvrab", btnPrimVrab)
        ' chZadrski sits to the right of btnPrimVrab. Its Left and Text are set later in
        ' DrugoLoad.
        DodPoleDesnoBezLbl(10, chZadrski, lblZadrski, 5)
        DodPoleRadio("p-primvrabvk", btnPrimVrabVk)

        ' For Drzava "SR" this option is never placed, so it cannot be chosen on screen.
        If TekParam.Drzava <> "SR" Then DodPoleRadio("p-spisokvrab", btnSpisokVrab)

        ' Any value other than "D" leaves out both extra reports and the Razdel/RKB fields.
        If TekParam.ZemiStr("prikplspisok") = "D" Then
            DodPoleRadio("p-plspisok", btnPlatenSpisok)
            DodPoleRadio("p-obrf1", btnObrf1)
            DodPole("a-razdel", 5, lblRazdel, txtRazdel)
            DodPole("a-rkb", 5, lblRKB, txtRKB)
        End If

        ZavrsiGroupRadio(390)
        NovGroupRadio(grBoxPodred, pnlLev, "p-podr")
        DodPoleRadio("m-sifra", btnSifra)
        DodPoleRadio("m-ime", btnIme)
        ZavrsiGroupRadio(250)

        NovContainer(pnlDesen)
        NovGroup(grBoxProgram, pnlDesen, "p-program")
        DodPole("", 5, lblSif_Progr, lstSif_Progr)
        ZavrsiGroup(390)
        NovBezGroup()
        NadoluTekMe(5)
        DodPoleOpisMe("p-rab", 6, lblRab, txtRab, lblImeRab, 10)
        ZavrsiNovBezGroup()

        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        ' btnPrimVrab is the default report and btnSifra the default ordering.
        btnPrimVrab.Checked = True
        ' For "SR" the base form's btnEkran output option is preselected.
        If TekParam.Drzava = "SR" Then btnEkran.Checked = True
        IminjataPostavi()
        btnSifra.Checked = True
        ' grBoxPodred is moved 5 pixels below the finished choice group. The group's height
        ' depends on how many options were added, for example four more items when prikplspisok is
        ' "D".
        grBoxPodred.Top = grBoxKojIzv.Bottom + 5
        chZadrski.Left = btnPrimVrab.Right
        chZadrski.Text = modPrv.resTek.GetStrRob("p-zadrski")

        ' The list is 150 high inside a group of 170, leaving 20 for the group's own frame.
        lstSif_Progr.Width = 205
        lstSif_Progr.Height = 150
        grBoxProgram.Height = 170
        lstSif_Progr.PopolniLista("Programi")
        ' Razdel/RKB start hidden even when they were added. Only checking btnObrf1 shows them.
        txtRazdel.Visible = False
        txtRKB.Visible = False
        lblRazdel.Visible = False
        lblRKB.Visible = False
        ' Both labels are narrowed by 5 pixels after layout.
        lblRazdel.Width -= 5
        lblRKB.Width -= 5
    End Sub
    Private Sub IminjataPostavi()
        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"
        lstSif_Progr.Name = "lstProgr"
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(3)
    End Function
    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra())
        If Not ProveriPrivil(txtOe.Text, lstSifra_Firma.SelektiranaSifra()) Then Exit Sub
        ' The order code is "S" by default and "I" when ordering by btnIme. Only PreglPrimaVrab
        ' receives it.
        Dim sedMenu As String = "S" : If btnIme.Checked Then sedMenu = "I"
        ' The branches are tested in this order and only the first checked one runs. If no button
        ' is checked, no report is produced.
        If btnSpisokVrab.Checked Then
            ' The list report takes only the start month, not txtDatDo.
            IzvIzvestai.PreglPrimaVrabSpisok(KadeIzv, lstSifra_Firma.SelektiranaSifra(),
                txtDatOd.Text, txtOe.Text)
        ElseIf btnPrimVrabVk.Checked Then
            ' Here the org unit comes before the end month, unlike in the other calls.
            IzvIzvestai.PreglPrimaVrabVk(KadeIzv, lstSifra_Firma.SelektiranaSifra(),
                txtDatOd.Text, txtOe.Text, txtDatDo.Text)
        ElseIf btnPrimVrab.Checked Then
            ' Only this report receives chZadrski, the order code, the checked programs from
            ' DajCekiraniSoNavodnici and the worker code from the right panel.
            IzvIzvestai.PreglPrimaVrab(KadeIzv, lstSifra_Firma.SelektiranaSifra(),
                txtDatOd.Text, txtDatDo.Text, txtOe.Text, chZadrski.Checked, sedMenu,
                lstSif_Progr.DajCekiraniSoNavodnici(), txtRab.Text)
        ElseIf btnPlatenSpisok.Checked Then
            IzvIzvestai.PreglPlSpisok(KadeIzv, lstSifra_Firma.SelektiranaSifra(),
                txtDatOd.Text, txtDatDo.Text, txtOe.Text)
        ElseIf btnObrf1.Checked Then
            ' Only this report passes Razdel and RKB, which are visible only while btnObrf1 is
            ' checked.
            IzvIzvestai.PreglObrf1(KadeIzv, lstSifra_Firma.SelektiranaSifra(),
                txtDatOd.Text, txtDatDo.Text, txtOe.Text, txtRazdel.Text, txtRKB.Text)
        End If
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Dim miLeviAkt() As String = {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return miLeviAkt
    End Function
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Greski As Greski
        If wPrvoVl Then
            Dim oFirmi As New BazaFirmi()
            ' Both months get the same value, so the default range covers a single month.
            If oFirmi.Podigni(lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki, Greski) Then
                If oFirmi.Tek_GodMes_Pres <> "" Then
                    txtDatOd.Text = oFirmi.Tek_GodMes_Pres
                    txtDatDo.Text = oFirmi.Tek_GodMes_Pres
                End If
            End If
            ' Cleared whether or not the firm loaded.
            wPrvoVl = False
        End If
    End Sub
    Private Sub btnObrf1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnObrf1.CheckedChanged
        If btnObrf1.Checked Then
            txtRazdel.Visible = True
            txtRKB.Visible = True
            lblRazdel.Visible = True
            lblRKB.Visible = True
            ' Choosing this report forces screen output. Unchecking it only hides the fields and
            ' leaves btnEkran as it is.
            btnEkran.Checked = True
        Else
            txtRazdel.Visible = False
            txtRKB.Visible = False
            lblRazdel.Visible = False
            lblRKB.Visible = False
        End If
    End Sub

End Class
