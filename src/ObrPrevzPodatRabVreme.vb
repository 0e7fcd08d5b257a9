' Imports working-time punches into the SQL database and exports the list of employees with cards
' for a card device. IzvrsiObrabotka picks one of two sources by the FirmaOzn parameter. The first
' is a HISTORY table read through the Jet OLE DB provider. The second is a fixed-width Reg.txt
' file produced by a batch file. Both paths check KonfPL for the last import date, map each card
' tag to an employee code, choose an entry/exit code from that employee's previous entry, and save
' the punch through pl_ZacuvajVlezIzlezRabOdFile, using one transaction per punch on the shared
' connection cn. The export button writes Vrab.txt from pl_DajVraboteniSoKArticki and then runs a
' second batch file. Progress and TekstPoraki are shared status outputs for every step.
Imports wTypes5.cTypes5
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO

Partial Public Class ObrPrevzPodatRabVreme
    Inherits ObrOpst

    ''' <summary>
    ''' Given to txtMesec so that its validation errors can be shown; NacrtajEkran makes the form
    ''' its container.
    ''' </summary>
    Private GreskaProv As New ErrorProvider

    Private lblSifra_Firma As New Label
    Private lblImeFirma As New Label

    ''' <summary>
    ''' The selected firm code serves two purposes: it fills the month on the first validation, and
    ''' it is the filter for the employee export.
    ''' </summary>
    Private WithEvents lstSifra_Firma As OpstBridanoComboBox = _
    New OpstBridanoComboBox("Firmi", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)

    Private lblMesec As New Label
    Private WithEvents txtMesec As New txtGodinaMesec(GreskaProv)

    Private lblDatIsp As New Label
    ''' <summary>
    ''' Read by position as dd.mm.yyyy and turned into the yyyymmdd end date of the import; any text
    ''' shorter than 10 characters makes Substring throw.
    ''' </summary>
    Private WithEvents txtDatIsp As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    ''' <summary>
    ''' Ensures the firm lookup in lstSifra_Firma_Validated runs only once per form instance; later
    ''' changes of firm no longer refill the month.
    ''' </summary>
    Private wPrvoVl As Boolean = True
    Private grboxOsn As New GroupBox
    Private WithEvents cmdBrowse As New Button

    Private OFD As New OpenFileDialog
    Dim Pateka As String

    Private WithEvents Progress As New ProgressBar
    Private WithEvents cmdVnesiKartRab As New Button
    ''' <summary>
    ''' A form-level dataset that is Reset after every export attempt, so each click starts from an
    ''' empty set.
    ''' </summary>
    Private dsCsvPoed As New DataSet
    Dim mCSV As New CSVData
    ''' <summary>
    ''' Base name of the export file, which is written as Vrab.txt inside PatekaCentrala.
    ''' </summary>
    Dim strImeFileSumar As String = "Vrab"
    Private mseparator As Char = " "
    Private mTextQualifier As Char = " "

    Sub New(ByVal AktMoznost As String)
        MyBase.New("", AktMoznost)
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#Region "Load"

    Protected Overrides Function ImeObrabotka() As String
        ImeObrabotka = "PREVZEMAWE PODATOCI ZA RAB.VREME"
    End Function

    Protected Overrides Function ImaDodOpc() As Boolean
        ImaDodOpc = True
    End Function

    ''' <summary>
    ''' Lays out the firm picker, the date field and the export button in that order. The progress
    ''' bar is added straight to Controls, outside the generated group, and DrugoLoad gives it a
    ''' fixed position.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("meni-promcena", 380, LorriBex.fontTekNum, 9, 880)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovBezGroup()

        NadoluTekMe(0.7)
        DodPoleOpisMe("m-siffirma", 20, lblSifra_Firma, lstSifra_Firma, lblImeFirma, 20)

        DodPoleMe("m-datum", 8, lblDatIsp, txtDatIsp)

        DodButtonMe("m-vnkartrab", 15, cmdVnesiKartRab)

        ZavrsiNovBezGroup()

        Controls.AddRange(New Control() {Progress})


    End Sub

    ''' <summary>
    ''' Preselects the default firm only when TekParam.DefFirma is set.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        If TekParam.DefFirma <> "" Then lstSifra_Firma.NajdiPrikazi(TekParam.DefFirma, TekParam.DefImeFirma)

        With Progress
            .BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            .Width = 30
            .Text = "..."

            .Top = 250
            .Left = 50
            ' The Size set here is applied after Width within the same With block, so the bar ends
            ' up 200 by 16 rather than 30 wide.
            .TabStop = False : .Size = New Drawing.Size(200, 16) : .Step = 1 : .TabIndex = 102
        End With

        TekstPoraki.Font = New Font(LorriBex.fontTekLat, LorriBex.fontGol)
        cmdVnesiKartRab.TabStop = False

    End Sub


    Protected Overrides Function TocnaVisina() As Integer
        TocnaVisina = 550
    End Function

#End Region

    ''' <summary>
    ''' Only the two recognised FirmaOzn values start an import; with any other value the message
    ''' box is simply cleared to white and nothing is read.
    ''' </summary>
    Protected Overrides Sub IzvrsiObrabotka()
        TekstPoraki.Text = ""
        TekstPoraki.BackColor = System.Drawing.Color.White
        If TekParam.ZemiStr("FirmaOzn").Trim = "MIK" Then
            ProcitajFileRabVreme()
        ElseIf TekParam.ZemiStr("FirmaOzn").Trim = "PKB" Then
            ProcitajFileRabVremePKB()
        End If
    End Sub

    Protected Overrides Sub NaknPoPotv()
        ActiveControl = lstSifra_Firma
    End Sub

    Protected Overrides Function DefMeniLevo() As String()
        DefMeniLevo = New String() {"", "a-zarabeden", "a-ispllisti"}
    End Function

    ''' <summary>
    ''' Copies the firm's Tek_GodMes_Pres into txtMesec only when the firm record loads and that
    ''' value is non-empty. wPrvoVl is cleared even when the load fails, so there is no retry.
    ''' </summary>
    Private Sub lstSifra_Firma_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSifra_Firma.Validated
        Dim Gr As Greski
        If wPrvoVl Then
            Dim BF As New BazaFirmi
            If BF.Podigni(lstSifra_Firma.SelektiranaSifra, PodigniOpcii.Postoecki, Gr) Then
                If BF.Tek_GodMes_Pres <> "" Then txtMesec.Text = BF.Tek_GodMes_Pres
            End If
            wPrvoVl = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the OLE DB source, reads the rows between the last import date and the chosen end
    ''' date, and hands them to ZapisiPodatociVoBaza. Every failure shows a message or pauses, then
    ''' leaves the sub.
    ''' </summary>
    Private Sub ProcitajFileRabVreme()

        Dim AccessCn As New OleDbConnection

        Dim DatumKrajen As String
        Dim PoslDatePrevz As String

        Dim strdat As String
        strdat = Konv.ObjVoStr(txtDatIsp.Text) '22.01.2006
        ' 20060122
        DatumKrajen = strdat.Substring(6, 4) + strdat.Substring(3, 2) + strdat.Substring(0, 2)

        If NapraviAccessKonekcija(AccessCn) Then


            Dim dsAccess As DataSet
            Dim daAccess As OleDbDataAdapter
            Dim cmd As OleDbCommand

            ' ' Do koj datum da gi zeme podatocite
            If VcitajPosledenIdPrevz(Nothing, PoslDatePrevz) Then
                cmd = New OleDbCommand()
                daAccess = New OleDbDataAdapter()
                dsAccess = New DataSet()
                ' Keeps only the first 8 characters so the value has the same form as DatumKrajen,
                ' e.g. a value starting 20060115 becomes 20060115.
                If PoslDatePrevz.Length > 8 Then
                    PoslDatePrevz = PoslDatePrevz.Substring(0, 8)
                End If

                With cmd
                    .Connection = AccessCn
                    .CommandType = CommandType.Text
                    ' With no previous import date, everything up to the end date is taken.
                    ' Otherwise both ends of the range are inclusive, so rows from the last import
                    ' day are read again.
                    If PoslDatePrevz = "" Then
                        .CommandText = "SELECT * FROM HISTORY WHERE EDOOR='Kapija' AND EDATE <=?"
                        ' OLE DB parameters bind by position to the ? marks, so the order of
                        ' AddWithValue calls must match their order in the text; the names are
                        ' ignored.
                        .Parameters.AddWithValue("@EDATE", DatumKrajen)
                    Else
                        .CommandText = "SELECT * FROM HISTORY WHERE EDOOR='Kapija" + _
                                       "' AND EDATE >=?" + _
                                       " AND EDATE<=?"
                        .Parameters.AddWithValue("@EDATEOD", PoslDatePrevz)
                        .Parameters.AddWithValue("@EDATEDO", DatumKrajen)
                    End If
                End With

                daAccess.SelectCommand = cmd

                Dim popraten As Integer

                Try
                    TekstPoraki.Text = resTek.GetString("citamacc")
                    ' DoEvents repaints the message before the 2 second pause, which blocks the UI
                    ' thread.
                    System.Windows.Forms.Application.DoEvents()
                    Threading.Thread.Sleep(2000)


                    daAccess.Fill(dsAccess)
                    popraten = dsAccess.Tables(0).Rows.Count

                Catch ex As Exception
                    TekstPoraki.Text = resTek.GetString("greskacitamacc")
                    System.Windows.Forms.Application.DoEvents()
                    Threading.Thread.Sleep(2000)

                    Exit Sub
                End Try
                ' The maximum is set to the row count because ZapisiPodatociVoBaza steps the bar
                ' once per row.
                Progress.Value = 0 : Progress.Maximum = popraten

                ' kliknati mockoc
                TekstPoraki.Text = resTek.GetString("prevz") & " " & _
                    popraten.ToString() & " " & resTek.GetString("zapisi")
                System.Windows.Forms.Application.DoEvents()

                ' zapisi vo baza
                If popraten > 0 Then


                    ' ZapisiPodatociVoBaza shows its own final or error message, so nothing more
                    ' is displayed here.
                    If ZapisiPodatociVoBaza(dsAccess) Then
                        Exit Sub
                    End If

                End If

            Else
                System.Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(2000)
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True only when KonfPL has at least one row; PoslDatePrevz then holds that row's
    ''' PoslDatPrevz. An empty table or any exception returns False and leaves PoslDatePrevz as an
    ''' empty string. The command runs on the shared cn, which must already be open.
    ''' </summary>
    Public Shared Function VcitajPosledenIdPrevz(ByVal Trans As SqlTransaction, ByRef PoslDatePrevz As String) As Boolean

        Dim r As SqlDataReader
        Dim cmd As New SqlCommand
        PoslDatePrevz = ""
        Dim IsReaderOpen As Boolean = False
        Dim NajdeniPodatoci As Boolean = False

        Try

            With cmd
                .Connection = cn
                ' A command on a connection that has a pending local transaction must be enlisted
                ' in it, so callers in mid-transaction pass Trans.
                If Trans IsNot Nothing Then .Transaction = Trans
                .CommandType = CommandType.Text
                .CommandText = "SELECT * FROM KonfPL"
                r = .ExecuteReader
                IsReaderOpen = True
            End With

            With r
                If .Read Then
                    PoslDatePrevz = Konv.ObjVoStr(r("PoslDatPrevz"))
                    NajdeniPodatoci = True
                End If
                .Close()
            End With

        Catch sex As Exception
            If IsReaderOpen Then r.Close()
            NajdeniPodatoci = False
        End Try

        Return NajdeniPodatoci

    End Function

    Private Function NapraviAccessKonekcija(ByRef AccessCn As OleDbConnection) As Boolean

        Dim strKonekcija As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=#####\EVENT.mdb;User Id=admin;Password=;"

        ' Replaces the ##### marker with PatekaCentrala, so EVENT.mdb is opened from that folder.
        strKonekcija = Replace(strKonekcija, "#####", TekParam.PatekaCentrala, 1, -1)
        AccessCn.ConnectionString = strKonekcija
        Try
            TekstPoraki.Text = "Kreiram Konekcija kon bazata..."
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(2000)
            AccessCn.Open()

            Return True
        Catch ex As Exception
            TekstPoraki.Text = "GRE{KA vo kreirawe na konekcijata"
            TekstPoraki.BackColor = Color.Red
            TekstPoraki.ForeColor = Color.Black
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(2000)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Each row gets its own transaction, and the card lookup and the code decision run inside it.
    ''' Rows already committed therefore stay saved if a later row fails. Only a SqlException is
    ''' caught, because ex is declared with that type; any other exception propagates to the caller.
    ''' </summary>
    Private Function ZapisiPodatociVoBaza(ByVal ds As DataSet) As Boolean

        Dim cmd As New SqlCommand
        Dim DatumPromena As Date
        Dim DatumTekst As String
        Dim den, CasStr1 As String
        Dim StrKod As String
        Dim cgod, cmes, cchas, cmin, csek As String
        Dim K As Integer
        Dim SifraRab As String
        Dim StrCas As String
        Dim Okej As Boolean = False
        K = 0
        cgod = ""
        cmes = ""
        den = ""
        cchas = ""
        cmin = ""
        csek = ""
        Dim ETAG As String
        Dim EINOUT As String
        Dim i As Integer
        Dim ex As SqlException
        Dim Trans As SqlTransaction
        Try


            For i = 0 To ds.Tables(0).Rows.Count - 1

                ' SqlConnection allows just one local transaction at a time, so every path below
                ' commits before the next iteration begins another.
                Trans = cn.BeginTransaction()
                With cmd
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_ZacuvajVlezIzlezRabOdFile"
                    .CommandTimeout = 60
                    .Transaction = Trans

                End With

                StrCas = Konv.ObjVoStr(ds.Tables(0).Rows(i)("EDATE"))
                ETAG = Konv.ObjVoStr(ds.Tables(0).Rows(i)("ETAG"))

                SifraRab = NajdiSifraRabotnikOdKarticka(Trans, ETAG)
                DatumTekst = Konv.ObjVoStr(ds.Tables(0).Rows(i)("EDATE")).Trim
                CasStr1 = Konv.ObjVoStr(ds.Tables(0).Rows(i)("ETIME")).Trim
                EINOUT = Konv.ObjVoStr(ds.Tables(0).Rows(i)("EINOUT")).Trim


                Try
                    ' EDATE is read as yyyymmdd and ETIME as hhmmss, e.g. 20060122 and 083015 give
                    ' 2006-01-22 and 08:30:15. If either is too short, the punch falls back to
                    ' today at midnight.
                    cgod = DatumTekst.Substring(0, 4)
                    cmes = DatumTekst.Substring(4, 2)
                    den = DatumTekst.Substring(6, 2)
                    cchas = CasStr1.Substring(0, 2)
                    cmin = CasStr1.Substring(2, 2)
                    csek = CasStr1.Substring(4, 2)
                    DatumTekst = cgod & "-" & cmes & "-" & den
                    CasStr1 = cchas & ":" & cmin & ":" & csek

                    DatumPromena = DatVre.NapraviDatumVreme(DatumTekst, CasStr1)
                Catch ex1 As Exception
                    DatumPromena = Date.Today
                End Try


                StrKod = ProveriKodPosledenVnesNaRabotnik(SifraRab, DatumPromena, Trans)
                ' BEGIN za svaki slog
                With cmd
                    ' A row is saved only when both the card maps to an employee and a code was
                    ' chosen. Otherwise the empty transaction is committed, and K counts saved
                    ' rows only.
                    If StrKod <> "" And SifraRab <> "" Then
                        .Parameters.Clear()
                        .Parameters.Add(New SqlParameter("@Sifra_rab", SifraRab))
                        .Parameters.Add(New SqlParameter("@Datum", DatumPromena))
                        .Parameters.Add(New SqlParameter("@Kod", StrKod))
                        .ExecuteNonQuery()
                        K = K + 1
                        Trans.Commit()
                    Else
                        Trans.Commit()
                    End If
                    System.Windows.Forms.Application.DoEvents()
                    ' END za svaki slog
                    Progress.Value = Progress.Value + 1

                End With
            Next

            ' Appended to the row-count message that was set before the write started.
            TekstPoraki.Text &= resTek.GetString("gotovo") & " " & _
                K.ToString() & " " & resTek.GetString("zapisi")
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(2000)
            Okej = True
        Catch ex
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            TekstPoraki.Text = resTek.GetString("greskazapisi")

        End Try

        Return Okej

    End Function

    ''' <summary>
    ''' Calls pl_NajdiSifraRabotnikOdKarticka with the card tag and returns Sifra_rab from the first
    ''' row. It returns an empty string when no row comes back or the call fails, and callers treat
    ''' that as an unknown card.
    ''' </summary>
    Public Shared Function NajdiSifraRabotnikOdKarticka(ByVal Trans As SqlTransaction, _
                                                        ByVal ETAG As String) As String
        Dim r As SqlDataReader
        Dim cmd As New SqlCommand
        Dim OpenSqlReader As Boolean
        Dim najden As Boolean
        Dim SifraVraboten As String
        SifraVraboten = ""
        OpenSqlReader = False
        najden = False


        Try

            With cmd
                .Connection = cn
                If Trans IsNot Nothing Then .Transaction = Trans
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_NajdiSifraRabotnikOdKarticka"
                .Parameters.Add(New SqlParameter("@Sifra", ETAG))

                r = .ExecuteReader


                OpenSqlReader = True
            End With


            With r
                If .Read Then

                    SifraVraboten = Konv.ObjVoStr(r("Sifra_rab"))
                    najden = True
                End If
                .Close()
            End With

        Catch ex As Exception

            If OpenSqlReader Then r.Close()
            najden = False
        End Try
        Return SifraVraboten
    End Function

    ''' <summary>
    ''' Chooses the code for a new punch from the employee's latest entry as returned by
    ''' pl_DajKodZaVraboten, using the minutes RSM between that entry and DatumVreme. An empty
    ''' result means the punch is skipped.
    ''' </summary>
    Public Shared Function ProveriKodPosledenVnesNaRabotnik(ByVal Sifra As String, _
                                                            ByVal DatumVreme As Date, _
                                                            ByVal Trans As SqlTransaction) As String

        Dim r As SqlDataReader
        Dim cmd As New SqlCommand
        Dim kod As String
        Dim DatumPoslVnes As Date
        Dim PosledenKod As String
        Dim OpenSqlReader As Boolean
        Dim NajdenVnes As Boolean
        NajdenVnes = False
        kod = ""
        OpenSqlReader = False

        Try

            With cmd
                .Connection = cn
                If Trans IsNot Nothing Then .Transaction = Trans
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_DajKodZaVraboten"
                .Parameters.Add(New SqlParameter("@Sifra", Sifra))
                .Parameters.Add(New SqlParameter("@DatumVreme", DatumVreme))
                r = .ExecuteReader


                OpenSqlReader = True
            End With


            With r
                If .Read Then
                    NajdenVnes = True
                    DatumPoslVnes = Convert.ToDateTime(r("Datum"))
                    PosledenKod = Konv.ObjVoStr(r("Kod")).ToUpper
                End If
                .Close()
            End With

        Catch ex As Exception

            If OpenSqlReader Then r.Close()
        End Try

        ' If the lookup found nothing or failed, the code is D. A punch within 2 minutes either
        ' way of the latest entry returns empty and is not saved.
        If NajdenVnes Then
            Dim RSM As Long
            Dim CmdLokInce As SqlCommand

            Dim DatumPoslDen As Date
            Dim RSMDen As Long
            RSM = 0

            ' Vratih minuti razlika
            RSM = DateDiff(DateInterval.Minute, DatumPoslVnes, DatumVreme)
            '600 minuti = 10 casa
            If Math.Abs(RSM) <= 2 Then
                kod = ""
                Return kod
            End If

            ' After I, e.g. a last entry at 08:00 and a punch at 19:00 gives RSM 660, which is
            ' above 600, so D; a punch at 12:00 gives 240, so V.
            If PosledenKod = "I" Then
                If RSM > 600 Then
                    kod = "D"
                Else
                    kod = "V"
                End If

            ElseIf PosledenKod = "Z" Then
                kod = "D"

            ElseIf PosledenKod = "D" Then
                ' After D, e.g. 08:00 to 14:00 gives RSM 360, which lies between 300 and 900, so
                ' Z. 08:00 to 08:10 gives 10, so I. Exactly 900 matches neither test and also
                ' gives I.
                If RSM > 300 AndAlso RSM < 900 Then
                    kod = "Z"
                ElseIf RSM > 900 Then
                    kod = "D"
                Else
                    kod = "I"
                End If

            ElseIf PosledenKod = "V" Then

                ' The TOP 1 row is the latest "D" entry. A
                ' missing row makes Convert.ToDateTime return DateTime.MinValue from Nothing, and
                ' RSMDen becomes very large.
                CmdLokInce = New SqlCommand( _
                    "Select  TOP 1 Datum FROM VlezIzlezRab WHERE Sifra_Rab=@Sifra" + _
                    " AND Kod='D' AND Datum < GetDate() ORDER BY Datum DESC", _
                    cn, Trans)
                CmdLokInce.Parameters.AddWithValue("@Sifra", Sifra)
                ' Runs inside Trans and takes the latest D before the server's current time, not
                ' before DatumVreme.
                DatumPoslDen = Convert.ToDateTime(CmdLokInce.ExecuteScalar())

                RSMDen = 0
                RSMDen = DateDiff(DateInterval.Minute, DatumPoslDen, DatumVreme)

                ' RSMDen measures from the latest D, but the D branch below tests RSM, the time
                ' since the latest entry of any code.
                If RSMDen > 300 AndAlso RSMDen < 600 Then

                    kod = "Z"
                ElseIf RSM > 840 Then
                    kod = "D"
                Else
                    kod = "I"
                End If


            Else
                ' Any other latest code, including an empty Kod, gives D after more than 300
                ' minutes and Z otherwise.
                If RSM > 300 Then kod = "D" Else kod = "Z"
            End If
        Else
            kod = "D"
        End If

        Return kod
    End Function

#Region " Zemanje od txtFile txtvrabotenCentral"

    ''' <summary>
    ''' Runs CITAJURED.BAT and waits for it to finish, then, only if KonfPL can be read, loads
    ''' Reg.txt line by line into StavkiVrab and passes the array to ZapisiPodatociVoBazaPKB.
    ''' </summary>
    Private Sub ProcitajFileRabVremePKB()


        Dim PoslDatePrevz As String
        Dim r As System.IO.StreamReader

        Dim St As String = "" ' stavka
        Dim BrStavki As Integer = 0 ' broj stavki
        ' Starting capacity of StavkiVrab; it grows by 50 slots whenever the line count passes it.
        Dim BrRedovi As Integer = 1000
        Dim StavkiVrab() As Stavki

        Dim strBat As String = ""

        Dim stPrethodenZap As String = ""
        Dim strdat As String

        strdat = Konv.ObjVoStr(txtDatIsp.Text) '22.01.2006
        ' 20060122
        Dim DatumKrajen As String = strdat.Substring(6, 4) + strdat.Substring(3, 2) + strdat.Substring(0, 2)

        ' najprvo Strelaj BAT file
        strBat = TekParam.PatekaCentrala + "\CITAJURED.BAT"


        ' With Wait set to True and no timeout, Shell blocks until the batch file exits.
        Shell(strBat, vbMaximizedFocus, True)
        MsgBox("Uredot e procitan! Reg.txt e kreiran!")

        Try

            If VcitajPosledenIdPrevz(Nothing, PoslDatePrevz) Then
                If PoslDatePrevz.Length > 8 Then
                    PoslDatePrevz = PoslDatePrevz.Substring(0, 8)
                End If

                ReDim StavkiVrab(BrRedovi)
                ' kliknati mockoc
                TekstPoraki.Text = resTek.GetString("citamacc")
                ' Encoding.Default is the system ANSI code page, so the file must be written in
                ' that code page.
                r = New System.IO.StreamReader(TekParam.PatekaCentrala + "\Reg.txt", System.Text.Encoding.Default)

                While r.Peek >= 0

                    St = r.ReadLine()
                    System.Windows.Forms.Application.DoEvents()
                    ' Incremented before the line is stored, so the first line goes to slot 1.
                    BrStavki += 1

                    ' A wrong length is only reported. A line shorter than 37 characters then
                    ' throws in Substring, which jumps to the Catch below and stops the import.
                    If St.Length <> 40 Then
                        MsgBox("Greska vo dol~ina redot" & BrStavki)
                    End If

                    If BrStavki > BrRedovi Then
                        BrRedovi = BrRedovi + 50
                        ReDim Preserve StavkiVrab(BrRedovi)
                    End If

                    ' A line identical to the previous one is skipped, but BrStavki still counts
                    ' it. Its slot stays a default Stavki with Nothing fields, and the count shown
                    ' to the user includes it.
                    If St <> stPrethodenZap Then
                        With StavkiVrab(BrStavki)

                            ' Fixed columns: card in characters 0 to 13, code in 15 to 16, time in
                            ' 18 to 22, and date in 27 to 36.
                            .Karticka = St.Substring(0, 14)
                            .Datum = St.Substring(27, 10)
                            .Vreme = St.Substring(18, 5)
                            .Kod = St.Substring(15, 2)
                            stPrethodenZap = St
                        End With
                    End If

                End While
                ' Trims the array to 0..BrStavki.
                ReDim Preserve StavkiVrab(BrStavki)
            Else
                TekstPoraki.Text = resTek.GetString("greskacitamacc")
                TekstPoraki.BackColor = Color.Red
                TekstPoraki.ForeColor = Color.Black
                System.Windows.Forms.Application.DoEvents()
                Exit Sub
            End If
        Catch ex As Exception

            MsgBox(ex.Message)
            Exit Sub

        Finally
            ' The Finally also runs on the Exit Sub inside the Try; r is Nothing when the failure
            ' came before the file was opened.
            If Not r Is Nothing Then r.Close()
        End Try


        Progress.Value = 0 : Progress.Maximum = BrStavki

        ' kliknati mockoc
        TekstPoraki.Text = resTek.GetString("prevz") & " " & BrStavki.ToString() & " " & _
           resTek.GetString("zapisi")
        System.Windows.Forms.Application.DoEvents()
        ' Ovie Podatoci zapisi ih vo Baza
        If BrStavki > 0 Then
            If ZapisiPodatociVoBazaPKB(StavkiVrab) Then
                Exit Sub
            Else
                TekstPoraki.Text = resTek.GetString("nezappod")
                TekstPoraki.BackColor = Color.Red
                TekstPoraki.ForeColor = Color.Black
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the Reg.txt items exactly as ZapisiPodatociVoBaza saves database rows: one transaction
    ''' per item, with only a SqlException caught.
    ''' </summary>
    Private Function ZapisiPodatociVoBazaPKB(ByVal wStavki() As Stavki) As Boolean

        Dim cmd As New SqlCommand
        Dim DatumPromena As Date
        Dim DatumTekst As String
        Dim den, CasStr1 As String
        Dim StrKod As String
        Dim cgod, cmes, cchas, cmin, csek As String
        Dim K As Integer
        Dim SifraRab As String
        Dim StrCas As String
        Dim Okej As Boolean = False
        K = 0
        cgod = ""
        cmes = ""
        den = ""
        cchas = ""
        cmin = ""
        csek = ""
        Dim ETAG As String
        Dim EINOUT As String
        Dim i As Integer
        Dim ex As SqlException
        Dim Trans As SqlTransaction
        Try


            ' The reader fills slots 1 to UBound; slot 0 stays empty.
            For i = 1 To UBound(wStavki)
                Trans = cn.BeginTransaction()
                With cmd
                    .Connection = cn
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "pl_ZacuvajVlezIzlezRabOdFile"
                    .CommandTimeout = TekOpc.TimeOutOgromen
                    .Transaction = Trans

                End With

                StrCas = Konv.ObjVoStr(wStavki(i).Datum)
                ETAG = Konv.ObjVoStr(wStavki(i).Karticka)

                SifraRab = NajdiSifraRabotnikOdKarticka(Trans, ETAG)
                DatumTekst = Konv.ObjVoStr(wStavki(i).Datum).Trim
                CasStr1 = Konv.ObjVoStr(wStavki(i).Vreme).Trim
                EINOUT = Konv.ObjVoStr(wStavki(i).Kod).Trim

                Try
                    ' Date is read as dd.mm.yyyy and time as hh:mm with seconds set to 00, e.g.
                    ' 22.01.2006 and 08:30 give 2006-01-22 and 08:30:00.
                    cgod = DatumTekst.Substring(6, 4)
                    cmes = DatumTekst.Substring(3, 2)
                    den = DatumTekst.Substring(0, 2)
                    cchas = CasStr1.Substring(0, 2)
                    cmin = CasStr1.Substring(3, 2)
                    csek = "00"
                    DatumTekst = cgod & "-" & cmes & "-" & den
                    CasStr1 = cchas & ":" & cmin & ":" & csek

                    DatumPromena = DatVre.NapraviDatumVreme(DatumTekst, CasStr1)
                Catch ex1 As Exception
                    DatumPromena = Date.Today
                End Try


                StrKod = ProveriKodPosledenVnesNaRabotnik(SifraRab, DatumPromena, Trans)
                ' BEGIN za svaki slog
                If SifraRab = "" Then
                    Trans.Commit()
                Else
                    With cmd
                        If StrKod = "" Then
                            Trans.Commit()
                            System.Windows.Forms.Application.DoEvents()
                            ' Each punch skipped for an empty code adds a 2 second pause to the
                            ' run.
                            System.Threading.Thread.Sleep(2000)
                        Else
                            .Parameters.Clear()
                            .Parameters.Add(New SqlParameter("@Sifra_rab", SifraRab))
                            .Parameters.Add(New SqlParameter("@Datum", DatumPromena))
                            .Parameters.Add(New SqlParameter("@Kod", StrKod))
                            .ExecuteNonQuery()
                            K = K + 1
                            Trans.Commit()

                        End If
                    End With
                End If
                Progress.Value = Progress.Value + 1
            Next

            ' kliknati mockoc
            TekstPoraki.Text = resTek.GetString("gotovo1") & " " & _
                K.ToString() & " " & resTek.GetString("zapisi")
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(2000)
            Okej = True
        Catch ex
            If Trans IsNot Nothing AndAlso Trans.Connection IsNot Nothing Then Trans.Rollback()
            TekstPoraki.Text = resTek.GetString("greskazapisi")
        End Try

        Return Okej

    End Function
#End Region

    ''' <summary>
    ''' Fills dsCsvPoed with the selected firm's employees that have cards, writes them to Vrab.txt
    ''' in PatekaCentrala, then runs ZAPISVOURED.BAT and waits for it. The folder is created first
    ''' if it is missing.
    ''' </summary>
    Private Sub cmdVnesiKartRab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                                                                Handles cmdVnesiKartRab.Click
        Dim Naslov As String = "Pripremi Podatoci rab"
        Dim cmd As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim StrPateka As String = TekParam.PatekaCentrala
        TekstPoraki.Text = ""
        TekstPoraki.BackColor = Color.White


        If Not System.IO.Directory.Exists(StrPateka) _
         Then System.IO.Directory.CreateDirectory(StrPateka)

        Try


            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_DajVraboteniSoKArticki"
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", lstSifra_Firma.SelektiranaSifra()))
            End With

            da.SelectCommand = cmd
            da.Fill(dsCsvPoed)

        Catch ex As Exception
            TekstPoraki.AppendText(vbCrLf & Naslov & ": " & ex.Message)
            ' Without the list no file is written and the device keeps the cards it has.
            dsCsvPoed.Reset()
            Exit Sub
        End Try

        Try
            ' dsCsvPoed is a form field, so it is Reset after the write attempt. Otherwise the next click's
            ' Fill would add rows to the old ones.
            mCSV.CSVDataSet = dsCsvPoed
            mCSV.Separator = mseparator

            SaveAsCSVIndex(StrPateka & "\" & strImeFileSumar & ".txt", dsCsvPoed)

        Catch ex As Exception
            TekstPoraki.AppendText(vbCrLf & "GRESKA PRI EKSPORT: " & "Pripremi" & " " & _
                                    strImeFileSumar & ".txt!" & vbCrLf)
            TekstPoraki.AppendText("GRESKA: " & ex.Message & vbCrLf)
            TekstPoraki.ScrollToCaret()
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        Finally
            dsCsvPoed.Reset()
        End Try
        ' Reached only after a successful write, because the Catch leaves the sub; the Finally
        ' still resets the dataset in both cases.
        TekstPoraki.Text += "Gotovo. Kreiran e " & strImeFileSumar & ".txt"

        Dim strBat As String
        strBat = TekParam.PatekaCentrala + "\ZAPISVOURED.BAT"
        ' zapisi vo Baza

        Shell(strBat, vbMaximizedFocus, True)
        MsgBox("Zapi[ano vo ured!")
    End Sub

    ''' <summary>
    ''' Writes one line per row of every table, with the column values joined without any separator;
    ''' DBNull values become empty text. A Nothing dataset writes no file. StreamWriter replaces any
    ''' existing file and writes UTF-8.
    ''' </summary>
    Public Sub SaveAsCSVIndex(ByVal sCSVFile As String, ByVal dsCsv As DataSet)
        ' Create an instance of StreamWriter to write text to a file.    
        Dim a As Integer
        If dsCsv Is Nothing Then
            Exit Sub
        End If

        Dim sw As StreamWriter = New StreamWriter(sCSVFile)
        ' Add some text to the file.
        Dim roItem As System.Data.DataRow
        Dim i As Integer
        Dim strRow As String

        Try
            For i = 0 To dsCsv.Tables.Count - 1
                For Each roItem In dsCsv.Tables(i).Rows
                    ' build the rows
                    strRow = ""
                    For a = 0 To dsCsv.Tables(i).Columns.Count - 1
                        strRow += roItem(a).ToString()

                    Next
                    'Write them   
                    sw.WriteLine(strRow)
                Next
            Next

            sw.Flush()
        Finally
            ' Close the file
            sw.Close()
        End Try
        sw = Nothing
    End Sub

    ''' <summary>
    ''' One Reg.txt line, with each field a fixed-position substring of that line.
    ''' </summary>
    Public Structure Stavki
        Public Sifra_rab As Integer
        Public Karticka As String
        Public Datum As String
        Public Vreme As String
        Public Kod As String
    End Structure
End Class
