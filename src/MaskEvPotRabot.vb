' Form that shows one BazaEvPotRabot record and writes user edits back into it one field at a
' time. The constructor stores the record object and builds the key control linked to the
' navigation buttons. NacrtajEkran lays out the labelled fields, and DrugoLoad then adjusts their
' sizes and fonts. Values flow from the object into the controls through the DodeliOdObj event
' handler, and back through each control's Validated handler. OdPocetok resets the object and
' refreshes every control from it.
Partial Public Class MaskEvPotRabot
    Inherits MaskOpst

    ''' <summary>
    ''' Declared WithEvents so that MojEvPotRabot_DodeliOdObj runs whenever the object raises
    ''' DodeliOdObj. It is assigned in the constructor.
    ''' </summary>
    Private WithEvents MojEvPotRabot As BazaEvPotRabot
    ''' <summary>
    ''' One error provider is shared by txtSifra_Firma and the three StrTextBox fields, which all
    ''' receive it when they are constructed. NacrtajEkran binds it to this form.
    ''' </summary>
    Private GreskaProv As New ErrorProvider

    Private lblBroj_Ev As New Label
    Private lblBroj_Rabot As New Label
    Private lblRab_Iskustvo As New Label
    Private lblOpis As New Label
    Private lblSts_Pripravnik As New Label
    Private lblStr_Sposob As New Label
    Private lblPoseb_Zn As New Label
    Private lblSif_Zanim As New Label
    Private lblOpis_Zanim As New Label
    Private lblStatus As New Label
    Private lblStatusOpis As New Label
    Private lblSif_StsRabMesto As New Label
    Private lblSif_RabMesto As New Label
    Private lblSif_StrSprema As New Label
    Private lblDatum As New Label
    Private lblSifra_Firma As New Label
    Private lblIme_Firma As New Label
    ''' <summary>
    ''' lblIme_Firma is passed in here and is also placed next to this box by NacrtajEkran, so both
    ''' the control and the layout refer to the same label.
    ''' </summary>
    Private WithEvents txtSifra_Firma As New BridanoSifra("Firmi", 4, lblIme_Firma, GreskaProv)
    Private WithEvents txtBroj_Rabot As New NumTextBox
    Private WithEvents txtRab_Iskustvo As New NumTextBox
    Private WithEvents txtOpis As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents txtPoseb_Zn As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents txtOpis_Zanim As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents txtStr_Sposob As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents txtDatum As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents lstSif_StrSprema As New OpstBridanoComboBox("StrSprema", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_RabMesto As New OpstBridanoComboBox("RabMesta", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents lstSif_StsRabMesto As New OpstBridanoComboBox("StsRabMesto", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents txtSif_Zanim As New StrTextBox(10, "", True, GreskaProv)
    Private WithEvents txtStatus As New StrTextBox(1, "RN", True, GreskaProv)
    Private WithEvents txtSts_Pripravnik As New StrTextBox(1, "ND", True, GreskaProv)
    Private grboxOsn As New GroupBox
    ''' <summary>
    ''' Left unassigned here because its constructor needs MojEvPotRabot and the navigation buttons.
    ''' Those exist only after the base constructor and InitializeComponent have run.
    ''' </summary>
    Private WithEvents txtBroj_Ev As Kluc
    Private sPoraka As String = ""

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal LokObj As BazaEvPotRabot, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        MojEvPotRabot = LokObj
        ' This flag is set on the object before the Kluc below is given that object.
        MojEvPotRabot.ImeBridanoSifra = True
        ' Must come after InitializeComponent, because cmdNazad, cmdNapred, cmdPrv and cmdPosleden
        ' are handed to Kluc and have to exist by then.
        txtBroj_Ev = New Kluc("EvPotRabot", 2, MojEvPotRabot, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

#End Region

    ''' <summary>
    ''' Fields are added in the order they appear on screen. Each multi-line box that DrugoLoad
    ''' enlarges is followed by a NadoluTekMe step: 2 after the boxes made 75 high, and 1.5 after
    ''' txtOpis_Zanim, which is made 60 high.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        ' Set before any field is added, so that errors shown by GreskaProv belong to this form.
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("p-gr_orged", 620, LorriBex.fontTekNum, 9)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovGroup(grboxOsn)
        DodPole("m-brojev", 4, lblBroj_Ev, txtBroj_Ev)
        DodPoleDesno("m-datum", 10, lblDatum, txtDatum)
        DodPole("m-siffirma", 4, lblSifra_Firma, txtSifra_Firma, lblIme_Firma, "")
        DodPole("m-brojrab", 4, lblBroj_Rabot, txtBroj_Rabot)
        DodPoleDesno("m-rabiskustvo", 4, lblRab_Iskustvo, txtRab_Iskustvo)
        DodPole("m-stspripravnik", 3, lblSts_Pripravnik, txtSts_Pripravnik)
        DodPoleDesno("m-status", 3, lblStatus, txtStatus, lblStatusOpis, "m-statusopis")
        DodPole("m-opisrab", 35, lblOpis, txtOpis)
        NadoluTekMe(2)
        DodPole("m-sifstrsprema", 30, lblSif_StrSprema, lstSif_StrSprema)
        DodPole("m-rabmes", 30, lblSif_RabMesto, lstSif_RabMesto)
        DodPole("m-sifstsrabmesto", 30, lblSif_StsRabMesto, lstSif_StsRabMesto)
        DodPole("m-strsposob", 35, lblStr_Sposob, txtStr_Sposob)
        NadoluTekMe(2)
        DodPole("m-posebzn", 35, lblPoseb_Zn, txtPoseb_Zn)
        NadoluTekMe(2)
        DodPole("m-sifzanim", 6, lblSif_Zanim, txtSif_Zanim)
        DodPole("m-opiszanim", 35, lblOpis_Zanim, txtOpis_Zanim)
        NadoluTekMe(1.5)
        ZavrsiGroup(624)
    End Sub
    Protected Overrides Sub DrugoLoad()
        ' Focus moves to the key field only when it can accept focus. Both Visible and Enabled are
        ' checked, and the same test is repeated in OdPocetok.
        If txtBroj_Ev.Visible And txtBroj_Ev.Enabled Then Me.ActiveControl = txtBroj_Ev
        txtOpis.Height = 75
        txtStr_Sposob.Height = 75
        txtPoseb_Zn.Height = 75
        txtOpis_Zanim.Height = 60

        txtOpis.Font = New Font("tahoma", 9)
        txtStr_Sposob.Font = New Font("tahoma", 9)
        txtPoseb_Zn.Font = New Font("tahoma", 9)
        txtOpis_Zanim.Font = New Font("tahoma", 9)

        ' The company name label gets its own font and a fixed width of 250, independent of the
        ' layout set in NacrtajEkran.
        lblIme_Firma.Font = New Font(LorriBex.fontTek, 10)
        lblIme_Firma.Width = 250
    End Sub

    Protected Overrides Sub OdPocetok()
        ' After Odnovo, the handler is called directly so the controls show the reset values. The
        ' key field then regains focus under the same condition used in DrugoLoad.
        MojEvPotRabot.Odnovo()
        MojEvPotRabot_DodeliOdObj()
        If txtBroj_Ev.Visible And txtBroj_Ev.Enabled Then Me.ActiveControl = txtBroj_Ev
    End Sub
    ''' <summary>
    ''' Copies every property of the object into its control, mirroring the Validated handlers
    ''' below. Numeric properties go through Konv.ObjVoStr. Each combo receives both a code and a
    ''' name through NajdiPrikazi, so the matching entry is displayed.
    ''' </summary>
    Private Sub MojEvPotRabot_DodeliOdObj() Handles MojEvPotRabot.DodeliOdObj
        With MojEvPotRabot
            txtBroj_Ev.Text = Konv.ObjVoStr(.Broj_Ev)
            txtDatum.Value = .Datum
            txtBroj_Rabot.Text = Konv.ObjVoStr(.Broj_Rabot)
            txtRab_Iskustvo.Text = Konv.ObjVoStr(.Rab_Iskustvo)
            txtSts_Pripravnik.Text = .Sts_Pripravnik
            txtStatus.Text = .Status
            txtOpis.Text = .Opis

            lstSif_StrSprema.NajdiPrikazi(.Sif_StrSprema, .ImeStrSprema)
            lstSif_RabMesto.NajdiPrikazi(.Sif_RabMesto, .ImeRabMesto)
            lstSif_StsRabMesto.NajdiPrikazi(.Sif_StsRabMesto, .ImeStsRabMesto)
            txtStr_Sposob.Text = .Str_Sposob
            txtPoseb_Zn.Text = .Poseb_Zn
            txtSif_Zanim.Text = .Sif_Zanim
            txtOpis_Zanim.Text = .Opis_Zanim
            txtSifra_Firma.Text = .Sifra_Firma

        End With
    End Sub
    ''' <summary>
    ''' Each Validated handler writes a single control back into the object. This happens only once
    ''' the control has passed validation, typically when focus leaves it. A value that is typed but
    ''' not yet validated is therefore not yet in the object.
    ''' </summary>
    Private Sub txtOpis_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.Validated
        MojEvPotRabot.Opis = txtOpis.Text
    End Sub
    Private Sub txtDatum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum.Validated
        MojEvPotRabot.Datum = txtDatum.Value
    End Sub
    Private Sub txtBroj_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBroj_Rabot.Validated
        ' The text is converted with Konv.ObjVoInt before being stored, the reverse of the
        ' ObjVoStr conversion in MojEvPotRabot_DodeliOdObj.
        MojEvPotRabot.Broj_Rabot = Konv.ObjVoInt(txtBroj_Rabot.Text)
    End Sub
    Private Sub txtRab_Iskustvo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRab_Iskustvo.Validated
        MojEvPotRabot.Rab_Iskustvo = Konv.ObjVoInt(txtRab_Iskustvo.Text)
    End Sub

    Private Sub txtSts_Pripravnik_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles txtSts_Pripravnik.Validated
        MojEvPotRabot.Sts_Pripravnik = txtSts_Pripravnik.Text
    End Sub
    Private Sub txtStatus_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles txtStatus.Validated
        MojEvPotRabot.Status = txtStatus.Text
    End Sub
    ''' <summary>
    ''' This handler is bound to lstSif_RabMesto and stores that combo's selected code.
    ''' </summary>
    Private Sub lstSif_Obraz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles lstSif_RabMesto.Validated
        ' The combos store SelektiranaSifra, the selected code, rather than the displayed text.
        ' The name shown alongside it comes from ImeRabMesto when the object is loaded.
        MojEvPotRabot.Sif_RabMesto = lstSif_RabMesto.SelektiranaSifra
    End Sub

    Private Sub lstSif_StrSprema_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles lstSif_StrSprema.Validated
        MojEvPotRabot.Sif_StrSprema = lstSif_StrSprema.SelektiranaSifra
    End Sub

    Private Sub lstSif_StsRabMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles lstSif_StsRabMesto.Validated
        MojEvPotRabot.Sif_StsRabMesto = lstSif_StsRabMesto.SelektiranaSifra
    End Sub

    Private Sub txtStr_Sposob_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles txtStr_Sposob.Validated
        MojEvPotRabot.Str_Sposob = txtStr_Sposob.Text
    End Sub
    Private Sub txtPoseb_Zn_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles txtPoseb_Zn.Validated
        MojEvPotRabot.Poseb_Zn = txtPoseb_Zn.Text
    End Sub
    Private Sub txtSif_Zanim_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles txtSif_Zanim.Validated
        MojEvPotRabot.Sif_Zanim = txtSif_Zanim.Text
    End Sub
    Private Sub txtOpis_Zanim_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles txtOpis_Zanim.Validated
        MojEvPotRabot.Opis_Zanim = txtOpis_Zanim.Text
    End Sub
    Private Sub txtSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles txtSifra_Firma.Validated
        ' Only the code text is stored. The company name in lblIme_Firma is managed by the
        ' BridanoSifra control itself.
        MojEvPotRabot.Sifra_Firma = txtSifra_Firma.Text
    End Sub
    ''' <summary>
    ''' Overrides the base form's list with six fixed keys, returned in this order.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-osnsred", _
                             "a-Zadrski", _
                             "a-makrolok", _
                             "a-mikrolok", _
                             "a-amorgrp", _
                             "a-porastcenist"}
    End Function

End Class
