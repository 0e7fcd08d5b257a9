' Processing and exports through the program's own forms: the payroll calculation (MK, from
' net, SR, KS, the older-month warning), payment date, achievement %, hour and previous-service
' corrections, the MPIN / PDD-GI / deductions / XML / treasury files, ledger posting and the time-clock
' import. The test data go in through the procedures the masks call; the expected figures of the worked
' month are computed here from its parameters.
Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Every public test here runs inside a signed-in session through VoProgramot, and Podatoci seeds
''' the shared test rows only once per database. A test that changes a shared row therefore puts it
''' back itself, often in a Finally block, so that the tests after it still start from the seeded
''' state.
''' </summary>
Public Module PlataTests
    ''' <summary>
    ''' The worked month, written year/month the way the forms' month fields and the GodMes columns
    ''' take it. The seed, Presmetaj and Pm all use it, so changing it moves the whole data set.
    ''' </summary>
    Const Mes As String = "2037/03"
    ''' <summary>
    ''' Stored as PatekaExport of every test company, so the exports land in this folder under the
    ''' temporary folder, and Fajl and the XML and PDD-GI checks read them back from there.
    ''' </summary>
    Private ReadOnly Izv As String = Path.Combine(Path.GetTempPath(), "wplata-izvoz")

    ' Runs a procedure on the program's connection with the given @name, value pairs.
    Private Sub Proc(ByVal ime As String, ByVal ParamArray p() As Object)
        ' Runs on the program's own connection, so it sees and changes the same data the forms use
        ' within the session.
        Dim c As New SqlCommand(ime, modPrv.cn) With {.CommandType = CommandType.StoredProcedure}
        ' The arguments must come as name, value pairs. An odd count runs past the array at p(i +
        ' 1) and throws.
        For i As Integer = 0 To p.Length - 1 Step 2
            ' A Nothing value goes to the server as DBNull. This is how the seed rows leave a
            ' column empty, for example the contract gross of an employee paid by points.
            c.Parameters.AddWithValue("@" & CStr(p(i)), If(p(i + 1), DBNull.Value))
        Next
        ' No result set is read. A failing procedure raises its SqlException straight into the
        ' test.
        c.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Gives the first column of the first row. With no row at all ExecuteScalar returns Nothing,
    ''' which the callers' CInt or CDec turn into 0.
    ''' </summary>
    Private Function Vred(ByVal sql As String) As Object
        Return New SqlCommand(sql, modPrv.cn).ExecuteScalar()
    End Function

    ''' <summary>
    ''' Lets the seed tables be written inline as array literals. Each argument becomes one Object()
    ''' row, and the loops index its columns by position.
    ''' </summary>
    Private Function Redovi(ByVal ParamArray r As Object()()) As Object()()
        Return r
    End Function

    ''' <summary>
    ''' Two-decimal rounding with midpoints away from zero, so 0.125 becomes 0.13 rather than the
    ''' banker's 0.12. The expected amounts are built with it at each step, the same way the checks
    ''' compare them.
    ''' </summary>
    Private Function R(ByVal x As Decimal) As Decimal
        Return Math.Round(x, 2, MidpointRounding.AwayFromZero)
    End Function

    ' Companies 901 (gross), 902 (from net) and 903 (a later month already has parameters), their
    ' employees, earnings, deductions and the month's parameters (year 2037: PodGod is per year).
    Private Sub Podatoci()
        ' The seed runs once per database. Once company 901 exists, every later test reuses these
        ' rows, together with whatever earlier tests left in them.
        If CInt(Vred("SELECT COUNT(*) FROM Firmi WHERE Sifra_Firma = 901")) > 0 Then Exit Sub
        ' The three calculation methods the earnings below refer to. A SqlException from saving
        ' any of them is swallowed, so the loop and the rest of the seed carry on.
        For Each n In New String() {"0001", "0002", "0301"}
            ' The three calls differ only in the code and name they pass.
            Try : Proc("pl_ZacuvajNacinPresmZ", "Sif_NacPresZ", n, "Ime_NacPresZ", "Nacin " & n, "Kolku_Pros", 0)
            Catch ex As SqlException : End Try
        Next
        ' Earning 9101 is the regular hourly work at 100 %: it counts in the monthly hour fund and
        ' is the base for percentage deductions. The hours of the earnings rows below go on it.
        Proc("pl_ZacuvajZarab", "Sif_Zarab", 9101, "Ime_Zarab", "Redovna rabota", "Sif_NacPresZ", "0001", "Procent", 100,
             "Osn_Izved", "O", "Vo_MesFondSati", "D", "Vid_Sati", "P", "Osn_ProcZadr", "D", "Valuta", "1")
        ' Earning 9102 is the fixed bonus. It has no hours and its amount is given directly (1500
        ' for employee 9012 below).
        Proc("pl_ZacuvajZarab", "Sif_Zarab", 9102, "Ime_Zarab", "Nagrada", "Sif_NacPresZ", "0002", "Osn_Izved", "O",
             "Vo_MesFondSati", "N", "Vid_Sati", "E", "Valuta", "1")
        ' Earning 9103 is the service supplement. Only company 901 names it as Sif_ZarabStaz, so
        ' only that company's calculation adds the service percentage.
        Proc("pl_ZacuvajZarab", "Sif_Zarab", 9103, "Ime_Zarab", "Minat trud", "Sif_NacPresZ", "0301", "Osn_Izved", "I",
             "Vo_MesFondSati", "N", "Vid_Sati", "E", "Valuta", "1")
        Proc("pl_ZacuvajOE", "Sifra_OE", 901, "ImeOrg", "Uprava")
        Proc("pl_ZacuvajOE", "Sifra_OE", 902, "ImeOrg", "Proizvodstvo")
        ' The bank and the matching partner 901 are the recipients of the loan deduction below.
        ' The bank's Oznaka "TB" is what the deductions export starts with.
        Proc("pl_ZacuvajBanki", "Sifra_Ban", "000901", "ImeBanka", "Test banka", "Oznaka", "TB")
        Proc("pl_ZacuvajKomint", "Sifra_Kup", 901, "ImeKup", "Test banka", "Ziro", "300000000090101", "Banka", "000901")
        Proc("pl_ZacuvajZadrski", "Sif_Zadr", 9101, "Ime_Zadr", "Kredit", "Valuta", "1")
        Proc("pl_ZacuvajZadrski", "Sif_Zadr", 9102, "Ime_Zadr", "Avans", "Valuta", "1")
        ' Year parameters. The 10270 is the exemption the tests subtract before tax, and the 90000
        ' is where the 10 % tax band ends and the 18 % band begins.
        Proc("pl_ZacuvajPodGod", "Godina", 2037, "Dan_Osl", 10270, "Mes_Bruto_Limit1", 90000, "Mes_Bruto_Limit2", 0)
        ' Columns are company, from-net flag and service earning. Only 902 calculates from net,
        ' and only 901 has a service earning.
        For Each f In Redovi({901, "N", 9103}, {902, "D", Nothing}, {903, "N", Nothing})
            ' Each company gets the tax number "40309990" followed by its code (40309990901 for
            ' 901), which the MPIN, PDD-GI and XML checks look for. Service adds 0.5 % per year,
            ' capped at 20 %.
            Proc("pl_ZacuvajFirmi", "Sifra_Firma", f(0), "ImeFirma", "Firma " & f(0), "Danocen", "40309990" & f(0),
                 "Proc_Staz", 0.5, "MaxProc_Staz", 20, "Sif_ZarabStaz", f(2), "Presm_OdNeto", f(1), "PatekaExport", Izv)
        Next
        ' Company 903 also gets the month after the worked one, so the worked month is older than
        ' its latest month with parameters. That is the case TestPresmPlataStarMesecPrasuva needs.
        For Each x In Redovi({901, Mes}, {902, Mes}, {903, Mes}, {903, "2037/04"})
            ' A 176-hour month. The contribution rates add up to 28 % (18.8 + 7.5 + 1.2 + 0.5),
            ' which is where the 0.28 and 0.72 in the expected figures come from. Contributions
            ' are capped at a 140000 base, and 25000 is the minimum base.
            Proc("pl_ZacuvajPodMes", "Sifra_Firma", x(0), "GodMes", x(1), "Sati_Mes", 176, "Vred_Bod", 2, "Min_Plata_PIO", 25000,
                 "MaxPlataPrid", 140000, "Proc_PIO", 18.8, "Proc_ZDR", 7.5, "Proc_Vrab", 1.2, "Proc_DopolZdr", 0.5,
                 "Proc_PD1", 10, "Proc_PD2", 18, "Proc_PD3", 18, "Proc_Vodostop", 0, "Proc_Komora_RM", 0, "Proc_Komora_Dr", 0)
        Next
        ' Code, company, org unit, contract gross, points, previous service, card.
        For Each z In Redovi({9011, 901, 901, 150000, 0, 4, "00000000009011"}, {9012, 901, 902, Nothing, 10000, 0, "00000000009012"},
                                    {9013, 901, 901, Nothing, 0, 0, Nothing}, {9021, 902, 901, Nothing, 30000, 0, Nothing},
                                    {9022, 902, 901, Nothing, 20000, 0, Nothing}, {9031, 903, 901, Nothing, 10000, 0, Nothing})
            ' Each employee's Mat_Br is "01019804", then the code, then "1" (0101980490111 for
            ' 9011). Each bank account is "2100000000" followed by the code. The export checks
            ' search for these values.
            Proc("pl_ZacuvajRabotnik", "Sifra_Rab", z(0), "ImeRab", "Prezime" & z(0) & " Ime" & z(0), "Sifra_Firma", z(1),
                 "Sifra_Oe", z(2), "Dog_brutoplata", z(3), "Br_Boda", z(4), "Koef_Sloz", 1, "Staz_Vk", z(5), "Dali_Danok", "D",
                 "Mat_Br", "01019804" & z(0) & "1", "Rab_Smetka", "2100000000" & z(0), "Id_Card", z(6))
        Next
        ' Columns are company, employee, earning, hours and amount, all for the worked month.
        ' Employee 9013 has no row, so a calculation of 901 produces result rows for 9011 and 9012
        ' only.
        For Each v In Redovi({901, 9011, 9101, 176, 0}, {901, 9012, 9101, 160, 0}, {901, 9012, 9102, 0, 1500},
                                    {902, 9021, 9101, 176, 0}, {902, 9022, 9101, 88, 0}, {903, 9031, 9101, 176, 0})
            ' Sifra_Oe is Nothing, so it is sent as DBNull.
            Proc("pl_ZacuvajVnZarab", "Sifra_Firma", v(0), "Sif_Rabot", v(1), "GODMES", Mes, "Br_Prijava", 1, "Sif_Zarab", v(2),
                 "Sifra_Oe", Nothing, "Sati", v(3), "Iznos", v(4))
        Next
        ' A 5000 loan for 9011 that starts in the worked month. Its first instalment of 2000 is
        ' what TestPresmPlataMK takes off the payout.
        Proc("pl_ZacuvajVnZadr", "Sifra_Firma", 901, "Sif_Rabot", 9011, "Sif_Zadr", 9101, "Poc_Mesec", Mes, "Sif_Primatel", 901,
             "Dogovor_Br", "K-901", "Vk_Iznos", 5000, "Prva_Rata", 2000, "Mes_Rata", 3000)
        ' For 9013: five years at another firm, then an open period at this firm.
        ' TestKorekPrethStaz derives previous service and its month of change from these two
        ' periods.
        Proc("pl_ZacuvajStaz", "Sifra_Rab", 9013, "DatumOd", New Date(2010, 1, 1), "DatumDo", New Date(2015, 1, 1), "Staz_DrFirma", "D")
        Proc("pl_ZacuvajStaz", "Sifra_Rab", 9013, "DatumOd", New Date(2020, 1, 1), "Staz_DrFirma", "N")
    End Sub

    ' Opens a menu key's form, fills its fields (name, value pairs; a company list by code) and returns it.
    Private Function Otvori(ByVal kluc As String, ByVal ParamArray polinja() As Object) As Form
        ' The form is obtained by its menu key, and the named fields are then looked up on that
        ' instance.
        Dim f As Form = MeniAktSite.MeniAkt(kluc)
        For i As Integer = 0 To polinja.Length - 1 Step 2
            ' The field is found by its name on the form, so a renamed control breaks the lookup
            ' rather than the typing.
            Dim k As Object = Pokreni.Clen(f, CStr(polinja(i)))
            ' A company list is set by finding the given code and showing it, rather than by
            ' typing text into it.
            If TypeOf k Is OpstBridanoComboBox Then
                DirectCast(k, OpstBridanoComboBox).NajdiPrikazi(CStr(polinja(i + 1)), "")
            ElseIf TypeOf k Is DateTimePicker Then
                ' Date pickers need a Date, so callers pass New Date values for them.
                DirectCast(k, DateTimePicker).Value = CDate(polinja(i + 1))
            Else
                ' Any other control gets the value through CStr, so the value must convert to the
                ' text the field expects.
                DirectCast(k, Control).Text = CStr(polinja(i + 1))
            End If
        Next
        Return f
    End Function

    ' Clicks the form's processing button and returns its message text; the form is closed.
    Private Function Obrabotka(ByVal f As Form) As String
        ' PerformClick raises the Click handler synchronously. The processing is therefore
        ' finished and its message already written when the next line reads TekstPoraki.
        DirectCast(Pokreni.Clen(f, "cmdObrabotka"), Button).PerformClick()
        ' The message is read before Close.
        Dim t As String = DirectCast(Pokreni.Clen(f, "TekstPoraki"), Control).Text
        f.Close()
        Return t
    End Function

    Private Sub Presmetaj(ByVal firma As String, Optional ByVal od As String = "")
        ' An empty start code is typed as empty text, so the calculation is not limited by a
        ' starting employee.
        Dim t As String = Obrabotka(Otvori("a-plata", "lstSifra_Firma", firma, "txtMesec", Mes, "txtSifra_RabOd", od))
        ' A calculation that did not finish with "Gotovo" fails here and shows both the form's
        ' text and the messages the session collected.
        Assert.IsTrue(t.Contains("Gotovo"), "calculation of " & firma & ": " & t & " " & String.Join(" | ", Pokreni.Poraki))
    End Sub

    Private Function Pm(ByVal rab As Integer, ByVal kol As String) As Decimal
        ' The column name is spliced into the statement. Sif_Zadr = 0 picks the employee's main
        ' result row for the worked month. With no such row, CDec(Nothing) gives 0.
        Return CDec(Vred("SELECT " & kol & " FROM Pres_mak WHERE GodMes = '" & Mes & "' AND Sif_Zadr = 0 AND Sif_Rabot = " & rab))
    End Function

    ' Signed in: the test data, then the body. A timer of its own answers the dialogs the body opens
    ' with No (the driver's timer does not tick again while its step runs).
    Private Sub VoProgramot(ByVal telo As Action)
        ' Seeding happens inside the session because Podatoci uses the program's connection.
        Pokreni.VoProgramot(Sub(m)
                                ' A WinForms timer ticks on the UI thread. Its ticks are handled
                                ' within the message loop a modal dialog runs, so a dialog raised
                                ' by the body can be answered while the body is still waiting on
                                ' it.
                                Using t As New Timer With {.Interval = 200}
                                    ' ZatvoriPoraka(False) returns the action that is invoked
                                    ' here, every 200 ms.
                                    AddHandler t.Tick, Sub() Pokreni.ZatvoriPoraka(False)()
                                    t.Start()
                                    ' The seed is also covered by the timer, so a dialog raised
                                    ' during seeding is answered too.
                                    Podatoci()
                                    telo()
                                End Using
                            End Sub)
    End Sub

    ' The worked month: contract gross + service supplement (4 years x 0.5 %), contributions up to the
    ' maximum base, tax in two bands after the exemption; hour pay from points below the minimum base
    ' (the employer's top-up), a fixed bonus; the first instalment of a loan.
    Public Sub TestPresmPlataMK()
        VoProgramot(Sub()
                        Presmetaj("901")
                        ' 153000 with 4 years × 0.5 % = 2 % service (3000), so 150000 + 3000. The
                        ' contribution base is capped: Min(153000, 140000) = 140000.
                        Dim b1 As Decimal = 150000 + R(150000D * 2 / 100), o1 As Decimal = Math.Min(b1, 140000)
                        ' Each contribution is rounded on its own, as the checks require: 26320 +
                        ' 10500 + 1680 + 700 = 39200.
                        Dim c1 As Decimal = R(o1 * 0.188D) + R(o1 * 0.075D) + R(o1 * 0.012D) + R(o1 * 0.005D)
                        ' Taxable is 153000 − 39200 − 10270 = 103530. Tax is 9000 on the first
                        ' 90000 plus 18 % of 13530 (2435.40), giving 11435.40.
                        Dim t1 As Decimal = b1 - c1 - 10270, pd1 As Decimal = R(90000 * 0.1D + (t1 - 90000) * 0.18D)
                        Assert.AreEqual(b1, Pm(9011, "Izn_Bruto"), "gross with service")
                        Assert.AreEqual(R(o1 * 0.188D), Pm(9011, "Izn_PIO"), "PIO on the maximum base")
                        Assert.AreEqual(pd1, Pm(9011, "Izn_PD"), "tax in two bands")
                        Assert.AreEqual(b1 - c1 - pd1, Pm(9011, "Izn_Neto"), "net")
                        ' Net is 153000 − 39200 − 11435.40 = 102364.60, and the payout after the
                        ' 2000 instalment is 100364.60.
                        Assert.AreEqual(b1 - c1 - pd1 - 2000, Pm(9011, "Za_Isplata"), "payout after the first instalment")
                        ' Points pay prorated by hours: 20000 × 160 / 176 = 18181.8181…, rounded
                        ' to 18181.82. With the 1500 bonus that gives 19681.82.
                        Dim b2 As Decimal = R(160 * 20000D / 176) + 1500
                        ' The employee's own contributions are on the actual gross, not on the
                        ' minimum: 3700.18 + 1476.14 + 236.18 + 98.41 = 5510.91.
                        Dim c2 As Decimal = R(b2 * 0.188D) + R(b2 * 0.075D) + R(b2 * 0.012D) + R(b2 * 0.005D)
                        ' Taxable 3900.91 stays inside the 10 % band, so tax is 390.09.
                        Dim pd2 As Decimal = R((b2 - c2 - 10270) * 0.1D)
                        Assert.AreEqual(b2, Pm(9012, "Izn_Bruto"), "hour pay from points + bonus")
                        ' The gross is below the 25000 minimum base, so PIO is topped up on the
                        ' gap: 5318.18 × 0.188 = 999.82.
                        Assert.AreEqual(R((25000 - b2) * 0.188D), Pm(9012, "Izn_Dopl_PIO"), "top-up to the minimum base")
                        Assert.AreEqual(b2 - c2 - pd2, Pm(9012, "Izn_Neto"), "net below the minimum")
                    End Sub)
    End Sub

    ' From net (company setting): the agreed net is kept and the gross found from it.
    Public Sub TestPresmPlataOdNeto()
        VoProgramot(Sub()
                        Presmetaj("902")
                        ' In from-net mode the points amount is the agreed net, prorated by hours:
                        ' 20000 × 88 / 176 = 10000 for 9022.
                        Assert.AreEqual(30000D, Pm(9021, "Izn_Neto"), "net of a full month")
                        Assert.AreEqual(10000D, Pm(9022, "Izn_Neto"), "net of half a month")
                        ' Net = 0.72g − 0.1 × (0.72g − 10270) = 0.648g + 1027. Solving for g gives
                        ' (30000 − 1027) / 0.648 ≈ 44711.42.
                        Dim b As Decimal = (30000 - 0.1D * 10270) / (0.72D * 0.9D)
                        ' A gross that the program finds and rounds can differ from the exact
                        ' solution by a few cents, hence the 0.03 tolerance instead of equality.
                        Assert.IsTrue(Math.Abs(Pm(9021, "Izn_Bruto") - b) < 0.03D, "gross from net: " & Pm(9021, "Izn_Bruto"))
                    End Sub)
    End Sub

    ' SR: tax on gross less the exemption; KS: the exemption is a 0 % band of gross less contributions.
    Public Sub TestPresmPlataSRKS()
        VoProgramot(Sub()
                        Try
                            ' The state setting is global to the session. The Finally block puts
                            ' MK back so that later tests calculate with MK rules.
                            TekParam.Drzava = "SR"
                            Presmetaj("901", "9012")
                            Dim b2 As Decimal = Pm(9012, "Izn_Bruto")
                            Assert.AreEqual(R((b2 - 10270) * 0.1D), Pm(9012, "Izn_PD"), "SR tax")
                            TekParam.Drzava = "KS"
                            Presmetaj("901", "9011")
                            ' Under KS, tax is on gross less contributions on the capped base:
                            ' 153000 − 39200 = 113800.
                            Dim t As Decimal = 153000 - R(140000 * 0.28D)
                            Assert.AreEqual(R((90000 - 10270) * 0.1D + (t - 90000) * 0.18D), Pm(9011, "Izn_PD"), "KS tax")
                        Finally
                            ' Runs even when an assertion above fails.
                            TekParam.Drzava = "MK"
                        End Try
                    End Sub)
    End Sub

    ' A month earlier than the latest month with parameters asks first; No leaves it uncalculated.
    Public Sub TestPresmPlataStarMesecPrasuva()
        VoProgramot(Sub()
                        ' The timer answers the older-month question with No, so the processing
                        ' ends with the refusal text checked below.
                        Dim t As String = Obrabotka(Otvori("a-plata", "lstSifra_Firma", "903", "txtMesec", Mes))
                        Assert.AreEqual("Neuspe{no", t, "refused " & String.Join(" | ", Pokreni.Poraki))
                        ' Exactly one message was raised, namely the question itself.
                        Assert.AreEqual(1, Pokreni.Poraki.Count, "asked about the older month")
                        Assert.AreEqual(0, CInt(Vred("SELECT COUNT(*) FROM Pres_mak WHERE Sif_Rabot = 9031")), "not calculated")
                    End Sub)
    End Sub

    ' The payment date; with the connection lost (closed, as after a server restart) the run fails with its message.
    Public Sub TestVnDatumIsp()
        VoProgramot(Sub()
                        Presmetaj("901")
                        ' The payment date is set only after a calculation, since it is stored on
                        ' the Pres_mak rows that the calculation creates.
                        Dim t As String = Obrabotka(Otvori("a-vndatisp", "lstSifra_Firma", "901", "txtMesec", Mes, "txtDatIsp", New Date(2037, 4, 10)))
                        Assert.IsTrue(t.Contains("Gotovo"), t)
                        ' Two rows because only 9011 and 9012 have earnings, and 9013 has no
                        ' calculated row.
                        Assert.AreEqual(2, CInt(Vred("SELECT COUNT(*) FROM Pres_mak WHERE Sifra_Firma = 901 AND Sif_Zadr = 0 AND DatumIspl = '2037-04-10'")), "both employees")
                        ' The form is opened and filled while the connection still works. Only its
                        ' processing runs on the closed connection.
                        Dim f As Form = Otvori("a-vndatisp", "lstSifra_Firma", "901", "txtMesec", Mes, "txtDatIsp", New Date(2037, 4, 11))
                        ' The connection is closed just before the click.
                        modPrv.cn.Close()
                        Try
                            t = Obrabotka(f)
                        Finally
                            ' Reopening in Finally keeps modPrv.cn usable for the assertion
                            ' queries and for the session's own teardown.
                            modPrv.cn.Open()
                        End Try
                        Assert.AreEqual("Neuspe{no", t, "connection lost: " & String.Join(" | ", Pokreni.Poraki))
                    End Sub)
    End Sub

    ' 90 % achieved lowers the presence pay at the next calculation; then back to 100 %.
    Public Sub TestVnProcOstv()
        VoProgramot(Sub()
                        ' The achievement percentage is stored per employee-month in MesPodRab,
                        ' for every employee of the company.
                        Dim t As String = Obrabotka(Otvori("a-procostv", "lstSifra_Firma", "901", "txtMesec", Mes, "txtProcOstv", "90"))
                        Assert.IsTrue(t.Contains("Gotovo"), t)
                        ' Both 901 employees that have earnings are counted.
                        Assert.AreEqual(2, CInt(Vred("SELECT COUNT(*) FROM MesPodRab WHERE Sifra_Firma = 901 AND GodMes = '" & Mes & "' AND Proc_Ostv = 90 AND Sif_Rabot IN (9011, 9012)")), "stored")
                        Presmetaj("901", "9012")
                        ' Only the hourly part is reduced: 18181.8181… × 0.9 = 16363.64, plus the
                        ' full 1500 bonus, gives 17863.64.
                        Assert.AreEqual(R(160 * 20000D / 176 * 0.9D) + 1500, Pm(9012, "Izn_Bruto"), "90 % of the hour pay")
                        ' Resets to 100 % because the seeded rows are shared by the tests that run
                        ' after this one.
                        Obrabotka(Otvori("a-procostv", "lstSifra_Firma", "901", "txtMesec", Mes, "txtProcOstv", "100"))
                    End Sub)
    End Sub

    ' a-zarabeden: a new employee-month typed in (its achievement % saved as 0, not given); a-plata pays its hours in full.
    Public Sub TestZarabEdenPlata()
        Dim bruto As Decimal
        ' The setup lambda seeds the data and adds earning 910 and employee 9032 of company 903,
        ' with 10000 points, directly by SQL before the mask is used.
        Pokreni.VoMaska(Of MaskVnZarab)("a-zarabeden", "txtSifra_Rab", Sub(f)
                                                                          Podatoci()
                                                                          Pokreni.Sql("INSERT INTO Zarab (Sif_Zarab, Ime_Zarab, Sif_NacPresZ, Procent, Vo_MesFondSati, Vid_Sati) VALUES (910, 'Redovna', '0001', 100, 'D', 'P');" &
                                                                                      "INSERT INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Br_Boda) VALUES (9032, 'Rab 9032', 903, 901, 10000)")
                                                                      End Sub,
                        Sub()
                            ' Company 903's later month is its latest with parameters, so no
                            ' older-month question comes up here.
                            Obrabotka(Otvori("a-plata", "lstSifra_Firma", "903", "txtMesec", "2037/04", "txtSifra_RabOd", "9032"))
                            bruto = CDec(Vred("SELECT Izn_Bruto FROM Pres_mak WHERE GodMes = '2037/04' AND Sif_Zadr = 0 AND Sif_Rabot = 9032"))
                        End Sub,
                        Pokreni.Kluci("9032{TAB}2037/04{TAB}{ENTER}910{ENTER}168{DOWN}"), Pokreni.So(Of MaskVnZarab)(Sub(f) Pokreni.Kucaj(f, Keys.F8)))
        ' 20000 × 168 / 176 = 19090.909…, rounded to 19090.91. The stored 0 % achievement did not
        ' cut the hours.
        Assert.AreEqual(R(168 * 20000D / 176), bruto, "hours at 100 %")
    End Sub

    Public Sub TestKorekSati()
        VoProgramot(Sub()
                        Presmetaj("901")
                        ' The correction names employee, earning, entry number and new hours,
                        ' which together identify one earnings row.
                        Dim t As String = Obrabotka(Otvori("a-koreksati", "lstSifra_Firma", "901", "txtMesec", Mes, "txtSifra_Rab", "9012",
                                                           "txtSif_Zarab", "9101", "txtBrPrijava", "1", "txtSati", "150"))
                        Assert.IsTrue(t.Contains("Promeneto"), t)
                        Assert.AreEqual(150D, Pm(9012, "R_Sati"), "corrected hours")
                        ' Only the stored hours change: the gross stays the 160-hour amount plus
                        ' the bonus, 19681.82.
                        Assert.AreEqual(R(160 * 20000D / 176) + 1500, Pm(9012, "Izn_Bruto"), "amounts stay")
                    End Sub)
    End Sub

    ' Previous service from the periods at other firms (5 years), the month of the next full year.
    Public Sub TestKorekPrethStaz()
        VoProgramot(Sub()
                        ' From and to are both 9013, so only that employee is recomputed.
                        Dim t As String = Obrabotka(Otvori("a-korekprethstaz", "lstSifra_Firma", "901", "txtSifra_RabOd", "9013", "txtSifra_RabDo", "9013"))
                        Assert.IsTrue(t.Contains("Gotovo"), t)
                        ' Months of service so far: 60 at the other firm plus the months since the
                        ' open period began, up to the current month.
                        Dim d As Date = Date.Today, meseci As Integer = 60 + (d.Year - 2020) * 12 + d.Month - 1
                        Assert.AreEqual(5, CInt(Vred("SELECT Staz_Vk FROM Rabotnik WHERE Sifra_Rab = 9013")), "years at other firms")
                        ' The change falls in the month when the total next reaches a whole year.
                        ' For example, with 125 months, 125 Mod 12 = 5, so the change is 7 months
                        ' from now. With an exact number of years, 12 months are added, which
                        ' gives the same month.
                        Assert.AreEqual(d.AddMonths(12 - meseci Mod 12).Month, CInt(Vred("SELECT Mes_Prom_Staz FROM Rabotnik WHERE Sifra_Rab = 9013")), "month of change")
                    End Sub)
    End Sub

    ' The newest file of a folder matching the pattern, as text.
    Private Function Fajl(ByVal papka As String, ByVal maska As String) As String
        ' The newest match by last write time is read, so files left by earlier runs do not hide
        ' the current one.
        Dim f = If(Directory.Exists(papka), New DirectoryInfo(papka).GetFiles(maska).OrderByDescending(Function(x) x.LastWriteTime).FirstOrDefault(), Nothing)
        ' With no folder or no match, the result is an empty string. After Trim and Split that
        ' yields one empty element, so a count assertion fails rather than an exception being
        ' thrown.
        Return If(f Is Nothing, "", File.ReadAllText(f.FullName))
    End Function

    Public Sub TestMpin()
        VoProgramot(Sub()
                        Presmetaj("901")
                        Obrabotka(Otvori("a-mppp", "lstSifra_Firma", "901", "txtMesec", Mes))
                        ' Split is on line feeds only, so each line may keep a trailing carriage
                        ' return. The StartsWith and Contains checks are not affected by it.
                        Dim l() As String = Fajl(Izv, "MPIN_*101*.CSV").Trim().Split(ControlChars.Lf)
                        Assert.AreEqual(3, l.Length, "header and two employees")
                        Assert.IsTrue(l(0).StartsWith("40309990901;Firma 901;"), l(0))
                        ' In the line for 9011: hours 176, gross 153000.00, the capped base
                        ' 140000.00 and PIO 140000 × 0.188 = 26320.00.
                        Assert.IsTrue(l(1).StartsWith("1;0101980490111;Prezime9011;Ime9011;176;153000.00;140000.00;26320.00;"), "with its sequence number: " & l(1))
                    End Sub)
    End Sub

    Public Sub TestMpinAvans()
        VoProgramot(Sub()
                        ' The advance is deleted first, so a rerun on the same database starts
                        ' from a single advance.
                        Proc("pl_BrisiAvansi", "Sifra_Firma", 901, "Sif_Rabot", 9012, "GodMes", Mes, "Sif_Zadr", 9102)
                        Proc("pl_ZacuvajAvansi", "Sifra_Firma", 901, "Sif_Rabot", 9012, "GodMes", Mes, "Sif_Zadr", 9102, "Iznos_Bruto", 5000, "Procent", 0)
                        ' The advance is calculated before its export.
                        Proc("pl_PresmAvans", "Sifra_Firma", 901, "GodMes", Mes, "Sif_Zadr", 9102, "Sifra_Rab", 9012)
                        Obrabotka(Otvori("a-mpinavans", "lstSifra_Firma", "901", "txtMesec", Mes, "txtSif_Zadr", "9102"))
                        Dim l() As String = Fajl(Izv, "MPIN_Avans_*.CSV").Trim().Split(ControlChars.Lf)
                        Assert.AreEqual(2, l.Length, "header and the advance")
                        Assert.IsTrue(l(1).Contains(";0101980490121;") AndAlso l(1).Contains(";5000.00;"), l(1))
                        ' A name holding the separator stays one field.
                        Pokreni.Sql("UPDATE Firmi SET ImeFirma = 'Firma 901; DOO' WHERE Sifra_Firma = 901")
                        ' The company name with the separator is restored in Finally, whatever the
                        ' export does.
                        Try
                            Obrabotka(Otvori("a-mpinavans", "lstSifra_Firma", "901", "txtMesec", Mes, "txtSif_Zadr", "9102"))
                        Finally
                            Pokreni.Sql("UPDATE Firmi SET ImeFirma = 'Firma 901' WHERE Sifra_Firma = 901")
                        End Try
                        l = Fajl(Izv, "MPIN_Avans_*.CSV").Trim().Split(ControlChars.Lf)
                        ' The quotes keep the semicolon inside the name field, so the header still
                        ' splits into the same fields.
                        Assert.IsTrue(l(0).StartsWith("40309990901;""Firma 901; DOO"";"), l(0))
                    End Sub)
    End Sub

    Public Sub TestPddGi()
        VoProgramot(Sub()
                        Presmetaj("901")
                        Obrabotka(Otvori("a-pddgi", "lstSifra_Firma", "901", "txtGodMesOd", "2037/01", "txtGodMesDo", "2037/12"))
                        ' The PDD-GI files are written under a fixed PDDGI subfolder of the export
                        ' folder, with fixed names.
                        Dim s As String = File.ReadAllText(Path.Combine(Izv, "PDDGI", "GI_SUMAR.txt"))
                        Dim p() As String = File.ReadAllText(Path.Combine(Izv, "PDDGI", "GI_POED.txt")).Trim().Split(ControlChars.Lf)
                        ' The summary starts with the tax number and the company name, separated
                        ' by two spaces.
                        Assert.IsTrue(s.StartsWith("40309990901  Firma 901") AndAlso s.Contains("2037000002"), s)
                        Assert.AreEqual(2, p.Length, "one line per employee")
                        ' Fixed-width line: Mat_Br, then surname and name with no separator before
                        ' them.
                        Assert.IsTrue(p(0).StartsWith("0101980490111Prezime9011 Ime9011") AndAlso p(0).Contains("01000000015300000"), p(0))
                    End Sub)
    End Sub

    Public Sub TestExpZadr()
        VoProgramot(Sub()
                        Presmetaj("901")
                        ' The export is limited to loan deduction 9101 and the bank by its code.
                        Dim t As String = Obrabotka(Otvori("a-expzadr", "lstSifra_Firma", "901", "txtMesec", Mes, "txtZadr", "9101", "txtBanka", "000901"))
                        Assert.IsTrue(t.Contains("Gotovo"), t)
                        ' Deduction exports go into the Zadrski subfolder.
                        Dim l As String = Fajl(Path.Combine(Izv, "Zadrski"), "Zadrska_*.txt").Trim()
                        ' Starts with the bank's Oznaka padded to four characters, followed by the
                        ' loan's contract number.
                        Assert.IsTrue(l.StartsWith("TB  K-901") AndAlso l.EndsWith("0000000200000203703"), l)
                    End Sub)
    End Sub

    Public Sub TestExpXmlSR()
        VoProgramot(Sub()
                        Presmetaj("901")
                        Dim t As String
                        ' The address and number are set only for this export and cleared again in
                        ' Finally.
                        Pokreni.Sql("UPDATE Firmi SET Adresa = 'Partizanska', Broj = '12' WHERE Sifra_Firma = 901")
                        Try
                            ' This first run gives the folder with a trailing backslash.
                            t = Obrabotka(Otvori("a-expxml", "lstSifra_Firma", "901", "txtGodMes", Mes, "txtPatekaExport", Izv & "\"))
                        Finally
                            Pokreni.Sql("UPDATE Firmi SET Adresa = NULL, Broj = NULL WHERE Sifra_Firma = 901")
                        End Try
                        Dim x As New Xml.XmlDocument
                        x.Load(Path.Combine(Izv, "PlataXML_SR.xml"))
                        ' The payer is the company chosen.
                        Assert.AreEqual("40309990901", x.GetElementsByTagName("PoreskiIdentifikacioniBroj")(0).InnerText, "the company's tax number")
                        Assert.AreEqual("Partizanska 12", x.GetElementsByTagName("SedistePrebivaliste")(0).InnerText, "the company's address")
                        Assert.AreEqual(2, x.GetElementsByTagName("DeklarisaniPrihodi").Count, t)
                        ' Commas are replaced by dots before an invariant parse, so the check
                        ' passes with either decimal separator.
                        Assert.AreEqual(153000D, Decimal.Parse(x.GetElementsByTagName("Bruto")(0).InnerText.Replace(",", "."), Globalization.CultureInfo.InvariantCulture), "gross of the first employee")
                        ' The folder typed without the backslash at its end: the file still goes into it.
                        File.Delete(Path.Combine(Izv, "PlataXML_SR.xml"))
                        ' The same export with the folder given without the trailing backslash.
                        t = Obrabotka(Otvori("a-expxml", "lstSifra_Firma", "901", "txtGodMes", Mes, "txtPatekaExport", Izv))
                        Assert.IsTrue(File.Exists(Path.Combine(Izv, "PlataXML_SR.xml")), "into the folder without a backslash: " & t)
                    End Sub)
    End Sub

    ' Net payouts for the treasury, fixed width, into C:\FileTrezor (C:/FileTrezor in the program's folder,
    ' as tests/run.sh and start.sh set it up).
    Public Sub TestFileTrezor()
        ' The path C:\FileTrezor resolves to a folder literally named "C:" under the current
        ' directory, so it is built here with Path.Combine.
        Dim papka As String = Path.Combine(Environment.CurrentDirectory, "C:", "FileTrezor")
        ' The file left by an earlier run is removed before the export.
        File.Delete(Path.Combine(papka, "N1004371.FZM"))
        VoProgramot(Sub()
                        Presmetaj("901")
                        Dim f As Form = Otvori("a-preglfiletrezor", "lstSifra_Firma", "901", "txtDatDo", Mes, "txtFolio", "F901",
                                              "txtDatum", New Date(2037, 4, 10), "txtIdentif", "FZM", "txtbrCiklus", "1", "txtOpc", "1")
                        ' The export here is run by the show button, not by cmdObrabotka, so
                        ' Obrabotka is not used.
                        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                        f.Dispose() ' (Mono's validation on closing refuses this form)
                        Dim l() As String = Fajl(papka, "N*.FZM").Trim().Split(ControlChars.Lf)
                        Assert.AreEqual(2, l.Length, "two employees " & String.Join(" | ", Pokreni.Poraki))
                        ' The line ends with the payout in hundredths, zero-padded to 15 digits:
                        ' 100364.60 becomes 000000010036460.
                        Assert.IsTrue(l(0).StartsWith("F901             100437FZM 0012100000000901") AndAlso
                                      l(0).EndsWith(Format(Pm(9011, "Za_Isplata") * 100, "000000000000000")), l(0))
                    End Sub)
    End Sub

    ' Runs a-prevzrabvreme of company 901 (KonfPL FirmaOzn PKB, then the SQL given) on a Reg.txt of these lines,
    ' with the batch file in the named folder under the temporary folder; then the checks, given the number of
    ' events before the run.
    Private Sub PrevzemiOdUred(ByVal ime As String, ByVal redovi() As String, ByVal sql As String, ByVal proveri As Action(Of Integer))
        ' Each caller names its own folder, so their Reg.txt files do not mix.
        Dim papka As String = Path.Combine(Path.GetTempPath(), ime)
        Directory.CreateDirectory(papka)
        ' The batch file is a shell script that does nothing. The program can run it, and it
        ' leaves Reg.txt exactly as the test wrote it.
        File.WriteAllText(Path.Combine(papka, "CITAJURED.BAT"), "#!/bin/sh" & vbLf)
        ' The script is made executable with chmod, so it can be run as a program.
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(papka, "CITAJURED.BAT")).WaitForExit()
        ' Reg.txt is written before the session starts, so the import reads exactly these lines.
        File.WriteAllLines(Path.Combine(papka, "Reg.txt"), redovi)
        VoProgramot(Sub()
                        ' The extra SQL is appended after the update, so callers start it with ";
                        ' " to make it a separate statement.
                        Pokreni.Sql("UPDATE KonfPL SET FirmaOzn = 'PKB'" & sql)
                        ' The import reads the batch file and Reg.txt from this folder.
                        TekParam.PatekaCentrala = papka
                        ' The count taken before the run lets the checks work on a table that
                        ' still holds events from earlier runs.
                        Dim pred As Integer = CInt(Vred("SELECT COUNT(*) FROM VlezIzlezRab"))
                        Try
                            Obrabotka(Otvori("a-prevzrabvreme", "lstSifra_Firma", "901", "txtDatIsp", New Date(2037, 3, 31)))
                        Finally
                            ' FirmaOzn is cleared again even if the import throws.
                            Pokreni.Sql("UPDATE KonfPL SET FirmaOzn = ''")
                        End Try
                        ' The checks run while the session is still open.
                        proveri(pred)
                    End Sub)
    End Sub

    ' The clock device's batch file and its Reg.txt (card 0-13, code 15-16, time 18-22, date 27-36):
    ' arrival, then leaving nine hours later (the file's last line); an unknown card is skipped, and so is a blank
    ' one, even with an employee whose card field is empty; nothing else is stored.
    Public Sub TestPrevzRabVreme()
        ' Builds a 40-character line: card at 0–13, a space, code at 15–16, a space, time at
        ' 18–22, four spaces, date at 27–36, and three trailing spaces.
        Dim red = Function(k As String, v As String, d As String) k & " 01 " & v & "    " & d & "   "
        ' Five lines: the only lines that match an employee's card are the two of 9011 and the one
        ' of 9012. The unknown card and the blank card give no event.
        PrevzemiOdUred("wplata-centrala", {red("00000000009011", "07:58", "05.03.2037"), red("00000000009012", "08:00", "05.03.2037"),
                       red("00000000000099", "08:01", "05.03.2037"), red(Space(14), "08:02", "05.03.2037"), red("00000000009011", "16:05", "05.03.2037")},
                       "; UPDATE Rabotnik SET Id_Card = '' WHERE Sifra_Rab = 9013",
                       Sub(pred)
                           Assert.AreEqual("D", CStr(Vred("SELECT Kod FROM VlezIzlezRab WHERE Sifra_Rab = 9011 AND Datum = '2037-03-05 07:58'")), "arrival")
                           Assert.AreEqual("Z", CStr(Vred("SELECT Kod FROM VlezIzlezRab WHERE Sifra_Rab = 9011 AND Datum = '2037-03-05 16:05'")), "after 487 minutes")
                           Assert.AreEqual(1, CInt(Vred("SELECT COUNT(*) FROM VlezIzlezRab WHERE Sifra_Rab = 9012")), "second employee")
                           Assert.AreEqual(0, CInt(Vred("SELECT COUNT(*) FROM VlezIzlezRab WHERE Sifra_Rab = 9013")), "no event for a blank card")
                           ' Three new events in all: the arrival and leaving of 9011 and the one
                           ' event of 9012.
                           Assert.AreEqual(pred + 3, CInt(Vred("SELECT COUNT(*) FROM VlezIzlezRab")), "three events")
                       End Sub)
    End Sub

    ' A line of Reg.txt cut short (no date) stops the import with its message: no event is stored from the file.
    Public Sub TestPrevzRabVremeKratokRed()
        ' The second line is cut off at 22 characters, before the date field at 27. Even the valid
        ' first line is not stored, so the import keeps no event from a file with a short line.
        PrevzemiOdUred("wplata-centrala-red", {"00000000009011 01 07:58    06.03.2037   ", "00000000009011 01 16:0", "00000000009012 01 08:00    06.03.2037   "}, "",
                       Sub(pred) Assert.AreEqual(pred, CInt(Vred("SELECT COUNT(*) FROM VlezIzlezRab")), "nothing stored " & String.Join(" | ", Pokreni.Poraki)))
    End Sub

    ' The cards for the clock device: the company's employees with a card go into Vrab.txt, then its batch file
    ' writes them to the device. With the server session lost the list can't be read: the file keeps the list
    ' and the batch file does not run.
    Public Sub TestVnesiKarticki()
        Dim papka As String = Path.Combine(Path.GetTempPath(), "wplata-kartici"), zapis As String = Path.Combine(papka, "zapisano")
        Directory.CreateDirectory(papka)
        ' The script creates the marker file, which is how the test sees that the batch file was
        ' run.
        File.WriteAllText(Path.Combine(papka, "ZAPISVOURED.BAT"), "#!/bin/sh" & vbLf & "touch '" & zapis & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(papka, "ZAPISVOURED.BAT")).WaitForExit()
        ' The marker is removed before the first click, so its presence afterwards means this run
        ' wrote it.
        File.Delete(zapis)
        VoProgramot(Sub()
                        TekParam.PatekaCentrala = papka
                        ' Only the company is filled. The card button does not need the other
                        ' fields.
                        Dim f As Form = Otvori("a-prevzrabvreme", "lstSifra_Firma", "901")
                        Dim kopce As Button = DirectCast(Pokreni.Clen(f, "cmdVnesiKartRab"), Button)
                        kopce.PerformClick()
                        Dim lista As String = File.ReadAllText(Path.Combine(papka, "Vrab.txt"))
                        Assert.IsTrue(lista.StartsWith("00000000009011 009011 Prezime9011 Ime9011") AndAlso lista.Contains("00000000009012 009012"), lista)
                        Assert.IsTrue(File.Exists(zapis), "written to the device")
                        File.Delete(zapis)
                        ' Ends the server session under the open connection, so the second click
                        ' finds the connection unusable.
                        Pokreni.Sql("KILL USER admin")
                        Try
                            kopce.PerformClick()
                        Finally
                            ' ClearPool drops the pooled physical connection, so that Open really
                            ' starts a new session for the rest of the test.
                            SqlConnection.ClearPool(modPrv.cn) : modPrv.cn.Close() : modPrv.cn.Open()
                        End Try
                        Dim t As String = DirectCast(Pokreni.Clen(f, "TekstPoraki"), Control).Text
                        f.Close()
                        ' Vrab.txt is compared with the text of the first run, unchanged.
                        Assert.AreEqual(lista, File.ReadAllText(Path.Combine(papka, "Vrab.txt")), "the list is kept: " & t)
                        Assert.IsTrue(Not File.Exists(zapis), "nothing written to the device: " & t)
                    End Sub)
    End Sub

    ' Posting the month into a journal through the posting rules (gross debit, net and tax credit), over a
    ' second connection (KonfPL KniziVoDrBaza names the database); lines run 1, 2, 3, a rule with no amount
    ' (water fee) takes none.
    Public Sub TestKniziPlata()
        VoProgramot(Sub()
                        Presmetaj("901")
                        Pokreni.Sql("DELETE FROM GStav WHERE Sifra_Nal = 40; DELETE FROM Nalozi WHERE Sifra_Nal = 40; " &
                                    "INSERT IGNORE INTO TipNal (Sifra_Nal, ImeNal) VALUES (40, 'Plati'); " &
                                    "INSERT IGNORE INTO Anal VALUES ('4200', 'Bruto plati'), ('2300', 'Neto plati'), ('2310', 'Danok'); " &
                                    "DELETE FROM AvtKont; INSERT INTO AvtKont (Kto_Anal, KojIznos, DP) VALUES ('4200', 'A', 'D'), ('2310', '9', 'P'), ('2300', '1', 'P'), ('2310', '2', 'P'); " &
                                    "UPDATE KonfPL SET KniziVoDrBaza = 'wtrg'")
                        Dim t As String
                        Try
                            ' Posting runs while KniziVoDrBaza names the second database, and the
                            ' setting is cleared in Finally.
                            t = Obrabotka(Otvori("a-kniziplata", "lstSifra_Firma", "901", "txtGodMes", Mes, "txtSifNal", "40", "txtBrNal", "37"))
                        Finally
                            ' The setting is cleared even if the posting throws.
                            Pokreni.Sql("UPDATE KonfPL SET KniziVoDrBaza = ''")
                        End Try
                        Assert.IsTrue(t.Contains("Gotovo"), t & " " & String.Join(" | ", Pokreni.Poraki))
                        Assert.AreEqual("N", CStr(Vred("SELECT Sts_Kniz FROM Nalozi WHERE Sifra_Nal = 40 AND Broj_Nal = 37")), "journal opened")
                        ' Sums one column over one account of journal 40/37, so the tax rules'
                        ' lines on 2310 add up.
                        Dim k = Function(kto As String, kol As String) CDec(Vred("SELECT SUM(" & kol & ") FROM GStav WHERE Sifra_Nal = 40 AND Broj_Nal = 37 AND Kto_Anal = '" & kto & "'"))
                        Assert.AreEqual(Pm(9011, "Izn_Bruto") + Pm(9012, "Izn_Bruto"), k("4200", "Dolzi"), "gross debit")
                        Assert.AreEqual(Pm(9011, "Izn_Neto") + Pm(9012, "Izn_Neto"), k("2300", "Pobaruva"), "net credit")
                        Assert.AreEqual(Pm(9011, "Izn_PD") + Pm(9012, "Izn_PD"), k("2310", "Pobaruva"), "tax credit")
                        ' Lines come in GStID order, numbered 1 to 3. The amount-9 rule produced
                        ' no line and took no number, which is why 2310 carries 3.
                        Assert.AreEqual("4200:1,2300:2,2310:3", CStr(Vred("SELECT GROUP_CONCAT(Kto_Anal, ':', RbrNalog ORDER BY GStID) FROM GStav WHERE Sifra_Nal = 40 AND Broj_Nal = 37")), "line numbers")
                    End Sub)
    End Sub

    ' A journal that exists keeps its state: a closed one takes no posting, an open one is posted into with
    ' its own date (the program's connection stays usable after either).
    Public Sub TestKniziPlataPostoeckiNalog()
        VoProgramot(Sub()
                        Presmetaj("901")
                        Pokreni.Sql("DELETE FROM GStav WHERE Sifra_Nal = 40; DELETE FROM Nalozi WHERE Sifra_Nal = 40; " &
                                    "INSERT IGNORE INTO TipNal (Sifra_Nal, ImeNal) VALUES (40, 'Plati'); " &
                                    "INSERT IGNORE INTO Anal VALUES ('4200', 'Bruto plati'), ('2300', 'Neto plati'), ('2310', 'Danok'); " &
                                    "DELETE FROM AvtKont; INSERT INTO AvtKont (Kto_Anal, KojIznos, DP) VALUES ('4200', 'A', 'D'), ('2300', '1', 'P'); " &
                                    "INSERT INTO Nalozi VALUES (40, 38, '2037-03-10', 'D', 'D'), (40, 39, '2037-03-15', 'N', 'D')")
                        ' Journal 38 was inserted with status D, and posting into it is refused
                        ' with a message containing ZATVOREN.
                        Dim t As String = Obrabotka(Otvori("a-kniziplata", "lstSifra_Firma", "901", "txtGodMes", Mes, "txtSifNal", "40", "txtBrNal", "38"))
                        ' The posting failure has to surface in the form's message text.
                        Assert.IsTrue(t.Contains("ZATVOREN"), t & " " & String.Join(" | ", Pokreni.Poraki))
                        Assert.AreEqual(ConnectionState.Open, modPrv.cn.State, "the program's connection")
                        Assert.AreEqual(0, CInt(Vred("SELECT COUNT(*) FROM GStav WHERE Sifra_Nal = 40 AND Broj_Nal = 38")), "closed journal")
                        Assert.AreEqual("D", CStr(Vred("SELECT Sts_Kniz FROM Nalozi WHERE Sifra_Nal = 40 AND Broj_Nal = 38")), "still closed")
                        ' Journal 39 was inserted open, with status N, so it takes the posting.
                        t = Obrabotka(Otvori("a-kniziplata", "lstSifra_Firma", "901", "txtGodMes", Mes, "txtSifNal", "40", "txtBrNal", "39"))
                        Assert.IsTrue(t.StartsWith("Gotovo"), t & " " & String.Join(" | ", Pokreni.Poraki))
                        Assert.AreEqual("2037-03-15", CDate(Vred("SELECT Datum_Nal FROM Nalozi WHERE Sifra_Nal = 40 AND Broj_Nal = 39")).ToString("yyyy-MM-dd"), "journal date")
                        ' Two lines, one for each of the two rules set up for this test. Each
                        ' carries the journal's own date, not a date the posting picks.
                        Assert.AreEqual(2, CInt(Vred("SELECT COUNT(*) FROM GStav WHERE Sifra_Nal = 40 AND Broj_Nal = 39 AND Datum_Nal = '2037-03-15'")), "posted lines")
                    End Sub)
    End Sub
End Module
