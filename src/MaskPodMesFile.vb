''' <summary>
''' Form for viewing and editing one record held by a BazaPodMesFile object, with a text box for
''' each of the record's fields. NacrtajEkran lays out the boxes in one group. Data flows both ways:
''' the object's DodeliOdObj event, or a direct call from OdPocetok, fills every box from the
''' object, and each box's Validated handler writes its text back to the matching property. The key
''' box txtSifra is built in the constructor because it needs the object and the navigation buttons.
''' </summary>
Public Class MaskPodMesFile

    ''' <summary>
    ''' Declared WithEvents so that MojKonfPLFile_DodeliOdObj is wired to the object's DodeliOdObj
    ''' event when this field is assigned in the constructor.
    ''' </summary>
    Private WithEvents MojKonfPLFile As BazaPodMesFile

    ''' <summary>
    ''' Field initializers run in declaration order, so this must stay above the text boxes that
    ''' take GreskaProv as an argument, or they would receive Nothing.
    ''' </summary>
    Private GreskaProv As New ErrorProvider
    Private lblRbr As New Label
    Private lblZiro As New Label
    Private lblPodSmetka As New Label
    Private lblKonto As New Label
    Private lblGodMes As New Label
    Private lblRbr_Komb As New Label
    Private lblOpis As New Label
    Private lblIznos As New Label
    Private lblKontoPrih As New Label
    Private WithEvents txtZiro As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtPodSmetka As New StrTextBox(15, "", True, GreskaProv)
    Private WithEvents txtKonto As New StrTextBox(6, "", True, GreskaProv)
    Private WithEvents txtKontoPrih As New StrTextBox(6, "", True, GreskaProv)
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtIznos As New NumTextBox
    Private WithEvents txtRbr_Komb As New wPlata5.OpstTextBox
    Private WithEvents txtOpis As New OpstTextBox()
    Private grboxOsn As New GroupBox()
    Private lblSifra_Firma As New Label
    Private lblImeFirma As New Label
    ''' <summary>
    ''' lblImeFirma and GreskaProv are declared above this line, so both already exist when this
    ''' initializer runs.
    ''' </summary>
    Private WithEvents txtSifra_Firma As New BridanoSifra("Firmi", 3, lblImeFirma, GreskaProv, False)
    ''' <summary>
    ''' Not created here, because it needs MojKonfPLFile and the navigation buttons, which exist
    ''' only after the base constructor and InitializeComponent have run.
    ''' </summary>
    Private WithEvents txtSifra As wPlata5.Kluc

    Private sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaPodMesFile, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        MojKonfPLFile = LokObj
        ' Runs after MojKonfPLFile is assigned, so the key box gets the live object rather than
        ' Nothing.
        txtSifra = New Kluc("PodMesFile", 6, MojKonfPLFile, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        ' Set before any fields are added, so the error icons of the boxes belong to this form.
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)

        NovGroup(grboxOsn)

        DodPole("rbrclen", 6, lblRbr, txtSifra)
        DodPole("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleOpis("m-siffirma", 4, lblSifra_Firma, txtSifra_Firma, lblImeFirma, 20)
        DodPoleDesno("rbrclen", 7, lblRbr_Komb, txtRbr_Komb)
        DodPole("m-opis", 20, lblOpis, txtOpis)
        DodPole("m-iznos", 5, lblIznos, txtIznos)
        DodPole("m-smetka", 10, lblZiro, txtZiro)
        DodPole("m-podsmetkazadolz", 10, lblPodSmetka, txtPodSmetka)
        DodPole("m-konto", 5, lblKonto, txtKonto)
        DodPole("m-kontoprih", 5, lblKontoPrih, txtKontoPrih)

        ZavrsiGroup(624)
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
    End Sub
    ''' <summary>
    ''' Returns the same number that NacrtajEkran passes to OpstiPodatociForma.
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub OdPocetok()
        ' Resets the object, then loads its reset values into the boxes, so the screen matches the
        ' object.
        MojKonfPLFile.Odnovo()
        MojKonfPLFile_DodeliOdObj()
        ' Focus moves to the key box only when it is visible and enabled.
        If txtSifra.Visible And txtSifra.Enabled Then Me.ActiveControl = Me.txtSifra
    End Sub

    ''' <summary>
    ''' Copies all of the object's fields into the boxes. Iznos is passed through Konv.ObjVoStr, and
    ''' every other field is assigned as it is.
    ''' </summary>
    Private Sub MojKonfPLFile_DodeliOdObj() Handles MojKonfPLFile.DodeliOdObj
        With MojKonfPLFile
            txtSifra.Text = .Rbr
            txtGodMes.Text = .GodMes
            txtSifra_Firma.Text = .Sifra_Firma
            txtOpis.Text = .Opis
            txtRbr_Komb.Text = .Rbr_Komb
            txtIznos.Text = Konv.ObjVoStr(.Iznos)
            txtZiro.Text = .Smetka
            txtPodSmetka.Text = .PodSmetka
            txtKonto.Text = .Konto
            txtKontoPrih.Text = .KontoPrih
        End With
    End Sub


    ''' <summary>
    ''' Like the handlers below, this runs only after validation succeeds, so the object gets a
    ''' value only when the user leaves a box with input that passed validation.
    ''' </summary>
    Private Sub txtgodmes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodMes.Validated
        MojKonfPLFile.GodMes = txtGodMes.Text
    End Sub


    Private Sub txtSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Firma.Validated
        MojKonfPLFile.Sifra_Firma = txtSifra_Firma.Text
    End Sub

    Private Sub txtIznos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIznos.Validated
        ' The reverse of the ObjVoStr conversion in MojKonfPLFile_DodeliOdObj: the amount text is
        ' turned back into a number with Konv.ObjVoInt before it is stored.
        MojKonfPLFile.Iznos = Konv.ObjVoInt(Me.txtIznos.Text)
    End Sub

    Private Sub txtZiro_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZiro.Validated
        MojKonfPLFile.Smetka = txtZiro.Text
    End Sub


    Private Sub txtRbr_Komb_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRbr_Komb.Validated
        MojKonfPLFile.Rbr_Komb = Konv.ObjVoStr(Me.txtRbr_Komb.Text)
    End Sub

    Private Sub txtOpis_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.Validated
        MojKonfPLFile.Opis = Konv.ObjVoStr(Me.txtOpis.Text)
    End Sub

    Private Sub txtPodSmetka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPodSmetka.Validated
        MojKonfPLFile.PodSmetka = txtPodSmetka.Text
    End Sub

    Private Sub txtKonto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKonto.Validated
        MojKonfPLFile.Konto = txtKonto.Text
    End Sub

    Private Sub txtKontoPrih_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKontoPrih.Validated
        MojKonfPLFile.KontoPrih = txtKontoPrih.Text
    End Sub


    ''' <summary>
    ''' Each call returns a new array of menu codes for the form's left-side menu.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()

        Return New String() {"a-pregpgr", "a-grupi", "a-pregpgr", "h-F8p", "h-F11", "h-F12"}

    End Function


End Class
