' Collects a firm, a from and to period and an organisational unit, then passes them to
' IzvIzvestai.PreglProsBrVrab when the report is shown. It overrides PodgOpst hooks. NacrtajEkran
' lays out the fields in the left and right panels, DrugoLoad preselects the default firm and
' renames three controls, and IzvrsiPrikaz posts the firm and runs the report. The first
' validation of the firm list copies that firm's current period into both period boxes, and the
' wPrvoVl flag limits this to once.
Partial Public Class PodgProsBrVrab
    Inherits PodgOpst

    Sub New(ByVal AktMoznost As String)
        '
        ' Del of code required by Windows Form Designer
        '
        MyBase.New("", AktMoznost)
        InitializeComponent()

    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot & "PodgGodPrijava"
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


        DodPoleOpisMe("m-siffirma", 20, lblSif_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmesod", 8, lblDat, txtDatOd)
        DodPoleMe("m-godmesdo", 8, lblDat1, txtDatDo)


        ZavrsiNovBezGroup()
        NovContainer(Me.pnlDesen)
        NovBezGroup()
        NadoluTekMe(1)
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)

        ZavrsiNovBezGroup()
        DefContainer()


    End Sub


    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma

        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)        'D3.150118.0231

        End If

        IminjataPostavi()

    End Sub

    ''' <summary>
    ''' Runs at the end of DrugoLoad, after the default firm is shown. From then on, any lookup of
    ''' these controls by Name must use these values, not the designer names.
    ''' </summary>
    Private Sub IminjataPostavi()
        lstSifra_Firma.Name = "tRabot"
        txtDatOd.Name = "dDatOd"
        txtDatDo.Name = "dDatDo"


    End Sub


    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9!)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma



    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        ' The firm is posted untrimmed here, while the report call below gets trimmed values of
        ' every field.
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        IzvIzvestai.PreglProsBrVrab(Me.KadeIzv, lstSifra_Firma.SelektiranaSifra.Trim, txtDatOd.Text.Trim, txtDatDo.Text.Trim, txtSifra_Oe.Text.Trim)
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", _
                "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}

    End Function

    ''' <summary>
    ''' Stays True until the firm list is first validated, so the period defaults are filled at most
    ''' once per form and later firm changes keep what the user typed.
    ''' </summary>
    Private wPrvoVl As Boolean = True
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated

        '-----da se namesti godina mesec na tekovno
        Dim GreskaPowerGen As Greski
        If wPrvoVl Then
            Dim BFir As New BazaFirmi
            With BFir
                ' If the firm cannot be loaded or has no current period, both boxes keep their
                ' values. The flag is still cleared below, so no second attempt is made.
                If .Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, GreskaPowerGen) Then
                    If .Tek_GodMes_Pres <> "" Then
                        ' Both boxes get the same value, so the default range covers exactly one
                        ' period.
                        txtDatDo.Text = .Tek_GodMes_Pres
                        txtDatOd.Text = .Tek_GodMes_Pres
                    End If
                End If

            End With
            wPrvoVl = False


        End If
    End Sub
End Class
