' Parameter form for a report: the user picks a firm, a unit, a worker, a date range and one of
' three display modes, and the selections go to IzvIzvestai.IzrabPoNorma. The overrides are hooks
' of the base form. NacrtajEkran lays out the fields with the base's helpers, DrugoLoad fills the
' defaults, and IzvrsiPrikaz runs the report once ProveriPrivil passes. The wPrvoVl flag lets the
' firm lookup in the Validated handler run only on the first validation.
Imports wBaza
Partial Public Class PodgIzrabPonorma

    ''' <summary>
    ''' True until the first Validated event of the firm list, then cleared, so the firm lookup runs
    ''' once per form instance.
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
        Return modPrv.ImeNaUserot & "PodgSpisokBanka"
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
        DodPoleOpisMe("m-sifoe", 6, Me.lblSifra_Oe, Me.txtSifra_Oe, Me.lblImeOe, 10)
        DodPoleOpisMe("m-sifrab", 6, Me.lblSif_Rabot, Me.txtSif_Rabot, Me.lblIme_Rabot, 30)

        DodPoleMe("m-datumod", 8, Me.lblDatOd, Me.txtDatOd)
        DodPoleMe("m-datumdo", 8, Me.lblDatDo, Me.txtDatDo)

        ZavrsiNovBezGroup()

        ' The three radio buttons share grBoxPrikazi, so only one is checked at a time; DrugoLoad
        ' makes btnPoedinecno the default.
        NovGroupRadio(Me.grBoxPrikazi, Me.pnlLev, "m-prikazi")
        DodPoleRadio("m-poed", Me.btnPoedinecno)
        DodPoleRadio("m-zbirno", Me.btnZbirno)
        DodPoleRadio("m-prijavenopov", Me.btnPrijavenoPov)
        ZavrsiGroupRadio(192)

        NovContainer(Me.pnlDesen)
        DefContainer()
    End Sub
    Protected Overrides Sub DrugoLoad()
        btnPoedinecno.Checked = True
        ActiveControl = lstSifra_Firma
        ' With no default firm the list stays unselected and keeps the focus for the user to pick
        ' one.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()
        ' Only the start date gets a default, taken from the current time through DatVre; the end
        ' date keeps whatever the control holds.
        txtDatOd.Value = DatVre.PrvDatumMesec(Now)
    End Sub

    Private Sub IminjataPostavi()
        Me.lstSifra_Firma.Name = "tRabot"
        Me.txtDatDo.Name = "dDatDo"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function
    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub
    Protected Overrides Sub IzvrsiPrikaz()
        UnvFunkcii.PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' A failed privilege check for the unit and firm ends here and no report is built.
        If Not ProveriPrivil(txtSifra_Oe.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub
        ' Only two mode flags reach the report, so the first mode is what it gets when both are
        ' False. For example, choosing the third button passes False, True. Firm, unit and worker
        ' codes are trimmed, but the date texts are not.
        IzvIzvestai.IzrabPoNorma(KadeIzv, lstSifra_Firma.SelektiranaSifra.Trim, txtDatOd.Text, txtDatDo.Text, _
            txtSifra_Oe.Text.Trim, txtSif_Rabot.Text.Trim, btnZbirno.Checked, btnPrijavenoPov.Checked)
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        ' Eleven entries with index 0 left empty; the rest are keys with 'a-' and 'h-' prefixes,
        ' returned to the base for the left menu.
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
        If wPrvoVl Then
            Dim BazaFirmi As New BazaFirmi
            ' The flag below is cleared whether or not this load succeeds, so a failed first
            ' lookup is not tried again.
            If BazaFirmi.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greska) Then
                If BazaFirmi.Tek_GodMes_Pres <> "" Then
                End If
            End If
            wPrvoVl = False
        End If
    End Sub

#End Region

End Class
