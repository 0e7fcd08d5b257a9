''' <summary>
''' Edits a record of a code and a name on a MaskOpst-based screen. The constructor passes the
''' record object to the base, keeps it for its events and builds a Kluc key field tied to the four
''' navigation buttons. NacrtajEkran then places the key and the name box in one group. Values flow
''' from the record to the boxes whenever it raises DodeliOdObj, and the name flows back when its
''' box is validated. OdPocetok resets the record with Odnovo and refreshes the boxes through that
''' same handler.
''' </summary>
Public Class MaskOrazovanie
    Inherits MaskOpst

#Region " Windows Form Designer generated code "

    Public Sub New(ByVal LokObj As BazaObrazovanie, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojObrazovanie = LokObj
        MojObrazovanie.ImeBridanoSifra = False
        ' Built here, not at its declaration like the other controls, because it needs the record
        ' object passed to the constructor.
        txtSifra = New Kluc("Obrazovanie", MojObrazovanie, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

#End Region

    Private WithEvents MojObrazovanie As BazaObrazovanie

    Private GreskaProv As New ErrorProvider
    Private lblSifra As New Label
    Private lblIme As New Label
    Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
    Private grboxOsn As New GroupBox
    Private WithEvents txtSifra As Kluc

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-podgr", 500, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)
        NovGroup(grboxOsn)
        DodPole("m-sifobraz", 3, lblSifra, txtSifra)
        DodPole("m-imeobraz", 30, lblIme, txtIme)
        NadoluTekMe(0.2)
        ZavrsiGroup(624)
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub OdPocetok()
        MojObrazovanie.Odnovo()
        MojObrazovanie_DodeliOdObj()
        ' Focus is moved only when the key box can take it, since it may be hidden or disabled at
        ' this point.
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MojObrazovanie_DodeliOdObj() Handles MojObrazovanie.DodeliOdObj
        With MojObrazovanie
            txtSifra.Text = .Sif_Obraz
            txtIme.Text = .Ime_Obraz
        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MojObrazovanie.Ime_Obraz = txtIme.Text
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {""}
    End Function
End Class
