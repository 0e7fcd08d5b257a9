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
End Module
