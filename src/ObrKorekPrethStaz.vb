' Runs the pl_korek_preth_staz stored procedure for the company, Sifra_Oe code and RabOd-to-RabDo
' code range entered on the form. Proveri requires at least one of these four entries before
' IzvrsiObrabotka calls the procedure. Blank codes are sent as SQL NULL, and filled ones are
' converted to integers. The outcome appears only as a success or failure text in TekstPoraki.
Imports System.Data.SqlClient

Public Class ObrKorekPrethStaz

    Private pSifra_Oe As String
    Private wPrvoVl As Boolean = True
    Dim DaliPostoi As String

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        'Add any initialization after the InitializeComponent() call
        InitializeComponent()
    End Sub
    Protected Overrides Function ImeObrabotka() As String
        Return "KOREKCIJA NA SATI"
    End Function
    Protected Overrides Function ImaDodOpc() As Boolean
        ImaDodOpc = True
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        '****************** Opsti podatoci za formata  ********************
        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        '******************* Specifikacii Tekst Maski *********************
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        '***************************** Panel Levo ************************
        NovBezGroup()
        NadoluTekMe(0.7)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleOpisMe("m-orged", 4, lblSifra_Oe, txtSifra_Oe, lblImeOe, 20)
        DodPoleOpisMe("m-sifrabod", 6, lblSifra_RabOd, txtSifra_RabOd, lblIme_RabOd, 30)
        DodPoleOpisMe("m-sifrabdo", 6, lblSifra_RabDo, txtSifra_RabDo, lblIme_RabDo, 30)
        DodPoleMe("m-iznos", 6, lblImeIznos, lblIznos)
        DodPoleMe("m-bruto", 6, lblImeIzn_Bruto, lblIzn_Bruto)
        DodPoleMe("m-presmsati", 6, lblImePretSati, lblPretSati)
        '***************************** Panel Desno ************************
        ZavrsiNovBezGroup()
    End Sub
    Protected Overrides Sub DrugoLoad()
        '*************** Load ************
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function
    Protected Overrides Sub IzvrsiObrabotka()
        Dim SqlKom As New SqlClient.SqlCommand
        ' Resets the message area before each run so that a red background from an earlier failure
        ' does not carry over.
        TekstPoraki.Text = "" : TekstPoraki.BackColor = Color.White
        If Not Proveri() Then
            TekstPoraki.Text = "Nedefinirani parametri"
            Exit Sub
        End If

        Try
            With SqlKom
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_korek_preth_staz"
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra))
                ' Each code filter is trimmed; blank becomes NULL, and otherwise the text goes
                ' through ObjVoInt. For example, " 12 " is sent as 12.
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Oe",
                                    IIf(txtSifra_Oe.Text.Trim = "", DBNull.Value, ObjVoInt(txtSifra_Oe.Text.Trim))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_RabOd",
                                    IIf(txtSifra_RabOd.Text.Trim = "", DBNull.Value, ObjVoInt(txtSifra_RabOd.Text.Trim))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_RabDo",
                                    IIf(txtSifra_RabDo.Text.Trim = "", DBNull.Value, ObjVoInt(txtSifra_RabDo.Text.Trim))))
                ' @Greska is bound to the procedure's return value. Success is judged only by the
                ' call not throwing, so "Gotovo" appears whenever ExecuteNonQuery returns.
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                .ExecuteNonQuery()
                TekstPoraki.Text += "Gotovo " & vbCrLf
            End With

        Catch ex As Exception
            TekstPoraki.Text = "Neuspe{no"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message, "GRESKA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Protected Overrides Sub NaknPoPotv()
        ' After confirmation, focus returns to the company list so another run can be set up.
        ActiveControl = lstSifra_Firma
    End Sub
    Protected Overrides Function DefMeniLevo() As String()
        ' A three-slot array whose first slot is left empty.
        Dim MeniLevo(2) As String
        MeniLevo(0) = "" : MeniLevo(1) = "a-rabotnik" : MeniLevo(2) = "a-ispllisti"
        Return MeniLevo
    End Function

    ''' <summary>
    ''' Returns False only when all four entries are blank after trimming. For example, a RabOd code
    ''' alone passes, and the remaining filters are then sent as NULL.
    ''' </summary>
    Private Function Proveri() As Boolean
        If lstSifra_Firma.Text.Trim = "" AndAlso txtSifra_Oe.Text.Trim = "" AndAlso _
            txtSifra_RabOd.Text.Trim = "" AndAlso txtSifra_RabDo.Text.Trim = "" Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
