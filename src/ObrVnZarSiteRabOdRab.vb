''' <summary>
''' Shows an entry form for a firm, an optional range of organisational units, a year-month, hours
''' and a percentage, then runs the stored procedure pl_VnZarabSiteRabOdRab with those values. The
''' screen is laid out by the NacrtajEkran override, DrugoLoad then fills in defaults, and
''' IzvrsiObrabotka runs the procedure. IzvrsiObrabotka checks the user's rights first, then checks
''' the input with Proveri, then runs the procedure inside one transaction. When the firm field is
''' validated, the year-month is filled from that firm's current period. After each run the unit
''' range and hours are cleared, while the firm, year-month and percentage are kept for the next
''' run.
''' </summary>
Public Class ObrVnZarSiteRabOdRab

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private WithEvents MojaFirma As New BazaFirmi

    Protected Overrides Function ImeObrabotka() As String
        Return ""
    End Function
    Protected Overrides Function ImaDodOpc() As Boolean
        Return True
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()
        NadoluTekMe(0.7)

        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleOpisMe("m-orgedod", 3, lblOrgEdOd, txtOrgEdOd, lblImeOrgEdOd, 10)
        DodPoleOpisMe("m-do", 3, lblOrgEdDo, txtOrgEdDo, lblImeOrgEdDo, 10)
        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)

        DodPoleMe("m-sati", 6, lblSati, txtSati)
        DodPoleMe("m-procent", 8, lblProcent, txtProcent)

        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ' The default firm is picked only when the current parameters name one; otherwise the list
        ' stays empty and Proveri will reject the run.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        txtGodMes.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)

        TekstPoraki.Height = 80
        ' Starting at 100 keeps the percentage past Proveri, which refuses an empty or zero value.
        txtProcent.Text = "100"
    End Sub


    Protected Overrides Function TocnaVisina() As Integer
        Return 500
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim cmd As New SqlClient.SqlCommand
        Dim rProcent As Decimal
        ' Both numbers are converted before any checks run, and Proveri never looks at the hours.
        Dim Sati As Decimal = wPlata5.Konv.TxtVoDec(txtSati.Text.Trim)
        rProcent = wPlata5.Konv.TxtVoDec(txtProcent.Text.Trim)

        ' The rights check uses the lower unit bound and the selected firm, and comes before the
        ' message area is cleared, so a refusal leaves the old message showing.
        If ProveriPrivil(txtOrgEdOd.Text, lstSifra_Firma.SelektiranaSifra) = False Then Exit Sub

        TekstPoraki.Text = ""

        ' Fails when the firm or year-month is empty, or the percentage is empty or zero. Empty
        ' hours are not rejected here.
        If Proveri() = False Then
            MsgBox("Nedefiniran")
            Exit Sub
        End If

        Dim tran As SqlClient.SqlTransaction
        Try
            ' A single transaction wraps the procedure call, so its changes are either committed
            ' together or rolled back together.
            tran = cn.BeginTransaction

            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure

                .CommandText = "pl_VnZarabSiteRabOdRab"

                .Transaction = tran

                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", Convert.ToInt32(lstSifra_Firma.SelektiranaSifra)))
                ' An empty unit bound is sent as DBNull; for example, From "5" and To "" send
                ' @Sifra_OeOd = 5 and @Sifra_OeDo = NULL.
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OeOd", IIf(txtOrgEdOd.Text = "", DBNull.Value, wPlata5.Konv.ObjVoInt(txtOrgEdOd.Text))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OeDo", IIf(txtOrgEdDo.Text = "", DBNull.Value, wPlata5.Konv.ObjVoInt(txtOrgEdDo.Text))))
                ' The year-month is passed through as the raw text from the field, with no
                ' conversion.
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtGodMes.Text))
                .Parameters.Add(New SqlClient.SqlParameter("@Sati", Sati))
                .Parameters.Add(New SqlClient.SqlParameter("@procent", rProcent))


                .ExecuteNonQuery()

                ' Commit is reached only when ExecuteNonQuery returns without throwing, and the
                ' success text is added to whatever the message area already holds.
                tran.Commit()
                TekstPoraki.BackColor = Color.White
                TekstPoraki.Text &= "Postapkata e uspe{no zavr{ena"
            End With

        Catch ex As Exception
            ' tran is Nothing if BeginTransaction itself threw, and its Connection is Nothing once
            ' the transaction has completed, so rollback is tried only on a transaction that is
            ' still open.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()
            TekstPoraki.Text = "Postapkata e Neuspe{no zavr{ena"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
        End Try

        ' These resets run after both success and failure, so a failed run also loses the unit
        ' range and hours.
        txtOrgEdOd.Text = ""
        txtOrgEdDo.Text = ""


        BlanPolinja()
        ActiveControl = lstSifra_Firma
    End Sub

    Private Function Proveri() As Boolean
        ' Or is used rather than OrElse, so the percentage is always converted, even when the firm
        ' is blank; a percentage of "0" returns False.
        If lstSifra_Firma.Text = "" Or txtGodMes.Text = "" Or wPlata5.Konv.TxtVoDec(txtProcent.Text.Trim) = 0 Then
            Proveri = False
            Exit Function
        End If

        Proveri = True
    End Function

    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub

    ''' <summary>
    ''' The firm is loaded in the Postoecki mode; if that succeeds and the firm has a current
    ''' period, that period replaces the year-month. Errors gathered in oGreski are not shown, and a
    ''' failed load leaves the year-month unchanged.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Firm As New BazaFirmi
        Dim oGreski As Greski

        If Firm.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, oGreski) Then
            If Not Firm.Tek_GodMes_Pres = "" Then txtGodMes.Text = Firm.Tek_GodMes_Pres
        End If
    End Sub
    Private Sub BlanPolinja()
        txtSati.Text = ""
        ' Both fields are left editable for the next entry.
        txtSati.ReadOnly = False
        txtProcent.ReadOnly = False
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        Dim tek() As String = {"", _
                               "a-izv_prom_ceni", _
                               "a-katart", _
                               "a-pregart", _
                               "a-kartart", _
                               "a-tekzal", _
                               "a-ispfakt", _
                               "a-kalk"}
        Return tek
    End Function

End Class
