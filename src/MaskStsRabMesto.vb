' Edits one record of a code table that has a key and a name. The Kluc key box is tied to
' MojStsRabMesto and to the navigation buttons. DodeliOdObj copies the object into the boxes, and
' validating the name box writes the name back.
Option Strict On
Imports System.Windows.Forms.ErrorProvider

Partial Public Class MaskStsRabMesto
    Inherits MaskOpst

    Private WithEvents MojStsRabMesto As BazaStsRabMesto

    Dim GreskaProv As New ErrorProvider

    Dim lblSifra As New Label
    Dim lblIme As New Label
    Private WithEvents txtIme As New StrTextBox(50, "", False, GreskaProv)

    Dim grboxOsn As New GroupBox

    Private WithEvents txtSifra As Kluc

    Sub New(ByVal LokObj As BazaStsRabMesto, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MojStsRabMesto = LokObj
        MojStsRabMesto.ImeBridanoSifra = False

        ' Created in the constructor because it needs LokObj, which a field initializer cannot
        ' reach, together with the base form's navigation buttons.
        txtSifra = New Kluc("StsRabMesto", MojStsRabMesto, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-podgr", 500, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)

        NovGroup(grboxOsn)
        DodPole("m-sifstsrabmesto", 3, lblSifra, txtSifra)
        DodPole("m-stsrabmesto", 30, lblIme, txtIme)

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
        MojStsRabMesto.Odnovo()

        ' Runs the assignment handler directly so the reset object is shown again.
        Call MojStsRabMesto_DodeliOdObj()

        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MojStsRabMesto_DodeliOdObj() Handles MojStsRabMesto.DodeliOdObj
        With MojStsRabMesto
            txtSifra.Text = .Sif_StsRabMesto
            txtIme.Text = .Ime_StsRabMesto
        End With
    End Sub

    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        ' The name reaches the object only through this handler.
        MojStsRabMesto.Ime_StsRabMesto = txtIme.Text
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' The left menu gets a single empty entry.
        Dim rez(0) As String
        rez(0) = ""
        Return rez
    End Function
End Class
