' Edits one record of a small code table through a form with a key box, a name of up to 30
' characters and a coefficient. Values flow from MojStrSprema into the boxes when it raises
' DodeliOdObj. They flow back into MojStrSprema as each box is validated.
Option Strict On
Imports System.Windows.Forms.ErrorProvider

Partial Public Class MaskStrSprema
    Inherits MaskOpst
    Private WithEvents MojStrSprema As BazaStrSprema

    Dim GreskaProv As New ErrorProvider

    Dim lblSifra As New Label
    Dim lblIme As New Label
    Private WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)

    Dim lblKoef_Sloz As New Label
    Private WithEvents txtKoef_Sloz As New NumTextBox(True)

    Dim grboxOsn As New GroupBox

    Private WithEvents txtSifra As Kluc

    Sub New(ByVal LokObj As BazaStrSprema, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MojStrSprema = LokObj
        MojStrSprema.ImeBridanoSifra = False

        ' Created in the constructor because it needs LokObj, which a field initializer cannot
        ' reach, together with the base form's navigation buttons.
        txtSifra = New Kluc("StrSprema", MojStrSprema, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-podgr", 500, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)

        NovGroup(grboxOsn)
        DodPole("m-sifstrsprema", 3, lblSifra, txtSifra)
        DodPole("m-ime", 30, lblIme, txtIme)
        DodPole("m-koefsloz", 5, lblKoef_Sloz, txtKoef_Sloz)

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
        MojStrSprema.Odnovo()

        ' Runs the assignment handler directly so the reset object is shown again.
        Call MojStrSprema_DodeliOdObj()

        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MojStrSprema_DodeliOdObj() Handles MojStrSprema.DodeliOdObj
        With MojStrSprema
            txtSifra.Text = .Sif_StrSprema
            txtIme.Text = .Ime_StrSprema
            txtKoef_Sloz.Text = .Koef_Sloz.ToString
        End With

    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MojStrSprema.Ime_StrSprema = txtIme.Text
    End Sub

    Private Sub txtKoef_Sloz_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKoef_Sloz.Validated
        ' The coefficient text is converted with TxtVoInt before it is stored.
        MojStrSprema.Koef_Sloz = TxtVoInt(txtKoef_Sloz.Text)
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' The left menu gets a single empty entry.
        Dim rez(0) As String
        rez(0) = ""
        Return rez
    End Function
End Class
