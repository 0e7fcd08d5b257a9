''' <summary>
''' Collects the parameters for the earnings list report: the firm, a period range, an
''' organisational unit code, and checked earnings codes from a list filled from "Zarab". DrugoLoad
''' sizes and fills that list after NacrtajEkran has laid out the fields. IzvrsiPrikaz reads the
''' checked codes, posts the firm as current, and then runs ProveriPrivil on the unit and firm. The
''' report is produced only when that check passes. The first validation of the firm sets only the
''' end period, from the firm's current year-month.
''' </summary>
Public Class PodgSpisokOdrZarabotki
    Inherits PodgOpst

    Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        ' The internal name's suffix is not the same as the class name.
        Return ImeNaUserot & "PodgSpisokOdrZarab"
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
        DodPoleMe("m-godmesdo", 8, lblDatDo, txtDatDo)

        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtOe, lblIme_Oe, 10)

        ZavrsiNovBezGroup()

        NovGroup(grboxRabMesto, pnlLev, "Zarabotki")

        ' The earnings list has no label key. Its group caption is the literal text "Zarabotki",
        ' not a key.
        DodPole("", 20, lblSif_Zarab, lstSif_Zarab)

        ZavrsiGroup(380)

        NovContainer(pnlDesen)
        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()
        ' These sizes are applied after the layout and replace whatever NacrtajEkran gave the list
        ' and its group.
        lstSif_Zarab.Width = 200
        lstSif_Zarab.Height = 70
        grboxRabMesto.Height = 100
        lstSif_Zarab.PopolniLista("Zarab")
    End Sub

    ''' <summary>
    ''' This method has no statements, so the call to it in DrugoLoad changes nothing.
    ''' </summary>
    Private Sub IminjataPostavi()
        '======== Ovde se menuvaat imiinjata od defaultnite Me
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        ' The checked codes are collected as one string and passed on unchanged.
        Dim SifriZar As String = lstSif_Zarab.DajCekiraniPoNovo

        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        ' The firm has already been posted as current at this point, so it stays current even when
        ' the privilege check stops the report.
        If Not ProveriPrivil(txtOe.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub

        ' Unlike the FZO form, the start date comes before the unit code here, and the end date
        ' comes last.
        IzvIzvestai.PreglSpisokZarab(KadeIzv, Konv.ObjVoInt(lstSifra_Firma.SelektiranaSifra), txtDatOd.Text, txtOe.Text, SifriZar, txtDatDo.Text)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim MeniLevo() As String = {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return MeniLevo
    End Function

    ''' <summary>
    ''' The firm's period is applied only on the first validation. After that, later firm choices
    ''' leave the end date alone.
    ''' </summary>
    Dim wPrvoVl As Boolean = True
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim GPrv As Greski
        If wPrvoVl Then
            Dim BazaF As New BazaFirmi
            If BazaF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, GPrv) = True Then
                If BazaF.Tek_GodMes_Pres <> "" Then
                    ' Only the end period is set, and txtDatOd keeps its earlier value.
                    txtDatDo.Text = BazaF.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

End Class
