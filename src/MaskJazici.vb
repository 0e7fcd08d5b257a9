' Edit form for one BazaJazici record with a code field and a name field. Values go from the
' record into the boxes when it raises DodeliOdObj. The name goes back into the record when its
' box passes validation.
Option Strict On
Option Explicit Off
Imports Microsoft.Office.Interop

Public Class MaskJazici
    Inherits MaskOpst

    Private WithEvents MojJazici As BazaJazici
    Private GreskaProv As New ErrorProvider

    Private lblSifra As New Label
    Private lblIme As New Label
    Private lblDodIme As New Label
    Private WithEvents txtIme As New StrTextBox(20, "", False, GreskaProv)

    Private grboxOsn As New GroupBox
    Private WithEvents txtSifra As Kluc
    Private sPoraka As String = ""

    Sub New(ByVal LokObj As BazaJazici, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MojJazici = LokObj
        ' The key box is given MojJazici and the four navigation buttons, so the code field is
        ' tied to the record through Kluc rather than through a Validated handler here.
        txtSifra = New Kluc("Jazici", 6, MojJazici, True, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-rab", 450, "Tahoma", 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)
        NovGroup(grboxOsn)
        DodPole("m-sifra", 11, lblSifra, txtSifra)
        DodPole("m-imejazik", 30, lblIme, txtIme)

        NadoluTekMe(0.2F)
        ZavrsiGroup(624)
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
        txtIme.Font = New Font(LorriBex.fontTek, LorriBex.fontGol)
    End Sub

    Protected Overrides Sub OdPocetok()
        MojJazici.Odnovo()
        ' The fill handler is called directly right after Odnovo, so the boxes show the record's
        ' state once it has been reset.
        MojJazici_DodeliOdObj()

        ' Uses non-short-circuit And, so both properties are read; focus moves to the code only
        ' when it is both visible and enabled.
        If txtSifra.Visible And txtSifra.Enabled = True Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MojJazici_DodeliOdObj() Handles MojJazici.DodeliOdObj
        With MojJazici
            txtSifra.Text = .Sif_Jazici
            txtIme.Text = .ImeJazik

        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        ' Only the name is copied back here; txtSifra has no Validated handler in this class.
        MojJazici.ImeJazik = txtIme.Text
    End Sub


    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-opstini"}
    End Function

End Class
