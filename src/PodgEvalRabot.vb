''' <summary>
''' A report parameter form built on PodgOpst collects a firm, an org unit, a worker code, a date
''' range and a filter flag, then passes them to IzvIzvestai.PreglEvalRabot. NacrtajEkran builds the
''' left panel of fields and then sets up the right panel, DrugoLoad presets the firm and links the
''' worker field to this form, and IzvrsiPrikaz reads every control to run the report. Focus returns
''' to the firm list after confirmation.
''' </summary>
Public Class PodgEvalRabot
    Inherits PodgOpst

    Private WithEvents MojOprema As BazaOprema

    Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        Me.InitializeComponent()
    End Sub

    Protected Overloads Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overloads Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgEvalRab"
    End Function

    Protected Overloads Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overloads Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        Call OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)

        Call SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        ' Fields from here to ZavrsiNovBezGroup land in the left panel, so that block must be
        ' closed before the right panel is started.
        Call NovContainer(Me.pnlLev)

        Call NovBezGroup()

        Call NadoluTekMe(1)

        Call DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)

        ' Org unit and worker each pair a code box with a name label.
        Call DodPoleOpisMe("m-orged", 6, lblOrgEd, txtOrgEd, lblImeOrgEd, 30)

        Call DodPoleOpisMe("m-sifrabotnik", 6, lblSifra, txtSifra, lblImeRab, 30)

        Call DodPoleMe("m-datumod", 8, lblDatum_Eval, txtDatum_Eval)
        Call DodPoleMe("m-datumdo", 8, lblDatum_Do, txtDatum_Do)

        ' This field uses a check box, and its Checked state is passed to the report as the filter
        ' flag.
        Call DodPoleMe("m-osnpregleval", 15, lblFiltriraj, chFiltriraj)

        Call ZavrsiNovBezGroup()

        ' The right panel is set up only after the left block is closed, with DefContainer
        ' supplying its contents.
        Call NovContainer(Me.pnlDesen)
        Call DefContainer()

    End Sub

    Protected Overloads Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma

        ' An empty default firm leaves the list unselected.
        If TekParam.DefFirma <> "" Then
            Call lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        Call IminjataPostavi()

        ' The worker code box gets a reference to this form after the firm has been preset.
        txtSifra.VoForma = Me
    End Sub

    Private Sub IminjataPostavi()
    End Sub

    Protected Overloads Overrides Function TocnaVisina() As Integer
        Return Me.ZgolemenaVisina(2.9)
    End Function

    Protected Overloads Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub

    Protected Overloads Overrides Sub IzvrsiPrikaz()

        Call UnvFunkcii.PostTekFirma(Me.lstSifra_Firma.SelektiranaSifra)

        ' The worker code and org unit go in as raw text, so empty boxes pass empty strings. Both
        ' date boxes go through CDate, which throws on text that is not a date. The worker code
        ' comes before the dates and the org unit is passed last.
        Call IzvIzvestai.PreglEvalRabot(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra, Me.txtSifra.Text, CDate(Me.txtDatum_Eval.Text), CDate(Me.txtDatum_Do.Text), Me.chFiltriraj.Checked, Me.txtOrgEd.Text)

    End Sub


    Protected Overloads Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", _
                    "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
    End Function

End Class
