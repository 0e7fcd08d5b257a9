' Builds a report-parameter form on top of PodgOpst and runs one of five IzvIzvestai reports.
' NacrtajEkran lays out a company picker, a year-month field, a checked list of units in one group
' box and five report radio buttons in another. DrugoLoad then sizes and positions those groups,
' picks the default company, preselects rTabela45 and fills the unit list. IzvrsiPrikaz builds the
' unit arguments from the checked list and sends them to the report chosen by the radio buttons.
' The first time the company picker validates, the date field is filled from that company's stored
' year-month.
Imports System.Windows.Forms
Public Class PodgStatIzv
    Inherits PodgOpst


    ''' <summary>
    ''' txtDatDo reports its input errors through this provider, and NacrtajEkran attaches it to the
    ''' form.
    ''' </summary>
    Private GreskaProv As New ErrorProvider

    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private WithEvents lstSifra_Oe As New OpstChkListBox
    Private grboxOe As New GroupBox

    Private grboxRadio As New GroupBox

    'dDatDo
    Private lblDat As New Label
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)

    Private lblVisinaPrim As New Label
    Private WithEvents rVisinaPrim As New OpstRadioButton
    ''' <summary>
    ''' Stays True only until the company picker first validates, so the date prefill runs once and
    ''' later company changes do not overwrite a date already entered.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    Private lblObrazovanie As New Label
    Private WithEvents rObrazovanie As New OpstRadioButton

    Private lblVozrast As New Label
    Private WithEvents rVozrast As New OpstRadioButton

    Private lblTabela45 As New Label
    Private WithEvents rTabela45 As New OpstRadioButton

    Private lblPrijavaOdjava As New Label
    Private WithEvents rPrijavaOdjava As New OpstRadioButton

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function
    Protected Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgStatIzv"

    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""

    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", Me.Height, LorriBex.fontTekNum, 9, 550)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovContainer(Me.pnlLev)
        NovBezGroup()
        NadoluTekMe()
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmes", 8, lblDat, Me.txtDatDo)
        ZavrsiNovBezGroup()
        ' grboxOe is only roughly sized here. DrugoLoad later sets its height and moves grboxRadio
        ' to sit below it.
        NovGroup(grboxOe, Me.pnlLev, "m-sifoe")
        DodPole("", 5, lblSifra_Oe, lstSifra_Oe)
        ZavrsiGroup(390)
        NovGroupRadio(grboxRadio, Me.pnlLev, "")
        DodPoleRadio("vozrast", Me.rVozrast)
        DodPoleRadio("m-reddogovor", Me.rObrazovanie)
        DodPoleRadio("p-tabela45", Me.rTabela45)
        DodPoleRadio("p-visinaprim", Me.rVisinaPrim)
        DodPoleRadio("m-prijavaodjava", Me.rPrijavaOdjava)
        ZavrsiGroupRadio(390)
        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub

    ''' <summary>
    ''' Runs from DrugoLoad, after the layout has created and placed the controls.
    ''' </summary>
    Private Sub IminjataPostavi()
        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            Me.lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()

        ' The unit list and its group get a fixed size before grboxRadio is positioned from
        ' grboxOe.Bottom.
        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 100
        grboxOe.Height = 120
        ' Leaves a 10-pixel gap. It must come after grboxOe.Height is set to 120, or the radio
        ' group would be placed from the old height.
        grboxRadio.Top = grboxOe.Bottom + 10
        ' Makes PreglStatIzv the report that runs unless another radio button is chosen.
        rTabela45.Checked = True
        rObrazovanie.Width = 300
        rTabela45.Width = 300
        lstSifra_Oe.PopolniLista("OrgEd")
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function 'TocnaVisina
    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub
    ''' <summary>
    ''' Posts the selected company through UnvFunkcii.PostTekFirma. It then passes the company code,
    ''' the year-month text, Polr and the trimmed unit string to exactly one report method.
    ''' </summary>
    Protected Overrides Sub IzvrsiPrikaz()
        Dim Polr As String
        Dim StrLstOE As String
        Dim BrOE As Integer

        UnvFunkcii.PostTekFirma(Me.lstSifra_Firma.SelektiranaSifra())

        Polr = lstSifra_Oe.DajCekiraniPoNovo()
        StrLstOE = ""
        BrOE = 0

        BrOE = lstSifra_Oe.KolkuImaCekirani()

        ' With fewer than five units checked, the report gets DajImeCekirani; with five or more it
        ' gets DajCekirani. For example, 3 checked units use the first call and 5 use the second.
        If BrOE < 5 Then
            StrLstOE = lstSifra_Oe.DajImeCekirani()
        Else
            'ova e ako ne selektiral eden po eden tuku site
            StrLstOE = lstSifra_Oe.DajCekirani()
        End If

        ' The radio buttons are tested in a fixed order, and the first checked one decides the
        ' report. PreglStatIzv and PromenaStaz receive a trimmed company code, while the other
        ' three receive it untrimmed.
        If Me.rVisinaPrim.Checked = True Then
            IzvIzvestai.VisinaPrim(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra(), Me.txtDatDo.Text, Polr, StrLstOE.Trim)
        ElseIf Me.rVozrast.Checked = True Then
            IzvIzvestai.Vozrast(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra(), Me.txtDatDo.Text, Polr, StrLstOE.Trim)
        ElseIf Me.rObrazovanie.Checked = True Then
            IzvIzvestai.Obrazovanie(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra(), Me.txtDatDo.Text, Polr, StrLstOE.Trim)
        ElseIf Me.rTabela45.Checked = True Then
            IzvIzvestai.PreglStatIzv(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra().Trim, Me.txtDatDo.Text, Polr, StrLstOE.Trim)
        ElseIf Me.rPrijavaOdjava.Checked = True Then
            IzvIzvestai.PromenaStaz(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra().Trim, Me.txtDatDo.Text, Polr, StrLstOE.Trim)
        Else
            ' Reached only when no radio button is checked; it shows the OdberiIzv message and
            ' produces no report.
            Msg.Por("OdberiIzv")

        End If
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", _
                "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

    ''' <summary>
    ''' Loads the selected company as an existing record. If the load succeeds and the company has a
    ''' stored year-month, that value replaces the date field.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        If wPrvoVl = True Then
            Dim bf As New BazaFirmi
            If bf.Podigni(lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki) Then
                If bf.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = bf.Tek_GodMes_Pres
                End If
            End If
            ' Cleared even when Podigni fails or the stored value is empty, so the prefill is
            ' attempted only on the first validation.
            wPrvoVl = False
        End If
    End Sub

End Class
