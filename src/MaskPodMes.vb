' Edits one BazaPodMes record on a Windows Forms screen built on MaskOpst, moving values between
' the record in MoiPodMes and label and text-box pairs. NacrtajEkran lays out two groups of fields
' and picks which pairs appear from TekParam.Drzava and TekParam.KojaFirma. DrugoLoad then fills
' the percentage boxes from LorriBex.Procenti. When the record raises DodeliOdObj, or OdPocetok
' resets it, the record's values are copied into the boxes, except that a record not read from the
' database takes its percentages from the boxes instead. Each box's Validated handler converts its
' text through Konv and writes it back to the matching record property.
Imports System.Windows.Forms
Imports wNodes

Partial Public Class MaskPodMes : Inherits MaskOpst

    ''' <summary>
    ''' The same object the constructor passes to the base class. It is declared WithEvents so that
    ''' its DodeliOdObj event reaches MoiPodMes_DodeliOdObj. Every Validated handler below writes
    ''' one property of it.
    ''' </summary>
    Private WithEvents MoiPodMes As BazaPodMes

    ''' <summary>
    ''' Passed to BridanoSifra and txtGodinaMesec while the fields are being initialised, before
    ''' NacrtajEkran sets its ContainerControl.
    ''' </summary>
    Dim GreskaProv As New ErrorProvider

#Region " Dekl. Controls "
    ''' <summary>
    ''' Each label is paired with one text box in a DodPole, DodPoleDesno or DodPoleOpis call in
    ''' NacrtajEkran. The exception is lblImeFirma, which is handed to txtSifra_Firma's constructor
    ''' and placed beside it by DodPoleOpis.
    ''' </summary>
    Dim lblGodMes As New Label
    Dim lblSati_Mes As New Label
    Dim lblMin_Plata As New Label
    Dim lblMin_Plata_PIO As New Label
    Dim lblVred_Bod As New Label
    Dim lblKurs_EUR As New Label
    Dim lblKurs_USD As New Label
    Dim lblDen_Ishrana As New Label
    Dim lblDen_Prevoz As New Label
    Dim lblMesProsPlata As New Label
    Dim lblPros_Koef As New Label
    Dim lblPros_Koef2 As New Label
    Dim lblMaxPlataPrid As New Label
    Dim lblSifra_Firma As New Label
    Dim lblImeFirma As New Label

    ''' <summary>
    ''' Built during field initialisation, so it receives GreskaProv before NacrtajEkran gives that
    ''' provider its ContainerControl. Its text is stored as an integer through Konv.ObjVoInt in
    ''' txtSifra_Firma_Validated.
    ''' </summary>
    Private WithEvents txtSifra_Firma As New BridanoSifra("Firmi", 3, lblImeFirma, GreskaProv, False)

    ''' <summary>
    ''' Its text goes to MoiPodMes.GodMes unparsed, while txtSati_Mes_Enter parses the same text
    ''' with DateTime.TryParse.
    ''' </summary>
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtSati_Mes As New NumTextBox
    Private WithEvents txtMin_Plata As New NumTextBox
    Private WithEvents txtMesProsPlata As New NumTextBox
    Private WithEvents txtMin_Plata_PIO As New NumTextBox
    Private WithEvents txtVred_Bod As New NumTextBox
    Private WithEvents txtKurs_EUR As New NumTextBox
    Private WithEvents txtKurs_USD As New NumTextBox
    Private WithEvents txtDen_Ishrana As New NumTextBox
    Private WithEvents txtDen_Prevoz As New NumTextBox
    Private WithEvents txtPros_Koef As New NumTextBox
    Private WithEvents txtPros_Koef2 As New NumTextBox
    Private WithEvents txtMaxPlataPrid As New NumTextBox

    Private lblProc_PD1 As New Label
    Private lblProc_PD2 As New Label
    Private lblProc_PD3 As New Label
    Private lblProc_PIO As New Label
    Private lblProc_ZDR As New Label
    Private lblProc_Vrab As New Label
    Private lblProc_Vodost As New Label
    Private lblProc_DopolZdr As New Label
    Private lblProc_StopKom As New Label
    Private lblProc_Komora_dr As New Label

    ''' <summary>
    ''' The percentage boxes, and txtMaxPlataPrid, are converted with Konv.TxtVoDec, while the other
    ''' amount boxes use Konv.ObjVoDec. All ten exist on every form, but NacrtajEkran places only
    ''' some of them, depending on TekParam.Drzava.
    ''' </summary>
    Private WithEvents txtProc_PD1 As New NumTextBox
    Private WithEvents txtProc_PD2 As New NumTextBox
    Private WithEvents txtProc_PD3 As New NumTextBox
    Private WithEvents txtProc_PIO As New NumTextBox
    Private WithEvents txtProc_ZDR As New NumTextBox
    Private WithEvents txtProc_Vrab As New NumTextBox
    Private WithEvents txtProc_Vodost As New NumTextBox
    Private WithEvents txtProc_DopolZdr As New NumTextBox
    Private WithEvents txtProc_StopKom As New NumTextBox
    Private WithEvents txtProc_Komora_dr As New NumTextBox

#End Region

    ''' <summary>
    ''' grboxOsn receives the fields added after the first NovGroup call, and grboxVtor receives the
    ''' "procenti" fields. Both groups are closed with ZavrsiGroup(624) in either branch.
    ''' </summary>
    Dim grboxOsn As New GroupBox
    Dim grboxVtor As New GroupBox

    Dim sPoraka As String = ""

    ''' <summary>
    ''' MoiPodMes is assigned only after the base constructor and InitializeComponent return. Until
    ''' then it is Nothing, and its DodeliOdObj event is not yet connected to this form.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaPodMes, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()

        MoiPodMes = LokObj
    End Sub

    ''' <summary>
    ''' Fields are added in call order, and each group is opened with NovGroup and closed with
    ''' ZavrsiGroup before the next one opens. A box that is not added here still exists, and it
    ''' still receives text from ZemiProcentiOdKonfig and MoiPodMes_DodeliOdObj.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()

        'Ova mora da bide tuka bidejki kontrolnici kako bridanoSifra ja zemaat vrednosta
        'na ovaa propertija vo konstruktorot
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-evpos", 550, "Tahoma", 9)

        'EKRANOT
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        '##################### GRUPA OSNOVNI PODATOCI ######################
        NovGroup(grboxOsn)

        DodPole("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleOpis("m-siffirma", 4, lblSifra_Firma, txtSifra_Firma, lblImeFirma, 20)

        NadoluTekMe(0.2)

        DodPole("m-satimes", 5, lblSati_Mes, txtSati_Mes)

        ' The "KS" branch shows only the EUR rate, Pros_Koef and four percentages (PD1, PD2, PD3
        ' and PIO). Every other Drzava value gets the wage, point-value, USD-rate and
        ' second-coefficient fields as well.
        If TekParam.Drzava = "KS" Then
            DodPole("m-kurseur", 5, lblKurs_EUR, txtKurs_EUR)
            DodPole("m-pros_koef", 7, lblPros_Koef, txtPros_Koef)
            ZavrsiGroup(624)

            NovGroup(grboxVtor, "procenti")
            DodPole("proc-pd1", 5, lblProc_PD1, txtProc_PD1)
            DodPole("proc-pd2", 5, lblProc_PD2, txtProc_PD2)
            DodPole("proc-pd3", 5, lblProc_PD3, txtProc_PD3)
            DodPoleDesno("proc-pio", 5, lblProc_PIO, txtProc_PIO)
        Else
            DodPoleDesno("m-mesprospl", 7, lblMesProsPlata, txtMesProsPlata)
            DodPole("m-minpl_pio", 7, lblMin_Plata_PIO, txtMin_Plata_PIO)
            DodPoleDesno("m-vredbod", 5, lblVred_Bod, txtVred_Bod)
            DodPole("m-kurseur", 5, lblKurs_EUR, txtKurs_EUR)
            DodPoleDesno("m-kursusd", 5, lblKurs_USD, txtKurs_USD)
            DodPole("m-pros_koef", 7, lblPros_Koef, txtPros_Koef)
            DodPoleDesno("m-pros_koef2", 7, lblPros_Koef2, txtPros_Koef2)

            ' txtMin_Plata is placed only for one specific KojaFirma value. For every other value
            ' it stays off the form, although its text is still set from the record.
            If TekParam.KojaFirma = "JALVOTIX" Then
                DodPole("m-minplatakoef", 7, lblMin_Plata, txtMin_Plata)
            End If

            ZavrsiGroup(624)

            NovGroup(grboxVtor, "procenti")

            DodPole("proc-pd1", 5, lblProc_PD1, txtProc_PD1)
            DodPoleDesno("proc-pio", 5, lblProc_PIO, txtProc_PIO)
            DodPole("proc-zdr", 5, lblProc_ZDR, txtProc_ZDR)
            DodPoleDesno("proc-vrab", 5, lblProc_Vrab, txtProc_Vrab)
            ' Drzava "SR" leaves out these four percentages and instead gets the MaxPlataPrid
            ' field below. Other values outside "KS" get the four percentages and no MaxPlataPrid.
            If TekParam.Drzava <> "SR" Then
                DodPole("proc-profzab", 5, lblProc_DopolZdr, txtProc_DopolZdr)
                DodPoleDesno("proc-vodost", 5, lblProc_Vodost, txtProc_Vodost)
                DodPole("proc-stopkom", 5, lblProc_StopKom, txtProc_StopKom)
                DodPoleDesno("proc-komoradr", 5, lblProc_Komora_dr, txtProc_Komora_dr)
            End If

            If TekParam.Drzava = "SR" Then
                DodPole("m-maxplatazapresprid", 5, lblMaxPlataPrid, txtMaxPlataPrid)
            End If
        End If
        ' This closes grboxVtor in both branches, because each branch has already closed grboxOsn
        ' before opening the second group.
        ZavrsiGroup(624)

        ' Only these two boxes are marked DelOdKluc, and both are marked after they have been
        ' placed.
        txtSifra_Firma.DelOdKluc = True
        txtGodMes.DelOdKluc = True

    End Sub

    ''' <summary>
    ''' Config percentages are loaded here, after NacrtajEkran has built the boxes. A record that is
    ''' not from the database then copies them in MoiPodMes_DodeliOdObj.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtGodMes
        txtGodMes.Font = New Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)

        ZemiProcentiOdKonfig(False)
    End Sub

    ''' <summary>
    ''' Setting Text from code does not raise Validated, so this changes only what the boxes show.
    ''' The values reach MoiPodMes later, either through the non-database branch of
    ''' MoiPodMes_DodeliOdObj or when the user leaves each box. The monthly average wage is loaded
    ''' here along with the percentages.
    ''' </summary>
    Private Sub ZemiProcentiOdKonfig(Optional ByVal OdNovo As Boolean = False)
        With LorriBex.Procenti
            txtProc_PD1.Text = .Proc_PD1.ToString()
            txtProc_PD2.Text = .Proc_PD2.ToString()
            txtProc_PD3.Text = .Proc_PD3.ToString()
            txtProc_PIO.Text = .Proc_PIO.ToString()
            txtProc_ZDR.Text = .Proc_ZDR.ToString()
            txtProc_Vrab.Text = .Proc_VRAB.ToString()
            txtProc_DopolZdr.Text = .Proc_DopolZdr.ToString()
            txtProc_Vodost.Text = .Proc_Vodost.ToString()
            txtProc_StopKom.Text = .Proc_StopKom.ToString()
            txtProc_Komora_dr.Text = .Proc_Komora_dr.ToString()
            txtMesProsPlata.Text = .Mes_pros_Plata.ToString()
        End With
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 570
    End Function

    ''' <summary>
    ''' Odnovo resets the record, and the handler is then called directly so that the boxes show the
    ''' reset values. Focus returns to the year-month box only when that box can take it.
    ''' </summary>
    Protected Overrides Sub OdPocetok()

        MoiPodMes.Odnovo()
        MoiPodMes_DodeliOdObj()

        If txtGodMes.Visible And txtGodMes.Enabled Then
            Me.ActiveControl = txtGodMes
        End If

    End Sub

    ''' <summary>
    ''' Each value is shown through its ToString, so the box text has whatever format ToString
    ''' produces, and the Validated handlers convert it back through Konv.
    ''' </summary>
    Private Sub MoiPodMes_DodeliOdObj() Handles MoiPodMes.DodeliOdObj

        With MoiPodMes
            txtSati_Mes.Text = .Sati_Mes.ToString()
            txtMin_Plata.Text = .Min_Plata.ToString()
            txtMin_Plata_PIO.Text = .Min_Plata_PIO.ToString()
            txtVred_Bod.Text = .Vred_Bod.ToString()
            txtKurs_EUR.Text = .Kurs_EUR.ToString()
            txtKurs_USD.Text = .Kurs_USD.ToString()
            txtDen_Ishrana.Text = .Den_Ishrana.ToString()
            txtDen_Prevoz.Text = .Den_Prevoz.ToString()
            txtPros_Koef.Text = .Pros_Koef.ToString()
            txtPros_Koef2.Text = .Pros_Koef2.ToString()
            txtSifra_Firma.Text = .Sifra_Firma.ToString()
            txtMaxPlataPrid.Text = .MaxPlataPrid.ToString()
            ' Percentages and the monthly average wage are copied only for a record read from the
            ' database. Otherwise the boxes keep their current text, which after load holds the
            ' config defaults from ZemiProcentiOdKonfig, and the record takes what they show.
            If .SostObj = SostDataObj.DefiniranOdBaza Then
                txtProc_PD1.Text = .Proc_PD1.ToString()
                txtProc_PD2.Text = .Proc_PD2.ToString()
                txtProc_PD3.Text = .Proc_PD3.ToString()
                txtProc_PIO.Text = .Proc_PIO.ToString()
                txtProc_ZDR.Text = .Proc_ZDR.ToString()
                txtProc_Vrab.Text = .Proc_Vrab.ToString()
                txtProc_DopolZdr.Text = .Proc_DopolZdr.ToString()
                txtProc_Vodost.Text = .Proc_Vodost.ToString()
                txtProc_StopKom.Text = .Proc_StopKom.ToString()
                txtProc_Komora_dr.Text = .Proc_Komora_dr.ToString()
                txtMesProsPlata.Text = .MesProsPlata.ToString()
            Else
                ' These percentages are written straight into the record. The boxes' Validated
                ' handlers never fire for them here, because nothing has changed focus.
                .Proc_PD1 = Konv.TxtVoDec(txtProc_PD1.Text)
                .Proc_PD2 = Konv.TxtVoDec(txtProc_PD2.Text)
                .Proc_PD3 = Konv.TxtVoDec(txtProc_PD3.Text)
                .Proc_PIO = Konv.TxtVoDec(txtProc_PIO.Text)
                .Proc_ZDR = Konv.TxtVoDec(txtProc_ZDR.Text)
                .Proc_Vrab = Konv.TxtVoDec(txtProc_Vrab.Text)
                .Proc_DopolZdr = Konv.TxtVoDec(txtProc_DopolZdr.Text)
                .Proc_Vodost = Konv.TxtVoDec(txtProc_Vodost.Text)
                .Proc_StopKom = Konv.TxtVoDec(txtProc_StopKom.Text)
                .Proc_Komora_dr = Konv.TxtVoDec(txtProc_Komora_dr.Text)
                .MesProsPlata = Konv.ObjVoDec(txtMesProsPlata.Text)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Runs every time focus enters the hours box and replaces whatever text it held. The new value
    ''' reaches MoiPodMes.Sati_Mes only through txtSati_Mes_Validated, when focus leaves the box.
    ''' </summary>
    Private Sub txtSati_Mes_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSati_Mes.Enter
        Dim RD, SatiRD As Integer

        ' Nothing is filled in if the year-month box does not hold a parseable date.
        Dim GodMes As DateTime
        If Not DateTime.TryParse(txtGodMes.Text, GodMes) Then Return
        ' RabotniDenovi counts over the span from GodMes to the same day one month later. The
        ' count is multiplied by 8, so 22 gives 176 and 21 gives 168.
        RD = RabotniDenovi(GodMes, DateAdd(DateInterval.Month, 1, GodMes))

        SatiRD = RD * 8

        txtSati_Mes.Text = Konv.ObjVoStr(SatiRD)

    End Sub
    ''' <summary>
    ''' The raw text is stored as it stands, without any parsing or conversion.
    ''' </summary>
    Private Sub txtgodmes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodMes.Validated
        MoiPodMes.GodMes = txtGodMes.Text
    End Sub
    ''' <summary>
    ''' Hours are converted with Konv.ObjVoInt, so the record holds a whole number.
    ''' </summary>
    Private Sub txtSati_Mes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSati_Mes.Validated
        MoiPodMes.Sati_Mes = Konv.ObjVoInt(txtSati_Mes.Text)
    End Sub
    Private Sub txtMin_Plata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMin_Plata.Validated
        MoiPodMes.Min_Plata = Konv.ObjVoDec(txtMin_Plata.Text)
    End Sub
    Private Sub txtMin_Plata_PIO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMin_Plata_PIO.Validated
        MoiPodMes.Min_Plata_PIO = Konv.ObjVoDec(txtMin_Plata_PIO.Text)
    End Sub
    Private Sub txtVred_Bod_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVred_Bod.Validated
        MoiPodMes.Vred_Bod = Konv.ObjVoDec(txtVred_Bod.Text)
    End Sub
    Private Sub txtKurs_EUR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKurs_EUR.Validated
        MoiPodMes.Kurs_EUR = Konv.ObjVoDec(txtKurs_EUR.Text)
    End Sub
    Private Sub txtKurs_USD_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKurs_USD.Validated
        MoiPodMes.Kurs_USD = Konv.ObjVoDec(txtKurs_USD.Text)
    End Sub
    Private Sub txtDen_Ishrana_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDen_Ishrana.Validated
        MoiPodMes.Den_Ishrana = Konv.ObjVoDec(txtDen_Ishrana.Text)
    End Sub
    Private Sub txtDen_Prevoz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDen_Prevoz.Validated
        MoiPodMes.Den_Prevoz = Konv.ObjVoDec(txtDen_Prevoz.Text)
    End Sub

    Private Sub txtPros_Koef_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPros_Koef.Validated
        MoiPodMes.Pros_Koef = Konv.ObjVoDec(txtPros_Koef.Text)
    End Sub
    Private Sub txtPros_Koef2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPros_Koef2.Validated
        MoiPodMes.Pros_Koef2 = Konv.ObjVoDec(txtPros_Koef2.Text)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
    End Function

    Private Sub txtMesProsPlata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesProsPlata.Validated
        ' The text box and MoiPodMes.Min_Plata_PIO get the derived value: half the monthly average
        ' wage, rounded to a whole number (e.g. 45,301 gives 22,650.5, which rounds to 22,650
        ' because Math.Round rounds halves to even).
        txtMin_Plata_PIO.Text = Konv.ObjVoStr(Math.Round(Konv.ObjVoDec(txtMesProsPlata.Text) * 0.5))
        ' The value is read back from the box's formatted text, so the record holds what the user
        ' sees. This overwrites any value typed into txtMin_Plata_PIO earlier, each time this box
        ' validates.
        MoiPodMes.Min_Plata_PIO = Konv.ObjVoDec(txtMin_Plata_PIO.Text)
        MoiPodMes.MesProsPlata = Konv.ObjVoDec(txtMesProsPlata.Text)
    End Sub

    ''' <summary>
    ''' The firm code is stored as an integer, just like MoiPodMes_DodeliOdObj reads it back with
    ''' Sifra_Firma.ToString.
    ''' </summary>
    Private Sub txtSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Firma.Validated
        MoiPodMes.Sifra_Firma = Konv.ObjVoInt(txtSifra_Firma.Text)
    End Sub

    ''' <summary>
    ''' All ten percentage handlers follow the same pattern: TxtVoDec on the box's own text, written
    ''' to the record property of the same name.
    ''' </summary>
    Private Sub txtProc_PD1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PD1.Validated
        MoiPodMes.Proc_PD1 = Konv.TxtVoDec(txtProc_PD1.Text)
    End Sub
    Private Sub txtProc_PD2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PD2.Validated
        MoiPodMes.Proc_PD2 = Konv.TxtVoDec(txtProc_PD2.Text)
    End Sub
    Private Sub txtProc_PD3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PD3.Validated
        MoiPodMes.Proc_PD3 = Konv.TxtVoDec(txtProc_PD3.Text)
    End Sub
    Private Sub txtProc_PIO_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_PIO.Validated
        MoiPodMes.Proc_PIO = Konv.TxtVoDec(txtProc_PIO.Text)
    End Sub
    Private Sub txtProc_ZDR_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_ZDR.Validated
        MoiPodMes.Proc_ZDR = Konv.TxtVoDec(txtProc_ZDR.Text)
    End Sub
    Private Sub txtProc_Vrab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_Vrab.Validated
        MoiPodMes.Proc_Vrab = Konv.TxtVoDec(txtProc_Vrab.Text)
    End Sub
    Private Sub txtProc_DopolZdr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_DopolZdr.Validated
        MoiPodMes.Proc_DopolZdr = Konv.TxtVoDec(txtProc_DopolZdr.Text)
    End Sub
    Private Sub txtProc_Vodost_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_Vodost.Validated
        MoiPodMes.Proc_Vodost = Konv.TxtVoDec(txtProc_Vodost.Text)
    End Sub
    Private Sub txtProc_StopKom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_StopKom.Validated
        MoiPodMes.Proc_StopKom = Konv.TxtVoDec(txtProc_StopKom.Text)
    End Sub
    Private Sub txtProc_Komora_Dr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_Komora_dr.Validated
        MoiPodMes.Proc_Komora_dr = Konv.TxtVoDec(txtProc_Komora_dr.Text)
    End Sub
    ''' <summary>
    ''' Unlike the other amount boxes, this one is converted with TxtVoDec, the same routine the
    ''' percentage boxes use.
    ''' </summary>
    Private Sub txtMaxPlataPrid_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxPlataPrid.Validated
        MoiPodMes.MaxPlataPrid = Konv.TxtVoDec(txtMaxPlataPrid.Text)
    End Sub

End Class
