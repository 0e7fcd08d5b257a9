' Edits one BazaTipObuki record in a MaskOpst form with a code box and a name box. The object
' pushes its values into both boxes through DodeliOdObj. Only the name box writes back, on
' Validated. OdPocetok calls Odnovo and then refreshes the boxes.
Imports System.Xml.Serialization
Imports System.Security.Cryptography.CryptoStream

Public Class MaskTipObuki
    Inherits wPlata5.MaskOpst


    Private WithEvents MojTipObuka As BazaTipObuki

    Public Sub New(ByVal LokObj As BazaTipObuki, ByVal AktMoznost As String)


        MyBase.New(LokObj, AktMoznost)

        InitializeComponent()

        MojTipObuka = LokObj

        MojTipObuka.ImeBridanoSifra = False
        ' Replaces the designer-made code box with a Kluc bound to this object and the four
        ' navigation buttons. It must run after InitializeComponent, which creates those buttons,
        ' and after MojTipObuka is set.
        txtSif_TipObuka = New Kluc("TipObuki", MojTipObuka, Me.cmdNazad, Me.cmdNapred, Me.cmdPrv, Me.cmdPosleden)
    End Sub


    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-podgr", 500, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Mala)

        NovGroup(Me.grboxOsn)

        DodPole("m-siftipobuka", 3, lblSif_TipObuka, txtSif_TipObuka)
        DodPole("m-imetipobuka", 30, lblIme_TipObuka, txtIme_TipObuka)

        NadoluTekMe(0.8)
        ZavrsiGroup(624)
    End Sub



    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSif_TipObuka
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function


    Protected Overrides Sub OdPocetok()
        MojTipObuka.Odnovo()
        ' Called directly so the boxes show the object's values after Odnovo, whether or not the
        ' object raises DodeliOdObj itself.
        Call MojTipObuka_DodeliOdObj()

        If Me.txtSif_TipObuka.Visible And Me.txtSif_TipObuka.Enabled Then Me.ActiveControl = Me.txtSif_TipObuka

    End Sub


    'dodeli od objekt
    Private Sub MojTipObuka_DodeliOdObj() Handles MojTipObuka.DodeliOdObj

        With Me.MojTipObuka
            Me.txtSif_TipObuka.Text = .Sif_TipObuka
            Me.txtIme_TipObuka.Text = .Ime_TipObuka

        End With
    End Sub

    Private Sub txtIme_TipObuka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme_TipObuka.Validated
        ' The name is trimmed before it is stored, so "  Ab " is kept as "Ab".
        Me.MojTipObuka.Ime_TipObuka = Me.txtIme_TipObuka.Text.Trim

    End Sub


    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {""}
    End Function


End Class
