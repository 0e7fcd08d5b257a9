' Payroll reports through the program's own report forms: each job's form is opened from its
' menu key, filled and shown (its show button, as the user does); the rows its viewer holds, or its
' print, Excel or bank file, are checked against company 941 calculated for two months with two
' employees. The data go in through the procedures the masks and the calculation call.
Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Checks the payroll reports end to end through the program's own report forms and viewers.
''' Podatoci seeds one company with two employees and two calculated months, and does so only once
''' per database; each test then runs inside VoProgramot, which signs in, seeds the data and answers
''' dialogs from a timer. Otvori fills a form from name/value pairs. Prikazi or Edinstven press its
''' show button and turn each new report window into an Izvestaj of title text and rows. Printed
''' output is checked by reading PDFs back with pdftotext (Pdf, Ramka) or by reading files written
''' to the print directory.
''' </summary>
Public Module IzvestaiTests
    ''' <summary>
    ''' Month keys in the year/month form that the month fields take as typed text. Every
    ''' calculation and report below uses these two months.
    ''' </summary>
    Const Januari As String = "2033/01", Fevruari As String = "2033/02"
    ''' <summary>
    ''' Temporary folder that serves as the companies' export path (PatekaExport), so the bank files
    ''' and the Excel export land under it.
    ''' </summary>
    Private ReadOnly Papka As String = Path.Combine(Path.GetTempPath(), "wplata-izvestai")

    Private Sub Proc(ByVal ime As String, ByVal ParamArray p() As Object)
        Dim c As New SqlCommand(ime, modPrv.cn) With {.CommandType = CommandType.StoredProcedure}
        For i As Integer = 0 To p.Length - 1 Step 2
            ' A Nothing value is sent as DBNull, because AddWithValue would otherwise leave the
            ' parameter out of the call.
            c.Parameters.AddWithValue("@" & CStr(p(i)), If(p(i + 1), DBNull.Value))
        Next
        c.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row of a query. Callers use it for counts, stored
    ''' configuration and concatenated checks.
    ''' </summary>
    Private Function Vred(ByVal sql As String) As Object
        Return New SqlCommand(sql, modPrv.cn).ExecuteScalar()
    End Function

    ' Company 941: earnings (hours, a fixed bonus, sick leave at 70 %), two org units, a bank with its
    ' export mark, a municipality with its tax payee, a loan, a holiday bonus (other payment), an advance
    ' in February, the two months calculated and their payment date.
    Private Sub Podatoci()
        ' The company code acts as a marker that the whole data set exists. Once company 941 is
        ' saved, later runs skip every step below and reuse the calculated months.
        If CInt(Vred("SELECT COUNT(*) FROM Firmi WHERE Sifra_Firma = 941")) > 0 Then Exit Sub
        ' Saves the three calculation methods used by the earnings. A method that already exists
        ' raises SqlException, which is ignored, so the loop can run on a database where they were
        ' created earlier.
        For Each n In New Object() {"0001", 0, "0002", 0, "0941", 3}
            Try : Proc("pl_ZacuvajNacinPresmZ", "Sif_NacPresZ", n, "Ime_NacPresZ", "Nacin", "Kolku_Pros", 0)
            Catch ex As SqlException : End Try
        Next
        ' The sick-leave method is then updated to average 3 months, whether it was just created
        ' or already existed.
        Proc("pl_IzmeniNacinPresmZ", "Sif_NacPresZ", "0941", "Ime_NacPresZ", "Prosek boleduvanje", "Kolku_Pros", 3)
        ' Earnings kinds: 9401 hours at 100 %, 9402 a fixed amount, 9403 sick leave at 70 %. Their
        ' KolonaVoKartica values 1 to 3 put them on the annual card, which TestGodisni sums with
        ' KolonaVoKartica > 0.
        Proc("pl_ZacuvajZarab", "Sif_Zarab", 9401, "Ime_Zarab", "Redovna rabota", "Sif_NacPresZ", "0001", "Procent", 100, "Osn_Izved", "O",
             "Vo_MesFondSati", "D", "Vid_Sati", "P", "Za_Prosek_Bol", "1", "KolonaVoKartica", 1, "Valuta", "1")
        Proc("pl_ZacuvajZarab", "Sif_Zarab", 9402, "Ime_Zarab", "Nagrada", "Sif_NacPresZ", "0002", "Osn_Izved", "O", "Vo_MesFondSati", "N",
             "Vid_Sati", "E", "KolonaVoKartica", 2, "Valuta", "1")
        Proc("pl_ZacuvajZarab", "Sif_Zarab", 9403, "Ime_Zarab", "Boleduvanje", "Sif_NacPresZ", "0941", "Procent", 70, "Osn_Izved", "O",
             "Vo_MesFondSati", "D", "Vid_Sati", "N", "Za_Prosek_Bol", "2", "KolonaVoKartica", 3, "Valuta", "1")
        Proc("pl_ZacuvajOE", "Sifra_OE", 941, "ImeOrg", "Uprava 941")
        Proc("pl_ZacuvajOE", "Sifra_OE", 942, "ImeOrg", "Proizvodstvo 942")
        ' The bank is saved first because the loan payee, the tax payee, the company and the
        ' employees all refer to code 000941. Its Oznaka B9 opens each line of the bank export
        ' file checked in TestDrIsplati.
        Proc("pl_ZacuvajBanki", "Sifra_Ban", "000941", "ImeBanka", "Banka 941", "ZiroSkaNBRM", "300000000094101", "Oznaka", "B9")
        ' Client 943 is the loan payee. Its account appears in the payment-order deductions, and
        ' its name appears in the treasury specification's deductions.
        Proc("pl_ZacuvajKomint", "Sifra_Kup", 943, "ImeKup", "Banka 941 krediti", "Ziro", "300000000094102", "Banka", "000941")
        ' Tax payee 942 carries a three-part payment account (Upl_Sm). The PP50 check in
        ' TestDrIsplati expects to find its first and last parts printed around the municipality's
        ' mark PD9.
        Proc("pl_ZacuvajPrimateli", "Sif_Primatel", 942, "Ime_Primatel", "Trezor 941", "Smetka", "100000000063095", "Banka", "000941",
             "Upl_Sm", "84-123-456", "Prih_Sifra", "7111", "Sif_Vir", "930", "NacProcIspl", "1", "Cel_Upl1", "Personalen danok")
        ' Both employees work and live in municipality 00941, so all personal tax goes to payee
        ' 942.
        Proc("pl_ZacuvajOpstini", "Sif_Opstina", "00941", "Ime_Opstina", "Opstina 941", "Sif_Prim_PD", "942", "Ozn_PD", "PD9")
        Proc("pl_ZacuvajZadrski", "Sif_Zadr", 9401, "Ime_Zadr", "Kredit 941", "Valuta", "1")
        Proc("pl_ZacuvajZadrski", "Sif_Zadr", 9402, "Ime_Zadr", "Avans 941", "Valuta", "1")
        Proc("pl_ZacuvajIsplati", "Sif_Isplata", 941, "Vid_Isplata", "Regres 941")
        ' Yearly parameters. Dan_Osl 10000 is the tax relief taken off the taxable base in every
        ' expected tax below.
        Proc("pl_ZacuvajPodGod", "Godina", 2033, "Dan_Osl", 10000, "Mes_Bruto_Limit1", 90000, "Mes_Bruto_Limit2", 0)
        ' PatekaExport points at Papka, so the company's exported files appear under the temporary
        ' folder.
        Proc("pl_ZacuvajFirmi", "Sifra_Firma", 941, "ImeFirma", "Firma 941", "Mesto", "Skopje", "Danocen", "4030999094100",
             "Smetka", "210000000094100", "Sifra_Ban", "000941", "Proc_Staz", 0, "PatekaExport", Papka, "Konto_Zadolz", "4000")
        ' Both months use the same rates: contributions 18 + 7.5 + 1.2 + 0.5 = 27.2 % of gross,
        ' and 10 % tax. For example 45000 gross gives 12240 contributions and a tax of (45000 −
        ' 12240 − 10000) × 10 % = 2276.
        For Each m In New String() {Januari, Fevruari}
            Proc("pl_ZacuvajPodMes", "Sifra_Firma", 941, "GodMes", m, "Sati_Mes", 160, "Vred_Bod", 1, "Min_Plata_PIO", 20000,
                 "MaxPlataPrid", 200000, "Proc_PIO", 18, "Proc_ZDR", 7.5, "Proc_Vrab", 1.2, "Proc_DopolZdr", 0.5, "Proc_PD1", 10,
                 "Proc_PD2", 10, "Proc_PD3", 10, "MesProsPlata", 30000, "Proc_Vodostop", 0, "Proc_Komora_RM", 0, "Proc_Komora_Dr", 0)
        Next
        ' Code, org unit, contract gross, born, disabled, vouchers.
        For Each z In New Object()() {New Object() {9411, 941, 40000, New Date(1980, 1, 1), "N", 10},
                                      New Object() {9412, 942, 32000, New Date(1995, 5, 5), "D", 0}}
            ' Code 9411 gets Mat_Br "0101980494111", account "2100000009411" and address "Ulica
            ' 9411"; the tests look for these exact strings. 9412 is the one marked disabled (D)
            ' and the one with no vouchers.
            Proc("pl_ZacuvajRabotnik", "Sifra_Rab", z(0), "ImeRab", "Prezime" & z(0) & " Ime" & z(0), "Sifra_Firma", 941, "Sifra_Oe", z(1),
                 "Dog_brutoplata", z(2), "Koef_Sloz", 1, "Staz_Vk", 0, "Dali_Danok", "D", "Mat_Br", "01019804" & z(0) & "1",
                 "Rab_Smetka", "210000000" & z(0), "Sif_Banka", "000941", "Sif_Opst_Rab", "00941", "Sif_Opst_Zivee", "00941",
                 "DatumRag", z(3), "Invalid", z(4), "Bonovi", z(5), "Prevoz", 800, "Adresa", "Ulica " & z(0))
        Next
        ' 9411's service starts years before the months calculated. 9412's starts inside January,
        ' which is why only 9412 counts as newly employed or newly registered.
        Proc("pl_ZacuvajStaz", "Sifra_Rab", 9411, "DatumOd", New Date(2020, 1, 1), "Staz_DrFirma", "N")
        Proc("pl_ZacuvajStaz", "Sifra_Rab", 9412, "DatumOd", New Date(2033, 1, 10), "Staz_DrFirma", "N")
        ' Each row is employee, month, earnings kind, hours and amount. In January 9411 works 160
        ' hours plus a 5000 bonus (40000 + 5000 = 45000 gross). 9412 works 120 hours plus 40 sick
        ' hours: 32000 × 120/160 = 24000 and 32000 × 40/160 × 70 % = 5600, so 29600 gross. The
        ' expected totals, such as 74600, are the sum of these.
        For Each v In New Object()() {New Object() {9411, Januari, 9401, 160, 0}, New Object() {9411, Januari, 9402, 0, 5000},
                                      New Object() {9412, Januari, 9401, 120, 0}, New Object() {9412, Januari, 9403, 40, 0},
                                      New Object() {9411, Fevruari, 9401, 160, 0}, New Object() {9412, Fevruari, 9401, 160, 0}}
            Proc("pl_ZacuvajVnZarab", "Sifra_Firma", 941, "Sif_Rabot", v(0), "GODMES", v(1), "Br_Prijava", 1, "Sif_Zarab", v(2),
                 "Sati", v(3), "Iznos", v(4))
        Next
        ' The loan starts in January with a first instalment of 2000 and then 1000 a month. These
        ' are the 2000 in January and the −3000 over the two months that the reports expect.
        Proc("pl_ZacuvajVnZadr", "Sifra_Firma", 941, "Sif_Rabot", 9411, "Sif_Zadr", 9401, "Poc_Mesec", Januari, "Sif_Primatel", "943",
             "Dogovor_Br", "K-941", "Vk_Iznos", 6000, "Prva_Rata", 2000, "Mes_Rata", 1000)
        ' Holiday bonus of 10000 and 8000 gross, calculated before the salaries. The reports
        ' expect 18000 gross, 1800 tax and 16200 net for it.
        Proc("pl_ZacuvajDrIsplati", "Sifra_Firma", 941, "Sif_Rabot", 9411, "GodMes", Januari, "Sif_Isplata", 941, "Iznos_Bruto", 10000, "Dan_Osl", 0)
        Proc("pl_ZacuvajDrIsplati", "Sifra_Firma", 941, "Sif_Rabot", 9412, "GodMes", Januari, "Sif_Isplata", 941, "Iznos_Bruto", 8000, "Dan_Osl", 0)
        Proc("pl_PresmDrIsplati", "Sifra_Firma", 941, "GodMes", Januari, "Sif_Isplata", 941)
        Proc("pl_ZacuvajAvansi", "Sifra_Firma", 941, "Sif_Rabot", 9412, "GodMes", Fevruari, "Sif_Zadr", 9402, "Iznos_Bruto", 5000, "Procent", 0)
        ' 9412's February advance of 5000 is calculated before February's salary.
        Proc("pl_PresmAvans", "Sifra_Firma", 941, "GodMes", Fevruari, "Sif_Zadr", 9402, "Sifra_Rab", 9412)
        ' The salaries are calculated only after every entry, deduction, other payment and advance
        ' above is in place.
        For Each m In New String() {Januari, Fevruari}
            Proc("pl_PresmPlata", "Sifra_Firma", 941, "GodMes", m)
        Next
        ' Only January gets a payment date. In the rest of the file this data is used for the
        ' January payouts.
        Proc("pl_VnDatumIsp", "Sifra_Firma", 941, "GodMes", Januari, "DatumIsp", New Date(2033, 2, 10))
        ' A second loan entered after February was calculated: due, not taken.
        Proc("pl_ZacuvajVnZadr", "Sifra_Firma", 941, "Sif_Rabot", 9412, "Sif_Zadr", 9401, "Poc_Mesec", Fevruari, "Sif_Primatel", "943",
             "Dogovor_Br", "K-9412", "Vk_Iznos", 3000, "Prva_Rata", 500, "Mes_Rata", 500)
        ' Clients 941 and 942 are the ordering party and the recipient of the payment orders in
        ' TestVirman; 941's account equals the company's.
        Proc("pl_ZacuvajKomint", "Sifra_Kup", 941, "ImeKup", "Firma 941", "SMesto", "Skopje", "Ziro", "210000000094100", "Banka", "000941",
             "Danocen", "4030999094100")
        Proc("pl_ZacuvajKomint", "Sifra_Kup", 942, "ImeKup", "Dobavuvac 942", "SMesto", "Bitola", "Ziro", "300000000094202", "Banka", "000941")
    End Sub

    ' Opens a menu key's form and fills its fields (name, value pairs): a code combo by its code, a
    ' date, a check box or radio button (Boolean), a checked list by its codes (String()), else the text.
    Private Function Otvori(ByVal kluc As String, ByVal ParamArray polinja() As Object) As Form
        ' The menu key decides which form opens; a key the menu doesn't know fails the assertion
        ' below.
        Dim f As Form = MeniAktSite.MeniAkt(kluc)
        Assert.IsTrue(f IsNot Nothing, "the form of " & kluc)
        For i As Integer = 0 To polinja.Length - 1 Step 2
            ' Fields are found by member name through Pokreni.Clen. The control's type is checked
            ' before the value's type, so a combo or checked list takes its value as a code
            ' whatever was passed.
            Dim k As Object = Pokreni.Clen(f, CStr(polinja(i))), v As Object = polinja(i + 1)
            ' A code combo is set by its code, so the test doesn't depend on the text shown.
            If TypeOf k Is OpstBridanoComboBox Then
                DirectCast(k, OpstBridanoComboBox).NajdiPrikazi(CStr(v), "")
            ElseIf TypeOf k Is OpstChkListBox Then
                DirectCast(k, OpstChkListBox).CekirajOdLista(CType(v, String()))
            ElseIf TypeOf v Is Boolean Then
                k.Checked = v
            ElseIf TypeOf v Is Date Then
                DirectCast(k, DateTimePicker).Value = CDate(v)
            Else
                ' Any other value, including the month constants, is typed as text into the
                ' control.
                DirectCast(k, Control).Text = CStr(v)
            End If
        Next
        Return f
    End Function

    ' The report window's title lines and the rows its viewer shows (output G: its grid's rows).
    Private Class Izvestaj
        ''' <summary>
        ''' Naslov holds the viewer's header text, or the grid's column headings joined by "|".
        ''' Redovi is the table behind the rows shown.
        ''' </summary>
        Public Naslov As String, Redovi As DataTable
        Public Function Kol(ByVal red As Integer, ByVal ime As String) As Object
            Return Redovi.Rows(red)(ime)
        End Function
        ''' <summary>
        ''' DataTable.Compute with a filter expression, where an empty filter takes every row. When
        ''' no row matches, Compute gives DBNull and CDec throws, so a filter that misses fails the
        ''' test instead of giving 0.
        ''' </summary>
        Public Function Suma(ByVal ime As String, Optional ByVal uslov As String = "") As Decimal
            Return CDec(Redovi.Compute("SUM(" & ime & ")", uslov))
        End Function
    End Class

    ' Picks the output (E preview, G grid, P print, XLS Excel), presses the form's show button and returns
    ' the report windows it opened, closed again; the form is closed too.
    Private Function Prikazi(ByVal f As Form, Optional ByVal kade As String = "E") As List(Of Izvestaj)
        ' Snapshot of the open windows, so that only windows opened by this click count as its
        ' reports.
        Dim pred As List(Of Form) = Pokreni.OtvoreniFormi()
        ' The output code's index picks the radio button. For example "XLS" is index 3, so
        ' Choose(4, …) gives "btnXLS".
        Pokreni.Clen(f, Choose(Array.IndexOf({"E", "G", "P", "XLS"}, kade) + 1, "btnPreview", "btnEkran", "btnPrint", "btnXLS")).Checked = True
        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
        Dim l As New List(Of Izvestaj)
        For Each o As Form In Pokreni.OtvoreniFormi()
            ' Only report windows of type IzvPreglOpst opened after the snapshot are read. With P
            ' or XLS output none may open, and the list comes back empty.
            If Not TypeOf o Is IzvPreglOpst OrElse pred.Contains(o) Then Continue For
            Dim iz As New Izvestaj
            ' Grid output: the rows come from the window's dataset, and the title is built from
            ' the DataGrid's column-style headings, e.g. "…|Org. ed.|Prijava|Zarabotka|…".
            If kade = "G" Then
                iz.Redovi = DirectCast(o, IzvPreglOpst).dsTek.Tables(0)
                iz.Naslov = String.Join("|", DirectCast(Pokreni.Clen(o, "dgIzv"), DataGrid).TableStyles(0).GridColumnStyles.Cast(Of DataGridColumnStyle)().Select(Function(k) k.HeaderText))
                Assert.IsTrue(DirectCast(Pokreni.Clen(o, "dgIzv"), DataGrid).DataSource IsNot Nothing, "the grid shows the rows")
            Else
                ' crViewer is a non-public property, read through reflection. Its header text box
                ' and row grid give the title and the rows.
                Dim v As Object = GetType(IzvPreglOpst).GetProperty("crViewer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(o, Nothing)
                Assert.IsTrue(v IsNot Nothing, "the viewer of " & o.Text & ": " & String.Join(" | ", Pokreni.Poraki))
                iz.Naslov = DirectCast(Pokreni.Clen(v, "txtZaglavie"), TextBox).Text
                iz.Redovi = DirectCast(DirectCast(Pokreni.Clen(v, "dgRedovi"), DataGridView).DataSource, DataTable)
            End If
            l.Add(iz)
            o.Close()
        Next
        ' Each report window is closed once read, and the form after them, so the next Otvori
        ' starts with no leftover windows.
        f.Close()
        Return l
    End Function

    ' The one report window a show opened.
    Private Function Edinstven(ByVal f As Form, Optional ByVal kade As String = "E") As Izvestaj
        Dim l As List(Of Izvestaj) = Prikazi(f, kade)
        ' The messages Pokreni has collected go into the failure text, which shows why no window,
        ' or more than one, appeared.
        Assert.AreEqual(1, l.Count, "report windows " & String.Join(" | ", Pokreni.Poraki))
        Return l(0)
    End Function

    ' Answers an open message (its text kept in Pokreni.Poraki) and a save dialog with Save.
    Private Sub ZatvoriDijalozi()
        ' The first call returns something that the second pair of parentheses invokes at once.
        Pokreni.ZatvoriPoraka()()
        For Each f As Form In Pokreni.OtvoreniFormi()
            ' Only modal windows whose type name contains CommonDialog are treated as file
            ' dialogs; their Save button is pressed.
            If f.Modal AndAlso f.GetType().FullName.Contains("CommonDialog") Then
                For Each b As Button In Kopcinja(f)
                    ' The "&" of a keyboard accelerator is stripped, so "&Save" matches too.
                    If b.Text.Replace("&", "") = "Save" Then b.PerformClick() : Exit For
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects the buttons at every depth below a control, depth first, because a dialog's buttons
    ''' may sit inside panels.
    ''' </summary>
    Private Function Kopcinja(ByVal c As Control) As List(Of Button)
        Dim l As New List(Of Button)
        For Each d As Control In c.Controls
            If TypeOf d Is Button Then l.Add(DirectCast(d, Button))
            l.AddRange(Kopcinja(d))
        Next
        Return l
    End Function

    ' Signed in: the test data, then the body; a timer of its own answers the dialogs the body opens.
    Private Sub VoProgramot(ByVal telo As Action)
        ' The timer belongs to this run only and is disposed when the body ends. Its ticks answer
        ' message boxes and save dialogs that the body's clicks leave open while their modal loops
        ' run.
        Pokreni.VoProgramot(Sub(m)
                                ' Podatoci runs after the timer starts, so dialogs raised while
                                ' the data is set up are answered as well.
                                Using t As New Timer With {.Interval = 200}
                                    AddHandler t.Tick, Sub() ZatvoriDijalozi()
                                    t.Start()
                                    Podatoci()
                                    telo()
                                End Using
                            End Sub)
    End Sub

    ''' <summary>
    ''' Runs the body with another country setting. The Finally restores "MK" even when an assertion
    ''' fails, so later tests see the default whatever the setting was before.
    ''' </summary>
    Private Sub VoDrzava(ByVal drzava As String, ByVal telo As Action)
        TekParam.Drzava = drzava
        Try
            telo()
        Finally
            TekParam.Drzava = "MK"
        End Try
    End Sub

    ' Payslips: the calculated lines, contributions, tax and the loan instalment; net only; the official
    ' form; the data-mailer layout for an employee range; the SR and KS payslips.
    Public Sub TestIsplatniListi()
        VoProgramot(Sub()
                        ' January payslips of both employees. Sto groups the lines: 1 earnings, 2
                        ' contributions and tax, 3 deductions.
                        Dim t As Izvestaj = Edinstven(Otvori("a-ispllisti", "lstSifra_Firma", "941", "txtDatDo", Januari))
                        Assert.AreEqual(45000D, t.Suma("Denari", "Sif_Rabot = 9411 AND Sto = '1'"), "earnings of 9411")
                        ' 12240 contributions (27.2 % of 45000) plus 2276 tax gives 14516.
                        Assert.AreEqual(14516D, t.Suma("Denari", "Sif_Rabot = 9411 AND Sto = '2'"), "contributions and tax")
                        Assert.AreEqual(2000D, t.Suma("Denari", "Sif_Rabot = 9411 AND Sto = '3'"), "loan instalment")
                        ' Net of 9412: 29600 − 8051.20 contributions = 21548.80; its tax is
                        ' (21548.80 − 10000) × 10 % = 1154.88; so 20393.92.
                        Assert.AreEqual(20393.92D, CDec(t.Redovi.Select("Sif_Rabot = 9412")(0)("Iznos")), "net of 9412")
                        ' The net-only payslip keeps, for 9411, the two earnings rows and the loan
                        ' row.
                        t = Edinstven(Otvori("a-ispllisti", "lstSifra_Firma", "941", "txtDatDo", Januari, "chNeto", True))
                        Assert.AreEqual(3, t.Redovi.Select("Sif_Rabot = '9411'").Length, "net payslip: 2 earnings, loan")
                        t = Edinstven(Otvori("a-ispllisti", "lstSifra_Firma", "941", "txtDatDo", Januari, "chNeto", True, "chDataMailer", True, "txtRabOd", "9412"))
                        Assert.IsTrue(t.Naslov.Contains("plIsplatnaSmetkaNetoDMailer") AndAlso t.Redovi.Select("Sif_Rabot = '9411'").Length = 0, t.Naslov)
                        ' The official form gives one row per employee. P21 for 9411 is 45000 −
                        ' 14516 − 2000 loan = 28484.
                        t = Edinstven(Otvori("a-ispllisti", "lstSifra_Firma", "941", "txtDatDo", Januari, "btnObrazecOZ", True))
                        Assert.AreEqual(2, t.Redovi.Rows.Count, "official form: one row each")
                        Assert.AreEqual(28484D, CDec(t.Kol(0, "P21")), "payout of 9411")
                        ' The loop's variable is captured by the body, so each pass checks its own
                        ' country's layout name. Gross is expected to be the same 74600 in each.
                        For Each d In New String() {"SR", "KS"}
                            VoDrzava(d, Sub()
                                            t = Edinstven(Otvori("a-ispllisti", "lstSifra_Firma", "941", "txtDatDo", Januari))
                                            Assert.IsTrue(t.Naslov.Contains("plIsplatnaSmetka" & d), t.Naslov)
                                            Assert.AreEqual(74600D, t.Suma("Denari", "Sto = '1'"), d & " earnings")
                                        End Sub)
                        Next
                    End Sub)
    End Sub

    ' The salary recap (all units, by unit), then the shared report path once: printing writes the job
    ' with the printer, the title, the parameters and the rows.
    Public Sub TestRekapPlata()
        VoProgramot(Sub()
                        ' Company recap for January: Sto 2 rows hold gross, and the row named Za
                        ' isplata holds the payout.
                        Dim t As Izvestaj = Edinstven(Otvori("a-rekapplata", "lstSifra_Firma", "941", "txtDatDo", Januari))
                        Assert.AreEqual(74600D, t.Suma("Iznos", "Sto = '2'"), "gross")
                        ' 28484 + 20393.92 = 48877.92, both employees' payouts after deductions.
                        Assert.AreEqual(48877.92D, t.Suma("Iznos", "Naziv = 'Za isplata'"), "payout")
                        Assert.AreEqual(2000D, t.Suma("Iznos", "Sto = '5'"), "deductions by kind")
                        t = Edinstven(Otvori("a-rekapplata", "lstSifra_Firma", "941", "txtDatDo", Januari, "chPoOrgEd", True))
                        ' 9412 alone is in unit 942: 24000 + 5600 = 29600.
                        Assert.AreEqual(29600D, t.Suma("Iznos", "Sto = '2' AND Sifra_OE = 942"), "gross of unit 942")
                        ' The print output goes as files into the directory named by
                        ' WPLATA_PRINT_DIR. The count before printing proves this print added
                        ' exactly one file.
                        Dim pecati As String = Environment.GetEnvironmentVariable("WPLATA_PRINT_DIR")
                        Dim pred As Integer = If(Directory.Exists(pecati), Directory.GetFiles(pecati).Length, 0)
                        Prikazi(Otvori("a-rekapplata", "lstSifra_Firma", "941", "txtDatDo", Januari), "P")
                        ' The newest file whose name contains the layout name is taken as this
                        ' print job.
                        Dim s As String = File.ReadAllText(New DirectoryInfo(pecati).GetFiles("*plRekapPlata*").OrderByDescending(Function(x) x.LastWriteTime).First().FullName)
                        Assert.AreEqual(pred + 1, Directory.GetFiles(pecati).Length, "one print job")
                        ' Rows are written tab-separated, with the amount in invariant decimal
                        ' form.
                        Assert.IsTrue(s.Contains("Naslov: REKAPITULACIJA NA PLATA") AndAlso s.Contains("Pecatar:") AndAlso
                                      s.Contains("Za isplata" & vbTab & vbTab & vbTab & "48877.92"), s)
                    End Sub)
    End Sub

    ' Entered earnings in the program's own grid, its headings on one line; the average employees' grid headings.
    Public Sub TestPreglVnZarab()
        VoProgramot(Sub()
                        Dim t As Izvestaj = Edinstven(Otvori("a-preglvnzarab", "lstSifra_Firma", "941", "txtGodMes", Januari), "G")
                        ' Rows with no xxxsum12 mark are entered lines: January has four (two of
                        ' 9411, two of 9412). Rows marked S are the totals the grid adds.
                        Assert.AreEqual(4, t.Redovi.Select("xxxsum12 IS NULL").Length, "entered lines (the grid adds its total rows)")
                        Assert.AreEqual(5000D, t.Suma("Iznos", "Sif_Zarab = '9402'"), "bonus")
                        Assert.AreEqual(5320D, t.Suma("Iznos", "xxxsum12 = 'S'") + t.Suma("Sati", "xxxsum12 = 'S'"), "total row: amount 5000, hours 320")
                        Assert.IsTrue(t.Naslov.Contains("|Org. ed.|Prijava|Zarabotka|"), t.Naslov)
                        ' The average-employees grid is checked only by the end of its heading
                        ' line.
                        t = Edinstven(Otvori("a-prosbrvrab", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari), "G")
                        Assert.IsTrue(t.Naslov.EndsWith("|Prosecni plateni sati|Prosecni sati vo mesec"), t.Naslov)
                    End Sub)
    End Sub

    ' Running deductions of February, and the instalment of the loan entered after the calculation (of all
    ' employees and of a range).
    Public Sub TestPreglVnZadr()
        VoProgramot(Sub()
                        ' In February both 9411's running loan and 9412's later loan are listed.
                        Dim t As Izvestaj = Edinstven(Otvori("a-preglvnzadr", "lstSifra_Firma", "941", "txtGodMes", Fevruari))
                        Assert.AreEqual(2, t.Redovi.Rows.Count, "two loans")
                        ' Not taken: the loan entered after February's calculation, with its 500
                        ' first instalment.
                        t = Edinstven(Otvori("a-preglvnzadr", "lstSifra_Firma", "941", "txtGodMes", Fevruari, "chNenapZadr", True))
                        Assert.AreEqual(1, t.Redovi.Rows.Count, "one not taken")
                        Assert.AreEqual(500D, CDec(t.Kol(0, "iznos")), "its instalment")
                        ' Limiting the employees to 9411 leaves nothing, because 9411's loan was
                        ' taken in the calculation.
                        t = Edinstven(Otvori("a-preglvnzadr", "lstSifra_Firma", "941", "txtGodMes", Fevruari, "chNenapZadr", True, "txtRab", "9411", "txtRabDo", "9411"))
                        Assert.AreEqual(0, t.Redovi.Rows.Count, "none of 9411")
                    End Sub)
    End Sub

    ' Tax and contributions: by work municipality (the disabled only), personal tax by home
    ' municipality, for bookkeeping per employee of a unit, the SR forms PP-OD and PP-OPJ.
    Public Sub TestDanociPridonesi()
        VoProgramot(Sub()
                        ' Only disabled employees are counted, i.e. 9412 alone, and 29600 × 18 % =
                        ' 5328 PIO.
                        Dim t As Izvestaj = Edinstven(Otvori("a-rekappddmp", "lstSifra_Firma", "941", "txtGodMes", Januari, "rbInvalid", True))
                        Assert.AreEqual(29600D, t.Suma("Iznos", "Sifra = '1'"), "gross of the disabled employee")
                        Assert.AreEqual(5328D, t.Suma("Iznos", "Sifra = '2'"), "his PIO")
                        t = Edinstven(Otvori("a-preglpersdanok", "lstSifra_Firma", "941", "txtDatDo", Januari))
                        ' 2276 + 1154.88 = 3430.88, all of it in municipality 00941, with payee
                        ' 942's account.
                        Assert.AreEqual(3430.88D, CDec(t.Kol(0, "VkPersDan")), "tax")
                        Assert.AreEqual("100000000063095", CStr(t.Kol(0, "SkaPD")), "tax payee account")
                        ' A checked-list field takes its codes as a String array. Unit 941 holds
                        ' only 9411, whose tax is 2276.
                        t = Edinstven(Otvori("a-danociknizi", "lstSifra_Firma", "941", "txtGodMes", Januari, "lstSifra_Oe", {"941"}, "chDaliRabot", True))
                        Assert.AreEqual(1, t.Redovi.Rows.Count, "one employee in unit 941")
                        Assert.AreEqual(2276D, CDec(t.Kol(0, "PD")), "his tax")
                        ' This show opens two report windows, taken in the order they are found:
                        ' recap first, then the specification.
                        Dim l As List(Of Izvestaj) = Prikazi(Otvori("a-podgrekapobrasci", "lstSifra_Firma", "941", "txtDatum", Januari, "btnObrPPOD", True))
                        Assert.AreEqual(2, l.Count, "recap and specification")
                        Assert.AreEqual(74600D, l(0).Suma("Vkupno", "Rbr = '2'"), "PP-OD gross")
                        Assert.AreEqual(3430.88D, l(1).Suma("Porez"), "PP-OD tax by municipality")
                        l = Prikazi(Otvori("a-podgrekapobrasci", "lstSifra_Firma", "941", "txtDatum", Januari, "btnObrPPOPJ", True))
                        Assert.AreEqual(74600D, l(0).Suma("Iznos", "Sifra = '1'"), "PP-OPJ gross")
                        Assert.AreEqual(3430.88D, l(1).Suma("Porez"), "PP-OPJ tax by home municipality")
                    End Sub)
    End Sub

    ' Bank lists: payouts by bank, for signatures, with the two months before, of the holiday bonus;
    ' vouchers, transport and basic net pay.
    Public Sub TestSpisokBanka()
        VoProgramot(Sub()
                        ' Bank list for bank 000941: the sum of both January payouts, 48877.92.
                        Dim t As Izvestaj = Edinstven(Otvori("a-spisbanka", "lstSifra_Firma", "941", "txtDatDo", Januari, "txtBanka", "000941"))
                        Assert.AreEqual(48877.92D, t.Suma("Iznos"), "payouts")
                        t = Edinstven(Otvori("a-spisbanka", "lstSifra_Firma", "941", "txtDatDo", Januari, "chPotpis", True, "lstSifra_Oe", {"942"}))
                        Assert.IsTrue(t.Naslov.Contains("plSpisokBanka1") AndAlso t.Redovi.Rows.Count = 1, t.Naslov)
                        ' With the list option, the month typed is the one after February. Iznos
                        ' holds February and Iznos2 January: 9411's February net 40000 − 10880 −
                        ' 1912 = 27208, less the 1000 instalment, gives 26208.
                        t = Edinstven(Otvori("a-spisbanka", "lstSifra_Firma", "941", "txtDatDo", "2033/03", "chSpisok", True))
                        Assert.AreEqual(26208D, CDec(t.Redovi.Select("Sifra_Rab = 9411")(0)("Iznos")), "February payout")
                        Assert.AreEqual(28484D, CDec(t.Redovi.Select("Sifra_Rab = 9411")(0)("Iznos2")), "January payout")
                        t = Edinstven(Otvori("a-spisbanka", "lstSifra_Firma", "941", "txtDatDo", Januari, "lstSif_Isplata", "941"))
                        ' 18000 holiday bonus less 10 % tax = 16200.
                        Assert.AreEqual(16200D, t.Suma("Iznos"), "holiday bonus net")
                        Dim l As List(Of Izvestaj) = Prikazi(Otvori("a-spisbanka", "lstSifra_Firma", "941", "txtDatDo", Januari, "chSpisokBonovi", True,
                                                                    "chSpisokPrevoz", True, "chVrabOsnNetoPlata", True))
                        Assert.AreEqual(3, l.Count, "vouchers, transport, basic net")
                        Assert.AreEqual("10", CStr(l(0).Redovi.Select("Sifra_Rab = '9411'")(0)("Bonovi")), "vouchers")
                        ' Three windows, in the order vouchers, transport, basic net. Basic net is
                        ' the payout without the deduction: 48877.92 + 2000 = 50877.92.
                        Assert.AreEqual(50877.92D, l(2).Suma("Neto"), "basic net pay")
                    End Sub)
    End Sub

    ' Deductions for payment orders (also exported to Excel), by org unit, and an employee's loan card of a
    ' chosen company.
    Public Sub TestZadrski()
        VoProgramot(Sub()
                        ' With line items, each deduction row carries the payee's account (client
                        ' 943) and the 2000 January instalment.
                        Dim t As Izvestaj = Edinstven(Otvori("a-rekapzadrs", "lstSifra_Firma", "941", "txtDatDo", Januari, "chStavki", True))
                        Assert.AreEqual("300000000094102", CStr(t.Kol(0, "Smetka")), "payee account")
                        Assert.AreEqual(2000D, t.Suma("Iznos"), "loan instalment")
                        ' The folder is emptied and recreated, so the only file in it is the one
                        ' this export writes.
                        Dim xls As String = Path.Combine(Papka, "xls")
                        If Directory.Exists(xls) Then Directory.Delete(xls, True)
                        Directory.CreateDirectory(xls)
                        ' Points the program's Excel export at that folder before the show.
                        Zemi.KadeSaveExcel = xls
                        Prikazi(Otvori("a-rekapzadrs", "lstSifra_Firma", "941", "txtDatDo", Januari), "XLS")
                        Dim s As String = File.ReadAllText(Directory.GetFiles(xls)(0))
                        ' The file is comma-separated text with a header row. The contract number
                        ' is followed by the employee code.
                        Assert.IsTrue(s.StartsWith("Sif_Zadr,Ime_Zadr,GodMes") AndAlso s.Contains("K-941,9411"), s)
                        t = Edinstven(Otvori("a-pregzadrOe", "lstSifra_Firma", "941", "txtDatDo", Januari, "lstSifra_Oe", {"941"}))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CStr(t.Kol(0, "ImeOrgEd")) = "Uprava 941", "by unit")
                        Dim f As Form = Otvori("a-kartzadrs", "lstSifra_Firma", "941", "txtSifra_Rab", "9411", "txtDatum_Od", Januari, "txtDatum_Do", Fevruari)
                        ' Checks that the company list is placed on this form itself, below it at
                        ' any depth, before the show.
                        Assert.IsTrue(f.Contains(DirectCast(Pokreni.Clen(f, "lstSifra_Firma"), Control)), "the company list on the form")
                        t = Edinstven(f)
                        Assert.AreEqual(6000D, CDec(t.Kol(0, "Vk_Iznos")), "the loan")
                        Assert.IsTrue(t.Naslov.Contains("IMEPRET = Firma 941"), t.Naslov)
                    End Sub)
    End Sub

    ' Salary certificate: the total and per month.
    Public Sub TestPotvrda()
        VoProgramot(Sub()
                        Dim t As Izvestaj = Edinstven(Otvori("a-potvrdav", "lstSifra_Firma", "941", "txtRabot", "9411", "txtDatOd", Januari, "txtDatDo", Fevruari))
                        ' 30484 for January (before the loan) + 27208 for February = 57692, whose
                        ' average over two months is 28846.
                        Assert.AreEqual(57692D, CDec(t.Kol(0, "Iznos")), "net of the two months")
                        Assert.AreEqual("28846.00", CStr(t.Kol(0, "ProsPlata")), "average")
                        t = Edinstven(Otvori("a-potvrdav", "lstSifra_Firma", "941", "txtRabot", "9411", "txtDatOd", Januari, "txtDatDo", Fevruari, "btnPoMeseci", True))
                        Assert.IsTrue(t.Naslov.Contains("plPotvrdaPoMeseci") AndAlso t.Redovi.Rows.Count = 2, t.Naslov)
                    End Sub)
    End Sub

    ' Paid salaries, taxes and contributions over two months, per employee and per month; the advances.
    Public Sub TestSpisokFZOAvansi()
        VoProgramot(Sub()
                        ' The rows are grouped per employee. 9411's gross over two months is 45000
                        ' + 40000 = 85000.
                        Dim t As Izvestaj = Edinstven(Otvori("a-spisokfzo", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari))
                        Assert.AreEqual(2, t.Redovi.Rows.Count, "per employee")
                        Assert.AreEqual(85000D, t.Suma("Bruto", "Sif_Rabot = 9411"), "gross of 9411")
                        t = Edinstven(Otvori("a-spisokfzo", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari, "chPoGodMes", True))
                        Assert.AreEqual(4, t.Redovi.Rows.Count, "per employee and month")
                        ' The preview redrawn (zoomed in) shows the report's parameters: its grouping and order.
                        Dim f As Form = Otvori("a-spisokfzo", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari, "btnPoIme", True, "btnPreview", True)
                        ' Pressed directly rather than through Prikazi, so the preview window
                        ' stays open for the keystroke below.
                        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                        ' The report form is closed first; the preview window stays open by
                        ' itself.
                        Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
                        f.Close()
                        ' The Add key zooms in, which makes the viewer redraw, and its header is
                        ' read afterwards.
                        Pokreni.Kucaj(v, Keys.Add)
                        Dim z As String = DirectCast(Pokreni.Clen(Pokreni.Clen(v, "crViewer"), "txtZaglavie"), TextBox).Text
                        v.Close()
                        Assert.IsTrue(z.Contains("GrupirajPo = R") AndAlso z.Contains("PodrediPo = I"), z)
                        ' February's advances: only 9412's 5000.
                        t = Edinstven(Otvori("a-rekapavansi", "lstSifra_Firma", "941", "txtDatDo", Fevruari))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CDec(t.Kol(0, "Iznos")) = 5000D, "the advance")
                    End Sub)
    End Sub

    ' Other payments: the recap, the tax by municipality, the bank's file; the card; the tax payment orders (PP50) of
    ' company 944, one per municipality, where a payee without a payment account of three parts gets none, not the one before.
    Public Sub TestDrIsplati()
        ' Taken before the run, so Pdf accepts only PDFs written by this test.
        Dim pocetok As Date = Now
        VoProgramot(Sub()
                        ' Gross of the holiday bonus, 10000 + 8000.
                        Dim t As Izvestaj = Edinstven(Otvori("a-rekapdrisplati", "lstSifra_Firma", "941", "txtGodMes", Januari))
                        Assert.AreEqual(18000D, t.Suma("Iznos"), "gross")
                        t = Edinstven(Otvori("a-rekapdrisplati", "lstSifra_Firma", "941", "txtGodMes", Januari, "chPD", True))
                        Assert.AreEqual(1800D, CDec(t.Kol(0, "Iznos")), "tax of the municipality")
                        Prikazi(Otvori("a-rekapdrisplati", "lstSifra_Firma", "941", "txtGodMes", Januari, "lstSif_Isplata", "941", "txtBanka", "000941",
                                       "chEksport", True))
                        ' The export goes under the company's PatekaExport (Papka), in the Isplati
                        ' folder; the first matching file is read.
                        Dim l() As String = File.ReadAllLines(Directory.GetFiles(Path.Combine(Papka, "Isplati"), "Isplata*.txt")(0))
                        Assert.AreEqual(2, l.Length, "one line per employee")
                        ' Each line starts with the bank mark and the employee's account.
                        ' 0000000900000 matches 9411's net 9000 (10000 less its 1000 tax) in
                        ' hundredths, padded to 13 digits.
                        Assert.IsTrue(l(0).StartsWith("B9  210000000941") AndAlso l(0).Contains("0000000900000"), l(0))
                        t = Edinstven(Otvori("a-kartdrisplati", "lstSifra_Firma", "941", "txtGodMesOd", Januari, "txtGodMesDo", Fevruari, "txtSif_Rabot", "9412"))
                        ' 9412's card over the two months shows one payment: 8000 less its 800
                        ' tax, 7200 net.
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CDec(t.Kol(0, "Iznos_Neto")) = 7200D, "the card")
                        ' Payee 944 is saved without Upl_Sm, so it has no payment account of three
                        ' parts.
                        Proc("pl_ZacuvajPrimateli", "Sif_Primatel", 944, "Ime_Primatel", "Trezor 944", "Smetka", "100000000094400", "Banka", "000941",
                             "Prih_Sifra", "7111", "Sif_Vir", "930", "NacProcIspl", "1", "Cel_Upl1", "Personalen danok")
                        Proc("pl_ZacuvajOpstini", "Sif_Opstina", "00944", "Ime_Opstina", "Opstina 944", "Sif_Prim_PD", "944", "Ozn_PD", "PD4")
                        Proc("pl_ZacuvajFirmi", "Sifra_Firma", 944, "ImeFirma", "Firma 944", "Mesto", "Skopje", "Danocen", "4030999094400",
                             "Smetka", "210000000094400", "Sifra_Ban", "000941", "Proc_Staz", 0, "PatekaExport", Papka, "Konto_Zadolz", "4000")
                        ' r Mod 10 is taken before the concatenation, so 9441 lives in 00941 and
                        ' 9444 in 00944. Each municipality then gets one PP50 order.
                        For Each r As Integer In {9441, 9444}
                            Proc("pl_ZacuvajRabotnik", "Sifra_Rab", r, "ImeRab", "Prezime" & r, "Sifra_Firma", 944, "Sifra_Oe", 941, "Dali_Danok", "D",
                                 "Mat_Br", "01019804" & r & "1", "Sif_Banka", "000941", "Sif_Opst_Rab", "00941", "Sif_Opst_Zivee", "0094" & r Mod 10)
                            ' Saves the paid amounts directly: 1000 gross, 900 net, 100 tax, paid
                            ' in the month after January.
                            Proc("pl_ZacuvajDrIsplatiDat", "Datum", #2/10/2033#, "Iznos_Bruto", 1000, "Iznos_Neto", 900, "Izn_Pd", 100,
                                 "Sifra_Firma", 944, "Sif_Rabot", r, "GodMes", Januari, "Sif_Isplata", 941)
                        Next
                        ' Prints the PP50 orders of company 944, one per home municipality. The
                        ' PDFs are read after the program run ends.
                        Prikazi(Otvori("a-rekapdrisplati", "lstSifra_Firma", "944", "txtGodMes", Januari, "lstSif_Isplata", "941", "chPecatiPD", True))
                    End Sub)
        ' Each order is found by its payee's name, among PDFs written since the test began.
        Dim prv As String = Pdf(pocetok, "Trezor 941", "-layout"), vtor As String = Pdf(pocetok, "Trezor 944", "-layout")
        ' The pattern allows any run of spaces between payee 942's first part, the municipality
        ' mark and its last part.
        Assert.IsTrue(Text.RegularExpressions.Regex.IsMatch(prv, "84 +PD9 +456"), "municipality 941's payment account: " & prv)
        ' An empty result would mean no order was printed. 944's order must carry no part of the
        ' account printed on 941's order before it.
        Assert.IsTrue(vtor <> "" AndAlso Not vtor.Contains("PD9") AndAlso Not vtor.Contains("456"), "municipality 944, none: " & vtor)
    End Sub

    ' Forms NP1, NP1-1, NP2 and NP3 for February: the months before it.
    Public Sub TestObrazecNP()
        VoProgramot(Sub()
                        ' NP1 for February covers the month before it: 9412's 120 worked hours and
                        ' 20393.92 net.
                        Dim t As Izvestaj = Edinstven(Otvori("a-obrazecnp", "lstSifra_Firma", "941", "txtRabot", "9412", "txtGodMes", Fevruari, "btnNp1", True))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CInt(t.Kol(0, "RabCasovi")) = 120, "NP1: January")
                        Assert.AreEqual(20393.92D, CDec(t.Kol(0, "NetoPlata")), "NP1 net")
                        t = Edinstven(Otvori("a-obrazecnp", "lstSifra_Firma", "941", "txtRabot", "9412", "txtGodMes", Fevruari, "btnNp1_1", True))
                        Assert.AreEqual("40", CStr(t.Kol(0, "BolCasovi")), "NP1-1 sick-leave hours")
                        t = Edinstven(Otvori("a-obrazecnp", "lstSifra_Firma", "941", "txtGodMes", Fevruari, "btnNp2", True))
                        Assert.AreEqual(2, CInt(t.Kol(0, "BrRabot")), "NP2 employees")
                        t = Edinstven(Otvori("a-obrazecnp", "lstSifra_Firma", "941", "txtGodMes", Fevruari, "btnNp3", True))
                        ' Average net of both employees in January: (30484 + 20393.92) / 2 =
                        ' 25438.96.
                        Assert.AreEqual(25438.96D, CDec(t.Kol(0, "Prosek")), "NP3 average net")
                    End Sub)
    End Sub

    ' The annual pay card, the annual tax filing and the payments per taxpayer (detail and summary).
    Public Sub TestGodisni()
        VoProgramot(Sub()
                        ' txtGod takes a date, which Otvori puts into a DateTimePicker.
                        Dim t As Izvestaj = Edinstven(Otvori("a-kartvrab", "lstSifra_Firma", "941", "txtRabOd", "9411", "txtRabDo", "9411",
                                                              "txtGod", New Date(2033, 1, 1), "chEvidStaz", True))
                        ' Rows coded N hold net: 30484 + 27208 = 57692 for the year.
                        Assert.AreEqual(57692D, t.Suma("Iznos", "Sif_Zarab = 'N'"), "net of the year")
                        Assert.AreEqual(85000D, t.Suma("Izn_Bruto", "KolonaVoKartica > 0"), "earnings of the year")
                        ' Two employees, each with a pay row and a holiday-bonus row.
                        t = Edinstven(Otvori("a-prijavapddgi", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari))
                        Assert.AreEqual(4, t.Redovi.Rows.Count, "pay and holiday bonus of each")
                        ' 74600 January + 72000 February + 18000 holiday bonus = 164600.
                        Assert.AreEqual(164600D, t.Suma("Bruto"), "gross paid")
                        t = Edinstven(Otvori("a-isplataobvrznik", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari))
                        ' 9411's gross from both salaries and the bonus: 45000 + 40000 + 10000 =
                        ' 95000.
                        Assert.IsTrue(t.Redovi.Rows.Count = 2 AndAlso CStr(t.Kol(0, "Bruto")) = "95000.00", "per taxpayer")
                        t = Edinstven(Otvori("a-isplataobvrznik", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari, "lstSif_Isplata", "941",
                                             "chZbirno", True))
                        Assert.IsTrue(t.Redovi.Rows.Count = 2 AndAlso CStr(t.Kol(0, "Adresa")) = "Ulica 9411", "holiday bonus per taxpayer")
                    End Sub)
    End Sub

    ' Chosen earnings, the sick-leave ranking, and the earnings per employee in all five forms.
    Public Sub TestZarabotki()
        VoProgramot(Sub()
                        ' Only earnings kind 9403 is chosen, i.e. 9412's 40 sick hours.
                        Dim t As Izvestaj = Edinstven(Otvori("a-spiszarab", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari, "lstSif_Zarab", {"9403"}))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CInt(t.Kol(0, "Sati")) = 40, "sick leave")
                        t = Edinstven(Otvori("a-toplistaboled", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CInt(t.Kol(0, "Sifra_Rab")) = 9412, "the only one sick")
                        ' Deductions are listed as rows coded Z plus the deduction code, with
                        ' negative amounts: −(2000 + 1000).
                        t = Edinstven(Otvori("a-primrab", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari, "btnPrimVrab", True, "chZadrski", True))
                        Assert.AreEqual(-3000D, t.Suma("Iznos", "Sif_Zarab = 'Z9401'"), "loan instalments")
                        ' LIKE 'Z*' uses the DataColumn wildcard, so all deduction rows are left
                        ' out: 74600 + 72000 = 146600.
                        Assert.AreEqual(146600D, t.Suma("Izn_Bruto", "Sif_Zarab NOT LIKE 'Z*'"), "earnings")
                        t = Edinstven(Otvori("a-primrab", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari, "btnPrimVrabVk", True))
                        ' 9411's hours over the two months: 160 + 160.
                        Assert.AreEqual(320D, t.Suma("Sati", "Sif_Rabot = '9411'"), "totals")
                        t = Edinstven(Otvori("a-primrab", "lstSifra_Firma", "941", "txtDatOd", Januari, "btnSpisokVrab", True))
                        ' Starting with January, the compensation column holds 9412's sick pay:
                        ' 32000 × 40/160 × 70 % = 5600.
                        Assert.AreEqual(5600D, t.Suma("IznosB"), "compensation")
                        ' The payroll list and form F-1 are offered with KonfPL prikplspisok D.
                        Proc("pl_Konfig", "Pole", "prikplspisok", "DataType", "char", "Golemina", "1", "Vrednost", "D", "Akcija", "D")
                        ' Each button's layout is shown for February alone.
                        Try
                            For Each k In New String() {"btnPlatenSpisok", "btnObrf1"}
                                t = Edinstven(Otvori("a-primrab", "lstSifra_Firma", "941", "txtDatOd", Fevruari, "txtDatDo", Fevruari, k, True))
                                Assert.AreEqual(3, t.Redovi.Rows.Count, k)
                            Next
                        Finally
                            ' The setting is written back as N in the Finally even if an assertion
                            ' fails; the value it had before isn't read.
                            Proc("pl_Konfig", "Pole", "prikplspisok", "DataType", "char", "Golemina", "1", "Vrednost", "N", "Akcija", "D")
                        End Try
                    End Sub)
    End Sub

    ' Statistics of January: ages, education, tables 4 and 5, income levels, registrations; the
    ' service report and the average number of employees.
    Public Sub TestStatistika()
        VoProgramot(Sub()
                        ' Both employees are counted by age, and one, 9412, as newly employed.
                        Dim t As Izvestaj = Edinstven(Otvori("a-statizv", "lstSifra_Firma", "941", "txtDatDo", Januari, "rVozrast", True))
                        Assert.AreEqual(2D, t.Suma("Br_Rabot"), "by age")
                        Assert.AreEqual(1D, t.Suma("NovoVrabRab"), "newly employed")
                        t = Edinstven(Otvori("a-statizv", "lstSifra_Firma", "941", "txtDatDo", Januari, "rObrazovanie", True))
                        Assert.AreEqual("2", CStr(t.Kol(0, "Neopredeleno")), "by education")
                        t = Edinstven(Otvori("a-statizv", "lstSifra_Firma", "941", "txtDatDo", Januari, "rTabela45", True))
                        Assert.IsTrue(t.Redovi.Rows.Count = 3 AndAlso CInt(t.Kol(0, "BolCas")) = 40, "tables 4 and 5")
                        t = Edinstven(Otvori("a-statizv", "lstSifra_Firma", "941", "txtDatDo", Januari, "rVisinaPrim", True))
                        Assert.AreEqual(1D, t.Suma("Br_Rabot", "Rbr = '4'"), "100-150 % of the average pay")
                        t = Edinstven(Otvori("a-statizv", "lstSifra_Firma", "941", "txtDatDo", Januari, "rPrijavaOdjava", True))
                        Assert.AreEqual(1D, t.Suma("Br_Prijaveni"), "registered")
                        ' With chSite off, only the dates typed count. Only 9412's service starts
                        ' in that range.
                        t = Edinstven(Otvori("a-izvstaz", "lstSifra_Firma", "941", "chSite", False, "txtDatumOd", New Date(2033, 1, 1), "txtDatumDo", New Date(2033, 1, 31)))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CInt(t.Kol(0, "Sifra_Rab")) = 9412, "service started")
                        t = Edinstven(Otvori("a-prosbrvrab", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari))
                        ' Average paid hours divided by average monthly hours gives the average
                        ' number of employees.
                        Assert.AreEqual(2D, CDec(t.Kol(0, "ProsSatiVrab")) / CDec(t.Kol(0, "ProsSatiMes")), "two employees on average")
                    End Sub)
    End Sub

    ' Programmes (per employee, per month) and the treasury specification of payouts and deductions.
    Public Sub TestProgramiTrezor()
        VoProgramot(Sub()
                        ' Per employee, net before deductions: 30484 + 20393.92 = 50877.92.
                        Dim t As Izvestaj = Edinstven(Otvori("a-rekapprogrami", "lstSifra_Firma", "941", "txtGodMes", Januari, "btnRabotnik", True))
                        Assert.AreEqual(50877.92D, t.Suma("Izn_Neto"), "net")
                        t = Edinstven(Otvori("a-preglprogramigodmes", "lstSifra_Firma", "941", "txtDatOd", Januari, "txtDatDo", Fevruari, "chBruto", True))
                        Assert.AreEqual(146600D, t.Suma("Izn_Bruto"), "gross of the two months")
                        ' With only gross chosen, the net column is left empty (DBNull).
                        Assert.IsTrue(IsDBNull(t.Kol(0, "Izn_Neto")), "net not asked for")
                        ' Option 1 gives net payouts after deductions; option 3 below gives the
                        ' deductions, named by their payee.
                        t = Edinstven(Otvori("a-spectrezor", "lstSifra_Firma", "941", "txtDatDo", Januari, "txtFolio", "F941", "txtTreSka", "123", "txtRKB", "456", "txtOpc", "1"))
                        Assert.AreEqual(48877.92D, t.Suma("Iznos"), "net payouts")
                        t = Edinstven(Otvori("a-spectrezor", "lstSifra_Firma", "941", "txtDatDo", Januari, "txtFolio", "F941", "txtTreSka", "123", "txtRKB", "456", "txtOpc", "3"))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CStr(t.Kol(0, "Naziv")) = "Banka 941 krediti", "deductions")
                    End Sub)
    End Sub

    ' A payment order: kept in Virmani with the parties' accounts and the dates as typed (day-first), then
    ' printed on the Pret.xml printer "Virmani", the CUPS PDF printer of tests/run.sh, amount and purpose too;
    ' a PP50 order too, with the parts of its payment and budget accounts apart; with banks per client and none chosen, an
    ' order without the accounts of the one before.
    Public Sub TestVirman()
        ' Payment purposes carry the process id, so rows and PDFs from other runs are never
        ' matched.
        Dim cel As String = "Faktura " & Diagnostics.Process.GetCurrentProcess().Id, pocetok As Date = Now
        VoProgramot(Sub()
                        ' The same fields are entered for a PP30 and a PP50 order. The split
                        ' account fields matter only for PP50's print.
                        For Each v As String In {"PP30", "PP50"}
                            Dim f As Form = Otvori("a-virman", "txtVirman", v, "txtNal", "941", "txtPrim", "942", "txtCel", cel & v, "txtIznos", "1500",
                                                   "txtSifra", "930", "txtMesto", "Skopje", "txtDatUpl", #11/13/2031#, "txtDatVal", #11/14/2031#,
                                                   "txtUplSm", "840-0140314-13", "txtBudzSm", "630-0100019630-19", "txtPrihSm", "722315-00")
                            DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                            f.Close()
                        Next
                        ' The stored row joins the ordering and receiving clients' accounts, the
                        ' amount and the two dates, day first as typed.
                        Assert.AreEqual("210000000094100 300000000094202 1500.00 PP30 2031-11-13 00:00:00 2031-11-14 00:00:00", Vred("SELECT CONCAT(Ska_Nal, ' ', Ska_Prim, ' ', Iznos, ' ', Sifra_Virman, ' ', Dat_Upl, ' ', Dat_Val) FROM Virmani WHERE Cel = '" & cel & "PP30'"), "the order")
                        ' Banks per client (kom_banki_sifr D) and none chosen: the next order takes no account of the one before.
                        Dim staro As Object = Vred("SELECT kom_banki_sifr FROM KonfPL")
                        ' Pokreni.Sql writes the setting. The earlier value is restored below,
                        ' with NULL written back as NULL.
                        Pokreni.Sql("UPDATE KonfPL SET kom_banki_sifr = 'D'")
                        Try
                            Dim f As Form = Otvori("a-virman", "txtVirman", "PP30", "txtNal", "941", "txtPrim", "942", "txtCel", cel & "D", "txtIznos", "100",
                                                   "txtBankaNal", "", "txtBankaPrim", "", "txtDatUpl", #11/13/2031#, "txtDatVal", #11/14/2031#)
                            DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                            f.Close()
                        Finally
                            Pokreni.Sql("UPDATE KonfPL SET kom_banki_sifr = " & If(IsDBNull(staro), "NULL", "'" & CStr(staro) & "'"))
                        End Try
                        ' CONCAT turns NULL into an empty string, so "|" means neither account was
                        ' stored.
                        Assert.AreEqual("|", Vred("SELECT CONCAT(Ska_Nal, '|', Ska_Prim) FROM Virmani WHERE Cel = '" & cel & "D'"), "no bank chosen: no account")
                    End Sub)
        ' Both orders' PDFs are looked up by their unique purposes and joined into one text.
        Dim t As String = Pdf(pocetok, cel & "PP30", "-layout") & Pdf(pocetok, cel & "PP50", "-layout")
        ' The amount prints with a thousands separator and two decimals, and each date as day,
        ' month and year run together.
        Assert.IsTrue(t.Contains(cel) AndAlso t.Contains("1,500") AndAlso t.Contains(".00") AndAlso t.Contains("13112031") AndAlso t.Contains("14112031"), "printed: " & t)
        ' PP50 prints the payment and budget accounts' parts apart, with any run of spaces between
        ' them.
        Assert.IsTrue(Text.RegularExpressions.Regex.IsMatch(t, "840 +0140314 +13 +630 +0100019630 +19"), "PP50: the accounts' parts apart: " & t)
    End Sub

    ' A screen grid's Pecati and Preview (ListViewPrint): the recap, the bank list (13 columns, narrowed to the page) and
    ' the entered earnings. The preview shows no text cut at the edge of its column; the print holds every heading
    ' and value whole (read back from its PDF), the 9-point title at its own size.
    Public Sub TestPecatiGrid()
        ' The preview check is done inside the program run, but its results are asserted after it:
        ' zaseceni collects cut headings, and tekstovi every text seen in the previews.
        Dim pocetok As Date = Now, tekstovi As New List(Of String), zaseceni As String = ""
        VoProgramot(Sub()
                        For Each o As Object() In {New Object() {"a-rekapplata", "txtDatDo", Januari}, New Object() {"a-spisbanka", "txtDatDo", Januari, "txtBanka", "000941"},
                                                   New Object() {"a-preglvnzarab", "txtGodMes", Januari}}
                            ' Each row is a menu key followed by its field pairs; the company
                            ' field is put in front.
                            Dim pred As List(Of Form) = Pokreni.OtvoreniFormi(), f As Form = Otvori(CStr(o(0)), New Object() {"lstSifra_Firma", "941"}.Concat(o.Skip(1)).ToArray())
                            ' Screen output, so the grid window offers Pecati and Preview.
                            Pokreni.Clen(f, "btnEkran").Checked = True
                            DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                            ' The report window opened by this click is the first IzvPreglOpst
                            ' that wasn't open before.
                            Dim v As IzvPreglOpst = Pokreni.OtvoreniFormi().OfType(Of IzvPreglOpst)().First(Function(x) Not pred.Contains(x))
                            ' The timer runs while the modal preview is open; the Using disposes
                            ' it once the preview closes.
                            Using t As New Timer With {.Interval = 300}
                                AddHandler t.Tick, Sub()
                                                       ' A visible window of type DialogForm is answered by
                                                       ' pressing the OK button of its owner field.
                                                       Dim dl As Form = Pokreni.OtvoreniFormi().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = "DialogForm")
                                                       If dl IsNot Nothing Then DirectCast(Pokreni.Clen(Pokreni.Clen(dl, "owner"), "button_ok"), Button).PerformClick()
                                                       Dim p As PrintPreviewDialog = Pokreni.Forma(Of PrintPreviewDialog)()
                                                       ' Waits until the preview has rendered its page
                                                       ' images before inspecting them.
                                                       If p Is Nothing OrElse Pokreni.Clen(Pokreni.Clen(p, "print_preview"), "page_infos") Is Nothing Then Exit Sub
                                                       zaseceni &= Preseceni(p, tekstovi)
                                                       p.Close()
                                                   End Sub
                                t.Start()
                                ' Clicking Preview blocks until the timer closes the preview.
                                DirectCast(Pokreni.Clen(v, "btnPreview"), Button).PerformClick()
                            End Using
                            ' Pecati is pressed after the preview is closed, and the printed PDF
                            ' is read back after the run.
                            DirectCast(Pokreni.Clen(v, "btnPecati"), Button).PerformClick()
                            v.Close()
                            f.Close()
                        Next
                    End Sub)
        ' Lists the column headings whose ink touched the probe line in any preview.
        Assert.AreEqual("", zaseceni, "cut in the preview")
        ' Only the recap is read with -bbox, for the title's box; the three texts are then checked
        ' together.
        Dim s As String = Pdf(pocetok, ">REKAPITULACIJA<", "-bbox") & Pdf(pocetok, "SPISOK ZA BANKA") & Pdf(pocetok, "PREGLED NA VNESENI ZARABOTKI")
        Dim r() As Double = Ramka(s, "REKAPITULACIJA")
        ' The title's word box is yMax − yMin = 8.3 points high, within 0.3.
        Assert.IsTrue(Math.Abs(r(3) - r(1) - 8.3) < 0.3, "the 9-point title's height: " & String.Join(" ", r))
        ' Tags and whitespace are removed from the PDF text, so texts split across words or lines
        ' still match.
        s = Text.RegularExpressions.Regex.Replace(s, "<[^>]*>|\s", "")
        Assert.IsTrue(tekstovi.Contains("0101980494111") AndAlso tekstovi.Contains("Casovi"), "the previews' texts")
        ' Each preview text, without its spaces, must appear in the print; the ones that don't are
        ' listed.
        Assert.AreEqual("", String.Join(" | ", tekstovi.Where(Function(x) Not s.Contains(x.Replace(" ", "")))), "not whole in the print")
    End Sub

    ' The texts of the grid in a ListViewPrint preview (added to tekstovi) whose ink reaches the edge of its column where it
    ' would be cut (the left edge when aligned right), in the page's rows around the headings' underline.
    Private Function Preseceni(ByVal p As PrintPreviewDialog, ByVal tekstovi As List(Of String)) As String
        ' The ListView that is printed is taken from the object handling the document's PrintPage
        ' event, through its bLw field.
        Dim lw As ListView = Pokreni.Clen(DirectCast(Pokreni.Clen(p.Document, "PrintPage"), [Delegate]).Target, "bLw"), z As String = ""
        Dim b As Drawing.Bitmap = Pokreni.Clen(Pokreni.Clen(p, "print_preview"), "page_infos")(0).Image
        ' A pixel counts as ink when its brightness is below 0.4.
        Dim tamno = Function(x As Integer, y As Integer) b.GetPixel(x, y).GetBrightness() < 0.4
        ' The headings' underline is taken to be the first row of the first page with more than
        ' 400 dark pixels.
        Dim yL As Integer = Enumerable.Range(0, b.Height).First(Function(y) Enumerable.Range(0, b.Width).Count(Function(x) tamno(x, y)) > 400)
        ' The underline's first and last dark pixels give the table's left and right edges on the
        ' page.
        Dim xL As Integer = Enumerable.Range(0, b.Width).First(Function(x) tamno(x, yL)), xD As Integer = Enumerable.Range(0, b.Width).Last(Function(x) tamno(x, yL))
        ' Pixels per column-width unit. For example an underline 1000 pixels long over columns
        ' totalling 800 gives m = 1.25.
        Dim m As Double = (xD - xL + 1) / lw.Columns.Cast(Of ColumnHeader)().Sum(Function(c) c.Width), x0 As Double = xL
        For Each c As ColumnHeader In lw.Columns
            ' The probe sits just inside the edge where text would be cut: 2 pixels in from the
            ' left for right-aligned columns, 3 pixels in from the right otherwise. For example
            ' with x0 = 100, width 80 and m = 1.25, left-aligned probes x = 197 and right-aligned
            ' x = 102.
            Dim rab As Integer = CInt(If(c.TextAlign = HorizontalAlignment.Right, Math.Ceiling(x0 + 2), Math.Floor(x0 + c.Width * m - 2) - 1))
            ' Scans 200 rows from 12 above the underline, skipping the underline's own two rows.
            ' Any ink on the probe line counts the heading as cut.
            If Enumerable.Range(yL - 12, 200).Any(Function(y) (y < yL OrElse y > yL + 1) AndAlso tamno(rab, y)) Then z &= c.Text & " "
            x0 += c.Width * m
        Next
        ' Every heading and every non-empty cell is handed back for the whole-text check on the
        ' print.
        tekstovi.AddRange(lw.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
        tekstovi.AddRange(lw.Items.Cast(Of ListViewItem)().SelectMany(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(u) u.Text)).Where(Function(u) u <> ""))
        Return z
    End Function

    ' The box of a word in the text of pdftotext -bbox: xMin, yMin, xMax, yMax.
    Private Function Ramka(ByVal s As String, ByVal zbor As String) As Double()
        ' Matches the word's element in pdftotext -bbox output by its four attributes. The word is
        ' placed into the pattern as given.
        Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(s, "xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">" & zbor & "<")
        ' When the word isn't in the text, the groups are empty and CDbl fails, so a missing word
        ' fails the test.
        Return Enumerable.Range(1, 4).Select(Function(i) CDbl(m.Groups(i).Value)).ToArray()
    End Function

    ' The text (pdftotext with opcii) of a PDF printed since pocetok on a CUPS PDF printer (into ~/PDF, where other runs
    ' print too) that holds this text, and its file in dat; "" when none comes within 30 seconds.
    Public Function Pdf(ByVal pocetok As Date, ByVal tekst As String, Optional ByVal opcii As String = "", Optional ByRef dat As String = Nothing) As String
        ' PDFs are searched in the PDF folder of the user's profile; an absent folder counts as
        ' empty on each poll.
        Dim pdfPapka As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        ' 300 polls with 100 ms pauses gives about 30 seconds.
        For k As Integer = 1 To 300
            For Each d As String In If(Directory.Exists(pdfPapka), Directory.GetFiles(pdfPapka, "*.pdf"), New String() {})
                ' Files written before pocetok are skipped, so output of earlier runs and tests is
                ' ignored.
                If File.GetLastWriteTime(d) < pocetok Then Continue For
                ' Each recent PDF is converted again on every poll; the trailing "-" sends the
                ' text to standard output.
                Dim s As String = Izlez("pdftotext", opcii & " """ & d & """ -")
                If Not s.Contains(tekst) Then Continue For
                ' The first file holding the text wins; its path is handed back through the ByRef
                ' argument.
                dat = d
                Return s
            Next
            Threading.Thread.Sleep(100)
        Next
        Return ""
    End Function

    ' a-pregrabotnik: the employee list of the company, by employment and disability typed (blank: D in
    ' employment, 9412 starts in 2033, and S all), by org unit and by hire dates (each filter leaves one out),
    ' and the address labels printed from the template (the CUPS PDF printer "Etiketi" of Rab.xml), 70 mm apart.
    Public Sub TestRabotnici()
        Dim pocetok As Date = Now
        VoProgramot(Sub()
                        ' Unfiltered, both employees of company 941 are listed.
                        Dim t As Izvestaj = Edinstven(Otvori("a-pregrabotnik", "lstSifra_Firma", "941"))
                        Assert.IsTrue(t.Redovi.Rows.Count = 2 AndAlso t.Redovi.Select("Sifra_Rab = 9412").Length = 1, "the company")
                        ' Each row is the text typed into the employment field, the text typed
                        ' into the field that Tab moves to, and the employee codes expected,
                        ' joined by spaces.
                        For Each v As String() In {({"", "", "9411"}), ({"S", "D", "9412"}), ({"S", "N", "9411"}), ({"N", "S", "9412"})}
                            Dim g As Form = Otvori("a-pregrabotnik", "lstSifra_Firma", "941")
                            ' Focus is put on the employment field so that the keystrokes start
                            ' there.
                            g.ActiveControl = Pokreni.Clen(g, "txtRabOdnos")
                            ' The values are typed as keystrokes rather than set as Text, so the
                            ' form's own key handling and Tab moves take effect.
                            Pokreni.Kucaj(g, v(0), Keys.Tab, v(1), Keys.Tab)
                            t = Edinstven(g)
                            Assert.AreEqual(v(2), String.Join(" ", t.Redovi.Rows.Cast(Of DataRow)().Select(Function(r) r("Sifra_Rab"))), String.Join("/", v))
                        Next
                        t = Edinstven(Otvori("a-pregrabotnik", "lstSifra_Firma", "941", "lstSifra_Oe", {"941"}))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CStr(t.Kol(0, "ImeOrg")) = "Uprava 941", "unit 941")
                        ' Only 9412 was hired within the dates typed.
                        t = Edinstven(Otvori("a-pregrabotnik", "lstSifra_Firma", "941", "txtDatVrabOd", #1/1/2033#, "txtDatVrabDo", #1/31/2033#))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CInt(t.Kol(0, "Sifra_Rab")) = 9412, "hired in January 2033")
                        ' Printing the labels opens no report window, so the show is pressed
                        ' directly and the PDF is read after the run.
                        Dim f As Form = Otvori("a-pregrabotnik", "lstSifra_Firma", "941", "chPecEtik", True)
                        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                        f.Close()
                    End Sub)
        ' The labels' PDF (other runs may print there too): its words' boxes, then the bars under the second name.
        Dim d As String = "", s As String = Pdf(pocetok, ">PREZIME9411<", "-bbox", d)
        ' The label text is upper-case; wPlata5 is also expected in the printed PDF.
        Assert.IsTrue(s.Contains(">IME9412<") AndAlso s.Contains(">wPlata5<"), "printed: " & s)
        ' Left edges of the two names, and the bottom (yMax) of the second name.
        Dim x1 As Double = Ramka(s, "PREZIME9411")(0), r2() As Double = Ramka(s, "PREZIME9412"), x2 As Double = r2(0), y2 As Double = r2(3)
        ' 70 mm × 72 / 25.4 ≈ 198.4 points between the two labels' left edges, within 2 points.
        Assert.IsTrue(Math.Abs(x2 - x1 - 198.4) < 2, "the second label 70 mm right of the first: " & (x2 - x1))
        ' At 72 dpi one pixel equals one PDF point. This crops a 50 × 40 grey image starting at
        ' the second name's left bottom corner, into one file named by the start time's ticks.
        Izlez("pdftoppm", String.Format("-r 72 -gray -singlefile -x {0} -y {1} -W 50 -H 40 ""{2}"" ""{3}""", CInt(x2), CInt(y2), d, Path.GetTempPath() & pocetok.Ticks))
        ' pdftoppm adds .pgm to the prefix given. The file is deleted straight after reading.
        Dim b() As Byte = File.ReadAllBytes(Path.GetTempPath() & pocetok.Ticks & ".pgm")
        File.Delete(Path.GetTempPath() & pocetok.Ticks & ".pgm")
        ' The last 2000 bytes of the file are its 50 × 40 one-byte pixels. More than 100 of them
        ' darker than 128 means bars were drawn under the name.
        Assert.IsTrue(b.Skip(b.Length - 2000).Count(Function(c) c < 128) > 100, "the second label's bars under its name")
    End Sub

    ' A long name on its label (Rab.xml: a name box of two lines at 10 points) prints whole: its first two words on the
    ' first line, the third under them, at the name's own size.
    Public Sub TestEtiketaDolgoIme()
        Dim pocetok As Date = Now
        VoProgramot(Sub()
                        ' Company 943 has only this employee, so the labels hold just the long
                        ' name.
                        Proc("pl_ZacuvajFirmi", "Sifra_Firma", 943, "ImeFirma", "Firma 943", "Mesto", "Skopje", "Danocen", "4030999094300",
                             "Smetka", "210000000094300", "Sifra_Ban", "000941", "Proc_Staz", 0, "PatekaExport", Papka, "Konto_Zadolz", "4000")
                        Proc("pl_ZacuvajRabotnik", "Sifra_Rab", 9431, "ImeRab", "Trajkovski-Stojanovski Hristijan", "Sifra_Firma", 943, "Sifra_Oe", 941,
                             "Dog_brutoplata", 30000, "Koef_Sloz", 1, "Staz_Vk", 0, "Dali_Danok", "D", "Mat_Br", "0101980494311", "Rab_Smetka", "2100000009431",
                             "Sif_Banka", "000941", "Sif_Opst_Rab", "00941", "Sif_Opst_Zivee", "00941", "DatumRag", New Date(1980, 1, 1), "Invalid", "N")
                        ' Employment typed as S, the value that lists every employee in
                        ' TestRabotnici.
                        Dim f As Form = Otvori("a-pregrabotnik", "lstSifra_Firma", "943", "txtRabOdnos", "S", "chPecEtik", True)
                        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                        f.Close()
                    End Sub)
        Dim s As String = Pdf(pocetok, ">TRAJKOVSKI-", "-bbox")
        Assert.IsTrue(s.Contains(">TRAJKOVSKI-STOJANOVSKI<") AndAlso s.Contains(">HRISTIJAN<"), "printed: " & s)
        ' First-line box of the first two words, and the top of the third word.
        Dim r1() As Double = Ramka(s, "TRAJKOVSKI-STOJANOVSKI"), y2 As Double = Ramka(s, "HRISTIJAN")(1)
        ' The third word starts at or below the first line's bottom, and the first line's box is
        ' 9.3 points high (within 0.5), which the test takes as 10-point text.
        Assert.IsTrue(y2 >= r1(3) AndAlso Math.Abs(r1(3) - r1(1) - 9.3) < 0.5, "two lines of 10 points: " & s)
        ' With the template's barcode type e128 (its caption from a field no employee fills) the label prints too.
        Dim sablon As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "C:/ib/plata/Etiketi/Rab.xml"), staro As String = File.ReadAllText(sablon)
        ' Reset so the second print's PDF is not confused with the first.
        pocetok = Now
        ' The barcode type in the label template is switched, and the Finally writes the original
        ' text back even if the run fails.
        File.WriteAllText(sablon, staro.Replace(">b128<", ">e128<"))
        Try
            VoProgramot(Sub()
                            Dim f As Form = Otvori("a-pregrabotnik", "lstSifra_Firma", "943", "txtRabOdnos", "S", "chPecEtik", True)
                            DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                            f.Close()
                        End Sub)
        Finally
            File.WriteAllText(sablon, staro)
        End Try
        ' The program's messages go into the failure text, to show why no label was printed.
        s = Pdf(pocetok, ">HRISTIJAN<", "-bbox")
        Assert.IsTrue(s.Contains(">wPlata5<"), "e128, the label whole: " & s & String.Join(" | ", Pokreni.Poraki))
    End Sub

    ' What a program prints.
    Private Function Izlez(ByVal program As String, ByVal arg As String) As String
        ' Shell execution is off so standard output can be redirected. Standard error isn't
        ' captured.
        Using p As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo(program, arg) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' Reads all the output up to the point where the program closes it.
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    ' a-pregaktrabotgodmes: the employees active in December 2032 and January 2033 (9412 hired on 10 January),
    ' the summary by org unit and the blank timesheets (printed, dates day-first as the program shows them).
    Public Sub TestAktivniRabotnici()
        VoProgramot(Sub()
                        ' In the month before January only 9411 is active, since 9412's service
                        ' starts in January.
                        Dim t As Izvestaj = Edinstven(Otvori("a-pregaktrabotgodmes", "lstSifra_Firma", "941", "txtGodMes", "2032/12"))
                        Assert.IsTrue(t.Redovi.Rows.Count = 1 AndAlso CInt(t.Kol(0, "Sifra_Rab")) = 9411, "December")
                        ' Ordered by name; 9412's row carries the start date of his service.
                        t = Edinstven(Otvori("a-pregaktrabotgodmes", "lstSifra_Firma", "941", "txtGodMes", Januari, "btnIme", True))
                        Assert.AreEqual(#1/10/2033#, CDate(t.Redovi.Select("Sifra_Rab = 9412")(0)("DatumOd")), "January, his start")
                        ' The summary per unit counts both employees.
                        t = Edinstven(Otvori("a-pregaktrabotgodmes", "lstSifra_Firma", "941", "txtGodMes", Januari, "chZbirno", True))
                        Assert.AreEqual(2D, t.Suma("Br_Rabot"), "by unit")
                        Dim pecati As String = Environment.GetEnvironmentVariable("WPLATA_PRINT_DIR")
                        ' The blank timesheets are printed to the print directory, and the newest
                        ' file of that layout is read.
                        Prikazi(Otvori("a-pregaktrabotgodmes", "lstSifra_Firma", "941", "txtGodMes", Januari, "chBlankoLista", True), "P")
                        Dim s As String = File.ReadAllText(New DirectoryInfo(pecati).GetFiles("*plAktRabotGodMesBlankoListi*").OrderByDescending(Function(x) x.LastWriteTime).First().FullName)
                        ' Each name is written on the sheet, and 9412's start date appears
                        ' tab-separated, day first.
                        Assert.IsTrue(s.Contains("Prezime9411 Ime9411") AndAlso s.Contains("Prezime9412 Ime9412") AndAlso s.Contains(vbTab & "10/01/2033"), s)
                    End Sub)
    End Sub
End Module
