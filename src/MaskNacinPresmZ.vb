' Edits a single BazaNacinPresmZ object through three text boxes: code, name and Kolku_Pros. The
' object passed to the constructor is kept in a WithEvents field, so its DodeliOdObj event copies
' the object's properties into the boxes. The name and Kolku_Pros boxes write back to the object
' when their Validated event fires. The code box is a Kluc bound to the object and the four
' navigation buttons. OdPocetok resets the object and then reloads the boxes.
Partial Public Class MaskNacinPresmZ
    Inherits wPlata5.MaskOpst

#Region "************ Deklaracii ************"
    '******** Deklaracija na objekt-pricinuvac ********
    Private WithEvents MoiNacPresZ As BazaNacinPresmZ

    '******* Sporedni Deklaracii *******
    Private sPoraka As String = ""

#End Region

#Region " Konstruktori "
    Public Sub New(ByVal LokObj As BazaNacinPresmZ, ByVal AktMoznost As String)
        '******* Setiranje na vrska so osno-vniot objekt *******
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()

        ' Assigning the WithEvents field is what attaches the DodeliOdObj handler below.
        MoiNacPresZ = LokObj
        MoiNacPresZ.ImeBridanoSifra = False
        ' This must come after InitializeComponent, because it replaces the designer's txtSifra
        ' with a Kluc.
        txtSifra = New Kluc("NacinPresmZ", MoiNacPresZ, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)

    End Sub
#End Region

#Region " Iscrtuvanje Forma "
    Protected Overrides Sub NacrtajEkran()
        '******* Setiranje na kontejner za error-provider-ot *******
        GreskaProv.ContainerControl = Me

        '******* Postavuvanje na konstantni parametri *******
        OpstiPodatociForma("meni-podgr", 500, LorriBex.fontTekNum, 9)

        SetirajParamForma(LorriBex.TipoviMaski.Mala)
        '******** Podesuvanje na KONTROLITE **********
        NovGroup(grboxOsn)
        DodPole("m-sifnacpres", 6, lblSifra, txtSifra)
        DodPole("m-imenacpres", 30, lblIme, txtIme)
        DodPole("m-kolkupros", 5, lblKolku_Pros, txtKolku_Pros)
        NadoluTekMe(0.2)
        ZavrsiGroup(624)

    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

#End Region

#Region " Metodi "
    Protected Overrides Sub OdPocetok()
        MoiNacPresZ.Odnovo()
        ' The handler is called directly, so the boxes are refilled without relying on Odnovo
        ' raising the event.
        Call MoiNacPresZ_DodeliOdObj()
        ' The focus moves only when the code box can take it; otherwise the current control keeps
        ' it.
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MoiNacPresZ_DodeliOdObj() Handles MoiNacPresZ.DodeliOdObj
        With MoiNacPresZ

            txtSifra.Text = .Sif_NacPresZ
            txtIme.Text = .Ime_NacPresZ

            txtKolku_Pros.Text = .Kolku_Pros.ToString

        End With
    End Sub

#End Region

#Region " Promena na atributi "
    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MoiNacPresZ.Ime_NacPresZ = txtIme.Text
    End Sub

    Private Sub txtKolku_Pros_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKolku_Pros.Validated
        MoiNacPresZ.Kolku_Pros = Konv.TxtVoInt(txtKolku_Pros.Text)
    End Sub

#End Region

#Region " Override-Funkcii "
    Protected Overrides Function DefMeniLevo() As String()
        ' This returns a one-element array holding an empty string, not an empty array.
        Return New String(0) {""}
    End Function

#End Region

End Class
