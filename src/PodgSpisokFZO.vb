''' <summary>
''' Collects the report parameters for PreglSpisokFZO and hands them to IzvIzvestai once the user
''' confirms. NacrtajEkran lays out the firm, period, tax, worker and ordering fields in the left
''' panel, and adds three more fields only when the DaliPlZk parameter is "D". DrugoLoad then fills
''' in the defaults: the default firm, "S" in txtInvalidi, and ordering by code. The first time the
''' firm list is validated, both period fields take that firm's current year-month from BazaFirmi.
''' IzvrsiPrikaz posts the selected firm as the current one and passes every field value on as it
''' stands.
''' </summary>
Public Class PodgSpisokFZO
    Inherits PodgOpst

    Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Answers the base class's DaliMozePrekin query with True in every case.
    ''' </summary>
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        ' Joins ImeNaUserot with a fixed suffix, so each ImeNaUserot value gets its own internal
        ' name.
        Return ImeNaUserot & "PodgSpisokFZO"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function


    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, fontTekNum, 9, 880)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe(1)

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)

        DodPoleMe("m-godmesod", 8, lblDatOd, txtDatOd)
        DodPoleMe("m-godmesdo", 8, lblDat, txtDatDo)

        DodPoleMe("m-plakadanok", 2, lblDali_Danok, txtDali_Danok, lblDodDaliDanok, "m-doddalidan")

        DodPoleOpisMe("m-sifrab", 6, lblSif_Rabot, txtSif_Rabot, lblIme_Rabot, 30)
        NadoluTekMe(1)
        DodPoleMe("m-pogodmes", 10, lblPoGodMes, chPoGodMes)

        ' These three fields are laid out only when DaliPlZk is "D", but IzvrsiPrikaz reads their
        ' controls in either case.
        If TekParam.ZemiStr("DaliPlZk") = "D" Then
            DodPoleMe("p-inv", 2, lblInvalidi, txtInvalidi, lblDodInvalidi, "m-rabodopis")
            DodPoleMe("m-minplata", 10, lblMinPlata, txtMinPlata)
            DodPoleMe("m-gplata", 10, lblGPlata, txtGPlata)
        End If

        ZavrsiNovBezGroup()

        NovGroup(grboxOrd, pnlLev, "m-podredi")

        DodPoleRadio("m-posif", btnPoSif)
        DodPoleRadio("m-poime", btnPoIme)

        ZavrsiGroup(185)

        NovContainer(pnlDesen)
        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        ' This is applied after NacrtajEkran has run, so it overrides the height the layout
        ' produced.
        grboxOrd.Height = 80

        ' This is set even when the invalid-workers field was not laid out, so the report receives
        ' "S" unless the user changes it.
        txtInvalidi.Text = "S"


        ' The renaming comes after the layout, which has already registered the controls.
        IminjataPostavi()

        lblDodDaliDanok.Height = 50
        ' Ordering by code is the default selection.
        btnPoSif.Checked = True
    End Sub

    ''' <summary>
    ''' This changes only the Name property of two controls, so the text shown on screen stays the
    ''' same.
    ''' </summary>
    Private Sub IminjataPostavi()
        '======== Ovde se menuvaat imiinjata od defaultnite Me
        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()

        ' The selected firm becomes the current firm before the report is built.
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' Only the firm code is converted to an integer. The end date comes before the start date
        ' here.
        IzvIzvestai.PreglSpisokFZO(KadeIzv, Konv.ObjVoInt(lstSifra_Firma.SelektiranaSifra), txtDatDo.Text, _
        txtDali_Danok.Text, txtDatOd.Text, txtSif_Rabot.Text, btnPoIme.Checked, _
        btnPoSif.Checked, chPoGodMes.Checked, txtInvalidi.Text, ObjVoStr(txtMinPlata.Text), _
        ObjVoStr(txtGPlata.Text))

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim MeniLevo() As String = {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return MeniLevo
    End Function

    ''' <summary>
    ''' This flag limits the period lookup to the first validation of the firm list, so picking
    ''' another firm later leaves the dates alone.
    ''' </summary>
    Dim wPrvoVl As Boolean = True
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim GPrv As Greski
        If wPrvoVl Then
            Dim BazaF As New BazaFirmi
            ' If Podigni fails or the firm's current period is empty, the dates stay as they are,
            ' but the flag is still cleared.
            If BazaF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, GPrv) = True Then
                If BazaF.Tek_GodMes_Pres <> "" Then
                    txtDatOd.Text = BazaF.Tek_GodMes_Pres
                    txtDatDo.Text = BazaF.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

    ''' <summary>
    ''' This is wired to TextChanged, so every edit of txtDatOd, including the assignment made
    ''' during the firm lookup, copies the text into txtDatDo.
    ''' </summary>
    Private Sub txtDatOd_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatOd.TextChanged
        txtDatDo.Text = txtDatOd.Text
    End Sub

    ''' <summary>
    ''' This runs on both check and uncheck and clears both radio buttons, so the report can then
    ''' receive False for both orderings.
    ''' </summary>
    Private Sub chPoGodMes_Checked(ByVal sender As Object, ByVal e As System.EventArgs) Handles chPoGodMes.CheckedChanged
        btnPoSif.Checked = False
        btnPoIme.Checked = False
    End Sub

End Class
