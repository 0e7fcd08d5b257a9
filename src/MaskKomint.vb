' Edit form for one BazaKomint record, split over two tabs. The basic tab holds code, name,
' address, postcode, place and tax number, plus two free-text bank/account pairs unless parameter
' kom_banki_sifr is "D". The second tab holds a grid of bank accounts. The plain fields are filled
' from the record on DodeliOdObj and written back one at a time on Validated; the grid is rebuilt
' from KBankiSite on every fill and gathered back into KBankiSite and ImaBanka only in
' DrugoProveriAkc. While a grid editor has focus, bGridAktiven makes MozePreviewNavig return
' False.
Option Strict On
Option Explicit Off
Imports Microsoft.Office.Interop

Public Class MaskKomint
    Inherits MaskOpst

    Private WithEvents Moikomint As BazaKomint
    Private GreskaProv As New ErrorProvider

    Private lblSifra As New Label
    Private lblIme As New Label
    Private lblAdresa As New Label
    Private lblMesto As New Label
    Private lblSmetka As New Label
    Private lblBanka As New Label
    Private lblDanocen As New Label
    Private lblPosta As New Label
    Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtAdresa As New StrTextBox(30, "", True, GreskaProv)
    Private WithEvents txtMesto As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtSmetka As New StrTextBox(25, "", True, GreskaProv)
    Private WithEvents txtSmetka2 As New StrTextBox(35, "", True, GreskaProv)
    Private WithEvents txtBanka As New StrTextBox(30, "", True, GreskaProv)
    Private WithEvents txtBanka2 As New StrTextBox(30, "", True, GreskaProv)
    Private WithEvents txtDanocen As New StrTextBox(13, "", True, GreskaProv)
    Private WithEvents txtPosta As New StrTextBox(6, "", True, GreskaProv)

    Private grboxOsn As New GroupBox
    Private txtImeBan As New OpstTextBox
    Private WithEvents txtSifBan As New BridanoSifra("Banki", 6, txtImeBan, Nothing)
    Private txtZSmetka As New OpstTextBox

    Private WithEvents lstBanki As NasLstEd

    Private WithEvents txtImeKor As New StrTextBox(30, "", True, GreskaProv)

    Private WithEvents txtSifra As Kluc
    Private sPoraka As String = ""

    Private lblSmetka2 As New Label
    Private lblBanka2 As New Label


    Private WithEvents MojTabOsnPod As New OpstEdenTabPage("")
    Private WithEvents MojTabBanki As New OpstEdenTabPage("NC")
    ''' <summary>
    ''' Reset to False by OdPocetok; when True, DrugoProveriAkc shows a message and refuses the
    ''' record.
    ''' </summary>
    Private PonistiPriPotvrda As Boolean = False
    ''' <summary>
    ''' Set True when focus enters txtSifBan, txtZSmetka or txtImeKor, and cleared on every tab
    ''' change through Pole_Enter.
    ''' </summary>
    Private bGridAktiven As Boolean = False

    Sub New(ByVal LokObj As BazaKomint, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        Moikomint = LokObj
        txtSifra = New Kluc("Komint", 6, Moikomint, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        Dim fontLst As New Font(LorriBex.fontTekNum, 10.0F)

        Dim fontLoc As New Font(LorriBex.fontTek, 10.0F)

        OpstiPodatociForma("meni-komint", 550, LorriBex.fontTekNum, 9)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovTabCelAnchorGore(MojTabCel, 440)
        NovTabEden("p-osn_pod", MojTabOsnPod, MojTabCel)
        NovContainer(MojTabOsnPod)
        KonfPrvGoreY = 5
        NovGroup(grboxOsn)

        DodPole("m-sifkomint", 6, lblSifra, txtSifra)
        DodPole("m-imekomint", 30, lblIme, txtIme)
        DodPole("m-adresa", 30, lblAdresa, txtAdresa)
        DodPole("m-posta", 5, lblPosta, txtPosta)
        DodPole("m-mesto", 15, lblMesto, txtMesto)
        DodPole("m-danbr", 13, lblDanocen, txtDanocen)

        ' Any value other than "D", empty included, places the four free-text bank fields; with
        ' "D" they are not added, so the grid tab is the only place to enter banks.
        If TekParam.ZemiStr("kom_banki_sifr") <> "D" Then
            DodPole("m-banka", 15, lblBanka, txtBanka)
            DodPole("m-smetka", 16, lblSmetka, txtSmetka)
            DodPole("m-banka2", 16, lblBanka2, txtBanka2)
            DodPole("m-smetka2", 16, lblSmetka2, txtSmetka2)
        End If
        ZavrsiGroup(624)
        NovTabEden("m-banka", MojTabBanki, MojTabCel)
        NovContainer(MojTabBanki)
        NovBezGroup()
        lstBanki = New NasLstEd("lpop", 12, 20, 510, 300, Nothing, True, fontLst, fontLoc)
        With lstBanki
            .PocniCrtanje()
            ' The column keys "Sifra", "m-smetka" and "p-korisnik" are read back by name in
            ' DrugoProveriAkc, so renaming a key here means changing it there too.
            .DodajKolona("Sifra", modPrv.resTek.GetStrRob("m-sifra"), txtSifBan, 75, False, Nothing)
            .DodajKolona("Ime", modPrv.resTek.GetStrRob("p-ime_banka"), txtImeBan, 170, True, Nothing)
            .DodajKolona("m-smetka", modPrv.resTek.GetStrRob("m-smetka"), txtZSmetka, 145, False, Nothing)
            .DodajKolona("p-korisnik", modPrv.resTek.GetStrRob("p-korisnik"), txtImeKor, 200, False, Nothing)
            .DodajRedica()
            .ZavrsiCrtanje()
            ' OdiVoNovRed always returns True, so every move to another row is accepted.
            .PostaviCallBackRutini(AddressOf OdiVoNovRed)
            ' Runs before Pocni; txtImeBan gets no Enter handler, so entering it leaves
            ' bGridAktiven unchanged.
            DodajHandleri()
            .Pocni()
        End With

        lstBanki.MozeBrisenjeRed = True

        ' The grid's editor boxes are placed on the tab next to the grid itself.
        MojTabBanki.Controls.AddRange(New Control() {lstBanki, txtSifBan, txtImeBan, txtZSmetka, txtImeKor})

        ZavrsiNovBezGroup()

    End Sub

    Private Sub DodajHandleri()
        AddHandler txtSifBan.Enter, AddressOf Me.Pole_Enter1
        AddHandler txtZSmetka.Enter, AddressOf Me.Pole_Enter1
        AddHandler txtImeKor.Enter, AddressOf Me.Pole_Enter1
    End Sub

    ''' <summary>
    ''' Not wired to any control event; only the tab-change handler calls it, with Nothing
    ''' arguments.
    ''' </summary>
    Private Sub Pole_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = False
    End Sub
    Private Sub Pole_Enter1(ByVal sender As Object, ByVal e As System.EventArgs)
        bGridAktiven = True
    End Sub

    Protected Overrides Function MozePreviewNavig() As Boolean
        If bGridAktiven = True Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Always True; the row number is not looked at.
    ''' </summary>
    Private Function OdiVoNovRed(ByVal OdRed As Integer) As Boolean
        Return True
    End Function

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra

    End Sub

    Protected Overrides Sub OdPocetok()
        Moikomint.Odnovo()
        PonistiPriPotvrda = False

        ' Called directly after Odnovo, so the boxes and the grid are refilled from the reset
        ' record.
        MoiKomint_DodeliOdObj()

        ' Selecting the basic tab may raise SelectedIndexChanged, which can focus txtIme; the next
        ' line then sets the focus to txtSifra instead.
        If txtSifra.Visible And txtSifra.Enabled = True Then
            MojTabCel.SelectedTab = MojTabOsnPod
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MoiKomint_DodeliOdObj() Handles Moikomint.DodeliOdObj
        With Moikomint
            txtSifra.Text = .Sif_Komint
            txtIme.Text = .Ime_Komint
            txtAdresa.Text = .Adresa
            txtMesto.Text = .Mesto
            txtSmetka.Text = .Smetka
            txtBanka.Text = .Banka
            txtSmetka2.Text = .Smetka2
            txtBanka2.Text = .Banka2
            txtDanocen.Text = .Danocen
            txtPosta.Text = .Posta
            ' The grid is cleared and rebuilt on each fill, so no rows carry over from the
            ' previous record.
            DodeliBankiStavki()
        End With
    End Sub

    Private Sub DodeliBankiStavki()
        Dim iVtoraG As Integer
        Dim arrBanki() As String

        ' With Nothing, iVtoraG is -1 and the loop is skipped, so the grid gets only the empty row
        ' added after it. With two entries, UBound gives 1 and rows 0 and 1 are loaded.
        If Moikomint.KBankiSite Is Nothing Then
            iVtoraG = -1
        Else
            iVtoraG = UBound(Moikomint.KBankiSite)
        End If

        lstBanki.PocniCrtanje()
        lstBanki.BrisiLista()

        Dim i As Integer
        For i = 0 To iVtoraG
            With Moikomint.KBankiSite(i)
                ' The order of these four values must match the column order set up in
                ' NacrtajEkran: Sifra, Ime, m-smetka, p-korisnik.
                arrBanki = New String() {.Sifra_Ban, .ImeBanka, .Smetka, .ImeKor}
            End With
            lstBanki.DodajRedica(arrBanki)
        Next

        ' An empty row is added after the loaded ones, the same call that ends the first build in
        ' NacrtajEkran.
        lstBanki.DodajRedica()
        lstBanki.ZavrsiCrtanjeBezFokus()
        lstBanki.PocniBezFokus()

    End Sub

    Protected Overrides Function DrugoProveriAkc() As Boolean
        If PonistiPriPotvrda = True Then
            ' Shows the message and returns False, so the record is not accepted while this flag
            ' is set.
            Msg.Kazi("nedozv-ovoj-obj", PrefixDaKod & "otkazi-go-podatokot")
            Return False
        End If

        ' Grid rows are read one-based through Pole. For example, three rows give BrRedovi 2, and
        ' Rbr 0..2 reads rows 1..3.
        Dim BrRedovi As Integer = lstBanki.BrojNaRedici - 1
        Dim Rbr As Integer
        Dim Br As Integer
        Dim UspehUnos As Boolean = True
        ' Starts as an empty array with UBound -1, which is what later yields ImaBanka "N" when no
        ' row is kept.
        Dim arrBanki(-1) As BazaKomint.KBankiStr
        If BrRedovi >= 0 Then
            Br = -1
            For Rbr = 0 To BrRedovi
                ' Rows with a blank code are skipped, and RbrBan is renumbered without gaps: codes
                ' "A", "", "B" give RbrBan 1 and 2. The bank name column is not copied back.
                If lstBanki.Pole("Sifra", Rbr + 1).Trim <> "" Then
                    Br += 1
                    ReDim Preserve arrBanki(Br)
                    With arrBanki(Br)
                        .RbrBan = Br + 1
                        .Sifra_Ban = lstBanki.Pole("Sifra", Rbr + 1).Trim
                        .Smetka = lstBanki.Pole("m-smetka", Rbr + 1).Trim
                        .ImeKor = lstBanki.Pole("p-korisnik", Rbr + 1).Trim
                    End With
                End If
            Next
            ' KBankiSite is assigned only when the grid reports at least one row.
            Moikomint.KBankiSite = arrBanki
        End If
        ' ImaBanka becomes "D" only when at least one row with a non-blank code was gathered in
        ' this call.
        If UBound(arrBanki) > -1 Then
            Moikomint.ImaBanka = "D"
        Else
            Moikomint.ImaBanka = "N"
        End If
        Return UspehUnos
    End Function

    ''' <summary>
    ''' This handler and the ones that follow each copy one box into its matching record property
    ''' when that box validates; the code field has no such handler.
    ''' </summary>
    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        Moikomint.Ime_Komint = txtIme.Text
    End Sub

    Private Sub txtAdresa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.Validated
        Moikomint.Adresa = txtAdresa.Text
    End Sub

    Private Sub txtMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesto.Validated
        Moikomint.Mesto = txtMesto.Text
    End Sub

    Private Sub txtSmetka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmetka.Validated
        Moikomint.Smetka = txtSmetka.Text
    End Sub

    Private Sub txtBanka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanka.Validated
        Moikomint.Banka = txtBanka.Text
    End Sub

    Private Sub txtSmetka2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmetka2.Validated
        Moikomint.Smetka2 = txtSmetka2.Text
    End Sub

    Private Sub txtBanka2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanka2.Validated
        Moikomint.Banka2 = txtBanka2.Text
    End Sub

    Private Sub txtDanocen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDanocen.Validated
        Moikomint.Danocen = txtDanocen.Text
    End Sub

    Private Sub txtPosta_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPosta.Validated
        Moikomint.Posta = txtPosta.Text
    End Sub

    ''' <summary>
    ''' On return to the basic tab, focus goes to the name if it is editable, otherwise to the code
    ''' (not while the tabs are being built: Mono raises this when the first tab is added).
    ''' Every tab change also clears bGridAktiven.
    ''' </summary>
    Private Sub MojTabCel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MojTabCel.SelectedIndexChanged
        If MojTabCel.SelectedTab Is MojTabOsnPod AndAlso Me.Contains(txtIme) Then
            If txtIme.Enabled = True And txtIme.ReadOnly = False Then
                Me.ActiveControl = txtIme
            ElseIf txtSifra.Enabled = True Then
                Me.ActiveControl = txtSifra
            End If
        End If
        Pole_Enter(Nothing, Nothing)

    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' Returns an empty array, while MaskJazici returns one entry.
        Return New String() {}
    End Function

End Class
