''' <summary>
''' Edits a workplace record: a key code, name, qualification, three decimal factors, month and day
''' counts, and a multiline description. The constructor builds the key control from the record and
''' the four navigation buttons. Values reach the controls through the record's DodeliOdObj event,
''' which OdPocetok also calls directly after a reset. Each control writes its own value back in its
''' Validated handler. The three factor fields are parsed with Konv.TxtVoDec, while the others are
''' assigned as text.
''' </summary>
Public Class MaskRabMesta
    Inherits wPlata5.MaskOpst

#Region "   Data"

    Private WithEvents MojRabMesta As BazaRabMesto

    Private GreskaProv As New ErrorProvider

    Private lblSifra As New Label
    Private lblIme As New Label
    Private lblMes_BenStaz As New Label
    Private lblIme_StrSprema As New Label
    Private lblDen_GodOdm As New Label
    Private lblMes_SistPregl As New Label
    Private lblOpis As New Label

    Private WithEvents txtIme As New StrTextBox(50, "", False, GreskaProv)

    Private WithEvents txtMes_BenStaz As New StrTextBox(30, "", True, GreskaProv)

    Private WithEvents txtDen_GodOdm As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)
    Private WithEvents lstSif_StrSprema As New OpstBridanoComboBox("StrSprema", True, _
                                        OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private WithEvents txtMes_SistPregl As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)
    Private WithEvents txtOpis As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private lblKoef_Sloz, lblBr_Boda, lblProc_BenStaz As New Label
    Private WithEvents txtKoef_Sloz As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)
    Private WithEvents txtBr_Boda As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)
    Private WithEvents txtProc_BenStaz As New NumTextBox(NumTextBox.FormatirackiOpcii.NulaKakoBlank)

    Private grboxOsn As New GroupBox

    ''' <summary>
    ''' Not created at declaration, because it needs the record and the navigation buttons. It stays
    ''' Nothing until the constructor builds it.
    ''' </summary>
    Private WithEvents txtSifra As Kluc

#End Region

    Public Sub New(ByVal LokObj As BazaRabMesto, _
                   ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MojRabMesta = LokObj
        ' Set on the record before the key control is built from it.
        MojRabMesta.ImeBridanoSifra = True
        ' The key control gets the record and the previous, next, first and last buttons. Both the
        ' record and InitializeComponent must already be in place.
        txtSifra = New Kluc("RabMesta", MojRabMesta, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()   '   Iscrtuvanje na ekranot + parametrizacija
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-podgr", 500, LorriBex.fontTekNum, 9)
        SetirajParamForma(wPlata5.LorriBex.TipoviMaski.Sredna)

        NovGroup(grboxOsn)

        DodPole("m-sifrabmesto", 4, lblSifra, txtSifra)
        DodPole("m-ime", 50, lblIme, txtIme)
        DodPole("m-sifstrsprema", 20, lblIme_StrSprema, lstSif_StrSprema)
        DodPole("m-koefsloz", 5, lblKoef_Sloz, txtKoef_Sloz)
        DodPole("m-brboda", 5, lblBr_Boda, txtBr_Boda)
        DodPole("m-procbenstaz", 5, lblProc_BenStaz, txtProc_BenStaz)
        DodPole("m-mesbenstaz", 5, lblMes_BenStaz, txtMes_BenStaz)
        DodPole("m-dengododm", 5, lblDen_GodOdm, txtDen_GodOdm)
        DodPole("m-messanitpregl", 5, lblMes_SistPregl, txtMes_SistPregl)
        DodPole("m-opis", 30, lblOpis, txtOpis)

        ZavrsiGroup(624)

    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra

        ' The description box is made taller here, and the group box grows with it so the box
        ' still fits inside.
        txtOpis.Height = 80
        grboxOsn.Height += 60
        txtOpis.Font = New Font("Tahoma", 9)
        txtOpis.TabStop = True
    End Sub

    Protected Overrides Function TocnaVisina() As Integer '   Dodeli pocetna visina
        Return 550
    End Function

    Protected Overrides Sub OdPocetok() '   Od pocetok
        MojRabMesta.Odnovo()

        ' Refreshes the controls from the freshly reset record, whether or not Odnovo raises
        ' DodeliOdObj.
        MojRabMesta_DodeliOdObj()

        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = txtSifra
    End Sub

#Region "   Dodeli od objektot"

    Private Sub MojRabMesta_DodeliOdObj() Handles MojRabMesta.DodeliOdObj

        With MojRabMesta
            txtSifra.Text = .Sif_RabMesto

            txtIme.Text = .Ime_RabMesto

            ' Both the qualification code and its name go to the combo, so it can show the entry
            ' for this record.
            lstSif_StrSprema.NajdiPrikazi(.Sif_StrSprema, .Ime_StrSprema)

            ' These three are shown as text here and go back through Konv.TxtVoDec on validation.
            txtKoef_Sloz.Text = .Koef_Sloz.ToString
            txtBr_Boda.Text = .Br_Boda.ToString
            txtProc_BenStaz.Text = .Proc_BenStaz.ToString
            ' These three fields are assigned straight from the record, without the ToString used
            ' just above.
            txtMes_BenStaz.Text = .Mes_BenStaz
            txtDen_GodOdm.Text = .Den_GodOdm
            txtMes_SistPregl.Text = .Mes_SistPregl
            txtOpis.Text = .Opis

        End With
    End Sub
#End Region

#Region "   Event-handlers"
    Private Sub txtIme_Validated(ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                    Handles txtIme.Validated
        MojRabMesta.Ime_RabMesto = txtIme.Text
    End Sub

    Private Sub lstSif_StrSprema_Validated(ByVal sender As Object, _
                       ByVal e As System.EventArgs) _
                       Handles lstSif_StrSprema.Validated
        ' Only the selected code is written back. Ime_StrSprema on the record is not updated by
        ' this form.
        MojRabMesta.Sif_StrSprema = lstSif_StrSprema.SelektiranaSifra
    End Sub

    Private Sub txtBr_Boda_Validated(ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                    Handles txtBr_Boda.Validated
        ' Br_Boda, Proc_BenStaz and Koef_Sloz are the only fields parsed through Konv.TxtVoDec
        ' before storing.
        MojRabMesta.Br_Boda = Konv.TxtVoDec(txtBr_Boda.Text)
    End Sub

    Private Sub txtProc_BenStaz_Validated(ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                    Handles txtProc_BenStaz.Validated
        MojRabMesta.Proc_BenStaz = Konv.TxtVoDec(txtProc_BenStaz.Text)
    End Sub

    Private Sub txtMes_BenStaz_Validated(ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
                    Handles txtMes_BenStaz.Validated
        MojRabMesta.Mes_BenStaz = txtMes_BenStaz.Text
    End Sub

    Private Sub txtKoef_Sloz_Validated(ByVal sender As Object, _
                    ByVal e As System.EventArgs) _
        Handles txtKoef_Sloz.Validated
        MojRabMesta.Koef_Sloz = Konv.TxtVoDec(txtKoef_Sloz.Text)
    End Sub

    Private Sub txtDen_GodOdm_Validated(ByVal sender As Object, _
                ByVal e As System.EventArgs) _
                Handles txtDen_GodOdm.Validated
        MojRabMesta.Den_GodOdm = txtDen_GodOdm.Text
    End Sub

    Private Sub txtMes_SistPregl_Validated(ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles txtMes_SistPregl.Validated
        MojRabMesta.Mes_SistPregl = txtMes_SistPregl.Text

    End Sub

    Private Sub txtOpis_Validated(ByVal sender As Object, _
            ByVal e As System.EventArgs) _
            Handles txtOpis.Validated
        ' The description is stored as typed, including any line breaks from the multiline box.
        MojRabMesta.Opis = txtOpis.Text
    End Sub
#End Region
#Region "   Definiraj Meni Levo"

    Protected Overrides Function DefMeniLevo() As String()
        ' Returns one empty entry rather than Nothing, unlike MaskRabKalendar.
        Dim aLista() As String = {""}
        Return aLista
    End Function
#End Region
End Class
