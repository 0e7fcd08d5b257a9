' Presents a report filter form that collects a company from a list, two code fields and a from/to
' date pair, and forwards them to IzvIzvestai.PreglDogVrab. NacrtajEkran lays the fields out on
' the left panel. DrugoLoad fills in defaults. IzvrsiPrikaz sends the values on only after
' ProveriPrivil accepts the code and company pair. GreskaProv is shared with the code field, so it
' must be bound to the form before that field reports errors.
Partial Public Class PodgPreglDogVrab

    Private GreskaProv As New ErrorProvider
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblSifra_Oe As New Label
    Private lblImeOe As New Label
    ''' <summary>
    ''' This field gets the shared GreskaProv, so its validation messages appear on this form. The
    ''' worker field below gets Nothing and shows none.
    ''' </summary>
    Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOe, GreskaProv, True)
    Private lblSif_Rabot As New Label
    Private lblIme_Rabot As New Label
    Private WithEvents txtRabot As New BridanoSifra("Rabotnik", 6, lblIme_Rabot, Nothing)
    Private lblDat As New Label
    Private WithEvents txtDatOd As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblDatDo As New Label
    Private WithEvents txtDatDo As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        Me.InitializeComponent()
    End Sub

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return modPrv.ImeNaUserot & "PodgDogVrab"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()
        ' Bound here, before any field is laid out, so errors raised by txtSifra_Oe have a
        ' container.
        GreskaProv.ContainerControl = Me
        Me.OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        Me.SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        Me.NovContainer(pnlLev)
        Me.NovBezGroup()
        Me.NadoluTekMe(1.0F)
        Me.DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 20)
        Me.DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtSifra_Oe, lblImeOe, 10)
        Me.DodPoleOpisMe("m-sifrab", 6, lblSif_Rabot, txtRabot, lblIme_Rabot, 30)
        Me.DodPoleMe("m-datumod", 8, lblDat, txtDatOd)
        Me.DodPoleMe("m-datumdo", 8, lblDatDo, txtDatDo)
        Me.ZavrsiNovBezGroup()
        Me.NovContainer(pnlDesen)
        Me.DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.lstSifra_Firma
        ' The company is preselected only when a default company exists; with an empty default the
        ' list keeps its initial state.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        ' Only the from-date gets a default; the to-date stays unset.
        txtDatOd.Value = DatVre.PrvDatumMesec(Now)
        txtRabot.VoForma = Me
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return MyBase.ZgolemenaVisina(2.9F)
    End Function

    Protected Overrides Sub NaknPoPotv()
        ' Focus returns to the company list after a confirmation, matching where DrugoLoad puts
        ' it.
        Me.ActiveControl = Me.lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        ' When the privilege check fails, the method exits and no report is requested.
        If Not ProveriPrivil(Me.txtSifra_Oe.Text, Me.lstSifra_Firma.SelektiranaSifra()) Then Exit Sub

        IzvIzvestai.PreglDogVrab(Me.KadeIzv, Me.lstSifra_Firma.SelektiranaSifra(), Me.txtSifra_Oe.Text, Me.txtRabot.Text, txtDatOd.Value, Me.txtDatDo.Value)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim t() As String = {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return t
    End Function
End Class
