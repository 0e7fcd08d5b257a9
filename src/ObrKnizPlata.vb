' Books one month's payroll into a general-ledger journal from a form where the user picks a firm,
' a year-month and a journal code and number. IzvrsiObrabotka chooses the target: every database
' listed in FirParal, the database named by the KniziVoDrBaza setting, or the program's own
' connection cn. It calls PodgKniziGLK for each target. PodgKniziGLK reads the journal's status,
' refuses a closed journal, and opens one through pl_ZacuvajNalozi for any other status before
' calling KniziPlata. KniziPlata sums payroll amounts onto the automatic-account rows and writes
' them as journal lines inside one transaction.
Imports System.Data.SqlClient

Partial Public Class ObrKnizPlata

    Public Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
    End Sub
    Protected Overrides Function ImeObrabotka() As String
        Return ""
    End Function
    Protected Overrides Function ImaDodOpc() As Boolean
        Return False
    End Function
    Protected Overrides Function DaliMozePak() As Boolean
        Return False
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("p-pren_delgod", 380, LorriBex.fontTekNum, 9, 960)
        SetirajParamForma(LorriBex.TipoviMaski.Sredna)

        NovContainer(pnlLev)

        NovGroup(grOsn)
        ' The firm's Validated handler below fills the year-month field from the firm record once
        ' a firm is chosen here.
        DodPoleOpis("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)
        DodPole("m-godmes", 7, lblGodMes, txtGodMes)

        ' Both the journal code and the journal number must be filled in, or PodgKniziGLK reports
        ' an input error and books nothing.
        DodPoleOpis("m-sifnal", 5, lblSifra_Nal, txtSifNal, lblImeNal, 10)
        DodPole("m-brnal", 5, lblBrNal, txtBrNal)

        NadoluTekMe(0.3)

        NadoluTekMe(0.3)

        ZavrsiGroup(410)
    End Sub
    Protected Overrides Sub DrugoLoad()
        Dim fontTekst As Font
        ' The default firm is shown only when one is configured; otherwise the firm field is left
        ' as it is.
        If TekParam.DefFirma <> "" Then
            lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)
        End If

        fontTekst = New Font(LorriBex.fontTekNum, 11)
        TekstPoraki.Font = fontTekst
        ' Focus starts on the firm field so the firm is picked before the year-month it fills in.
        Me.ActiveControl = Me.lstSifra_Firma
        chPecati.Checked = False
    End Sub

    Protected Overrides Function TocnaVisina() As Integer
        Return 470
    End Function

    Private Structure PodZaBaza
        Dim KojaFir As Integer
        Dim ImeBaza As String
    End Structure

    Protected Overrides Sub IzvrsiObrabotka()
        Dim cnKniz As New SqlConnection
        Dim ImeKnzBazaVoDrBaza As String = TekParam.ZemiStr("KniziVoDrBaza").Trim
        Dim N As Integer
        Dim KnizVoPovBazi As String = TekParam.ZemiStr("KnizVoPovBazi")

        ' BP starts as an empty array with upper bound -1, and N tracks its last index, so N still
        ' being -1 after the read means FirParal had no rows.
        N = -1
        Dim BP(-1) As PodZaBaza

        Try


            If KnizVoPovBazi = "D" Then
                Dim Cmd As SqlCommand
                Dim rsZaKnz As SqlDataReader
                Dim KojaBaza As Integer

                Cmd = New SqlCommand
                With Cmd
                    .Connection = cn
                    .CommandType = CommandType.Text
                    .CommandText = "SELECT * FROM FirParal"
                    rsZaKnz = .ExecuteReader
                End With
                With rsZaKnz
                    Do While .Read
                        N += 1
                        ReDim Preserve BP(N)
                        BP(N).KojaFir = Konv.ObjVoInt(.Item("Rbr"))
                        BP(N).ImeBaza = Konv.ObjVoStr(.Item("ImeBaza"))
                    Loop
                    .Close()
                End With
                If N = -1 Then
                    MessageBox.Show("Ne se definirani bazite vo koi se knizi")
                    Exit Sub
                End If

                For KojaBaza = 0 To N
                    ' The ConnectionString can only be replaced while the connection is closed,
                    ' which is why each pass closes cnKniz before the next database.
                    cnKniz.ConnectionString = "server=" & ImeNaSQLServerot & ";database=" & BP(KojaBaza).ImeBaza & ";user ID=" & ImeNaUserot & ";password=" & Passwordot
                    cnKniz.Open()

                    ' Each database is booked with its own FirParal number, which is positive
                    ' here, so KniziPlata sends @KojaFirma to pl_Kont_Plata.
                    PodgKniziGLK(cnKniz, BP(KojaBaza).KojaFir)

                    cnKniz.Close()
                Next

                ' Returning here keeps the single-database paths below from booking the payroll
                ' again.
                Exit Sub
            End If


            ' A configured database name takes precedence over cn; both single-database paths pass
            ' 0 as the firm number, so KniziPlata leaves out @KojaFirma.
            If ImeKnzBazaVoDrBaza <> "" Then
                cnKniz.ConnectionString = "server=" & ImeNaSQLServerot & ";database=" & ImeKnzBazaVoDrBaza & ";user ID=" & ImeNaUserot & ";password=" & Passwordot
                cnKniz.Open()

                PodgKniziGLK(cnKniz, 0)
            Else
                PodgKniziGLK(cn, 0)
            End If
        Catch ex As Exception
            ' The loop runs inside this Try, so a database that fails to open or book stops the
            ' remaining databases and only the message is shown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Validates the journal inputs, resolves the journal's state and date on cnKniz, and books the
    ''' payroll into it through KniziPlata, reporting each outcome in TekstPoraki. It leaves cnKniz
    ''' open in every branch except a failed journal opening.
    ''' </summary>
    Private Sub PodgKniziGLK(ByVal cnKniz As SqlConnection, ByVal KojaFirma As Integer)
        Dim datNal As Date
        Dim GodMes As String = Me.txtGodMes.Text

        If txtSifNal.Text.Trim <> "" AndAlso txtBrNal.Text.Trim <> "" Then

            Dim Sif_Nal As Integer = Konv.ObjVoInt(txtSifNal.Text.Trim)
            Dim Br_Nal As Integer = Konv.ObjVoInt(txtBrNal.Text.Trim)
            Dim Cmd As New SqlCommand
            With Cmd
                .Connection = cnKniz
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_StatusNalog"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Nal", Sif_Nal))
                .Parameters.Add(New SqlParameter("@Broj_Nal", Br_Nal))
                .Parameters.Add(New SqlParameter("@Status", SqlDbType.Char, 1))
                .Parameters("@Status").Direction = ParameterDirection.Output
                .Parameters.Add(New SqlParameter("@Datum_Nal", SqlDbType.DateTime))
                .Parameters("@Datum_Nal").Direction = ParameterDirection.Output
                ' The procedure returns its results through the @Status and @Datum_Nal output
                ' parameters, not as rows.
                .ExecuteReader()
            End With

            Dim StatusNal As String = Konv.ObjVoStr(Cmd.Parameters("@Status").Value).Trim
            datNal = Konv.ObjVoDate(Cmd.Parameters("@Datum_Nal").Value)
            ' Closing the connection also ends the reader that ExecuteReader left open. Each
            ' branch reopens it, so the program's own connection stays usable.
            cnKniz.Close()
            ' Status "D" marks a closed journal: nothing is booked and the message turns red.
            If StatusNal.Trim = "D" Then
                cnKniz.Open()
                Me.TekstPoraki.Text = "Ne moze da se knizi vo nalogot bidejki toj e ZATVOREN!"
                Me.TekstPoraki.BackColor = Color.Red
            ElseIf StatusNal.Trim = "N" Then

                ' A journal with status "N" keeps the date returned by pl_StatusNalog, and
                ' KniziPlata uses it for every line.
                cnKniz.Open()
                KniziPlata(Sif_Nal, Br_Nal, datNal, cnKniz, KojaFirma)

                Me.TekstPoraki.Text = "Gotovo"
            Else
                ' Any other status, including an empty one, is handled by opening the journal
                ' first with pl_ZacuvajNalozi.
                cnKniz.Open()
                Dim cmdNal As New SqlCommand
                Try
                    ' The journal opened here is dated the last day of the entered year-month, and
                    ' that same date goes to every line KniziPlata writes.
                    datNal = DatVre.PosledenDatVoMesec(txtGodMes.Text)

                    With cmdNal
                        .CommandType = CommandType.StoredProcedure
                        .CommandText = "pl_ZacuvajNalozi"
                        .Connection = cnKniz
                        .Parameters.Clear()

                        .Parameters.Add(New SqlParameter("@Sifra_Nal", Sif_Nal))
                        .Parameters.Add(New SqlParameter("@Broj_Nal", Br_Nal))
                        .Parameters.Add(New SqlParameter("@Datum_nal", datNal))
                        .Parameters.Add(New SqlParameter("@Sts_kniz", "N"))
                        .Parameters.Add(New SqlParameter("@VleguvaVoRekap", "D"))
                        .ExecuteNonQuery()
                    End With


                Catch ex As Exception
                    ' When opening fails, the connection is closed, KniziPlata is not reached, and
                    ' focus moves to cmdKraj.
                    cnKniz.Close()
                    Me.TekstPoraki.Text = "Greska vo otvorane nalog!" & vbCrLf
                    Me.TekstPoraki.Text &= ex.Message
                    Me.TekstPoraki.BackColor = Color.Red
                    Me.ActiveControl = cmdKraj
                    Exit Sub
                End Try

                Me.TekstPoraki.Text = "Otvoren e nalog" & txtSifNal.Text & "/" & txtBrNal.Text & vbCrLf
                Me.TekstPoraki.BackColor = Color.LightGreen


                KniziPlata(Sif_Nal, Br_Nal, datNal, cnKniz, KojaFirma)

                TekstPoraki.Text &= "Gotovo"
            End If

        Else
            Me.TekstPoraki.Text = "Greska vo vleznite parametri!"
            Me.TekstPoraki.BackColor = Color.Red
        End If

        Me.ActiveControl = cmdKraj
    End Sub


    ''' <summary>
    ''' One posting row: the amount-kind code, the org-unit, earnings-group and municipality keys
    ''' used to match payroll rows, the summed amount, the analytic account, the side DP ("D" or
    ''' "P"), the per-org-unit flag and the line description.
    ''' </summary>
    Private Structure PrenPlata
        Dim KojIznos As String
        Dim Sif_GrupaZarab As String
        Dim Sifra_OE As String
        Dim Sif_Opstina As String
        Dim Iznos As Decimal
        Dim Kto_Anal As String
        Dim DP As String
        Dim DaliOrg As String
        Dim Opis As String
        Dim MoraSovpPoOE As String
    End Structure

    ' Sendrecord = 1   >>   Sifra_Oe, Sif_Opst, Sif_grupazarab and Neto_Iznos
    '            = 2   >>   PDanok
    '            = 3   >>   PIO
    '            = 4   >>   Zdravstvo
    '            = 5   >>   Vrabotuvanje
    '            = 6   >>   Dopoplnitelno zdr    
    '            = 7   >>   StopKomora
    '            = 8   >>   DrugaKomora
    '            = 9   >>   Vodostopanstvo
    '            = A   >>   Bruto_Iznos
    Public Function KniziPlata(ByVal SifNal As Integer, ByVal BrNal As Integer, ByVal DatNal As Date, ByVal cnKniz As SqlConnection, ByVal KojaFirma As Integer) As Boolean
        ' Works in three stages. It loads payroll amounts from pl_Kont_Plata while collecting the
        ' distinct org-unit codes. It builds StrTabela from the automatic-account table, with one
        ' row per account or per account and org unit, and sums the matching amounts into it. It
        ' then writes the nonzero rows as lines of SifNal/BrNal dated DatNal. Errors are shown in
        ' a message box, not thrown.
        Dim i As Integer
        Dim R As Integer
        Dim N As Integer = -1
        Dim SifPrethOE As Integer
        Dim Rr As Integer


        ' rsStrukPlata and NizaOE both start empty with upper bound -1; N and SifPrethOE hold
        ' their last indexes.
        Dim rsStrukPlata(N) As PrenPlata

        SifPrethOE = -1
        Dim He As Boolean = False
        Dim NizaOE(SifPrethOE) As String
        Dim GStID As Integer

        Try

            '-------------------------------------------------------------------
            'Beginning cursor1
            Dim cmdStrPlata As New SqlCommand
            Dim rsStrPlata As SqlDataReader

            With cmdStrPlata
                .Connection = cnKniz
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_Kont_Plata"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", Me.lstSifra_Firma.SelektiranaSifra.Trim))
                .Parameters.Add(New SqlParameter("@GodMes", Me.txtGodMes.Text))
                ' @KojaFirma is sent only for a positive firm number, which only the FirParal path
                ' supplies.
                If KojaFirma > 0 Then .Parameters.Add(New SqlParameter("@KojaFirma", KojaFirma))
                rsStrPlata = .ExecuteReader
            End With
            With rsStrPlata
                Do While .Read
                    N += 1
                    ReDim Preserve rsStrukPlata(N)
                    rsStrukPlata(N).Iznos = Konv.ObjVoDec(.Item("Iznos"))
                    rsStrukPlata(N).KojIznos = Konv.ObjVoStr(.Item("KojIznos"))
                    rsStrukPlata(N).Sifra_OE = Konv.ObjVoStr(.Item("Sifra_Oe"))
                    rsStrukPlata(N).Sif_Opstina = Konv.ObjVoStr(.Item("Sif_Opstina"))
                    rsStrukPlata(N).Sif_GrupaZarab = Konv.ObjVoStr(.Item("Sif_GrupaZarab"))


                    ' Blank org-unit codes are not collected, and a linear search keeps each
                    ' nonblank code once, in first-seen order. For example, rows with codes 10,
                    ' 20, 10 and blank give NizaOE = {10, 20}.
                    If rsStrukPlata(N).Sifra_OE <> "" Then
                        He = False
                        For i = 0 To SifPrethOE
                            If NizaOE(i) = rsStrukPlata(N).Sifra_OE Then
                                He = True
                                Exit For
                            End If
                        Next i
                        If He = False Then
                            SifPrethOE += 1
                            ReDim Preserve NizaOE(SifPrethOE)
                            NizaOE(SifPrethOE) = rsStrukPlata(N).Sifra_OE
                        End If
                    End If

                Loop
                ' The reader must be closed before any other command runs on cnKniz, because a
                ' SqlConnection without multiple active result sets allows only one open reader.
                .Close()

            End With

            'Ending cursor1
            '-------------------------------------------------------------------
            'Beginning cursor2

            Dim M As Integer
            M = -1
            ' DodajRedZaKnz grows StrTabela and advances M through ByRef, so after each call M
            ' indexes the row just added.
            Dim StrTabela(M) As PrenPlata

            Dim rsAvtKont As New BazaAvtKont
            Dim Gr As Greski


            ' If the automatic-account table cannot be loaded, StrTabela stays empty and no lines
            ' are written, though the transaction below still begins and commits.
            If rsAvtKont.Podigni(PodigniOpcii.Postoecki, Gr) Then
                For Rr = 0 To UBound(rsAvtKont.Stavki)

                    Dim Daliorg As String = rsAvtKont.Stavki(Rr).DaliOrg

                    ' A per-org-unit account with no unit of its own is repeated for every
                    ' collected unit. For example, NizaOE = {10, 20} gives two rows, for units 10
                    ' and 20, each with amount 0 until summed.
                    If SifPrethOE > -1 AndAlso Daliorg = "D" AndAlso rsAvtKont.Stavki(Rr).Sifra_Oe = "" Then
                        For i = 0 To SifPrethOE
                            DodajRedZaKnz(M, StrTabela, rsAvtKont.Stavki(Rr), NizaOE(i))
                        Next i
                    ElseIf Daliorg = "D" AndAlso rsAvtKont.Stavki(Rr).Sifra_Oe <> "" Then
                        ' An account tied to one unit yields a row only when that unit occurs in
                        ' the payroll, and that row is flagged MoraSovpPoOE = "D".
                        For i = 0 To SifPrethOE
                            If NizaOE(i) = rsAvtKont.Stavki(Rr).Sifra_Oe Then
                                DodajRedZaKnz(M, StrTabela, rsAvtKont.Stavki(Rr), NizaOE(i))
                                StrTabela(M).MoraSovpPoOE = "D"
                            End If
                        Next i
                    Else
                        ' Every other entry gets one row with a blank unit. This includes a
                        ' per-org-unit account with a blank unit when the payroll had no unit
                        ' codes.
                        DodajRedZaKnz(M, StrTabela, rsAvtKont.Stavki(Rr), "")
                    End If

                Next
            End If

            'Spakuvanje na rsstruk do momentalen avtomatski konto vo rsTabela.
            For Rr = 0 To M
                'vode smetka za vkupniot iznos od tekovniot avtomatski konto.
                For R = 0 To UBound(rsStrukPlata)
                    Dim NasliIznos As Boolean = False

                    ' Only payroll rows of the same amount kind are summed. With the firm setting
                    ' "JALVOTIX" only the unit is compared: per-unit rows take amounts of their
                    ' own unit, and other rows take amounts only when their unit is blank.
                    If StrTabela(Rr).KojIznos = rsStrukPlata(R).KojIznos Then
                        If TekParam.ZemiStr("kojafirma") = "JALVOTIX" Then

                            If StrTabela(Rr).DaliOrg = "D" AndAlso StrTabela(Rr).Sifra_OE = rsStrukPlata(R).Sifra_OE Then
                                NasliIznos = True
                            ElseIf StrTabela(Rr).DaliOrg <> "D" AndAlso StrTabela(Rr).Sifra_OE = "" Then
                                NasliIznos = True
                            End If

                        Else


                            ' Otherwise the earnings group and the municipality must match as
                            ' well. For example, a row for kind "3", unit 10, group 01 and
                            ' municipality 5 collects 100 and 50 from two payroll rows with those
                            ' keys, ending at 150.
                            If StrTabela(Rr).DaliOrg = "D" AndAlso StrTabela(Rr).Sifra_OE = rsStrukPlata(R).Sifra_OE AndAlso _
                               StrTabela(Rr).Sif_GrupaZarab = rsStrukPlata(R).Sif_GrupaZarab AndAlso _
                               StrTabela(Rr).Sif_Opstina = rsStrukPlata(R).Sif_Opstina Then
                                NasliIznos = True
                            ElseIf StrTabela(Rr).DaliOrg <> "D" AndAlso StrTabela(Rr).Sifra_OE = "" AndAlso _
                                StrTabela(Rr).Sif_GrupaZarab = rsStrukPlata(R).Sif_GrupaZarab AndAlso _
                                StrTabela(Rr).Sif_Opstina = rsStrukPlata(R).Sif_Opstina Then
                                NasliIznos = True
                            End If
                        End If
                    End If
                    If NasliIznos Then StrTabela(Rr).Iznos = StrTabela(Rr).Iznos + rsStrukPlata(R).Iznos
                Next
            Next

            'Ending cursor2
            '-------------------------------------------------------------------

            Dim RbrZaKnz, RbrZaKnz2 As Integer
            RbrZaKnz = 1
            RbrZaKnz2 = 1

            Dim cmdMaxRbrZaNal As New SqlCommand

            With cmdMaxRbrZaNal
                .Connection = cnKniz
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_MaxRbrZaNalog"

                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Nal", SifNal))
                .Parameters.Add(New SqlParameter("@Broj_Nal", BrNal))
                .Parameters.Add(New SqlParameter("@Max1", SqlDbType.Int))
                .Parameters("@Max1").Direction = ParameterDirection.Output
                ' The output parameters start at 0, so when the journal has no lines yet the
                ' numbering starts from 0.
                .Parameters("@Max1").Value = 0
                .Parameters.Add(New SqlParameter("@Max2", SqlDbType.Int))
                .Parameters("@Max2").Direction = ParameterDirection.Output
                .Parameters("@Max2").Value = 0
                .ExecuteNonQuery()
                RbrZaKnz = Konv.ObjVoInt(.Parameters("@Max1").Value)
                RbrZaKnz2 = Konv.ObjVoInt(.Parameters("@Max2").Value)
            End With

            ' The larger of the two maxima is used, and the number is incremented before each
            ' insert. For example, Max1 = 12 and Max2 = 15 give 15, so the first new line is
            ' numbered 16.
            If RbrZaKnz2 > RbrZaKnz Then RbrZaKnz = RbrZaKnz2


            Dim pom As String = ""
            ' kolkuKol is the zero sent for every currency, base, link and opposite-side amount
            ' that this booking leaves empty.
            Dim kolkuKol As Integer = 0
            ' Every write shares this transaction, and SqlClient requires each command on a
            ' connection with a pending transaction to carry it, so each branch sets .Transaction
            ' = Tr.
            Dim Tr As SqlTransaction = cnKniz.BeginTransaction

            ' cmdStrPlata is reused for the writes and is still set to CommandType.StoredProcedure
            ' from the first read.
            cmdStrPlata.Connection = cnKniz
            For Rr = 0 To M

                ' A row whose summed amount is zero produces no journal line.
                If StrTabela(Rr).Iznos <> 0 Then

                    ' When the row's account equals pom, the amounts are written with
                    ' pl_IzmeniGStavSkr onto the line whose ID is held in GStID, instead of adding
                    ' a new line.
                    If pom.Trim = StrTabela(Rr).Kto_Anal.Trim Then

                        With cmdStrPlata
                            .CommandText = "pl_IzmeniGStavSkr"
                            .Transaction = Tr
                            .Parameters.Clear()
                            .Parameters.Add(New SqlParameter("@GStID", GStID))
                            ' DP picks the side: "D" puts the amount in @Dolzi and "P" puts it in
                            ' @Pobaruva, with zero on the other side. Any other DP value writes
                            ' zero on both sides.
                            If StrTabela(Rr).DP = "D" Then
                                .Parameters.Add(New SqlParameter("@Dolzi", StrTabela(Rr).Iznos))
                            Else
                                .Parameters.Add(New SqlParameter("@Dolzi", kolkuKol))
                            End If
                            If StrTabela(Rr).DP = "P" Then
                                .Parameters.Add(New SqlParameter("@Pobaruva", StrTabela(Rr).Iznos))
                            Else
                                .Parameters.Add(New SqlParameter("@Pobaruva", kolkuKol))
                            End If

                            .Parameters.Add(New SqlParameter("@Dev_Dolzi", kolkuKol))
                            .Parameters.Add(New SqlParameter("@Dev_Pobaruva", kolkuKol))
                            .ExecuteNonQuery()
                        End With
                    Else
                        With cmdStrPlata
                            .Connection = cnKniz
                            .CommandText = "pl_ZacuvajGStav"
                            .Transaction = Tr
                            .Parameters.Clear()
                            .Parameters.Add(New SqlParameter("@GStID", SqlDbType.Int))
                            .Parameters("@GStID").Direction = ParameterDirection.Output
                            .Parameters("@GStID").Value = 0
                            .Parameters.Add(New SqlParameter("@Sifra_Nal", SifNal))
                            .Parameters.Add(New SqlParameter("@Broj_Nal", BrNal))
                            .Parameters.Add(New SqlParameter("@Datum_Nal", DatNal))
                            .Parameters.Add(New SqlParameter("@Datum_Dok", DatNal))

                            ' A blank unit is sent as DBNull, so lines without a unit store NULL
                            ' rather than an empty code.
                            .Parameters.Add(New SqlParameter("@Sifra_OE", IIf(StrTabela(Rr).Sifra_OE = "", DBNull.Value, StrTabela(Rr).Sifra_OE)))
                            .Parameters.Add(New SqlParameter("@FDrugo1", DBNull.Value))
                            .Parameters.Add(New SqlParameter("@FDrugo2", DBNull.Value))
                            .Parameters.Add(New SqlParameter("@FDrugo3", DBNull.Value))
                            .Parameters.Add(New SqlParameter("@Kto_Anal", StrTabela(Rr).Kto_Anal))
                            If StrTabela(Rr).DP = "D" Then
                                .Parameters.Add(New SqlParameter("@Dolzi", StrTabela(Rr).Iznos))
                            Else
                                .Parameters.Add(New SqlParameter("@Dolzi", kolkuKol))
                            End If
                            If StrTabela(Rr).DP = "P" Then
                                .Parameters.Add(New SqlParameter("@Pobaruva", StrTabela(Rr).Iznos))
                            Else
                                .Parameters.Add(New SqlParameter("@Pobaruva", kolkuKol))
                            End If
                            .Parameters.Add(New SqlParameter("@Dev_Dolzi", kolkuKol))
                            .Parameters.Add(New SqlParameter("@Dev_Pobaruva", kolkuKol))
                            .Parameters.Add(New SqlParameter("@Kurs", 1))
                            .Parameters.Add(New SqlParameter("@KojaVal", DBNull.Value))
                            .Parameters.Add(New SqlParameter("@Str_Kto", DBNull.Value))
                            .Parameters.Add(New SqlParameter("@Bazna_Dolzi", kolkuKol))
                            .Parameters.Add(New SqlParameter("@Bazna_Pobaruva", kolkuKol))
                            .Parameters.Add(New SqlParameter("@OdKade", "S"))
                            .Parameters.Add(New SqlParameter("@Sts_Kniz", "N"))
                            .Parameters.Add(New SqlParameter("@KolkuVrski", kolkuKol))

                            RbrZaKnz += 1
                            .Parameters.Add(New SqlParameter("@RbrNalog", RbrZaKnz))


                            ' The description is the amount-kind name set by DodajRedZaKnz, a
                            ' space, and the entered year-month, for example "PIO" followed by the
                            ' text of txtGodMes.
                            .Parameters.Add(New SqlParameter("@Opis", StrTabela(Rr).Opis + " " + Me.txtGodMes.Text))
                            .Parameters.Add(New SqlParameter("@Opis2", ""))
                            .Parameters.Add(New SqlParameter("@Sifra_Div", DBNull.Value))

                            .ExecuteNonQuery()

                            ' The new line's ID is kept in GStID for the update branch.
                            GStID = Convert.ToInt32(.Parameters("@GStID").Value)
                        End With

                    End If

                End If
            Next

            ' Commit runs only when every write succeeded. An exception jumps to the message box
            ' and leaves the transaction uncommitted.
            Tr.Commit()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try

        ' Runs after the Try block whether or not it failed, and PodgKniziGLK then replaces or
        ' extends this text after the call.
        Me.TekstPoraki.Text = resTek.GetStrRob("uspesno")

    End Function

    ''' <summary>
    ''' Appends one row to wStZaKnz, copied from an automatic-account entry, with its unit set to
    ''' Sifra_OE and its amount zeroed for later summing. kk and the array are ByRef, so the caller
    ''' sees both the grown array and the new index. The description follows the amount-kind code,
    ''' and a code other than "1" to "9" or "A" leaves Opis unset.
    ''' </summary>
    Private Sub DodajRedZaKnz(ByRef kk As Integer, ByRef wStZaKnz() As PrenPlata, ByVal TekAvtKontSt As BazaAvtKont.StrAvtKont, ByVal Sifra_OE As String)

        kk = kk + 1
        ReDim Preserve wStZaKnz(kk)

        wStZaKnz(kk).KojIznos = TekAvtKontSt.KojIznos
        wStZaKnz(kk).Kto_Anal = TekAvtKontSt.Kto_anal
        wStZaKnz(kk).Sif_GrupaZarab = TekAvtKontSt.Sif_GrupaZarab
        wStZaKnz(kk).Sif_Opstina = TekAvtKontSt.Sif_Opstina
        wStZaKnz(kk).Iznos = 0
        wStZaKnz(kk).DP = TekAvtKontSt.DP
        wStZaKnz(kk).Sifra_OE = Sifra_OE
        wStZaKnz(kk).DaliOrg = TekAvtKontSt.DaliOrg
        wStZaKnz(kk).MoraSovpPoOE = ""
        Select Case TekAvtKontSt.KojIznos
            Case "1"
                wStZaKnz(kk).Opis = "Neto iznos"
            Case "2"
                wStZaKnz(kk).Opis = "Personalen danok"
            Case "3"
                wStZaKnz(kk).Opis = "PIO"
            Case "4"
                wStZaKnz(kk).Opis = "Zdravstvo"
            Case "5"
                wStZaKnz(kk).Opis = "Vrabotuvanje"
            Case "6"
                wStZaKnz(kk).Opis = "Dopoplnitelno zdr."
            Case "7"
                wStZaKnz(kk).Opis = "Stopanska komora"
            Case "8"
                wStZaKnz(kk).Opis = "Druga komora"
            Case "9"
                wStZaKnz(kk).Opis = "Vodostopanstvo"
            Case "A"
                wStZaKnz(kk).Opis = "Bruto iznos"
        End Select
    End Sub

    ''' <summary>
    ''' Loads the validated firm's record. A nonblank Tek_GodMes_Pres replaces the year-month field,
    ''' and a blank value or a failed load leaves the field as typed.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim gr As Greski
        Dim fir As New BazaFirmi
        If fir.Podigni(Me.lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, gr) Then
            If fir.Tek_GodMes_Pres <> "" Then Me.txtGodMes.Text = fir.Tek_GodMes_Pres
        End If
    End Sub
End Class
