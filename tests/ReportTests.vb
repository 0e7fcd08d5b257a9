' Report jobs through the program's own report form (a-pregbanki: PodgBezParam, IzvMatic), the
' viewer IzvPreglOpst and the Crystal stand-in: the bank list (pl_Matic_Pregled) in the preview, on the
' printer (the job file in WPLATA_PRINT_DIR), in Excel (the file named in the save dialog) and in the grid.
Imports System.IO
Imports System.Reflection

Public Module ReportTests
    Private bGotov As Boolean = True

    ' Step: opens a menu key's report form, picks the output (btnPreview, btnPrint, btnXLS, btnEkran) and
    ' presses Show after the tick, so that the dialogs it opens are answered by later steps.
    Public Function Prikazi(ByVal kluc As String, ByVal izlez As String) As Func(Of Boolean)
        Dim pusti As Func(Of Boolean) = Pokreni.Posle(Sub()
                                                           Try
                                                               Dim f As Form = MeniAktSite.MeniAkt(kluc)
                                                               DirectCast(Pokreni.Clen(f, izlez), RadioButton).Checked = True
                                                               DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                                                           Finally
                                                               bGotov = True
                                                           End Try
                                                       End Sub)
        Return Function()
                   bGotov = False
                   Return pusti()
               End Function
    End Function

    ' Step: the report job started by Prikazi has ended (its viewer is shown).
    Public Function Gotov() As Func(Of Boolean)
        Return Function() bGotov
    End Function

    ' Step: answers the open file dialog (Mono's dialog form, owned by the FileDialog) with this file.
    Public Function Datoteka(ByVal pateka As String) As Func(Of Boolean)
        Return Function()
                   For Each f As Form In Pokreni.OtvoreniFormi()
                       If f.GetType().Name <> "DialogForm" OrElse Not f.Visible Then Continue For
                       Dim d As Object = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                       Dim pole = Function(ime As String) GetType(FileDialog).GetField(ime, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d)
                       DirectCast(pole("fileNameComboBox"), ComboBox).Text = pateka
                       DirectCast(pole("openSaveButton"), Button).PerformClick()
                       Return True
                   Next
                   Return False
               End Function
    End Function

    ' Step: once the condition holds and the report job has ended, closes the viewers (they are not
    ' children of the main window) and the main window.
    Public Function KrajKoga(ByVal uslov As Func(Of Boolean)) As Func(Of Boolean)
        Return Function()
                   If Not bGotov OrElse Not uslov() Then Return False
                   For Each v As IzvPreglOpst In Pokreni.OtvoreniFormi().OfType(Of IzvPreglOpst)()
                       v.Close()
                   Next
                   Pokreni.Forma(Of mdiPrv)().Close()
                   Return True
               End Function
    End Function

    ' The rows the grid of a report window shows (output G), without its empty and total rows; fails when
    ' the grid was not laid out.
    Public Function Redovi(ByVal v As IzvPreglOpst) As DataTable
        Dim g As DataGrid = DirectCast(Pokreni.Clen(v, "dgIzv"), DataGrid)
        Assert.IsTrue(g.TableStyles.Count = 1 AndAlso g.TableStyles(0).GridColumnStyles.Count > 1, "grid of " & v.Text & ": " & String.Join(" | ", Pokreni.Poraki))
        Return New DataView(DirectCast(g.DataSource, DataSet).Tables(g.DataMember), "xxxsum12 IS NULL", "", DataViewRowState.CurrentRows).ToTable()
    End Function

    Private Sub Banki()
        Pokreni.Sql("INSERT IGNORE INTO Banki (Sifra_Ban, ImeBanka) VALUES ('000071', 'Banka 71'), ('000072', 'Banka 72');")
    End Sub

    ' a-pregbanki, preview: the viewer shows the title and the company parameter over the procedure's rows.
    Public Sub TestPregledBanki()
        Banki()
        Dim zaglavie As String = "", imiVoGrid As New List(Of String), vkupno As Integer
        Pokreni.Izvrsi(Pokreni.Najavi(), Prikazi("a-pregbanki", "btnPreview"), Gotov(),
                       Pokreni.So(Of IzvPreglOpst)(Sub(v)
                                                       Dim cr As Control = DirectCast(Pokreni.Clen(v, "crViewer"), Control)
                                                       zaglavie = cr.Controls.OfType(Of TextBox)().First().Text
                                                       For Each r As DataGridViewRow In cr.Controls.OfType(Of DataGridView)().First().Rows
                                                           imiVoGrid.Add(CStr(r.Cells("ImeBanka").Value))
                                                       Next
                                                       vkupno = CInt(New SqlClient.SqlCommand("SELECT COUNT(*) FROM Banki", modPrv.cn).ExecuteScalar())
                                                   End Sub),
                       KrajKoga(Function() True))
        Assert.IsTrue(zaglavie.Contains("PREGLED NA BANKI") AndAlso zaglavie.Contains("IMEPRET = "), "title and parameters: " & zaglavie)
        Assert.AreEqual(vkupno, imiVoGrid.Count, "rows in the viewer")
        Assert.IsTrue(imiVoGrid.Contains("Banka 71") AndAlso imiVoGrid.Contains("Banka 72"), "the banks")
    End Sub

    ' a-pregbanki, grid: the list's layout gives the headings, the grid shows the banks; its Pecati prints them on the
    ' default printer (a CUPS PDF printer of tests/run.sh) under the title and the headings.
    Public Sub TestEkranBanki()
        Banki()
        Dim t As DataTable = Nothing, naslov As String = "", pocetok As Date = Now
        Pokreni.Izvrsi(Pokreni.Najavi(), Prikazi("a-pregbanki", "btnEkran"), Gotov(),
                       Pokreni.So(Of IzvPreglOpst)(Sub(v)
                                                       t = Redovi(v)
                                                       naslov = DirectCast(Pokreni.Clen(v, "dgIzv"), DataGrid).TableStyles(0).GridColumnStyles("ImeBanka").HeaderText
                                                       DirectCast(Pokreni.Clen(v, "btnPecati"), Button).PerformClick()
                                                   End Sub),
                       KrajKoga(Function() True))
        Assert.AreEqual(2, t.Select("ImeBanka IN ('Banka 71', 'Banka 72')").Length, "the banks")
        Assert.AreEqual("Ime na banka", naslov, "heading")
        Dim pecateno As String = IzvestaiTests.Pdf(pocetok, "PREGLED NA BANKI")
        Assert.IsTrue(pecateno.Contains("Ime na banka") AndAlso pecateno.Contains("Banka 71") AndAlso pecateno.Contains("Banka 72"), "printed: " & pecateno & String.Join(" | ", Pokreni.Poraki))
    End Sub

    ' a-pregbanki, printer (the default one: under Mono without CUPS a named printer fails in DajPaperID):
    ' the print job holds the title, the copies and the rows.
    Public Sub TestPecatiBanki()
        Banki()
        Dim papka As String = Environment.GetEnvironmentVariable("WPLATA_PRINT_DIR"), pocetok As Date = Now.AddSeconds(-1)
        Dim rabota = Function() If(Directory.Exists(papka), Directory.GetFiles(papka, "*plPrBanki-*.txt").Where(Function(p) File.GetLastWriteTime(p) >= pocetok).FirstOrDefault(), Nothing)
        Pokreni.Izvrsi(Pokreni.Najavi(), Prikazi("a-pregbanki", "btnPrint"), KrajKoga(Function() rabota() IsNot Nothing))
        Dim tekst As String = File.ReadAllText(rabota())
        Assert.IsTrue(tekst.Contains("Kopii: 1") AndAlso tekst.Contains("Naslov: PREGLED NA BANKI"), "copies and title: " & tekst)
        Assert.IsTrue(tekst.Contains("000071" & vbTab & "Banka 71"), "rows: " & tekst)
        Assert.AreEqual(0, Pokreni.Poraki.Count, "no print error")
    End Sub

    ' a-pregbanki, Excel: the file named in the save dialog holds the column headings and the rows.
    Public Sub TestExcelBanki()
        Banki()
        Dim pateka As String = Path.Combine(Path.GetTempPath(), "plPrBanki-" & Now.Ticks & ".xls")
        Pokreni.Izvrsi(Pokreni.Najavi(), Prikazi("a-pregbanki", "btnXLS"), Datoteka(pateka), KrajKoga(Function() File.Exists(pateka)))
        Dim redovi() As String = File.ReadAllLines(pateka)
        Assert.IsTrue(redovi(0).StartsWith("Sifra_Ban,ImeBanka"), "headings: " & redovi(0))
        Assert.IsTrue(redovi.Contains("000072,Banka 72,,,,"), "rows: " & String.Join(" | ", redovi))
    End Sub
End Module
