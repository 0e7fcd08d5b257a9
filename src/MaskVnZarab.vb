''' <summary>
''' Edits a worker's coded entries for a year-month: header fields for worker, firm, org unit and
''' period, plus the grid lstVnZarab with one entry per row. MojVnZarab carries data both ways: its
''' DodeliOdObj event refills the grid from StavkiVnZarab, and ProveriStavki, run by
''' DrugoProveriAkc, copies rows back into Stavki and onto it. Header Validated handlers copy values
''' to MojVnZarab and load related records. Each entry code's Sif_NacPresZ decides which cells lock
''' and where the cursor goes. With DaliPlZk "D", leaving a row runs ProveriVnesZarab, which may
''' rebuild the grid once and cut the "110" row's hours.
''' </summary>
Public Class MaskVnZarab
    Inherits wPlata5.MaskOpst

    '---------------------------------------------------------------------------------------------------
    ' Kontroli za GRID
    '---------------------------------------------------------------------------------------------------
    Private bGridAktiven As Boolean = False     'ja vodi tabot po pole na listata ili ne                 
    ''' <summary>
    ''' Grid row number that VidiOdisNaLin moves to, in the sifzarab column; 0 means no pending
    ''' move, and both VidiOdisNaLin and each row change set it back to 0.
    ''' </summary>
    Private bImaDaOdisNaLin As Integer = 0
    ''' <summary>
    ''' Org-unit code of the loaded worker, set in txtSifra_Rab_Validated and cleared when the
    ''' worker field is entered; txtZarab_Izlez copies it into an empty sifoe cell, so rows default
    ''' to the worker's own org unit.
    ''' </summary>
    Private bSifOEOdRab As String

    ''' <summary>
    ''' The edited record, given to the constructor. Because it is declared WithEvents, its
    ''' DodeliOdObj event runs MojVnZarab_DodeliOdObj, which rebuilds the grid from StavkiVnZarab.
    ''' </summary>
    Private WithEvents MojVnZarab As BazaVnZarab
    ''' <summary>
    ''' One ErrorProvider shared by the custom editors below; NacrtajEkran binds it to this form,
    ''' and ProveriStavki clears its message on the grid before each check.
    ''' </summary>
    Private GreskaProv As New ErrorProvider


    Private lblSif_Firma As New Label
    Private lblIme_Firma As New Label
    Private lblSifra_Firma As New Label
    Private lblOe As New Label
    Private lblImeOe As New Label

    Private lblGodMes As New Label
    ''' <summary>
    ''' Its Godina and Mesec parts give the first and last day of the month in ProveriStavkiStaz,
    ''' and its Text is the period passed to the month-data and attendance lookups.
    ''' </summary>
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)

    Private lblSifra_Rab As New Label
    Private lblIme_Rab As New Label
    ''' <summary>
    ''' Worker code; its trimmed Text is the key for the worker, service-period and attendance
    ''' lookups across the form, and the lookup shows the name in lblIme_Rab.
    ''' </summary>
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 6, lblIme_Rab, GreskaProv, False)

    Private lblCelo_Osl As New Label
    Private WithEvents txtCelo_Osl As New StrTextBox(1, "ND", False, GreskaProv)

    Private lblProc_Ostv As New Label
    ''' <summary>
    ''' Starts at 100 from DrugoLoad and is skipped by Tab; its Validated handler writes the value
    ''' to Proc_Ostv as a decimal.
    ''' </summary>
    Private WithEvents txtProc_Ostv As New NumTextBox

    Private lblKomentM As New Label
    Private WithEvents txtKomentM As New OpstTextBox

    Private grboxOsn As New GroupBox
    Private grboxDrug As New GroupBox

    '------------------------------------------------------------------------------
    ' Static Kontrolite 
    Private lblImeOrg As New Label
    '------------------------------------------------------------------------------
    ' Stavki Kontroli 
    Private Stavki() As VnZarab
    ''' <summary>
    ''' Filled by txtSif_Zarab's lookup and shown in the imezarab column, which is added with the
    ''' same flag as the other name columns.
    ''' </summary>
    Private txtIme_Zarab As New OpstTextBox
    ''' <summary>
    ''' Editor of the sifzarab column. Entering it unlocks the value columns, and its Validated
    ''' handler locks them again according to the code's Sif_NacPresZ.
    ''' </summary>
    Private WithEvents txtSif_Zarab As New BridanoSifra("Zarab", txtIme_Zarab, GreskaProv, False)
    ''' <summary>
    ''' Editor of the sifoe column; its lock is set by the code rules, cleared when sifzarab is
    ''' entered and flipped by cmdAktOe.
    ''' </summary>
    Private txtSifra_Oe As New BridanoSifra("OrgEd", 6, lblImeOrg, GreskaProv, False)
    Private txtProcent As New OpstTextBox
    Private txtSati As New OpstTextBox
    Private txtBodovi As New OpstTextBox
    Private txtKolic As New OpstTextBox
    Private txtIznos As New OpstTextBox
    Private txtBr_Prijava As New OpstTextBox
    Private txtKomentG As New OpstTextBox
    ''' <summary>
    ''' Total hours of the grid rows whose code is found, written by PrikSumaSati.
    ''' </summary>
    Private lblSumaSati As New Label
    ''' <summary>
    ''' Hours of just those rows whose code has Vo_MesFondSati = "D"; DodLabelaSumaMesSati places it
    ''' beside lblSumaSati.
    ''' </summary>
    Private lblSumaMesSati As New Label
    Private lblImeSumaSati As New Label
    ''' <summary>
    ''' Shows the worker's Br_Boda and is the numerator of the hourly figure shown in lblSatnica.
    ''' </summary>
    Private lblNetoPlata As New Label
    ''' <summary>
    ''' Net figure divided by the month's hours, rounded to 2 places, computed in
    ''' txtGodMes_Validated.
    ''' </summary>
    Private lblSatnica As New Label
    Private lblImeNetoPlata As New Label


    Private lblKomentG As New Label
    Private sPoraka As String = ""
    ''' <summary>
    ''' The entry grid, created in NacrtajEkran and disposed in CloseIscisti; Pole, Stavi and the
    ''' row events count its rows from 1.
    ''' </summary>
    Private WithEvents lstVnZarab As NasLstEd
    ''' <summary>
    ''' These four hold the row's key values as they were when the cursor entered it, saved by
    ''' lstVnZarab_VoNovaRedica; txtZarab_Izlez compares them with the current keys to decide
    ''' whether to clear the row's values.
    ''' </summary>
    Private bBeseSifZar As String
    Private bBeseBrPrijava As String
    Private bBeseSifProgr As String
    Private bBeseSifPrj As String
    ''' <summary>
    ''' Totals from the last PrikSumaSati run; ProveriStavki reads SumaSati without recomputing it,
    ''' so its zero test sees the total from that run.
    ''' </summary>
    Private SumaMesSati As Integer = 0
    Private SumaSati As Integer = 0
    Private lblBrPrijava As New Label
    Private lblImeBrPrijava As New Label
    Private lblVidStaz As New Label
    Private lblImeVidStaz As New Label
    ''' <summary>
    ''' Small button under the grid that flips the read-only state of the sifoe column.
    ''' </summary>
    Private WithEvents cmdAktOe As New Button
    '---------------------------------------------------------------------------------------------------
    ' Kontroli za Programi i Proekti
    '---------------------------------------------------------------------------------------------------
    Private txtIme_Progr As New OpstTextBox
    ''' <summary>
    ''' Program code editor; with ImaProgrami not "D" its column gets width 0.
    ''' </summary>
    Private WithEvents txtSif_Progr As New BridanoSifra("Programi", 6, txtIme_Progr, True, GreskaProv, False)
    Private txtImePrj As New OpstTextBox
    ''' <summary>
    ''' Project code editor; its Validated handler applies the second set of code rules in
    ''' OdiNaSlednoPoleSoProgrami.
    ''' </summary>
    Private WithEvents txtSifra_Prj As New BridanoSifra("glsProekti", 5, txtImePrj, True, GreskaProv, True)
    ''' <summary>
    ''' Extra form width: 300 when the programs or the comment setting is on, else 0.
    ''' </summary>
    Private ProsiriMaskaZaProgram As Integer = 0
    ''' <summary>
    ''' Base width of the program, polen and project columns; with programs it is 60, giving
    ''' sifprogr 60, imeprogr and polen 120, sifprj 55 and imeprj 100.
    ''' </summary>
    Private SirinaPoleProgram As Integer = 0
    ''' <summary>
    ''' Passed to DodajKolona for sifprogr and sifprj; it turns False just when programs are on.
    ''' </summary>
    Private ZastaniNaPoleProgram As Boolean = True
    '-----------------------------------------------------------------------
    Private WithEvents cmdPecIspLista As New Button
    '-----------------------------------------------------------------------
    ' Kontroli za EvPrisutnost
    Private lblEvPrisutnost As New Label
    ''' <summary>
    ''' Read-only text area, left out of the Tab order, that PodigniEvPrisutnost fills with the
    ''' worker's job, status and attendance lines.
    ''' </summary>
    Private WithEvents txtEvPrisutnost As New OpstTextBoxMulti
    '---------------------------------------------------------------------------------------------------
    ' Kontroli za Polje N
    '---------------------------------------------------------------------------------------------------
    Private txtPoleN As New OpstTextBox
    ''' <summary>
    ''' Placed on the form just when VnesiKorVoZar is "D"; the same setting lets ProveriStavki
    ''' accept a zero hour total.
    ''' </summary>
    Private lblKorekcija As New Label
    ''' <summary>
    ''' Its Validated handler writes the decimal to Korekcija; txtSifra_Rab_Validated empties its
    ''' text when a worker code is entered.
    ''' </summary>
    Private WithEvents txtKorekcija As New NumTextBox

    ''' <summary>
    ''' Read once when the form is built; "D" shows the net row and the pay-slip button and makes
    ''' each row change run ProveriVnesZarab.
    ''' </summary>
    Dim DaliZK As String = TekParam.ZemiStr("DaliPlZk")

    ''' <summary>
    ''' Set after PrecrtajGrid has run, so ProveriVnesZarab rebuilds the grid at most once until
    ''' OdPocetok clears it.
    ''' </summary>
    Private DaliZamena As Boolean = False

    ''' <summary>
    ''' State of the hour adjustment, filled by ProveriVnesZarab: ImaBoled marks that a row coded
    ''' 264, 265, 267, 268 or 270 was seen, SumaSatiBoled sums those rows' hours plus rows coded
    ''' 120, BrRed110 and sati110 give the last "110" row and its hours, and brRed290 the last "290"
    ''' row.
    ''' </summary>
    Private ImaBoled As Boolean = False
    Private SumaSatiBoled As Integer = 0
    Private BrRed110 As Integer
    Private brRed290 As Integer
    Private sati110 As Integer

    ''' <summary>
    ''' The base constructor gets the same object; MojVnZarab is assigned after InitializeComponent,
    ''' and from that assignment its DodeliOdObj event reaches this form.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaVnZarab, ByVal AktMoznost As String)
        MyBase.New(LokObj, False, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojVnZarab = LokObj

    End Sub

    ''' <summary>
    ''' Builds the header fields, the 15-column grid and the buttons; the parameters read here
    ''' decide the form width, which columns have width and which optional fields exist.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        Dim FontImeL As Font
        FontImeL = New Font("Tahoma", 10)

        Dim FontImeK As Font
        FontImeK = New Font("Tahoma", 10)

        ' Either setting widens the form by 300; only the programs setting also gives the program
        ' and project columns a width and sets ZastaniNaPoleProgram to False. Example: comment on,
        ' programs off gives the wider form with those columns still at width 0.
        If TekParam.ImaProgrami = "D" OrElse TekParam.ZemiStr("ImaKomentarZarab") = "D" Then
            ProsiriMaskaZaProgram = 300
            If TekParam.ImaProgrami = "D" Then
                SirinaPoleProgram = 60
                ZastaniNaPoleProgram = False
            End If
        End If
        ' Errors raised through GreskaProv are drawn on controls of this form.
        GreskaProv.ContainerControl = Me

        ' The last argument is 850 plus the extra width, so 1150 when the form is widened.
        OpstiPodatociForma("meni-rab", 650, "Tahoma", 9, 850 + ProsiriMaskaZaProgram)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovGroup(grboxOsn)
        DodPole("m-sifrab", 6, lblSifra_Rab, txtSifra_Rab, lblIme_Rab, "")
        DodPoleDesno("", 29, lblEvPrisutnost, txtEvPrisutnost)
        DodPole("m-siffirma", 3, lblSif_Firma, lblSifra_Firma, lblIme_Firma, "")
        DodPole("m-oe", 25, lblOe, lblImeOe)
        DodPole("m-godmes", 6, lblGodMes, txtGodMes)
        DodPoleDesno("a-procostv", 4, lblProc_Ostv, txtProc_Ostv)
        NadoluTekMe(1)
        ' The net-pay row and the pay-slip button appear just with PrikNetoVoZar or DaliPlZk set
        ' to "D".
        If TekParam.ZemiStr("PrikNetoVoZar") = "D" OrElse DaliZK = "D" Then
            NadoluTekMe(-1)
            DodPoleOpis("m-netoplata", 6, lblImeNetoPlata, lblNetoPlata, lblSatnica, 20)
            DodajKopceIsplatnaLista()
        End If
        If TekParam.ZemiStr("VnesiKorVoZar") = "D" Then
            DodPole("m-korekcija", 6, lblKorekcija, txtKorekcija)
        End If
        DodPoleDesno("m-vidstaz", 4, lblImeVidStaz, lblVidStaz)
        DodPole("m-prijavasati", 3, lblImeBrPrijava, lblBrPrijava)

        DodPoleDesno("m-sumasati", 4, lblImeSumaSati, lblSumaSati)

        lstVnZarab = New NasLstEd("VnZarab", 15, 250, 600, 240, Nothing, True, FontImeL, FontImeK)

        ' The month comment field is added just with ImaKomentarZarab "D".
        If TekParam.ZemiStr("ImaKomentarZarab") = "D" Then
            NadoluTekMe(-1)
            DodPole("m-komentar-zarab", 20, lblKomentM, txtKomentM)
        End If

        '---------------------------------------------------------------
        ' Kreiraj Lista

        With lstVnZarab

            .PocniCrtanje()
            ' Column keys are the names used by Pole, Stavi, OdiNaKolonaTekRedica and
            ' PoleSetReadOnly. The column order must match the 15-element pole arrays built in
            ' MojVnZarab_DodeliOdObj and PrecrtajGrid.
            .DodajKolona("brprijava", resTek.GetString("m-brprijava"), txtBr_Prijava, 60, False, AddressOf txtBr_Prijava_Izlez)
            .DodajKolona("sifzarab", resTek.GetString("m-sifzar"), txtSif_Zarab, 60, False, AddressOf txtZarab_Izlez)
            .DodajKolona("imezarab", resTek.GetString("m-imezarab"), txtIme_Zarab, 200, True, Nothing)
            .DodajKolona("sifprogr", resTek.GetString("m-sif_progr"), txtSif_Progr, SirinaPoleProgram, ZastaniNaPoleProgram, Nothing)
            .DodajKolona("imeprogr", resTek.GetString("m-imeprogr"), txtIme_Progr, 2 * SirinaPoleProgram, True, Nothing)
            .DodajKolona("polen", resTek.GetString("m-gtbroj"), txtPoleN, 2 * SirinaPoleProgram, False, Nothing)
            .DodajKolona("sifprj", resTek.GetString("m-sifprj"), txtSifra_Prj, SirinaPoleProgram - 5, ZastaniNaPoleProgram, Nothing)
            .DodajKolona("imeprj", resTek.GetString("m-imeprj"), txtImePrj, 2 * SirinaPoleProgram - 20, True, Nothing)
            .DodajKolona("sifoe", resTek.GetString("m-orged"), txtSifra_Oe, 50, False, Nothing)
            .DodajKolona("procent", "%", txtProcent, 50, False, AddressOf txtProcent_Izlez)
            .DodajKolona("sati", resTek.GetString("m-sati"), txtSati, 60, False, AddressOf txtSati_Izlez)
            .DodajKolona("bodovi", resTek.GetString("m-bodovi"), txtBodovi, 60, False, Nothing)
            .DodajKolona("kolic", resTek.GetString("m-kolic"), txtKolic, 60, False, Nothing)
            .DodajKolona("iznos", resTek.GetString("m-iznos"), txtIznos, 70, False, AddressOf txtIznos_Izlez)
            ' The komentar column is added in both cases so every row has 15 fields; without
            ' ImaKomentarZarab it gets width 0 instead of being left out.
            If TekParam.ZemiStr("ImaKomentarZarab") = "D" Then
                .DodajKolona("komentar", resTek.GetString("m-komentzarab"), txtKomentG, 120, False, Nothing)
            Else
                .DodajKolona("komentar", resTek.GetString("m-komentzarab"), txtKomentG, 0, False, Nothing)
            End If

            ' One empty row at the end is where a new entry is typed.
            .DodajRedica()
            .ZavrsiCrtanje()
            ' OdiVoNovRed becomes the grid's row-change callback; it returns True in every case,
            ' so it never refuses a move.
            .PostaviCallBackRutini(AddressOf OdiVoNovRed)
            ' The Enter handlers are attached after the grid has been drawn.
            DodajHandleri()

            .Pocni()
            ' Rows of this grid can be deleted.
            .MozeBrisenjeRed = True
        End With
        '---------------------------------------------------------------
        ZavrsiGroup(800)

        Me.Controls.AddRange(New Control() {lstVnZarab, txtBr_Prijava, txtSif_Zarab, txtIme_Zarab, _
                                             txtSif_Progr, txtIme_Progr, txtSifra_Prj, txtImePrj, _
                                             txtSifra_Oe, txtProcent, txtSati, txtBodovi, _
                                             txtKolic, txtIznos, txtPoleN, txtKomentG})

        '------------------------
        With cmdAktOe
            ' Sits under the grid at a fixed spot and is out of the Tab order, so it is reached by
            ' mouse.
            .Location = New Point(15, 455)
            .Size = New Size(50, 20)
            .Text = resTek.GetStrRob("akt-oe")
            .TabStop = False
            .BackColor = Color.FromArgb(189, 189, 214)
            .FlatStyle = FlatStyle.Popup      ' nema ramka za kopceto
            .TextAlign = ContentAlignment.MiddleCenter
        End With
        Me.Controls.Add(cmdAktOe)

        '--------------------------------------------------------------------
        ' zosto mora eksplicitno da se kaze
        ' sekoj control od tip kompleks to both keys
        ' da se zagubi fokusot i kursorot dava dobri rezultati
        '--------------------------------------------------------------------
        txtSifra_Rab.DelOdKluc = True
        txtGodMes.DelOdKluc = True

    End Sub

    '==========================================================================================================================================
    ' OVOJ DEL PRIPAGJA GRID KONTROLITE 
    '==========================================================================================================================================

    Private Sub DodajHandleri()
        ' Header fields clear bGridAktiven and each grid editor sets it, so the flag tells
        ' MozePreviewNavig whether focus is inside the grid.
        AddHandler txtSifra_Rab.Enter, AddressOf Pole_Enter
        AddHandler txtGodMes.Enter, AddressOf Pole_Enter
        AddHandler txtSif_Progr.Enter, AddressOf Pole_Enter1
        AddHandler txtIme_Progr.Enter, AddressOf Pole_Enter1
        AddHandler txtSifra_Prj.Enter, AddressOf Pole_Enter1
        AddHandler txtImePrj.Enter, AddressOf Pole_Enter1
        AddHandler txtBr_Prijava.Enter, AddressOf Pole_Enter1
        AddHandler txtSif_Zarab.Enter, AddressOf Pole_Enter1
        AddHandler txtIme_Zarab.Enter, AddressOf Pole_Enter1
        AddHandler txtSifra_Oe.Enter, AddressOf Pole_Enter1
        AddHandler txtProcent.Enter, AddressOf Pole_Enter1
        AddHandler txtSati.Enter, AddressOf Pole_Enter1
        AddHandler txtBodovi.Enter, AddressOf Pole_Enter1
        AddHandler txtKolic.Enter, AddressOf Pole_Enter1
        AddHandler txtIznos.Enter, AddressOf Pole_Enter1
        AddHandler txtKomentG.Enter, AddressOf Pole_Enter1
        AddHandler txtPoleN.Enter, AddressOf Pole_Enter1
    End Sub

    Private Sub Pole_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bGridAktiven = False
    End Sub

    Private Sub Pole_Enter1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        bGridAktiven = True
    End Sub

    ''' <summary>
    ''' Grid callback on a row change. With DaliPlZk "D" it scans the rows for the hour adjustment,
    ''' which may rebuild the grid; it returns True in both branches, so leaving a row is not
    ''' blocked here.
    ''' </summary>
    Private Function OdiVoNovRed(ByVal OdRed As Integer) As Boolean
        If DaliZK = "D" Then
            ProveriVnesZarab()
        End If
        Return True
    End Function


    ''' <summary>
    ''' Runs once the controls exist; it fixes fonts and widths, moves the second header row to the
    ''' right, adds the month-hours label and sets defaults.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        ' Focus starts on the worker code.
        ActiveControl = txtSifra_Rab
        '----> Font settings
        txtGodMes.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)
        lblIme_Firma.Font = New Font(LorriBex.fontTek, LorriBex.fontGol)
        lblIme_Firma.Width = 300
        lblIme_Rab.Font = New Font(LorriBex.fontTek, LorriBex.fontGol)
        lblIme_Rab.Width = 199
        lblImeOe.Width = 400
        txtKomentM.Height = 70
        txtKomentM.Font = New Font(LorriBex.fontTekNum, 10)
        txtEvPrisutnost.Height = 70
        txtEvPrisutnost.TabStop = False
        txtEvPrisutnost.ReadOnly = True
        txtEvPrisutnost.Font = New Font(LorriBex.fontTekNum, 10)

        ' PomestiVtorRedKontroliNadesno must run first: DodLabelaSumaMesSati places its label 10
        ' px right of lblSumaSati's moved position.
        PomestiVtorRedKontroliNadesno()
        DodLabelaSumaMesSati()

        txtSifra_Rab.VoForma = Me
        lblBrPrijava.Width = 200
        ' The registration-hours label and its caption stay hidden until ProveriStavkiStaz finds
        ' service periods in the month.
        lblBrPrijava.Visible = False
        lblBrPrijava.TextAlign = ContentAlignment.MiddleLeft
        lblImeBrPrijava.Visible = False

        ' The default percent is 100 and the field is skipped by Tab; the object takes the value
        ' when the field is validated.
        txtProc_Ostv.Text = Konv.ObjVoStr(100)
        txtProc_Ostv.TabStop = False


        ' Display labels get a tinted background and right alignment to set them apart from
        ' editable fields.
        lblVidStaz.BackColor = Color.Honeydew
        lblVidStaz.TextAlign = ContentAlignment.MiddleRight

        lblNetoPlata.BackColor = Color.Honeydew
        lblNetoPlata.TextAlign = ContentAlignment.MiddleRight

        lblSatnica.BackColor = Color.GreenYellow
        lblSatnica.TextAlign = ContentAlignment.MiddleRight

        lblSumaSati.BackColor = Color.Honeydew
        lblSumaSati.TextAlign = ContentAlignment.MiddleRight

        lblBrPrijava.BackColor = Color.Honeydew

    End Sub

    ''' <summary>
    ''' Adds the month-hours total beside lblSumaSati in the header group, copying its width, top
    ''' and font.
    ''' </summary>
    Private Sub DodLabelaSumaMesSati()
        With lblSumaMesSati
            .Width = lblSumaSati.Width
            .Left = lblSumaSati.Right + 10
            .Top = lblSumaSati.Top
            .BackColor = Color.Honeydew
            .TextAlign = ContentAlignment.MiddleRight
            .Font = lblSumaSati.Font
            grboxOsn.Controls.Add(lblSumaMesSati)
        End With
    End Sub

    ''' <summary>
    ''' Shifts the sum, service-type and percent controls 125 px to the right and narrows two
    ''' captions to 90 px.
    ''' </summary>
    Private Sub PomestiVtorRedKontroliNadesno()
        With lblImeSumaSati
            .Width = 90
            .Left = .Left + 125
        End With
        lblSumaSati.Left = lblSumaSati.Left + 125

        With lblImeVidStaz
            .Width = 90
            .Left = .Left + 125
        End With
        lblVidStaz.Left = lblVidStaz.Left + 125

        txtProc_Ostv.Left = txtProc_Ostv.Left + 125

        lblProc_Ostv.Left = lblProc_Ostv.Left + 125

    End Sub

    ''' <summary>
    ''' Starts a new entry: the object is reset, the grid is refilled from it directly and the
    ''' hour-adjustment state is cleared, so the next row change may rebuild the grid again.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojVnZarab.Odnovo()
        MojVnZarab_DodeliOdObj()
        If txtSifra_Rab.Visible = True And txtSifra_Rab.Enabled = True Then
            Me.ActiveControl = txtSifra_Rab
        End If
        DaliZamena = False
        ImaBoled = False
        BrRed110 = 0
        brRed290 = 0

    End Sub

#Region "MojVnZarabDodeliOdObj"
    ''' <summary>
    ''' Runs on the object's DodeliOdObj event and from OdPocetok. It first checks access to the
    ''' worker's org unit and firm, then copies the header values and rebuilds the grid from a fresh
    ''' copy of StavkiVnZarab.
    ''' </summary>
    Private Sub MojVnZarab_DodeliOdObj() Handles MojVnZarab.DodeliOdObj
        Dim ok As Greski
        Dim BtF As New BazaRabotnik

        ' *** proverka na pristap do rabotnici
        If BtF.Podigni(txtSifra_Rab.Text.Trim, PodigniOpcii.Postoecki, ok) Then
            If Not MojVnZarab.SostObj = SostDataObj.Nedefiniran Then
                If Not TekKorisnik.ProvDozvOrgTip(BtF.Sifra_Oe, BtF.Sifra_Firma, _
                    MojVnZarab.SostObj, False) Then
                    Korisnik.NemaPriv()
                    Ponisti_Akc(True)
                End If
            End If
        End If
        ' *** kraj proverka na pristap do rabotnici


        txtCelo_Osl.Text = MojVnZarab.Celo_Osl  ' -- za detalniot mesec ne postoi
        txtProc_Ostv.Text = MojVnZarab.Proc_Ostv.ToString
        txtKomentM.Text = MojVnZarab.Komentar  ' -- za detalniot mesec ne postoi

        ' Stavki gets its own array holding the object's items; with an empty StavkiVnZarab
        ' (UBound -1) it is empty and only the trailing blank row is added.
        ReDim Stavki(UBound(MojVnZarab.StavkiVnZarab))
        Array.Copy(MojVnZarab.StavkiVnZarab, Stavki, UBound(MojVnZarab.StavkiVnZarab) + 1)
        Dim br As Integer

        With lstVnZarab
            .PocniCrtanje()
            .BrisiLista()

            Dim i As Integer

            Dim pole() As String
            For br = 0 To UBound(Stavki)

                ' The 15 fields follow the column order set in NacrtajEkran; index 5 is polen and
                ' 14 komentar, both passed through Konv.ObjVoStr.
                ReDim pole(14)
                pole(0) = Stavki(br).Br_Prijava
                pole(1) = Stavki(br).Sif_Zarab
                pole(2) = Stavki(br).Ime_Zarab
                pole(3) = Stavki(br).Sif_Progr
                pole(4) = Stavki(br).Ime_Progr
                pole(5) = Konv.ObjVoStr(Stavki(br).PoleN)
                pole(6) = Stavki(br).Sifra_Prj
                pole(7) = Stavki(br).ImePrj
                pole(8) = Stavki(br).Sifra_Oe
                pole(9) = Convert.ToString(Stavki(br).Procent)
                pole(10) = Convert.ToString(Stavki(br).Sati)
                pole(11) = Convert.ToString(Stavki(br).Bodovi)
                pole(12) = Convert.ToString(Stavki(br).Kolicina)
                pole(13) = Convert.ToString(Stavki(br).Iznos)
                pole(14) = Konv.ObjVoStr(Stavki(br).KomentG)

                i += 1
                .DodajRedica(pole)

            Next
            ' A trailing empty row is kept for new input.
            .DodajRedica()

            ' CloseIscisti disposes the grid, so once it is gone the drawing, focus and total
            ' steps are skipped.
            If Not lstVnZarab.IsDisposed Then
                ' Drawing ends without taking focus, so loading does not move the cursor; the hour
                ' totals are then recomputed from the new rows.
                .ZavrsiCrtanjeBezFokus()
                .PocniBezFokus()

                PrikSumaSati()
            End If

        End With

    End Sub
#End Region

#Region "Provera Akcija"
    ''' <summary>
    ''' The base form's check hook; its result is ProveriStavki's.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Return ProveriStavki()
    End Function

    ''' <summary>
    ''' Reads the grid back into Stavki and onto MojVnZarab, refuses a zero hour total unless
    ''' corrections are allowed, and applies the pending "110" hour reduction. It also runs from
    ''' PrecrtajGrid and the pay-slip button.
    ''' </summary>
    Private Function ProveriStavki() As Boolean
        Dim i, LastNonEmpty, BrStavki As Integer
        ' BrojNaRedici gives the row count; Pole takes 1-based row numbers, hence the i + 1 below.
        BrStavki = lstVnZarab.BrojNaRedici
        Dim BrPrijava As String
        Dim BrSifZar As String


        Dim Greska As New Greski

        Dim Proc_Ost As Decimal = 0

        ' Any earlier grid error and status text are cleared before the new check.
        GreskaProv.SetError(lstVnZarab, "")

        oForm.staPrv.Panels(0).Text = ""

        Dim BtF As New BazaRabotnik

        ' --- Smetna br boda na Firma
        If BtF.Podigni(txtSifra_Rab.Text.Trim, PodigniOpcii.Postoecki, Greska) Then
            MojVnZarab.Br_Boda = BtF.Br_Boda
        End If
        ' --- KRAJ  -------------------

        '***********************************

        ReDim Stavki(-1)

        ' With no rows the object's items are left as they were and the zero-hours check is
        ' skipped.
        If BrStavki > 0 Then
            ' One slot per grid row plus one. Slot i matches grid row i + 1, because Pole
            ' counts rows from 1.
            ReDim Stavki(BrStavki)

            LastNonEmpty = -1

            ' A row is taken only when both its code and registration number are filled; the other
            ' slots are left untouched. Example: rows 1 and 3 filled, row 2 empty gives slots 0
            ' and 2 filled and slot 1 not written.
            For i = 0 To BrStavki - 1
                BrSifZar = lstVnZarab.Pole("sifzarab", i + 1).Trim
                BrPrijava = lstVnZarab.Pole("brprijava", i + 1).Trim
                If Not (BrSifZar = "") And Not (BrPrijava = "") Then
                    LastNonEmpty = LastNonEmpty + 1
                    Stavki(i).Sif_Progr = lstVnZarab.Pole("sifprogr", i + 1).Trim
                    Stavki(i).Ime_Progr = lstVnZarab.Pole("imeprogr", i + 1).Trim
                    Stavki(i).Sifra_Prj = lstVnZarab.Pole("sifprj", i + 1).Trim
                    Stavki(i).ImePrj = lstVnZarab.Pole("imeprj", i + 1).Trim

                    Stavki(i).Br_Prijava = BrPrijava
                    Stavki(i).Sif_Zarab = BrSifZar
                    Stavki(i).Ime_Zarab = lstVnZarab.Pole("imezarab", i + 1).Trim
                    Stavki(i).Sifra_Oe = lstVnZarab.Pole("sifoe", i + 1).Trim
                    ' Numeric cells go through Konv, so the converted numbers, not the typed text,
                    ' are stored.
                    Stavki(i).Procent = Konv.ObjVoDec(lstVnZarab.Pole("procent", i + 1))
                    Stavki(i).Sati = Konv.ObjVoInt(lstVnZarab.Pole("sati", i + 1))
                    Stavki(i).Bodovi = Konv.ObjVoDec(lstVnZarab.Pole("bodovi", i + 1))
                    Stavki(i).Kolicina = Konv.ObjVoDec(lstVnZarab.Pole("kolic", i + 1))
                    Stavki(i).Iznos = Konv.ObjVoDec(lstVnZarab.Pole("iznos", i + 1))
                    Stavki(i).KomentG = Konv.ObjVoStr(lstVnZarab.Pole("komentar", i + 1))
                    Stavki(i).PoleN = Konv.ObjVoStr(lstVnZarab.Pole("polen", i + 1))
                End If
            Next i

            ReDim Preserve Stavki(BrStavki)

            ' The object now holds this array; the "110" step below writes into Stavki and assigns
            ' it again.
            MojVnZarab.StavkiVnZarab = Stavki

            ' With a zero total the check passes early just when VnesiKorVoZar is "D", and that
            ' early return also skips the "110" step below.
            If SumaSati = 0 Then
                If TekParam.ZemiStr("VnesiKorVoZar").Trim = "D" Then
                    Return True
                Else
                    Msg.Kazi("vnzarab-sumasati-nula")
                    Return False
                End If
            End If
        End If

        ' ImaBoled comes from ProveriVnesZarab and stays True until OdPocetok.
        If ImaBoled Then

            With lstVnZarab
                ' For each row coded "110" the same write goes to row BrRed110: sati110 minus
                ' SumaSatiBoled. Example: sati110 168 and SumaSatiBoled 24 put 144 into that row's
                ' hours cell and its Stavki slot.
                For i = 1 To .BrojNaRedici
                    If lstVnZarab.Pole("sifzarab", i).Trim = "110" Then
                        lstVnZarab.Stavi("sati", BrRed110, Konv.ObjVoStr(sati110 - SumaSatiBoled))
                        ' The slot is BrRed110 - 1 because Stavki is 0-based; the range test keeps
                        ' the index inside the array.
                        If BrRed110 > 0 AndAlso BrRed110 <= UBound(Stavki) Then
                            Stavki(BrRed110 - 1).Sati = sati110 - SumaSatiBoled
                            MojVnZarab.StavkiVnZarab = Stavki
                        End If
                    End If

                Next
            End With
        End If

        Return True
    End Function
#End Region

    ''' <summary>
    ''' Returns False, as MozeKopcePregled does, so both base-form options under these names are off
    ''' for this form.
    ''' </summary>
    Protected Overrides Function MozeKopceNavig() As Boolean
        Return False
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Follows the focus: False while a grid editor has it, True in a header field.
    ''' </summary>
    Protected Overrides Function MozePreviewNavig() As Boolean
        If bGridAktiven Then
            Return False
        Else
            Return True
        End If
    End Function

#Region "Izlezi od kontroli"

    ''' <summary>
    ''' Stores the period and, when a worker is set, refreshes service-period hours and attendance
    ''' and runs pl_DaliZaminat for the worker and period; then it recomputes the hourly figure from
    ''' the net label and the month's hours.
    ''' </summary>
    Private Sub txtGodMes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodMes.Validated
        ' BAZA PODATOCI
        MojVnZarab.GodMes = Me.txtGodMes.Text           ' Pole : GodMes Tip : nvarchar
        Dim Subquery As String
        If txtSifra_Rab.Text.Trim <> "" Then
            ProveriStavkiStaz()
            PodigniEvPrisutnost(txtSifra_Rab.Text.Trim, txtGodMes.Text.Trim)
            Dim cmd As New System.Data.SqlClient.SqlCommand
            Try
                With cmd

                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_DaliZaminat"
                    .Parameters.Clear()

                    ' The worker code is sent as an integer through Konv.ObjVoInt, the period as
                    ' text.
                    .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sif_Rabot", Konv.ObjVoInt(txtSifra_Rab.Text.Trim)))
                    .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMes", Konv.ObjVoStr(txtGodMes.Text)))

                    ' @TukaE is a one-character output parameter; it starts empty and is read back
                    ' after the call.
                    .Parameters.Add(New System.Data.SqlClient.SqlParameter("@TukaE", SqlDbType.Char, 1))
                    .Parameters("@TukaE").Direction = ParameterDirection.Output 'Output

                    .Parameters("@TukaE").Value = ""

                    .ExecuteNonQuery()
                    Subquery = Konv.ObjVoStr(.Parameters("@TukaE").Value)
                End With
            Catch oExc As Exception
                ' A database error is shown in a message box and the method goes on.
                MsgBox(oExc.Message & oExc.Source & oExc.GetBaseException.ToString)
            End Try
            ' Just the answer "N" shows the rabnetuka message and puts focus back on the worker
            ' code; other values let entry go on.
            If Subquery = "N" Then
                Msg.Por("rabnetuka")
                Me.ActiveControl = txtSifra_Rab
            End If

        End If


        '---------------------------
        If txtGodMes.Text.Trim <> "" And lblSifra_Firma.Text.Trim <> "" Then
            ' Month hours come from the firm's month record; if it is not found SatiMes stays 0
            ' and lblSatnica keeps its old text. Example: net 30000 over 176 hours gives 170.45.
            Dim bp As New BazaPodMes
            Dim ok As Greski
            Dim SatiMes As Integer
            If bp.Podigni1(txtGodMes.Text, lblSifra_Firma.Text.Trim, PodigniOpcii.Postoecki, ok) Then
                SatiMes = Konv.ObjVoInt(bp.Sati_Mes)
            End If
            Dim x As String = lblNetoPlata.Text


            If SatiMes <> 0 Then
                lblSatnica.Text = Konv.ObjVoStr(Math.Round(Konv.ObjVoDec(x) / SatiMes, 2))
            End If
        End If
        

        '***************************
    End Sub

    ''' <summary>
    ''' Stores the worker code and, for a non-empty code, fills the firm, org unit, service type and
    ''' net labels from the worker record, takes the firm's period into txtGodMes when it has one,
    ''' and clears the correction text.
    ''' </summary>
    Private Sub txtSifra_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Rab.Validated
        ' BAZA PODATOCI   
        MojVnZarab.Sif_Rabot = Me.txtSifra_Rab.Text.Trim   ' Pole : Sif_Rabot Tip : nvarchar
        Dim BrBoda As Integer
        Dim mSifRab As String
        mSifRab = Me.txtSifra_Rab.Text.Trim
        BrBoda = 0
        '-----------------------------
        If mSifRab <> "" Then
            Dim ok As Greski
            Dim BtF As New BazaRabotnik
            Dim BtFrm As New BazaFirmi

            BtF.ImeBridanoSifra = True

            If BtF.Podigni(txtSifra_Rab.Text.Trim, PodigniOpcii.Postoecki, ok) Then

                lblSifra_Firma.Text = BtF.Sifra_Firma
                lblIme_Firma.Text = BtF.ImeFirma
                MojVnZarab.Sifra_Firma = lblSifra_Firma.Text
                ' Kept for txtZarab_Izlez, which copies it into empty sifoe cells.
                bSifOEOdRab = BtF.Sifra_Oe
                lblVidStaz.Text = BtF.Vid_Staz
                ' The net label and the object's Br_Boda both take the worker's Br_Boda.
                lblNetoPlata.Text = Konv.ObjVoStr(BtF.Br_Boda)
                MojVnZarab.Br_Boda = BtF.Br_Boda

            End If
            ' The firm lookup uses BtF.Sifra_Firma; a non-empty Tek_GodMes_Pres overwrites
            ' whatever period was typed.
            If BtFrm.Podigni(BtF.Sifra_Firma, PodigniOpcii.Postoecki, ok) Then
                If BtFrm.Tek_GodMes_Pres <> "" Then
                    txtGodMes.Text = BtFrm.Tek_GodMes_Pres
                End If
            End If

            'prezemanje na podatokot ime za oe
            If BtF.Sifra_Oe <> "" Then
                ' The org-unit name is shown when the worker has an org unit and it is found.
                Dim oe As New BazaOrgEd
                If oe.Podigni(BtF.Sifra_Oe, PodigniOpcii.Postoecki, ok) Then
                    lblImeOe.Text = oe.ImeOE
                End If
            End If
            '---KOREKCIJA-- ako ima korekcija da se izbrise---
            txtKorekcija.Text = ""
        End If
    End Sub

    Private Sub txtCelo_Osl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCelo_Osl.Validated
        ' BAZA PODATOCI
        MojVnZarab.Celo_Osl = Me.txtCelo_Osl.Text       ' Pole : Celo_Osl Tip : tinyint
    End Sub

    ''' <summary>
    ''' The text goes through Konv.ObjVoDec before being stored.
    ''' </summary>
    Private Sub txtProc_Ostv_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProc_Ostv.Validated
        ' BAZA PODATOCI
        MojVnZarab.Proc_Ostv = Konv.ObjVoDec(Me.txtProc_Ostv.Text)     ' Pole : Proc_Ostv Tip : decimal
    End Sub

    Private Sub txtKomentM_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKomentM.Validated
        ' BAZA PODATOCI
        MojVnZarab.Komentar = Konv.ObjVoStr(Me.txtKomentM.Text)        ' Pole : Komentar Tip : nvarchar
    End Sub
#End Region


    ''' <summary>
    ''' Keys of the left-side menu entries for this form; the first entry is empty.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-zarabsite", "a-zarab"}
    End Function


    ''' <summary>
    ''' Exit check of the brprijava cell: any value other than "1" or "2" becomes "1" and leaving is
    ''' allowed. Example: "3" or an empty cell becomes "1".
    ''' </summary>
    Private Function txtBr_Prijava_Izlez() As Boolean
        If txtBr_Prijava.Text <> "1" And txtBr_Prijava.Text <> "2" Then
            txtBr_Prijava.Text = "1"
        End If
        Return True

    End Function

    ' ------------ dodadeno 09.08.06
    Private Function txtZarab_Izlez() As Boolean

        ' Exit check of the sifzarab cell. It clears rows whose code and registration are both
        ' empty, clears the values when all four row keys changed, asks about duplicates, and
        ' fills the org unit and default percent.
        Dim Ok As Greski
        Dim KadeDupla As Integer
        Dim wBrPr As String = txtBr_Prijava.Text.Trim
        Dim wSifZ As String = txtSif_Zarab.Text.Trim
        Dim ProgrTek As String = txtSif_Progr.Text.Trim
        Dim ProjTek As String = txtSifra_Prj.Text.Trim

        ' Both keys empty: the row's code, registration, name and values are cleared and leaving
        ' is allowed.
        If wSifZ = "" And wBrPr = "" Then
            BrisiRed(True)
            Return True
        End If

        ' Values are cleared just when program, project, code and registration all differ from
        ' their entry values. Example: on a new row where program and project stay empty, ""
        ' equals "", so nothing is cleared.
        If (bBeseSifProgr <> ProgrTek) And (bBeseSifPrj <> ProjTek) And (bBeseSifZar <> wSifZ) And (bBeseBrPrijava <> wBrPr) Then
            BrisiRed(False)
        End If

        ' The code is remembered, so a second exit with the same code no longer counts as a
        ' change.
        bBeseSifZar = wSifZ

        ' The current row is left out of the duplicate search; if Msg.Kazi returns True for
        ' vnzarab-poveke-stv, the code and values are cleared and False is returned.
        If ProvIstaZar(ProgrTek, ProjTek, wBrPr, wSifZ, lstVnZarab.TekovnaRedica, KadeDupla) Then
            If Msg.Kazi("vnzarab-poveke-stv") Then
                BrisiCelRed()
                Return False
            End If
        End If

        ' An empty org-unit cell takes the worker's org unit.
        If txtSifra_Oe.Text = "" Then txtSifra_Oe.Text = bSifOEOdRab

        Dim FoZar As New BazaZarab
        ' When the code is found its Procent replaces whatever the percent cell held.
        If FoZar.Podigni(wSifZ, PodigniOpcii.Postoecki, Ok) Then
            txtProcent.Text = FoZar.Procent.ToString
        End If

        Return True
    End Function

    ''' <summary>
    ''' Codes with Sif_NacPresZ 0003 or 0009 need a percent; an empty cell or the exact text "0" is
    ''' refused. A code that is not found leaves Sif_NacPres empty and passes.
    ''' </summary>
    Private Function txtProcent_Izlez() As Boolean
        Dim Sif_NacPres As String = ""
        Dim wZar As New BazaZarab
        If wZar.Podigni(txtSif_Zarab.Text.Trim, PodigniOpcii.Postoecki) Then

            ' prevzemanje na pole SifNacPresZ

            Sif_NacPres = wZar.Sif_NacPresZ
        End If
        If (Sif_NacPres = "0003" Or Sif_NacPres = "0009") And (txtProcent.Text = "0" Or txtProcent.Text = "") Then
            Msg.Por("NulaProcent")
            Return False
        End If
        Return True
    End Function


    ''' <summary>
    ''' The same test for hours, for Sif_NacPresZ 0002, 0004 and 0006.
    ''' </summary>
    Private Function txtSati_Izlez() As Boolean

        Dim wZar As New BazaZarab
        Dim Sif_NacPres As String = ""

        If wZar.Podigni(txtSif_Zarab.Text.Trim, PodigniOpcii.Postoecki) Then
            Sif_NacPres = wZar.Sif_NacPresZ
        End If


        If (Sif_NacPres = "0002" Or Sif_NacPres = "0004" Or Sif_NacPres = "0006") AndAlso (txtSati.Text = "0" Or txtSati.Text = "") Then

            Msg.Por("NulaSati")

            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The same test for the amount, for Sif_NacPresZ 0007 and 0077.
    ''' </summary>
    Private Function txtIznos_Izlez() As Boolean
        Dim wZar As New BazaZarab
        Dim Sif_NacPres As String = ""
        If wZar.Podigni(txtSif_Zarab.Text.Trim, PodigniOpcii.Postoecki) Then
            Sif_NacPres = wZar.Sif_NacPresZ
        End If
        If (Sif_NacPres = "0007" Or Sif_NacPres = "0077") AndAlso (txtIznos.Text = "0" Or txtIznos.Text = "") Then
            Msg.Por("NulaDenariSati")
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' With wSe True the code, registration and name are cleared too; program and project are kept
    ''' in both cases.
    ''' </summary>
    Private Sub BrisiRed(ByVal wSe As Boolean)
        If wSe Then
            txtBr_Prijava.Text = ""
            txtSif_Zarab.Text = ""
            txtIme_Zarab.Text = ""
        End If
        txtSifra_Oe.Text = ""
        txtProcent.Text = ""
        txtSati.Text = ""
        txtBodovi.Text = ""
        txtKolic.Text = ""
        txtIznos.Text = ""
        txtKomentG.Text = ""
        txtPoleN.Text = ""

    End Sub

    ''' <summary>
    ''' Clears the code, name and values but keeps registration, program and project.
    ''' </summary>
    Private Sub BrisiCelRed()
        txtSif_Zarab.Text = ""
        txtIme_Zarab.Text = ""
        txtSifra_Oe.Text = ""
        txtProcent.Text = ""
        txtSati.Text = ""
        txtBodovi.Text = ""
        txtKolic.Text = ""
        txtIznos.Text = ""
        txtKomentG.Text = ""
        txtPoleN.Text = ""
    End Sub

    ''' <summary>
    ''' Called when sifzarab is validated. The code's Sif_NacPresZ picks the next cell and which
    ''' value cells become read-only; with programs on the cursor goes to sifprogr instead, and the
    ''' project's validation later applies OdiNaSlednoPoleSoProgrami. An empty or unlisted value
    ''' changes nothing.
    ''' </summary>
    Private Sub OdiNaSlednoPole()
        Dim wZar As New BazaZarab
        Dim Sif_NacPres As String = ""
        If wZar.Podigni(txtSif_Zarab.Text.Trim, PodigniOpcii.Postoecki) Then
            Sif_NacPres = wZar.Sif_NacPresZ
        End If
        If Sif_NacPres <> "" Then
            ' "0011" is matched here first, so the later 0007/0011 branch only ever sees "0007".
            ' Example: 0011 without programs goes to sati with sifoe, procent, kolic and iznos
            ' locked.
            If Sif_NacPres = "0001" Or Sif_NacPres = "0011" Then  ' Fiks mes Fiks iznos
                If TekParam.ImaProgrami = "D" Then
                    lstVnZarab.OdiNaKolonaTekRedica("sifprogr", True)
                Else
                    lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                End If
                lstVnZarab.PoleSetReadOnly("sifoe", True)
                lstVnZarab.PoleSetReadOnly("procent", True)
                lstVnZarab.PoleSetReadOnly("kolic", True)
                lstVnZarab.PoleSetReadOnly("iznos", True)

            Else
                ' bodovi is locked here, leaving sati open.
                If Sif_NacPres = "0002" Then ' Bodovi
                    If TekParam.ImaProgrami = "D" Then
                        lstVnZarab.OdiNaKolonaTekRedica("sifprogr", True)
                    Else
                        lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                    End If
                    lstVnZarab.PoleSetReadOnly("sifoe", True)
                    lstVnZarab.PoleSetReadOnly("bodovi", True)
                    lstVnZarab.PoleSetReadOnly("kolic", True)
                    lstVnZarab.PoleSetReadOnly("iznos", True)
                Else
                    ' Every other value cell is locked, so procent is the one value that can be
                    ' typed.
                    If Sif_NacPres = "0003" Then ' Procent
                        If TekParam.ImaProgrami = "D" Then
                            lstVnZarab.OdiNaKolonaTekRedica("sifprogr", True)
                        Else
                            lstVnZarab.OdiNaKolonaTekRedica("procent", True)
                        End If
                        lstVnZarab.PoleSetReadOnly("sifoe", True)
                        lstVnZarab.PoleSetReadOnly("sati", True)
                        lstVnZarab.PoleSetReadOnly("bodovi", True)
                        lstVnZarab.PoleSetReadOnly("kolic", True)
                        lstVnZarab.PoleSetReadOnly("iznos", True)
                    Else
                        ' These codes lock all value cells except sati.
                        If Sif_NacPres = "0004" Or Sif_NacPres = "0010" Or _
                        Sif_NacPres = "0014" Or Sif_NacPres = "0015" Or _
                        Sif_NacPres = "0016" Or Sif_NacPres = "0017" Or _
                        Sif_NacPres = "0018" Or Sif_NacPres = "0019" Then ' Sati
                            If TekParam.ImaProgrami = "D" Then
                                lstVnZarab.OdiNaKolonaTekRedica("sifprogr", True)
                            Else
                                lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                            End If
                            lstVnZarab.PoleSetReadOnly("sifoe", True)
                            lstVnZarab.PoleSetReadOnly("procent", True)
                            lstVnZarab.PoleSetReadOnly("bodovi", True)
                            lstVnZarab.PoleSetReadOnly("kolic", True)
                            lstVnZarab.PoleSetReadOnly("iznos", True)
                        Else
                            ' Here iznos stays open beside sati.
                            If Sif_NacPres = "0007" Or Sif_NacPres = "0011" Then ' Sati 
                                If TekParam.ImaProgrami = "D" Then
                                    lstVnZarab.OdiNaKolonaTekRedica("sifprogr", True)
                                Else
                                    lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                                End If
                                lstVnZarab.PoleSetReadOnly("sifoe", True)
                                lstVnZarab.PoleSetReadOnly("procent", True)
                                lstVnZarab.PoleSetReadOnly("bodovi", True)
                                lstVnZarab.PoleSetReadOnly("kolic", True)
                            Else
                                ' The cursor goes to iznos; sati and iznos stay open.
                                If Sif_NacPres = "0077" Then ' Bodovi Denari
                                    If TekParam.ImaProgrami = "D" Then
                                        lstVnZarab.OdiNaKolonaTekRedica("sifprogr", True)
                                    Else
                                        lstVnZarab.OdiNaKolonaTekRedica("iznos", True)
                                    End If
                                    lstVnZarab.PoleSetReadOnly("sifoe", True)
                                    lstVnZarab.PoleSetReadOnly("procent", True)
                                    lstVnZarab.PoleSetReadOnly("bodovi", True)
                                    lstVnZarab.PoleSetReadOnly("kolic", True)
                                Else
                                    ' Both sati and bodovi stay open.
                                    If Sif_NacPres = "0012" Or Sif_NacPres = "0013" Then ' Fond na Sati Mesecno
                                        If TekParam.ImaProgrami = "D" Then
                                            lstVnZarab.OdiNaKolonaTekRedica("sifprogr", True)
                                        Else
                                            lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                                        End If
                                        lstVnZarab.PoleSetReadOnly("sifoe", True)
                                        lstVnZarab.PoleSetReadOnly("procent", True)
                                        lstVnZarab.PoleSetReadOnly("kolic", True)
                                        lstVnZarab.PoleSetReadOnly("iznos", True)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Run when the project code is validated. Same idea as OdiNaSlednoPole with a different map:
    ''' 0001 goes to bodovi, 0011 is grouped with 0007, and 0077 also locks komentar.
    ''' </summary>
    Private Sub OdiNaSlednoPoleSoProgrami()
        Dim wZar As New BazaZarab
        Dim Sif_NacPres As String = ""
        If wZar.Podigni(txtSif_Zarab.Text.Trim, PodigniOpcii.Postoecki) Then
            Sif_NacPres = wZar.Sif_NacPresZ
        End If
        If Sif_NacPres <> "" Then
            ' 0001 locks sati, leaving bodovi as the one open value cell.
            If Sif_NacPres = "0001" Then ' Bodovi
                lstVnZarab.OdiNaKolonaTekRedica("bodovi", True)
                lstVnZarab.PoleSetReadOnly("sifoe", True)
                lstVnZarab.PoleSetReadOnly("procent", True)
                lstVnZarab.PoleSetReadOnly("sati", True)
                lstVnZarab.PoleSetReadOnly("kolic", True)
                lstVnZarab.PoleSetReadOnly("iznos", True)
            Else
                If Sif_NacPres = "0002" Then ' Sati
                    lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                    lstVnZarab.PoleSetReadOnly("sifoe", True)
                    lstVnZarab.PoleSetReadOnly("bodovi", True)
                    lstVnZarab.PoleSetReadOnly("kolic", True)
                    lstVnZarab.PoleSetReadOnly("iznos", True)
                Else
                    If Sif_NacPres = "0003" Then ' Procent
                        lstVnZarab.OdiNaKolonaTekRedica("procent", True)
                        lstVnZarab.PoleSetReadOnly("sifoe", True)
                        lstVnZarab.PoleSetReadOnly("sati", True)
                        lstVnZarab.PoleSetReadOnly("bodovi", True)
                        lstVnZarab.PoleSetReadOnly("kolic", True)
                        lstVnZarab.PoleSetReadOnly("iznos", True)
                    Else
                        If Sif_NacPres = "0004" Or Sif_NacPres = "0010" Or _
                        Sif_NacPres = "0014" Or Sif_NacPres = "0015" Or _
                        Sif_NacPres = "0016" Or Sif_NacPres = "0017" Or _
                        Sif_NacPres = "0018" Or Sif_NacPres = "0019" Then ' Sati
                            lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                            lstVnZarab.PoleSetReadOnly("sifoe", True)
                            lstVnZarab.PoleSetReadOnly("procent", True)
                            lstVnZarab.PoleSetReadOnly("bodovi", True)
                            lstVnZarab.PoleSetReadOnly("kolic", True)
                            lstVnZarab.PoleSetReadOnly("iznos", True)
                        Else
                            If Sif_NacPres = "0007" Or Sif_NacPres = "0011" Then ' Fiks mes Fiks iznos
                                lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                                lstVnZarab.PoleSetReadOnly("sifoe", True)
                                lstVnZarab.PoleSetReadOnly("procent", True)
                                lstVnZarab.PoleSetReadOnly("bodovi", True)
                                lstVnZarab.PoleSetReadOnly("kolic", True)
                            Else
                                If Sif_NacPres = "0077" Then ' Bodovi Denari
                                    ' komentar is locked here along with every value cell except
                                    ' sati and iznos.
                                    lstVnZarab.OdiNaKolonaTekRedica("iznos", True)
                                    lstVnZarab.PoleSetReadOnly("komentar", True)
                                    lstVnZarab.PoleSetReadOnly("sifoe", True)
                                    lstVnZarab.PoleSetReadOnly("procent", True)
                                    lstVnZarab.PoleSetReadOnly("bodovi", True)
                                    lstVnZarab.PoleSetReadOnly("kolic", True)
                                Else
                                    ' sati and bodovi stay open.
                                    If Sif_NacPres = "0012" Or Sif_NacPres = "0013" Then ' Fond na Sati Mesecno
                                        lstVnZarab.OdiNaKolonaTekRedica("sati", True)
                                        lstVnZarab.PoleSetReadOnly("sifoe", True)
                                        lstVnZarab.PoleSetReadOnly("procent", True)
                                        lstVnZarab.PoleSetReadOnly("kolic", True)
                                        lstVnZarab.PoleSetReadOnly("iznos", True)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    '---------------------------------------------------------------------------
    Private Function ProvIstaZar(ByVal wSifProgr As String, ByVal wSifPrj As String, ByVal wBrPrijava As String, ByVal wSifZarab As String, ByVal NaKojaRedica As Integer, ByRef KadeDupla As Integer) As Boolean
        ' Looks for another row with the same program, project, registration and code. It returns
        ' False at once when code, registration and project are all empty; KadeDupla gets the
        ' first matching row other than NaKojaRedica. Example: rows 2 and 5 identical, checked
        ' from row 5, give True and KadeDupla 2.
        If wSifZarab = "" And wBrPrijava = "" And wSifPrj = "" Then Return False
        Dim i As Integer
        Dim BrPrijava, SifZarab As String
        Dim SifProgr, sifprj As String
        With lstVnZarab


            For i = 1 To .BrojNaRedici

                SifProgr = .Pole("sifprogr", i)
                sifprj = .Pole("sifprj", i)

                BrPrijava = .Pole("brprijava", i)

                SifZarab = .Pole("sifzarab", i)

                ' Cell values are compared as Pole returns them, without Trim.
                If (SifZarab = wSifZarab) And (BrPrijava = wBrPrijava) And _
                    (SifProgr = wSifProgr) And (sifprj = wSifPrj) Then
                    If i <> NaKojaRedica Then
                        KadeDupla = i
                        Return True
                    End If
                End If
            Next i
        End With
        Return False

    End Function

    '---------------------------------------------------------------------------
    Private Sub VidiOdisNaLin()
        ' Jumps once to the pending row's sifzarab cell and clears the request.
        If bImaDaOdisNaLin > 0 Then
            lstVnZarab.OdiNaRedicaKolona(bImaDaOdisNaLin, "sifzarab")
            bImaDaOdisNaLin = 0
        End If
    End Sub

    ''' <summary>
    ''' Runs on entering a row: it takes the editors' current key values as the row's starting keys
    ''' for txtZarab_Izlez and recomputes the hour totals.
    ''' </summary>
    Private Sub lstVnZarab_VoNovaRedica(ByVal Kojaredica As Integer) Handles lstVnZarab.VoNovaRedica
        bImaDaOdisNaLin = 0
        bBeseSifProgr = txtSif_Progr.Text.Trim
        bBeseSifPrj = txtSifra_Prj.Text.Trim
        bBeseSifZar = txtSif_Zarab.Text.Trim
        bBeseBrPrijava = txtBr_Prijava.Text.Trim
        PrikSumaSati()
    End Sub

    ''' <summary>
    ''' Cleared on entry so an earlier worker's org unit is not used if the new code is not found.
    ''' </summary>
    Private Sub txtSifra_Rab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Rab.Enter
        bSifOEOdRab = ""
    End Sub

    ''' <summary>
    ''' The cursor jump and column locks follow the code just entered.
    ''' </summary>
    Private Sub txtSif_Zarab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zarab.Validated
        OdiNaSlednoPole()


    End Sub

    Private Sub txtSifra_Prj_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Prj.Validated
        OdiNaSlednoPoleSoProgrami()
    End Sub

    ''' <summary>
    ''' Each time the sifzarab cell is entered these six cells are unlocked; OdiNaSlednoPole then
    ''' locks them again for the new code.
    ''' </summary>
    Private Sub txtSif_Zarab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zarab.Enter
        lstVnZarab.PoleSetReadOnly("sifoe", False)
        lstVnZarab.PoleSetReadOnly("procent", False)
        lstVnZarab.PoleSetReadOnly("sati", False)
        lstVnZarab.PoleSetReadOnly("bodovi", False)
        lstVnZarab.PoleSetReadOnly("kolic", False)
        lstVnZarab.PoleSetReadOnly("iznos", False)
    End Sub

    ''' <summary>
    ''' Recomputes both totals from scratch over all rows; rows with an empty or unknown code add
    ''' nothing. Example: 160 hours on a code with Vo_MesFondSati "D" plus 8 on one without give
    ''' SumaSati 168 and SumaMesSati 160.
    ''' </summary>
    Private Sub PrikSumaSati()
        SumaMesSati = 0
        SumaSati = 0
        Dim i As Integer
        Dim br As Integer = lstVnZarab.BrojNaRedici
        ' One BazaZarab object is reloaded for each row.
        Dim oZar As New BazaZarab
        Dim Greska As Greski
        Dim SifZarab As String = ""
        For i = 1 To br
            SifZarab = lstVnZarab.Pole("sifzarab", i).Trim
            If SifZarab <> "" AndAlso oZar.Podigni(SifZarab, PodigniOpcii.Postoecki, Greska) Then

                If oZar.Vo_MesFondSati = "D" Then
                    SumaMesSati = SumaMesSati + Konv.TxtVoInt(lstVnZarab.Pole("sati", i))
                End If
                SumaSati = SumaSati + Konv.TxtVoInt(lstVnZarab.Pole("sati", i))
            End If
        Next
        lblSumaMesSati.Text = SumaMesSati.ToString
        lblSumaSati.Text = SumaSati.ToString

        ' With DaliAvic "D" the total is compared with the firm's month hours; if that record is
        ' not found SatiMes is 0 and any positive total shows NadminatiSati.
        If TekParam.ZemiStr("DaliAvic") = "D" Then


            Dim bp As New BazaPodMes
            Dim ok As Greski
            Dim SatiMes As Integer
            If bp.Podigni1(txtGodMes.Text, lblSifra_Firma.Text.Trim, PodigniOpcii.Postoecki, ok) Then
                SatiMes = Konv.ObjVoInt(bp.Sati_Mes)
            End If
            If Konv.ObjVoInt(lblSumaSati.Text) > SatiMes Then
                Msg.Por("NadminatiSati")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows working hours per registration period inside the selected month, from the worker's
    ''' service periods; the label stays hidden unless one or two periods match.
    ''' </summary>
    Private Sub ProveriStavkiStaz()

        Dim BrDenovi As Integer
        Dim ok As Greski
        Dim i As Integer

        Dim BrPrijavi As Integer = 0
        Dim BrRab_Sati2 As Integer = 0

        ' Month bounds: day 1 and the last day from DaysInMonth.
        Dim Datum1 As DateTime = New DateTime(Konv.ObjVoInt(txtGodMes.Godina), Konv.ObjVoInt(txtGodMes.Mesec), 1)

        BrDenovi = System.DateTime.DaysInMonth(Datum1.Year, Datum1.Month)

        Dim Datum2 As DateTime = New DateTime(Konv.ObjVoInt(txtGodMes.Godina), Konv.ObjVoInt(txtGodMes.Mesec), BrDenovi)


        Dim bRab As New BazaStaz

        Dim Poraka As Boolean = False

        lblBrPrijava.Visible = False
        lblImeBrPrijava.Visible = False


        If bRab.Podigni(txtSifra_Rab.Text.Trim, PodigniOpcii.Postoecki, ok) Then
            Dim RabDat() As Staz
            Dim Num As Integer = 0
            For i = 0 To UBound(bRab.StavkiStaz)
                ' A period matches if it ends inside the month, or starts inside the month and
                ' carries the code's sentinel end date, which marks it as open.
                If (bRab.StavkiStaz(i).DatumDo >= Datum1 And bRab.StavkiStaz(i).DatumDo <= Datum2) Or _
                    (bRab.StavkiStaz(i).DatumOd >= Datum1 And bRab.StavkiStaz(i).DatumOd <= Datum2 And bRab.StavkiStaz(i).DatumDo = Convert.ToDateTime("1900-01-01")) Then
                    ReDim Preserve RabDat(Num)
                    RabDat(Num).DatumOd = bRab.StavkiStaz(i).DatumOd
                    RabDat(Num).DatumDo = bRab.StavkiStaz(i).DatumDo
                    Num = Num + 1
                    Poraka = True
                End If
            Next

            If Poraka Then
                ' Two matches: the first is counted from its start or the month start, whichever
                ' is later, to its end; the second from its start to the month end.
                If RabDat.Length = 2 Then
                    If RabDat(0).DatumOd > Datum1 Then
                        BrojRabotniCasa(RabDat(0).DatumOd, RabDat(0).DatumDo, BrPrijavi)
                    Else
                        BrojRabotniCasa(Datum1, RabDat(0).DatumDo, BrPrijavi)
                    End If
                    BrojRabotniCasa(RabDat(1).DatumOd, Datum2, BrRab_Sati2)
                    lblImeBrPrijava.Visible = True
                    lblBrPrijava.Visible = True
                    lblBrPrijava.Text = "Prijava 1: " & Konv.ObjVoStr(BrPrijavi) & ", " & "Prijava 2: " & Konv.ObjVoStr(BrRab_Sati2)
                Else
                    ' One match: from the later of its start and the month start, to its end, or
                    ' to the month end when open. Example: an open period starting on the 15th is
                    ' counted from the 15th to the last day.
                    If RabDat.Length = 1 Then
                        If RabDat(0).DatumOd >= Datum1 Then
                            If RabDat(0).DatumDo = Convert.ToDateTime("1900-01-01") Then
                                BrojRabotniCasa(RabDat(0).DatumOd, Datum2, BrPrijavi)
                            Else
                                BrojRabotniCasa(RabDat(0).DatumOd, RabDat(0).DatumDo, BrPrijavi)
                            End If
                        Else
                            BrojRabotniCasa(Datum1, RabDat(0).DatumDo, BrPrijavi)
                        End If
                        lblImeBrPrijava.Visible = True
                        lblBrPrijava.Visible = True
                        lblBrPrijava.Text = "Prijava 1: " & Konv.ObjVoStr(BrPrijavi)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Counts Monday to Friday days from PrvDatum to VtorDAtum inclusive, 8 hours each; Weekday
    ''' numbers Sunday as 1, so 2 to 6 are the weekdays. Example: a Monday to the next Sunday gives
    ''' 5 days, 40 hours; a start after the end gives 0.
    ''' </summary>
    Private Sub BrojRabotniCasa(ByVal PrvDatum As Date, ByVal VtorDAtum As Date, ByRef Sati As Integer)
        Dim BrRabDen As Integer = 0
        Dim wDen As DayOfWeek
        While PrvDatum <= VtorDAtum
            wDen = Weekday(PrvDatum)
            If wDen = 2 Or wDen = 3 Or wDen = 4 Or wDen = 5 Or wDen = 6 Then
                BrRabDen = BrRabDen + 1
            End If
            PrvDatum = DateAdd(DateInterval.Day, 1, PrvDatum)
        End While
        Sati = BrRabDen * 8


    End Sub

#Region " ОЕ промена "
    ''' <summary>
    ''' Flips the sifoe lock; the next sifzarab entry or code rule sets it again.
    ''' </summary>
    Private Sub cmdAktOe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAktOe.Click
        lstVnZarab.PoleSetReadOnly("sifoe", Not lstVnZarab.PoleGetReadOnly("sifoe"))
    End Sub
#End Region

    ''' <summary>
    ''' Disposes the grid; MojVnZarab_DodeliOdObj checks IsDisposed before drawing.
    ''' </summary>
    Public Overrides Sub CloseIscisti()
        lstVnZarab.Dispose()
    End Sub

    ''' <summary>
    ''' Needs a worker code and a month that ProveriPresmOdminatMesec allows. Rows are saved only if
    ''' ProveriStavki accepts them; pl_PresmPlataOdNeto and the net pay-slip report run in either
    ''' case, and focus returns to sifzarab.
    ''' </summary>
    Private Sub cmdPecIspLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPecIspLista.Click
        If txtSifra_Rab.Text.Trim = "" Then
            Msg.Por("vnsifrabot")
            Exit Sub
        End If
        Dim wSifFirma As String = lblSifra_Firma.Text.Trim
        Dim wGodMes As String = txtGodMes.Text.Trim
        Dim wSifRab As String = txtSifra_Rab.Text.Trim
        If Not ObrPresmPlata.ProveriPresmOdminatMesec(wSifFirma, wGodMes) Then
            Exit Sub
        End If
        Dim Greska As New Greski
        If ProveriStavki() Then
            MojVnZarab.Zacuvaj(Greska)
        End If
        Dim cmd As New System.Data.SqlClient.SqlCommand
        Try
            With cmd

                .Connection = cn
                ' Firm and worker codes are sent as integers, the period as text; a database error
                ' is shown and the report still opens.
                .CommandType = CommandType.StoredProcedure : .CommandText = "pl_PresmPlataOdNeto"
                .Parameters.Clear()
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Firma", Konv.ObjVoInt(wSifFirma)))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@Sifra_Rab_Od", Konv.ObjVoInt(wSifRab)))
                .Parameters.Add(New System.Data.SqlClient.SqlParameter("@GodMes", Konv.ObjVoStr(wGodMes)))
                .ExecuteNonQuery()
            End With
        Catch oExc As Exception
            MsgBox(oExc.Message & oExc.Source & oExc.GetBaseException.ToString)
        End Try
        IzvIzvestai.PreglIsplatnaListaNeto("E", wSifFirma, wSifRab, wGodMes, "", False, "", "", "")
        Me.ActiveControl = txtSif_Zarab

    End Sub

    ''' <summary>
    ''' Placed under the header and anchored left and bottom, so it keeps its distance to those
    ''' edges when the form is resized.
    ''' </summary>
    Private Sub DodajKopceIsplatnaLista()
        With cmdPecIspLista
            .Location = New Point(271, 485)
            .Size = New Size(75, 35)
            .Text = resTek.GetString("m-isplista")
            .BackColor = Color.FromArgb(189, 189, 214)

            .FlatStyle = FlatStyle.Popup      ' nema ramka za kopceto
            .TextAlign = ContentAlignment.BottomLeft
            .Anchor = AnchorStyles.Left Or AnchorStyles.Bottom

            .TabStop = False

        End With
        Me.Controls.Add(cmdPecIspLista)


    End Sub

    ''' <summary>
    ''' Rebuilds the attendance text: first the worker's job and status names, then one line per
    ''' attendance row of the month with its Sto value and its from and to dates. With no tables
    ''' only the worker lines remain.
    ''' </summary>
    Private Sub PodigniEvPrisutnost(ByVal wSif_Rabot As String, ByVal wGodMes As String)

        Dim Dss As New DataSet
        txtEvPrisutnost.Text = ""
        Dim Ok As Greski = Nothing
        Dim i As Integer

        Dim OER As New BazaRabotnik : OER.ImeBridanoSifra = True

        If OER.Podigni(wSif_Rabot, PodigniOpcii.Postoecki) Then
            Dim rm As String
            Dim sr As String
            txtEvPrisutnost.Text = "Rab.Mesto:" & rm & " " & OER.ImeRabMesto & vbCrLf
            txtEvPrisutnost.Text = txtEvPrisutnost.Text & "Status:" & sr & " " & OER.ImeStsRabMesto & vbCrLf

        End If

        ' The rows arrive in Dss; only its first table is read.
        BazaEvPrisutnost.PodigniEvPrisutnostZaGodMes(Ok, wSif_Rabot, wGodMes, Dss)
        If Dss.Tables.Count > 0 Then
            For i = 0 To Dss.Tables(0).Rows.Count - 1
                With Dss.Tables(0).Rows(i)
                    txtEvPrisutnost.Text = txtEvPrisutnost.Text & Konv.ObjVoStr(.Item("Sto")) & " од: " & Konv.ObjVoDate(.Item("Datum_Od")) & " до: " & Konv.ObjVoDate(.Item("Datum_Do")) & vbCrLf
                End With

            Next
        End If
    End Sub

    ''' <summary>
    ''' Korekcija is set from the text through Konv.ObjVoDec.
    ''' </summary>
    Private Sub txtKorekcija_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtKorekcija.Validated
        MojVnZarab.Korekcija = Konv.ObjVoDec(txtKorekcija.Text)
    End Sub

    ''' <summary>
    ''' Scans all rows for the hour adjustment: the last "110" row and its hours, the last "290"
    ''' row, and the hours of rows coded 264, 265, 267, 268, 270 and 120. Example: 16 hours on 264
    ''' and 8 on 120 give SumaSatiBoled 24.
    ''' </summary>
    Private Sub ProveriVnesZarab()
        Dim i, br As Integer

        Dim oZar As New BazaZarab
        Dim Greska As Greski
        Dim SifZarab As String = ""
        br = lstVnZarab.BrojNaRedici
        ' SumaSatiBoled is rebuilt on each scan, while ImaBoled, BrRed110 and brRed290 keep
        ' earlier values until OdPocetok.
        SumaSatiBoled = 0
        For i = 1 To br
            SifZarab = lstVnZarab.Pole("sifzarab", i).Trim

            If SifZarab = "110" Then
                BrRed110 = i
                sati110 = Konv.ObjVoInt(lstVnZarab.Pole("sati", i).Trim)


            End If
            If SifZarab = "290" Then
                brRed290 = i
            End If
            ' These codes set ImaBoled; code 120 adds hours without setting it.
            If (SifZarab = "264") OrElse (SifZarab = "265") _
            OrElse (SifZarab = "267") OrElse (SifZarab = "268") OrElse (SifZarab = "270") Then
                SumaSatiBoled = SumaSatiBoled + Konv.TxtVoInt(lstVnZarab.Pole("sati", i))
                ImaBoled = True
            End If
            If SifZarab = "120" Then
                SumaSatiBoled = SumaSatiBoled + Konv.TxtVoInt(lstVnZarab.Pole("sati", i))
            End If

        Next i

        ' The rebuild runs once per entry and drops the 0-based row brRed290 - 1. With no "290"
        ' row since OdPocetok, brRed290 is 0, so -1 is passed and no row is dropped.
        If ImaBoled And Not DaliZamena Then
            PrecrtajGrid(brRed290 - 1)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from its own rows, typed and not yet saved ones included, as ProveriStavki
    ''' takes them, leaving out the 0-based index SkokajRed and the rows without code.
    ''' </summary>
    Private Sub PrecrtajGrid(ByVal SkokajRed As Integer)

        ' br counts the rows added, from 0, and gives each kept row its new number.
        Dim br, i, uc, NovRed As Integer
        ' The row being left, from 1. After the rebuild the cursor goes on to the row after it.
        Dim TekRed As Integer = lstVnZarab.TekovnaRedica
        ' The hour total is brought up to date first, so ProveriStavki does not find it zero.
        PrikSumaSati()
        ' The first ProveriStavki puts the typed rows into the object, slot i for grid row i + 1;
        ' as ImaBoled is already True it may also write the reduced "110" hours.
        ProveriStavki()
        Dim m As BazaVnZarab = MojVnZarab
        ' Stavki is refilled from the object's array so the loop below sees what ProveriStavki
        ' stored.
        uc = UBound(m.StavkiVnZarab)
        ReDim Stavki(uc)
        Array.Copy(m.StavkiVnZarab, Stavki, uc + 1)

        ' Only the local reference is dropped; MojVnZarab still holds the object.
        m = Nothing ' da go oslobodi
        With lstVnZarab
            .PocniCrtanje()
            .BrisiLista()
            Dim pole() As String
            For i = 0 To uc
                ' Rows whose slot has no code are left out, so blank rows and rows missing a
                ' registration vanish.
                If i <> SkokajRed AndAlso Stavki(i).Sif_Zarab <> "" Then
                    ReDim pole(14)
                    pole(0) = Konv.ObjVoStr(Stavki(i).Br_Prijava)
                    pole(1) = Konv.ObjVoStr(Stavki(i).Sif_Zarab)
                    pole(2) = Konv.ObjVoStr(Stavki(i).Ime_Zarab)
                    pole(3) = Konv.ObjVoStr(Stavki(i).Sif_Progr)
                    pole(4) = Konv.ObjVoStr(Stavki(i).Ime_Progr)
                    pole(5) = Konv.ObjVoStr(Stavki(i).PoleN)
                    pole(6) = Konv.ObjVoStr(Stavki(i).Sifra_Prj)
                    pole(7) = Konv.ObjVoStr(Stavki(i).ImePrj)
                    pole(8) = Konv.ObjVoStr(Stavki(i).Sifra_Oe)
                    pole(9) = Konv.ObjVoStr(Stavki(i).Procent)
                    pole(10) = Konv.ObjVoStr(Stavki(i).Sati)
                    pole(11) = Konv.ObjVoStr(Stavki(i).Bodovi)
                    pole(12) = Konv.ObjVoStr(Stavki(i).Kolicina)
                    pole(13) = Konv.ObjVoStr(Stavki(i).Iznos)
                    pole(14) = Konv.ObjVoStr(Stavki(i).KomentG)
                    br += 1
                    ' The row with code "110" takes its place in the rebuilt list.
                    If i = BrRed110 - 1 Then BrRed110 = br
                    .DodajRedica(pole)
                End If
                ' NovRed is the new number of the row after TekRed. Example: TekRed 4 with old row
                ' 2 dropped keeps rows 1, 3 and 4 as 1 to 3, so NovRed is 4.
                If i = TekRed - 1 Then NovRed = br + 1
            Next

            .DodajRedica()

            If Not lstVnZarab.IsDisposed Then
                .ZavrsiCrtanjeBezFokus()
                .PocniBezFokus()
                ' The cursor goes to the registration cell of that row.
                .OdiNaRedicaKolona(NovRed, "brprijava")

                PrikSumaSati()

            End If

            ' Marks the rebuild as done, so ProveriVnesZarab does not repeat it.
            DaliZamena = True

            ' Running ProveriStavki again stores the rebuilt rows under their new numbers and
            ' applies the "110" reduction at that row's new position BrRed110.
            ProveriStavki()


        End With


    End Sub
End Class
