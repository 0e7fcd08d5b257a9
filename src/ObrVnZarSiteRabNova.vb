''' <summary>
''' A data-entry form for supplementary earnings: the user picks a firm, an optional org-unit range,
''' a year-month, two earnings codes and hours, denars, points and percent, and these are passed to
''' one stored procedure inside a transaction. Choosing a firm fills the year-month. Validating the
''' second earnings code loads its percent, and the first code's type then decides which quantity
''' boxes can be edited. IzvrsiObrabotka converts the numbers, checks privilege and required fields,
''' and runs the procedure. It reports the outcome in TekstPoraki and then clears the codes and
''' quantities for the next entry.
''' </summary>
Public Class ObrVnZarSiteRabNova
    Inherits ObrOpst

    ''' <summary>
    ''' Shared by txtGodMes and both earnings-code boxes, and bound to this form in NacrtajEkran.
    ''' </summary>
    Dim GreskaProv As New ErrorProvider
    Dim WithEvents MojaFirma As New BazaFirmi

    Dim lblSifra_Firma As New Label
    Dim lblImeFirma As New Label
    Dim WithEvents lstSifra_Firma As New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Dim lblOrgEdOd, lblImeOrgEdOd As New Label
    ''' <summary>
    ''' Start of the org-unit range; the looked-up name goes into lblImeOrgEdOd, and no error
    ''' provider is attached to it.
    ''' </summary>
    Dim WithEvents txtOrgEdOd As New BridanoSifra("OrgEd", 6, lblImeOrgEdOd, Nothing)
    Dim lblOrgEdDo, lblImeOrgEdDo As New Label
    Dim WithEvents txtOrgEdDo As New BridanoSifra("OrgEd", 6, lblImeOrgEdDo, Nothing)
    Dim lblGodMes As New Label
    Dim WithEvents txtGodMes As New txtGodinaMesec(GreskaProv)
    Dim lblSif_Zarab, lblIme_Zarab As New Label
    ''' <summary>
    ''' The first earnings code, whose Sif_NacPresZ value decides in OdiNaSlednoPole which quantity
    ''' fields are open.
    ''' </summary>
    Dim WithEvents txtSif_Zarab As New BridanoSifra("Zarab", 6, lblIme_Zarab, GreskaProv, False)
    Dim lblNadSati As New Label
    Dim txtNadSati As New NumTextBox
    Dim lblSif_Zarab2, lblIme_Zarab2 As New Label
    Dim WithEvents txtSif_Zarab2 As New BridanoSifra("Zarab", 6, lblIme_Zarab2, GreskaProv, False)
    Dim lblSati As New Label
    Dim txtSati As New NumTextBox
    Dim lblDenari As New Label
    Dim txtDenari As New NumTextBox
    Dim lblProcent As New Label
    Dim txtProcent As New NumTextBox
    Dim lblBodovi As New Label
    Dim txtBodovi As New NumTextBox

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)

        Call InitializeComponent()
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
        NadoluTekMe(0.7F)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPoleOpisMe("m-orgedod", 3, lblOrgEdOd, txtOrgEdOd, lblImeOrgEdOd, 10)
        DodPoleOpisMe("m-do", 3, lblOrgEdDo, txtOrgEdDo, lblImeOrgEdDo, 10)
        DodPoleMe("m-godmes", 7, lblGodMes, txtGodMes)
        DodPoleOpisMe("m-sifzar", 3, lblSif_Zarab, txtSif_Zarab, lblIme_Zarab, 20)
        DodPoleMe("m-nadsati", 6, lblNadSati, txtNadSati)
        DodPoleOpisMe("m-sifzardopl", 3, lblSif_Zarab2, txtSif_Zarab2, lblIme_Zarab2, 20)
        DodPoleMe("m-bodovi", 6, lblBodovi, txtBodovi)
        DodPoleMe("m-sati", 6, lblSati, txtSati)
        DodPoleMe("m-denari", 8, lblDenari, txtDenari)
        DodPoleMe("m-procent", 8, lblProcent, txtProcent)
        ZavrsiNovBezGroup()
    End Sub

    Protected Overrides Sub DrugoLoad()
        ' Preselects the user's default firm only when one is configured.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If
        txtGodMes.Font = New Font(LorriBex.fontTekNum, LorriBex.fontGol)
        TekstPoraki.Height = 80
        ' Starts at 100 so that the nonzero-percent rule in Proveri passes unless the user clears
        ' or zeroes it.
        txtProcent.Text = "100"
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 550
    End Function

    Protected Overrides Sub IzvrsiObrabotka()
        Dim cmd As New SqlClient.SqlCommand
        Dim NadSati, Sati, Denari As Decimal
        Dim bodovi As Decimal
        Dim Procent As Decimal

        NadSati = Konv.TxtVoDec(txtNadSati.Text.Trim)
        Sati = Konv.TxtVoDec(txtSati.Text.Trim)
        Denari = Konv.TxtVoDec(txtDenari.Text.Trim)
        Procent = Konv.TxtVoDec(txtProcent.Text.Trim)
        bodovi = Konv.TxtVoDec(txtBodovi.Text.Trim)
        ' The privilege check uses only the start org unit and the firm; on failure the method
        ' leaves without touching the message box.
        If ProveriPrivil(txtOrgEdOd.Text, lstSifra_Firma.SelektiranaSifra) = False Then Exit Sub
        TekstPoraki.Text = ""
        ' An empty or zero percentage, or overtime hours of exactly "0", fail; empty hours pass
        ' this check.
        If Proveri() = False Then
            MsgBox("Nedefiniran")
            Exit Sub
        End If
        Dim tranx As SqlClient.SqlTransaction

        Try

            ' A single command runs under this transaction on the shared connection cn, so Commit
            ' and Rollback cover just that one call.
            tranx = cn.BeginTransaction()
            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_VnDopolZarabSiteRab"
                .Transaction = tranx
                .Parameters.Clear()

                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Firma", Convert.ToInt32(lstSifra_Firma.SelektiranaSifra)))
                ' An empty org-unit box is sent as DBNull instead of being converted, and the same
                ' applies to @Sifra_OeDo.
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OeOd", IIf(txtOrgEdOd.Text = "", DBNull.Value, Konv.ObjVoInt((txtOrgEdOd.Text)))))
                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_OeDo", IIf(txtOrgEdDo.Text = "", DBNull.Value, Konv.ObjVoInt((txtOrgEdDo.Text)))))
                .Parameters.Add(New SqlClient.SqlParameter("@GodMes", txtGodMes.Text))
                ' Convert.ToInt16 throws on non-numeric text, but Proveri has already ruled out
                ' empty codes, and any exception lands in the Catch below.
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_Zarab", Convert.ToInt16(txtSif_Zarab.Text)))
                .Parameters.Add(New SqlClient.SqlParameter("@NadSati", NadSati))
                .Parameters.Add(New SqlClient.SqlParameter("@Sati", Sati))
                .Parameters.Add(New SqlClient.SqlParameter("@Denari", Denari))
                .Parameters.Add(New SqlClient.SqlParameter("@bodovi", bodovi))
                .Parameters.Add(New SqlClient.SqlParameter("@procent", Procent))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_ZarabDopl", Convert.ToInt16(txtSif_Zarab2.Text)))
                .ExecuteNonQuery()

                tranx.Commit()

                TekstPoraki.BackColor = Color.White
                ' Appends to the text that was blanked before Proveri ran, so only this success
                ' message shows.
                TekstPoraki.Text &= "Postapkata e uspe{no zavr{ena"
            End With
        Catch ex As Exception
            ' If BeginTransaction itself threw, tranx is still Nothing, so Rollback is skipped;
            ' the Connection test also skips it once the transaction is finished.
            If tranx IsNot Nothing AndAlso tranx.Connection IsNot Nothing Then tranx.Rollback()
            TekstPoraki.Text = "Postapkata e NEuspe{no zavr{ena"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
        End Try
        ' These steps run after both success and failure; firm, year-month, percent text and
        ' overtime hours stay filled so the next entry can reuse them.
        txtOrgEdOd.Text = ""
        txtOrgEdDo.Text = ""
        txtSif_Zarab.Text = ""
        txtSif_Zarab2.Text = ""
        BlanPolinja()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    Private Function Proveri() As Boolean
        ' Or evaluates every condition, so all boxes are read each time. The overtime test matches
        ' only the exact text "0", so "0.00" passes.
        If lstSifra_Firma.Text.Trim = "" Or _
            txtSif_Zarab.Text.Trim = "" Or _
            txtSif_Zarab2.Text.Trim = "" Or _
            txtGodMes.Text.Trim = "" Or _
            Konv.TxtVoDec(txtProcent.Text.Trim) = 0 Or _
            txtNadSati.Text.Trim = "0" Then

            Return False
        End If
        Proveri = True

    End Function

    Protected Overrides Sub NaknPoPotv()
        Me.ActiveControl = lstSifra_Firma
    End Sub

    ''' <summary>
    ''' Uses a local BazaFirmi instance, and only a found firm with a non-empty current period
    ''' overwrites the year-month box.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim MojaFirma As New BazaFirmi

        If MojaFirma.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Nothing) Then
            If MojaFirma.Tek_GodMes_Pres <> "" Then
                txtGodMes.Text = MojaFirma.Tek_GodMes_Pres
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears hours, denars and points and unlocks hours, denars and percent. The percent text and
    ''' the points box's read-only flag are left as they are.
    ''' </summary>
    Private Sub BlanPolinja()
        txtSati.Text = ""
        txtDenari.Text = ""
        txtSati.ReadOnly = False
        txtDenari.ReadOnly = False
        txtProcent.ReadOnly = False
        txtBodovi.Text = ""
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        ' Keys for the left-hand menu entries; the leading empty string is part of the array
        ' passed back to the base form.
        Dim ss() As String = {"", "a-izv_prom_ceni", "a-katart", "a-pregart", "a-kartart", _
                              "a-tekzal", "a-ispfakt", "a-kalk"}
        Return ss
    End Function

    Private Sub txtSif_Zarab2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zarab2.Validated
        ' Blanking first stops the previous code's locks and values from carrying over. The
        ' percent is then replaced only when the second code is found.
        BlanPolinja()
        Dim mojzarab As New BazaZarab
        If mojzarab.Podigni(txtSif_Zarab2.Text, PodigniOpcii.Postoecki, Nothing) Then
            txtProcent.Text = Konv.ObjVoStr(mojzarab.Procent)
        End If
        ' The field layout follows the first earnings code, not the one just validated.
        OdiNaSlednoPole()
    End Sub

    Private Sub OdiNaSlednoPole()
        Dim Zab As New BazaZarab
        Dim mojaZab As String = ""

        ' An unknown or empty first code leaves mojaZab empty, so every field stays open as
        ' BlanPolinja left it.
        If Zab.Podigni(txtSif_Zarab.Text.Trim, PodigniOpcii.Postoecki, Nothing) Then
            mojaZab = Zab.Sif_NacPresZ

        End If
        If mojaZab <> "" Then
            ' For "0001", points and hours stay editable while denars and percent are locked, and
            ' focus goes to points.
            If mojaZab = "0001" Then
                'Ostv.sati, nema denari,procenti
                txtBodovi.Focus()
                txtBodovi.ReadOnly = False
                txtDenari.ReadOnly = True
                txtProcent.ReadOnly = True
                txtSati.ReadOnly = False
            ElseIf mojaZab = "0002" Then
                'fond/ost sati- nema denari, procenti
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = True
                txtProcent.ReadOnly = True
            ElseIf mojaZab = "0003" Then
                ' Only the percent stays editable, so hours and denars keep the blank values that
                ' BlanPolinja set.
                txtProcent.Focus()
                'procent
                txtProcent.ReadOnly = False
                txtSati.ReadOnly = True
                txtDenari.ReadOnly = True
            ElseIf mojaZab = "0004" OrElse mojaZab = "0010" OrElse mojaZab = "0014" OrElse mojaZab = "0015" OrElse mojaZab = "0016" OrElse mojaZab = "0017" _
            OrElse mojaZab = "0018" OrElse mojaZab = "0019" Then
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = True
                txtProcent.ReadOnly = True
            ElseIf mojaZab = "0007" OrElse mojaZab = "0011" Then
                txtSati.Focus()
                txtSati.ReadOnly = False
                txtDenari.ReadOnly = False
                txtProcent.ReadOnly = True
            ElseIf mojaZab = "0077" Then
                ' Only denars can be entered, with hours and percent locked.
                txtDenari.Focus()
                txtSati.ReadOnly = True
                txtDenari.ReadOnly = False
                txtProcent.ReadOnly = True
            End If
        End If
    End Sub
End Class
