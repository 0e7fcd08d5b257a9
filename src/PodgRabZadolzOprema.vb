''' <summary>
''' Collects the parameters for an equipment report: company, worker code, equipment code, a date
''' range, a filter checkbox and a checked list of org units. NacrtajEkran lays out these fields.
''' DrugoLoad fills the defaults. IzvrsiPrikaz reads the controls and passes everything to
''' IzvIzvestai.PreglOprema along with KadeIzv. These methods are overrides of PodgOpst hooks, and
''' this class never calls them itself.
''' </summary>
Public Class PodgRabZadolzOprema
    Inherits PodgOpst

#Region "Declaration"
    Private GreskaProv As New System.Windows.Forms.ErrorProvider

    Private lblSif_Oprema As New System.Windows.Forms.Label
    Private lblSifra As New System.Windows.Forms.Label
    Private lblImeRab As New System.Windows.Forms.Label
    Private lblDatum_Do As New System.Windows.Forms.Label
    Private lblIme As New System.Windows.Forms.Label
    Private lblDatum_Od As New System.Windows.Forms.Label

    ''' <summary>
    ''' Field initializers run in declaration order, so lblIme, declared above, already exists when
    ''' it is handed to this control.
    ''' </summary>
    Private WithEvents txtSif_Oprema As BridanoSifra = New BridanoSifra("Oprema", 6, lblIme, True, Nothing)
    Private WithEvents txtDatum_Od As DatumTextBox = New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatum_Do As DatumTextBox = New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    ''' <summary>
    ''' lblImeRab is likewise declared earlier, so the reference passed here is not Nothing.
    ''' </summary>
    Private WithEvents txtSifra As BridanoSifra = New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)

#End Region

    Protected WithEvents cmdNapred As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Protected WithEvents cmdNazad As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Protected WithEvents cmdPrv As System.Windows.Forms.Button = New System.Windows.Forms.Button
    Protected WithEvents cmdPosleden As System.Windows.Forms.Button = New System.Windows.Forms.Button

    Private lblSifra_Firma As New System.Windows.Forms.Label
    Private lblIme_Firma As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox = New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblFiltriraj As New System.Windows.Forms.Label
    Private WithEvents chFiltriraj As OpstCheckBox = New OpstCheckBox

    Private lblSifra_Oe As New System.Windows.Forms.Label
    Private lblIme_Oe As New System.Windows.Forms.Label
    Private WithEvents lstSifra_Oe As OpstChkListBox = New OpstChkListBox

    Private grboxOe As New System.Windows.Forms.GroupBox
    Private grboxZdr As New System.Windows.Forms.GroupBox
    Private grboxPrikazi As New System.Windows.Forms.GroupBox

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub


#Region "Eventvi"
    ''' <summary>
    ''' Returns True unconditionally.
    ''' </summary>
    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function
#End Region

#Region "Funkcii za forma"

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot + "PodgRabZadOprema"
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
        DodPoleOpisMe("m-sifrabotnik", 6, lblSifra, txtSifra, lblImeRab, 30)
        DodPoleOpisMe("m-sifoprema", 6, lblSif_Oprema, txtSif_Oprema, lblIme, 10)
        DodPoleMe("m-datumod", 8, lblDatum_Od, txtDatum_Od)
        DodPoleMe("m-datumdo", 8, lblDatum_Do, txtDatum_Do)
        ' The caption key is empty because the checkbox text is set in DrugoLoad from the
        ' "m-filtpro" resource.
        DodPoleMe("", 19, lblFiltriraj, chFiltriraj)

        ZavrsiNovBezGroup()

        ' The org-unit list sits in its own group box on pnlLev, outside the group-less block
        ' closed just above.
        NovGroup(grboxOe, pnlLev, "m-sifoe")
        DodPole("", 5, lblSifra_Oe, lstSifra_Oe)
        ZavrsiGroup(390)

        NovContainer(pnlDesen)
        DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = lstSifra_Firma

        ' The company combo is preset only when a default company exists; otherwise it is left
        ' unselected.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        ' IminjataPostavi is empty in this class, so this call changes nothing.
        IminjataPostavi()

        Me.txtDatum_Od.Value = Date.Now
        ' The end date is one calendar month after the start. DateAdd clamps to the month's end,
        ' so 31 January gives 28 or 29 February.
        txtDatum_Do.Value = DateAdd(DateInterval.Month, 1, txtDatum_Od.Value)
        txtSifra.VoForma = Me

        lstSifra_Oe.Width = 205
        lstSifra_Oe.Height = 100
        ' The group box is made 20 taller than the list it contains.
        grboxOe.Height = 120
        lstSifra_Oe.PopolniLista("OrgEd")

        ' The checkbox text comes from the resource key "m-filtpro".
        chFiltriraj.Text = resTek.GetStrRob("m-filtpro")
    End Sub

    Private Sub IminjataPostavi()

    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return ZgolemenaVisina(2.9)
    End Function

    Protected Overrides Sub NaknPoPotv()
        ' After confirmation, focus returns to the company combo.
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        Dim Sifri As String
        Dim ImiNaOrg As String
        Dim Ki As Int32

        ' The current company is set from the combo before the report is built.
        PostTekFirma(lstSifra_Firma.SelektiranaSifra)

        Sifri = lstSifra_Oe.DajCekiraniPoNovo
        ImiNaOrg = ""

        Ki = 0
        Ki = lstSifra_Oe.KolkuImaCekirani

        ' With fewer than 3 checked org units, the report label is their names. With 3 or more it
        ' is their codes. For example, 2 checked gives names and 3 checked gives codes, so the
        ' label stays short.
        If Ki < 3 Then
            ImiNaOrg = lstSifra_Oe.DajImeCekirani
        Else
            ImiNaOrg = lstSifra_Oe.DajCekirani
        End If

        ' The worker and equipment codes go as raw text. The dates go as values. Sifri carries the
        ' checked codes separately from the label ImiNaOrg.
        IzvIzvestai.PreglOprema(KadeIzv, lstSifra_Firma.SelektiranaSifra, Me.txtSifra.Text, txtSif_Oprema.Text, txtDatum_Od.Value, txtDatum_Do.Value, _
                                 chFiltriraj.Checked, Sifri, ImiNaOrg)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim TekMeni(0 To 10) As String

        ' The returned array has 11 entries, and the first is an empty string.
        TekMeni = New String() {"", "a-vlizl", "a-prisutnost", "a-popravivlizl", "a-rabkalendar", _
                                "a-pregvlzil", "a-rekapsati", "a-edenkod", "h-F8p", "h-F11", "h-F12"}
        Return TekMeni
    End Function
#End Region
End Class
