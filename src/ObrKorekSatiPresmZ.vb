' Corrects the hours recorded for one worker's earning item in a firm's month. When the firm,
' month, worker, report number or earning code passes validation, ProveriOdPresmZarab runs a
' lookup procedure. The procedure returns the current hours, amounts and unit code, which the form
' shows in read-only labels. IzvrsiObrabotka then checks the inputs with Proveri and sends the new
' hours to a second procedure inside a transaction. Both paths share pSifra_Oe: the lookup sets or
' clears it, and Proveri falls back to the worker record when it is empty.
Imports System.Data.SqlClient
Public Class ObrKorekSatiPresmZ

    ''' <summary>
    ''' Unit code of the worker, sent with the hours on save. It is set by the last lookup or by
    ''' Proveri from the worker record; while it is empty, saving is refused.
    ''' </summary>
    Private pSifra_Oe As String
    ''' <summary>
    ''' Stays True until the firm list is first validated, so the month is prefilled from the firm
    ''' only once and later edits to the month are kept.
    ''' </summary>
    Private wPrvoVl As Boolean = True

    ''' <summary>
    ''' Flag read back from the save procedure. D selects the message comparing the previous and new
    ''' hours, and N the message naming the earning code. Any other value, including the empty one
    ''' set on a nonzero return code, adds only the first line.
    ''' </summary>
    Private DaliPostoi As String

    Public Sub New(ByVal AktMoznost As String)
        ' Passes an empty first argument and the menu option through to the base form.
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Protected Overrides Function ImeObrabotka() As String
        Return "KOREKCIJA NA SATI"
    End Function
    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function

    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovBezGroup()
        NadoluTekMe(0.7F)

        ' Firm, month, worker, report number, earning code and hours are inputs. Amount, gross and
        ' previous hours are labels that only ProveriOdPresmZarab fills.
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleMe("m-godmes", 7, lblMesec, txtMesec)

        DodPoleOpisMe("m-sifrab", 6, lblSifra_Rab, txtSifra_Rab, lblIme_Rab, 30)
        DodPoleMe("m-brprijavaopis", 6, lblBrPrijava, txtBrPrijava)
        DodPoleOpisMe("m-sifzar", 3, lblSif_Zarab, txtSif_Zarab, lblIme_Zarab, 20)
        DodPoleMe("m-iznos", 6, lblImeIznos, lblIznos)
        DodPoleMe("m-bruto", 6, lblImeIzn_Bruto, lblIzn_Bruto)
        DodPoleMe("m-presmsati", 6, lblImePretSati, lblPretSati)
        DodPoleMe("m-sati", 6, lblSati, txtSati)

        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ' Preselects the configured default firm; with no default, the firm list starts empty.
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim cmd As New SqlCommand
        ' Resets the message area on every run so an earlier result or the red failure color does
        ' not linger.
        TekstPoraki.Text = ""
        TekstPoraki.BackColor = Color.White
        ' Proveri yields False when any required input or the unit code is missing, so nothing
        ' reaches the database.
        If Not Proveri() Then
            TekstPoraki.Text = "Nedefinirani parametri"
            Return
        End If

        Dim Trans As SqlTransaction = Nothing
        Try
            ' The hours are saved in a single transaction. Any exception before the commit rolls it back and shows
            ' the message in red.
            Trans = cn.BeginTransaction()
            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_korek_sati_presmzarab"
                .Transaction = Trans

                .Parameters.Clear()

                .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlParameter("@GodMes", txtMesec.Text))

                .Parameters.Add(New SqlParameter("@Sifra_Rab", txtSifra_Rab.Text))
                .Parameters.Add(New SqlParameter("@Sif_Zarab", txtSif_Zarab.Text))
                .Parameters.Add(New SqlParameter("@BrPrijava", txtBrPrijava.Text))
                ' Comes from the last lookup or from Proveri's worker fallback, not from a visible
                ' field.
                .Parameters.Add(New SqlParameter("@Sifra_Oe", pSifra_Oe))
                .Parameters.Add(New SqlParameter("@Sati", txtSati.Text))

                ' One-character output that is prefilled empty before the call. Its value picks
                ' which result message is appended after the commit.
                .Parameters.Add(New SqlParameter("@DaliPostoi", SqlDbType.Char, 1))
                .Parameters("@DaliPostoi").Direction = ParameterDirection.Output
                .Parameters("@DaliPostoi").Value = ""

                ' Holds the procedure's return value; only the case 0 has its outputs used.
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue

                .ExecuteNonQuery()
                ' A nonzero return code clears DaliPostoi, and the transaction is still
                ' committed. Only the return code 0 reads the flag.
                If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
                    DaliPostoi = ObjVoStr(.Parameters("@DaliPostoi").Value)
                Else
                    DaliPostoi = ""
                End If
                Trans.Commit()

                ' Example: with lblPretSati showing 160 and 168 entered, a D flag appends the line
                ' reporting the change from 160 to 168 hours.
                TekstPoraki.Text &= "Gotovo " & vbCrLf
                If DaliPostoi = "D" Then
                    TekstPoraki.Text &= "Promeneto od: " & lblPretSati.Text & " na " & txtSati.Text & " sati"
                ElseIf DaliPostoi = "N" Then
                    TekstPoraki.Text &= "Vnesena zarabotka: " & txtSif_Zarab.Text & " " & lblIme_Zarab.Text & " so " & txtSati.Text & " sati"
                End If
            End With
        Catch ex As Exception
            ' SqlTransaction.Connection is Nothing after a commit, so an exception raised after
            ' Commit skips the rollback.
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            ' The exception text is also shown in a dialog, in addition to the red message line.
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Protected Overrides Sub NaknPoPotv()
        ' After confirmation, focus returns to the firm list to start the next correction.
        ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Return New String() {"", "a-zarabeden", "a-ispllisti"}
    End Function

    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Greski As Greski
        If wPrvoVl Then
            Dim BF As New BazaFirmi
            ' Only an existing firm with a non-empty current processing month fills the month; a
            ' failed lookup leaves the month as typed.
            If BF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Greski) Then
                If BF.Tek_GodMes_Pres <> "" Then txtMesec.Text = BF.Tek_GodMes_Pres
            End If
            wPrvoVl = False
        End If
        ' Unlike the month prefill, the lookup runs on every validation of the firm list.
        ProveriOdPresmZarab()
    End Sub
    Private Function Proveri() As Boolean
        Dim Greski As Greski
        ' The fallback runs only when the last lookup left the unit code empty. That happens after
        ' a nonzero return code, or when a lookup input was blank.
        If pSifra_Oe = "" Then
            Dim BazaRab As New BazaRabotnik
            Dim SifraRab As String = txtSifra_Rab.Text
            If SifraRab <> "" AndAlso BazaRab.Podigni(SifraRab, PodigniOpcii.PostoiNepostoi, Greski) Then
                pSifra_Oe = BazaRab.Sifra_Oe
            End If
        End If
        ' All six inputs and the unit code must be non-empty. Otherwise the function ends without
        ' Return and yields False, the Boolean default.
        If lstSifra_Firma.Text <> "" AndAlso _
                txtSif_Zarab.Text <> "" AndAlso _
                txtSifra_Rab.Text <> "" AndAlso _
                txtBrPrijava.Text <> "" AndAlso _
                txtSati.Text <> "" AndAlso _
                txtMesec.Text <> "" AndAlso _
                pSifra_Oe <> "" Then

            Return True
        End If
    End Function

    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Rab.Validated
        ProveriOdPresmZarab()
    End Sub

    Private Sub txtMesec_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMesec.Validated
        ProveriOdPresmZarab()
    End Sub
    Private Sub txtSif_Zarab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zarab.Validated
        ProveriOdPresmZarab()
    End Sub
    Private Sub txtBr_Prijava_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBrPrijava.Validated
        ' Any report number other than 1 or 2 becomes 1; for example, an empty field or 3 is
        ' replaced by 1.
        If txtBrPrijava.Text <> "1" And txtBrPrijava.Text <> "2" Then txtBrPrijava.Text = "1"
        ProveriOdPresmZarab()
    End Sub

    Private Sub ProveriOdPresmZarab()
        ' Old results and the unit code are cleared first, so a skipped or failed lookup never
        ' shows values from another worker or earning item.
        lblPretSati.Text = ""
        lblIznos.Text = ""
        lblIzn_Bruto.Text = ""
        pSifra_Oe = ""
        ' The month is not among these checks, so the procedure can be called with an empty month.
        If lstSifra_Firma.Text <> "" AndAlso _
                txtSif_Zarab.Text <> "" AndAlso _
                txtSifra_Rab.Text <> "" AndAlso _
                txtBrPrijava.Text <> "" Then

            Dim cmd As New SqlCommand
            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_sost_sati_presmzarab"

                .Parameters.Clear()

                .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                .Parameters.Add(New SqlParameter("@GodMes", txtMesec.Text))

                .Parameters.Add(New SqlParameter("@Sifra_Rab", txtSifra_Rab.Text))
                .Parameters.Add(New SqlParameter("@Sif_Zarab", txtSif_Zarab.Text))
                .Parameters.Add(New SqlParameter("@BrPrijava", txtBrPrijava.Text))

                ' The four outputs carry the unit code, current hours, amount and gross amount
                ' back from the procedure.
                .Parameters.Add(New SqlParameter("@Sifra_Oe", SqlDbType.Int))
                .Parameters("@Sifra_Oe").Direction = ParameterDirection.Output
                .Parameters("@Sifra_Oe").Value = ""

                .Parameters.Add(New SqlParameter("@Sati", SqlDbType.Int))
                .Parameters("@Sati").Direction = ParameterDirection.Output
                .Parameters("@Sati").Value = 0

                .Parameters.Add(New SqlParameter("@Iznos", SqlDbType.Decimal))
                .Parameters("@Iznos").Direction = ParameterDirection.Output
                .Parameters("@Iznos").Value = ""

                .Parameters.Add(New SqlParameter("@IznBruto", SqlDbType.Decimal))
                .Parameters("@IznBruto").Direction = ParameterDirection.Output
                .Parameters("@IznBruto").Value = ""
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue

                .ExecuteNonQuery()
                ' On a nonzero return code the labels stay empty and pSifra_Oe is cleared, so
                ' saving then depends on Proveri's worker lookup.
                If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
                    lblIznos.Text = ObjVoStr(.Parameters("@Iznos").Value)
                    lblIzn_Bruto.Text = ObjVoStr(.Parameters("@IznBruto").Value)
                    lblPretSati.Text = ObjVoStr(.Parameters("@Sati").Value)
                    pSifra_Oe = ObjVoStr(.Parameters("@Sifra_Oe").Value)
                Else
                    pSifra_Oe = ""
                    lblIznos.Text = ""
                    lblIzn_Bruto.Text = ""
                    lblPretSati.Text = ""
                End If
            End With
        End If
    End Sub
End Class
