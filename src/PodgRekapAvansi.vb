''' <summary>
''' Collects the parameters for an advances recap report: company, year-month, a Zadrski code and an
''' OrgEd code. NacrtajEkran lays out the fields and DrugoLoad presets the default company. The
''' first time the company combo is validated, the year-month is filled from that company's stored
''' value. After that the wPrvoVl flag stops it from refilling. IzvrsiPrikaz runs ProveriPrivil
''' first and builds the report only if that check passes.
''' </summary>
Public Class PodgRekapAvansi
    Inherits PodgOpst

#Region "Declaration"
    Private GreskaProv As New System.Windows.Forms.ErrorProvider

    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox = New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblSifra_Oe As New System.Windows.Forms.Label
    Private lblIme_Oe As New System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike txtZadr, this field gets Nothing instead of the shared GreskaProv.
    ''' </summary>
    Private WithEvents txtOe As BridanoSifra = New BridanoSifra("OrgEd", 6, lblIme_Oe, Nothing)

    Private lblSif_Zadr As New System.Windows.Forms.Label
    Private lblIme_Zadr As New System.Windows.Forms.Label
    ''' <summary>
    ''' GreskaProv, created above, is shared by txtZadr and txtDatDo.
    ''' </summary>
    Private WithEvents txtZadr As BridanoSifra = New BridanoSifra("Zadrski", 6, lblIme_Zadr, GreskaProv)

    Private lblDat As New System.Windows.Forms.Label
    Private WithEvents txtDatDo As txtGodinaMesec = New txtGodinaMesec(GreskaProv)

    ''' <summary>
    ''' This flag is True only until the first Validated event of the company combo. It then stays
    ''' False for the life of the form.
    ''' </summary>
    Private wPrvoVl As Boolean = True

#End Region

#Region "Overrides Procedures & Functions"

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

#End Region

#Region "Funkcii za forma"

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot + "PodgRekapAvansi"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ""
    End Function

    Protected Overrides Sub NacrtajEkran()
        ' GreskaProv needs this form as its container for the error marks of txtZadr and txtDatDo.
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovContainer(pnlLev)
        NovBezGroup()
        NadoluTekMe(1)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblIme_Firma, 10)
        DodPoleMe("m-godmes", 8, lblDat, txtDatDo)
        DodPoleOpisMe("m-sifzadr", 6, lblSif_Zadr, txtZadr, lblIme_Zadr, 10)
        DodPoleOpisMe("m-sifoe", 6, lblSifra_Oe, txtOe, lblIme_Oe, 10)
        ZavrsiNovBezGroup()

        NovContainer(pnlDesen)
        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma

        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        IminjataPostavi()
    End Sub

    Private Sub IminjataPostavi()
        ' These control names are set at load time, after the layout built in NacrtajEkran.
        lstSifra_Firma.Name = "tRabot"
        txtDatDo.Name = "dDatDo"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)
        ' If ProveriPrivil returns False for the org unit and company, the method leaves without a
        ' report.
        If Not ProveriPrivil(txtOe.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub
        ' An empty company code goes as 0, for which PreglRekapAvansi asks for a company.
        IzvIzvestai.PreglRekapAvansi(KadeIzv, Konv.ObjVoInt(lstSifra_Firma.SelektiranaSifra), txtDatDo.Text, txtZadr.Text, txtOe.Text)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim TekMeni(0 To 10) As String

        TekMeni = New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", _
                                "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return TekMeni
    End Function

#End Region

    ''' <summary>
    ''' Validated fires when focus leaves the combo after validation succeeds. Only the first time
    ''' does it load company data.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim lstrGreski As Greski

        If wPrvoVl Then
            Dim bzFirmi As New BazaFirmi

            ' If Podigni fails, the year-month is left unchanged and no later retry happens,
            ' because wPrvoVl is still cleared below.
            If bzFirmi.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, lstrGreski) Then
                ' An empty stored year-month keeps whatever the field already holds.
                If bzFirmi.Tek_GodMes_Pres <> "" Then
                    txtDatDo.Text = bzFirmi.Tek_GodMes_Pres
                End If
            End If

            ' The flag is cleared outside the inner checks, so later company changes never
            ' overwrite a year-month the user typed.
            wPrvoVl = False
        End If
    End Sub
End Class
