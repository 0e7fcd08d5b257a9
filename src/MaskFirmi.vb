''' <summary>
''' Edits one company record held in a BazaFirmi object that the constructor receives and also
''' passes to the base form and to the key control txtSifra, which gets the four navigation buttons.
''' NacrtajEkran lays the fields out on up to three tab pages, and TekParam.Drzava decides which
''' fields appear and how wide some are. Data moves both ways through the shared MojaFirma object:
''' its DodeliOdObj event copies every property into the controls, and each control's Validated
''' handler writes its one value back. OdPocetok resets the object and then refreshes the controls
''' itself. The export folder can be picked with a folder dialog, and it is checked on disk before
''' it is stored.
''' </summary>
Public Class MaskFirmi
    Inherits wPlata5.MaskOpst

    ''' <summary>
    ''' WithEvents lets MojaFirma_DodeliOdObj catch the record's DodeliOdObj event, which refills
    ''' every control from the object.
    ''' </summary>
    Private WithEvents MojaFirma As BazaFirmi

    Public Sub New(ByVal LokObj As BazaFirmi, ByVal AktMoznost$)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MojaFirma = LokObj
        ' Set before the Kluc below is built from the same object.
        MojaFirma.ImeBridanoSifra = True

        ' Built here rather than in a field initializer because it needs the record object passed
        ' to the constructor.
        txtSifra = New Kluc("Firmi", MojaFirma, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)

    End Sub

    ''' <summary>
    ''' One error provider is shared by every StrTextBox and the year-month box, so their error
    ''' marks all belong to this form once NacrtajEkran sets ContainerControl.
    ''' </summary>
    Private GreskaProv As New ErrorProvider

    ''' <summary>
    ''' In Visual Basic, "As New" on a list of names gives each name its own new Label, not one
    ''' shared instance.
    ''' </summary>
    Private lblSifra, lblIme, lblAdresa, lblBroj, lblMesto, lblOpstina, lblPosta, lblKod_Opstina, lblPov_Br_Tel, lblTelefon, lblFax, lblKontakt_Lice As New Label
    Private lblTel_Kontakt, lblE_Mail, lblDejnost, lblVid_Obvrznik As New Label
    Private lblDanocen, lblMat_Br, lblReg_Br, lblSmetka, lblNac_Pres_Staz, lblIme_Dr_Komora As New Label
    Private lblKartNsl1Kol, lblKartNsl2Kol, lblKartNsl3Kol, lblKartNsl4Kol, lblKartNsl5Kol As New Label
    Private lblKartDopNsl1Kol, lblKartDopNsl2Kol, lblKartDopNsl3Kol, lblTek_GodMes_Pres As New Label
    Private lblProc_Staz, lblMaxProc_Staz As New Label
    Private lblBod_Smena1, lblBod_Smena2, lblBod_Smena3, lblBod_Smena4, lblBod_Smena5 As New Label

    Private lblPatekaExport As New Label
    Private lblPros_SatiMes, lblPresmOdNeto, lblDodPresmOdNeto As New Label
    Private lblSmetka_Zadolz, lblPodSmetka_Zadolz, lblOzn_Firma, lblKonto_Zadolz, lblPrograma As New Label

    ''' <summary>
    ''' Of the StrTextBox fields, only the name box passes False as the third argument.
    ''' </summary>
    Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtAdresa As New StrTextBox(30, "", True, GreskaProv)
    Private WithEvents txtBroj As New StrTextBox(10, "", True, GreskaProv)
    Private WithEvents txtMesto As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtOpstina As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtPosta As New StrTextBox(5, "", True, GreskaProv)
    Private WithEvents txtKod_Opstina As New StrTextBox(3, "", True, GreskaProv)
    Private WithEvents txtPov_Br_Tel As New StrTextBox(3, "", True, GreskaProv)
    Private WithEvents txtTelefon As New StrTextBox(10, "", True, GreskaProv)
    Private WithEvents txtFax As New StrTextBox(10, "", True, GreskaProv)
    Private WithEvents txtKontakt_Lice As New StrTextBox(30, "", True, GreskaProv)
    Private WithEvents txtTel_Kontakt As New StrTextBox(10, "", True, GreskaProv)
    Private WithEvents txtE_Mail As New StrTextBox(40, "", True, GreskaProv)
    Private WithEvents txtDejnost As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtVid_Obvrznik As New StrTextBox(3, "", True, GreskaProv)
    Private WithEvents txtDanocen As New StrTextBox(13, "", True, GreskaProv)
    Private WithEvents txtMat_Br As New StrTextBox(8, "", True, GreskaProv)
    Private WithEvents txtReg_Br As New StrTextBox(10, "", True, GreskaProv)
    Private WithEvents txtSmetka As New StrTextBox(26, "", True, GreskaProv)
    Private WithEvents txtNac_Pres_Staz As New StrTextBox(1, "", True, GreskaProv)
    Private WithEvents txtIme_Dr_Komora As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtKartNsl1Kol, txtKartNsl2Kol, txtKartNsl3Kol, txtKartNsl4Kol As New StrTextBox(25, "", True, GreskaProv)
    Private WithEvents txtKartNsl5Kol, txtKartDopNsl1Kol, txtKartDopNsl2Kol, txtKartDopNsl3Kol As New StrTextBox(25, "", True, GreskaProv)
    ''' <summary>
    ''' The year-month box gets the shared error provider but no length argument.
    ''' </summary>
    Private WithEvents txtTek_GodMes_Pres As New txtGodinaMesec(GreskaProv)
    ''' <summary>
    ''' These numeric boxes are read back with CDec, so their text must always parse as a number.
    ''' </summary>
    Private WithEvents txtProc_Staz, txtMaxProc_Staz As New NumTextBox
    Private WithEvents txtBod_Smena1, txtBod_Smena2, txtBod_Smena3, txtBod_Smena4, txtBod_Smena5 As New NumTextBox
    Private WithEvents txtPros_SatiMes As New NumTextBox
    Private WithEvents txtPatekaExport As New OpstTextBox
    ''' <summary>
    ''' The only StrTextBox given a non-empty second argument; NacrtajEkran places it with an extra
    ''' label and the resource key "m-dane".
    ''' </summary>
    Private WithEvents txtPresmOdNeto As New StrTextBox(1, "DN", True, GreskaProv)

    ''' <summary>
    ''' The posting fields are plain text boxes, and their values are stored as strings without
    ''' conversion.
    ''' </summary>
    Private WithEvents txtSmetka_Zadolz, txtPodSmetka_Zadolz, txtOzn_Firma, txtKonto_Zadolz, txtPrograma As New OpstTextBox
    Private lblSifBan, lblIme_Zarab, lblSif_ZarabStaz As New Label
    ''' <summary>
    ''' Each list shows code and name together; NajdiPrikazi selects the record's entry, and
    ''' SelektiranaSifra gives back only the code when the value is saved.
    ''' </summary>
    Private WithEvents lstSifBan As New OpstBridanoComboBox("Banki", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_ZarabStaz As New OpstBridanoComboBox("Zarab", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private grboxOsn, GrBox2 As New GroupBox

    Private WithEvents txtSifra As Kluc

    Private sPoraka$ = ""

    ''' <summary>
    ''' Builds the layout in call order: a tab container, then a tab page, a container and a group,
    ''' then the fields. Each NovGroup is closed by ZavrsiGroup(624) before the next tab page
    ''' starts. The layout depends on TekParam.Drzava: "MK" gets a fuller second tab and a third tab
    ''' with the export path, while other countries get only the length-of-service fields on the
    ''' second tab.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()

        ' Without this the shared error provider has no form to draw its marks on.
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-podgr", 600, LorriBex.fontTekNum, 9)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovTabCel(MojTabCel, 520)

        NovTabEden("m-osnpod", MojTabOsnPod, MojTabCel)

        NovContainer(MojTabOsnPod)

        NovGroup(grboxOsn)

        DodPole("m-siffirma", 6, lblSifra, txtSifra)
        DodPole("m-imefirma", 30, lblIme, txtIme)

        DodPole("m-adresa", 30, lblAdresa, txtAdresa)
        DodPole("m-broj", 10, lblBroj, txtBroj)
        DodPoleDesno("m-mesto", 12, lblMesto, txtMesto)
        DodPole("m-opstina", 12, lblOpstina, txtOpstina)
        DodPoleDesno("m-kodopstina", 3, lblKod_Opstina, txtKod_Opstina)
        DodPole("m-posta", 5, lblPosta, txtPosta)
        DodPoleDesno("m-povbrtel", 3, lblPov_Br_Tel, txtPov_Br_Tel)


        DodPole("m-tel", 10, lblTelefon, txtTelefon)
        DodPoleDesno("m-fax", 10, lblFax, txtFax)
        DodPole("m-kontaktlice", 30, lblKontakt_Lice, txtKontakt_Lice)
        DodPole("m-telkontakt", 10, lblTel_Kontakt, txtTel_Kontakt)
        DodPole("m-email", 30, lblE_Mail, txtE_Mail)

        DodPole("m-dejnost", 15, lblDejnost, txtDejnost)
        DodPole("m-vidobvr", 3, lblVid_Obvrznik, txtVid_Obvrznik)


        DodPole("m-danbr", 13, lblDanocen, txtDanocen)

        ' The registration number box is laid out 8 wide for "SR" and 7 wide otherwise, while the
        ' text box itself is built with length 8 in both cases.
        If TekParam.Drzava = "SR" Then
            DodPole("m-matbr", 8, lblMat_Br, txtMat_Br)
        Else
            DodPole("m-matbr", 7, lblMat_Br, txtMat_Br)
        End If

        DodPole("m-regbr", 10, lblReg_Br, txtReg_Br)
        DodPole("m-smetka", 26, lblSmetka, txtSmetka)
        DodPole("m-banka", 30, lblSifBan, lstSifBan)


        DodPole("m-sifzarab", 30, lblSif_ZarabStaz, lstSif_ZarabStaz)

        ZavrsiGroup(624)

        ' The second tab reuses the "m-osnpod" caption key of the first tab.
        NovTabEden("m-osnpod", MojTabVtor, MojTabCel)

        NovContainer(MojTabVtor)

        NovGroup(GrBox2)

        DodPole("m-procstaz", 5, lblProc_Staz, txtProc_Staz)
        DodPoleDesno("m-maxprocstaz", 5, lblMaxProc_Staz, txtMaxProc_Staz)
        DodPole("m-nacpresstaz", 2, lblNac_Pres_Staz, txtNac_Pres_Staz)
        ' Fields from the chamber name onward, and the whole third tab with the export path, exist
        ' only for "MK".
        If TekParam.Drzava = "MK" Then
            DodPole("m-drkomora", 15, lblIme_Dr_Komora, txtIme_Dr_Komora)

            DodPole("m-bodsm1", 5, lblBod_Smena1, txtBod_Smena1)
            DodPoleDesno("m-bodsm2", 5, lblBod_Smena2, txtBod_Smena2)
            DodPole("m-bodsm3", 5, lblBod_Smena3, txtBod_Smena3)
            DodPoleDesno("m-bodsm4", 5, lblBod_Smena4, txtBod_Smena4)
            DodPole("m-bodsm5", 5, lblBod_Smena5, txtBod_Smena5)

            DodPole("m-prsatimes", 5, lblPros_SatiMes, txtPros_SatiMes)
            ' This field gets an extra label, lblDodPresmOdNeto, with text from "m-dane" next to
            ' the box.
            DodPole("m-presmodneto", 2, lblPresmOdNeto, txtPresmOdNeto, lblDodPresmOdNeto, "m-dane")
            DodPole("m-smetkazadolz", 10, lblSmetka_Zadolz, txtSmetka_Zadolz)
            DodPole("m-podsmetkazadolz", 10, lblPodSmetka_Zadolz, txtPodSmetka_Zadolz)
            DodPole("m-oznfirma", 5, lblOzn_Firma, txtOzn_Firma)
            DodPole("m-kontozad", 6, lblKonto_Zadolz, txtKonto_Zadolz)
            DodPole("m-programa", 5, lblPrograma, txtPrograma)

            ZavrsiGroup(624)

            NovTabEden("m-podzamppp", MojTabTret, MojTabCel)

            NovContainer(MojTabTret)

            NovBezGroup()

            ' Moves the current layout position down by half a step before the path field.
            NadoluTekMe(0.5)


            DodPoleMe("m-path", 25, lblPatekaExport, txtPatekaExport)


            ZavrsiNovBezGroup()
            ' The browse button is added straight to the tab instead of through DodPole; DrugoLoad
            ' later puts it beside txtPatekaExport.
            MojTabTret.Controls.Add(cmdBrowse)
        Else
            ZavrsiGroup(624)
            ZavrsiNovBezGroup()
            ' Outside "MK" the browse button is still added to the third tab, but txtPatekaExport
            ' is never placed.
            MojTabTret.Controls.Add(cmdBrowse)
        End If

    End Sub

    Private WithEvents MojTabOsnPod As New OpstEdenTabPage("")
    Private WithEvents MojTabVtor As New OpstEdenTabPage("")
    Private WithEvents MojTabTret As New OpstEdenTabPage("")

    ''' <summary>
    ''' Runs after layout, since it positions the browse button from txtPatekaExport.Top and Right.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()

        Me.ActiveControl = txtSifra
        ' The year-month and e-mail boxes get the numeric font at the LorriBex.fontGol size.
        txtTek_GodMes_Pres.Font = New System.Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)
        txtE_Mail.Font = New System.Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)

        With cmdBrowse
            .BackColor = System.Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            .Width = 30
            .Text = "..."
            .Top = txtPatekaExport.Top
            .Left = txtPatekaExport.Right + 5
            ' TabStop False keeps the button out of the Tab order, so tabbing moves between data
            ' fields only.
            .TabStop = False
        End With

        ' The path box gets size 9 of the same font.
        txtPatekaExport.Font = New System.Drawing.Font(LorriBex.fontTekNum, 9)

    End Sub

    ''' <summary>
    ''' The form asks for a fixed height of 620 whatever the country layout.
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer
        Return 620
    End Function

    ''' <summary>
    ''' Resets the record, then copies it into the controls directly, so the screen is refreshed
    ''' even if Odnovo raises no DodeliOdObj.
    ''' </summary>
    Protected Overrides Sub OdPocetok()

        MojaFirma.Odnovo()

        MojaFirma_DodeliOdObj()


        ' The key box gets focus only when it is visible and enabled, since a hidden or disabled
        ' control cannot take focus.
        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = txtSifra

    End Sub

    ''' <summary>
    ''' Copies every property of the record into its control. Setting Text does not raise Validated,
    ''' so filling the form writes nothing back into MojaFirma. Numeric properties go through CStr,
    ''' so they show in the current culture's format, the same format CDec reads when they are
    ''' saved.
    ''' </summary>
    Private Sub MojaFirma_DodeliOdObj() Handles MojaFirma.DodeliOdObj

        With MojaFirma

            txtSifra.Text = .Sifra_Firma
            txtIme.Text = .ImeFirma
            txtAdresa.Text = .Adresa
            txtBroj.Text = .Broj
            txtMesto.Text = .Mesto
            txtOpstina.Text = .Opstina
            txtPosta.Text = .Posta
            txtKod_Opstina.Text = .Kod_Opstina
            txtPov_Br_Tel.Text = .Pov_Br_Tel
            txtTelefon.Text = .Telefon
            txtFax.Text = .Fax
            txtKontakt_Lice.Text = .Kontakt_lice
            txtTel_Kontakt.Text = .Tel_Kontakt
            txtE_Mail.Text = .E_Mail
            txtDejnost.Text = .Dejnost
            txtVid_Obvrznik.Text = .Vid_Obvrznik
            txtDanocen.Text = .Danocen
            txtMat_Br.Text = .Mat_Br
            txtReg_Br.Text = .Reg_Br
            txtSmetka.Text = .Smetka
            txtProc_Staz.Text = CStr(.Proc_Staz)
            txtMaxProc_Staz.Text = CStr(.MaxProc_Staz)
            txtNac_Pres_Staz.Text = .Nac_Pres_Staz
            txtIme_Dr_Komora.Text = .Ime_Dr_Komora
            txtBod_Smena1.Text = CStr(.Bod_Smena1)
            txtBod_Smena2.Text = CStr(.Bod_Smena2)
            txtBod_Smena3.Text = CStr(.Bod_Smena3)
            txtBod_Smena4.Text = CStr(.Bod_Smena4)
            txtBod_Smena5.Text = CStr(.Bod_Smena5)
            ' The KartNsl and KartDopNsl boxes are filled and saved here but are not placed by
            ' NacrtajEkran.
            txtKartNsl1Kol.Text = .KartNsl1Kol
            txtKartNsl2Kol.Text = .KartNsl2Kol
            txtKartNsl3Kol.Text = .KartNsl3Kol
            txtKartNsl4Kol.Text = .KartNsl4Kol
            txtKartNsl5Kol.Text = .KartNsl5Kol
            txtKartDopNsl1Kol.Text = .KartDopNsl1Kol
            txtKartDopNsl2Kol.Text = .KartDopNsl2Kol
            txtKartDopNsl3Kol.Text = .KartDopNsl3Kol
            txtTek_GodMes_Pres.Text = .Tek_GodMes_Pres
            txtPros_SatiMes.Text = CStr(.Pros_SatiMes)
            txtPatekaExport.Text = .PatekaExport
            txtPresmOdNeto.Text = .Presm_OdNeto
            txtSmetka_Zadolz.Text = .Smetka_Zadolz
            txtPodSmetka_Zadolz.Text = .PodSmetka_Zadolz
            txtOzn_Firma.Text = .Ozn_Firma
            txtKonto_Zadolz.Text = .Konto_Zadolz
            txtPrograma.Text = .Programa
            ' The bank and the length-of-service list each get both code and name, so the list can
            ' show the pair.
            lstSifBan.NajdiPrikazi(.Sifra_Ban, .ImeBanka)
            lstSif_ZarabStaz.NajdiPrikazi(.Sif_ZarabStaz, .Ime_Zarab)

        End With

    End Sub

    ''' <summary>
    ''' Pattern for all Validated handlers below: each value reaches MojaFirma only after its
    ''' control loses focus and passes validation, so text still being typed is not yet in the
    ''' record.
    ''' </summary>
    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MojaFirma.ImeFirma = txtIme.Text
    End Sub

    Private Sub txtAdresa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.Validated
        MojaFirma.Adresa = txtAdresa.Text
    End Sub

    Private Sub txtBroj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBroj.Validated
        MojaFirma.Broj = txtBroj.Text
    End Sub

    ''' <summary>
    ''' Only the selected code is stored; the name shown in the list is not written back.
    ''' </summary>
    Private Sub lstSif_ZarabStaz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_ZarabStaz.Validated
        MojaFirma.Sif_ZarabStaz = lstSif_ZarabStaz.SelektiranaSifra
    End Sub

    Private Sub txtMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesto.Validated
        MojaFirma.Mesto = txtMesto.Text
    End Sub

    Private Sub txtOpstina_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpstina.Validated
        MojaFirma.Opstina = txtOpstina.Text
    End Sub

    Private Sub txtPosta_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPosta.Validated
        MojaFirma.Posta = txtPosta.Text
    End Sub

    Private Sub txtKod_opstina_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKod_Opstina.Validated
        MojaFirma.Kod_Opstina = txtKod_Opstina.Text
    End Sub

    Private Sub txtPov_br_Tel_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPov_Br_Tel.Validated
        MojaFirma.Pov_Br_Tel = txtPov_Br_Tel.Text
    End Sub

    Private Sub txtTelefon_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefon.Validated
        MojaFirma.Telefon = txtTelefon.Text
    End Sub

    Private Sub txtFax_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFax.Validated
        MojaFirma.Fax = txtFax.Text
    End Sub

    Private Sub txtKontakt_lice_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKontakt_Lice.Validated
        MojaFirma.Kontakt_lice = txtKontakt_Lice.Text
    End Sub

    Private Sub txtTel_kontakt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTel_Kontakt.Validated
        MojaFirma.Tel_Kontakt = txtTel_Kontakt.Text
    End Sub

    Private Sub txte_mail_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtE_Mail.Validated
        MojaFirma.E_Mail = txtE_Mail.Text
    End Sub

    Private Sub txtDejnost_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDejnost.Validated
        MojaFirma.Dejnost = txtDejnost.Text
    End Sub

    Private Sub txtVid_Obvrznik_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVid_Obvrznik.Validated
        MojaFirma.Vid_Obvrznik = txtVid_Obvrznik.Text
    End Sub

    Private Sub txtDanocen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDanocen.Validated
        MojaFirma.Danocen = txtDanocen.Text
    End Sub

    Private Sub txtMat_Br_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMat_Br.Validated
        MojaFirma.Mat_Br = txtMat_Br.Text
    End Sub

    Private Sub txtReg_Br_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReg_Br.Validated
        MojaFirma.Reg_Br = txtReg_Br.Text
    End Sub

    Private Sub txtSmetka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmetka.Validated
        MojaFirma.Smetka = txtSmetka.Text
    End Sub

    Private Sub txtNac_Pres_Staz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNac_Pres_Staz.Validated
        MojaFirma.Nac_Pres_Staz = txtNac_Pres_Staz.Text
    End Sub

    Private Sub txtIme_Dr_Komora_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme_Dr_Komora.Validated
        MojaFirma.Ime_Dr_Komora = txtIme_Dr_Komora.Text
    End Sub

    Private Sub txtKartNsl1Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartNsl1Kol.Validated
        MojaFirma.KartNsl1Kol = txtKartNsl1Kol.Text
    End Sub

    Private Sub txtKartNsl2Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartNsl2Kol.Validated
        MojaFirma.KartNsl2Kol = txtKartNsl2Kol.Text
    End Sub

    Private Sub txtKartNsl3Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartNsl3Kol.Validated
        MojaFirma.KartNsl3Kol = txtKartNsl3Kol.Text
    End Sub

    Private Sub txtKartNsl4Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartNsl4Kol.Validated
        MojaFirma.KartNsl4Kol = txtKartNsl4Kol.Text
    End Sub

    Private Sub txtKartNsl5Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartNsl5Kol.Validated
        MojaFirma.KartNsl5Kol = txtKartNsl5Kol.Text
    End Sub

    Private Sub txtKartDopNsl1Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartDopNsl1Kol.Validated
        MojaFirma.KartDopNsl1Kol = txtKartDopNsl1Kol.Text
    End Sub

    Private Sub txtKartDopNsl2Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartDopNsl2Kol.Validated
        MojaFirma.KartDopNsl2Kol = txtKartDopNsl2Kol.Text
    End Sub

    Private Sub txtKartDopNsl3Kol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKartDopNsl3Kol.Validated
        MojaFirma.KartDopNsl3Kol = txtKartDopNsl3Kol.Text
    End Sub

    Private Sub txtTek_GodMes_Pres_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTek_GodMes_Pres.Validated
        MojaFirma.Tek_GodMes_Pres = txtTek_GodMes_Pres.Text
    End Sub

    Private Sub txtProc_Staz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_Staz.Validated
        ' CDec reads the text in the current culture, for example "12,5" becomes 12.5 where the
        ' comma is the decimal mark. Empty or non-numeric text raises an exception here.
        MojaFirma.Proc_Staz = CDec(txtProc_Staz.Text)
    End Sub

    Private Sub txtMaxProc_Staz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxProc_Staz.Validated
        MojaFirma.MaxProc_Staz = CDec(txtMaxProc_Staz.Text)
    End Sub

    Private Sub txtBod_Smena1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBod_Smena1.Validated
        MojaFirma.Bod_Smena1 = CDec(txtBod_Smena1.Text)
    End Sub

    Private Sub txtBod_Smena2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBod_Smena2.Validated
        MojaFirma.Bod_Smena2 = CDec(txtBod_Smena2.Text)
    End Sub

    Private Sub txtBod_Smena3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBod_Smena3.Validated
        MojaFirma.Bod_Smena3 = CDec(txtBod_Smena3.Text)
    End Sub

    Private Sub txtBod_Smena4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBod_Smena4.Validated
        MojaFirma.Bod_Smena4 = CDec(txtBod_Smena4.Text)
    End Sub

    Private Sub txtBod_Smena5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBod_Smena5.Validated
        MojaFirma.Bod_Smena5 = CDec(txtBod_Smena5.Text)
    End Sub

    Private Sub txtPros_SatiMes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPros_SatiMes.Validated
        ' Same conversion as the other numeric fields: CDec on the box text, with the same culture
        ' rules.
        MojaFirma.Pros_SatiMes = CDec(txtPros_SatiMes.Text)
    End Sub

    Private Sub txtPresmOdNeto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPresmOdNeto.Validated
        MojaFirma.Presm_OdNeto = txtPresmOdNeto.Text
    End Sub

    ''' <summary>
    ''' Returns an array with a single empty string as the left-hand menu definition.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()

        Dim Pom(0) As String
        Pom(0) = ""
        Return Pom

    End Function

    Private WithEvents cmdBrowse As New Button

    ''' <summary>
    ''' Stores only the bank code from the selected list entry.
    ''' </summary>
    Private Sub lstSifBan_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifBan.Validated
        MojaFirma.Sifra_Ban = lstSifBan.SelektiranaSifra
    End Sub

    ''' <summary>
    ''' Fills the path box from a folder dialog and then gives that box focus with its text
    ''' selected. The path reaches MojaFirma only when focus leaves the box and
    ''' txtPatekaExport_Validated checks it.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Dim fbd As New FolderBrowserDialog

        With fbd
            .ShowNewFolderButton = True
            .Description = resTek.GetStrRob("por_izb_dir_mppp")
            ' Browsing starts at the computer root, so every drive can be reached; the dialog can
            ' also create a new folder.
            .RootFolder = Environment.SpecialFolder.MyComputer
        End With

        If fbd.ShowDialog() = DialogResult.OK Then
            ' If the dialog is cancelled, the existing text is left as it is.
            txtPatekaExport.Text = fbd.SelectedPath
        End If

        Me.ActiveControl = txtPatekaExport
        txtPatekaExport.SelectAll()

    End Sub

    ''' <summary>
    ''' Returns everything up to and including the last backslash. For "C:\Data\file.txt" the last
    ''' backslash is at index 7, br becomes 8, and the result is "C:\Data\". With no backslash, -1 +
    ''' 1 gives 0 and the result is an empty string.
    ''' </summary>
    Public Function SamoPateka(Pateka As String) As String

        Dim br As Integer
        ' The string "\" is converted to a one-character Char array for LastIndexOfAny.
        br = Pateka.LastIndexOfAny("\")
        br += 1

        Return Pateka.Substring(0, br)

    End Function

    ''' <summary>
    ''' Returns what follows the last backslash. For "C:\Data\file.txt" (length 16), br is 8, and
    ''' Substring(8, 8) gives "file.txt". With no backslash, br is 0 and the whole string comes
    ''' back.
    ''' </summary>
    Public Function SamoImeFajl(Pateka As String) As String

        Dim br As Integer
        br = Pateka.LastIndexOfAny("\")
        br += 1

        Return Pateka.Substring(br, Len(Pateka) - br)

    End Function


    ''' <summary>
    ''' Stores the trimmed path only if it names an existing folder, and otherwise stores an empty
    ''' string. An empty box clears the stored path without any message. Only the stored value is
    ''' cleared, so the box can still show the rejected path.
    ''' </summary>
    Private Sub txtPatekaExport_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPatekaExport.Validated

        Dim sPom As String = txtPatekaExport.Text.Trim
        Dim bValidDir As Boolean = False

        If sPom <> "" Then

            Try
                ' The DirectoryInfo constructor can throw on a malformed path, such as one with
                ' invalid characters. That case reaches the general Catch, while a well-formed
                ' path to a missing folder just gives Exists = False.
                Dim dir As New System.IO.DirectoryInfo(sPom)
                If dir.Exists Then
                    bValidDir = True
                End If

            Catch ex As IO.IOException
                ' After an exception the user sees two messages: this exception box first, then
                ' the general path error below.
                MsgBox("Greshka vo parametrite za MPIN:" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "IO EXCEPTION")
                bValidDir = False
            Catch ex As Exception
                MsgBox("Greshka vo parametrite za MPIN:" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "EXCEPTION")
                bValidDir = False
            End Try

            If Not bValidDir Then
                MsgBox(resTek.GetString("greskamppp"))
            End If

        End If
        ' Every failure case (missing folder, I/O error or any other exception) ends here and
        ' stores an empty path.
        If Not bValidDir Then sPom = ""
        MojaFirma.PatekaExport = sPom
    End Sub

    ''' <summary>
    ''' The posting fields are stored as the raw box text, with no trimming or conversion.
    ''' </summary>
    Private Sub txtSmetka_Zadolz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmetka_Zadolz.Validated
        MojaFirma.Smetka_Zadolz = txtSmetka_Zadolz.Text
    End Sub

    Private Sub txtPodSmetka_Zadolz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPodSmetka_Zadolz.Validated
        MojaFirma.PodSmetka_Zadolz = txtPodSmetka_Zadolz.Text
    End Sub

    Private Sub txtOzn_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOzn_Firma.Validated
        MojaFirma.Ozn_Firma = txtOzn_Firma.Text
    End Sub

    ''' <summary>
    ''' The handler name's casing differs from the field name, but Handles binds it to
    ''' txtKonto_Zadolz, so it still runs.
    ''' </summary>
    Private Sub txtkonto_Zadolz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKonto_Zadolz.Validated
        MojaFirma.Konto_Zadolz = txtKonto_Zadolz.Text
    End Sub

    Private Sub txtPrograma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrograma.Validated
        ' Last of the Validated handlers; like the others, it copies the box text into the record
        ' when focus leaves the box.
        MojaFirma.Programa = txtPrograma.Text
    End Sub


End Class
