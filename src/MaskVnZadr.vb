' Data-entry form bound to one BazaVnZadr object. It builds two field groups, fills the text boxes
' from the object whenever it raises DodeliOdObj, and writes each field back to the object in that
' field's Validated handler. Worker and code lookups fill the side labels and set wNacPresm. That
' shared value switches the form between a percentage layout ("0009") and an amount layout, and it
' decides how DrugoProveriAkc validates the totals before the base form is allowed to act.
' Validating the recipient also calls the stored procedure pl_ProveriPrethZadrski and shows any
' returned status text.
Partial Public Class MaskVnZadr

    ''' <summary>
    ''' WithEvents handlers attach only when this field is assigned, so MojVnZadr_DodeliOdObj
    ''' handles nothing raised during MyBase.New, before the constructor sets it.
    ''' </summary>
    Private WithEvents MojVnZadr As BazaVnZadr
    ''' <summary>
    ''' Holds the NacinObr code of the current record. It is empty until a code lookup or a loaded
    ''' record sets it, and "0009" and "0007" select the special branches below.
    ''' </summary>
    Private wNacPresm As String = ""
    ''' <summary>
    ''' Read once per form instance; only the value "D" makes worker validation show the status text
    ''' in lblOpis.
    ''' </summary>
    Private DaliZK As String = TekParam.ZemiStr("DaliPlZk")
    Public Sub New(ByVal LokObj As BazaVnZadr, ByVal AktMoznost As String)

        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MojVnZadr = LokObj

    End Sub

    Protected Overrides Sub NacrtajEkran()

        'sozdavanje labeli vo grupa
        'ako se potrebni labeli so desen tekst vo vnesuvacki polinja
        'ovie labeli go primaat desniot tekst prilikom fokus

        Me.GreskaProv.ContainerControl = Me
        OpstiPodatociForma("meni-obj", 550, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NadoluTekMe(1)

        NovGroup(Me.grboxOsn)
        DodPoleOpis("m-sifrabotnik", 6, Me.lblSif_Rabot, Me.txtSif_Rabot, Me.lblImeRab, 30)
        DodLabelaDesno(2, 10, Me.lblOpis, "", 30)
        DodPole("m-siffirma", 3, Me.lblSif_Firma, Me.lblSifra_Firma, Me.lblIme_Firma, "")
        DodPole("m-oe", 25, Me.lblOe, Me.lblImeOe)
        DodPoleOpis("m-sifzadr", 5, Me.lblSif_Zadr, Me.txtSif_Zadr, Me.lblImeZadr, 30)
        DodPole("m-pocmesec", 7, Me.lblPoc_Mesec, Me.txtPoc_Mesec)
        ZavrsiGroup(620)

        NovGroup(Me.grboxOsn2)
        DodPole("m-krmesec", 7, Me.lblKr_Mesec, Me.txtKr_Mesec)
        DodPoleOpis("m-sifprim", 5, Me.lblSif_Primatel, Me.txtSif_Primatel, Me.lblImeKom, 30)
        DodPole("m-dogovorbr", 10, Me.lblDogovor_Br, Me.txtDogovor_Br)
        DodPole("m-vkiznos", 8, Me.lblVk_Iznos, Me.txtVk_Iznos)
        DodPole("m-mesrata", 8, Me.lblMes_Rata, Me.txtMes_Rata)
        DodPole("m-prvarata", 8, Me.lblPrva_Rata, Me.txtPrva_Rata)
        NadoluTekMe(1)
        ZavrsiGroup(620)

        ' Worker, code and start month get DelOdKluc = True, while the recipient is explicitly set
        ' to False.
        Me.txtSif_Rabot.DelOdKluc = True
        Me.txtSif_Zadr.DelOdKluc = True
        Me.txtSif_Primatel.DelOdKluc = False
        Me.txtPoc_Mesec.DelOdKluc = True

    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return 600
    End Function


    Protected Overrides Sub DrugoLoad()
        '-----------------------------------------------------------------------
        'Vo ovaa rutina se napishuvaat rabotite sto mora da se napravat pred user interface da se 
        'aktivira (FORM.SHOW) a sea ne se vo Form Load-ot.
        '-----------------------------------------------------------------------

        Me.ActiveControl = Me.txtSif_Rabot
        ' Runs after NacrtajEkran has created the controls, so these widths and the font override
        ' whatever the field builders set.
        Me.lblIme_Firma.Font = New System.Drawing.Font(LorriBex.fontTek, LorriBex.fontGol)
        Me.lblIme_Firma.Width = 300
        Me.lblImeRab.Width = 200
        Me.lblImeOe.Width = 400
        Me.txtSif_Rabot.VoForma = Me

    End Sub
    ''' <summary>
    ''' Resets the object and then refills the boxes from it, so the screen shows the reset values
    ''' rather than stale text.
    ''' </summary>
    Protected Overrides Sub OdPocetok()

        Me.MojVnZadr.Odnovo()

        'Dodadeno 04.01.2007 -ko e dodadena grupni promeni predizvikuvano 
        'od bazata zatoa sto e instencirana  grupno!! 
        Me.MojVnZadr_DodeliOdObj()
        'Ova zatoa sto da ne treba sekogas ispocetok da vnesuva

        If Me.txtSif_Rabot.Visible = True And Me.txtSif_Rabot.Enabled = True Then
            Me.ActiveControl = Me.txtSif_Rabot
        End If

    End Sub

    ''' <summary>
    ''' Copies every object field into its box. Before copying, it runs an access check on the
    ''' worker code already in txtSif_Rabot, because the copy from the object happens only
    ''' afterward.
    ''' </summary>
    Private Sub MojVnZadr_DodeliOdObj() Handles MojVnZadr.DodeliOdObj

        Dim grskaListi As Greski
        Dim BazLok As New BazaRabotnik

        'POCETOK NA ZA KONTROLA PRISTAP 

        Dim RabLok As BazaVnZadr = Me.MojVnZadr
        With BazLok
            If BazLok.Podigni(Me.txtSif_Rabot.Text, PodigniOpcii.Postoecki, grskaListi) _
                                        = True Then
                ' The check is skipped for an undefined object. Otherwise the worker's org unit
                ' and firm must be allowed for the object's state, or the action is cancelled
                ' through Ponisti_Akc(True); the copy below still runs.
                If RabLok.SostObj <> SostDataObj.Nedefiniran AndAlso Not TekKorisnik.ProvDozvOrgTip(.Sifra_Oe, _
                                                     .Sifra_Firma, RabLok.SostObj, False) Then
                    Call Korisnik.NemaPriv()
                    Me.Ponisti_Akc(True)
                End If
            End If
        End With
        'KRAJ NA ZA KONTROLA PRISTAP 

        With Me.MojVnZadr

            Me.txtSif_Rabot.Text = .Sif_Rabot
            Me.txtSif_Zadr.Text = .Sif_Zadr

            ' An empty month in the object leaves the box's current text in place instead of
            ' blanking it.
            If Me.MojVnZadr.Poc_Mesec <> "" Then
                    Me.txtPoc_Mesec.Text = .Poc_Mesec
            End If

            If Me.MojVnZadr.Kr_Mesec <> "" Then
                    Me.txtKr_Mesec.Text = .Kr_Mesec
            End If

            Me.txtDogovor_Br.Text = .Dogovor_Br
            Me.txtSif_Primatel.Text = .Sif_Primatel
            Me.txtVk_Iznos.Text = .Vk_Iznos.ToString
            Me.txtMes_Rata.Text = .Mes_Rata.ToString
            Me.txtPrva_Rata.Text = .Prva_Rata.ToString

            ' The mode code comes from the object only for records loaded from the database; for
            ' new records wNacPresm keeps the value set by txtSif_Zadr_Validated.
            If .SostObj = SostDataObj.DefiniranOdBaza Then
                wNacPresm = .NacinObr
            End If

        End With

    End Sub

    Protected Overrides Function DrugoProveriAkc() As Boolean

        Dim MozeAkcija As Boolean = Me.ProveriIznos()

        Return MozeAkcija

    End Function

    ''' <summary>
    ''' Returns False after showing a message when the period or the amounts do not agree; True lets
    ''' the action proceed.
    ''' </summary>
    Private Function ProveriIznos() As Boolean

        Dim MaxProcent As Integer = 60
        Dim PocDat As New Date
        Dim KrDat As Date

        ' Plain string comparison orders months correctly only because both use the fixed
        ' "YYYY/MM" shape. For example, "2023/11" < "2024/02". An empty end month makes any start
        ' month larger, so the check fails.
        If Me.txtPoc_Mesec.Text > Me.txtKr_Mesec.Text Then
            Msg.Por("PocMesKrMes")
            Return False
        End If

        ' In this mode the monthly field holds a percentage (see txtSif_Zadr_Validated), so each
        ' shown field is limited to MaxProcent instead of being summed.
        If wNacPresm = "0009" Then
            ' The total is checked only while visible, while first and monthly installments are
            ' always checked against the 60 limit.
            If (Me.txtVk_Iznos.Visible AndAlso Konv.TxtVoInt(Me.txtVk_Iznos.Text) > MaxProcent) _
                    OrElse Konv.TxtVoInt(Me.txtPrva_Rata.Text) > MaxProcent _
                    OrElse Konv.TxtVoInt(Me.txtMes_Rata.Text) > MaxProcent Then
                Msg.Por("GolemProcent")
                Return False
            End If
        Else
            Dim VkupenIznos As Decimal = Konv.TxtVoDec(Me.txtVk_Iznos.Text)
            ' A total of zero or less skips the consistency check entirely.
            If VkupenIznos > 0 Then
                PocDat = New Date(Konv.ObjVoInt(Me.txtPoc_Mesec.Godina), Konv.ObjVoInt(Me.txtPoc_Mesec.Mesec), 1)
                KrDat = New Date(Konv.ObjVoInt(Me.txtKr_Mesec.Godina), Konv.ObjVoInt(Me.txtKr_Mesec.Mesec), 1)

                ' Counts month boundaries between the first days, so 2024/01 to 2024/06 gives 5.
                ' The rule is then 5 × monthly + first = total: with 100 and 100 the total must be
                ' 600, six payments in all.
                Dim Rezultat As Integer = CInt(DateDiff(DateInterval.Month, PocDat, KrDat))

                If Rezultat * Konv.TxtVoDec(Me.txtMes_Rata.Text) + Konv.TxtVoDec(Me.txtPrva_Rata.Text) _
                        <> VkupenIznos Then
                    Msg.Por("vnzadr-rati-vkiznos")
                    Call Me.txtVk_Iznos.Focus()
                    Return False
                End If
            End If
        End If


        Return True

    End Function

    ''' <summary>
    ''' The code is stored on the object even when empty, and the lookups run only for a non-empty
    ''' code.
    ''' </summary>
    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated

        Me.MojVnZadr.Sif_Rabot = Me.txtSif_Rabot.Text


        If Me.txtSif_Rabot.Text = "" Then Exit Sub

        Dim grskaListi As Greski
        Dim BazaRabLok As New BazaRabotnik
        Dim BazaFirmaR As New BazaFirmi
        BazaRabLok.ImeBridanoSifra = True

        With BazaRabLok
            If .Podigni(Me.txtSif_Rabot.Text, PodigniOpcii.Postoecki, grskaListi) = True Then

                ' Firm labels and the object's Sifra_Firma change only when the worker loads.
                lblSifra_Firma.Text = .Sifra_Firma
                lblIme_Firma.Text = .ImeFirma

                MojVnZadr.Sifra_Firma = Me.lblSifra_Firma.Text

            End If
            ' Runs whether or not the worker loaded, using whatever Sifra_Firma the worker object
            ' holds. Setting Text does not raise Validated, so MojVnZadr.Poc_Mesec changes only
            ' when txtPoc_Mesec is itself validated.
            If BazaFirmaR.Podigni(.Sifra_Firma, PodigniOpcii.Postoecki, _
                grskaListi) = True Then
                If BazaFirmaR.Tek_GodMes_Pres <> "" Then
                    Me.txtPoc_Mesec.Text = BazaFirmaR.Tek_GodMes_Pres
                End If
            End If


            If BazaRabLok.Sifra_Oe <> "" Then
                Dim OEbaza As New BazaOrgEd
                With OEbaza
                    If .Podigni(BazaRabLok.Sifra_Oe, PodigniOpcii.Postoecki, grskaListi) = True Then
                        lblImeOe.Text = .ImeOE
                    End If
                End With

            End If

            If DaliZK = "D" Then
                Me.lblOpis.Text = "Status:" & BazaRabLok.ImeStsRabMesto
            End If

        End With

    End Sub

    ''' <summary>
    ''' A failed code lookup leaves wNacPresm and the current layout unchanged, but the typed code
    ''' is still written to the object.
    ''' </summary>
    Private Sub txtSif_Zadr_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zadr.Validated

        Dim grskaListi As Greski
        Dim ZadrLoc As New BazaZadrski
        With ZadrLoc
            If .Podigni(Me.txtSif_Zadr.Text, PodigniOpcii.Postoecki, _
                 grskaListi) = True Then

                wNacPresm = .NacinObr

                ' Percentage mode relabels the monthly field, zeroes the first installment on both
                ' box and object, and hides first and total. The total keeps its value but
                ' ProveriIznos ignores it while hidden.
                If wNacPresm = "0009" Then
                    lblMes_Rata.Text = resTek.GetStrRob("m-procent")
                    txtPrva_Rata.Text = "0"
                    MojVnZadr.Prva_Rata = 0
                    txtPrva_Rata.Visible = False
                    lblPrva_Rata.Visible = False
                    txtVk_Iznos.Visible = False
                    lblVk_Iznos.Visible = False
                Else
                    lblMes_Rata.Text = resTek.GetStrRob("m-mesrata")
                    txtPrva_Rata.Visible = True
                    lblPrva_Rata.Visible = True
                    txtVk_Iznos.Visible = True
                    lblVk_Iznos.Visible = True
                End If
            End If
        End With

        MojVnZadr.Sif_Zadr = Me.txtSif_Zadr.Text

    End Sub

    Private Sub txtDogovor_Br_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDogovor_Br.Validated

        Me.MojVnZadr.Dogovor_Br = Me.txtDogovor_Br.Text

    End Sub


    ''' <summary>
    ''' After storing the recipient, it asks the database about an earlier record for this worker,
    ''' code and start month. A result of one character or less shows nothing.
    ''' </summary>
    Private Sub txtSif_Primatel_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Primatel.Validated

        Me.MojVnZadr.Sif_Primatel = Me.txtSif_Primatel.Text

        Dim StrImePrethZadr As String

        StrImePrethZadr = ProveriPrethZadrski(txtSif_Rabot.Text, txtSif_Zadr.Text, Me.txtPoc_Mesec.Text)
        If StrImePrethZadr.Length > 1 Then
            Msg.Por("Imazadr", StrImePrethZadr)
        End If
    End Sub

    Private Sub txtPoc_Mesec_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoc_Mesec.Validated

        Me.MojVnZadr.Poc_Mesec = Me.txtPoc_Mesec.Text

    End Sub

    Private Sub txtKr_Mesec_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKr_Mesec.Validated

        Me.MojVnZadr.Kr_Mesec = Me.txtKr_Mesec.Text


    End Sub

    ''' <summary>
    ''' Installments are proposed only when both are still zero, so values the user typed are never
    ''' overwritten. As with the start month, the boxes change without Validated firing.
    ''' </summary>
    Private Sub txtVk_Iznos_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVk_Iznos.Validated

        Dim VkIzn As Decimal = Konv.TxtVoDec(Me.txtVk_Iznos.Text)
        Me.MojVnZadr.Vk_Iznos = VkIzn

        If Konv.TxtVoDec(Me.txtMes_Rata.Text) = 0 AndAlso Konv.TxtVoDec(Me.txtPrva_Rata.Text) = 0 Then

            Dim BrMes As Integer = PresmKlkMeseci(Me.txtPoc_Mesec.Text, Me.txtKr_Mesec.Text)

            If wNacPresm = "0007" Then
                ' Math.Round uses banker's rounding by default, so 2.5 becomes 2.
                Dim PomDec As Decimal = Math.Round(VkIzn / BrMes, 0)

                ' The rounding remainder goes onto the first installment. Over 2024/01–2024/03 a
                ' total of 1000 gives 3 months and 333.33, rounded to 333; first = 333 + (1000 −
                ' 999) = 334. That passes ProveriIznos: 2 × 333 + 334 = 1000.
                If PomDec <> VkIzn / BrMes Then
                    Me.txtPrva_Rata.Text = (PomDec + (VkIzn - (PomDec * BrMes))).ToString
                Else
                    Me.txtPrva_Rata.Text = PomDec.ToString
                End If
                Me.txtMes_Rata.Text = PomDec.ToString
            ElseIf wNacPresm = "0009" Then
                Me.txtMes_Rata.Text = Me.txtVk_Iznos.Text
            End If
        End If

    End Sub

    ''' <summary>
    ''' Counts months inclusively by stepping a "YYYY/MM" string forward one month at a time until
    ''' it passes the end. "2023/11" to "2024/02" gives 4.
    ''' </summary>
    Public Shared Function PresmKlkMeseci(ByVal PocMesec As String, ByVal KrMesec As String) As Integer

        Dim BrMes As Integer = 0

        Dim PomMesInt As Integer
        Dim IndKon As Integer = 0
        Dim MaksKon As Integer = Math.Max(100, 12 * (Konv.TxtVoInt(Microsoft.VisualBasic.Left(KrMesec, 4)) - Konv.TxtVoInt(Microsoft.VisualBasic.Left(PocMesec, 4)) + 1))

        While PocMesec <= KrMesec

            ' The loop stops after at least 101 months, or after the months of the years spanned, so
            ' a reversed or malformed range cannot keep it running.
            If IndKon > MaksKon Then
                Exit While
            End If
            ' Expects the month at positions 5–6; a string shorter than seven characters makes
            ' Substring throw.
            PomMesInt = Konv.TxtVoInt(PocMesec.Substring(5, 2))
            ' December rolls over to month 01 of the next year.
            If PomMesInt = 12 Then
                PocMesec = (Konv.TxtVoInt(PocMesec.Substring(0, 4)) + 1).ToString & "/01"
            Else
                PocMesec = PocMesec.Substring(0, 4) & "/" & LorriBex.SrediSifra((PomMesInt + 1).ToString, 2)
            End If

            BrMes = BrMes + 1
            IndKon = IndKon + 1

        End While

        ' A reversed or empty range yields 1, which keeps the division in txtVk_Iznos_Validated
        ' from hitting zero.
        If BrMes <= 0 Then BrMes = 1

        Return BrMes

    End Function

    Private Sub txtMes_Rata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMes_Rata.Validated
        Me.MojVnZadr.Mes_Rata = Konv.TxtVoDec(Me.txtMes_Rata.Text)
    End Sub

    Private Sub txtPrva_Rata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrva_Rata.Validated
        Me.MojVnZadr.Prva_Rata = Konv.TxtVoDec(Me.txtPrva_Rata.Text)
    End Sub

    ''' <summary>
    ''' Runs on the shared connection cn; worker and code are sent as integers and the start month
    ''' as text.
    ''' </summary>
    Private Function ProveriPrethZadrski(ByVal Rab As String, ByVal Zadr As String, ByVal PocMesec As String) As String
        'Vo slucaj da rabotnikot toa go nema voopste se javuva 
        'locked greska

        Dim ComLoc As New SqlClient.SqlCommand
        Dim IznLoc As String = ""
        Try


            With ComLoc
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_ProveriPrethZadrski"
                .Parameters.Clear()

                .Parameters.Add(New SqlClient.SqlParameter("@Sifra_Rab", Konv.ObjVoInt(Rab)))
                .Parameters.Add(New SqlClient.SqlParameter("@Sif_zadr", Konv.ObjVoInt(Zadr)))
                .Parameters.Add(New SqlClient.SqlParameter("@Poc_mesec", PocMesec))
                ' An output parameter needs a size, and 100 characters caps the returned text. Any
                ' exception leaves IznLoc empty.
                .Parameters.Add(New SqlClient.SqlParameter("@Status", SqlDbType.Char, 100))
                .Parameters("@Status").Direction = ParameterDirection.Output
                .Parameters("@Status").Value = ""
                .ExecuteNonQuery()

                ' The output text is what the caller measures; Char(100) may return it padded with
                ' spaces.
                IznLoc = Konv.ObjVoStr(.Parameters("@Status").Value)
            End With
        Catch evt As Exception

        End Try

        Return IznLoc

    End Function
End Class
