' Provides a data-entry form, built on MaskOpst, for the records held by a BazaPrimateli object.
' Labelled fields are laid out in two group boxes. They are filled from the object whenever it
' raises DodeliOdObj, and each control copies its value back to the object in its own Validated
' handler. The Kluc key field is tied to the four navigation buttons, so moving between records
' also goes through the shared object. The name shown next to the payout-bank code comes from a
' separate SQL lookup on the shared connection cn.
Option Strict Off
Option Explicit On
Partial Public Class MaskPrimateli
    Inherits MaskOpst
    ''' <summary>
    ''' Declared WithEvents so that MoiPrimateli_DodeliOdObj runs whenever the object publishes its
    ''' current values. It is assigned only in the constructor.
    ''' </summary>
    Private WithEvents MoiPrimateli As BazaPrimateli

    ''' <summary>
    ''' Every StrTextBox and the BridanoSifra control receive this provider. NacrtajEkran attaches
    ''' it to the form before any field is added.
    ''' </summary>
    Private GreskaProv As New ErrorProvider
    Dim lblSifra As New Label
    Dim lblIme As New Label
    Dim lblIme2 As New Label
    Dim lblDodIme As New Label
    Dim lblAdresa As New Label
    Dim lblMesto As New Label
    Dim lblSmetka As New Label
    Dim lblBanka As New Label
    Dim lblDanocen As New Label
    Dim lblPrih_Sifra As New Label
    Dim lblUpl_Sm As New Label
    Dim lblSif_Opstina As New Label
    Dim lblCel_Upl1 As New Label
    Dim lblCel_Upl2 As New Label
    Dim lblPec_Rekap As New Label
    Dim lblSif_Vir As New Label
    Dim lblFile_Nal As New Label
    Dim lblDodFile_Nal As New Label
    Dim lblNacProcIspl As New Label
    Dim lblDodNacProcIspl As New Label
    Dim lblIsplBanka As New Label
    Dim lblDodIsplBanka As New Label
    Dim lblKonto As New Label
    Dim lblDodImeOpstina As New Label
    Dim lblDodPecRekap As New Label

    Dim WithEvents lstSif_Opstina As New OpstBridanoComboBox("Opstini", True, _
    OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim WithEvents txtIme As New StrTextBox(30, "", False, GreskaProv)
    Dim WithEvents txtIme2 As New StrTextBox(30, "", True, GreskaProv)
    Dim WithEvents txtAdresa As New StrTextBox(30, "", True, GreskaProv)
    Dim WithEvents txtMesto As New StrTextBox(15, "", True, GreskaProv)
    Dim WithEvents txtSmetka As New StrTextBox(25, "", True, GreskaProv)
    Dim WithEvents txtBanka As New StrTextBox(30, "", True, GreskaProv)
    Dim WithEvents txtDanocen As New StrTextBox(13, "", True, GreskaProv)
    Dim WithEvents txtPrih_Sifra As New StrTextBox(6, "", True, GreskaProv)
    Dim WithEvents txtUpl_Sm As New StrTextBox(20, "", True, GreskaProv)
    Dim WithEvents txtCel_Upl1 As New StrTextBox(30, "", True, GreskaProv)
    Dim WithEvents txtCel_Upl2 As New StrTextBox(30, "", True, GreskaProv)
    Dim WithEvents txtPec_Rekap As New StrTextBox(1, "ND", True, GreskaProv)
    Dim WithEvents txtSif_Vir As New StrTextBox(3, "", True, GreskaProv)
    Dim WithEvents txtFile_Nal As New StrTextBox(1, "FN", False, GreskaProv)
    Dim WithEvents txtNacProcIspl As New OpstTextBox
    Dim WithEvents txtKonto As New OpstTextBox

    Dim grboxOsn As New GroupBox
    Dim grboxDrugo As New GroupBox

    ''' <summary>
    ''' This field is not created at its declaration because Kluc needs MoiPrimateli and the
    ''' navigation buttons, which exist only once the constructor has run.
    ''' </summary>
    Dim WithEvents txtSifra As Kluc
    ''' <summary>
    ''' lblDodIsplBanka is passed in here, and the form also writes to it in OdPocetok, DodeliOdObj
    ''' and txtIsplBanka_Validated.
    ''' </summary>
    Dim WithEvents txtIsplBanka As New BridanoSifra("Primateli", 6, lblDodIsplBanka, GreskaProv)
    Dim sPoraka As String = ""

    ''' <summary>
    ''' The order matters here: base constructor, then InitializeComponent, then MoiPrimateli, and
    ''' only then Kluc, which uses both the object and the cmd buttons.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaPrimateli, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        MoiPrimateli = LokObj
        ' The flag is set before the Kluc is built, so the object is configured before the key
        ' control is attached to it.
        MoiPrimateli.ImeBridanoSifra = True
        txtSifra = New Kluc("Primateli", MoiPrimateli, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub


    ''' <summary>
    ''' Fields are placed in call order within the current group. ZavrsiGroup closes each group at
    ''' width 624, and NadoluTek adds vertical spacing before the payout-bank row.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-rab", 550, "Tahoma", 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovGroup(grboxOsn)
        DodPole("m-sifprim", 4, lblSifra, txtSifra)
        DodPole("m-imeprim", 30, lblIme, txtIme)
        DodPole("m-vtorred", 30, lblIme2, txtIme2)
        DodPole("m-mesto", 15, lblMesto, txtMesto)
        DodPole("m-smetka", 25, lblSmetka, txtSmetka)
        DodPole("m-banka", 30, lblBanka, txtBanka)
        DodPole("m-danbr", 13, lblDanocen, txtDanocen)
        DodPoleDesno("m-prihsif", 6, lblPrih_Sifra, txtPrih_Sifra)
        DodPole("m-uplsm", 13, lblUpl_Sm, txtUpl_Sm)
        DodPoleDesno("m-opstina", 14, lblSif_Opstina, lstSif_Opstina)
        DodPole("m-celupl", 30, lblCel_Upl1, txtCel_Upl1)
        DodPole("m-vtorred", 30, lblCel_Upl2, txtCel_Upl2)
        DodPole("m-pecrekap", 2, lblPec_Rekap, txtPec_Rekap, lblDodPecRekap, "m-dane")
        ZavrsiGroup(624)
        NovGroup(grboxDrugo)
        DodPole("m-oznfile", 10, lblAdresa, txtAdresa)
        DodPoleDesno("m-sifvir", 3, lblSif_Vir, txtSif_Vir)
        DodPole("m-filenal", 2, lblFile_Nal, txtFile_Nal, lblDodFile_Nal, "m-dodfilenal")
        DodPoleDesno("m-nacprocispl", 2, lblNacProcIspl, txtNacProcIspl, lblDodNacProcIspl, "m-dodnacprocispl")
        NadoluTek(1.0F)
        DodPole("m-isplbanka", 4, lblIsplBanka, txtIsplBanka, lblDodIsplBanka, "")
        ' When Drzava is "KS" the account field is never placed, although DodeliOdObj and its
        ' Validated handler still reference txtKonto.
        If TekParam.Drzava <> "KS" Then
            DodPole("m-konto", 10, lblKonto, txtKonto)
        End If
        ZavrsiGroup(624)
    End Sub
    ''' <summary>
    ''' Runs after layout: it puts focus on the key, enlarges the address font and makes the
    ''' payout-method label 20 pixels taller.
    ''' </summary>
    Protected Overloads Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra
        txtAdresa.Font = New Font(LorriBex.fontTekNum, 10)
        With lblNacProcIspl
            .Height = .Height + 20
        End With
    End Sub
    ''' <summary>
    ''' Resets the object and then pushes its values to the screen. The label is cleared first
    ''' because DajImeIsplBanka refills it only when a code is present.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MoiPrimateli.Odnovo()
        lblDodIsplBanka.Text = ""
        MoiPrimateli_DodeliOdObj()
        ' Focus moves to the key only if the user can actually type in it.
        If txtSifra.Visible = True And txtSifra.Enabled = True Then Me.ActiveControl = txtSifra
    End Sub
    ''' <summary>
    ''' The only place where object values reach the controls; it always overwrites every field
    ''' shown.
    ''' </summary>
    Private Sub MoiPrimateli_DodeliOdObj() Handles MoiPrimateli.DodeliOdObj
        With MoiPrimateli
            txtSifra.Text = .Sif_Primatel
            txtIme.Text = .Ime_Primatel
            txtIme2.Text = .Ime_Primatel2
            txtAdresa.Text = .Adresa
            txtMesto.Text = .Mesto
            txtSmetka.Text = .Smetka
            txtBanka.Text = .Banka
            txtDanocen.Text = .Danocen
            txtPrih_Sifra.Text = .Prih_Sifra
            txtUpl_Sm.Text = .Upl_Sm
            txtCel_Upl1.Text = .Cel_Upl1
            txtCel_Upl2.Text = .Cel_Upl2
            txtPec_Rekap.Text = .Pec_Rekap
            ' The municipality combo is positioned by code, with the stored name passed along for
            ' display.
            lstSif_Opstina.NajdiPrikazi(.Sif_Opstina, .ImeOpstina)
            txtSif_Vir.Text = .Sif_Vir
            txtFile_Nal.Text = .File_Nal
            txtNacProcIspl.Text = .NacProcIspl
            txtIsplBanka.Text = .IsplBanka
            ' Each displayed record costs one database round trip to resolve the payout-bank name.
            lblDodIsplBanka.Text = DajImeIsplBanka(.IsplBanka)
            txtKonto.Text = .Konto
        End With
    End Sub
    ''' <summary>
    ''' Each Validated handler copies the text unconditionally. A value reaches the object only
    ''' after focus leaves the control and validation has not cancelled.
    ''' </summary>
    Private Sub txtIme_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme.Validated
        MoiPrimateli.Ime_Primatel = txtIme.Text
    End Sub
    Private Sub txtIme2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme2.Validated
        MoiPrimateli.Ime_Primatel2 = txtIme2.Text
    End Sub
    Private Sub txtAdresa_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdresa.Validated
        MoiPrimateli.Adresa = txtAdresa.Text
    End Sub
    Private Sub txtMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesto.Validated
        MoiPrimateli.Mesto = txtMesto.Text
    End Sub
    Private Sub txtSmetka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSmetka.Validated
        MoiPrimateli.Smetka = txtSmetka.Text
    End Sub
    Private Sub txtBanka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBanka.Validated
        MoiPrimateli.Banka = txtBanka.Text
    End Sub
    Private Sub txtDanocen_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDanocen.Validated
        MoiPrimateli.Danocen = txtDanocen.Text
    End Sub
    Private Sub txtPrih_Sifra_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrih_Sifra.Validated
        MoiPrimateli.Prih_Sifra = txtPrih_Sifra.Text
    End Sub
    Private Sub txtUpl_Sm_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUpl_Sm.Validated
        MoiPrimateli.Upl_Sm = txtUpl_Sm.Text
    End Sub
    Private Sub txtCel_Upl1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCel_Upl1.Validated
        MoiPrimateli.Cel_Upl1 = txtCel_Upl1.Text
    End Sub
    Private Sub txtCel_Upl2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCel_Upl2.Validated
        MoiPrimateli.Cel_Upl2 = txtCel_Upl2.Text
    End Sub
    Private Sub txtPec_Rekap_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPec_Rekap.Validated
        MoiPrimateli.Pec_Rekap = txtPec_Rekap.Text
    End Sub
    ''' <summary>
    ''' The combo stores its selected code, not the displayed text.
    ''' </summary>
    Private Sub lstSif_Opstina_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_Opstina.Validated
        MoiPrimateli.Sif_Opstina = lstSif_Opstina.SelektiranaSifra
    End Sub
    ''' <summary>
    ''' No entries are offered in the left menu for this form.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {}
    End Function
    ''' <summary>
    ''' Only "1", "2", "3" or empty are accepted; any other text is wiped and focus stays here. For
    ''' example, typing "1" then "2" gives "12", which falls to Case Else, becomes "", re-raises
    ''' TextChanged and is then accepted. Assigning Text inside the handler re-enters it until the
    ''' value stops changing.
    ''' </summary>
    Private Sub txtNacProcIspl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacProcIspl.TextChanged
        txtNacProcIspl.Text = txtNacProcIspl.Text.Trim
        txtNacProcIspl.SelectAll()
        Select Case txtNacProcIspl.Text
            Case "1", "2", "3", ""
            Case Else
                txtNacProcIspl.Text = ""
                Me.ActiveControl = txtNacProcIspl
        End Select
    End Sub

    Private Sub txtSif_Vir_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Vir.Validated
        MoiPrimateli.Sif_Vir = txtSif_Vir.Text
    End Sub
    Private Sub txtFile_Nal_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFile_Nal.Validated
        MoiPrimateli.File_Nal = txtFile_Nal.Text
    End Sub
    Private Sub txtNacProcIspl_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNacProcIspl.Validated
        MoiPrimateli.NacProcIspl = txtNacProcIspl.Text
    End Sub
    Private Sub txtKonto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKonto.Validated
        MoiPrimateli.Konto = txtKonto.Text
    End Sub
    Private Sub txtIsplBanka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsplBanka.Validated
        ' Unlike the other handlers, this one stores the trimmed code. An empty code also clears
        ' the name label so that no stale name remains.
        Dim LokSif As String = Me.txtIsplBanka.Text.Trim
        If LokSif = "" Then
            lblDodIsplBanka.Text = ""
        End If
        MoiPrimateli.IsplBanka = LokSif
    End Sub
    ''' <summary>
    ''' Returns "" for an empty code, for a code with no matching row, and for any exception,
    ''' because the Catch block discards the error. The code is passed as a parameter instead of
    ''' being concatenated into the SQL. Only the first row read is used.
    ''' </summary>
    Private Function DajImeIsplBanka(ByVal Sifra As String) As String
        If Sifra = "" Then Return ""
        Dim Pom As String = ""
        Try
            Dim Cmd As New SqlClient.SqlCommand
            With Cmd
                .Connection = cn
                .CommandText = "SELECT Ime_Primatel FROM Primateli where Sif_Primatel = @Sifra"
                .CommandType = CommandType.Text
                .Parameters.AddWithValue("@Sifra", Sifra)
                Dim rdr As SqlClient.SqlDataReader = .ExecuteReader
                If rdr.Read Then
                    ' Konv.ObjVoStr turns the column value into a string before it is trimmed.
                    Pom = Konv.ObjVoStr(rdr("Ime_Primatel")).Trim
                End If
                rdr.Close()
            End With
        Catch ex As Exception
        End Try
        Return Pom
    End Function
End Class
