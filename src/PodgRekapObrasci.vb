''' <summary>
''' Builds a parameter screen on the PodgOpst base and, when displayed, passes its selections to
''' IzvIzvestai report methods. NacrtajEkran lays out a company combo, a year-month box, a checked
''' list and two radio buttons. DrugoLoad then preselects TekParam.DefFirma, fills the list from
''' "OrgEd", sizes it and moves the radio group below it. The first validation of the company combo
''' may copy the company's stored year-month into the date box, guarded by wPrvoVl. IzvrsiPrikaz
''' reads the checked list and the radio choice, then calls two report methods for the chosen
''' option.
''' </summary>
Public Class PodgRekapObrasci
    Inherits wPlata5.PodgOpst

    ''' <summary>
    ''' Declared ahead of txtDatum because field initializers run in declaration order, and
    ''' txtDatum's constructor receives this provider.
    ''' </summary>
    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblDat As New Label()
    Private WithEvents txtDatum As New txtGodinaMesec(GreskaProv)
    ''' <summary>
    ''' Stays True until the company combo first validates; after that the Validated handler no
    ''' longer overwrites the date.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    Private grboxKod As New GroupBox
    Private btnObrPPOPJ As New wPlata5.OpstRadioButton
    Private btnObrPPOD As New wPlata5.OpstRadioButton

    Private lblSifra_Oe As New Label
    Private lblIme_Oe As New Label
    Private WithEvents lstSifra_Oe As New OpstChkListBox
    Private grboxOe As New GroupBox

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()

    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean

        'ovaa e TOCKATA NA PROMENA.

        'Ovde podesuvame dali moze da se napusti Maskata (Dosieto) bez korektno zatvoranje ili ne

        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgRekapObrasci"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()

        'Tredinziski potprogram za greska proviter!
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(TipoviMaski.Gusta)

        'pnlLev
        NovContainer(pnlLev)

        NovBezGroup()
        NadoluTekMe(1)

        'Textbox za SifraFirma
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)

        DodPoleMe("m-godmes", 8, lblDat, txtDatum)

        ZavrsiNovBezGroup()


        'GroupBox OrgEd
        NovGroup(grboxOe, pnlLev, "m-sifoe")

        'Listbox sifrovnikOE
        DodPole("", 5, lblSifra_Oe, lstSifra_Oe)

        ZavrsiGroup(390)

        'Radio Kojprek
        NovGroupRadio(grboxKod, pnlLev, "p-kojobr")

        ' These are the only two buttons in the group, and IzvrsiPrikaz treats anything other than
        ' btnObrPPOD being checked as the PPOPJ choice.
        DodPoleRadio("p-ppopj", btnObrPPOPJ)
        DodPoleRadio("p-ppod", btnObrPPOD)


        'pnlDesen
        NovContainer(pnlDesen)

        DefContainer()

    End Sub

    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

        IminjataPostavi()

        ' Gives the radio group a defined starting state, so one report pair is chosen even if the
        ' user never clicks a button.
        btnObrPPOPJ.Checked = True

        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 100
        grboxOe.Height = 120

        lstSifra_Oe.PopolniLista("OrgEd")
        ' Must run after grboxOe.Height is set, since Bottom is Top plus Height; e.g. with
        ' grboxOe.Top at 60, Bottom is 180 and the radio group moves to 220.
        grboxKod.Top = grboxOe.Bottom + 40

    End Sub

    Private Sub IminjataPostavi()

        ' The same two names are assigned on the other two screens in this set, so each of them
        ' gives these controls the names 'tRabot' and 'dDatDo'.
        lstSifra_Firma.Name = "tRabot"
        txtDatum.Name = "dDatDo"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()

        Me.ActiveControl = lstSifra_Firma

    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        Dim tOeCekRez As String
        Dim tOeIme As String
        Dim pomInt As Integer


        ' This string goes unchanged to both report calls as the selection argument; tOeIme is a
        ' separate argument built below.
        tOeCekRez = lstSifra_Oe.DajCekiraniPoNovo()
        tOeIme = ""
        pomInt = 0

        pomInt = lstSifra_Oe.KolkuImaCekirani()
        ' With fewer than three entries checked, DajImeCekirani is used; e.g. two checked entries
        ' take this branch, while three or more fall through to DajCekirani.
        If pomInt < 3 Then
            tOeIme = lstSifra_Oe.DajImeCekirani()
        Else
            tOeIme = lstSifra_Oe.DajCekirani
        End If

        ' In both branches the recap call runs before the spec call, and each gets the same
        ' company code, year-month text and checked-list strings.
        If btnObrPPOD.Checked = True Then

            IzvIzvestai.RekapObrazecPPOD(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatum.Text, tOeCekRez, tOeIme)
            IzvIzvestai.SpecPPOD(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatum.Text, tOeCekRez, tOeIme)

        Else

            IzvIzvestai.RekapObrazecPPOPJ(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatum.Text, tOeCekRez, tOeIme)
            IzvIzvestai.SpecPPOPJ(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatum.Text, tOeCekRez, tOeIme)

        End If

    End Sub

    Protected Overrides Function DefMeniLevo() As String()

        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", _
                            "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function

    ''' <summary>
    ''' The lookup runs only on the first validation: Podigni loads the selected company with
    ''' PodigniOpcii.Postoecki and, when it succeeds with a non-empty Tek_GodMes_Pres, that value
    ''' replaces the date text.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        If wPrvoVl = True Then
            Dim FirmiBaza As New BazaFirmi
            Dim Greska As Greski
            With FirmiBaza
                If .Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then
                    If FirmiBaza.Tek_GodMes_Pres <> "" Then txtDatum.Text = FirmiBaza.Tek_GodMes_Pres
                End If
            End With
        End If
        ' Cleared even when the lookup fails or returns no year-month, so a later company change
        ' keeps whatever date the user has entered.
        wPrvoVl = False
    End Sub

End Class
