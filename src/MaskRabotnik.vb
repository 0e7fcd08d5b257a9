' Data-entry form for one employee record held in a shared BazaRabotnik object. NacrtajEkran
' builds up to three tabs of grouped fields, and which fields appear depends on TekParam settings
' (country, program option, several "D" flags) and on the salary privilege. DrugoLoad then adjusts
' sizes and positions and fills the language list. Values travel both ways: the object's
' DodeliOdObj event copies every property into the controls, and each control's Validated handler
' writes its own value back into MoiRabotnik. DrugoProveriAkc checks permission and asks about
' duplicate identity numbers and names, and a picture box with a context menu loads, clears and
' resizes a photo stored as bytes on the object.
Imports System.IO

Public Class MaskRabotnik
    ''' <summary>
    ''' Shared record behind every field. Because it is declared WithEvents, its DodeliOdObj event
    ''' reaches MoiRabotnik_DodeliOdObj once the constructor assigns it.
    ''' </summary>
    Private WithEvents MoiRabotnik As BazaRabotnik

	''' <summary>
	''' Shared by the StrTextBox and BridanoSifra fields that receive it in their constructors.
	''' NacrtajEkran points its ContainerControl at this form before any field is placed.
	''' </summary>
	Private GreskaProv As New ErrorProvider
	Private lblSifra As New Label
	Private lblIme As New Label
	Private lblDodIme As New Label
	Private lblSifra_Oe As New Label
    Private lblSif_Opst_Rab As New Label
	Private lblSif_Opst_Zivee As New Label
	Private lblMat_Br As New Label
	Private lblReg_Br As New Label
	Private lblDali_Danok As New Label
	Private lblRabMesto As New Label
	Private lblSmeni_Rab As New Label
	Private lblNacin_Ispl As New Label
	Private lblSif_Banka As New Label
	Private lblRab_Smetka As New Label
	Private lblInvalid As New Label
	Private lblBr_Boda As New Label
	Private lblKoef_Sloz As New Label
	Private lblStaz_PrMes As New Label
	Private lblStaz_PrGod As New Label
    Private lblSifra_Firma As New Label
    Private lblDodSifra_Firma As New Label
    Private lblDodClenVtorPenzStolb As New Label
    Private lblPov_Smetka As New Label
    Private lblPol As New Label
    Private lblDodPol As New Label
    Private lblVid_Staz As New Label
    Private lblProc_0047 As New Label
    Private lblProc_BenStaz As New Label
    Private lblDog_brutoplata As New Label
    Private lblIsplSiteLica As New Label
    Private lblDaliRakov As New Label
    Private lblDatumRag As New Label
    Private lblMestoRag As New Label
    Private lblSif_Progr As New Label
    Private lblSif_RabMesto As New Label
    Private lblSif_StrSprema As New Label
    Private lblSif_Obraz As New Label
    Private lblSif_StsrabMesto As New Label
    Private lblAdresa As New Label
    Private lblAdresa2 As New Label
    Private lblTelefon_Doma As New Label
    Private lblTelefon_Mob As New Label
    Private lblemail_adr As New Label
    Private lblBr_Obleka As New Label
    Private lblBr_Cevli As New Label
    Private lblBr_Kapa As New Label
    Private lblBr_Dogovor_Rab As New Label
    Private lblBracen_Sts As New Label
    Private lblKrvna_Grupa As New Label
    Private lblBracenSts As New Label
    Private lblBr_ZdrLeg As New Label
    Private lblVeroIsp As New Label
    Private lblVeroIspOpis As New Label
    Private lblDaliRakovOpis As New Label
    Private lblDodDaliDanok As New Label
    Private lblDodSmeni_Rab As New Label
    Private lblDodNacin_Ispl As New Label
    Private lblDodInvalid As New Label
    Private lblDodIsplSiteLica As New Label
    Private lblId_Card As New Label
    Private lblVozDozvol As New Label
    Private lblDodVozDozvol As New Label

	''' <summary>
	''' Each combo is bound to a named code list. Its Validated handler reads SelektiranaSifra, and
	''' DodeliOdObj shows a code and name pair through NajdiPrikazi.
	''' </summary>
	Private WithEvents lstSifra_Oe As New OpstBridanoComboBox("OrgEd", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_Opst_Rab As New OpstBridanoComboBox("Opstini", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
	Private WithEvents lstSif_Opst_Zivee As New OpstBridanoComboBox("Opstini", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_Progr As New OpstBridanoComboBox("Programi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_RabMesto As New OpstBridanoComboBox("RabMesta", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_StrSprema As New OpstBridanoComboBox("StrSprema", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_Obraz As New OpstBridanoComboBox("Obrazovanie", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_StsRabMesto As New OpstBridanoComboBox("StsRabMesto", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    ''' <summary>
    ''' The first constructor argument matches the length of the matching record field, for example
    ''' 50 for addresses and 13 for the identity number. Fields given Nothing instead of GreskaProv
    ''' get no shared error provider.
    ''' </summary>
    Private WithEvents txtAdresa As New StrTextBox(50, "", True, GreskaProv)
    Private WithEvents txtAdresa2 As New StrTextBox(50, "", True, GreskaProv)
    Private WithEvents txtTelefon_Doma As New StrTextBox(20, "", True, GreskaProv)
    Private WithEvents txtTelefon_Mob As New StrTextBox(20, "", True, GreskaProv)
    Private WithEvents txtemail_adr As New StrTextBox(30, "", True, GreskaProv)
    Private WithEvents txtBr_Obleka As New StrTextBox(5, "", True, GreskaProv)
    Private WithEvents txtBr_Cevli As New StrTextBox(5, "", True, GreskaProv)
    Private WithEvents txtBr_Kapa As New StrTextBox(5, "", True, GreskaProv)
    Private WithEvents txtBr_Dogovor_Rab As New StrTextBox(20, "", True, GreskaProv)
    Private WithEvents txtBracen_Sts As New StrTextBox(1, "123 ", True, GreskaProv)
    Private WithEvents txtKrvna_Grupa As New StrTextBox(5, "", True, GreskaProv)
    Private WithEvents txtDatumRag As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtMestoRag As New StrTextBox(50, "", True, GreskaProv)
    Private WithEvents txtMat_Br As New StrTextBox(13, "", True, GreskaProv)
    Private WithEvents txtReg_Br As New StrTextBox(10, "", True, GreskaProv)
    Private WithEvents txtDali_Danok As New StrTextBox(1, "PNKLVTSZBD", True, GreskaProv)
    Private WithEvents txtRabMesto As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtSmeni_Rab As New StrTextBox(1, "54321 ", True, GreskaProv)
    Private WithEvents txtNacin_Ispl As New StrTextBox(1, "54321 ", True, GreskaProv)
    Private WithEvents txtRab_Smetka As New StrTextBox(25, "", True, GreskaProv)
    ''' <summary>
    ''' Numeric boxes are read back with Konv.ObjVoDec or Konv.ObjVoInt, so their text is converted
    ''' only when the user leaves the box.
    ''' </summary>
    Private WithEvents txtDog_brutoplata As New NumTextBox
    Private WithEvents txtInvalid As New StrTextBox(1, "DN", True, GreskaProv)
    Private WithEvents txtBr_Boda As New NumTextBox
    Private WithEvents txtStaz_PrMes As New NumTextBox
    Private WithEvents txtStaz_PrGod As New NumTextBox
    Private WithEvents txtMes_Prom_Staz As New NumTextBox
    Private WithEvents txtKoef_Sloz As New NumTextBox
    Private WithEvents txtBr_ZdrLeg As New StrTextBox(12, "", True, GreskaProv)
    Private WithEvents txtDaliRakov As New StrTextBox(1, "DN", True, GreskaProv)
	''' <summary>
	''' Receives lblDodSifra_Firma, the same label that DodPole puts next to it. DrugoLoad later
	''' sets that label's font and width, and OdPocetok clears it.
	''' </summary>
	Private WithEvents txtSifra_Firma As New BridanoSifra("Firmi", 4, lblDodSifra_Firma, GreskaProv)
    Private lblSif_Zarab As New Label
    Private lblIme_Zarab As New Label
    ''' <summary>
    ''' This field is placed on screen only when daliZarabVoRab is "D". DodeliOdObj and its
    ''' Validated handler still read and write Sif_Zarab in every case.
    ''' </summary>
    Private WithEvents txtSif_Zarab As New BridanoSifra("Zarab", 6, lblIme_Zarab, GreskaProv, False)
    Private WithEvents txtPov_Smetka As New OpstTextBox
    Private WithEvents txtPol As New OpstTextBox
    ''' <summary>
    ''' Created with Nothing as the error provider. DrugoLoad also sets MaxLength to 4 on it.
    ''' </summary>
    Private WithEvents txtVid_Staz As New StrTextBox(4, "", True, Nothing)
    Private WithEvents txtProc_0047 As New NumTextBox
    Private WithEvents txtProc_BenStaz As New NumTextBox
    Private WithEvents lstSif_Banka As New OpstBridanoComboBox("Banki", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtId_Card As New StrTextBox(14, "", True, Nothing)
    Private WithEvents txtVoz_Dozvol As New StrTextBox(1, "ABCDE ", True, Nothing)
    Private WithEvents txtVero_Isp As New StrTextBox(1, "4321", True, Nothing)
    Private grboxOsn As New System.Windows.Forms.GroupBox
    Private grboxDrugo As New System.Windows.Forms.GroupBox
    Private grboxTreto As New System.Windows.Forms.GroupBox
    Private grboxDodatno1 As New System.Windows.Forms.GroupBox
    Private grboxDodatno2 As New System.Windows.Forms.GroupBox
    Private grboxDodatno3 As New System.Windows.Forms.GroupBox
    Private grboxDodatno4 As New System.Windows.Forms.GroupBox
    'SR
    Private WithEvents txtIsplSiteLica As New StrTextBox(1, "DN", True, GreskaProv)
    ''' <summary>
    ''' Created in the constructor rather than here, because it needs MoiRabotnik and the base
    ''' form's navigation buttons.
    ''' </summary>
    Private WithEvents txtSifra As Kluc
    Private sPoraka As String = ""
    ''' <summary>
    ''' Set once in DrugoLoad from ProveriFirmi. txtSifra_Firma_Validated uses it to decide whether
    ''' to pull focus back to an empty firm code.
    ''' </summary>
    Private bImaFirmi As Boolean = False

    ''' <summary>
    ''' MojTabVtor is built only when the program option is not Plata or the country is KS.
    ''' MojTabTret is built only outside KS.
    ''' </summary>
    Private WithEvents MojTabOsnPod As New OpstEdenTabPage("")
    Private WithEvents MojTabVtor As New OpstEdenTabPage("")
    Private WithEvents MojTabTret As New OpstEdenTabPage("")

    Private WithEvents pboxSlika As New PictureBox
    Private WithEvents DesnoMeniSlika As New ContextMenu
    ''' <summary>
    ''' Holds the raw SlikaRabPodigni parameter string, read once when the form is constructed. The
    ''' constructor turns photo loading on only when it equals "D".
    ''' </summary>
    Private bSlikaRabPodigni As String = TekParam.ZemiStr("SlikaRabPodigni")
    ''' <summary>
    ''' Cleared in the constructor when the user lacks the VnesPlata privilege. This hides the
    ''' agreed gross salary and point-count fields, although DodeliOdObj still fills them.
    ''' </summary>
    Private bMozeVnesPlata As Boolean = True
    Private lblOpis As New Label
    Private WithEvents txtOpis As New OpstTextBoxMulti

    Private lblJazik As New Label
    Private lblImeJazik As New Label
    Private WithEvents lstJazik As New OpstChkListBox
    ''' <summary>
    ''' Local copy of the checked language codes. DodeliOdObj fills it from the record, and
    ''' lstJAzik_Validated replaces it from the list.
    ''' </summary>
    Private sJazici() As String

    Private lblId_Card1 As New Label
    Private lblImeKor As New Label
    ''' <summary>
    ''' Used in place of txtId_Card when the DaliKartKorRab parameter is "D". Both boxes write the
    ''' same IdCard property.
    ''' </summary>
    Private WithEvents txtId_Card1 As New BridanoSifra("KartKor", 8, lblImeKor, Nothing)
    Private lblKonfFile As New Label
    Private WithEvents txtKonfFile As New OpstTextBox
    Private lblStepen_Zgol As New Label
    Private WithEvents txtStepen_Zgol As New NumTextBox()
    Private lblSatiPrekuvremeni As New Label
    Private WithEvents txtSatiPrekuvremeni As New NumTextBox()
    Private lblBonovi As New Label
    Private WithEvents txtBonovi As New NumTextBox()
    Private lblPrevoz As New Label
    Private WithEvents txtPrevoz As New NumTextBox()
    Private lblRedosled As New Label
	Private WithEvents txtRedosled As New NumTextBox()
    ''' <summary>
    ''' Parameter string that controls whether the Sif_Zarab field and the DaliRakov field are
    ''' shown. It also sets how wide lblDodSifra_Firma is.
    ''' </summary>
    Private daliZarabVoRab As String = TekParam.ZemiStr("Sif_ZarabVoRab")

	''' <summary>
	''' Keeps the passed record, creates the key field bound to it, and applies the photo and salary
	''' settings before the screen is built.
	''' </summary>
	Public Sub New(ByVal LokObj As BazaRabotnik, ByVal AktMoznost As String)
		MyBase.New(LokObj, AktMoznost)
		InitializeComponent()

        ' Assigning the WithEvents field here connects DodeliOdObj to this form, so no refresh
        ' reaches the controls before this line.
        MoiRabotnik = LokObj
        MoiRabotnik.ImeBridanoSifra = True
        ' The key field is given the record and the four navigation buttons, so browsing between
        ' records goes through it.
        txtSifra = New Kluc("Rabotnik", 5, MoiRabotnik, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
        ' Only the exact string "D" turns photo loading on. Any other value leaves DigniSlikaDali
        ' untouched, and PodigniSlika then clears the picture box.
        If bSlikaRabPodigni = "D" Then
            MoiRabotnik.DigniSlikaDali = True
        End If
        ' ProvPrivKoncept returns a string, and only "N" removes salary entry. Any other answer
        ' keeps bMozeVnesPlata True.
        If TekKorisnik.ProvPrivKoncept(Korisnik.PrivKoncept.VnesPlata) = "N" Then
            bMozeVnesPlata = False
        End If
    End Sub

    ''' <summary>
    ''' Lays out the form. Fields are added in the order of the DodPole calls, each group is opened
    ''' with NovGroup and closed with ZavrsiGroup, and a new container is started for each tab.
    ''' Reordering the calls changes the on-screen order and the tab order.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        ' Must come before any field is added, so that error icons from the StrTextBoxes are drawn
        ' on this form.
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-rab", 650, "Tahoma", 9, 750)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovTabCel(MojTabCel, 556)
        NovTabEden("m-osnpod", MojTabOsnPod, MojTabCel)

        NovContainer(MojTabOsnPod)
        NovGroup(grboxOsn)
        DodPole("m-sifrab", 6, lblSifra, txtSifra)

        DodPole("m-imerab", 22, lblIme, txtIme)

        DodPole("m-sifoe", 22, lblSifra_Oe, lstSifra_Oe)
        DodPole("m-opstrab", 22, lblSif_Opst_Rab, lstSif_Opst_Rab)
        DodPole("m-opstzivee", 22, lblSif_Opst_Zivee, lstSif_Opst_Zivee)

        DodPole("m-matbr", 12, lblMat_Br, txtMat_Br)
        DodPoleDesno("m-regbr", 10, lblReg_Br, txtReg_Br)
        ' KS uses a different resource key ("m-doddalidan2") for the description label beside the
        ' tax flag. The field itself is the same in both branches.
        If TekParam.Drzava = "KS" Then
            DodPole("m-plakadanok", 2, lblDali_Danok, txtDali_Danok, lblDodDaliDanok, "m-doddalidan2")
        Else
            DodPole("m-plakadanok", 2, lblDali_Danok, txtDali_Danok, lblDodDaliDanok, "m-doddalidan")
        End If

        ' Adds a little vertical space, then makes the tax description label 5 pixels taller and
        ' coloured, so its longer text stands out. DrugoLoad later widens it to 457.
        NadoluTek(0.5)
        lblDodDaliDanok.Height += 5
        lblDodDaliDanok.BackColor = Color.PowderBlue
        DodPole("m-invalid", 2, lblInvalid, txtInvalid, lblDodInvalid, "m-dane")
        
        ' Only one of the two identity-card fields is placed on screen. DodeliOdObj makes the same
        ' DaliKartKorRab test, so it fills whichever field is visible.
        If TekParam.ZemiStr("DaliKartKorRab") = "D" Then
            DodPoleDesno("m-idcard", 10, lblId_Card1, txtId_Card1)
        Else
            DodPoleDesno("m-idcard", 14, lblId_Card, txtId_Card)
        End If

        If bMozeVnesPlata Then
            DodPole("m-dogbplata", 8, lblDog_brutoplata, txtDog_brutoplata)
            DodPoleDesno("m-brboda", 10, lblBr_Boda, txtBr_Boda)
        End If

        ' The free-text work place field appears for country SR or when prikplspisok is "D".
        ' Otherwise it is never shown, yet it is still filled from the record.
        If TekParam.Drzava = "SR" Or TekParam.ZemiStr("prikplspisok") = "D" Then
            DodPole("m-rabmest", 15, lblRabMesto, txtRabMesto)
        End If

        DodPole("m-koefsloz", 4, lblKoef_Sloz, txtKoef_Sloz)
        DodPoleDesno("m-rabvosmeni", 2, lblSmeni_Rab, txtSmeni_Rab, lblDodSmeni_Rab, "m-12345")
        ' Service length is entered either in months or in years, depending on StazVoMeseci. Both
        ' fields write the same Staz_Vk value, and DodeliOdObj fills only the one that matches.
        If TekParam.StazVoMeseci = "D" Then
            DodPole("m-stazprmes", 4, lblStaz_PrMes, txtStaz_PrMes)
        Else
            DodPole("m-stazprgod", 4, lblStaz_PrGod, txtStaz_PrGod)
        End If
        DodPoleDesno("m-brzdrleg", 12, lblBr_ZdrLeg, txtBr_ZdrLeg)
        DodPole("m-banka", 17, lblSif_Banka, lstSif_Banka)
        DodPoleDesno("m-konffile", 5, lblKonfFile, txtKonfFile)
        DodPole("m-nacispl", 2, lblNacin_Ispl, txtNacin_Ispl, lblDodNacin_Ispl, "m-dodnacispl")
        DodPole("m-stednaknis", 12, lblRab_Smetka, txtRab_Smetka)
        DodPoleDesno("m-povmetka", 10, lblPov_Smetka, txtPov_Smetka)

        ' The picture box is added inside grboxOsn before the group is closed, so it sits among
        ' the basic fields.
        NacrtajSlika(grboxOsn)
        ZavrsiGroup(664)

        NovGroup(grboxDrugo)
        ' An empty resource key is passed for the description, because the BridanoSifra field
        ' writes its own label.
        DodPole("m-siffirma", 4, lblSifra_Firma, txtSifra_Firma, lblDodSifra_Firma, "")


        If Me.daliZarabVoRab = "D" Then
            DodPoleDesnoOpis("m-sifzarskr", 3, lblSif_Zarab, Me.txtSif_Zarab, lblIme_Zarab, 20)
        End If

        ZavrsiGroup(664)

        ' The third group is not built for KS, yet DrugoLoad still moves grboxTreto up by 20.
        If TekParam.Drzava <> "KS" Then
            NovGroup(grboxTreto)
            DodPole("m-pol", 2, lblPol, txtPol, lblDodPol, "m-dodpol")
            DodPoleDesno("m-vidstaz", 4, lblVid_Staz, txtVid_Staz)
            DodPole("m-proc0047", 5, lblProc_0047, txtProc_0047)
            DodPoleDesno("m-procbenstaz", 5, lblProc_BenStaz, txtProc_BenStaz)
            ' Places txtStepen_Zgol on the same row as txtProc_BenStaz and reuses that field's
            ' label instead of having a label of its own.
            DodPoleDesnoTxtOdPreth(5, lblProc_BenStaz, txtStepen_Zgol, txtProc_BenStaz)
            ZavrsiGroup(664)
        End If


        ' Example: with program option Plata and country MK, this tab is skipped. With country KS
        ' it is built but holds only the program list.
        If TekParam.ProgramOpciiMenija <> LorriBex.OpcProgram.Plata OrElse TekParam.Drzava = "KS" Then
            NovTabEden("m-dodatno", MojTabVtor, MojTabCel)
            NovContainer(MojTabVtor)
            NovGroup(grboxDodatno1)
            If TekParam.Drzava = "KS" Then
                DodPole("m-sifprogr", 30, lblSif_Progr, lstSif_Progr)
                ZavrsiGroup(624)
            Else
                DodPole("m-sifprogr", 30, lblSif_Progr, lstSif_Progr)
                DodPole("m-sifrabmesto", 30, lblSif_RabMesto, lstSif_RabMesto)
                DodPole("m-sifstrsprema", 30, lblSif_StrSprema, lstSif_StrSprema)
                DodPole("m-sifobraz", 30, lblSif_Obraz, lstSif_Obraz)
                DodPole("m-sifstsrabmesto", 30, lblSif_StsrabMesto, lstSif_StsRabMesto)
                ZavrsiGroup(624)

                NovGroup(grboxDodatno2)
                DodPole("DatumRag", 10, lblDatumRag, txtDatumRag)
                DodPoleDesno("m-mestorag", 13, lblMestoRag, txtMestoRag)
                DodPole("m-adresa", 30, lblAdresa, txtAdresa)
                DodPole("m-adresa2", 30, lblAdresa2, txtAdresa2)
                DodPole("m-teldoma", 13, lblTelefon_Doma, txtTelefon_Doma)
                DodPoleDesno("m-telmob", 13, lblTelefon_Mob, txtTelefon_Mob)
                DodPole("m-email", 15, lblemail_adr, txtemail_adr)
                ZavrsiGroup(624)

                NovGroup(grboxDodatno3)
                DodPole("m-brobleka", 5, lblBr_Obleka, txtBr_Obleka)
                DodPoleDesno("m-brcevli", 5, lblBr_Cevli, txtBr_Cevli)
                DodPole("m-brkapa", 5, lblBr_Kapa, txtBr_Kapa)
                ZavrsiGroup(624)

                NovGroup(grboxDodatno4)
                DodPoleOpis("m-bracensts", 5, lblBracen_Sts, txtBracen_Sts, lblBracenSts, 25)
                DodPole("m-krvnagrupa", 5, lblKrvna_Grupa, txtKrvna_Grupa)
                DodPoleDesno("m-vozdozvol", 2, lblVozDozvol, txtVoz_Dozvol, lblDodVozDozvol, "m-kateg_vozdoz")
                DodPoleOpis("m-veroisp", 5, lblVeroIsp, txtVero_Isp, lblVeroIspOpis, 25)
                ' The hours field is added only when DaliSaem is "D".
                If TekParam.ZemiStr("DaliSaem") = "D" Then
                    DodPole("m-satipocsost", 7, lblSatiPrekuvremeni, txtSatiPrekuvremeni)
                End If
                ZavrsiGroup(624)
            End If
        End If

        ' The title key "m-dodatno" is the same one used for the second tab.
        If TekParam.Drzava <> "KS" Then
            NovTabEden("m-dodatno", MojTabTret, MojTabCel)
            NovContainer(MojTabTret)
            ' In Plata mode the second tab does not exist, so the program list is placed here
            ' instead. That way it appears exactly once in every non-KS layout.
            If TekParam.ProgramOpciiMenija = LorriBex.OpcProgram.Plata Then
                DodPoleMe("m-sifprogr", 30, lblSif_Progr, lstSif_Progr)
            End If
            DodPoleMe("m-bonovi", 10, lblBonovi, txtBonovi)
            DodPoleMe("m-prevoz", 10, lblPrevoz, txtPrevoz)
            DodPoleMe("m-redosled", 10, lblRedosled, txtRedosled)
            DodPoleMe("m-opis", 35, lblOpis, txtOpis)
            DodPoleMe("m-imejazik", 5, lblJazik, lstJazik)
            ' Adds 7 units of space before the DaliRakov flag, which appears only when
            ' daliZarabVoRab is "D".
            If Me.daliZarabVoRab = "D" Then
                NadoluTek(7)
                DodPoleMe("m-rakov", 2, lblDaliRakov, txtDaliRakov, lblDaliRakovOpis, "m-dane")
            End If
            If TekParam.ZemiStr("DaliPrisuten") = "D" Then
                DodPoleMe("m-pristekmesec", 2, lblIsplSiteLica, txtIsplSiteLica, lblDodIsplSiteLica, "m-dane")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after the layout is built. It sets the starting focus, adjusts sizes and positions, and
    ''' loads the language list and the firm count.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
        Me.lblDodSifra_Firma.Font = New Font(LorriBex.fontTek, 10)
        ' When the zarab field is shown, the firm name label is cut to 105 so both fit on one row.
        ' Otherwise it gets 300.
        If Me.daliZarabVoRab = "D" Then
            lblDodSifra_Firma.Width = 105
        Else
            lblDodSifra_Firma.Width = 300
        End If
        lblBracenSts.Text = (modPrv.resTek.GetStrRob("m-bracenstatus"))
        Me.lblVeroIspOpis.Text = (modPrv.resTek.GetStrRob("m-veropis"))
        txtemail_adr.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)

        ' Runs a COUNT query every time the form loads. On a database error it shows a message and
        ' leaves the flag False.
        Me.bImaFirmi = ProveriFirmi()

        ' These plain OpstTextBox fields have no length in their constructors, so their limits are
        ' set here: 24 for Pov_Smetka and 1 for Pol.
        txtPov_Smetka.MaxLength = 24
        ' Nudges the second and third groups up by 10 and 20 pixels to close gaps left by the
        ' layout routines.
        grboxDrugo.Top -= 10
        txtPol.MaxLength = 1
        txtVid_Staz.MaxLength = 4
        grboxTreto.Top -= 20
        Me.lblDodNacin_Ispl.Width = 380
        Me.lblDodDaliDanok.Width = 457

        ' Replaces the grey background that NacrtajSlika set earlier with a light tint.
        Me.pboxSlika.BackColor = Drawing.Color.FromArgb(214, 214, 231)
        ' The context menu is built here, so its four items are attached only once, when the form
        ' loads.
        SrediDesnoMeniSlika()
        Me.txtSifra.VoForma = Me
        Me.lstSif_Progr.Font = New Font(LorriBex.fontTekLat, LorriBex.fontGol)
        Me.txtOpis.Height = 130
        Me.txtOpis.TabStop = True

        ' Must come after txtOpis.Height is set to 130. The language list and its label are placed
        ' 5 pixels below the description's new bottom edge.
        lstJazik.Top = txtOpis.Bottom + 5
        lblJazik.Top = txtOpis.Bottom + 5
        lstJazik.Width = 205
        lstJazik.Height = 90
        ' The checkbox list is filled from the "Jazici" code list. DodeliOdObj then checks entries
        ' through CekirajOdLista.
        lstJazik.PopolniLista("Jazici")
    End Sub

    ''' <summary>
    ''' Starts a new entry. It resets the record, clears the photo, pushes the blank values into
    ''' every control by calling the refresh handler directly, and then returns focus to the key.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MoiRabotnik.Odnovo()
        pboxSlika.Image = Nothing
        ' Called directly because the controls have to reflect the reset record even if Odnovo
        ' raises no DodeliOdObj.
        MoiRabotnik_DodeliOdObj()
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
        ' Cleared after the refresh so the firm description starts blank on a new entry.
        Me.lblDodSifra_Firma.Text = ""
    End Sub

    ''' <summary>
    ''' Returns False to stop the pending action. Permission is checked first; then the identity
    ''' number and the name are checked for duplicates, and the user is asked whether to go on.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim sifWgolema As Integer
        Dim Odg As String

        ' Uses the org unit, firm and state currently held in the record, so the values must
        ' already have been written back by the Validated handlers.
        If Not TekKorisnik.ProvDozvOrgTip(MoiRabotnik.Sifra_Oe, MoiRabotnik.Sifra_Firma, MoiRabotnik.SostObj, False) Then
            Korisnik.NemaPriv()
            Return False
        End If
        Dim resTekst As ResN = ResNasi.ResPrasDaj
        Odg = resTekst.GetStrRob("prodolzi")
        ' When another record has the same identity number, sifWgolema receives its code. Example:
        ' code 17 builds the text "17.   " plus the "prodolzi" prompt, with No as the default
        ' answer.
        If Not BazaRabotnik.ProveriDuplMaticen(MoiRabotnik.Mat_Br, MoiRabotnik.Sifra_Rab, sifWgolema) Then
            If Not Msg.Pras("dpl-matbr", CStr(sifWgolema) + ".   " + Odg, DaNe.Ne, True) Then
                txtMat_Br.Focus()
                Return False
            End If
        End If

        ' Same check for the full name, reusing sifWgolema. Answering No sends focus to the name
        ' field and blocks the action.
        If Not BazaRabotnik.ProveriDuplImePrezime(MoiRabotnik.ImeRab, MoiRabotnik.Sifra_Rab, sifWgolema) Then
            If Not Msg.Pras("dpl-imerab", CStr(sifWgolema) + ".   " + Odg, DaNe.Ne, True) Then
                txtIme.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Copies the record into the controls whenever the object raises DodeliOdObj, and OdPocetok
    ''' calls it as well. When the user may not see the record, it cancels and shows only the name,
    ''' org unit and firm.
    ''' </summary>
    Private Sub MoiRabotnik_DodeliOdObj() Handles MoiRabotnik.DodeliOdObj
        With Me.MoiRabotnik
            Me.txtSifra.Text = .Sifra_Rab
            'prethodni vrednosti
            Dim lokSifOrg As String = .Sifra_Oe
            ' These three values are read before Ponisti_Akc runs, so the controls show them as
            ' they were when the event fired, whatever the cancel does to the record.
            Dim lokImeOrg As String = .ImeOrg
            Dim lokImeRab As String = .ImeRab
            Dim lokSifFirma As String = .Sifra_Firma

            ' A record in the Nedefiniran state skips the permission check, so a blank record
            ' after Odnovo always fills the form.
            If .SostObj <> SostDataObj.Nedefiniran AndAlso Not TekKorisnik.ProvDozvOrgTip(.Sifra_Oe, .Sifra_Firma, .SostObj, False) Then
                Korisnik.NemaPriv()
                Call Ponisti_Akc(True)
                Me.txtIme.Text = lokImeRab
                Me.lstSifra_Oe.NajdiPrikazi(lokSifOrg, lokImeOrg)
                Me.txtSifra_Firma.Text = lokSifFirma
                ' Leaving here also skips the photo, the languages and the Prisuten_TekMesec flag
                ' below.
                Exit Sub
            Else
                Me.txtIme.Text = MoiRabotnik.ImeRab
                Me.lstSifra_Oe.NajdiPrikazi(.Sifra_Oe, .ImeOrg)
                Me.lstSif_Opst_Rab.NajdiPrikazi(.Sif_Opst_Rab, .ImeOpstRab)
                Me.lstSif_Opst_Zivee.NajdiPrikazi(.Sif_Opst_Zivee, .ImeOpstZivee)

                Me.lstSif_Progr.NajdiPrikazi(.Sif_Progr, .ImeProgr)
                Me.lstSif_RabMesto.NajdiPrikazi(.Sif_RabMesto, .ImeRabMesto)
                Me.lstSif_StrSprema.NajdiPrikazi(.Sif_StrSprema, .ImeStrSprema)
                Me.lstSif_Obraz.NajdiPrikazi(.Sif_Obraz, .ImeObraz)
                Me.lstSif_StsRabMesto.NajdiPrikazi(.Sif_StsRabMesto, .ImeStsRabMesto)
                Me.txtAdresa.Text = .Adresa
                Me.txtAdresa2.Text = .Adresa2
                Me.txtTelefon_Doma.Text = .Telefon_Doma
                Me.txtTelefon_Mob.Text = .Telefon_Mob
                Me.txtBr_Obleka.Text = .Br_Obleka
                Me.txtBr_Cevli.Text = .Br_Cevli
                Me.txtBr_Kapa.Text = .Br_Kapa
                Me.txtBr_Dogovor_Rab.Text = .Br_Dogovor_Rab
                Me.txtBracen_Sts.Text = .Bracen_Sts
                Me.txtKrvna_Grupa.Text = .Krvna_Grupa
                Me.txtemail_adr.Text = .email_Adr
                ' A date field, so it takes the record's value directly rather than as text.
                Me.txtDatumRag.Value = .DatumRag
                Me.txtMestoRag.Text = .MestoRag

                Me.txtMat_Br.Text = .Mat_Br
                Me.txtReg_Br.Text = .Reg_Br
                Me.txtDali_Danok.Text = .Dali_Danok
                Me.txtRabMesto.Text = .RabMesto

                Me.txtSmeni_Rab.Text = .Smeni_Rab
                Me.txtNacin_Ispl.Text = .Nacin_Ispl
                Me.txtRab_Smetka.Text = .Rab_Smetka
                Me.txtInvalid.Text = .Invalid
                ' Numeric values go through Konv.ObjVoStr before they reach the text boxes.
                Me.txtBr_Boda.Text = Konv.ObjVoStr(.Br_Boda)
                Me.txtDaliRakov.Text = .DaliRakov
                ' Mirrors the choice made in NacrtajEkran, so only the visible service-length
                ' field is filled.
                If TekParam.StazVoMeseci = "D" Then
                    Me.txtStaz_PrMes.Text = Konv.ObjVoStr(.Staz_Vk)
                Else
                    Me.txtStaz_PrGod.Text = Konv.ObjVoStr(.Staz_Vk)
                End If
                Me.txtKoef_Sloz.Text = Konv.ObjVoStr(.Koef_Sloz)

                Me.lstSif_Banka.NajdiPrikazi(.Sif_Banka, .ImeBanka)
                Me.txtSifra_Firma.Text = .Sifra_Firma
                Me.txtPov_Smetka.Text = .Pov_Smetka
                Me.txtPol.Text = .Pol
                Me.txtVid_Staz.Text = .Vid_Staz
                Me.txtProc_0047.Text = Konv.ObjVoStr(.Proc_0047)
                Me.txtProc_BenStaz.Text = Konv.ObjVoStr(.Proc_BenStaz)
                Me.txtDog_brutoplata.Text = Konv.ObjVoStr(.Dog_brutoplata)
                Me.txtBr_ZdrLeg.Text = Konv.ObjVoStr(.Br_ZdrLeg)
                If TekParam.ZemiStr("DaliKartKorRab") = "D" Then
                    Me.txtId_Card1.Text = Konv.ObjVoStr(.IdCard)
                Else
                    Me.txtId_Card.Text = Konv.ObjVoStr(.IdCard)
                End If
                Me.txtVoz_Dozvol.Text = Konv.ObjVoStr(.Voz_Dozvol)
                Me.txtVero_Isp.Text = Konv.ObjVoStr(.Vero_Isp)
                Me.txtOpis.Text = .Opis
                Me.txtKonfFile.Text = .KonfFile
                Me.txtSif_Zarab.Text = .Sif_Zarab
                Me.txtStepen_Zgol.Text = Konv.ObjVoStr(.Stepen_Zgol)
                Me.txtSatiPrekuvremeni.Text = Konv.ObjVoStr(.SatiPrekuvremeni)
                Me.txtBonovi.Text = Konv.ObjVoStr(.Bonovi)
                Me.txtPrevoz.Text = Konv.ObjVoStr(.Prevoz)
                Me.txtRedosled.Text = Konv.ObjVoStr(.Redosled)
                ' Shows the stored photo only when photo loading is turned on; otherwise the box
                ' is cleared.
                PodigniSlika()
            End If

            ' Copies the languages into a new array, so the form's list is separate from the
            ' record's. Example: three codes give UBound 2, ReDim makes 3 slots and 3 elements are
            ' copied. An empty array gives UBound -1 and copies nothing, while Nothing would make
            ' UBound throw.
            Dim brEl As Integer = UBound(.Jazici)
            ReDim sJazici(brEl)
            Array.Copy(.Jazici, sJazici, brEl + 1)

            Me.txtIsplSiteLica.Text = .Prisuten_TekMesec
        End With
        ' Checks the entries after the With block, using the copied codes.
        lstJazik.CekirajOdLista(sJazici)
    End Sub

    ''' <summary>
    ''' Clears both the picture on screen and the stored bytes, so the record loses its photo as
    ''' well.
    ''' </summary>
    Private Sub CistoBrisiSlika(ByVal sender As Object, ByVal e As System.EventArgs)
        pboxSlika.Image = Nothing
        MoiRabotnik.Slika = Nothing
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file. It reads the whole file into a byte array, shows it, and
    ''' only then stores the bytes on the record.
    ''' </summary>
    Private Sub CistoZemiSlika(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim odbrSl As New OpenFileDialog
        Try
            odbrSl.Filter = "Image Files(*.jpg, *.jpeg, *.bmp, *.gif, *.png, *.ico)|*.jpg;*.jpeg;*.bmp;*.gif;*.png;*.ico|All files (*.*)|*.*"
        Catch erEx As ArgumentException
            MsgBox("Argument exception: " + vbCrLf + erEx.Message, MsgBoxStyle.Critical)
        End Try
        If odbrSl.ShowDialog() = DialogResult.OK Then
            Dim dtName As String = odbrSl.FileName.Trim ' Full path!
            ' The file is checked for existence after the dialog closes and before it is opened.
            If File.Exists(dtName) = False Then
                MsgBox("Datotekata ne postoi", MsgBoxStyle.Critical)
                Exit Sub
            End If
            Dim br As System.IO.FileStream = Nothing
            Try
                br = New FileStream(dtName, FileMode.Open)
                Dim fi As New FileInfo(dtName)
                ' The buffer size comes from the file length. A file longer than Int32 allows
                ' makes Convert.ToInt32 throw, and the general handler reports it.
                Dim velBajt As Int32 = Convert.ToInt32(fi.Length)
                Dim LokSl(velBajt - 1) As Byte
                br.Read(LokSl, 0, velBajt)
                ' The image is decoded before the bytes are assigned. A file that is not an image
                ' throws here, so the record's existing photo stays unchanged.
                pboxSlika.Image = Image.FromStream(New MemoryStream(LokSl))
                br.Close()
                MoiRabotnik.Slika = LokSl
            Catch erIO As IO.IOException
                MsgBox("IOException" + vbCrLf + erIO.Message, MsgBoxStyle.Exclamation)
            Catch er As Exception
                MsgBox(er.Message, MsgBoxStyle.Exclamation)
            Finally
                ' Closes the stream on the error paths, because the Close inside the Try is
                ' skipped once an exception is thrown.
                If br IsNot Nothing Then br.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Decodes the record's photo bytes into the picture box, or clears the box when photo loading
    ''' is off or no bytes are stored. Any decode error is shown in a message box.
    ''' </summary>
    Private Sub PodigniSlika()
        If Not MoiRabotnik.DigniSlikaDali Then
            pboxSlika.Image = Nothing
            Exit Sub
        End If
        Try
            If MoiRabotnik.Slika Is Nothing Then
                pboxSlika.Image = Nothing
            Else
                Dim LokSl As New MemoryStream(MoiRabotnik.Slika)
                pboxSlika.Image = Image.FromStream(LokSl)
            End If
        Catch erIO As IO.IOException
            MsgBox("IOException" + vbCrLf + erIO.Message, MsgBoxStyle.Critical)
        Catch er As Exception
            MsgBox(er.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the four picture commands (load, delete, enlarge, shrink) as a context menu on the
    ''' picture box.
    ''' </summary>
    Private Sub SrediDesnoMeniSlika()
        With DesnoMeniSlika.MenuItems
            .Add(New MenuItem("Stavi slika", AddressOf Me.CistoZemiSlika))
            .Add(New MenuItem("Brisi slika", AddressOf Me.CistoBrisiSlika))
            .Add(New MenuItem("Zgolemi", AddressOf Me.ZgolemiSlika))
            .Add(New MenuItem("Namali", AddressOf Me.NamaliSlika))
        End With
        pboxSlika.ContextMenu = DesnoMeniSlika
    End Sub

    ''' <summary>
    ''' A left click opens the file dialog directly, while a right click falls through to the
    ''' context menu.
    ''' </summary>
    Private Sub pboxSlika_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pboxSlika.MouseDown
        If e.Button = MouseButtons.Left Then
            CistoZemiSlika(Nothing, Nothing)
        End If
    End Sub

    Private Sub ZgolemiSlika(ByVal sender As Object, ByVal e As System.EventArgs)
        LokSlikaGolema()
    End Sub

    Private Sub NamaliSlika(ByVal sender As Object, ByVal e As System.EventArgs)
        LokSlikaMala()
    End Sub

    ''' <summary>
    ''' Small layout: placed after the name field and level with the key field. The height is 135,
    ''' and the width is 135 × 1.375 = 185.625, which rounds to 186.
    ''' </summary>
    Private Sub LokSlikaMala()
        With pboxSlika
            .Location = New Point(txtIme.Right + 5, Me.txtSifra.Top)
            .Height = 135
            .Width = Convert.ToInt32(Math.Round(.Height * 1.375, 0))
        End With
    End Sub

    ''' <summary>
    ''' Large layout: 370 by 270 pixels, starting after the key field. BringToFront puts it above
    ''' the fields it now covers.
    ''' </summary>
    Private Sub LokSlikaGolema()
        With pboxSlika
            .Location = New Point(Me.txtSifra.Right + 5, Me.txtSifra.Top)
            .Size = New System.Drawing.Size(370, 270)
            .BringToFront()
        End With
    End Sub

    ''' <summary>
    ''' Adds the picture box to the given group and applies the small layout. StretchImage makes
    ''' every photo fill the box whatever its proportions.
    ''' </summary>
    Private Sub NacrtajSlika(ByVal grBox As GroupBox)
        grBox.Controls.Add(Me.pboxSlika)
        With pboxSlika
            LokSlikaMala()
            .BorderStyle = BorderStyle.FixedSingle
            .SizeMode = PictureBoxSizeMode.StretchImage
            .TabStop = False
            .BackColor = Drawing.Color.Gray

        End With
    End Sub

    ''' <summary>
    ''' Every Validated handler follows this pattern: when the control loses focus, its value is
    ''' written into the matching property of MoiRabotnik.
    ''' </summary>
    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MoiRabotnik.ImeRab = txtIme.Text
    End Sub

    ''' <summary>
    ''' Warns when another record already has this identity number, and for country MK also checks
    ''' the number's format. The typed value is stored on the record in every case.
    ''' </summary>
    Private Sub txtMat_Br_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMat_Br.Validated
        Dim SifPostoiMaticen As String = ""
        Dim novMatBr As String = txtMat_Br.Text.Trim
        Dim sifNova As String = txtSifra.Text.Trim
        Dim sifWgolema As Integer = Konv.ObjVoInt(SifPostoiMaticen)
        ' The duplicate code is kept only when the check fails. Example: while editing record
        ' "12", a match on 15 shows "postoi-maticen" with 15. A match on 12 itself shows nothing.
        If Not BazaRabotnik.ProveriDuplMaticen(novMatBr, sifNova, sifWgolema) Then SifPostoiMaticen = CStr(sifWgolema)
        If SifPostoiMaticen <> "" And SifPostoiMaticen <> txtSifra.Text.Trim Then
            Msg.Por("postoi-maticen", SifPostoiMaticen)
            txtMat_Br.Focus()
        End If
        ' Only for MK and only for a non-empty number. Focus goes back when ProveriEMBG rejects it
        ' and the user answers PrasGresenKod negatively.
        If TekParam.Drzava = "MK" Then
            If txtMat_Br.Text.Trim <> "" Then
                If Not EmbgTest.ProveriEMBG(Konv.ObjVoStr(txtMat_Br.Text)) Then
                    If (Not EmbgTest.PrasGresenKod()) Then
                        txtMat_Br.Focus()
                    End If
                End If
            End If
        End If
        ' Runs even after a warning, so the record holds whatever number was typed.
        MoiRabotnik.Mat_Br = txtMat_Br.Text
    End Sub

    Private Sub txtReg_Br_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReg_Br.Validated
        MoiRabotnik.Reg_Br = txtReg_Br.Text
    End Sub

    Private Sub txtDali_Danok_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDali_Danok.Validated
        MoiRabotnik.Dali_Danok = txtDali_Danok.Text
    End Sub

    Private Sub txtRabMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRabMesto.Validated
        MoiRabotnik.RabMesto = txtRabMesto.Text
    End Sub

    Private Sub txtSmeni_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmeni_Rab.Validated
        MoiRabotnik.Smeni_Rab = txtSmeni_Rab.Text
    End Sub

    Private Sub txtNacin_Ispl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacin_Ispl.Validated
        'ja menuvam Sostojba na Rabotnikot
        MoiRabotnik.Nacin_Ispl = txtNacin_Ispl.Text
    End Sub

    ''' <summary>
    ''' Warns when another record uses the same account number. The return value of
    ''' ProveriDuplSmetka is ignored, and only the code it fills in is checked.
    ''' </summary>
    Private Sub txtRab_Smetka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRab_Smetka.Validated
        Dim sifPostojanRab As String = ""
        BazaRabotnik.ProveriDuplSmetka(txtRab_Smetka.Text.Trim, txtSifra.Text.Trim, sifPostojanRab)
        If sifPostojanRab <> "" And sifPostojanRab <> txtSifra.Text.Trim Then
            Msg.Por("postoi-smetka-korisnik", sifPostojanRab)
            txtRab_Smetka.Focus()
        End If
        ' The account is stored even when the warning was shown and focus was sent back.
        MoiRabotnik.Rab_Smetka = txtRab_Smetka.Text
    End Sub

    Private Sub txtInvalid_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInvalid.Validated
        'ja menuvam Sostojba na Rabotnikot
        MoiRabotnik.Invalid = txtInvalid.Text
    End Sub

    Private Sub txtAdresa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.Validated
        MoiRabotnik.Adresa = txtAdresa.Text
    End Sub

    Private Sub txtAdresa2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa2.Validated
        MoiRabotnik.Adresa2 = txtAdresa2.Text
    End Sub

    Private Sub txtTelefon_Doma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefon_Doma.Validated
        MoiRabotnik.Telefon_Doma = txtTelefon_Doma.Text
    End Sub

    Private Sub txtTelefon_Mob_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelefon_Mob.Validated
        MoiRabotnik.Telefon_Mob = txtTelefon_Mob.Text
    End Sub

    Private Sub txtemail_adr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemail_adr.Validated
        MoiRabotnik.email_Adr = txtemail_adr.Text
    End Sub

    Private Sub txtBr_Obleka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBr_Obleka.Validated
        MoiRabotnik.Br_Obleka = txtBr_Obleka.Text
    End Sub

    Private Sub txtBr_Cevli_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBr_Cevli.Validated
        MoiRabotnik.Br_Cevli = txtBr_Cevli.Text
    End Sub

    Private Sub txtBr_Kapa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBr_Kapa.Validated
        MoiRabotnik.Br_Kapa = txtBr_Kapa.Text
    End Sub

    Private Sub txtBr_Dogovor_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBr_Dogovor_Rab.Validated
        MoiRabotnik.Br_Dogovor_Rab = txtBr_Dogovor_Rab.Text
    End Sub

    Private Sub txtBracen_Sts_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBracen_Sts.Validated
        MoiRabotnik.Bracen_Sts = txtBracen_Sts.Text
    End Sub

    Private Sub txtKrvna_Grupa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKrvna_Grupa.Validated
        MoiRabotnik.Krvna_Grupa = txtKrvna_Grupa.Text
    End Sub


#Region "lista"


    Private Sub lstSif_Progr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Progr.Validated
        MoiRabotnik.Sif_Progr = lstSif_Progr.SelektiranaSifra.Trim
    End Sub

    Private Sub lstSif_RabMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_RabMesto.Validated
        MoiRabotnik.Sif_RabMesto = lstSif_RabMesto.SelektiranaSifra
    End Sub

    Private Sub lstSif_StrSprema_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_StrSprema.Validated
        MoiRabotnik.Sif_StrSprema = lstSif_StrSprema.SelektiranaSifra
    End Sub

    Private Sub lstSif_Obraz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Obraz.Validated
        MoiRabotnik.Sif_Obraz = lstSif_Obraz.SelektiranaSifra
    End Sub

    Private Sub lstSif_StsRabMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_StsRabMesto.Validated
        MoiRabotnik.Sif_StsRabMesto = lstSif_StsRabMesto.SelektiranaSifra
    End Sub


#End Region


    Private Sub lstSifra_Oe_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Oe.Validated
        MoiRabotnik.Sifra_Oe = lstSifra_Oe.SelektiranaSifra
    End Sub

    Private Sub lstSif_Opst_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Opst_Rab.Validated
        MoiRabotnik.Sif_Opst_Rab = lstSif_Opst_Rab.SelektiranaSifra
    End Sub

    Private Sub lstSif_Opst_Zivee_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Opst_Zivee.Validated
        MoiRabotnik.Sif_Opst_Zivee = lstSif_Opst_Zivee.SelektiranaSifra
    End Sub

    Private Sub lstSif_Banka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Banka.Validated
        MoiRabotnik.Sif_Banka = lstSif_Banka.SelektiranaSifra
    End Sub

    Private Sub txtBr_Boda_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBr_Boda.Validated
        ' The points value is converted to a decimal and stored.
        MoiRabotnik.Br_Boda = Konv.ObjVoDec(txtBr_Boda.Text)
        Dim LokalPD As New BazaPodGod
        Dim LokalSek, LokalRab As Integer
        LokalSek = 0
        LokalRab = 0
        Dim LokalCena As Decimal = 0
    End Sub

    Private Sub txtDog_brutoplata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDog_brutoplata.Validated
        MoiRabotnik.Dog_brutoplata = Konv.ObjVoDec(txtDog_brutoplata.Text)
    End Sub

    Private Sub txtKoef_Sloz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKoef_Sloz.Validated
        MoiRabotnik.Koef_Sloz = Konv.ObjVoDec(txtKoef_Sloz.Text)
    End Sub

    Private Sub txtStaz_PrGod_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStaz_PrGod.Validated
        ' Both service-length fields write Staz_Vk. Only the one placed on screen by the
        ' StazVoMeseci setting ever fires.
        MoiRabotnik.Staz_Vk = Konv.ObjVoInt(txtStaz_PrGod.Text)
    End Sub

    Private Sub txtStaz_PrMes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStaz_PrMes.Validated
        MoiRabotnik.Staz_Vk = Konv.ObjVoInt(txtStaz_PrMes.Text)
    End Sub

    Private Sub txtBr_ZdrLeg_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBr_ZdrLeg.Validated
        MoiRabotnik.Br_ZdrLeg = Konv.ObjVoStr(txtBr_ZdrLeg.Text)
    End Sub

    Private Sub txtDatumRag_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatumRag.Validated
        MoiRabotnik.DatumRag = txtDatumRag.Value
    End Sub

    Private Sub txtMestoRag_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMestoRag.Validated
        MoiRabotnik.MestoRag = txtMestoRag.Text
    End Sub

    Private Sub txtVoz_Dozvol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVoz_Dozvol.Validated
        MoiRabotnik.Voz_Dozvol = txtVoz_Dozvol.Text
    End Sub

    Private Sub txtVeroIsp_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVero_Isp.Validated
        MoiRabotnik.Vero_Isp = txtVero_Isp.Text
    End Sub

    Private Sub txtSif_Zarab_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSif_Zarab.Validated
        MoiRabotnik.Sif_Zarab = txtSif_Zarab.Text
    End Sub

    ''' <summary>
    ''' Returns the resource keys for the left-hand menu entries of this form.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Dim VrMeni() As String = {"a-osnsred", "a-Rabotnik", "a-makrolok", "a-mikrolok", "a-amorgrp", "a-porastcenist"}
        Return VrMeni
    End Function

    ''' <summary>
    ''' The firm code is required. An empty value shows a message and leaves the record's existing
    ''' Sifra_Firma unchanged; focus is pulled back only when the Firmi table has rows.
    ''' </summary>
    Private Sub txtSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Firma.Validated
        If txtSifra_Firma.Text.Trim = "" Then
            MsgBox("Poleto e zadolzitelno!", MsgBoxStyle.Information)
            If bImaFirmi Then Me.ActiveControl = txtSifra_Firma
        Else
            MoiRabotnik.Sifra_Firma = txtSifra_Firma.Text
        End If
    End Sub

    ''' <summary>
    ''' Counts the rows in Firmi through the shared connection and returns True when there is at
    ''' least one. Any exception shows a message box and returns False.
    ''' </summary>
    Private Function ProveriFirmi() As Boolean
        Dim daliImaFirmi As Boolean = False
        Dim cmd As New SqlClient.SqlCommand
        Try
            With cmd
                .Connection = modPrv.cn

                .CommandText = "SELECT COUNT(Sifra_Firma) FROM Firmi"
                .CommandType = CommandType.Text

                Dim reader As SqlClient.SqlDataReader = .ExecuteReader()
                Dim rrAltFirmi As Integer = 0
                ' An empty result or a NULL count is handled by Konv.ObjVoInt, and the flag stays
                ' False unless the count is above zero.
                If reader.Read Then
                    rrAltFirmi = Konv.ObjVoInt(reader(0))
                End If
                If rrAltFirmi > 0 Then daliImaFirmi = True
                reader.Close()
            End With
        Catch er As SqlClient.SqlException
            MsgBox("MaskRabotnik.ProveriFirmi()" + vbCrLf + "BR: " + CStr(er.Number) + vbCrLf + "GRESKA: " + er.Message, MsgBoxStyle.Critical, "SQL EXCEPTION")
        Catch er As Exception
            MsgBox("MaskRabotnik.ProveriFirmi()" + vbCrLf + "GRESKA: " + er.Message, MsgBoxStyle.Critical, "EXCEPTION")
        End Try
        Return daliImaFirmi
    End Function

    ''' <summary>
    ''' Normalises the sex field on every change. Example: empty text becomes "M", "m" becomes "M",
    ''' and "z" or any other value becomes "@". The text is then selected so the next key replaces
    ''' it.
    ''' </summary>
    Private Sub txtPol_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPol.TextChanged
        Dim novaVred As String = txtPol.Text.Trim.ToUpper

        If novaVred = "" Then novaVred = "M"
        If novaVred <> "M" Then novaVred = "@"

        txtPol.Text = novaVred
        txtPol.SelectAll()
    End Sub

    ''' <summary>
    ''' An empty field is reset to "M" without touching the record. Any other value is stored on the
    ''' record.
    ''' </summary>
    Private Sub txtPol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPol.Validated
        If txtPol.Text.Trim = "" Then
            txtPol.Text = "M"
        Else
            MoiRabotnik.Pol = txtPol.Text
        End If
    End Sub

    Private Sub txtPov_Smetka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPov_Smetka.Validated
        MoiRabotnik.Pov_Smetka = txtPov_Smetka.Text
    End Sub

    Private Sub txtVid_Staz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVid_Staz.Validated
        MoiRabotnik.Vid_Staz = txtVid_Staz.Text.Trim
    End Sub

    ''' <summary>
    ''' Rounds the percentage to one decimal and shows the rounded text. Decimal Math.Round rounds
    ''' halves to even, so 12.35 becomes 12.4 and 12.25 becomes 12.2.
    ''' </summary>
    Private Sub txtProc_0047_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_0047.Validated
        Dim procedVred As Decimal = Konv.ObjVoDec(txtProc_0047.Text)
        procedVred = Math.Round(procedVred, 1)
        txtProc_0047.Text = Konv.ObjVoStr(procedVred)
        MoiRabotnik.Proc_0047 = procedVred
    End Sub

    ''' <summary>
    ''' Same one-decimal rounding for the other percentage, which is written both to the box and to
    ''' the record.
    ''' </summary>
    Private Sub txtProc_BenStaz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_BenStaz.Validated
        Dim procedVred As Decimal = Konv.ObjVoDec(txtProc_BenStaz.Text)
        procedVred = Math.Round(procedVred, 1)
        txtProc_BenStaz.Text = Konv.ObjVoStr(procedVred)
        MoiRabotnik.Proc_BenStaz = procedVred
    End Sub

    ''' <summary>
    ''' Both identity-card fields write IdCard. Only one of them is placed on screen, depending on
    ''' DaliKartKorRab.
    ''' </summary>
    Private Sub txtId_Card_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtId_Card.Validated
        MoiRabotnik.IdCard = txtId_Card.Text
    End Sub
    Private Sub txtId_Card1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtId_Card1.Validated
        MoiRabotnik.IdCard = txtId_Card1.Text
    End Sub

    Private Sub txtOpis_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.Validated
        MoiRabotnik.Opis = txtOpis.Text
    End Sub

    ''' <summary>
    ''' Replaces the local copy with the codes currently checked in the list and hands that array to
    ''' the record.
    ''' </summary>
    Private Sub lstJAzik_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstJazik.Validated
        ReDim sJazici(0)
        sJazici = lstJazik.DajListaCekirani
        MoiRabotnik.Jazici = sJazici
    End Sub

    Private Sub txtKonfFile_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKonfFile.Validated
        MoiRabotnik.KonfFile = txtKonfFile.Text
    End Sub

    ''' <summary>
    ''' Whole-number fields go through Konv.ObjVoInt before they are stored.
    ''' </summary>
    Private Sub txtStepen_Zgol_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStepen_Zgol.Validated
        MoiRabotnik.Stepen_Zgol = Konv.ObjVoInt(txtStepen_Zgol.Text)
    End Sub

    Private Sub txtSatiPrekuvremeni_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSatiPrekuvremeni.Validated
        MoiRabotnik.SatiPrekuvremeni = Konv.ObjVoInt(txtSatiPrekuvremeni.Text)
    End Sub

    Private Sub txtBonovi_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBonovi.Validated
        MoiRabotnik.Bonovi = Konv.ObjVoInt(txtBonovi.Text)
    End Sub

    Private Sub txtPrevoz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrevoz.Validated
        MoiRabotnik.Prevoz = Konv.ObjVoInt(txtPrevoz.Text)
    End Sub

    Private Sub txtRedosled_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRedosled.Validated
        MoiRabotnik.Redosled = Konv.ObjVoInt(txtRedosled.Text)
    End Sub
    
    Private Sub txtIsplSiteLica_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsplSiteLica.Validated
        MoiRabotnik.Prisuten_TekMesec = txtIsplSiteLica.Text
    End Sub

    Private Sub txtDaliRakov_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDaliRakov.Validated
        MoiRabotnik.DaliRakov = txtDaliRakov.Text
    End Sub

    ''' <summary>
    ''' Resets the shared SledSifRabDoKraj flag to "N" whenever focus leaves this form.
    ''' </summary>
    Private Sub MaskRabotnik_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
        SledSifRabDoKraj = "N"
    End Sub

End Class
