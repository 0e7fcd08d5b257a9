''' <summary>
''' Sets up a parameter screen with a firm list, organisational-unit and employee code fields that
''' each carry a description label, and two short plain fields. The class fills in the base form's
''' overridable hooks: NacrtajEkran builds the layout and DrugoLoad sets focus and preselects the
''' default firm. IzvrsiPrikaz reads those same controls, records the chosen firm as current and
''' passes the trimmed values to IzvIzvestai.PreglClenSemejstvo.
''' </summary>
Public Class PodgClenSemejstvo

    Private WithEvents MojOprema As BazaOprema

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
        ImeInterno = ImeNaUserot & "PodgClen"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        ImeIzvestaj = ""
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me : 'Inaku nema da dava (!) greska se fali

        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(TipoviMaski.Gusta)

        'priprema container levo
        NovContainer(pnlLev)

        NovBezGroup()

        NadoluTekMe(1)
        ' The firm field is a list control, and its SelektiranaSifra is later used both for
        ' PostTekFirma and as the firm argument of the report.
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)

        DodPoleOpisMe("m-orged", 6, lblOrgEd, txtOrgEd, lblImeOrgEd, 30)

        DodPoleOpisMe("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)

        DodPoleMe("m-pol", 2, lblPol, txtPol, lblDodPol, "m-dodpol")
        DodPoleMe("m-godinido", 2, lblGodiniDo, txtGodiniDo, lblOpisGodiniDo, "m-godini")

        ZavrsiNovBezGroup()

        'priprema container desno
        NovContainer(pnlDesen)

        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma

        ' A firm is preselected only when a default exists; with an empty default the list keeps
        ' its initial state.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()

        txtSif_Rabot.VoForma = Me


    End Sub

    ''' <summary>
    ''' Left empty, so no control names are changed on load, unlike PodgDanociZaKnizi.
    ''' </summary>
    Private Sub IminjataPostavi()

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        ' The height comes from ZgolemenaVisina with factor 2.9, the same factor used by the other
        ' two screens.
        TocnaVisina = ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        ' After confirmation, focus goes back to the firm list so the next run starts at the first
        ' field.
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' The text fields are trimmed before passing, and only the years field goes through
        ' ObjVoInt to become an integer.
        IzvIzvestai.PreglClenSemejstvo(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtSif_Rabot.Text.Trim, txtOrgEd.Text.Trim, txtPol.Text.Trim, ObjVoInt(txtGodiniDo.Text.Trim))


    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' The leading empty string is kept as the first entry, and the same menu keys appear in
        ' all three screens.
        DefMeniLevo = New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
