' Office jobs through the program's own forms with the Excel stand-in: a report grid sent to
' Excel by ExcelGenerator (the sheet lands in WPLATA_OFFICE_DIR). The hours import a-impxls is
' EmployeesTests.TestImpXls.
Imports System.IO

Public Module OfficeTests
    ' a-pregpodgod in the grid, its Excel button: the sheet holds the title, the column captions, the rows
    ' and the total; afterwards the session's dates are day-first again.
    Public Sub TestGridVoExcel()
        ControlTests.RasporedPodGod()
        Dim list As String = Path.Combine(Environment.GetEnvironmentVariable("WPLATA_OFFICE_DIR"), "Petko.csv")
        File.Delete(list)
        Dim vkupno As Decimal
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.So(Of mdiPrv)(Sub(m) vkupno = CDec(New SqlClient.SqlCommand("SELECT SUM(Dan_Osl) FROM PodGod", modPrv.cn).ExecuteScalar())),
                       ReportTests.Prikazi("a-pregpodgod", "btnEkran"), ReportTests.Gotov(),
                       Pokreni.So(Of IzvPreglOpst)(Sub(v) DirectCast(Pokreni.Clen(v, "btnExcel"), Button).PerformClick()),
                       ReportTests.KrajKoga(Function() File.Exists(list)))
        Dim redovi() As String = File.ReadAllLines(list)
        Assert.IsTrue(redovi(1).StartsWith("PREGLED NA GODI[NI PARAMETRI"), "title: " & redovi(1))
        Assert.AreEqual("Godina,Dnevno osl.,Limit", redovi(4), "captions")
        Assert.IsTrue(redovi.Contains("2061,1000.50,") AndAlso redovi.Contains("2062,2000.25,"), "rows: " & String.Join(" | ", redovi))
        Assert.AreEqual("," & vkupno.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & ",", redovi.Last(), "total row")
        ' The session reads and shows dates day-first again once the workbook is made.
        Assert.AreEqual("13/12/2026", #12/13/2026#.ToString("d"), "dates after the export")
    End Sub

    ' ExcelGenerator's tables (code, name, amount; the rows given as code:amount) and the sheet it makes.
    Private Function VoExcel(ByVal ParamArray tabeli()() As String) As String()
        Dim ds As New DataSet
        For Each redovi As String() In tabeli
            Dim t As DataTable = ds.Tables.Add()
            t.Columns.Add("Sifra", GetType(String)) : t.Columns.Add("Ime", GetType(String)) : t.Columns.Add("Iznos", GetType(Decimal))
            For Each r As String In redovi
                t.Rows.Add(r.Split(":"c)(0), "Ime " & r.Split(":"c)(0), CDec(r.Split(":"c)(1)))
            Next
        Next
        Dim list As String = Path.Combine(Environment.GetEnvironmentVariable("WPLATA_OFFICE_DIR"), "Petko.csv")
        File.Delete(list)
        Dim excel As New OfficeExcel.ExcelGenerator
        excel.CreateExcePregl(ds, New ArrayList({"Sifra", "Ime", "Iznos"}), "Firma", "Dolu", "Naslov", "Desno", "A5")
        Return File.ReadAllLines(list)
    End Function

    ' Three tables: each goes below the one before it (9 rows after its last row), none over the first.
    Public Sub TestExcelTriTabeli()
        Dim l() As String = VoExcel({"a1:1", "a2:2"}, {"b1:3"}, {"c1:4"})
        Assert.AreEqual("Sifra,Ime,Iznos|a1,Ime a1,1.00|a2,Ime a2,2.00", String.Join("|", l.Skip(4).Take(3)), "the first table")
        Assert.AreEqual("Sifra,Ime,Iznos|b1,Ime b1,3.00", l(16) & "|" & l(17), "the second table")
        Assert.AreEqual("Sifra,Ime,Iznos|c1,Ime c1,4.00", l(26) & "|" & l(27), "the third table")
        Assert.AreEqual(28, l.Length, String.Join(" | ", l))
    End Sub

    ' A table with no rows shows its header alone; the next table goes below it.
    Public Sub TestExcelPraznaTabela()
        Dim l() As String = VoExcel(New String() {}, {"b1:3"})
        Assert.AreEqual("Sifra,Ime,Iznos", l(4), "the empty table's captions")
        Assert.AreEqual("Sifra,Ime,Iznos|b1,Ime b1,3.00", l(14) & "|" & l(15), "the second table")
        Assert.AreEqual(16, l.Length, String.Join(" | ", l))
    End Sub
End Module
