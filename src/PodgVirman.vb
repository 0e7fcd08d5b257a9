''' <summary>
''' Screen for one bank payment order (virman). The parties are client codes; IzvVirmani.PP looks
''' up their names, places, accounts and banks, saves the order to the Virmani table and prints
''' it on the printer named in Pret.xml, with the layout of the chosen form type from Virmani.xml.
''' </summary>
Public Class PodgVirman
    Inherits PodgOpst

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
    End Sub

    Private GreskaProv As New ErrorProvider
    '' Dodadeni Controls ...
    Private lblVirman As New Label
    Private WithEvents txtVirman As New StrTextBox(4, "PP10PP30PP40PP50", False, GreskaProv)
    Private lblNal As New Label
    Private lblImeNal As New Label
    Private WithEvents txtNal As New BridanoSifra("Komint", 6, lblImeNal, GreskaProv)
    Private lblBankaNal As New Label
    Private txtBankaNal As New StrTextBox(6)
    Private lblPrim As New Label
    Private lblImePrim As New Label
    Private WithEvents txtPrim As New BridanoSifra("Komint", 6, lblImePrim, GreskaProv)
    Private lblBankaPrim As New Label
    Private txtBankaPrim As New StrTextBox(6)
    Private lblCel As New Label
    Private txtCel As New StrTextBox(70)
    Private lblIznos As New Label
    Private txtIznos As New NumTextBox
    Private lblSifra As New Label
    Private txtSifra As New StrTextBox(3)
    Private lblNacin As New Label
    Private txtNacin As New StrTextBox(2)
    Private lblPovNal As New Label
    Private txtPovNal As New StrTextBox(24)
    Private lblPovPrim As New Label
    Private txtPovPrim As New StrTextBox(24)
    Private lblDatUpl As New Label
    Private txtDatUpl As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblDatVal As New Label
    Private txtDatVal As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblMesto As New Label
    Private txtMesto As New StrTextBox(20)

    ' PP50 (public revenue) and PP40 (cash) fields.
    Private lblUplSm As New Label
    Private txtUplSm As New StrTextBox(30)
    Private lblBudzSm As New Label
    Private txtBudzSm As New StrTextBox(30)
    Private lblPrihSm As New Label
    Private txtPrihSm As New StrTextBox(20)
    Private lblImePrimac As New Label
    Private txtImePrimac As New StrTextBox(30)
    Private lblBrLK As New Label
    Private txtBrLK As New StrTextBox(15)

    Protected Overrides Function DaliMozePrekin() As Boolean
        Return True
    End Function

    ' The order always goes to the printer from Pret.xml, whatever output button is checked.
    Protected Overrides Function DaliSamoPrinter() As Boolean
        Return True
    End Function

    Protected Overrides Function ImeInterno() As String
        Return ImeNaUserot + "PodgVirman"
    End Function

    Protected Overrides Function ImeIzvestaj() As String
        Return ("")
    End Function

    Protected Overrides Sub NacrtajEkran()
        Me.GreskaProv.ContainerControl = Me
        MyBase.OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9, 880)
        MyBase.SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        Me.NovContainer(Me.pnlLev)
        Me.NovBezGroup()
        Me.NadoluTekMe()

        Me.DodPoleMe("m-tip", 4, Me.lblVirman, Me.txtVirman)
        Me.DodPoleOpisMe("m-nalogodavac", 6, Me.lblNal, Me.txtNal, Me.lblImeNal, 20)
        Me.DodPoleMe("m-banka", 6, Me.lblBankaNal, Me.txtBankaNal)
        Me.DodPoleOpisMe("m-primatel", 6, Me.lblPrim, Me.txtPrim, Me.lblImePrim, 20)
        Me.DodPoleMe("m-banka", 6, Me.lblBankaPrim, Me.txtBankaPrim)
        Me.DodPoleMe("m-celupl", 20, Me.lblCel, Me.txtCel)
        Me.DodPoleMe("m-iznos", 12, Me.lblIznos, Me.txtIznos)
        Me.DodPoleMe("m-sifvir", 3, Me.lblSifra, Me.txtSifra)
        Me.DodPoleMe("m-nacprocispl", 2, Me.lblNacin, Me.txtNacin)
        Me.DodPoleMe("m-povnal", 20, Me.lblPovNal, Me.txtPovNal)
        Me.DodPoleMe("m-povprim", 20, Me.lblPovPrim, Me.txtPovPrim)
        Me.DodPoleMe("m-datum", 8, Me.lblDatUpl, Me.txtDatUpl)
        Me.DodPoleMe("m-valuta", 8, Me.lblDatVal, Me.txtDatVal)
        Me.DodPoleMe("m-mesto", 15, Me.lblMesto, Me.txtMesto)
        Me.ZavrsiNovBezGroup()

        Me.NovContainer(Me.pnlDesen)
        Me.NovBezGroup()
        ' The three accounts are typed with dashes between their parts, e.g. "840-123-45".
        Me.DodPoleMe("m-uplsm", 20, Me.lblUplSm, Me.txtUplSm)
        Me.DodPoleMe("m-budzsm", 20, Me.lblBudzSm, Me.txtBudzSm)
        Me.DodPoleMe("m-prihsif", 12, Me.lblPrihSm, Me.txtPrihSm)
        Me.DodPoleMe("m-imeprim", 20, Me.lblImePrimac, Me.txtImePrimac)
        Me.DodPoleMe("m-brlk", 10, Me.lblBrLK, Me.txtBrLK)
        Me.ZavrsiNovBezGroup()
        Me.DefContainer()
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = Me.txtVirman
        Me.txtVirman.Text = "PP30"
        ' Without the per-client bank table, "1" picks the first account on the client record.
        If TekParam.ZemiStr("kom_banki_sifr") <> "D" Then
            Me.txtBankaNal.Text = "1"
            Me.txtBankaPrim.Text = "1"
        End If
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return MyBase.ZgolemenaVisina(5)
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = Me.txtVirman
    End Sub

    Protected Overrides Sub IzvrsiPrikaz()
        Dim Virman As KojVirman = CType(Array.IndexOf(New String() {"PP10", "PP30", "PP40", "PP50"}, Me.txtVirman.Text.Trim), KojVirman)
        Dim Upl() As String = Me.Delovi(Me.txtUplSm.Text, 3)
        Dim Bug() As String = Me.Delovi(Me.txtBudzSm.Text, 3)
        Dim Prih() As String = Me.Delovi(Me.txtPrihSm.Text, 2)

        ' The layout rows of Virmani.xml follow KojVirman: 0 PP10, 1 PP30, 2 PP40, 3 PP50.
        IzvVirmani.Koordinati(Virman)
        IzvVirmani.PP(Me.KadeIzv, Format(Me.txtDatVal.Value, "dd/MM/yyyy"), Me.txtNal.Text.Trim, Me.txtPrim.Text.Trim, Me.txtCel.Text, _
                      SrediIznos(Konv.ObjVoDec(Me.txtIznos.Text)), Me.txtPovNal.Text, Me.txtPovPrim.Text, Me.txtSifra.Text, Me.txtNacin.Text, _
                      Format(Me.txtDatUpl.Value, "dd/MM/yyyy"), Me.txtMesto.Text, Virman, ZemiVirman.ZemiPret("Stampac"), _
                      Upl(0), Upl(1), Upl(2), Bug(0), Bug(1), Bug(2), Prih(0), Prih(1), Me.txtImePrimac.Text, Me.txtBrLK.Text, _
                      Me.txtBankaNal.Text.Trim, Me.txtBankaPrim.Text.Trim, "", "", "", "", "", DaNe.Ne, "", DaNe.Ne)
    End Sub

    ''' <summary>
    ''' Splits an account typed with dashes into Kolku parts; missing parts are "".
    ''' </summary>
    Private Function Delovi(ByVal Smetka As String, ByVal Kolku As Integer) As String()
        Dim d() As String = Smetka.Trim.Split("-"c)
        ReDim Preserve d(Kolku - 1)
        For i As Integer = 0 To Kolku - 1
            d(i) = Konv.ObjVoStr(d(i)).Trim
        Next
        Return d
    End Function

    ''' <summary>
    ''' As PodgRekapDrIsplati.SrediIznos: "" for zero, asterisks in front, and the separators
    ''' dropped when Pret.xml leaves DecSep or ThouSep blank.
    ''' </summary>
    Private Function SrediIznos(ByVal Iznos As Decimal) As String
        If Iznos = 0 Then Return ""
        Dim Pret As String = Format(Iznos, "###,###,###,##0.00")
        If Len(Pret) > 18 Then Return "************"
        If Len(Pret) < 17 Then Pret = "**" & Pret
        If ZemiVirman.ZemiPret("DecSep").Trim = "" Then Pret = Replace(Pret, ".", "")
        If ZemiVirman.ZemiPret("ThouSep").Trim = "" Then Pret = Replace(Pret, ",", "")
        Return Pret
    End Function

    Protected Overrides Function DefMeniLevo() As String()
        Return {"", "a-komint", "a-banki", "a-primateli", "a-rekapdrisplati", "h-F8p", "h-F11", "h-F12"}
    End Function
End Class
