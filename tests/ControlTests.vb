' The program's own controls (issue 6) in the forms that use them: the report grid's column style
' DataGridMojColumnStyle (a-pregpodgod in grid output sums its amount column) and the editable list NasLstEd
' (a-zarabeden: an employee's monthly earnings typed row by row reach VnZarab).
Imports System.Reflection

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

    ' Types into a field and moves the focus on (leaving a field runs its Validated).
    Private Sub Vnesi(ByVal f As Form, ByVal ime As String, ByVal tekst As String, ByVal sledno As String)
        DirectCast(Pokreni.Clen(f, ime), Control).Text = tekst
        DirectCast(Pokreni.Clen(f, sledno), Control).Focus()
    End Sub

    ' Types into the list's boxes (name, text; Nothing only moves on) and presses Enter in each.
    Private Sub Kucaj(ByVal f As Form, ByVal ParamArray polinja() As String)
        Dim enter As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        For i As Integer = 0 To polinja.Length - 1 Step 2
            Dim pole As Control = DirectCast(Pokreni.Clen(f, polinja(i)), Control)
            If polinja(i + 1) IsNot Nothing Then pole.Text = polinja(i + 1)
            enter.Invoke(pole, {New KeyEventArgs(Keys.Enter)})
        Next
    End Sub

    ' a-zarabeden: two earnings typed into the list of employee 8101 are saved with the month's record.
    Public Sub TestVnZarabRedovi()
        Pokreni.Sql("INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (81, 'Firma 81'); INSERT IGNORE INTO OrgEd (Sifra_Oe, ImeOrg) VALUES (81, 'Pogon 81');" &
                    "INSERT IGNORE INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Br_Boda) VALUES (8101, 'Rab 81', 81, 81, 100);" &
                    "INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab, Procent, Vo_MesFondSati) VALUES (8101, 'Redovna', 100, 'D'), (8102, 'Nokna', 35, 'N');" &
                    "DELETE FROM VnZarab WHERE Sifra_Firma = 81; DELETE FROM MesPodRab WHERE Sifra_Firma = 81;")
        Dim vneseno As String = "", mesec As Long
        ' The user's pace: each step runs on a later tick, after the program has handled its messages.
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub() MeniAktSite.MeniAkt("a-zarabeden")),
                       Pokreni.So(Of MaskVnZarab)(Sub(f) Vnesi(f, "txtSifra_Rab", "8101", "txtGodMes")),
                       Pokreni.So(Of MaskVnZarab)(Sub(f) Vnesi(f, "txtGodMes", "2033/05", "lstVnZarab")),
                       Pokreni.So(Of MaskVnZarab)(Sub(f) Kucaj(f, "txtBr_Prijava", "1", "txtSif_Zarab", "8101", "txtSifra_Oe", Nothing, "txtProcent", Nothing, "txtSati", "160",
                                                               "txtBodovi", Nothing, "txtKolic", Nothing, "txtIznos", Nothing)),
                       Pokreni.So(Of MaskVnZarab)(Sub(f) Kucaj(f, "txtBr_Prijava", "1", "txtSif_Zarab", "8102", "txtSifra_Oe", Nothing, "txtProcent", Nothing, "txtSati", "8",
                                                               "txtBodovi", Nothing, "txtKolic", Nothing, "txtIznos", Nothing)),
                       Pokreni.So(Of MaskVnZarab)(Sub(f)
                                                      f.PotvrdiBezClick()
                                                      f.Close()
                                                      vneseno = Convert.ToString(New SqlClient.SqlCommand("SELECT GROUP_CONCAT(Sif_Zarab, ':', Sati, ':', Procent, ':', Sifra_Oe ORDER BY Sif_Zarab) FROM VnZarab WHERE Sif_Rabot = 8101 AND GodMes = '2033/05'", modPrv.cn).ExecuteScalar())
                                                      mesec = CLng(New SqlClient.SqlCommand("SELECT COUNT(*) FROM MesPodRab WHERE Sif_Rabot = 8101 AND GodMes = '2033/05'", modPrv.cn).ExecuteScalar())
                                                  End Sub),
                       ReportTests.KrajKoga(Function() True))
        Assert.AreEqual("8101:160:100.0000:81,8102:8:35.0000:81", vneseno, "earnings of the list")
        Assert.AreEqual(1L, mesec, "the month's record")
    End Sub
End Module
