' Collects a from/to range of article codes and runs the DefOperacListaArt report over it.
' NacrtajEkran builds the two code fields with their name labels. DrugoLoad selects the
' btnPoedinecno option, puts focus on the From field and, in non-standard builds, renames the
' fields. IzvrsiPrikaz passes the trimmed codes straight on, with no firm or privilege step.
Imports wPlata5.modPrv
Imports wPlata5.modChartOf
Imports wPlata5.modFunkcii

Public Class PodgOperacListaArt
    Inherits wPlata5.PodgOpst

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
        Return modPrv.ImeNaUserot & "PodgoperacListaArt"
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

        DodPoleOpisMe("m-artod", 6, lblSifra_ArtOd, txtSifra_ArtOd, lblImeArtOd, 30)
        DodPoleOpisMe("m-artdo", 6, lblSifra_ArtDo, txtSifra_ArtDo, lblImeArtDo, 30)

        ZavrsiNovBezGroup()

        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ' Selects btnPoedinecno on each load, so any option chosen in an earlier session is not
        ' kept.
        btnPoedinecno.Checked = True

        Me.ActiveControl = txtSifra_ArtOd
        IminjataPostavi()

    End Sub

    Private Sub IminjataPostavi()
#If STANDARDEN = 0 Then
        txtSifra_ArtOd.Name = "tArtOd"
        txtSifra_ArtDo.Name = "tArtDo"

#End If
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        ' After confirmation, focus goes back to the start of the range so a new range can be
        ' typed at once.
        Me.ActiveControl = Me.txtSifra_ArtOd
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        ' Both codes are trimmed, and an empty field is passed as an empty string rather than
        ' Nothing.
        IzvIzvestai.DefOperacListaArt(KadeIzv, txtSifra_ArtOd.Text.Trim, txtSifra_ArtDo.Text.Trim)

    End Sub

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

End Class
