' The program's own controls in the forms that use them: the report grid's column style
' DataGridMojColumnStyle (a-pregpodgod in grid output sums its amount column) and the editable list NasLstEd
' (a-zarabeden: an employee's monthly earnings typed row by row reach VnZarab).

Public Module ControlTests
    ' The grid layout of the year parameters list, the site's file next to Konfig.xml (PatekaKonfig).
    Public Sub RasporedPodGod()
        IO.File.WriteAllText(modPrv.PatekaKonfig.Replace("\", "/") & "PodGod.xml",
            "<Koloni><K ImeId=""Godina"" Naslov=""Godina"" Sirina=""6"" /><K ImeId=""Dan_Osl"" Naslov=""Dnevno osl."" Sirina=""12"" KojTip=""N"" FormatStr=""#,##0.00"" DaliSuma=""D"" />" &
            "<K ImeId=""Mes_Bruto_Limit1"" Naslov=""Limit"" Sirina=""12"" KojTip=""N"" /></Koloni>")
        Pokreni.Sql("INSERT IGNORE INTO PodGod (Godina, Dan_Osl) VALUES (2061, 1000.50), (2062, 2000.25);")
    End Sub

    ' a-pregpodgod, grid: the total row holds the sum of the column marked DaliSuma; its style keeps the format. Grouped
    ' by year it has a subtotal for each year; as a crosstab with no other data columns, a row for each year.
    Public Sub TestGridSuma()
        RasporedPodGod()
        Dim suma, vkupno As Decimal, stil As DataGridMojColumnStyle = Nothing
        Pokreni.Izvrsi(Pokreni.Najavi(), ReportTests.Prikazi("a-pregpodgod", "btnEkran"), ReportTests.Gotov(),
                       Pokreni.So(Of IzvPreglOpst)(Sub(v)
                                                       Dim t As DataTable = DirectCast(Pokreni.Clen(v, "TabelaZaLW"), DataTable)
                                                       suma = CDec(t.Select("xxxsum12 = 'S'")(0)("Dan_Osl"))
                                                       vkupno = CDec(New SqlClient.SqlCommand("SELECT SUM(Dan_Osl) FROM PodGod", modPrv.cn).ExecuteScalar())
                                                       stil = DirectCast(DirectCast(Pokreni.Clen(v, "dgIzv"), DataGrid).TableStyles(0).GridColumnStyles("Dan_Osl"), DataGridMojColumnStyle)
                                                   End Sub),
                       ReportTests.KrajKoga(Function() True))
        Assert.AreEqual(vkupno, suma, "total of Dan_Osl")
        Assert.IsTrue(stil.DaliSuma = "D" AndAlso stil.FormatStr = "#,##0.00" AndAlso stil.Alignment = HorizontalAlignment.Right, "summed amount column")
        ' Grouped by year, one-row groups summed too (SubGr, Skrati1Grp N): a subtotal row for each year, none before the first.
        IO.File.WriteAllText(modPrv.PatekaKonfig.Replace("\", "/") & "PodGod.xml", "<Koloni><G SubGr=""Godina"" Skrati1Grp=""N"" ForsPrazenRed=""N"" />" &
            "<K ImeId=""Godina"" Naslov=""Godina"" Sirina=""6"" /><K ImeId=""Dan_Osl"" Naslov=""Dnevno osl."" Sirina=""12"" KojTip=""N"" DaliSuma=""D"" /></Koloni>")
        Dim podzbirovi As String = ""
        Pokreni.Izvrsi(Pokreni.Najavi(), ReportTests.Prikazi("a-pregpodgod", "btnEkran"), ReportTests.Gotov(),
                       Pokreni.So(Of IzvPreglOpst)(Sub(v) podzbirovi = String.Join(",", DirectCast(Pokreni.Clen(v, "TabelaZaLW"), DataTable).Select("xxxsum12 = 'P'").Select(Function(r) Convert.ToString(r("Godina"))))),
                       ReportTests.KrajKoga(Function() True))
        ' A crosstab (KojTipIzv C) with no other data columns (CrTabOstPod blank): a row per year.
        IO.File.WriteAllText(modPrv.PatekaKonfig.Replace("\", "/") & "PodGod.xml", "<Koloni><T KojTipIzv=""C"" /><C CrTabKlucRed=""Godina"" CrTabKlucRedTip=""N"" " &
            "CrTabKlucKol=""Mes_Bruto_Limit1"" CrTabKlucTip=""N"" CrTabPodatoci=""Dan_Osl"" CrTabPodatTip=""N"" />" &
            "<K ImeId=""Godina"" Naslov=""Godina"" Sirina=""6"" /><K ImeId=""Dan_Osl"" Naslov=""Dnevno osl."" Sirina=""12"" KojTip=""N"" /></Koloni>")
        Dim redovi As Integer = -1
        Pokreni.Izvrsi(Pokreni.Najavi(), ReportTests.Prikazi("a-pregpodgod", "btnEkran"), ReportTests.Gotov(),
                       Pokreni.So(Of IzvPreglOpst)(Sub(v) redovi = DirectCast(Pokreni.Clen(v, "TabelaZaLW"), DataTable).Select("xxxsum12 IS NULL AND Godina IN (2061, 2062)").Length),
                       ReportTests.KrajKoga(Function() True))
        RasporedPodGod()
        Assert.IsTrue(podzbirovi.Split(","c).Length >= 2 AndAlso Not podzbirovi.Split(","c).Contains(""), "a subtotal per year, none blank: " & podzbirovi)
        Assert.AreEqual(2, redovi, "crosstab rows of 2061 and 2062")
    End Sub

    ' a-zarabeden: two earnings typed into the list of employee 8101, the second in a line added with Down (entered at
    ' its first column, Br. prijava, whose exit puts 1 in it), are saved with the month's record.
    Public Sub TestVnZarabRedovi()
        Pokreni.Sql("INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (81, 'Firma 81'); INSERT IGNORE INTO OrgEd (Sifra_Oe, ImeOrg) VALUES (81, 'Pogon 81');" &
                    "INSERT IGNORE INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Br_Boda) VALUES (8101, 'Rab 81', 81, 81, 100);" &
                    "INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab, Procent, Vo_MesFondSati) VALUES (811, 'Redovna', 100, 'D'), (812, 'Nokna', 35, 'N');" &
                    "DELETE FROM VnZarab WHERE Sifra_Firma = 81; DELETE FROM MesPodRab WHERE Sifra_Firma = 81;")
        Dim vneseno As String = "", mesec As Long
        Pokreni.VoMaska(Of MaskVnZarab)("a-zarabeden", "txtSifra_Rab", Sub(f)
                                                                       End Sub,
                        Sub()
                            vneseno = Convert.ToString(New SqlClient.SqlCommand("SELECT GROUP_CONCAT(Sif_Zarab, ':', Br_Prijava, ':', Sati, ':', Procent, ':', Sifra_Oe ORDER BY Sif_Zarab) FROM VnZarab WHERE Sif_Rabot = 8101 AND GodMes = '2033/05'", modPrv.cn).ExecuteScalar())
                            mesec = CLng(New SqlClient.SqlCommand("SELECT COUNT(*) FROM MesPodRab WHERE Sif_Rabot = 8101 AND GodMes = '2033/05'", modPrv.cn).ExecuteScalar())
                        End Sub,
                        Pokreni.Kluci("8101{TAB}2033/05{TAB}{ENTER}811{ENTER}{ENTER}{ENTER}160{DOWN}{ENTER}812{ENTER}{ENTER}{ENTER}8"),
                        Pokreni.So(Of MaskVnZarab)(Sub(f) Pokreni.Kucaj(f, Keys.F8)))
        Assert.AreEqual("811:1:160:100.0000:81,812:1:8:35.0000:81", vneseno, "earnings of the list")
        Assert.AreEqual(1L, mesec, "the month's record")
    End Sub

    ' a-pregrabotnik: S typed into the code box 'Raboten odnos', Tab, a click back in right at the end of its text (Mono put
    ' the caret one past the text there), End and BackSpace empty the box, and the program goes on.
    Public Sub TestKlikNaKrajot()
        Dim tekst As String = Nothing
        Pokreni.VoMaska(Of PodgRabotnik)("a-pregrabotnik", "txtRabOdnos", Sub(f)
                                                                          End Sub,
                        Sub() Assert.AreEqual("", tekst, "the code box after BackSpace"),
                        Pokreni.Kluci("S{TAB}"),
                        Pokreni.So(Of PodgRabotnik)(Sub(f)
                                                        Dim t As TextBox = Pokreni.Clen(f, "txtRabOdnos")
                                                        Pokreni.Klikni(t, t.GetPositionFromCharIndex(t.TextLength).X)
                                                    End Sub),
                        Pokreni.Kluci("{END}{BACKSPACE}"),
                        Pokreni.So(Of PodgRabotnik)(Sub(f) tekst = Pokreni.Clen(f, "txtRabOdnos").Text))
    End Sub

    ' a-rabotnici's coefficient and a-zarabeden's achievement %, held with four decimals, read whole in their boxes of four
    ' characters: the stored 1.25 and 80 come back as typed, and F8 saves them again unchanged.
    Public Sub TestBroeviVoKutii()
        Pokreni.Sql("INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (82, 'Firma 82'); INSERT IGNORE INTO OrgEd (Sifra_Oe, ImeOrg) VALUES (82, 'Pogon 82');" &
                    "INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab, Procent, Vo_MesFondSati) VALUES (821, 'Redovna', 100, 'D');" &
                    "DELETE FROM VnZarab WHERE Sif_Rabot = 8201; DELETE FROM MesPodRab WHERE Sif_Rabot = 8201;" &
                    "INSERT INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Br_Boda, Koef_Sloz, Dali_Danok, Invalid, Nacin_Ispl, Pol)" &
                    " VALUES (8201, 'Rab 82', 82, 82, 100, 1.25, 'D', 'N', '1', 'M') ON DUPLICATE KEY UPDATE Koef_Sloz = 1.25;" &
                    "INSERT INTO MesPodRab (Sifra_Firma, Sif_Rabot, GodMes, Proc_Ostv) VALUES (82, 8201, '2033/06', 80);" &
                    "INSERT INTO VnZarab (Sifra_Firma, Sif_Rabot, GodMes, Br_Prijava, Sif_Zarab, Sifra_Oe, Sati, Procent) VALUES (82, 8201, '2033/06', 1, 821, 82, 160, 100)")
        Dim kutija As String = "", zacuvano As String = ""
        Pokreni.VoMaska(Of MaskRabotnik)("a-rabotnici", "txtSifra", Sub(f)
                                                                   End Sub,
                        Sub() zacuvano = Convert.ToString(New SqlClient.SqlCommand("SELECT Koef_Sloz FROM Rabotnik WHERE Sifra_Rab = 8201", modPrv.cn).ExecuteScalar()),
                        Pokreni.Kluci("8201{TAB}"), Pokreni.So(Of MaskRabotnik)(Sub(f)
                                                                                   kutija = Pokreni.Clen(f, "txtKoef_Sloz").Text
                                                                                   Pokreni.Kucaj(f, Keys.F8)
                                                                               End Sub))
        Pokreni.VoMaska(Of MaskVnZarab)("a-zarabeden", "txtSifra_Rab", Sub(f)
                                                                       End Sub,
                        Sub() zacuvano &= " " & Convert.ToString(New SqlClient.SqlCommand("SELECT Proc_Ostv FROM MesPodRab WHERE Sif_Rabot = 8201", modPrv.cn).ExecuteScalar()),
                        Pokreni.Kluci("8201{TAB}2033/06{TAB}"), Pokreni.So(Of MaskVnZarab)(Sub(f)
                                                                                              kutija &= " " & Pokreni.Clen(f, "txtProc_Ostv").Text
                                                                                              Pokreni.Kucaj(f, Keys.F8)
                                                                                          End Sub))
        Assert.AreEqual("1.25 80", kutija, "the boxes")
        Assert.AreEqual("1.2500 80.0000", zacuvano, "saved again")
    End Sub

    ' Captions read whole: no caption of a-rabotnici or a-zarabeden is wider than its label (as drawn, without
    ' padding), and a report dialog's output choice "preview" leaves its radio's circle room (20 px) beside its text.
    Public Sub TestNatpisi()
        Dim tesni As String = ""
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub() MeniAktSite.MeniAkt("a-pregbanki")),
                       Pokreni.So(Of PodgOpst)(Sub(f)
                                                   Dim r As RadioButton = Pokreni.Clen(f, "btnPreview")
                                                   If TextRenderer.MeasureText(r.Text, r.Font).Width + 20 > r.Width Then tesni = r.Text & " | "
                                                   f.Close()
                                               End Sub),
                       Pokreni.VoGlavniotProzorec(Sub(m)
                                                      For Each kluc As String In {"a-rabotnici", "a-zarabeden"}
                                                          Dim f As Form = MeniAktSite.MeniAkt(kluc)
                                                          For Each l As Label In Site(f).OfType(Of Label)().Where(Function(x) Not x.AutoSize)
                                                              If TextRenderer.MeasureText(l.Text, l.Font, Nothing, TextFormatFlags.NoPadding).Width > l.Width Then tesni &= l.Text & " (" & l.Width & ") | "
                                                          Next
                                                          f.Dispose()
                                                      Next
                                                  End Sub))
        Assert.AreEqual("", tesni, "captions cut")
    End Sub

    ' A control and every control inside it.
    Private Function Site(ByVal c As Control) As IEnumerable(Of Control)
        Return {c}.Concat(c.Controls.Cast(Of Control)().SelectMany(Function(k) Site(k)))
    End Function
End Module
