''' <summary>
''' Form for entering one earning for a company, optionally limited to a range of OrgEd codes, and
''' saving it through the stored procedure pl_VnZarabSiteRab. NacrtajEkran lays out the fields and
''' DrugoLoad sets the defaults. Leaving the company fills the month from the company record.
''' Leaving the earning code loads its percent, then uses the earning's Sif_NacPresZ to choose which
''' of txtSati, txtDenari and txtProcent are editable and which gets focus. IzvrsiObrabotka checks
''' privileges and required fields, runs the procedure in a transaction, reports the outcome in
''' TekstPoraki and clears the per-entry fields for the next entry.
''' </summary>
Public Class ObrVnZarSiteRab
    Inherits ObrOpst
    ''' <summary>
    ''' Shared by txtGodMes and txtSif_Zarab; its ContainerControl is set in NacrtajEkran before any
    ''' field is drawn.
    ''' </summary>
    Private GreskaProv As New ErrorProvider
    Private WithEvents MojaFirma As New BazaFirmi
    Private lblSifra_Firma As New Label
    Private lblImeFirma As New Label
    Private WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private lblOrgEdOd As New Label
    Private lblImeOrgEdOd As New Label
    Private WithEvents txtOrgEdOd As New BridanoSifra("OrgEd", 6, lblImeOrgEdOd, Nothing)
    Private lblOrgEdDo As New Label
    Private lblImeOrgEdDo As New Label
    Private WithEvents txtOrgEdDo As New BridanoSifra("OrgEd", 6, lblImeOrgEdDo, Nothing)
    Private lblGodMes As New Label
    Private WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Private lblSif_Zarab As New Label
    Private lblIme_Zarab As New Label
    Private WithEvents txtSif_Zarab As New BridanoSifra("Zarab", 6, lblIme_Zarab, GreskaProv, False)
    Private lblSati As New Label
    Private WithEvents txtSati As New NumTextBox
    Private lblDenari As New Label
    Private txtDenari As New NumTextBox
    Private lblProcent As New Label
    Private txtProcent As New NumTextBox
    Private lblBodovi As New Label
    Private txtBodovi As New NumTextBox

    Private lblVnOdjPrijavaTekMesec As New Label
    Private chVnOdjPrijavaTekMesec As New OpstCheckBox

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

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
        DodPoleOpisMe("m-sifzar", 3, lblSif_Zarab, txtSif_Zarab, lblIme_Zarab, 20)
        DodPoleMe("m-sati", 6, lblSati, txtSati)
        DodPoleMe("m-denari", 8, lblDenari, txtDenari)
        DodPoleMe("m-procent", 8, lblProcent, txtProcent)
        DodPoleMe("m-bodovi", 8, lblBodovi, txtBodovi)
        ZavrsiNovBezGroup()
        ' The checkbox goes in its own group inside pnlDesen, separate from the data fields on the
        ' left.
        NovContainer(pnlDesen)
        NovBezGroup()
        DodPoleMe("prazno", 20, lblVnOdjPrijavaTekMesec, chVnOdjPrijavaTekMesec)
        ZavrsiNovBezGroup()
        DefContainer()
    End Sub

    ''' <summary>
    ''' txtProcent starts at "100". The points fields stay hidden until OdiNaSlednoPole meets
    ''' calculation code "0011".
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        txtGodMes.Font = New System.Drawing.Font(LorriBex.fontTekNum, LorriBex.fontGol)
        TekstPoraki.Height = 80
        txtProcent.Text = "100"
        ' Label and checkbox move left by the same 100 so they stay aligned.
        lblVnOdjPrijavaTekMesec.Left -= 100
        chVnOdjPrijavaTekMesec.Left -= 100
        chVnOdjPrijavaTekMesec.Width = 320
        chVnOdjPrijavaTekMesec.Text = resTek.GetStrRob("VnOdjPrijavaTekMesec")
        txtBodovi.Visible = False
        lblBodovi.Visible = False
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 500
    End Function

    Protected Overrides Sub IzvrsiObrabotka()

        ' The company, month and percent fields are not cleared after a run, so consecutive
        ' entries reuse them.
        Dim Seekcmd As New SqlClient.SqlCommand
        Dim Sati As Decimal
        Dim Denari As Decimal
        Dim Procent As Decimal

        Sati = Konv.TxtVoDec(txtSati.Text.Trim)
        Denari = Konv.TxtVoDec(txtDenari.Text.Trim)
        Procent = Konv.TxtVoDec(txtProcent.Text.Trim)

        ' A privilege failure exits before TekstPoraki is cleared, so the previous message stays
        ' on screen.
        If Not ProveriPrivil(txtOrgEdOd.Text, lstSifra_Firma.SelektiranaSifra) Then Exit Sub

        TekstPoraki.Text = ""

        If Not Proveri() Then
            MsgBox("Nedefiniran")
            Exit Sub
        End If

        Dim tran As SqlClient.SqlTransaction

        Try
            ' The command must be given this transaction; a SqlCommand on a connection with a
            ' pending local transaction fails unless its Transaction is set.
            tran = cn.BeginTransaction

            With Seekcmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandTimeout = TekOpc.TimeOutOgromen
                .CommandText = "pl_VnZarabSiteRab"
                .Transaction = tran

                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", Convert.ToInt32(lstSifra_Firma.SelektiranaSifra)))
                ' IIf evaluates both arguments, so Konv.ObjVoInt runs even for empty text; only
                ' the chosen value is sent, and an empty box sends DBNull.
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OeOd", IIf(txtOrgEdOd.Text = "", DBNull.Value, Konv.ObjVoInt(txtOrgEdOd.Text))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OeDo", IIf(txtOrgEdDo.Text = "", DBNull.Value, Konv.ObjVoInt(txtOrgEdDo.Text))))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtGodMes.Text))
                ' Convert.ToInt16 throws on text that is not a number in range; the throw lands in
                ' the Catch below, which rolls back and shows the message.
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zarab", Convert.ToInt16(txtSif_Zarab.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@Sati", Sati))
                .Parameters.Add(New SqlClient.SqlParameter("@Denari", Denari))
                ' An empty points box sends 0; otherwise the raw text is passed as the parameter
                ' value.
                .Parameters.Add(New SqlClient.SqlParameter("@bodovi", IIf(txtBodovi.Text = "", 0, txtBodovi.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@procent", Procent))
                ' The checkbox is sent as the flag "D" when checked and "N" when not.
                .Parameters.Add(New SqlClient.SqlParameter("@VnOdjPrijavaTekMesec", IIf(chVnOdjPrijavaTekMesec.Checked, "D", "N")))

                .ExecuteNonQuery()

                tran.Commit()

                TekstPoraki.BackColor = System.Drawing.Color.White
                ' Appends to the text that was cleared at the start of the run.
                TekstPoraki.Text &= "Postapkata e uspe{no zavr{ena"
            End With

        Catch ex As Exception

            ' After Commit or Rollback a SqlTransaction's Connection is Nothing, so this rolls
            ' back only a transaction that is still open.
            If tran IsNot Nothing AndAlso tran.Connection IsNot Nothing Then tran.Rollback()

            TekstPoraki.Text = "Postapkata e NEuspe{no zavr{ena"
            TekstPoraki.BackColor = System.Drawing.Color.Red
            TekstPoraki.ForeColor = System.Drawing.Color.Black
            MessageBox.Show(ex.Message)

        End Try

        ' Runs after both success and failure, so the user always starts the next entry with the
        ' per-entry fields empty.
        txtOrgEdOd.Text = ""
        txtOrgEdDo.Text = ""
        txtSif_Zarab.Text = ""

        BlanPolinja()

        Me.ActiveControl = lstSifra_Firma

    End Sub

    Private Function Proveri() As Boolean
        ' Uses Or, so every condition is evaluated. The percent test compares text, so only the
        ' exact string "0" fails it.
        If lstSifra_Firma.Text = "" Or txtSif_Zarab.Text = "" Or txtGodMes.Text = "" Or txtProcent.Text = "0" Then
            Return False
        Else
            Return True
        End If
    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
        txtBodovi.Visible = False
        lblBodovi.Visible = False
    End Sub

    ''' <summary>
    ''' A local BazaFirmi is loaded here. A non-empty Tek_GodMes_Pres on the company overwrites
    ''' whatever month the user typed.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Gres As Greski
        Dim MojaFirma As New BazaFirmi

        If MojaFirma.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Gres) Then
            If MojaFirma.Tek_GodMes_Pres <> "" Then
                txtGodMes.Text = MojaFirma.Tek_GodMes_Pres
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlocks all three value fields but leaves txtProcent's text and the points fields'
    ''' visibility as they are.
    ''' </summary>
    Private Sub BlanPolinja()
        txtSati.Text = ""
        txtDenari.Text = ""
        txtSati.ReadOnly = False
        txtDenari.ReadOnly = False
        txtProcent.ReadOnly = False
        txtBodovi.Text = ""
    End Sub

    ''' <summary>
    ''' Dim MeniLevo(7) gives eight slots, 0 to 7; slot 0 is left empty.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Dim MeniLevo(7) As String

        MeniLevo(0) = ""
        MeniLevo(1) = "a-izv_prom_ceni"
        MeniLevo(2) = "a-katart"
        MeniLevo(3) = "a-pregart"
        MeniLevo(4) = "a-kartart"
        MeniLevo(5) = "a-tekzal"
        MeniLevo(6) = "a-ispfakt"
        MeniLevo(7) = "a-kalk"

        Return MeniLevo
    End Function

    ''' <summary>
    ''' The order matters: fields are cleared and unlocked first, then txtProcent takes the
    ''' earning's percent, then OdiNaSlednoPole locks fields to fit the earning.
    ''' </summary>
    Private Sub txtSif_Zarab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zarab.Validated
        BlanPolinja()
        Dim Gres As Greski

        Dim MojZarab As New BazaZarab
        If MojZarab.Podigni(txtSif_Zarab.Text, PodigniOpcii.Postoecki, Gres) Then
            txtProcent.Text = Konv.ObjVoStr(MojZarab.Procent)
        End If
        ' The hours default applies only when parameter DaliPlZk is "D" and the earning code is
        ' exactly "110".
        If TekParam.ZemiStr("DaliPlZk") = "D" Then
            If txtSif_Zarab.Text = "110" Then
                Dim Denovi As Integer
                Dim GodMes As DateTime
                Dim Sati As Integer
                ' Hours are filled in only when the month field holds text that DateTime.TryParse
                ' accepts.
                If DateTime.TryParse(txtGodMes.Text, GodMes) Then
                    Denovi = RabotniDenovi(GodMes)
                    ' Eight hours per working day, e.g. 22 working days give txtSati = 176.
                    Sati = Denovi * 8
                    txtSati.Text = Konv.ObjVoStr(Sati)
                End If
            End If
        End If
        OdiNaSlednoPole()
    End Sub

    ''' <summary>
    ''' Loads the earning again by trimmed code and maps its calculation code to which fields stay
    ''' editable and which gets focus.
    ''' </summary>
    Private Sub OdiNaSlednoPole()
        'Zemi od PlKodNacPres za sifra zarabotuvanje 
        Dim Gres As Greski
        Dim MojZarab As New BazaZarab
        Dim NacinPresmetka As String = ""


        If MojZarab.Podigni(txtSif_Zarab.Text.Trim, PodigniOpcii.Postoecki, Gres) Then
            NacinPresmetka = MojZarab.Sif_NacPresZ
        End If

        ' If the lookup fails or the code matches no branch, nothing changes, and all three fields
        ' stay editable as BlanPolinja left them.
        If NacinPresmetka <> "" Then
            If NacinPresmetka = "0002" Then 'vo denari
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = True
                txtProcent.ReadOnly = True
            ElseIf NacinPresmetka = "0003" Then 'vo procent
                txtProcent.Focus()
                txtProcent.ReadOnly = False
                txtSati.ReadOnly = True
                txtDenari.ReadOnly = True
            ElseIf NacinPresmetka = "0004" Then 'vo sati
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = True
                txtProcent.ReadOnly = True
            ElseIf NacinPresmetka = "0010" Or NacinPresmetka = "0014" Or NacinPresmetka = "0015" Or NacinPresmetka = "0016" Or NacinPresmetka = "0017" Or NacinPresmetka = "0018" Or NacinPresmetka = "0019" Then 'boen
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = True
                txtProcent.ReadOnly = True
            ElseIf NacinPresmetka = "0011" Then 'bodovi
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = False
                txtProcent.ReadOnly = True
                txtBodovi.Visible = True
                lblBodovi.Visible = True
                txtBodovi.Text = "100"
            ElseIf NacinPresmetka = "0007" Then 'sati i denari
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = False
                txtProcent.ReadOnly = True
            ElseIf NacinPresmetka = "0077" Then 'denari
                txtDenari.Focus()
                txtSati.ReadOnly = True
                txtDenari.ReadOnly = False
                txtProcent.ReadOnly = True

            End If
        End If
    End Sub

End Class
