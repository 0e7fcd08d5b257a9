' The program's own controls (issue 6) in the forms that use them: the report grid's column style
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

    ' a-pregpodgod, grid: the total row holds the sum of the column marked DaliSuma; its style keeps the format.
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
    ' the caret one past the text there), End and BackSpace empty the box, and the program goes on (issue 31).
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
End Module
