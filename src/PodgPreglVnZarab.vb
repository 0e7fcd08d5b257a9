' Collects a firm, a year-month, an org unit and a worker range, then runs
' IzvIzvestai.PreglVnZarab. NacrtajEkran lays out the fields on the left panel, and DrugoLoad
' selects the default firm and gives both worker fields a reference to the form. The first
' validation of the firm list copies the firm's current year-month into the date field, and
' wPrvoVl guards it. IzvrsiPrikaz posts the current firm and checks privilege before it passes the
' field texts on.
Imports TextBoxMask
Imports wEdinstveniPodatoci.clsEdinstveniPodatoci
Imports wOpsto
Public Class PodgPreglVnZarab

    Private GreskaProv As New ErrorProvider

    ' Labeli
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    ' Sifra Lista
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi")
    Private lblRab As New Label
    Private lblRabDo As New Label
    Private lblImeRab As New Label
    Private lblImeRabDo As New Label
    Private WithEvents txtRab As New BridanoSifra("Rabotnik", lblImeRab)
    Private WithEvents txtRabDo As New BridanoSifra("Rabotnik", lblImeRabDo)

    Private lblSifra_Oe As New Label
    Private lblImeOe As New Label
    Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv)
    Private lblDat As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)


    ''' <summary>
    ''' Stays True only until the firm list is first validated. Later firm changes do not overwrite
    ''' the year-month.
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
        Return modPrv.ImeNaUserot & "PodgVnZarab"
    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma()
        ' The fields are added between NovBezGroup and ZavrsiNovBezGroup on pnlLev. pnlDesen is
        ' opened but gets no fields before DefContainer.
        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe()
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        DodPoleMe("m-godmes", 8, lblDat, txtGodMes)
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe)
        DodPoleOpisMe("p-rab_od", 6, lblRab, txtRab, lblImeRab)
        DodPoleOpisMe("p-rab_do", 6, lblRabDo, txtRabDo, lblImeRabDo)
        ZavrsiNovBezGroup()
        NovContainer(pnlDesen)
        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        ' The default firm is shown only when the parameter is non-empty, so an empty DefFirma
        ' leaves the list unselected.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        IminjataPostavi()
        txtRab.VoForma = Me
        txtRabDo.VoForma = Me
    End Sub
    Private Sub IminjataPostavi()
        lstSifra_Firma.Name = "tFirma"
        txtGodMes.Name = "dMesec"
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        ' The ! suffix makes 2.9 a Single literal.
        Return ZgolemenaVisina(2.9!)
    End Function
    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        ' The current firm is posted before the privilege check, so it changes even if the check
        ' then stops the report.
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra())
        ' When ProveriPrivil rejects this org unit and firm pair, the method leaves quietly and no
        ' report call is made.
        If Not ProveriPrivil(txtSifra_Oe.Text, lstSifra_Firma.SelektiranaSifra()) Then Exit Sub
        IzvIzvestai.PreglVnZarab(KadeIzv, lstSifra_Firma.SelektiranaSifra(),
            txtRab.Text, txtRabDo.Text, txtGodMes.Text, txtSifra_Oe.Text)
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        ' The leading empty string and the order of the entries are kept as given.
        Dim miLeviAkt() As String = {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil",
        "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return miLeviAkt
    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Greski As Greski
        If wPrvoVl Then
            Dim oFirmi As New BazaFirmi()
            ' If loading fails or the firm has no Tek_GodMes_Pres, the field keeps its text.
            ' wPrvoVl is cleared either way, so the lookup is not retried.
            If oFirmi.Podigni(lstSifra_Firma.SelektiranaSifra(), PodigniOpcii.Postoecki, Greski) Then
                If oFirmi.Tek_GodMes_Pres <> "" Then
                    txtGodMes.Text = oFirmi.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

End Class
