' Parameter form for a report run by IzvIzvestai.KartDrIsplati: the user picks a firm, a
' year-month range, a payment type, a unit and a worker. NacrtajEkran lays out the fields,
' DrugoLoad selects the default firm, and IzvrsiPrikaz sends the selections after ProveriPrivil
' passes. On the first validation of the firm list, the handler loads that firm through BazaFirmi
' and can fill the start period from it; wPrvoVl keeps this to one run.
Imports wBaza
Partial Public Class PodgKartDrIsplati

    ''' <summary>
    ''' Cleared by the first Validated event of the firm list, so the start period is filled from a
    ''' firm at most once.
    ''' </summary>
    Private wPrvoVl As Boolean = True

#Region " Code added by the developer "

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        InitializeComponent()
    End Sub
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function
    Protected Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgRekapDrIsplati"
    End Function
    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me 'in order to tell which control to make RIGHT prenositForm

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(Me.pnlLev)

        'siffirama
        NovBezGroup()

        NadoluTekMe(1)
        DodPoleOpisMe("m-siffirma", 20, Me.lblSifra_Firma, Me.lstSifra_Firma, Me.lblIme_Firma, 10)
        DodPoleMe("m-godmesod", 8, Me.lblGodMesOd, Me.txtGodMesOd)
        DodPoleMe("m-godmesdo", 8, Me.lblGodMesDo, Me.txtGodMesDo)
        ' The payment type is chosen from a list like the firm, and its selected code is trimmed
        ' before it goes to the report.
        DodPoleOpisMe("m-sifispl", 20, Me.lblSif_Isplata, Me.lstSif_Isplata, Me.lblVid_Isplata, 10)
        DodPoleOpisMe("m-sifoe", 6, Me.lblSifra_Oe, Me.txtOe, Me.lblIme_Oe, 10)
        DodPoleOpisMe("m-sifrab", 6, Me.lblSif_Rabot, Me.txtSif_Rabot, Me.lblIme_Rabot, 30)

        ZavrsiNovBezGroup()

        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub
    Protected Overrides Sub DrugoLoad()
        ActiveControl = lstSifra_Firma
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        ' The year-month range gets no default here; the start value can only come from the firm
        ' in lstSifra_Firma_Validated.
        IminjataPostavi()
    End Sub

    Private Sub IminjataPostavi()
        Me.lstSifra_Firma.Name = "tRabot"

        Me.txtGodMesOd.Name = "dGodMesOd"
        Me.txtGodMesDo.Name = "dGodMesDo"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function
    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        If Not ProveriPrivil(txtOe.Text, lstSifra_Firma.SelektiranaSifra) Then Return
        ' The firm code goes untrimmed, while the payment type, unit and worker codes are trimmed;
        ' the year-month texts are passed as typed.
        IzvIzvestai.KartDrIsplati(KadeIzv, lstSifra_Firma.SelektiranaSifra, txtGodMesOd.Text, txtGodMesDo.Text, _
            lstSif_Isplata.SelektiranaSifra.Trim, txtOe.Text.Trim, txtSif_Rabot.Text.Trim)
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Dim RedMeni(10) As String

        RedMeni(0) = ""
        RedMeni(1) = "a-vlizl"
        RedMeni(2) = "a-prisutnost"
        RedMeni(3) = "a-popravivlizl"
        RedMeni(4) = "a-rabkalendar"
        RedMeni(5) = "a-pregvlzil"
        RedMeni(6) = "a-rekapsati"
        RedMeni(7) = "a-edenkod"
        RedMeni(8) = "h-F8p"
        RedMeni(9) = "h-F11"
        RedMeni(10) = "h-F12"

        Return RedMeni
    End Function
#End Region

#Region " Code added by the developer "

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Greska As Greski
        ' Only the first validation fills the start period. For example, validating firm A fills
        ' txtGodMesOd from A's Tek_GodMes_Pres, and switching later to firm B leaves A's value in
        ' place.
        If wPrvoVl Then
            Dim BazaFirmi As New BazaFirmi
            ' A failed load or an empty Tek_GodMes_Pres leaves txtGodMesOd as it was, and the flag
            ' is still cleared, so no second attempt is made.
            If BazaFirmi.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then
                If BazaFirmi.Tek_GodMes_Pres <> "" Then
                    ' Overwrites any start period the user has already typed.
                    Me.txtGodMesOd.Text = BazaFirmi.Tek_GodMes_Pres
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

#End Region

End Class
