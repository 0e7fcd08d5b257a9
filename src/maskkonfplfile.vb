' Edits one BazaKonfPlFile record through four boxes: a number held in a Kluc, an account, a
' sub-account and a konto. Whenever the object raises DodeliOdObj, and again after OdPocetok
' resets it through Odnovo, its values are copied into the boxes. The three plain boxes write back
' to the object one by one, each in its own Validated handler, so a value reaches the object only
' after its box passes validation. The number box has no write-back handler in this form.
Option Strict On
Imports System.Windows.Forms

Public Class MaskKonfPlFile

    Private WithEvents MojKonfPLFile As BazaKonfPlFile

    Dim sPoraka As String = ""

    Public Sub New(ByVal LokObj As BazaKonfPlFile, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        MojKonfPLFile = LokObj
        ' The length 6 passed here matches the length given to DodPole for the same box below, and
        ' the Kluc needs the object and navigation buttons created above.
        txtSifra = New Kluc("KonfPlFile", 6, MojKonfPLFile, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub
    'Iscrtaj go ekranot
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)
        NovGroup(grboxOsn)
        DodPole("rbrclen", 6, lblRbr, txtSifra)
        DodPole("m-smetka", 10, lblZiro, txtZiro)
        DodPole("m-podsmetkazadolz", 10, lblPodSmetka, txtPodSmetka)
        DodPole("m-konto", 5, lblKonto, txtKonto)
        ZavrsiGroup(624)

    End Sub


    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
    End Sub
    ''' <summary>
    ''' Overrides the base height with a fixed 550, the same number passed to OpstiPodatociForma.
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub OdPocetok()
        MojKonfPLFile.Odnovo()
        ' Called directly so the boxes show the values left by Odnovo even if no event is raised.
        MojKonfPLFile_DodeliOdObj()
        If txtSifra.Visible And txtSifra.Enabled Then
            Me.ActiveControl = txtSifra
        End If
    End Sub

    Private Sub MojKonfPLFile_DodeliOdObj() Handles MojKonfPLFile.DodeliOdObj
        With MojKonfPLFile
            ' Rbr goes into the key box; no Validated handler in this form copies that box back to
            ' the object.
            txtSifra.Text = .Rbr
            txtZiro.Text = .Smetka
            txtPodSmetka.Text = .PodSmetka
            txtKonto.Text = .Konto

        End With

    End Sub

    Private Sub txtZiro_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZiro.Validated
        ' Text is stored as typed; no trimming or conversion happens here.
        MojKonfPLFile.Smetka = txtZiro.Text
    End Sub
    Private Sub txtPodSmetka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPodSmetka.Validated
        MojKonfPLFile.PodSmetka = txtPodSmetka.Text
    End Sub
    Private Sub txtKonto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKonto.Validated
        MojKonfPLFile.Konto = txtKonto.Text
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"a-pregpgr", "a-grupi", "a-pregpgr", "h-F8p", "h-F11", "h-F12"}
    End Function
End Class
