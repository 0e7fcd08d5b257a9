' Imports a monthly hours sheet from an Excel workbook and books it as earnings entries for each
' listed worker, in the month typed on the form. IzvrsiObrabotka first builds an empty 20-column
' text table. ProtrcajZapameti then opens the first worksheet through Excel automation and copies
' each data row into both the StructExcel array and that table. ZapisiVoGrid walks the array: it
' clears the month for the firm of the first row's worker, then writes stored-procedure rows for
' each worker it can load. Every database call runs in its own transaction and commits on its own,
' so a failure partway through leaves the earlier rows written.
Imports System
Imports System.Drawing
Imports System.Threading
Imports System.Globalization
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Screen and processing logic for the hours import, built by overriding the hooks of its base
''' form; the constructor passes an empty string and AktMoznost to the base constructor before
''' laying out controls.
''' </summary>
Public Class ObrImpZarabObdedor
    ''' <summary>
    ''' One worksheet row, kept as the text Excel displays. The fields follow column order 1 to 20,
    ''' exactly as DodajPoleVoAc_Tip2 assigns them.
    ''' </summary>
    Public Structure StructExcel
        Public SifraRab As String
        Public Ime As String
        Public Prezime As String
        Public VkRabDen As String
        Public VkRabSat As String
        Public OdRabDen As String
        Public OdRabSat As String
        Public PrDen As String
        Public PrCas As String
        Public RDen As String
        Public RCas As String
        Public BolDen As String
        Public BolCas As String
        Public PrekCas As String
        Public Dod As String
        Public NerDenCas As String
        Public PrazCas As String
        Public NokCas As String
        Public OrgEd As String
        Public RabVre As String
    End Structure
    ''' <summary>
    ''' Filled by ProtrcajZapameti and trimmed to the data rows only. It is an empty array when
    ''' nothing was read or reading failed.
    ''' </summary>
    Dim wImport() As StructExcel
    Private GreskaProv As New ErrorProvider
    ''' <summary>
    ''' Only seeds the path box with "c:\" when the screen is drawn.
    ''' </summary>
    Private PatekaZaFajlovi As String
    Private lblArt As New Label
    ''' <summary>
    ''' Points at the table of the DataSet built for the current run; ProtrcajZapameti appends one
    ''' row per data row.
    ''' </summary>
    Dim wTabela As New DataTable
    Dim dirBrowser As New OpenFileDialog
    Private WithEvents cmdImportNew As New Button

    Dim grboxOpc As New GroupBox
    Dim lblNestoGledaj As New Label, lbltxtNestoGledaj As New Label
    Dim lblBrojac As New Label, lbltxtBrojac As New Label

    Dim lblPateka As New Label
    Dim Pateka As String = ""

    Dim lblMesec As New Label
    ''' <summary>
    ''' Its text goes unchanged as GodMes to every delete and write, so it picks the month that is
    ''' cleared and refilled.
    ''' </summary>
    Private WithEvents txtMesec As New txtGodinaMesec(GreskaProv)
    Private WithEvents txtPatekaExcel As New OpstTextBox
    Private WithEvents cmdBrowFile As New Button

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
        Return True
    End Function
    Protected Overrides Sub NacrtajEkran()
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("a-impartexcelweld", 380, LorriBex.fontTekNum, 9, 880)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)

        NovContainer(pnlLev)
        NovBezGroup()
        KonfPrvGoreY = 35

        NovBezGroup()
        DodPoleMe("m-godmes", 7, lblMesec, txtMesec)
        ZavrsiNovBezGroup()

        ' -------- NOV GROUP -----------------------------
        NovGroup(grboxOpc)

        ' ---------------------------------
        DodPole(PrefixNeKod + "File", 22, lblPateka, txtPatekaExcel)
        lblPateka.AutoSize = True
        PatekaZaFajlovi = "c:\"

        ' The path box is moved 100 pixels left and made taller, to leave room for the browse
        ' button placed at its right.
        txtPatekaExcel.Font = New Font(LorriBex.fontTekNum, 9)
        txtPatekaExcel.Text = PatekaZaFajlovi
        txtPatekaExcel.Location = New Point(txtPatekaExcel.Location.X - 100, txtPatekaExcel.Location.Y)
        txtPatekaExcel.Height += 15
        DodPoleDesnoBezLbl(6, cmdBrowFile, lblPateka, 30)
        With cmdBrowFile
            .Text = "..."
            .BackColor = Color.LightGray
            .TabStop = False
        End With

        NadoluTek(0.5)
        ' ---------------------------------

        ZavrsiGroup(430)
        DodButtonMe("prazen", 15, cmdImportNew)
        With cmdImportNew
            .Height += 20
            .Top += 3
        End With
        cmdImportNew.TabStop = False
        cmdImportNew.Visible = False
        NadoluTekMe(1)

        DodLabelaMe("prazen", lbltxtNestoGledaj)

        DodPoleMe(PrefixNeKod + "#", 15, lblBrojac, lbltxtBrojac)
        ZavrsiNovBezGroup()
        DefContainer()


    End Sub
    ''' <summary>
    ''' Sets the message area font and shrinks it by 50 pixels before the form is used.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        TekstPoraki.Font = New Font(LorriBex.fontTekNum, 10)
        TekstPoraki.Height -= 50
        DefKontrola()
    End Sub
    Protected Overrides Function TocnaVisina() As Integer
        Return 520
    End Function

    ''' <summary>
    ''' One full run: clear the counters, build the table, read the workbook, then write to the
    ''' database. Any workbook error leaves wImport empty, and then ZapisiVoGrid returns before
    ''' deleting anything.
    ''' </summary>
    Protected Overrides Sub IzvrsiObrabotka()
        lbltxtBrojac.Text = ""
        lbltxtNestoGledaj.Text = ""

        Dim dsArtStr As DataSet
        FormirajSporedbenaTabela("ImpArt", dsArtStr)

        ' Starts from an empty array so a run never reuses rows from the previous run.
        ReDim wImport(-1)
        ProtrcajZapameti(Me.txtPatekaExcel.Text.Trim, dsArtStr, wImport)
        ZapisiVoGrid(wImport)
        DefKontrola()
    End Sub
    Private Sub DefKontrola()

    End Sub
    ''' <summary>
    ''' Lets the user pick the workbook. Only a confirmed choice replaces the path text, so
    ''' cancelling keeps the previous path.
    ''' </summary>
    Private Sub cmdBrowFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowFile.Click
        With dirBrowser
            .RestoreDirectory = True
            .FileName = ""
            .Filter = "Excel files (*.xls;*.xlsx)|*.xls*;*.xlsx*"
            If .ShowDialog() = DialogResult.OK Then
                Me.txtPatekaExcel.Text = .FileName
            End If
        End With
    End Sub
    ''' <summary>
    ''' Returns True and the trimmed file name for the first entry in Files whose name without
    ''' extension equals the trimmed Sifra. It returns False and leaves File untouched when none
    ''' match. Dir is not used in the comparison.
    ''' </summary>
    Private Function PostoiSlika(ByVal Dir As String, ByVal Files() As String, ByVal Sifra As String, ByRef File As String) As Boolean
        Dim i As Integer
        For i = 0 To Files.Length - 1
            If Sifra.Trim = System.IO.Path.GetFileNameWithoutExtension(Files(i).Trim) Then
                File = Files(i).Trim
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Books the read rows. Each row's worker is loaded to get the firm, unit and Br_Boda. Each
    ''' hour column is turned into whole hours, and every nonzero kind becomes one pl_ZacuvajVnZarab
    ''' entry with its own code. Any exception stops the loop and is shown in a message box, and
    ''' rows already committed stay.
    ''' </summary>
    Private Sub ZapisiVoGrid(ByVal wImport() As StructExcel)
        Dim sDir As String
        Dim wTrudovi As Decimal
        Dim wDodatok As Integer
        Dim wtemp As Integer
        Dim wGreski As Greski
        Dim wRabVre, wPrCas, wPrekCas, wNokCas, wPrazCas As Integer
        Dim BrLeggings As Decimal
        Dim wFirma As String
        Dim wOdd As String
        Dim wOdRabSat As Integer = 0
        Dim opN1 As Integer = 0
        wPrCas = 0
        wRabVre = 0
        wPrekCas = 0
        wDodatok = 0
        wPrazCas = 0
        wNokCas = 0

        Dim BrbodoZarab As New BazaRabotnik
        Dim BrbodoOsnZ As New BazaZarab
        Try
            wtemp = 0

            Dim lenSp, lenImp As Integer
            ' UBound of an empty array is -1, so an empty read ends here before any deletion.
            lenImp = UBound(wImport)
            If lenImp < 0 Then Exit Sub
            ' The folder is listed before the deletes. If the path has no valid folder, the
            ' exception goes to the Catch below and nothing is cleared or written.
            sDir = System.IO.Path.GetDirectoryName(txtPatekaExcel.Text.Trim) + "\"
            Dim Files() As String = IO.Directory.GetFiles(sDir, "*.*")
            ' Only the firm of the first row's worker has its month cleared, and only if that
            ' worker is found. Workers of other firms in the sheet get rows added on top of what
            ' their firm already has.
            If BrbodoZarab.Podigni(wImport(0).SifraRab, PodigniOpcii.Postoecki, wGreski) Then
                wFirma = BrbodoZarab.Sifra_Firma
                BrisiMesPodRab(Konv.ObjVoInt(wFirma), Me.txtMesec.Text)
                BrisiVnZarab(Konv.ObjVoInt(wFirma), Me.txtMesec.Text)

            End If

            For lenSp = 0 To lenImp
                Dim wGreskiZac As Greski = Nothing
                ' A row whose worker code cannot be loaded is skipped entirely and is not counted
                ' in wtemp.
                If BrbodoZarab.Podigni(wImport(lenSp).SifraRab, PodigniOpcii.Postoecki, wGreski) Then

                    wFirma = BrbodoZarab.Sifra_Firma
                    wOdd = BrbodoZarab.Sifra_Oe
                    wTrudovi = BrbodoZarab.Br_Boda

                    ' Hours are the text before the first ':' of the cell as Excel displays it, so
                    ' "163:40" gives 163 and the minutes are dropped. A value with no ':' is read
                    ' whole, so a blank or non-number cell gives 0 hours and the row is still
                    ' written. wRabVre is filled from the BolCas column, not from RabVre.
                    wRabVre = Konv.ObjVoInt(wImport(lenSp).BolCas.Split(":"c)(0))
                    wOdRabSat = Konv.ObjVoInt(wImport(lenSp).OdRabSat.Split(":"c)(0))
                    wPrCas = Konv.ObjVoInt(wImport(lenSp).PrCas.Split(":"c)(0))
                    wPrekCas = Konv.ObjVoInt(wImport(lenSp).PrekCas.Split(":"c)(0))
                    ' Dod may be blank, which gives 0, as a blank gives in the other columns.
                    If wImport(lenSp).Dod <> "" Then
                        wDodatok = Konv.ObjVoInt(wImport(lenSp).Dod.Split(":"c)(0))
                    Else
                        wDodatok = 0
                    End If
                    wPrazCas = Konv.ObjVoInt(wImport(lenSp).PrazCas.Split(":"c)(0))
                    wNokCas = Konv.ObjVoInt(wImport(lenSp).NokCas.Split(":"c)(0))

                    ' The minutes start right after the colon, so their offset depends on how many
                    ' digits the hour part has. "7:50" reads Mid(3, 2), "63:50" reads Mid(4, 2)
                    ' and "163:50" reads Mid(5, 2). Mid gives what is there, so a blank cell gives
                    ' 0 minutes.
                    If Len(wOdRabSat.ToString) = 1 Then
                        opN1 = Konv.ObjVoInt(Mid(wImport(lenSp).OdRabSat, 3, 2))
                    ElseIf Len(wOdRabSat.ToString) = 2 Then
                        opN1 = Konv.ObjVoInt(Mid(wImport(lenSp).OdRabSat, 4, 2))
                    Else
                        opN1 = Konv.ObjVoInt(Mid(wImport(lenSp).OdRabSat, 5, 2))
                    End If
                    ' Minutes above 45 round the hour up. "7:50" reads hour 7, then Mid(3,2) gives
                    ' 50, so the value becomes 8; "7:45" stays 7.
                    If opN1 > 45 Then
                        wOdRabSat = wOdRabSat + 1
                    End If

                    ' Worked hours are booked only when they are above zero. Overtime-style PrCas
                    ' hours are added onto them: "7:50" with PrCas "16:00" books 8 + 16 = 24 hours
                    ' under code 10 at 100 percent, after writing the month header with Br_Boda.
                    If wOdRabSat > 0 Then
                        If wPrCas > 0 Then
                            wOdRabSat = wOdRabSat + wPrCas
                        End If
                        ZapisiMesPodRab(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, wTrudovi)
                        Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 10, Konv.ObjVoInt(wOdd), wOdRabSat, 0, 0, 100, 0)
                    End If
                    Dim strKoefWeld As String
                    ' CInt rounds halves to the even number, so the band uses hours/8 after that
                    ' rounding. 56 hours gives 7 and code 11, 60 gives 7.5 then 8 and code 12, 124
                    ' gives 15.5 then 16 and code 13, and 172 gives 21.5 then 22 and code 14.
                    If wRabVre > 0 Then
                        If CInt(wRabVre / 8) <= 7 Then
                            strKoefWeld = "11"
                            ' The percentage comes from the BazaZarab record with the same code.
                            ' If the lookup fails, BrLeggings keeps the value from the last
                            ' successful lookup, which is 0 before any.
                            If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                            Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 11, Konv.ObjVoInt(wOdd), wRabVre, 0, 0, BrLeggings, 0)
                        ElseIf CInt(wRabVre / 8) > 7 AndAlso CInt(wRabVre / 8) <= 15 Then
                            strKoefWeld = "12"
                            If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                            Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 12, Konv.ObjVoInt(wOdd), wRabVre, 0, 0, BrLeggings, 0)
                        ElseIf CInt(wRabVre / 8) > 15 AndAlso CInt(wRabVre / 8) <= 21 Then
                            strKoefWeld = "13"
                            If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                            Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 13, Konv.ObjVoInt(wOdd), wRabVre, 0, 0, BrLeggings, 0)
                        ElseIf CInt(wRabVre / 8) > 21 Then
                            strKoefWeld = "14"
                            If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                            Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 14, Konv.ObjVoInt(wOdd), wRabVre, 0, 0, BrLeggings, 0)
                        End If
                    End If

                    If wPrekCas > 0 Then
                        strKoefWeld = "15"
                        If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                        Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 15, Konv.ObjVoInt(wOdd), wPrekCas, 0, 0, BrLeggings, 0)
                    End If

                    If wDodatok > 0 Then
                        strKoefWeld = "125"
                        If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                        Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 125, Konv.ObjVoInt(wOdd), wDodatok, 0, 0, BrLeggings, 0)
                    End If

                    If wPrazCas > 0 Then
                        strKoefWeld = "20"
                        If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                        Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 20, Konv.ObjVoInt(wOdd), wPrazCas, 0, 0, BrLeggings, 0)
                    End If

                    If wNokCas > 0 Then
                        strKoefWeld = "2"
                        If BrbodoOsnZ.Podigni(strKoefWeld, PodigniOpcii.Postoecki, wGreski) Then BrLeggings = BrbodoOsnZ.Procent
                        Zapisi(Konv.ObjVoInt(wFirma), Konv.ObjVoInt(wImport(lenSp).SifraRab), Me.txtMesec.Text, "1", 2, Konv.ObjVoInt(wOdd), wNokCas, 0, 0, BrLeggings, 0)
                    End If
                    ' wtemp counts workers whose record saved after their entries were written;
                    ' the entries themselves are already committed either way.
                    If BrbodoZarab.Zacuvaj(wGreskiZac) Then wtemp = wtemp + 1

                End If
                ' The row index is shown and painted through DoEvents, then replaced by the
                ' saved-count message.
                lbltxtBrojac.Text = Konv.ObjVoStr(lenSp)
                System.Windows.Forms.Application.DoEvents()

                lbltxtBrojac.Text = resTek.GetStrRob("vneseni-stavki") + ": " + Konv.ObjVoStr(wtemp)
            Next


        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Reads rows 2 to 300 of the first worksheet into acImp and into wTabela, with the thread
    ''' culture set to en-US while Excel is used. Reading stops early after too many rows in a row
    ''' whose first cell does not start with a digit. On success the array holds exactly the data
    ''' rows; on error it is emptied and the message is shown.
    ''' </summary>
    Private Function ProtrcajZapameti(ByVal wImeFile As String, ByVal dsTabela As DataSet, ByRef acImp() As StructExcel) As Boolean

        Dim i, j, z1 As Integer
        Dim cultureB4 As CultureInfo
        Dim Reng As Excel.Range
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet1 As Excel.Worksheet
        Dim appEXL As New Excel.Application
        Dim KoiArt As StructExcel()
        Dim wTocno As String
        Dim MaxStruct As Integer
        MaxStruct = 1000
        z1 = -1
        ' Room for 1001 rows up front; it grows in steps of 1000 and is cut to size after the
        ' loop.
        ReDim acImp(MaxStruct)
        ' Starting at 3 allows only two leading non-data rows, since the third brings the count to
        ' 6 and ends reading. After a data row resets it to 0, five such rows are skipped and the
        ' sixth ends reading.
        Dim GodErr As Integer = 3

        wTabela = dsTabela.Tables(0)
        cultureB4 = System.Threading.Thread.CurrentThread.CurrentCulture
        ' The previous culture is restored both on the success path and in Finally, so it is back
        ' in place even after an exception.
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            xlWorkBook = appEXL.Workbooks.Open(wImeFile)
            xlWorkSheet1 = xlWorkBook.Worksheets(1)

            Dim gdCol, UpCol, MaxRow As Integer
            Dim wReda, wColuma As String
            MaxRow = xlWorkSheet1.Rows.Count
            gdCol = xlWorkSheet1.Columns.Count
            UpCol = 20
            wColuma = ""
            wReda = ""

            Dim MaxBrRed As Integer = 1
            ReDim KoiArt(50)

            For j = 2 To MaxRow
                ' Caps reading at row 300, whatever size the sheet reports.
                If j > 300 Then Exit For

                Reng = xlWorkSheet1.Cells(j, 1)
                ' Column 1 is tested on its underlying value. A row counts as data only when that
                ' value, trimmed, is not empty and starts with a digit, so header or text rows are
                ' skipped.
                wTocno = Konv.ObjVoStr(Reng.Value).Trim
                If wTocno = "" OrElse Not Char.IsDigit(Convert.ToChar(wTocno.Substring(0, 1))) Then
                    GodErr = GodErr + 1
                    If GodErr <= 5 Then
                        GoTo L100
                    Else
                        Exit For
                    End If
                End If
                GodErr = 0
                z1 = z1 + 1
                ' z1 has passed the last slot, so the array grows by 1000, keeping the rows
                ' already read.
                If z1 > MaxStruct Then
                    MaxStruct = MaxStruct + 1000
                    ReDim Preserve acImp(MaxStruct)
                End If


                ' Text is what Excel displays, so a time cell formatted as hours comes in as
                ' "163:40" rather than a day fraction. ZapisiVoGrid depends on that form.
                For i = 1 To UpCol
                    Reng = xlWorkSheet1.Cells(j, i)

                    DodajPoleVoAc_Tip2(acImp(z1), i, Reng.Text)
                Next

                ' Mirrors the row into the table. The column names must match those made in
                ' FormirajSporedbenaTabela, or the Item lookup throws and the whole read is
                ' emptied.
                Dim rNew As Data.DataRow
                rNew = wTabela.NewRow
                With rNew
                    .Item("Sif_Rabot") = acImp(z1).SifraRab.Trim
                    .Item("Ime") = acImp(z1).Ime.Trim
                    .Item("Prezime") = acImp(z1).Prezime.Trim
                    .Item("VkRabDen") = acImp(z1).VkRabDen.Trim
                    .Item("VkRabCas") = acImp(z1).VkRabSat.Trim
                    .Item("OdRabDen") = acImp(z1).OdRabDen.Trim
                    .Item("OdRabSat") = acImp(z1).OdRabSat.Trim
                    .Item("PrDen") = acImp(z1).PrDen.Trim
                    .Item("PrCas") = acImp(z1).PrCas.Trim
                    .Item("RDen") = acImp(z1).RDen.Trim
                    .Item("RCas") = acImp(z1).RCas.Trim
                    .Item("BolDen") = acImp(z1).BolDen.Trim
                    .Item("BolCas") = acImp(z1).BolCas.Trim
                    .Item("PrekCas") = acImp(z1).PrekCas.Trim
                    .Item("Dod") = acImp(z1).Dod.Trim
                    .Item("NerDenCas") = acImp(z1).NerDenCas.Trim
                    .Item("PrazCas") = acImp(z1).PrazCas.Trim
                    .Item("NokCas") = acImp(z1).NokCas.Trim
                    .Item("OrgEd") = acImp(z1).OrgEd.Trim
                    .Item("RabVre") = acImp(z1).RabVre.Trim
                    wTabela.Rows.Add(rNew)

                    Application.DoEvents()
                End With

' Both skipped rows and data rows reach here, so the counter shows every row examined.
L100:
                lbltxtBrojac.Text = Konv.ObjVoStr(j)
                Application.DoEvents()
            Next
            ' With no data rows z1 is still -1, which gives an empty array.
            ReDim Preserve acImp(z1) 'ostavi gi samo reda so podatoci

            ' Closes without saving and releases the workbook before quitting Excel. The forced
            ' collection then lets the remaining Excel references be finalised.
            xlWorkBook.Close(SaveChanges:=False)
            NAR(xlWorkBook)
            appEXL.Quit()
            NAR(appEXL)
            GC.Collect()
            GC.WaitForPendingFinalizers()
            System.Threading.Thread.CurrentThread.CurrentCulture = cultureB4
            Exit Try
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
            ' Any failure during reading discards all rows, so ZapisiVoGrid writes nothing.
            ReDim acImp(-1)
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = cultureB4
        End Try


    End Function

    ''' <summary>
    ''' Calls ReleaseComObject until the reference count reaches 0 and ignores any exception.
    ''' Setting o to Nothing clears only this ByVal parameter, not the caller's variable.
    ''' </summary>
    Private Sub NAR(ByVal o As Object)
        Try
            While (System.Runtime.InteropServices.Marshal.ReleaseComObject(o) > 0)
            End While
        Catch
        Finally
            o = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new DataSet holding one table named wImeTabela with 20 string columns in
    ''' StructExcel order, and returns it through the ByRef parameter.
    ''' </summary>
    Private Sub FormirajSporedbenaTabela(ByVal wImeTabela As String, ByRef dsTekTabela As DataSet)
        Dim c1 As DataColumn
        dsTekTabela = New DataSet
        Dim wTab As New DataTable(wImeTabela)
        dsTekTabela.Tables.Add(wTab)

        c1 = New DataColumn("Sif_Rabot", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("Ime", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("Prezime", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("VkRabDen", GetType(String))
        wTab.Columns.Add(c1)

        ' The table names this column VkRabCas, while the struct field is VkRabSat;
        ' ProtrcajZapameti maps one to the other.
        c1 = New DataColumn("VkRabCas", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("OdRabDen", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("OdRabSat", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("PrDen", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("PrCas", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("RDen", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("RCas", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("BolDen", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("BolCas", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("PrekCas", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("Dod", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("NerDenCas", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("PrazCas", GetType(String))
        wTab.Columns.Add(c1)

        c1 = New DataColumn("NokCas", GetType(String))
        wTab.Columns.Add(c1)

        ' ------- OrgEd ------------------------
        c1 = New DataColumn("OrgEd", GetType(String))
        wTab.Columns.Add(c1)

        ' ------- RabVre ------------------------
        c1 = New DataColumn("RabVre", GetType(String))
        wTab.Columns.Add(c1)

    End Sub

    ''' <summary>
    ''' Stores the value, converted to text, in the field that matches its 1-based column number.
    ''' Numbers outside 1 to 20 change nothing.
    ''' </summary>
    Private Function DodajPoleVoAc_Tip2(ByRef wImpArt As StructExcel, ByVal wKoePole As Integer, ByVal wVredn As Object) As Boolean
        If wKoePole = 1 Then
            wImpArt.SifraRab = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 2 Then
            wImpArt.Ime = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 3 Then
            wImpArt.Prezime = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 4 Then
            wImpArt.VkRabDen = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 5 Then
            wImpArt.VkRabSat = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 6 Then
            wImpArt.OdRabDen = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 7 Then
            wImpArt.OdRabSat = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 8 Then
            wImpArt.PrDen = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 9 Then
            wImpArt.PrCas = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 10 Then
            wImpArt.RDen = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 11 Then
            wImpArt.RCas = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 12 Then
            wImpArt.BolDen = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 13 Then
            wImpArt.BolCas = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 14 Then
            wImpArt.PrekCas = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 15 Then
            wImpArt.Dod = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 16 Then
            wImpArt.NerDenCas = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 17 Then
            wImpArt.PrazCas = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 18 Then
            wImpArt.NokCas = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 19 Then
            wImpArt.OrgEd = Konv.ObjVoStr(wVredn)

        ElseIf wKoePole = 20 Then
            wImpArt.RabVre = Konv.ObjVoStr(wVredn)

        End If

    End Function


    ''' <summary>
    ''' Saves one earnings entry through pl_ZacuvajVnZarab in its own transaction. Program, project,
    ''' comment and PoleN are always sent as DBNull. Returns False after rolling back and showing
    ''' the error; callers in this class carry on with the next entry.
    ''' </summary>
    Private Function Zapisi(ByVal Sifra_Firma As Integer, ByVal Sif_Rabot As Integer, ByVal GodMes As String, ByVal Br_Prijava As String, _
                              ByVal Sif_Zarab As Integer, ByVal Sifra_Oe As Integer, ByVal Sati As Integer, ByVal Iznos As Decimal, _
                              ByVal Bodovi As Decimal, ByVal Procent As Decimal, ByVal Kolicina As Decimal) As Boolean
        Dim trans As SqlTransaction
        Dim oSqlCommand As New SqlCommand
        Try
            trans = cn.BeginTransaction()
            With oSqlCommand
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_ZacuvajVnZarab"
                .Transaction = trans
                .Parameters.Clear()

                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@Sif_Rabot", Sif_Rabot))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .Parameters.Add(New SqlParameter("@Br_Prijava", Br_Prijava))
                .Parameters.Add(New SqlParameter("@Sif_Zarab", Sif_Zarab))
                .Parameters.Add(New SqlParameter("@Sifra_Oe", Sifra_Oe))
                .Parameters.Add(New SqlParameter("@Sif_Progr", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Sifra_Prj", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Sati", Sati))
                .Parameters.Add(New SqlParameter("@Iznos", Iznos))
                .Parameters.Add(New SqlParameter("@Bodovi", Bodovi))
                .Parameters.Add(New SqlParameter("@Procent", Procent))
                .Parameters.Add(New SqlParameter("@Kolicina", Kolicina))
                .Parameters.Add(New SqlParameter("@Komentar", DBNull.Value))
                .Parameters.Add(New SqlParameter("@PoleN", DBNull.Value))

                .ExecuteNonQuery()
                trans.Commit()
                Me.TekstPoraki.BackColor = Color.White
                ' Success text is appended, so each committed call adds another copy of the
                ' message. A failure replaces the whole text and turns the area red.
                Me.TekstPoraki.Text += "Postapkata e uspe{no zavr{ena"
            End With
        Catch ex As Exception
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            Me.TekstPoraki.Text = "Postapkata e Neuspe{no zavr{ena"
            Me.TekstPoraki.BackColor = Color.Red
            Me.TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes the month record of one worker with only Br_Boda set; the other values go as DBNull.
    ''' ZapisiVoGrid calls it just before the code 10 entry.
    ''' </summary>
    Private Function ZapisiMesPodRab(ByVal Sifra_Firma As Integer, ByVal Sif_Rabot As Integer, ByVal GodMes As String, ByVal BrBodovi As Decimal) As Boolean
        Dim trans As SqlTransaction
        Dim oSqlCommand As New SqlCommand
        Try
            trans = cn.BeginTransaction()
            With oSqlCommand
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_ZacuvajMesPodRab"
                .Transaction = trans
                .Parameters.Clear()

                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@Sif_Rabot", Sif_Rabot))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .Parameters.Add(New SqlParameter("@Celo_Osl", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Proc_Osl", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Vred_Bod", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Proc_Ostv", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Br_Boda", BrBodovi))
                .Parameters.Add(New SqlParameter("@Komentar", DBNull.Value))
                .Parameters.Add(New SqlParameter("@Korekcija", DBNull.Value))
                .ExecuteNonQuery()
                trans.Commit()
                Me.TekstPoraki.BackColor = Color.White
                Me.TekstPoraki.Text += "Postapkata e uspe{no zavr{ena"
            End With
        Catch ex As Exception
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            Me.TekstPoraki.Text = "Postapkata e Neuspe{no zavr{ena"
            Me.TekstPoraki.BackColor = Color.Red
            Me.TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Deletes the month records of a whole firm for GodMes through pl_BrisiMesPodRab. It runs
    ''' before any write, so a rerun for the same month does not add to old data.
    ''' </summary>
    Private Function BrisiMesPodRab(ByVal Sifra_Firma As Integer, ByVal GodMes As String) As Boolean
        Dim trans As SqlTransaction
        Dim oSqlCommand As New SqlCommand
        Try
            trans = cn.BeginTransaction()
            With oSqlCommand
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_BrisiMesPodRab"
                .Transaction = trans
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .ExecuteNonQuery()
            End With
            trans.Commit()
            Me.TekstPoraki.BackColor = Color.White
            Me.TekstPoraki.Text += "Postapkata e uspe{no zavr{ena"
        Catch ex As Exception
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            Me.TekstPoraki.Text = "Postapkata e Neuspe{no zavr{ena"
            Me.TekstPoraki.BackColor = Color.Red
            Me.TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Deletes the earnings entries of a whole firm for GodMes through pl_BrisiVnZarab, committed
    ''' separately from BrisiMesPodRab, so one delete can succeed while the other fails.
    ''' </summary>
    Private Function BrisiVnZarab(ByVal Sifra_Firma As Integer, ByVal GodMes As String) As Boolean
        Dim trans As SqlTransaction
        Dim oSqlCommand As New SqlCommand
        Try
            trans = cn.BeginTransaction()

            With oSqlCommand
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_BrisiVnZarab"
                .Transaction = trans
                .Parameters.Clear()
                .Parameters.Add(New SqlParameter("@Sifra_Firma", Sifra_Firma))
                .Parameters.Add(New SqlParameter("@GodMes", GodMes))
                .ExecuteNonQuery()
            End With
            trans.Commit()
            Me.TekstPoraki.BackColor = Color.White
            Me.TekstPoraki.Text += "Postapkata e uspe{no zavr{ena"
        Catch ex As Exception
            If trans IsNot Nothing AndAlso trans.Connection IsNot Nothing Then trans.Rollback()
            Me.TekstPoraki.Text = "Postapkata e Neuspe{no zavr{ena"
            Me.TekstPoraki.BackColor = Color.Red
            Me.TekstPoraki.ForeColor = Color.Black
            MessageBox.Show(ex.Message)
            Return False
        End Try
        Return True
    End Function

End Class
