' Edits one BazaZdravPreglVrab record through a form with a date, a Rabotnik code, a type code, a
' Komint code, a result type and two multi-line texts. DodeliOdObj copies the object's properties
' into the editors. Each editor's Validated handler writes its value back, so the object is
' updated field by field as focus leaves each box. Validating the Rabotnik code also shows the
' name of its organisational unit. It can cancel the action when the current user lacks permission
' for that Rabotnik. OdPocetok resets the object with Odnovo and then refills the editors.
Imports System.Windows.Forms
Imports System
Imports System.Data.SqlClient

Public Class MaskZdravPreglVrab
    Inherits MaskOpst

    ''' <summary>
    ''' Shared by the boxes that take it as a constructor argument. txtSifra_Kup is given Nothing
    ''' instead.
    ''' </summary>
    Private GreskaProv As New ErrorProvider()

#Region " Member Variables"

    Private WithEvents MojZdravPreglVrab As BazaZdravPreglVrab
    ''' <summary>
    ''' The interval is 10000 ms, or 10 seconds. A System.Timers.Timer raises Elapsed on a
    ''' thread-pool thread, not on the UI thread.
    ''' </summary>
    Private WithEvents bTimer As New Timers.Timer(10000)

    Private lblSifra_Rab As New Label()
    Private lblDatum As New Label()
    Private lblTip_Pregl As New Label()
    Private lblSifra_Kup As New Label()
    Private lblRezultat_Opis As New Label()
    Private lblRezultat_Tip As New Label()
    Private lblZaklucok As New Label()
    Private lblImeRab As New Label()
    Private lblImeKup As New Label()
    Private lblOpisTip As New Label()
    Private lblOpisRezTip As New Label()

    Private lblOe As New Label()
    Private lblImeOe As New Label()


    Private WithEvents txtTip_Pregl As New StrTextBox(1, "SKAP ", False, GreskaProv)
    Private WithEvents txtRezTip As New StrTextBox(1, "BZD", False, GreskaProv)


    ''' <summary>
    ''' The Rabotnik code box is given lblImeRab as its name label.
    ''' </summary>
    Private WithEvents txtSifra_Rab As New BridanoSifra("Rabotnik", 6, lblImeRab, GreskaProv)
    Private WithEvents txtDatum As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtSifra_Kup As New BridanoSifra("Komint", 6, lblImeKup, Nothing)

    Private WithEvents txtRezultat_Opis As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents txtZaklucok As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)


    Private lblPoraka As New Label()
    Private picOK As New System.Windows.Forms.PictureBox()
    Private picNOK As New System.Windows.Forms.PictureBox()
    Private grboxOsn As New GroupBox()

#End Region

#Region " Konstruktor so LokObject "
    Public Sub New(ByVal LokObj As BazaZdravPreglVrab, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        ' Assigning the WithEvents field attaches the DodeliOdObj handler to this object.
        MojZdravPreglVrab = LokObj
    End Sub
#End Region

#Region " Pokreni Maska "
    Protected Overrides Sub NacrtajEkran()

        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NadoluTekMe(1)
        NovGroup(grboxOsn)

        DodPole("m-datvre", 8, lblDatum, txtDatum)
        DodPoleOpis("m-sifrabotnik", 6, lblSifra_Rab, txtSifra_Rab, lblImeRab, 30)
        DodPole("m-oe", 25, lblOe, lblImeOe)

        DodPoleOpis("m-tippregl", 3, lblTip_Pregl, txtTip_Pregl, lblOpisTip, 25)
        DodPoleOpis("m-sifrakup", 6, lblSifra_Kup, txtSifra_Kup, lblImeKup, 25)
        DodPoleOpis("m-rezultattip", 3, lblRezultat_Tip, txtRezTip, lblOpisRezTip, 25)
        DodPole("m-rezultatopis", 30, lblRezultat_Opis, txtRezultat_Opis)
        NadoluTekMe(3)
        DodPole("m-zaklucok", 30, lblZaklucok, txtZaklucok)


        NadoluTekMe(3)
        ZavrsiGroup(622)


        ' Of all the editors, only the Rabotnik code and the date are marked DelOdKluc.
        txtSifra_Rab.DelOdKluc = True
        txtDatum.DelOdKluc = True

    End Sub
    ''' <summary>
    ''' The form's height is fixed at 600.
    ''' </summary>
    Protected Overrides Function TocnaVisina() As Integer
        Return 600
    End Function

    Protected Overrides Sub DrugoLoad()
        ActiveControl = txtDatum

        lblOpisTip.Text = modPrv.resTek.GetStrRob("m-tippreglop")
        lblOpisRezTip.Text = modPrv.resTek.GetStrRob("m-reztipop")

        ' The heights of the two multi-line boxes are set here, after NacrtajEkran has placed
        ' them.
        txtZaklucok.Height = 85
        txtRezultat_Opis.Height = 85
        txtZaklucok.TabStop = True
        txtRezultat_Opis.TabStop = True

        txtRezultat_Opis.Font = New Font("tahoma", 9)
        txtZaklucok.Font = New Font("tahoma", 9)

        lblImeOe.Width = 400

        txtSifra_Rab.VoForma = Me

    End Sub
    Protected Overrides Sub OdPocetok()
        MojZdravPreglVrab.Odnovo()
        MojZdravPreglVrab_DodeliOdObj()
        ' Setting ActiveControl to a hidden or disabled control raises an ArgumentException, so
        ' focus is moved only when the date box can take it.
        If txtDatum.Visible And txtDatum.Enabled Then
            ActiveControl = txtDatum
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs on the object's event and also directly from OdPocetok. Setting Text or Value here does
    ''' not raise Validated, so nothing is written back to the object while it fills. lblImeOe is
    ''' not set here.
    ''' </summary>
    Private Sub MojZdravPreglVrab_DodeliOdObj() Handles MojZdravPreglVrab.DodeliOdObj
        With MojZdravPreglVrab
            txtSifra_Rab.Text = .Sif_Rabot
            txtDatum.Value = .Datum

            txtTip_Pregl.Text = .Tip_Pregl
            txtSifra_Kup.Text = .Sifra_Kup

            txtRezultat_Opis.Text = .Rezultat_Opis
            txtRezTip.Text = .Rezultat_Tip

            txtZaklucok.Text = .Zaklucok
        End With
    End Sub

#Region " Vnesi "
    ''' <summary>
    ''' Validated fires only after focus leaves the box and Validating was not cancelled. So the
    ''' object receives only values that passed the box's own checks.
    ''' </summary>
    Private Sub txtTip_Pregl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTip_Pregl.Validated
        MojZdravPreglVrab.Tip_Pregl = txtTip_Pregl.Text
    End Sub


    Private Sub txtSifra_Kup_lValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Kup.Validated
        MojZdravPreglVrab.Sifra_Kup = txtSifra_Kup.Text
    End Sub

    Private Sub txtRezultat_Opis_lValidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRezultat_Opis.Validated
        MojZdravPreglVrab.Rezultat_Opis = txtRezultat_Opis.Text
    End Sub


    Private Sub txtRezTip_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRezTip.Validated
        MojZdravPreglVrab.Rezultat_Tip = txtRezTip.Text
    End Sub


    Private Sub txtZaklucok_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZaklucok.Validated
        MojZdravPreglVrab.Zaklucok = txtZaklucok.Text
    End Sub


    ''' <summary>
    ''' Uses one Greski instance for every lookup below. The OE label is cleared first, so it stays
    ''' empty unless every lookup succeeds.
    ''' </summary>
    Private Sub txtSifra_Rab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Rab.Validated
        Dim objRab As New BazaRabotnik

        Dim Greski As New Greski
        lblImeOe.Text = ""
        ' The Then branch is empty. An unknown Rabotnik code skips both the OE lookup and the
        ' permission check.
        If Not objRab.Podigni(txtSifra_Rab.Text, PodigniOpcii.Postoecki, Greski) Then
        Else
            If objRab.Sifra_Oe <> "" Then
                Dim objOe As New BazaOrgEd
                If objOe.Podigni(objRab.Sifra_Oe, PodigniOpcii.Postoecki, Greski) Then
                    lblImeOe.Text = objOe.ImeOE
                End If
            End If

            ' The Rabotnik is loaded a second time, with the trimmed code, before checking the
            ' user's permission for its unit and firm.
            If objRab.Podigni(txtSifra_Rab.Text.Trim, PodigniOpcii.Postoecki, Greski) Then
                ' An object whose state is Nedefiniran bypasses the permission check.
                If objRab.SostObj <> SostDataObj.Nedefiniran AndAlso Not TekKorisnik.ProvDozvOrgTip(objRab.Sifra_Oe, objRab.Sifra_Firma, objRab.SostObj, False) Then
                    Korisnik.NemaPriv()

                    ' A refused permission first shows NemaPriv and then cancels the action.
                    Ponisti_Akc(True)
                End If
            End If

        End If


        ' Runs on every path, including after Ponisti_Akc. It stores the untrimmed text.
        MojZdravPreglVrab.Sif_Rabot = txtSifra_Rab.Text

    End Sub
    Private Sub txtDatum_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum.Validated
        MojZdravPreglVrab.Datum = txtDatum.Value
    End Sub
#End Region

End Class
