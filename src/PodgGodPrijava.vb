' Collects a company, a from and to period and an organisational unit code, then opens the
' PreglGodPrijava report with them. NacrtajEkran lays out the company and periods on the left
' panel and the unit code on the right. DrugoLoad preselects the default company. The first
' validation of the company fills both periods with its current period, so the default range
' covers a single period. IzvrsiPrikaz posts the selected company through UnvFunkcii.PostTekFirma
' before calling the report.
Option Strict Off
Option Explicit On 

Public Class PodgGodPrijava

    ''' <summary>
    ''' True until the company field is validated once. After that, period defaults are no longer
    ''' applied.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub


    Protected Overrides Function DaliMozePrekin() As Boolean
        Return (True)
    End Function


    Protected Overrides Function ImeInterno() As String

        Return (ImeNaUserot & "PodgGodPrijava")
    End Function


    Protected Overrides Function ImeIzvestaj() As String

        Return ("")
    End Function


    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe(1)
        DodPoleOpisMe("m-siffirma", 20, lblSif_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmesod", 8, lblDat, txtDatOd)
        DodPoleMe("m-godmesdo", 8, lblDat1, txtDatDo)
        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)
        NovBezGroup()
        NadoluTekMe(1)

        ' Code field for the unit, up to 6 characters, with its description label.
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
        ZavrsiNovBezGroup()


        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()
    End Sub

    Private Sub IminjataPostavi()

        lstSifra_Firma.Name = "tRabot"
        txtDatOd.Name = "dDatOd"
        txtDatDo.Name = "dDatDo"

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return (ZgolemenaVisina(2.9))
    End Function

    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' Company, both periods and the unit code are trimmed before they reach the report.
        ' KadeIzv is passed through unchanged.
        IzvIzvestai.PreglGodPrijava(KadeIzv, lstSifra_Firma.SelektiranaSifra.Trim, txtDatOd.Text.Trim, txtDatDo.Text.Trim, txtSifra_Oe.Text.Trim)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' Eleven entries, indices 0 to 10. Entry 0 is left empty, and the others are resource
        ' keys.
        Dim Meni(10) As String
        Meni(0) = ""
        Meni(1) = "a-vlizl"
        Meni(2) = "a-prisutnost"
        Meni(3) = "a-popravivlizl"
        Meni(4) = "a-rabkalendar"
        Meni(5) = "a-pregvlzil"
        Meni(6) = "a-rekapsati"
        Meni(7) = "a-edenkod"
        Meni(8) = "h-F8p"
        Meni(9) = "h-F11"
        Meni(10) = "h-F12"
        Return (Meni)
    End Function

#Region "Procedurite za work flow"

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Greska As Greski
        ' Only the first validation loads the company, so a range the user typed later is not
        ' overwritten. An empty period from the company record leaves both fields unchanged.
        If wPrvoVl Then
            Dim BazF As New BazaFirmi
            If BazF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then
                If BazF.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = BazF.Tek_GodMes_Pres
                    txtDatOd.Text = BazF.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

#End Region

End Class
