''' <summary>
''' Builds a small parameter screen on the PodgOpst base with a company combo and a year-month box,
''' then hands both values to IzvIzvestai.RekapPersDanok when displayed. DrugoLoad preselects
''' TekParam.DefFirma and renames the two controls. The first validation of the combo may fill the
''' year-month from the company record, guarded by wPrvoVl.
''' </summary>
Public Class PodgRekapPersDan
    Inherits wPlata5.PodgOpst

    ''' <summary>
    ''' Created before txtDatDo, whose constructor takes it, because field initializers run in
    ''' declaration order.
    ''' </summary>
    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblDat As New Label()
    Private WithEvents txtDatDo As New txtGodinaMesec(GreskaProv)
    ''' <summary>
    ''' Stays True only until the first Validated event of the company combo.
    ''' </summary>
    Private wPrvoVl As Boolean = True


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
        ' The returned key ends in 'PodgRekapPersDanok', which does not match the class name.
        Return ImeNaUserot & "PodgRekapPersDanok"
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

        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)

        ZavrsiNovBezGroup()

        'pnlDesen
        NovContainer(pnlDesen)

        DefContainer()

    End Sub

    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

        IminjataPostavi()

    End Sub

    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()

        Me.ActiveControl = lstSifra_Firma

    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        ' PostTekFirma receives the selected code before the report runs, the same order the other
        ' two screens use.
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' The year-month text is passed as entered; this screen does no parsing of it.
        IzvIzvestai.RekapPersDanok(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtDatDo.Text)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()

        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", _
                            "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        ' Only the first validation triggers the company lookup; a successful Podigni with a
        ' non-empty Tek_GodMes_Pres overwrites txtDatDo.
        If wPrvoVl = True Then
            Dim FirmiBaza As New BazaFirmi
            Dim Greska As Greski
            With FirmiBaza
                If .Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then
                    If FirmiBaza.Tek_GodMes_Pres <> "" Then txtDatDo.Text = FirmiBaza.Tek_GodMes_Pres
                End If
            End With
        End If
        ' Reset unconditionally, so the date is filled automatically at most once per screen
        ' instance, even when that first lookup fails.
        wPrvoVl = False
    End Sub

End Class
