' Employees and the monthly payroll input (M4), through the forms MeniAktSite.MeniAkt opens, their controls and
' their Baza objects. Companies 71-76 are the tests' own; bulk entries each use a company of their own.
Imports System.Reflection

''' <summary>
''' Each public Sub is a scenario of its own. They share the rows that Podatoci and Rabotnici write,
''' and most scenarios take a block of employee codes of their own, deleting or rewriting those rows
''' first so that reruns against the same database start from the same state.
''' </summary>
Public Module EmployeesTests
    Private Sub Podatoci()
        ' INSERT IGNORE leaves existing rows untouched, so the reference rows are only created on
        ' the first run. PodMes uses REPLACE, so the month's hours and rates for companies 71-75
        ' are reset on every run. Those rates add up to 28 % contributions (18.8 + 7.5 + 1.2 +
        ' 0.5) plus 10 % tax, and the advance and payment scenarios compute their expected amounts
        ' from them.
        Pokreni.Sql("INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (71, 'Firma Test'), (72, 'F72'), (73, 'F73'), (74, 'F74'), (75, 'F75');" &
                    "INSERT IGNORE INTO OrgEd (Sifra_Oe, ImeOrg) VALUES (71, 'Proizvodstvo'), (72, 'Uprava');" &
                    "INSERT IGNORE INTO Jazici VALUES (71, 'Angliski'), (72, 'Germanski');" &
                    "INSERT IGNORE INTO Programi VALUES ('P71', 'Programa 71'), ('P72', 'Programa 72');" &
                    "INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab, Procent, Vo_MesFondSati) VALUES (2, 'Nokna', 135, 'D'), (10, 'Redovna', 100, 'D')," &
                    " (11, 'Leg 1', 50, 'N'), (12, 'Leg 2', 60, 'N'), (13, 'Leg 3', 70, 'N'), (14, 'Leg 4', 80, 'N'), (15, 'Prekuvremena', 135, 'N')," &
                    " (20, 'Praznik', 150, 'N'), (125, 'Dodatok', 20, 'N');" &
                    "INSERT IGNORE INTO Zadrski (Sif_Zadr, Ime_Zadr) VALUES (71, 'Kredit'), (72, 'Avans');" &
                    "INSERT IGNORE INTO Isplati VALUES (71, 'Honorar');" &
                    "INSERT IGNORE INTO Komint (Sifra_Kup, ImeKup) VALUES (71, 'Banka');" &
                    "REPLACE INTO PodMes (Sifra_Firma, GodMes, Sati_Mes, Vred_Bod, Proc_PD1, Proc_PIO, Proc_ZDR, Proc_Vrab, Proc_DopolZdr)" &
                    " SELECT Sifra_Firma, '2026/03', 176, 1, 10, 18.8, 7.5, 1.2, 0.5 FROM Firmi WHERE Sifra_Firma BETWEEN 71 AND 75;")
    End Sub

    ' Two employees (od, od + 1) of a company, in units 71 and 72, working since 2020.
    Private Sub Rabotnici(ByVal od As Integer, Optional ByVal firma As Integer = 71)
        ' The Staz rows are deleted first because both periods are inserted unconditionally at the
        ' end, so each call leaves exactly these two periods. An existing Rabotnik row has only
        ' its company rewritten and keeps its other columns. Employee od gets unit 71 and 30000
        ' points, od + 1 gets unit 72 and 20000, and both get earning 10.
        Pokreni.Sql("DELETE FROM Staz WHERE Sifra_Rab IN (" & od & "," & od + 1 & ");" &
                    "INSERT INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Br_Boda, Sif_Zarab, Dog_brutoplata, Prisuten_TekMesec)" &
                    " VALUES (" & od & ", 'Prv " & od & "', " & firma & ", 71, 30000, 10, 40000, 'D'), (" & od + 1 & ", 'Vtor " & od & "', " & firma & ", 72, 20000, 10, 50000, 'D')" &
                    " ON DUPLICATE KEY UPDATE Sifra_Firma = VALUES(Sifra_Firma);" &
                    "INSERT INTO Staz (Sifra_Rab, DatumOd) VALUES (" & od & ", '2020-01-01'), (" & od + 1 & ", '2020-01-01');")
    End Sub

    Private Function Skalar(ByVal sql As String) As Object
        ' Runs one query on the shared connection cn and returns the first column of the first row
        ' as Object. The counting assertions compare against Long literals (0L, 1L), and amounts
        ' go through CDec or CInt before they are compared.
        Using c As New SqlClient.SqlCommand(sql, cn)
            Return c.ExecuteScalar()
        End Using
    End Function

    ' A control or field of a form, declared on the form or on one of its base forms.
    Private Function Clen(ByVal o As Object, ByVal ime As String) As Object
        ' Walks from the object's own type up through its base types. DeclaredOnly together with
        ' NonPublic is needed because private members declared on a base form are not returned
        ' when they are looked up on the derived type.
        Dim t As Type = o.GetType()
        Do
            ' At each level a property wins over a field of the same name, and the first level
            ' that has either one ends the walk.
            Dim p As PropertyInfo = t.GetProperty(ime, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return p.GetValue(o, Nothing)
            Dim f As FieldInfo = t.GetField(ime, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(o)
            ' After Object, BaseType is Nothing and the next GetProperty call throws
            ' NullReferenceException, so a misspelt member name fails here instead of returning
            ' Nothing.
            t = t.BaseType
        Loop
    End Function

    ' Types values into fields (name, value, ...) and leaves each (its Validating and Validated run).
    Private Sub Vnesi(ByVal f As Form, ByVal ParamArray polinja() As String)
        ' polinja alternates name and text, so an odd count makes polinja(i + 1) throw
        ' IndexOutOfRangeException. Pairs are applied in the given order, and each field is
        ' validated before the next one is typed.
        For i As Integer = 0 To polinja.Length - 1 Step 2
            Dim c As Control = Clen(f, polinja(i))
            ' Only Text is assigned, so no key or focus events are raised; only the handlers that
            ' react to the text changing run here.
            c.Text = polinja(i + 1)
            ' OnValidating and OnValidated are protected, which is why they are called through
            ' reflection. The CancelEventArgs is never read back, so OnValidated runs and the loop
            ' continues even if a handler cancels. A refused value therefore shows only through
            ' the form's messages or its saved rows.
            GetType(Control).GetMethod("OnValidating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New ComponentModel.CancelEventArgs})
            GetType(Control).GetMethod("OnValidated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        Next
    End Sub

    Private Sub Povikaj(ByVal o As Object, ByVal metod As String, ByVal ParamArray arg() As Object)
        ' Only non-public instance methods are searched, so a public method of that name is not
        ' found and Invoke on Nothing throws. arg must match the method's parameters in count and
        ' type.
        o.GetType().GetMethod(metod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(o, arg)
    End Sub

    ' A processing form: company, then the other fields, then its Run.
    Private Sub Obrabotka(ByVal kluc As String, ByVal firma As String, ByVal ParamArray polinja() As String)
        ' The form comes from the same menu key the program uses and is driven from here without
        ' any menu click.
        Dim f As Form = MeniAktSite.MeniAkt(kluc)
        ' The company is chosen in the list through NajdiPrikazi, called late-bound on Clen's
        ' Object result, before any other field is typed and validated.
        Clen(f, "lstSifra_Firma").NajdiPrikazi(firma, "")
        Vnesi(f, polinja)
        ' IzvrsiObrabotka is invoked directly instead of through a button. The form is disposed
        ' right after, so the callers check the database and not the form.
        Povikaj(f, "IzvrsiObrabotka")
        f.Dispose()
    End Sub

    ' A grid row, filled by column name.
    Private Sub Red(ByVal g As DataGridView, ByVal ParamArray kv() As Object)
        ' Rows.Add() with no arguments appends an empty row and returns its index. kv alternates
        ' column name and value, and each value keeps its own type (Date, Decimal, String) because
        ' cells hold Object.
        Dim r As DataGridViewRow = g.Rows(g.Rows.Add())
        For i As Integer = 0 To kv.Length - 1 Step 2
            r.Cells(CStr(kv(i))).Value = kv(i + 1)
        Next
    End Sub

    ' a-rabotnici: two employees with languages and a photo; loaded back through the mask's object.
    Public Sub TestRabotnik()
        ' Both employees are removed together with their languages and photos, so each run saves
        ' them from nothing.
        Podatoci()
        Pokreni.Sql("DELETE FROM RabJazici WHERE Sifra_Rab IN (701, 702); DELETE FROM RabSliki WHERE Sifra_Rab IN (701, 702);" &
                    "DELETE FROM Rabotnik WHERE Sifra_Rab IN (701, 702);")
        Pokreni.VoProgramot(Sub(m)
                                Dim f As MaskRabotnik = MeniAktSite.MeniAkt("a-rabotnici")
                                For Each s As Integer In {701, 702}
                                    Dim r As BazaRabotnik = Clen(f, "MoiRabotnik")
                                    ' The mask's own object is loaded for code s before its fields
                                    ' are set, and PotvrdiBezClick then saves what the object
                                    ' holds. The same form takes both employees in turn.
                                    r.Podigni(s.ToString, PodigniOpcii.PostoiNepostoi, Nothing)
                                    r.ImeRab = "Rabotnik " & s : r.Sifra_Firma = "71" : r.Sifra_Oe = "71"
                                    ' & binds more loosely than Mod, so s Mod 100 is computed
                                    ' first. For 702 that gives 2, making Mat_Br 010199045002 and
                                    ' Rab_Smetka 30000000702.
                                    r.Mat_Br = "01019904500" & s Mod 100 : r.Rab_Smetka = "30000000" & s
                                    r.Jazici = {"71", "72"} : r.Slika = New Byte() {1, 2, 3}
                                    f.PotvrdiBezClick()
                                Next
                                f.Dispose()
                                ' A fresh BazaRabotnik reads the saved row without the form, with
                                ' DigniSlikaDali and ImeBridanoSifra set before Podigni. The name
                                ' comes back from Firmi for company 71, together with both
                                ' language codes and the three photo bytes.
                                Dim b As New BazaRabotnik With {.DigniSlikaDali = True, .ImeBridanoSifra = True}
                                Assert.IsTrue(b.Podigni("702", PodigniOpcii.Postoecki, Nothing), "saved")
                                Assert.AreEqual("Firma Test", b.ImeFirma, "company name")
                                Assert.AreEqual(2, b.Jazici.Length, "languages")
                                Assert.AreEqual(3, b.Slika.Length, "photo")
                            End Sub)
    End Sub

    ' The duplicate checks: a second employee with the same personal number asks, and "No" keeps it
    ' unsaved; the same name and the same account are found too.
    Public Sub TestDuplikati()
        ' Rabotnici(710) creates 710 'Prv 710' and 711 'Vtor 710'. 710 then gets the personal
        ' number and account that 712 will repeat, and 712 is deleted so it starts out unsaved.
        Podatoci() : Rabotnici(710)
        Pokreni.Sql("UPDATE Rabotnik SET Mat_Br = '0101990450710', Rab_Smetka = '300000000710' WHERE Sifra_Rab = 710;" &
                    "DELETE FROM Rabotnik WHERE Sifra_Rab = 712;")
        Dim f As MaskRabotnik, najden As Integer, smetka As String = ""
        ' The setup, the save, the False answer to its question and the checks are passed as
        ' separate steps. f is declared outside the steps so that every step reaches the same
        ' form.
        Pokreni.Izvrsi(Pokreni.Najavi(),
                       Pokreni.So(Of mdiPrv)(Sub(m)
                                                 f = MeniAktSite.MeniAkt("a-rabotnici")
                                                 Dim r As BazaRabotnik = Clen(f, "MoiRabotnik")
                                                 r.Podigni("712", PodigniOpcii.PostoiNepostoi, Nothing)
                                                 ' The personal number repeats 710's. The name 'Vtor
                                                 ' 710' repeats 711's, which the direct name check
                                                 ' below expects to find.
                                                 r.ImeRab = "Vtor 710" : r.Sifra_Firma = "71" : r.Sifra_Oe = "71" : r.Mat_Br = "0101990450710"
                                             End Sub),
                       Pokreni.Posle(Sub() f.PotvrdiBezClick()), Pokreni.ZatvoriPoraka(False),
                       Pokreni.VoGlavniotProzorec(Sub(m)
                                                      f.Dispose()
                                                      Assert.AreEqual(0L, Skalar("SELECT COUNT(*) FROM Rabotnik WHERE Sifra_Rab = 712"), "not saved")
                                                      ' ProveriDuplImePrezime and ProveriDuplSmetka return
                                                      ' False when another employee already has the value
                                                      ' and put that employee's code in the ByRef
                                                      ' argument. Checking 710's account under 710's own
                                                      ' code returns True, so an employee does not clash
                                                      ' with itself.
                                                      Assert.IsTrue(Not BazaRabotnik.ProveriDuplImePrezime("Vtor 710", "712", najden) AndAlso najden = 711, "same name")
                                                      Assert.IsTrue(Not BazaRabotnik.ProveriDuplSmetka("300000000710", "712", smetka) AndAlso smetka = "710", "same account")
                                                      Assert.IsTrue(BazaRabotnik.ProveriDuplSmetka("300000000710", "710", smetka), "own account")
                                                  End Sub))
        ' Poraki(0) is the first recorded message, the duplicate question, and it must name 710.
        Assert.IsTrue(Pokreni.Poraki(0).Contains("710"), "question names the other employee: " & Pokreni.Poraki(0))
    End Sub

    ' a-rabotnicikr: entering the code box proposes the code after the last one, and the employee saves under it.
    Public Sub TestSlednaSifra()
        Podatoci()
        Pokreni.VoProgramot(Sub(m)
                                ' a-rabotnicikr opens the same MaskRabotnik type as a-rabotnici.
                                Dim f As MaskRabotnik = MeniAktSite.MeniAkt("a-rabotnicikr")
                                Dim kl As Control = Clen(f, "txtSifra")
                                ' OnEnter is protected, so it is raised through reflection.
                                ' Entering the box is all it takes for the box to propose the
                                ' code, since nothing is typed before this.
                                GetType(Control).GetMethod("OnEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(kl, {EventArgs.Empty})
                                ' The expected code is computed from the table the same way: the
                                ' largest code below 9999, plus one. Codes of 9999 and above are
                                ' ignored.
                                Dim sled As Integer = CInt(Skalar("SELECT MAX(Sifra_Rab) FROM Rabotnik WHERE Sifra_Rab < 9999")) + 1
                                Assert.AreEqual(sled.ToString, kl.Text, "next free code")
                                ' The proposed text is typed back through Vnesi so the box's
                                ' Validating and Validated handlers run before the object's fields
                                ' are set.
                                Vnesi(f, "txtSifra", kl.Text)
                                Dim r As BazaRabotnik = Clen(f, "MoiRabotnik")
                                r.ImeRab = "Nov " & sled : r.Sifra_Firma = "71" : r.Sifra_Oe = "71"
                                f.PotvrdiBezClick()
                                f.Dispose()
                                Assert.AreEqual(1L, Skalar("SELECT COUNT(*) FROM Rabotnik WHERE Sifra_Rab = " & sled), "saved under it")
                            End Sub)
        ' Employees saved here get a new code on every run, so they are removed by their name
        ' prefix once the program has finished.
        Pokreni.Sql("DELETE FROM Rabotnik WHERE ImeRab LIKE 'Nov %';")
    End Sub
    ' a-promstaz: the loaded period's note typed over and left with Tab, an earlier period typed in the new row with
    ' Enter between the cells, saved with the button.
    Public Sub TestStaz()
        Podatoci() : Rabotnici(720)
        Dim f As MaskStaz = Nothing, g As DataGridView = Nothing
        ' f and g are filled by the callback that receives the mask, which is why later steps
        ' reach them through lambdas evaluated when the steps run. In the expected text the
        ' open-ended period shows the IFNULL placeholder as its end, and the earlier typed period
        ' comes first because GROUP_CONCAT orders by start. Dates are typed as eight digits, day
        ' first, with Enter moving to the next cell.
        Pokreni.VoMaska(Of MaskStaz)("a-promstaz", "txtSifra_Rab", Sub(m)
                                                                   f = m
                                                                   g = Clen(m, "dgStaz")
                                                               End Sub,
                        Sub() Assert.AreEqual("2010-01-01 2019-12-31 Prva firma,2020-01-01 1900-01-01 Ovde", Skalar("SELECT GROUP_CONCAT(DATE(DatumOd), ' ', DATE(IFNULL(DatumDo, '1900-01-01')), ' ', Zabeleska ORDER BY DatumOd) FROM Staz WHERE Sifra_Rab = 720"), "periods"),
                        Pokreni.Kluci("720{TAB}"), Pokreni.Klik(Function() g, 4, 0), Pokreni.Kluci("Ovde{TAB}"),
                        Pokreni.Klik(Function() g, 1, 1), Pokreni.Kluci("01012010{ENTER}31122019{ENTER}Prva firma{ENTER}"), Pokreni.Pritisni(Function() f, "cmdPotv"))
    End Sub

    ' The overlap check: two periods starting the same day are refused with a message, nothing is saved.
    Public Sub TestStazPreklop()
        ' Rabotnici gives 722 a period that starts on the same day as the grid row added below.
        ' Confirming therefore raises the refusal that ZatvoriPoraka closes, and 722 keeps its
        ' single period.
        Podatoci() : Rabotnici(722)
        Dim f As Form
        Pokreni.Izvrsi(Pokreni.Najavi(),
                       Pokreni.So(Of mdiPrv)(Sub(m)
                                                 f = MeniAktSite.MeniAkt("a-promstaz")
                                                 Vnesi(f, "txtSifra_Rab", "722")
                                                 Dim g As DataGridView = Clen(f, "dgStaz")
                                                 ' Red writes the cells directly by their lower-case
                                                 ' column names, with Date values instead of typed
                                                 ' text.
                                                 Red(g, "datumod", #1/1/2020#, "datumdo", #12/31/2020#)
                                             End Sub),
                       Pokreni.Posle(Sub() CType(f, MaskOpst).PotvrdiBezClick()), Pokreni.ZatvoriPoraka(),
                       Pokreni.VoGlavniotProzorec(Sub(m)
                                                      f.Dispose()
                                                      Assert.AreEqual(1L, Skalar("SELECT COUNT(*) FROM Staz WHERE Sifra_Rab = 722"), "unchanged")
                                                  End Sub))
    End Sub

    ' a-podmes: two months of a company's parameters typed in, their rates left as the mask shows them (the
    ' configured defaults), the second month's average wage typed.
    Public Sub TestPodMes()
        Podatoci()
        ' Both company-71 months are cleared so that they are saved as new rows. Company 72 gets a
        ' row for the second month, and the delete at the end must leave that row in place.
        Pokreni.Sql("DELETE FROM PodMes WHERE Sifra_Firma = 71 AND GodMes IN ('2026/05', '2026/06');" &
                    "INSERT IGNORE INTO PodMes (Sifra_Firma, GodMes, Sati_Mes) VALUES (72, '2026/06', 176);")
        Pokreni.VoProgramot(Sub(m)
                                Dim f As MaskOpst = MeniAktSite.MeniAkt("a-podmes"), t As Keys = Keys.Tab
                                ' The health rate is read from the mask before anything is typed,
                                ' so it is the configured default the mask shows, and both months
                                ' are expected to be saved with it.
                                Dim zdr As Decimal = Konv.TxtVoDec(Clen(f, "txtProc_ZDR").Text)
                                ' Year/month, company, hours (counted on entry), average wage; F8 saves.
                                Pokreni.Kucaj(f, "202605", t, "71", t, Keys.F8, "202606", t, "71", t, t, "50000", Keys.F8)
                                f.Dispose()
                                Assert.IsTrue(zdr > 0, "health rate shown")
                                ' The expected text is built from zdr, so it holds whatever
                                ' default the configuration gives, formatted the way GROUP_CONCAT
                                ' prints Proc_ZDR.
                                Assert.AreEqual("2026/05 168 " & zdr & " 0.00,2026/06 176 " & zdr & " 50000.00", Skalar("SELECT GROUP_CONCAT(GodMes, ' ', Sati_Mes, ' ', Proc_ZDR, ' ', MesProsPlata ORDER BY GodMes) FROM PodMes WHERE Sifra_Firma = 71 AND GodMes IN ('2026/05', '2026/06')"), "months saved")
                                ' The PIO minimum wage the mask derives from the average wage (half of it) is saved as shown.
                                Assert.AreEqual("25000.00", Convert.ToString(Skalar("SELECT Min_Plata_PIO FROM PodMes WHERE Sifra_Firma = 71 AND GodMes = '2026/06'")), "PIO minimum saved")
                                ' The month loaded again and deleted (the delete button, Da) goes for that company alone.
                                f = MeniAktSite.MeniAkt("a-podmes")
                                Pokreni.Kucaj(f, "202606", t, "71", t)
                                ' PerformClick on the delete button does not return until its
                                ' question is closed. The timer ticks on the same message loop
                                ' after 200 ms and runs ZatvoriPoraka()(), which invokes the
                                ' returned step at once to answer. Disposing the timer stops it.
                                Using z As New Timer With {.Interval = 200}
                                    AddHandler z.Tick, Sub() Pokreni.ZatvoriPoraka()()
                                    z.Start()
                                    DirectCast(Clen(f, "cmdBrisi"), Button).PerformClick()
                                End Using
                                f.Dispose()
                                ' Only company 72's row for that month may remain, because the row
                                ' was loaded and deleted for company 71.
                                Assert.AreEqual("72", Convert.ToString(Skalar("SELECT GROUP_CONCAT(Sifra_Firma) FROM PodMes WHERE GodMes = '2026/06' AND Sifra_Firma IN (71, 72)")), "one company's month deleted")
                            End Sub)
    End Sub

    ' a-mesparam: the month's hours and rates for every company at once.
    Public Sub TestMesParam()
        Podatoci()
        Pokreni.VoProgramot(Sub(m)
                                Dim f As Form = MeniAktSite.MeniAkt("a-mesparam")
                                ' No company is chosen: the month is written for every company.
                                ' The check therefore compares the number of PodMes rows with
                                ' these hours and this PIO rate against the number of rows in
                                ' Firmi.
                                Vnesi(f, "txtGodMes", "2026/07", "txtSati_Mes", "184", "txtMesProsPlata", "40000", "txtMin_Plata_PIO", "20000",
                                      "txtProc_PIO", "18.8", "txtProc_PD1", "10")
                                Povikaj(f, "IzvrsiObrabotka")
                                f.Dispose()
                                Assert.AreEqual(Skalar("SELECT COUNT(*) FROM Firmi"), Skalar("SELECT COUNT(*) FROM PodMes WHERE GodMes = '2026/07' AND Sati_Mes = 184 AND Proc_PIO = 18.8"), "every company")
                            End Sub)
    End Sub
    ' a-zarabeden: an employee's month with two earning lines, saved and loaded back.
    Public Sub TestZarabEden()
        Podatoci() : Rabotnici(730)
        ' Both the earnings and the month row of 730 are cleared so that the two lines saved below
        ' are the only ones.
        Pokreni.Sql("DELETE FROM VnZarab WHERE Sif_Rabot = 730; DELETE FROM MesPodRab WHERE Sif_Rabot = 730;")
        Pokreni.VoProgramot(Sub(m)
                                Dim f As MaskVnZarab = MeniAktSite.MeniAkt("a-zarabeden")
                                Vnesi(f, "txtSifra_Rab", "730", "txtGodMes", "2026/03")
                                Dim l As NasLstEd = Clen(f, "lstVnZarab")
                                ' BrisiLista empties the list before two rows are added by
                                ' position. They carry earnings 10 and 2 with 168 and 8 hours in
                                ' unit 71.
                                l.BrisiLista()
                                l.DodajRedica({"1", "10", "Redovna", "", "", "", "", "", "71", "100", "168", "0", "0", "0", ""})
                                l.DodajRedica({"1", "2", "Nokna", "", "", "", "", "", "71", "135", "8", "0", "0", "0", ""})
                                ' PrikSumaSati is invoked before the save, the same way it runs
                                ' after the list is edited on screen.
                                Povikaj(f, "PrikSumaSati")
                                f.PotvrdiBezClick()
                                f.Dispose()
                                Dim b As New BazaVnZarab
                                b.Sifra_Firma = "71" : b.Sif_Rabot = "730" : b.GodMes = "2026/03"
                                ' The lines are read through a fresh BazaVnZarab once its three
                                ' key fields are set. Index 1 is the night line with 8 hours, and
                                ' Br_Boda 30000 comes from 730's points set by Rabotnici.
                                Assert.AreEqual(2, b.StavkiVnZarab.Length, "two lines")
                                Assert.AreEqual(8, b.StavkiVnZarab(1).Sati, "night hours")
                                Assert.AreEqual(30000D, b.Br_Boda, "employee's points in the month")
                            End Sub)
        ' With DaliPlZk, leaving a sick-leave row (264) rebuilds the list without the 290 row: a row typed before it, not
        ' saved yet, stays, the 110 row loses the sick hours, and the next row typed goes where the cursor went.
        Pokreni.Sql("INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab, Procent, Vo_MesFondSati) VALUES (264, 'Boleduvanje', 70, 'N'), (110, 'Rabota', 100, 'N'), (290, 'Nadomest', 100, 'N'); UPDATE KonfPL SET DaliPlZk = 'D';")
        ' vneseno is filled inside the check callback and asserted only after Finally has reset
        ' DaliPlZk to 'N', so the setting is restored even when the run fails.
        Dim vneseno As String = ""
        Try
            ' The setup callback is empty because all input goes through keys. Row 290 is typed
            ' with 8 hours, 110 with 168 and sick leave 264 with 16. Leaving 264 drops the 290 row
            ' and takes its 16 hours off 110, and earning 15 with 10 hours lands where the cursor
            ' went. Rows 2 and 10 come from the save earlier in this test.
            Pokreni.VoMaska(Of MaskVnZarab)("a-zarabeden", "txtSifra_Rab", Sub(f)
                                                                           End Sub,
                            Sub() vneseno = Convert.ToString(Skalar("SELECT GROUP_CONCAT(Sif_Zarab, ':', Sati ORDER BY Sif_Zarab) FROM VnZarab WHERE Sif_Rabot = 730 AND GodMes = '2026/03'")),
                            Pokreni.Kluci("730{TAB}2026/03{TAB}{DOWN}{DOWN}{ENTER}290{ENTER}{ENTER}{ENTER}8{DOWN}{ENTER}110{ENTER}{ENTER}{ENTER}168{DOWN}{ENTER}264{ENTER}{ENTER}{ENTER}16{DOWN}{ENTER}15{ENTER}{ENTER}{ENTER}10"),
                            Pokreni.So(Of MaskVnZarab)(Sub(f) Pokreni.Kucaj(f, Keys.F8)))
        Finally
            Pokreni.Sql("UPDATE KonfPL SET DaliPlZk = 'N';")
        End Try
        ' 110:152 is 168 − 16, the 110 row after the sick hours are taken out, and 290 is absent
        ' from the saved rows.
        Assert.AreEqual("2:8,10:168,15:10,110:152,264:16", vneseno, "rows of the list")
    End Sub

    ' An employee whose service ended before the month is not here: the sheet warns.
    Public Sub TestZarabZaminat()
        Podatoci() : Rabotnici(732)
        ' 732's period ends before the test month starts, so the employee is no longer working in
        ' that month.
        Pokreni.Sql("UPDATE Staz SET DatumDo = '2026-01-31' WHERE Sifra_Rab = 732;")
        Dim f As Form
        ' Typing the employee and month is what raises the warning, so that step is handed to
        ' Posle and followed by ZatvoriPoraka to close the message.
        Pokreni.Izvrsi(Pokreni.Najavi(),
                       Pokreni.So(Of mdiPrv)(Sub(m) f = MeniAktSite.MeniAkt("a-zarabeden")),
                       Pokreni.Posle(Sub() Vnesi(f, "txtSifra_Rab", "732", "txtGodMes", "2026/03")), Pokreni.ZatvoriPoraka(),
                       Pokreni.VoGlavniotProzorec(Sub(m) f.Dispose()))
        ' Exactly one message is expected. The join puts every recorded text into the failure
        ' message if more appear.
        Assert.AreEqual(1, Pokreni.Poraki.Count, "warned once: " & String.Join(" | ", Pokreni.Poraki))
    End Sub

    ' The net payslip button on an employee's saved month, older than the last month: asks before going back,
    ' then calculates the employee from net and shows the slip's rows.
    Public Sub TestIsplatnaNeto()
        Podatoci() : Rabotnici(734)
        ' 734 gets a saved month with 30000 points and one regular line of 176 hours. The company
        ' gets a PodMes row for the following month, which makes the saved month older than the
        ' last one.
        Pokreni.Sql("DELETE FROM VnZarab WHERE Sif_Rabot = 734; DELETE FROM MesPodRab WHERE Sif_Rabot = 734;" &
                    "INSERT INTO MesPodRab (Sifra_Firma, Sif_Rabot, GodMes, Br_Boda) VALUES (71, 734, '2026/03', 30000);" &
                    "INSERT INTO VnZarab (Sifra_Firma, Sif_Rabot, GodMes, Br_Prijava, Sif_Zarab, Sifra_Oe, Sati, Procent) VALUES (71, 734, '2026/03', 1, 10, 71, 176, 100);" &
                    "INSERT IGNORE INTO PodMes (Sifra_Firma, GodMes, Sati_Mes) VALUES (71, '2026/04', 176);")
        Dim f As MaskVnZarab
        ' The button's question is answered True. The step after it is a condition that holds once
        ' an IzvPreglIzvestai form is open, and the main-window checks come next.
        Pokreni.Izvrsi(Pokreni.Najavi(),
                       Pokreni.So(Of mdiPrv)(Sub(m)
                                                 f = MeniAktSite.MeniAkt("a-zarabeden")
                                                 Vnesi(f, "txtSifra_Rab", "734", "txtGodMes", "2026/03")
                                             End Sub),
                       Pokreni.Posle(Sub() CType(Clen(f, "cmdPecIspLista"), Button).PerformClick()), Pokreni.ZatvoriPoraka(True),
                       Function() Pokreni.OtvoreniFormi().Exists(Function(x) TypeOf x Is IzvPreglIzvestai),
                       Pokreni.VoGlavniotProzorec(Sub(m)
                                                      Dim v As Form = Pokreni.OtvoreniFormi().Find(Function(x) TypeOf x Is IzvPreglIzvestai)
                                                      Assert.IsTrue(v IsNot Nothing, "slip shown")
                                                      ' The report's data is reached through the
                                                      ' non-public dsTek member. The first row's Iznos
                                                      ' must be positive and equal to the net written to
                                                      ' Pres_mak for that month with Sif_Zadr 0.
                                                      Dim t As DataTable = CType(Clen(v, "dsTek"), DataSet).Tables("pl_IsplatnaSmetkaNeto")
                                                      Assert.IsTrue(t.Rows.Count > 0 AndAlso CDec(t.Rows(0)("Iznos")) > 0, "net on the slip")
                                                      Assert.AreEqual(CDec(t.Rows(0)("Iznos")), CDec(Skalar("SELECT Izn_Neto FROM Pres_mak WHERE Sif_Rabot = 734 AND GodMes = '2026/03' AND Sif_Zadr = 0")), "net calculated")
                                                      v.Dispose() : f.Dispose()
                                                  End Sub))
        ' The only message is the question about going back to an older month.
        Assert.AreEqual(1, Pokreni.Poraki.Count, "asked about the older month")
    End Sub

    ' a-zarabsite: one earning for every working employee of the company; one who left is skipped.
    Public Sub TestZarabSite()
        ' The two calls give company 72 four employees, 740 to 743. 743's period is closed before
        ' the month, so three lines of earning 15 with 10 hours and three month rows are expected.
        Podatoci() : Rabotnici(740, 72) : Rabotnici(742, 72)
        Pokreni.Sql("UPDATE Staz SET DatumDo = '2026-01-31' WHERE Sifra_Rab = 743; DELETE FROM VnZarab WHERE Sifra_Firma = 72; DELETE FROM MesPodRab WHERE Sifra_Firma = 72;")
        Pokreni.VoProgramot(Sub(m)
                                Obrabotka("a-zarabsite", "72", "txtGodMes", "2026/03", "txtSif_Zarab", "15", "txtSati", "10", "txtProcent", "135")
                                Assert.AreEqual(3L, Skalar("SELECT COUNT(*) FROM VnZarab WHERE Sif_Rabot BETWEEN 740 AND 743 AND GodMes = '2026/03' AND Sif_Zarab = 15 AND Sati = 10"), "three working")
                                Assert.AreEqual(3L, Skalar("SELECT COUNT(*) FROM MesPodRab WHERE Sif_Rabot BETWEEN 740 AND 743 AND GodMes = '2026/03'"), "their months")
                            End Sub)
    End Sub

    ' a-zarabsiteodrab: the month's hours under each employee's own earning, for one unit; a zero percentage is
    ' refused also when written as 0.00.
    Public Sub TestZarabSiteOdRab()
        ' In company 72, 744 is in unit 71 and 745 in unit 72.
        Podatoci() : Rabotnici(744, 72)
        Pokreni.Sql("DELETE FROM VnZarab WHERE Sifra_Firma = 72;")
        Pokreni.VoProgramot(Sub(m)
                                ' The zero percentage makes the processing show a message. The
                                ' timer closes it after 200 ms so that Obrabotka can return and
                                ' nothing is written.
                                Using t As New Timer With {.Interval = 200}
                                    AddHandler t.Tick, Sub() Pokreni.ZatvoriPoraka()()
                                    t.Start()
                                    Obrabotka("a-zarabsiteodrab", "72", "txtGodMes", "2026/03", "txtProcent", "0.00")
                                End Using
                                Assert.AreEqual(0L, Skalar("SELECT COUNT(*) FROM VnZarab WHERE Sifra_Firma = 72"), "zero percentage refused")
                                ' The unit range 72 to 72 takes only 745. 745 gets the month's 176
                                ' hours, the Sati_Mes set by Podatoci, under its own earning 10.
                                Obrabotka("a-zarabsiteodrab", "72", "txtOrgEdOd", "72", "txtOrgEdDo", "72", "txtGodMes", "2026/03", "txtProcent", "100")
                                Assert.AreEqual(176, CInt(Skalar("SELECT Sati FROM VnZarab WHERE Sif_Rabot = 745 AND Sif_Zarab = 10")), "month's hours")
                                Assert.AreEqual(0L, Skalar("SELECT COUNT(*) FROM VnZarab WHERE Sif_Rabot = 744"), "other unit")
                            End Sub)
    End Sub

    ' a-obrvnzarsitedopl: a supplement for the hours above 160 of regular work.
    Public Sub TestZarabSiteDopl()
        Podatoci() : Rabotnici(746, 72)
        ' 746 has 176 regular hours and 747 has 150, on either side of the 160-hour threshold used
        ' below.
        Pokreni.Sql("DELETE FROM VnZarab WHERE Sifra_Firma = 72; INSERT INTO VnZarab (Sifra_Firma, Sif_Rabot, GodMes, Br_Prijava, Sif_Zarab, Sati)" &
                    " VALUES (72, 746, '2026/03', 1, 10, 176), (72, 747, '2026/03', 1, 10, 150);")
        Pokreni.VoProgramot(Sub(m)
                                Obrabotka("a-obrvnzarsitedopl", "72", "txtGodMes", "2026/03", "txtSif_Zarab", "10", "txtNadSati", "160", "txtSif_Zarab2", "15", "txtProcent", "135")
                                ' 746 gets 176 − 160 = 16 hours of earning 15. 747's 150 hours
                                ' stay under the threshold, so it gets no such row.
                                Assert.AreEqual(16, CInt(Skalar("SELECT Sati FROM VnZarab WHERE Sif_Rabot = 746 AND Sif_Zarab = 15")), "hours above")
                                Assert.AreEqual(0L, Skalar("SELECT COUNT(*) FROM VnZarab WHERE Sif_Rabot = 747 AND Sif_Zarab = 15"), "none below")
                            End Sub)
    End Sub

    ' a-impxls: hours from a sheet (hh:mm cells) become the month's earnings of each employee; blank or
    ' non-time cells (750) give 0 hours and the rows after them are still imported.
    Public Sub TestImpXls()
        Podatoci() : Rabotnici(748) : Rabotnici(750)
        ' The sheet is a CSV file in a temp folder, created if absent. It has a header and three
        ' employees, with 750 placed between the other two. Every time cell in 750's row is blank
        ' or '-', except 6:00 under NokCas.
        Dim fajl As String = IO.Path.Combine(IO.Path.GetTempPath(), "employees-imp", "casovi.csv")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(fajl))
        IO.File.WriteAllLines(fajl, {"Sifra,Ime,Prezime,VkDen,VkSat,OdDen,OdSat,PrDen,PrCas,RDen,RCas,BolDen,BolCas,PrekCas,Dod,NerDen,PrazCas,NokCas,OrgEd,RabVre",
                                     "748,Prv,A,22,176:00,20,160:30,1,8:00,0,0:00,2,16:00,4:00,,0:00,8:00,6:00,71,",
                                     "750,Tret,C,22,176:00,0,,0,,0,,0,,,-,,,6:00,71,",
                                     "749,Vtor,B,22,176:00,22,175:50,0,0:00,0,0:00,0,0:00,0:00,,0:00,0:00,0:00,72,"})
        Pokreni.VoProgramot(Sub(m)
                                Dim f As Form = MeniAktSite.MeniAkt("a-impxls")
                                Vnesi(f, "txtMesec", "2026/03", "txtPatekaExcel", fajl)
                                Povikaj(f, "IzvrsiObrabotka")
                                f.Dispose()
                                ' 748's regular line is expected at 168 hours, with five lines in
                                ' all.
                                Assert.AreEqual(168, CInt(Skalar("SELECT Sati FROM VnZarab WHERE Sif_Rabot = 748 AND GodMes = '2026/03' AND Sif_Zarab = 10")), "regular with holiday hours")
                                Assert.AreEqual(5L, Skalar("SELECT COUNT(*) FROM VnZarab WHERE Sif_Rabot = 748 AND GodMes = '2026/03'"), "five kinds of hours")
                                ' 749's 175:50 is 175.83 hours, which is expected as 176 regular
                                ' hours.
                                Assert.AreEqual(176, CInt(Skalar("SELECT Sati FROM VnZarab WHERE Sif_Rabot = 749 AND GodMes = '2026/03' AND Sif_Zarab = 10")), "rounded up")
                                Assert.AreEqual(2L, Skalar("SELECT COUNT(*) FROM MesPodRab WHERE Sif_Rabot IN (748, 749) AND GodMes = '2026/03'"), "their months")
                                ' Month rows are checked only for 748 and 749. Id_Card must stay
                                ' NULL for both.
                                Assert.AreEqual(0L, Skalar("SELECT COUNT(*) FROM Rabotnik WHERE Sifra_Rab IN (748, 749) AND Id_Card IS NOT NULL"), "no card made")
                                ' 750's hours must sum to 6, the single time cell in its row. This
                                ' shows that the blank and '-' cells became 0 and did not stop the
                                ' rows after them.
                                Assert.AreEqual(6, CInt(Skalar("SELECT SUM(Sati) FROM VnZarab WHERE Sif_Rabot = 750 AND GodMes = '2026/03'")), "blank cells give 0")
                            End Sub)
    End Sub
    ' a-zardzeden (MaskVnZadr): a loan of 10000 in a first and nine monthly instalments; a second loan of the same
    ' kind while the first still runs warns with the first one's contract.
    Public Sub TestVnZadr()
        Podatoci() : Rabotnici(760)
        Pokreni.Sql("DELETE FROM VnZadr WHERE Sif_Rabot = 760;")
        Dim f As Form
        Pokreni.Izvrsi(Pokreni.Najavi(),
                       Pokreni.So(Of mdiPrv)(Sub(m)
                                                 f = MeniAktSite.MeniAkt("a-zardzeden")
                                                 Vnesi(f, "txtSif_Rabot", "760", "txtSif_Zadr", "71", "txtPoc_Mesec", "2026/03", "txtKr_Mesec", "2026/12",
                                                       "txtDogovor_Br", "K-1", "txtSif_Primatel", "71", "txtVk_Iznos", "10000", "txtPrva_Rata", "1000", "txtMes_Rata", "1000")
                                                 CType(f, MaskOpst).PotvrdiBezClick()
                                                 ' A second loan of the same kind 71 starts inside
                                                 ' the first one's months. Its fields are typed up to
                                                 ' the month range, and the payee typed in the next
                                                 ' step raises the warning.
                                                 Vnesi(f, "txtSif_Rabot", "760", "txtSif_Zadr", "71", "txtPoc_Mesec", "2026/06", "txtKr_Mesec", "2026/08")
                                             End Sub),
                       Pokreni.Posle(Sub() Vnesi(f, "txtSif_Primatel", "71")), Pokreni.ZatvoriPoraka(),
                       Pokreni.VoGlavniotProzorec(Sub(m)
                                                      f.Dispose()
                                                      ' Vk_Iznos − Prva_Rata = 10000 − 1000 = 9000, left
                                                      ' for nine monthly instalments of 1000.
                                                      Assert.AreEqual(9000D, CDec(Skalar("SELECT Vk_Iznos - Prva_Rata FROM VnZadr WHERE Sif_Rabot = 760 AND Poc_Mesec = '2026/03'")), "instalments")
                                                  End Sub))
        ' The warning must quote the first loan's contract number followed by its month range.
        Assert.IsTrue(Pokreni.Poraki(0).Contains("K-1 2026/03-2026/12"), "running loan named: " & Pokreni.Poraki(0))
    End Sub

    ' a-zardzeden with KonfPL vnzadr3 = 'D' (MaskVnZadr3): one deduction per kind, changed in place.
    Public Sub TestVnZadr3()
        Podatoci() : Rabotnici(762)
        ' vnzadr3 = 'D' makes a-zardzeden open MaskVnZadr3. Finally resets it to 'N' for the other
        ' scenarios.
        Pokreni.Sql("DELETE FROM VnZadr WHERE Sif_Rabot = 762; UPDATE KonfPL SET vnzadr3 = 'D';")
        Try
            Pokreni.VoProgramot(Sub(m)
                                    Dim f As Form = MeniAktSite.MeniAkt("a-zardzeden")
                                    Assert.IsTrue(TypeOf f Is MaskVnZadr3, "MaskVnZadr3")
                                    ' The same employee, kind, months and contract are saved
                                    ' twice, first with 500 and then with 700. The check expects
                                    ' Mes_Rata 700, so the second save changes the first row in
                                    ' place.
                                    For Each rata As String In {"500", "700"}
                                        Vnesi(f, "txtSif_Rabot", "762", "txtSif_Zadr", "71", "txtPoc_Mesec", "2026/03", "txtKr_Mesec", "2026/12",
                                              "txtDogovor_Br", "S-1", "txtSif_Primatel", "71", "txtMes_Rata", rata)
                                        CType(f, MaskOpst).PotvrdiBezClick()
                                    Next
                                    f.Dispose()
                                    Assert.AreEqual(700D, CDec(Skalar("SELECT Mes_Rata FROM VnZadr WHERE Sif_Rabot = 762")), "one row, changed")
                                End Sub)
        Finally
            Pokreni.Sql("UPDATE KonfPL SET vnzadr3 = 'N';")
        End Try
    End Sub

    ' a-zadrzsite: one monthly deduction for every working employee of the company.
    Public Sub TestZadrSite()
        ' Rabotnici(764, 73) gives company 73 two employees, and 300 a month over three months
        ' gives Vk_Iznos 900 for each.
        Podatoci() : Rabotnici(764, 73)
        Pokreni.Sql("DELETE FROM VnZadr WHERE Sifra_Firma = 73;")
        Pokreni.VoProgramot(Sub(m)
                                Obrabotka("a-zadrzsite", "73", "txtSif_Zadr", "71", "txtDogovor_Br", "SIND", "txtKomint", "71", "txtMes_Rata", "300",
                                          "txtPocOtpl", "2026/03", "txtKrajOtpl", "2026/05")
                                Assert.AreEqual(2L, Skalar("SELECT COUNT(*) FROM VnZadr WHERE Sifra_Firma = 73 AND Mes_Rata = 300 AND Vk_Iznos = 900"), "both employees")
                            End Sub)
    End Sub

    ' a-avansisite: a gross advance of 20000 for the company, calculated with the month's rates.
    Public Sub TestAvansiSite()
        Podatoci() : Rabotnici(770, 74)
        Pokreni.Sql("DELETE FROM Pres_mak WHERE Sifra_Firma = 74; DELETE FROM Avansi WHERE Sifra_Firma = 74;")
        Pokreni.VoProgramot(Sub(m)
                                ' Kind 72 is 'Avans' from Podatoci, and 'B' takes 20000 as gross.
                                ' The contributions are 20000 × 0.28 = 5600, which leaves 14400,
                                ' and 10 % of that is 1440.
                                Obrabotka("a-avansisite", "74", "txtGodMes", "2026/03", "txtSif_Zadr", "72", "txtBrutoNeto", "B", "txtIznos", "20000")
                                ' 20000 less 28 % contributions is 14400; 10 % tax leaves 12960.
                                Assert.AreEqual(2L, Skalar("SELECT COUNT(*) FROM Pres_mak WHERE Sif_Rabot IN (770, 771) AND Sif_Zadr = 72 AND Izn_Bruto = 20000 AND Izn_PD = 1440 AND Izn_Neto = 12960"), "both calculated")
                            End Sub)
    End Sub

    ' a-avansieden, net to gross: a net advance of 10000 is grossed up with the month's rates and keeps its net;
    ' opened again, it shows as net.
    Public Sub TestAvansNeto()
        Podatoci() : Rabotnici(772)
        Pokreni.Sql("DELETE FROM Pres_mak WHERE Sif_Rabot = 772; DELETE FROM Avansi WHERE Sif_Rabot = 772;")
        Pokreni.VoProgramot(Sub(m)
                                Dim f As MaskOpst = MeniAktSite.MeniAkt("a-avansieden")
                                Vnesi(f, "txtGodMes", "2026/03", "txtSif_Rabot", "772", "txtSif_Zadr", "72", "txtBrutoNeto", "N", "txtIznos", "10000")
                                f.PotvrdiBezClick()
                                f.Dispose()
                                ' 10000 / (0.72 × 0.9) = 10000 / 0.648 = 15432.098..., which
                                ' rounds to 15432.
                                Dim bruto As Decimal = Math.Round(10000D / ((1 - 0.28D) * (1 - 0.1D)))
                                ' Each contribution is rounded on its own: 2901 + 1157 + 185 + 77
                                ' = 4320.
                                Dim prid As Decimal = Math.Round(bruto * 0.188D) + Math.Round(bruto * 0.075D) + Math.Round(bruto * 0.012D) + Math.Round(bruto * 0.005D)
                                Assert.AreEqual(bruto, CDec(Skalar("SELECT Izn_Bruto FROM Pres_mak WHERE Sif_Rabot = 772 AND Sif_Zadr = 72")), "gross")
                                ' The expected tax is the remainder, 15432 − 4320 − 10000 = 1112,
                                ' not 10 % of 11112 (1111.2). That remainder keeps the net at
                                ' exactly 10000.
                                Assert.AreEqual(bruto - prid - 10000D, CDec(Skalar("SELECT Izn_PD FROM Pres_mak WHERE Sif_Rabot = 772 AND Sif_Zadr = 72")), "tax")
                                Assert.AreEqual(10000D, CDec(Skalar("SELECT Izn_Neto FROM Pres_mak WHERE Sif_Rabot = 772 AND Sif_Zadr = 72")), "net kept")
                                f = MeniAktSite.MeniAkt("a-avansieden")
                                Vnesi(f, "txtGodMes", "2026/03", "txtSif_Rabot", "772", "txtSif_Zadr", "72")
                                ' When the advance is reopened, the mask must show 'N' and 10000,
                                ' the amount as it was entered.
                                Assert.AreEqual("N 10000", Clen(f, "txtBrutoNeto").Text & " " & CInt(Konv.TxtVoDec(Clen(f, "txtIznos").Text)), "re-opened as net")
                                f.Dispose()
                            End Sub)
    End Sub

    ' a-vnavansipresmzadr: the company's calculated advances become deductions to a payee.
    Public Sub TestAvansPresmZadr()
        Podatoci() : Rabotnici(774, 74)
        ' Two calculated advances of kind 72, 5000 and 6000, are expected as deductions summing to
        ' 11000 for payee 71.
        Pokreni.Sql("DELETE FROM Pres_mak WHERE Sifra_Firma = 74; DELETE FROM PresmZadr WHERE Sifra_Firma = 74;" &
                    "INSERT INTO Pres_mak (Sifra_Firma, GodMes, Sif_Rabot, Sif_Zadr, Izn_Neto) VALUES (74, '2026/03', 774, 72, 5000), (74, '2026/03', 775, 72, 6000);")
        Pokreni.VoProgramot(Sub(m)
                                Obrabotka("a-vnavansipresmzadr", "74", "txtGodMes", "2026/03", "txtSif_Zadr", "72", "txtSif_Primatel", "71")
                                Assert.AreEqual(11000D, CDec(Skalar("SELECT SUM(Iznos) FROM PresmZadr WHERE Sifra_Firma = 74 AND Sif_Zadr = 72 AND Sif_Primatel = 71")), "both advances")
                            End Sub)
    End Sub

    ' a-vndrisplatisite: a net payment of 9000 for the company (gross 10000, tax 1000), then copied into the next month.
    Public Sub TestDrIsplatiSite()
        Podatoci() : Rabotnici(780, 75)
        Pokreni.Sql("DELETE FROM DrIsplati WHERE Sifra_Firma = 75;")
        Pokreni.VoProgramot(Sub(m)
                                ' Each month opens a fresh form. The first pass fills the month
                                ' directly, and the second copies it from the month before.
                                For Each gm As String In {"2026/03", "2026/04"}
                                    Dim f As Form = MeniAktSite.MeniAkt("a-vndrisplatisite")
                                    Clen(f, "lstSifra_Firma").NajdiPrikazi("75", "")
                                    Clen(f, "lstSif_Isplata").NajdiPrikazi("71", "")
                                    ' gm.Substring(5) is the two-digit month after the slash, so
                                    ' Datum is day 15 of that month.
                                    Clen(f, "txtDatum").Value = New Date(2026, CInt(gm.Substring(5)), 15)
                                    CType(Clen(f, "chPrevzPrethMes"), CheckBox).Checked = (gm = "2026/04")
                                    Vnesi(f, "txtGodMes", gm, "txtBrutoNeto", "N", "txtIznos", "9000", "txtDanOsl", "0")
                                    Povikaj(f, "IzvrsiObrabotka")
                                    f.Dispose()
                                Next
                                ' The net 9000 is grossed up with the 10 % tax alone, giving 10000
                                ' gross and 1000 tax.
                                Assert.AreEqual(2L, Skalar("SELECT COUNT(*) FROM DrIsplati WHERE Sifra_Firma = 75 AND GodMes = '2026/03' AND Iznos_Bruto = 10000 AND Izn_PD = 1000 AND Iznos_Neto = 9000"), "both employees")
                                Assert.AreEqual(2L, Skalar("SELECT COUNT(*) FROM DrIsplati WHERE Sifra_Firma = 75 AND GodMes = '2026/04' AND Iznos_Neto = 9000 AND Datum = '2026-04-15'"), "copied")
                            End Sub)
    End Sub

    ' a-vndrisplati: an employee's payments of a kind by date, typed in the grid: one as net, left with Enter, one as
    ' gross, left with the mouse; gross, tax and net are computed when a row is left.
    Public Sub TestDrIsplati()
        Podatoci() : Rabotnici(782)
        Pokreni.Sql("DELETE FROM DrIsplati WHERE Sif_Rabot = 782;")
        Dim f As MaskOpst = Nothing, g As DataGridView = Nothing
        ' The header takes employee, month and kind 71. Row one is date, 'N', 9000 and 0 with
        ' Enter between the cells. Row two is a date, two Tabs and a gross of 5000, then a click
        ' on another cell leaves it. The expected rows are 10000/1000/9000 and 5000/500/4500.
        Pokreni.VoMaska(Of MaskVnDrIsplatiDat)("a-vndrisplati", "txtSif_Rabot", Sub(m)
                                                                                f = m
                                                                                g = Clen(m, "dgVnDrIsplatiDat")
                                                                            End Sub,
                        Sub() Assert.AreEqual("2026-03-05 10000.00 1000.00 9000.00,2026-03-20 5000.00 500.00 4500.00", Skalar("SELECT GROUP_CONCAT(DATE(Datum), ' ', Iznos_Bruto, ' ', Izn_PD, ' ', Iznos_Neto ORDER BY Datum) FROM DrIsplati WHERE Sif_Rabot = 782"), "payments"),
                        Pokreni.Kluci("782{TAB}2026/03{TAB}71{TAB}"), Pokreni.Klik(Function() g, 0, 0), Pokreni.Kluci("05032026{ENTER}N{ENTER}9000{ENTER}0{ENTER}{ENTER}{ENTER}"),
                        Pokreni.Kluci("20032026{TAB}{TAB}5000"), Pokreni.Klik(Function() g, 2, 0), Pokreni.Pritisni(Function() f, "cmdPotv"))
    End Sub

    ' a-vndrisplati: the only payment of a month deleted in the grid and saved is gone. Before that, the same row
    ' opened in MaskVnDrIsplati with the employee typed last is saved with the employee's unit 72.
    Public Sub TestDrIsplatiBrisiSite()
        Podatoci() : Rabotnici(782)
        ' Rabotnici(782) also makes 783 in unit 72. 783 gets one payment of 1000 gross, inserted
        ' without a unit.
        Pokreni.Sql("DELETE FROM DrIsplati WHERE Sif_Rabot = 783; INSERT INTO DrIsplati (Sifra_Firma, Sif_Rabot, GodMes, Sif_Isplata, Datum, Dan_Osl, Iznos_Bruto, Izn_PD, Iznos_Neto)" &
                    " VALUES (71, 783, '2026/03', 71, '2026-03-05', 0, 1000, 100, 900);")
        Pokreni.VoProgramot(Sub(m)
                                ' MaskVnDrIsplati is built directly with a new BazaDrIsplati and
                                ' shown under the main window. The employee is typed last, after
                                ' the month and the kind.
                                Dim d As New MaskVnDrIsplati(New BazaDrIsplati, "a-vndrisplati") With {.MdiParent = m}
                                d.Show() : Vnesi(d, "txtGodMes", "2026/03", "txtSif_Isplata", "71", "txtSif_Rabot", "783")
                                d.PotvrdiBezClick() : d.Dispose()
                                ' The saved unit must be 72, the unit of employee 783.
                                Assert.AreEqual("72", Convert.ToString(Skalar("SELECT Sifra_Oe FROM DrIsplati WHERE Sif_Rabot = 783")), "unit")
                                Dim f As MaskOpst = MeniAktSite.MeniAkt("a-vndrisplati")
                                Vnesi(f, "txtSif_Rabot", "783", "txtGodMes", "2026/03", "txtSif_Isplata", "71")
                                Dim g As DataGridView = Clen(f, "dgVnDrIsplatiDat")
                                Assert.AreEqual(1000D, CDec(g.Rows(0).Cells("Izn_Bruto").Value), "loaded")
                                ' The grid was loaded by typing the three key fields. Removing its
                                ' only row and saving must delete the stored payment.
                                g.Rows.RemoveAt(0)
                                f.PotvrdiBezClick()
                                f.Dispose()
                                Assert.AreEqual(0L, Skalar("SELECT COUNT(*) FROM DrIsplati WHERE Sif_Rabot = 783"), "deleted")
                            End Sub)
    End Sub

    ' a-vndrzadrski: an employee's one-off deductions of a month, to payees (partners), shown again with the payee's name.
    Public Sub TestDrZadrski()
        Podatoci() : Rabotnici(784)
        Pokreni.Sql("DELETE FROM DrZadrski WHERE Sif_Rabot = 784;")
        Pokreni.VoProgramot(Sub(m)
                                Dim f As MaskOpst = MeniAktSite.MeniAkt("a-vndrzadrski")
                                Vnesi(f, "txtSif_Rabot", "784", "txtGodMes", "2026/03")
                                Dim g As DataGridView = Clen(f, "dgVnDrZadrski")
                                ' The first row names its payee under Sifra_Kup, and the saved row
                                ' carries it in Sif_Primatel. The second row has only a kind and
                                ' an amount, and 1500 + 500 = 2000.
                                Red(g, "Sif_Zadr", "71", "Sifra_Kup", "71", "Dogovor", "D-5", "Iznos", 1500D)
                                Red(g, "Sif_Zadr", "72", "Iznos", 500D)
                                f.PotvrdiBezClick()
                                f.Dispose()
                                Assert.AreEqual(2000D, CDec(Skalar("SELECT SUM(Iznos) FROM DrZadrski WHERE Sif_Rabot = 784 AND GodMes = '2026/03'")), "two deductions")
                                Assert.AreEqual(71, CInt(Skalar("SELECT Sif_Primatel FROM DrZadrski WHERE Sif_Rabot = 784 AND Dogovor = 'D-5'")), "payee")
                                f = MeniAktSite.MeniAkt("a-vndrzadrski")
                                Vnesi(f, "txtSif_Rabot", "784", "txtGodMes", "2026/03")
                                ' On reload the ImeKup column shows the payee's name, 'Banka' for
                                ' partner 71 from Podatoci.
                                Assert.AreEqual("Banka", CStr(Clen(f, "dgVnDrZadrski").Rows(0).Cells("ImeKup").Value), "payee's name")
                                f.Dispose()
                            End Sub)
    End Sub

    ' a-vnprogr: an employee's earning split over two programmes typed in the grid; 60 % and 50 % are refused when
    ' saved (the total follows the rows as they are left), 60 % and 40 % are saved.
    Public Sub TestVnProgr()
        Podatoci() : Rabotnici(786)
        Pokreni.Sql("DELETE FROM ProgramiRasp WHERE Sif_Rabot = 786;")
        Dim f As MaskOpst = Nothing, g As DataGridView = Nothing
        ' Employee 786 with earning 10. In the grid, P71 gets 60 and P72 gets 50, and a click on
        ' column 5 leaves that row so the total is 110. cmdPotv is refused and the message
        ' containing "pogolem od 100" is answered. Cell (4, 1) then becomes 40, and the save with
        ' a total of 100 goes through.
        Pokreni.VoMaska(Of MaskVnProgr)("a-vnprogr", "txtSif_Rabot", Sub(m)
                                                                      f = m
                                                                      g = Clen(m, "dgVnProgr")
                                                                  End Sub,
                        Sub() Assert.AreEqual("P71:60.0000,P72:40.0000", Skalar("SELECT GROUP_CONCAT(Sif_Progr, ':', Procent ORDER BY Sif_Progr) FROM ProgramiRasp WHERE Sif_Rabot = 786"), "split"),
                        Pokreni.Kluci("786{TAB}10{TAB}"), Pokreni.Klik(Function() g, 0, 0), Pokreni.Kluci("P71{ENTER}{ENTER}60{ENTER}{ENTER}P72{ENTER}{ENTER}50"),
                        Pokreni.Klik(Function() g, 5, 0), Pokreni.Pritisni(Function() f, "cmdPotv"), Pokreni.Odgovori("pogolem od 100"),
                        Pokreni.Klik(Function() g, 4, 1), Pokreni.Kluci("40{TAB}"), Pokreni.Pritisni(Function() f, "cmdPotv"))
    End Sub

    ' a-vnprogr: the only programme of an earning deleted in the grid and saved is gone.
    Public Sub TestVnProgrBrisiSite()
        Podatoci() : Rabotnici(786)
        ' 787 comes from Rabotnici(786) and gets one 100 % programme row for earning 10.
        Pokreni.Sql("DELETE FROM ProgramiRasp WHERE Sif_Rabot = 787; INSERT INTO ProgramiRasp (Sif_Rabot, Sif_Zarab, Sif_Progr, Procent) VALUES (787, 10, 'P71', 100);")
        Pokreni.VoProgramot(Sub(m)
                                Dim f As MaskOpst = MeniAktSite.MeniAkt("a-vnprogr")
                                Vnesi(f, "txtSif_Rabot", "787", "txtSif_Zarab", "10")
                                Dim g As DataGridView = Clen(f, "dgVnProgr")
                                Assert.AreEqual("P71", CStr(g.Rows(0).Cells("Sif_Progr").Value), "loaded")
                                g.Rows.RemoveAt(0)
                                f.PotvrdiBezClick()
                                f.Dispose()
                                Assert.AreEqual(0L, Skalar("SELECT COUNT(*) FROM ProgramiRasp WHERE Sif_Rabot = 787"), "deleted")
                            End Sub)
    End Sub

    ' The quick search of the code boxes (End): an employee by part of the name (a-avansieden), a partner by
    ' part of the address (in a partner code box as the partner mask has one: a-komint does not open under
    ' Mono); the row chosen in the list fills the box.
    Public Sub TestBrzPrebar()
        Podatoci() : Rabotnici(790)
        ' Rabotnici(790) makes 790 'Prv 790' and 791 'Vtor 790', so "tor 79" matches only 791. Of
        ' the two partners only 791's address holds "Skupi", and the test expects lower-case
        ' "skupi" to find it.
        Pokreni.Sql("INSERT IGNORE INTO Komint (Sifra_Kup, ImeKup, Adresa) VALUES (791, 'Partner 791', 'Ulica Skupi 5'), (792, 'Partner 792', 'Bul. Partizanski');")
        Dim f As Form, rab As Control, kom As Kluc, redovi As New List(Of String)
        ' Step: presses End in the code box, types into the panel's field, searches.
        Dim baraj = Function(kutija As Func(Of Control), pole As String, tekst As String) Pokreni.Posle(
                        Sub()
                            ' kutija is a Func, so rab or kom is read when the step runs, after an
                            ' earlier step has assigned it. End is raised through the protected
                            ' OnKeyDown, and the search panel is taken as the last open form whose
                            ' type name starts with NasPanelPopUp.
                            GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(kutija(), {New KeyEventArgs(Keys.End)})
                            Dim panel As Form = Pokreni.OtvoreniFormi().Last(Function(p) p.GetType().Name.StartsWith("NasPanelPopUp"))
                            Clen(panel, pole).Text = tekst
                            DirectCast(Clen(panel, "cmdBaraj"), Button).PerformClick()
                        End Sub)
        ' Step: what the list found; its first row is chosen (double click).
        Dim izberi = Pokreni.So(Of frmMatic)(Sub(fm)
                                                 Dim l As NasLstEd = Clen(fm, "lsvMatic")
                                                 ' The same izberi step is used twice. With redovi
                                                 ' still empty it reads Sifra_Rab from row 1, and on
                                                 ' the second use it reads Sifra_Kup. The protected
                                                 ' OnDoubleClick then chooses the row.
                                                 redovi.Add(l.BrojNaRedici & ":" & l.Pole(If(redovi.Count = 0, "Sifra_Rab", "Sifra_Kup"), 1))
                                                 GetType(NasLstEd).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(l, {EventArgs.Empty})
                                             End Sub)
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub()
                                                           f = MeniAktSite.MeniAkt("a-avansieden")
                                                           rab = Clen(f, "txtSif_Rabot")
                                                       End Sub),
                       baraj(Function() rab, "txtDelImeRabotnik", "tor 79"), izberi, Function() rab.Text <> "",
                       Pokreni.So(Of mdiPrv)(Sub(m)
                                                 ' A Kluc over Komint with a BazaKomint and four
                                                 ' buttons is placed on an EkranOpst opened under the
                                                 ' main window. VoForma is set to that form before it
                                                 ' is shown.
                                                 kom = New Kluc("Komint", 6, New BazaKomint, New Button, New Button, New Button, New Button)
                                                 f = New EkranOpst("a-komint") With {.MdiParent = m}
                                                 f.Controls.Add(kom)
                                                 kom.VoForma = f
                                                 f.Show()
                                             End Sub),
                       baraj(Function() kom, "txtAdresa", "skupi"), izberi, Function() kom.Text <> "", Pokreni.Kraj())
        ' Each search found exactly one row, code 791. rab.Text is trimmed and kom.Text goes
        ' through CInt, so padding in either box does not affect the comparison.
        Assert.AreEqual("1:791 1:791", String.Join(" ", redovi), "one row found each")
        Assert.AreEqual("791 791", rab.Text.Trim & " " & CInt(kom.Text), "the employee and the partner in their boxes")
    End Sub

    ' An employee code read as a barcode ("+" and the code on the label) in an employee code box.
    Public Sub TestBarKod()
        ' Rabotnici(794) makes 795 'Vtor 794'. "+795" typed into the box must leave the plain code
        ' and show that name in lblImeRab.
        Podatoci() : Rabotnici(794)
        Pokreni.VoProgramot(Sub(m)
                                Dim f As Form = MeniAktSite.MeniAkt("a-avansieden")
                                Vnesi(f, "txtSif_Rabot", "+795")
                                Assert.AreEqual("795", Clen(f, "txtSif_Rabot").Text, "the code")
                                Assert.AreEqual("Vtor 794", Clen(f, "lblImeRab").Text.Trim, "the employee")
                                f.Dispose()
                            End Sub)
    End Sub
End Module
