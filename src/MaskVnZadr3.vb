''' <summary>
''' Edits one BazaVnZadr3 record through a form whose layout, height, focus and extra checks come
''' from overrides of the base form. Data moves both ways: the record's DodeliOdObj event copies its
''' values into the text boxes, and each box's Validated handler writes its value back into the
''' record. The method code in wNacPresm comes from the record when it is read from the database, or
''' from the kind loaded in txtSif_Zadr_Validated. That code switches the layout and the rules used
''' to split and check amounts. ProveriIznos backs the DrugoProveriAkc override.
''' </summary>
Public Class MaskVnZadr3

    ''' <summary>
    ''' Held WithEvents so that MojVnZadr_DodeliOdObj runs whenever the record raises DodeliOdObj;
    ''' it is the same object passed to the base constructor.
    ''' </summary>
    Private WithEvents MojVnZadr As BazaVnZadr3

    ''' <summary>
    ''' Method code that selects the "0007" or "0009" handling in layout, splitting and checking;
    ''' while it is empty, neither special branch applies.
    ''' </summary>
    Private wNacPresm As String = ""
#Region "Konstruktor"
    'Lokalen objekt od ovoj objekt
    Public Sub New(ByVal LokObj As BazaVnZadr3, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        ' The field is set only after the base constructor and InitializeComponent have run, so
        ' code inside either of them cannot use MojVnZadr.
        MojVnZadr = LokObj
    End Sub
#End Region

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        'Osnovni podesuvanja
        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        'Zacuvuvanje na memorija
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NadoluTekMe(1)
        NovGroup(grboxOsn)
        '------------------------
        DodPoleOpis("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPole("m-siffirma", 3, lblSif_Firma, lblSifra_Firma, lblIme_Firma, "")
        DodPole("m-oe", 25, lblOe, lblImeOe)
        DodPoleOpis("m-sifzadr", 5, lblSif_Zadr, txtSif_Zadr, lblImeZadr, 30)
        DodPole("m-pocmesec", 7, lblPoc_Mesec, txtPoc_Mesec)
        ZavrsiGroup(620)

        NovGroup(grboxOsn2)
        DodPole("m-krmesec", 7, lblKr_Mesec, txtKr_Mesec)
        DodPoleOpis("m-sifprim", 5, lblSif_Primatel, txtSif_Primatel, lblImeKom, 30)
        DodPole("m-dogovorbr", 10, lblDogovor_Br, txtDogovor_Br)
        DodPole("m-vkiznos", 8, lblVk_Iznos, txtVk_Iznos)
        DodPole("m-mesrata", 8, lblMes_Rata, txtMes_Rata)
        DodPole("m-prvarata", 8, lblPrva_Rata, txtPrva_Rata)
        NadoluTekMe(1)
        ZavrsiGroup(620)


        '=======================================================================
        'Delovi od kluc
        txtSif_Rabot.DelOdKluc = True
        ' The worker code and the code in txtSif_Zadr together form the record key; the recipient
        ' code is explicitly kept out of it.
        txtSif_Zadr.DelOdKluc = True
        txtSif_Primatel.DelOdKluc = False
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 600
    End Function

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.txtSif_Rabot
        lblIme_Firma.Font = New Font(LorriBex.fontTek, LorriBex.fontGol)
        lblIme_Firma.Width = 300
        lblImeRab.Width = 200
        lblImeOe.Width = 400

        txtSif_Rabot.VoForma = Me
    End Sub

    Protected Overrides Sub OdPocetok()

        ' After the reset, the handler is called directly so that the cleared record values are
        ' shown in the boxes.
        MojVnZadr.Odnovo()
        'Se prikazuva podatociot
        Call MojVnZadr_DodeliOdObj()
        If (txtSif_Rabot.Visible And txtSif_Rabot.Enabled) Then
            Me.ActiveControl = txtSif_Rabot
        End If

    End Sub

    Private Sub MojVnZadr_DodeliOdObj() Handles MojVnZadr.DodeliOdObj
        Dim MiRab As New BazaRabotnik
        With MojVnZadr
            ' The worker is looked up from the box text before the record's values overwrite it
            ' below; for any state but Nedefiniran, the user's rights for that worker's Sifra_Oe
            ' and Sifra_Firma are checked, and the action is cancelled if they are refused.
            If MiRab.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, Nothing) Then
                If .SostObj <> SostDataObj.Nedefiniran Then
                    If Not TekKorisnik.ProvDozvOrgTip(MiRab.Sifra_Oe, MiRab.Sifra_Firma, .SostObj, False) Then
                        Korisnik.NemaPriv()
                        Me.Ponisti_Akc(True)
                    End If
                End If
            End If
        End With

        With MojVnZadr
            txtSif_Rabot.Text = .Sif_Rabot
            txtSif_Zadr.Text = .Sif_Zadr


            ' An empty month leaves the box as it is, so a start month filled in from the firm is
            ' not blanked.
            If MojVnZadr.Poc_Mesec <> "" Then txtPoc_Mesec.Text = .Poc_Mesec
            If MojVnZadr.Kr_Mesec <> "" Then txtKr_Mesec.Text = .Kr_Mesec
            txtDogovor_Br.Text = .Dogovor_Br
            txtSif_Primatel.Text = .Sif_Primatel
            txtVk_Iznos.Text = .Vk_Iznos.ToString
            txtMes_Rata.Text = .Mes_Rata.ToString
            txtPrva_Rata.Text = .Prva_Rata.ToString
            ' Only a record read from the database replaces the method code; otherwise the code
            ' set by txtSif_Zadr_Validated stays.
            If .SostObj = SostDataObj.DefiniranOdBaza Then wNacPresm = .NacinObr
        End With
    End Sub

    Protected Overrides Function DrugoProveriAkc() As Boolean
        Return ProveriIznos()
    End Function

    ''' <summary>
    ''' Returns False, after a message, when the months are out of order or the amounts do not fit
    ''' the method code.
    ''' </summary>
    Private Function ProveriIznos() As Boolean
        Dim MaksProc As Integer = 60
        Dim DatPoc As DateTime, DatKr As DateTime
        Dim BrMes As Integer
        ' The texts are compared as strings, which orders "yyyy/mm" values correctly only because
        ' the year and month have fixed widths.
        If txtPoc_Mesec.Text > txtKr_Mesec.Text Then Msg.Por("PocMesKrMes") : Return False
        ' For method "0009", each shown amount is a percentage capped at MaksProc (60) and no
        ' instalment sum is checked.
        If wNacPresm = "0009" Then
            ' Vk_Iznos is tested only while it is visible; txtSif_Zadr_Validated hides it for this
            ' method, so then only the first and monthly values are capped.
            If (txtVk_Iznos.Visible AndAlso Konv.TxtVoInt(txtVk_Iznos.Text) > MaksProc) OrElse Konv.TxtVoInt(txtPrva_Rata.Text) > MaksProc OrElse Konv.TxtVoInt(txtMes_Rata.Text) > MaksProc Then
                Msg.Por("GolemProcent")
                Return False
            End If
        Else
            Dim lVkIznos As Decimal = Konv.TxtVoDec(txtVk_Iznos.Text)
            ' A total of zero or less skips the instalment check entirely.
            If lVkIznos > 0 Then
                DatPoc = New DateTime(Konv.ObjVoInt(txtPoc_Mesec.Godina), Konv.ObjVoInt(txtPoc_Mesec.Mesec), 1)
                DatKr = New DateTime(Konv.ObjVoInt(txtKr_Mesec.Godina), Konv.ObjVoInt(txtKr_Mesec.Mesec), 1)
                ' DateDiff counts month boundaries, one less than the inclusive count, because the
                ' first instalment covers one month: with start and end two months apart, BrMes is
                ' 2, and 2 * 33 + 34 must equal a total of 100.
                BrMes = DateDiff(DateInterval.Month, DatPoc, DatKr)
                If BrMes * Konv.TxtVoDec(txtMes_Rata.Text) + Konv.TxtVoDec(txtPrva_Rata.Text) <> lVkIznos Then
                    Msg.Por("vnzadr-rati-vkiznos")
                    txtVk_Iznos.Focus()
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        ' The code is stored even when it is empty or unknown; the labels and the start month
        ' change only for lookups that succeed, and all three lookups share the one error holder
        ' lGr.
        MojVnZadr.Sif_Rabot = txtSif_Rabot.Text
        With txtSif_Rabot
            If .Text <> "" Then
                Dim lGr As Greski = Nothing
                Dim MiRab As New BazaRabotnik
                Dim MiFir As New BazaFirmi
                Dim MiOe As BazaOrgEd
                MiRab.ImeBridanoSifra = True
                If MiRab.Podigni(.Text, PodigniOpcii.Postoecki, lGr) Then
                    lblSifra_Firma.Text = MiRab.Sifra_Firma
                    lblIme_Firma.Text = MiRab.ImeFirma
                    MojVnZadr.Sifra_Firma = lblSifra_Firma.Text
                End If
                ' The firm lookup uses MiRab.Sifra_Firma whether or not the worker was found; a
                ' non-empty current month from the firm becomes the start month.
                If MiFir.Podigni(MiRab.Sifra_Firma, PodigniOpcii.Postoecki, lGr) Then
                    If MiFir.Tek_GodMes_Pres <> "" Then txtPoc_Mesec.Text = MiFir.Tek_GodMes_Pres
                End If
                If MiRab.Sifra_Oe <> "" Then
                    MiOe = New BazaOrgEd
                    If MiOe.Podigni(MiRab.Sifra_Oe, PodigniOpcii.Postoecki, lGr) Then
                        lblImeOe.Text = MiOe.ImeOE
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub txtSif_Zadr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zadr.Validated
        Dim MiZad As New BazaZadrski
        ' If the kind is not found, wNacPresm and the layout keep their previous state, but the
        ' code is still stored at the end.
        If MiZad.Podigni(txtSif_Zadr.Text, PodigniOpcii.Postoecki, Nothing) Then
            wNacPresm = MiZad.NacinObr
            If wNacPresm = "0009" Then
                lblMes_Rata.Text = resTek.GetStrRob("m-procent")
                ' This method has no first instalment, so it is zeroed in both the box and the
                ' record and hidden along with the total.
                txtPrva_Rata.Text = "0"
                MojVnZadr.Prva_Rata = 0
                txtPrva_Rata.Visible = False
                lblPrva_Rata.Visible = False
                txtVk_Iznos.Visible = False
                lblVk_Iznos.Visible = False
            Else
                lblMes_Rata.Text = resTek.GetStrRob("m-mesrata")
                txtPrva_Rata.Visible = True
                lblPrva_Rata.Visible = True
                txtVk_Iznos.Visible = True
                lblVk_Iznos.Visible = True
            End If
        End If
        MojVnZadr.Sif_Zadr = txtSif_Zadr.Text
    End Sub

    Private Sub txtDogovor_Br_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDogovor_Br.Validated
        MojVnZadr.Dogovor_Br = txtDogovor_Br.Text
    End Sub

    Private Sub txtSif_Primatel_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Primatel.Validated
        MojVnZadr.Sif_Primatel = txtSif_Primatel.Text
    End Sub

    Private Sub txtPoc_Mesec_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoc_Mesec.Validated
        MojVnZadr.Poc_Mesec = txtPoc_Mesec.Text
    End Sub

    Private Sub txtKr_Mesec_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKr_Mesec.Validated
        MojVnZadr.Kr_Mesec = txtKr_Mesec.Text
    End Sub

    Private Sub txtVk_Iznos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVk_Iznos.Validated
        Dim VkIzn As Decimal = Konv.TxtVoDec(txtVk_Iznos.Text)
        MojVnZadr.Vk_Iznos = VkIzn
        ' Instalments are filled in only while both are zero, so values the user has typed are not
        ' overwritten.
        If Konv.TxtVoDec(txtMes_Rata.Text) = 0 AndAlso Konv.TxtVoDec(txtPrva_Rata.Text) = 0 Then
            Dim lKlkMeseci As Integer = PresmKlkMeseci(txtPoc_Mesec.Text, txtKr_Mesec.Text)
            If wNacPresm = "0007" Then
                ' Decimal.Round to 0 places uses banker's rounding, and PresmKlkMeseci never
                ' returns below 1, so there is no division by zero. For example, 100 over 3 months
                ' gives 33.33…, rounded to 33; the first instalment is 33 + (100 - 99) = 34, and
                ' 34 + 33 + 33 = 100.
                Dim ZaokrRata As Decimal = Decimal.Round(VkIzn / lKlkMeseci, 0)
                'Proverka - dali ima nesto za zaokruzvanje
                If ZaokrRata <> VkIzn / lKlkMeseci Then
                    ' Vo prva rata e vkupniot iznos minus mesecni rati
                    txtPrva_Rata.Text = (ZaokrRata + (VkIzn - (ZaokrRata * lKlkMeseci))).ToString
                Else
                    txtPrva_Rata.Text = ZaokrRata.ToString
                End If
                'Mesecna rata e posle
                txtMes_Rata.Text = ZaokrRata.ToString
            ElseIf wNacPresm = "0009" Then
                ' The entered value is copied unchanged into the monthly field.
                txtMes_Rata.Text = txtVk_Iznos.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts the months from PocMesec to KrMesec inclusive, both in "yyyy/mm" form: November of
    ''' one year to February of the next steps through 11, 12, 01 and 02 and returns 4. The same
    ''' month gives 1, and a start after the end also gives 1.
    ''' </summary>
    Public Shared Function PresmKlkMeseci(ByVal PocMesec As String, ByVal KrMesec As String) As Integer
        'Presmetuvanje na klk meseci ima
        Dim BrMes As Integer = 0
        Dim TekMes As Integer
        Dim pom As Integer = 0
        Dim MaksPom As Integer = Math.Max(100, 12 * (Konv.TxtVoInt(Microsoft.VisualBasic.Left(KrMesec, 4)) - Konv.TxtVoInt(Microsoft.VisualBasic.Left(PocMesec, 4)) + 1))
        While PocMesec <= KrMesec
            ' This stops after at least 101 passes, or after the months of the years spanned, so an
            ' end value that is never reached cannot loop forever.
            If pom > MaksPom Then Exit While
            ' Characters 5 and 6 hold the month, so the separator must sit at index 4; month 12
            ' rolls over to "/01" of the next year.
            TekMes = Konv.TxtVoInt(PocMesec.Substring(5, 2))
            If TekMes = 12 Then
                PocMesec = (Konv.TxtVoInt(PocMesec.Substring(0, 4)) + 1).ToString & "/01"
            Else
                PocMesec = PocMesec.Substring(0, 4) & "/" & LorriBex.SrediSifra((TekMes + 1).ToString, 2)
            End If
            BrMes += 1
            pom += 1
        End While
        If BrMes <= 0 Then BrMes = 1
        PresmKlkMeseci = BrMes
    End Function

    Private Sub txtMes_Rata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMes_Rata.Validated
        ' Only the record value is set here; ProveriIznos reads the text boxes, not these record
        ' fields.
        MojVnZadr.Mes_Rata = Konv.TxtVoDec(txtMes_Rata.Text)
    End Sub

    Private Sub txtPrva_Rata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrva_Rata.Validated
        MojVnZadr.Prva_Rata = Konv.TxtVoDec(txtPrva_Rata.Text)
    End Sub
End Class
