' Working time and attendance through the program's own masks, processing forms and reports:
' clock events, absence periods, corrections, the work calendar, the code-to-earning map, bulk attendance,
' the reports with the posting into payroll, and piece-rate production (db/60-attendance.sql).
Imports System.Reflection

Public Module AttendanceTests
    ' Company 61; employee 6101 in January 2029 (Monday the 1st, the 3rd a holiday): Mon 08:30-17:30 with an
    ' hour out on private business, Tue 14:00-23:30, Wed (holiday) 08:00-16:00, overtime Mon 17:00-19:00,
    ' annual leave Thu-Fri, half a day sick the next Monday. Employee 6102 attends by the bulk entry.
    ' Piece-rate: article 610001 with operations 61 (group 61) and 62, work order 610 for 100 pieces.
    Private Sub Podatoci()
        Pokreni.Sql("INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (61, 'Firma 61'); INSERT IGNORE INTO OrgEd (Sifra_Oe, ImeOrg) VALUES (61, 'Pogon');" &
            "INSERT IGNORE INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Br_Boda) VALUES (6101, 'Rab A', 61, 61, 10), (6102, 'Rab B', 61, 61, 10), (6103, 'Rab C', 61, 61, 0);" &
            "INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab, Procent, Vid_Sati) VALUES (6101, 'Redovna', 100, 'P'), (6105, 'Bez karticka', 100, NULL), (6110, 'Godisen', 100, NULL);" &
            "UPDATE ZarabMap SET Sif_Zarab = CASE Sifra WHEN '01' THEN 6101 WHEN '05' THEN 6105 WHEN '10' THEN 6110 END;" &
            "DELETE FROM VlezIzlezRab WHERE Sifra_Rab IN (6101, 6102); DELETE FROM EvPrisutnost WHERE Sifra_Rab IN (6101, 6102);" &
            "DELETE FROM Prisutnost WHERE Sifra_Rab IN (6101, 6102); DELETE FROM RabKalendar WHERE Datum >= '2029-01-01' AND Datum < '2029-02-01';" &
            "INSERT INTO RabKalendar VALUES ('2029-01-03', 'P');" &
            "INSERT INTO VlezIzlezRab VALUES (6101, '2029-01-01 08:30', 'D', 'D'), (6101, '2029-01-01 12:00', 'P', 'D'), (6101, '2029-01-01 13:00', 'V', 'D'), (6101, '2029-01-01 17:30', 'Z', 'D')," &
            " (6101, '2029-01-02 14:00', 'D', 'D'), (6101, '2029-01-02 23:30', 'Z', 'D'), (6101, '2029-01-03 08:00', 'D', 'N'), (6101, '2029-01-03 16:00', 'Z', 'N');" &
            "INSERT INTO EvPrisutnost VALUES (6101, '2029-01-01 17:00', '2029-01-01 19:00', 'O', 0, 'Popis'), (6101, '2029-01-04', '2029-01-05', 'G', 0, NULL), (6101, '2029-01-08', '2029-01-08', 'B', 0.5, NULL);" &
            "CALL pl_ZacuvajPrisutnost(NULL, NULL, '6102', '2029-01-01', '2029-01-05', '2029-01-01 08:00', '2029-01-01 16:00');" &
            "DELETE FROM VnZarab WHERE Sifra_Firma = 61; DELETE FROM MesPodRab WHERE Sifra_Firma = 61;" &
            "DELETE FROM IzrabPoNorma WHERE Sif_Rabot IN (6101, 6102); DELETE FROM OperacListaArt WHERE Sifra_Art IN ('610001', '610002', '610003');" &
            "DELETE FROM Operac WHERE Sif_Oper IN (61, 62); DELETE FROM OperacGR WHERE Sif_OperGr = 61;" &
            "INSERT INTO OperacGR VALUES (61, 2, 5400); INSERT INTO Operac VALUES (61, 'Secenje', 60, 110, 61), (62, 'Sivenje', 30, 0, NULL);" &
            "INSERT IGNORE INTO Katart (Sifra_Art, ImeArt) VALUES ('610001', 'Kosula'), ('610002', 'Bluza'), ('610003', 'Fustan'); INSERT IGNORE INTO Smeni (Sifra_Smena, ImeSmena) VALUES (1, 'Prva'); INSERT IGNORE INTO RabNal VALUES (610, 61, '610001', 100);" &
            "INSERT INTO OperacListaArt VALUES ('610001', 61, NULL, 60, 110, 1), ('610001', 62, 'Sivenje rakav', 30, 0, 1);" &
            "INSERT INTO IzrabPoNorma (Sif_Rabot, Sifra_Smena, Datum, Sifra_Oe, Broj_RabN, Sifra_Art, Sif_Oper, IzrabKolic, VremeZastoj, PresmIznos)" &
            " VALUES (6101, 1, '2029-01-01', 61, 610, '610001', 61, 80, 0.5, 266.67), (6102, 1, '2029-01-01', 61, 610, '610001', 61, 30, 0, 100);")
    End Sub

    ' Signed in, with the test data: a timer of its own answers the dialogs the body opens (Yes, the exit
    ' reason P, the article to copy from).
    Private Sub VoProgramot(ByVal telo As Action, Optional ByVal sopodatoci As Boolean = True)
        If sopodatoci Then Podatoci()
        Pokreni.VoProgramot(Sub(m)
                                Using t As New Timer With {.Interval = 200}
                                    AddHandler t.Tick, Sub()
                                                           Dim z As PrasZostoIzlez = Pokreni.Forma(Of PrasZostoIzlez)()
                                                           If z IsNot Nothing Then z.txtkod.Text = "P" : z.Close()
                                                           Dim a As PrasKojArt = Pokreni.Forma(Of PrasKojArt)()
                                                           If a IsNot Nothing Then a.txtArt.Text = "610001" : a.Close()
                                                           Pokreni.ZatvoriPoraka(True)()
                                                       End Sub
                                    t.Start()
                                    Try
                                        telo()
                                    Finally
                                        For Each c As Form In m.MdiChildren
                                            c.Close()
                                        Next
                                    End Try
                                End Using
                            End Sub)
    End Sub

    Private Function Vred(ByVal sql As String) As Object
        Return New SqlClient.SqlCommand(sql, modPrv.cn).ExecuteScalar()
    End Function

    ' Runs a form's private member (an event handler with no arguments given, or a method).
    Private Function Povikaj(ByVal f As Object, ByVal ime As String, ParamArray a() As Object) As Object
        Dim mi As MethodInfo = f.GetType().GetMethod(ime, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If a.Length = 0 AndAlso mi.GetParameters().Length = 2 Then a = {f, EventArgs.Empty}
        Return mi.Invoke(f, a)
    End Function

    ' Opens a menu key's form and fills its fields (name, value pairs: a company list by code, a date, a
    ' check or option box, a text).
    Private Function Otvori(ByVal kluc As String, ByVal ParamArray polinja() As Object) As Form
        Dim f As Form = MeniAktSite.MeniAkt(kluc)
        For i As Integer = 0 To polinja.Length - 1 Step 2
            Dim k As Object = Pokreni.Clen(f, CStr(polinja(i)))
            If TypeOf k Is OpstBridanoComboBox Then
                DirectCast(k, OpstBridanoComboBox).NajdiPrikazi(CStr(polinja(i + 1)), "")
            ElseIf TypeOf k Is DateTimePicker Then
                DirectCast(k, DateTimePicker).Value = CDate(polinja(i + 1))
            ElseIf TypeOf k Is RadioButton Then
                DirectCast(k, RadioButton).Checked = CBool(polinja(i + 1))
            ElseIf TypeOf k Is CheckBox Then
                DirectCast(k, CheckBox).Checked = CBool(polinja(i + 1))
            Else
                DirectCast(k, Control).Text = CStr(polinja(i + 1))
            End If
        Next
        Return f
    End Function

    ' A report form of a menu key, filled, shown where the form puts it (the viewer, or the grid for the
    ' reports that open with it or force it): the rows.
    Private Function Izvestaj(ByVal kluc As String, ByVal ParamArray polinja() As Object) As DataTable
        Dim f As Form = Otvori(kluc, polinja)
        Dim ekran As Boolean = DirectCast(Pokreni.Clen(f, "btnEkran"), RadioButton).Checked
        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
        Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
        f.Close()
        If v Is Nothing Then Return Nothing
        Izvestaj = If(ekran, ReportTests.Redovi(v), v.dsTek.Tables(0))
        v.Close()
    End Function

    Private Function Red(ByVal t As DataTable, ByVal uslov As String) As DataRow
        Dim r() As DataRow = t.Select(uslov)
        Assert.AreEqual(1, r.Length, "rows where " & uslov)
        Return r(0)
    End Function

    Private ReadOnly Filter As Object() = {"lstSifra_Firma", "61", "txtDatOd", #1/1/2029#, "txtDatDo", #1/31/2029#}

    ' a-vlizl: an hour after arriving the employee goes out and gives the reason (private); a registration
    ' within two minutes of the last one is refused.
    Public Sub TestVlIzl()
        Podatoci()
        Pokreni.Sql("DELETE FROM VlezIzlezRab WHERE Sifra_Rab = 6103; INSERT INTO VlezIzlezRab VALUES (6103, NOW() - INTERVAL 1 HOUR, 'D', 'D')," &
                    " (6102, NOW() - INTERVAL 1 MINUTE, 'D', 'D'); UPDATE KonfPL SET DaliSaem = 'D'")
        Try
            VoProgramot(Sub()
                            Dim f As Form = MeniAktSite.MeniAkt("a-vlizl")
                            For Each r As String In {"6103", "6102"}
                                Pokreni.Clen(f, "txtSifra_Rab").Text = r
                                Povikaj(f, "txtSifra_Rab_Validated")
                            Next
                            f.Close()
                            Assert.AreEqual("D,P", CStr(Vred("SELECT GROUP_CONCAT(Kod ORDER BY Datum) FROM VlezIzlezRab WHERE Sifra_Rab = 6103")), "arrival, private exit")
                            Assert.AreEqual(1L, CLng(Vred("SELECT COUNT(*) FROM VlezIzlezRab WHERE Sifra_Rab = 6102")), "repeat not stored")
                        End Sub, False)
        Finally
            Pokreni.Sql("UPDATE KonfPL SET DaliSaem = 'N'")
        End Try
        Assert.IsTrue(String.Join(" | ", Pokreni.Poraki).Contains("prijaven"), "repeat refused: " & String.Join(" | ", Pokreni.Poraki))
    End Sub

    ' a-vlizl: after a return (V), the leave of the day (Z) is judged from the latest arrival (D), seven hours ago,
    ' not from an older one.
    Public Sub TestVlIzlPoslednoD()
        Podatoci()
        Pokreni.Sql("INSERT IGNORE INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Br_Boda) VALUES (6104, 'Rab D', 61, 61, 0);" &
                    "DELETE FROM VlezIzlezRab WHERE Sifra_Rab = 6104; INSERT INTO VlezIzlezRab VALUES (6104, NOW() - INTERVAL 3 DAY, 'D', 'D')," &
                    " (6104, NOW() - INTERVAL 7 HOUR, 'D', 'D'), (6104, NOW() - INTERVAL 4 HOUR, 'P', 'D'), (6104, NOW() - INTERVAL 3 HOUR, 'V', 'D')")
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-vlizl")
                        Pokreni.Clen(f, "txtSifra_Rab").Text = "6104"
                        Povikaj(f, "txtSifra_Rab_Validated")
                        f.Close()
                        Assert.AreEqual("Z", CStr(Vred("SELECT Kod FROM VlezIzlezRab WHERE Sifra_Rab = 6104 ORDER BY Datum DESC LIMIT 1")), "leave")
                    End Sub, False)
    End Sub

    ' a-prisutnost: a leave period is saved; an overlapping one is reported; leave over days with clock
    ' events is refused; a working day that ended after the working hours offers the rest as a period.
    Public Sub TestPrisutnost()
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-prisutnost")
                        Dim Period = Sub(od As Date, doo As Date, kod As String)
                                         Pokreni.Clen(f, "txtSifra_Rab").Text = "6101" : Povikaj(f, "txtSifra_rab_Validated")
                                         DirectCast(Pokreni.Clen(f, "txtDatum_Od"), DateTimePicker).Value = od : Povikaj(f, "txtDatum_Od_Validated")
                                         DirectCast(Pokreni.Clen(f, "txtDatum_Do"), DateTimePicker).Value = doo : Povikaj(f, "txtDatum_Do_Validated")
                                         Pokreni.Clen(f, "txtkod").Text = kod : Povikaj(f, "txtKod_Validated")
                                         DirectCast(f, MaskOpst).PotvrdiBezClick()
                                     End Sub
                        Period(#12/1/2029#, #12/3/2029#, "G")
                        Period(#12/2/2029#, #12/4/2029#, "N")
                        Period(#1/1/2029#, #1/1/2029#, "G")
                        Assert.AreEqual("G,N", CStr(Vred("SELECT GROUP_CONCAT(Kod ORDER BY Datum_Od) FROM EvPrisutnost WHERE Sifra_Rab = 6101 AND Datum_Od >= '2029-02-01'")), "saved periods")
                        Assert.AreEqual(0L, CLng(Vred("SELECT COUNT(*) FROM EvPrisutnost WHERE Sifra_Rab = 6101 AND Datum_Od = '2029-01-01'")), "leave over worked day")
                        Dim p As String = String.Join(" | ", Pokreni.Poraki)
                        Assert.IsTrue(p.Contains("veke ima") AndAlso p.Contains("narabotuvan"), "overlap and worked day: " & p)
                        Pokreni.Clen(f, "txtSifra_Rab").Text = "6101"
                        DirectCast(Pokreni.Clen(f, "txtDatum_Od"), DateTimePicker).Value = #1/1/2029 8:30:00 AM#
                        Povikaj(f, "ProveriNadminatiRabotniCasovi", 16, 0, 0)
                        Assert.AreEqual(#1/1/2029 5:30:00 PM#, DirectCast(Pokreni.Clen(f, "txtDatum_Do"), DateTimePicker).Value, "over-hours end")
                        Assert.AreEqual(#1/1/2029 4:00:00 PM#, DirectCast(Pokreni.Clen(f, "txtDatum_Od"), DateTimePicker).Value, "over-hours start")
                    End Sub)
    End Sub

    ' a-popravivlizl: without an employee nothing happens; the private exit is corrected to business.
    Public Sub TestPopraviVlIzl()
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-popravivlizl")
                        DirectCast(Pokreni.Clen(f, "cmdObrabotka"), Button).PerformClick()
                        Assert.IsTrue(Pokreni.Clen(f, "TekstPoraki").Text.StartsWith("Vnesi"), "no employee")
                        f.Close()
                        f = Otvori("a-popravivlizl", "txtSifra_Rab", "6101", "txtDatOd", #1/1/2029#, "txtDatDo", #1/1/2029#)
                        DirectCast(Pokreni.Clen(f, "cmdPrik"), Button).PerformClick()
                        Dim l As NasLstEd = DirectCast(Pokreni.Clen(f, "lstStavki"), NasLstEd)
                        Assert.AreEqual("P", l.Pole("kod", 2), "second event")
                        l.Stavi("kod", 2, "S") : l.Stavi("cepnat", 2, "D")
                        DirectCast(Pokreni.Clen(f, "cmdObrabotka"), Button).PerformClick()
                        f.Close()
                        Assert.AreEqual("S", CStr(Vred("SELECT Kod FROM VlezIzlezRab WHERE Sifra_Rab = 6101 AND Datum = '2029-01-01 12:00'")), "corrected")
                    End Sub)
    End Sub

    ' a-rabkalendar: a Saturday marked a holiday, changed to a working day; a day without its kind is
    ' refused; removed.
    Public Sub TestRabKalendar()
        VoProgramot(Sub()
                        Dim g As New Greski, b As New BazaRabKalendar
                        b.Datum = #1/20/2029# : b.Sto = "P"
                        Assert.IsTrue(b.Zacuvaj(g), "saved " & g.Poraka)
                        For Each s As String In {"P", "R"}
                            b = New BazaRabKalendar : b.Datum = #1/20/2029#
                            Assert.IsTrue(b.SostObj = SostDataObj.DefiniranOdBaza AndAlso b.Sto = s, "day " & s)
                            b.Sto = "R"
                            Assert.IsTrue(b.Zacuvaj(g), "changed")
                        Next
                        b.Sto = ""
                        Assert.IsTrue(Not b.Zacuvaj(g), "no kind")
                        Assert.IsTrue(b.Brisi(g), "deleted")
                    End Sub)
    End Sub

    ' a-prisutnost: overtime typed for the 1st of this month, 17:00 to 19:00, within the date boxes' limits (KonfPL).
    Public Sub TestPrisutnostKucana()
        Podatoci()
        Dim f As MaskOpst = Nothing, d As Date = Date.Today.AddDays(1 - Date.Today.Day)
        Pokreni.VoMaska(Of MaskEvPrisutnost)("a-prisutnost", "txtSifra_Rab", Sub(m) f = m,
                        Sub() Assert.AreEqual(d.AddHours(17), Vred("SELECT Datum_Od FROM EvPrisutnost WHERE Sifra_Rab = 6101 AND Kod = 'O' AND Datum_Do = '" & d.ToString("yyyy-MM-dd") & " 19:00'"), "overtime"),
                        Pokreni.Kluci("6101{TAB}{RIGHT}01{RIGHT}{RIGHT}{RIGHT}17{TAB}{RIGHT}01{RIGHT}{RIGHT}{RIGHT}19{TAB}O{TAB}"), Pokreni.Pritisni(Function() f, "cmdPotv"))
    End Sub

    ' a-zarabmap: the mask loads the 13 kinds of hours; an earning is mapped; an unknown earning is refused.
    Public Sub TestZarabMap()
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-zarabmap")
                        Dim b As BazaZarabMap = DirectCast(Pokreni.Clen(f, "MojAvtSif_ZarabMap"), BazaZarabMap), g As New Greski
                        Assert.AreEqual(13, b.Stavki.Length, "kinds of hours")
                        For Each z As String In {"6110", "6199"}
                            Dim s() As BazaZarabMap.StrZarabMap = CType(b.Stavki.Clone(), BazaZarabMap.StrZarabMap())
                            s(1).Sif_zarab = z
                            b.Stavki = s
                            Assert.AreEqual(z = "6110", b.Zacuvaj(g), "saved " & z)
                        Next
                        f.Close()
                        Assert.AreEqual(6110, CInt(Vred("SELECT Sif_Zarab FROM ZarabMap WHERE Sifra = '02'")), "sick (fund) mapped")
                    End Sub)
    End Sub

    ' a-obrvlizlrab: a week's attendance for one employee (the holiday skipped), then two days deleted.
    Public Sub TestObrVlIzlRab()
        VoProgramot(Sub()
                        Pokreni.Sql("DELETE FROM Prisutnost WHERE Sifra_Rab = 6102")
                        Dim f As Form = Otvori("a-obrvlizlrab", "txtRabotnik", "6102", "txtDatumOd", #1/1/2029#, "txtDatumDo", #1/5/2029#,
                                               "txtRabotnikD", "6102", "txtDatumOdD", #1/4/2029#, "txtDatumDoD", #1/5/2029#)
                        DirectCast(Pokreni.Clen(f, "cmdObrabotka"), Button).PerformClick()
                        Dim n = Function() CLng(Vred("SELECT COUNT(*) FROM Prisutnost WHERE Sifra_Rab = 6102 AND TIME(SmenaPoc) = '08:00' AND TIME(SmenaKraj) = '16:00'"))
                        Assert.AreEqual(4L, n(), "working days")
                        DirectCast(Pokreni.Clen(f, "btnBrisi"), Button).PerformClick()
                        Assert.AreEqual(2L, n(), "after deletion")
                        f.Close()
                    End Sub)
    End Sub

    ' a-pregvlzil: the intervals per employee; the hours per day (the day rule: 9:30 present, 1:30 of it at
    ' night, regular capped at the 8-hour norm); the working days with nothing registered.
    Public Sub TestPreglVlIzl()
        VoProgramot(Sub()
                        Dim t As DataTable = Izvestaj("a-pregvlzil", Filter.Concat({"txtRab", "6101", "txtRabDo", "6101"}).ToArray())
                        Assert.AreEqual(5, t.Rows.Count, "intervals")
                        Assert.AreEqual(#1/1/2029 1:00:00 PM#, Red(t, "Kod = 'P'")("DatDo"), "private exit back")
                        t = Izvestaj("a-pregvlzil", Filter.Concat({"txtRab", "6101", "txtRabDo", "6101", "optPoDen", True}).ToArray())
                        Dim d As DataRow = Red(t, "Datum = #1/2/2029#")
                        Assert.AreEqual("9:30 1:30 8:00", d("VkSati") & " " & d("VkNokni") & " " & d("VkRedovni"), "day rule")
                        Assert.AreEqual("8:00 2:00", Red(t, "Datum = #1/1/2029#")("VkRedovni") & " " & Red(t, "Datum = #1/1/2029#")("VkPrekuvr"), "Monday")
                        t = Izvestaj("a-pregvlzil", "lstSifra_Firma", "61", "txtRab", "6101", "txtRabDo", "6101", "txtDatOd", #1/1/2029#, "txtDatDo", #1/12/2029#, "chNePrijaveni", True)
                        Assert.AreEqual(4, t.Rows.Count, "not registered 9-12 January")
                    End Sub)
    End Sub

    ' a-rekapsati: the hours by kind (the code rule: leave 2 days x 8, sick half a day, holiday work,
    ' night, private exit, bulk attendance without a card) posted into the month's earnings by the map.
    Public Sub TestRekapSati()
        VoProgramot(Sub()
                        Dim t As DataTable = Izvestaj("a-rekapsati", Filter.Concat({"chVnZarab", True}).ToArray())
                        Dim r As DataRow = Red(t, "Sif_Rabot = 6101")
                        Dim k As String = ""
                        For Each c As String In {"RedovniCasovi", "NokniCasovi", "PraznikCasoviDen", "Privatno", "GodOdmor", "PrekuvremeniCasovi", "Boleduvanje", "BrRabDen"}
                            k &= r(c).ToString() & " "
                        Next
                        Assert.AreEqual("16 2 8 1 16 2 4 3 ", k, "hours of 6101")
                        Assert.AreEqual("32", Red(t, "Sif_Rabot = 6102")("RedSatiBezKart").ToString(), "without a card")
                        Assert.AreEqual("6101:6101:16,6101:6110:16,6102:6105:32", CStr(Vred("SELECT GROUP_CONCAT(Sif_Rabot, ':', Sif_Zarab, ':', Sati ORDER BY Sif_Rabot, Sif_Zarab) FROM VnZarab WHERE Sifra_Firma = 61 AND GodMes = '2029/01'")), "posted")
                        Assert.AreEqual(2L, CLng(Vred("SELECT COUNT(*) FROM MesPodRab WHERE Sifra_Firma = 61 AND GodMes = '2029/01'")), "months of the employees")
                        ' a-plata pays the posted regular hours (the month's achievement % is posted as 0, not given).
                        Pokreni.Sql("INSERT IGNORE INTO PodMes (Sifra_Firma, GodMes, Sati_Mes, Vred_Bod) VALUES (61, '2029/01', 176, 1000)")
                        Dim f As Form = Otvori("a-plata", "lstSifra_Firma", "61", "txtMesec", "2029/01", "txtSifra_RabOd", "6101")
                        DirectCast(Pokreni.Clen(f, "cmdObrabotka"), Button).PerformClick() : f.Close()
                        Assert.AreEqual(909.09D, CDec(Vred("SELECT Iznos FROM PresmZarab WHERE Sif_Rabot = 6101 AND GodMes = '2029/01' AND Sif_Zarab = 6101")), "16 h x 10 points x 1000 / 176")
                    End Sub)
    End Sub

    ' a-edenkod: the annual leave periods only.
    Public Sub TestPreglKod()
        VoProgramot(Sub()
                        Dim t As DataTable = Izvestaj("a-edenkod", Filter.Concat({"optGodisen", True}).ToArray())
                        Assert.AreEqual(#1/4/2029#, Red(t, "Sifra_Rab = 6101")("Datum_Od"), "leave")
                        Assert.AreEqual(1, t.Rows.Count, "leave only")
                    End Sub)
    End Sub

    ' a-prekuvremeno: the overtime rule, the O periods with their hours.
    Public Sub TestPrekuvremeno()
        VoProgramot(Sub()
                        Dim t As DataTable = Izvestaj("a-prekuvremeno", Filter)
                        Assert.AreEqual(2D, CDec(Red(t, "Sifra_Rab = 6101")("Sati")), "overtime hours")
                    End Sub)
    End Sub

    ' a-izvzadocneti: the late-arrival rule, after KonfPL CasDocni (08:00); 08:00 itself is on time.
    Public Sub TestZadocneti()
        VoProgramot(Sub()
                        Dim t As DataTable = Izvestaj("a-izvzadocneti", Filter)
                        Assert.AreEqual(30L, CLng(Red(t, "Datum = #1/1/2029#")("Minuti")), "late on Monday")
                        Assert.AreEqual(2, t.Select("Sifra_Rab = 6101").Length, "late days")
                        ' The preview's header keeps the period above the late-arrival time.
                        Dim f As Form = Otvori("a-izvzadocneti", Filter)
                        DirectCast(Pokreni.Clen(f, "btnPreview"), RadioButton).Checked = True
                        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                        Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
                        f.Close()
                        Dim z As String = DirectCast(Pokreni.Clen(Pokreni.Clen(v, "crViewer"), "txtZaglavie"), TextBox).Text
                        v.Close()
                        Assert.IsTrue(z.Contains("Avtor: od 01/01/2029 do 31/01/2029"), "period in the header: " & z)
                    End Sub)
    End Sub

    ' a-operacgr, a-operac: a group and an operation in it; the group in use cannot be deleted.
    Public Sub TestOperac()
        Pokreni.Sql("DELETE FROM Operac WHERE Sif_Oper = 63; DELETE FROM OperacGR WHERE Sif_OperGr = 63")
        VoProgramot(Sub()
                        Dim g As New Greski, gr As New BazaOperacGR, o As New BazaOperac
                        gr.Podigni("63", PodigniOpcii.PostoiNepostoi, g) : gr.Bodovi = 3 : gr.Iznos = 8100
                        Assert.IsTrue(gr.Zacuvaj(g), "group saved " & g.Poraka)
                        o.Podigni("63", PodigniOpcii.PostoiNepostoi, g) : o.ImeOper = "Peglanje" : o.Br_Norma = 40 : o.Sif_OperGr = 63
                        Assert.IsTrue(o.Zacuvaj(g), "operation saved " & g.Poraka)
                        o = New BazaOperac : o.Podigni("63", PodigniOpcii.Postoecki, g) : o.Br_Norma = 45
                        Assert.IsTrue(o.Zacuvaj(g), "operation changed")
                        gr = New BazaOperacGR : gr.Podigni("63", PodigniOpcii.Postoecki, g)
                        Assert.IsTrue(gr.Bodovi = 3 AndAlso Not gr.Brisi(g), "group in use kept")
                        Assert.AreEqual(45D, CDec(Vred("SELECT Br_Norma FROM Operac WHERE Sif_Oper = 63")), "norm")
                    End Sub)
    End Sub

    ' a-operaclistaart: an article's operations typed in the grid entered with Tab (Esc there ends nothing; the first
    ' left with Enter, the second with the mouse)
    ' are saved with the operation's name, norm and time; a new article copies the operations list of another (PrasKojArt).
    Public Sub TestOperacListaArt()
        Podatoci()
        Dim f As MaskOpst = Nothing, g As DataGridView = Nothing
        Pokreni.VoMaska(Of MaskOperacListaArt)("a-operaclistaart", "txtSifra_Art", Sub(m)
                                                                                    f = m
                                                                                    g = DirectCast(Pokreni.Clen(m, "dgVnOperac"), DataGridView)
                                                                                End Sub,
                        Sub() Assert.AreEqual("61 Secenje 60.0000 110.0000 2,62 Sivenje 30.0000 0.0000 0", CStr(Vred("SELECT GROUP_CONCAT(Sif_Oper, ' ', ImeOper, ' ', Br_Norma, ' ', Vreme_Izrab, ' ', Povtor ORDER BY Sif_Oper) FROM OperacListaArt WHERE Sifra_Art = '610002'")), "typed list"),
                        Pokreni.Kluci("610002{TAB}"), Pokreni.So(Of MaskOperacListaArt)(Sub(m) Pokreni.Kucaj(m, Keys.Escape)), Pokreni.Kluci("61{ENTER}{ENTER}{ENTER}2{ENTER}62"), Pokreni.Klik(Function() g, 4, 0),
                        Pokreni.Pritisni(Function() f, "cmdPotv"))
        VoProgramot(Sub()
                        Dim k As Form = MeniAktSite.MeniAkt("a-operaclistaart")
                        Pokreni.Clen(k, "txtSifra_Art").Text = "610003" : Povikaj(k, "txtSifra_Art_Validated")
                        Povikaj(k, "cmdOdArt_Click")
                        DirectCast(k, MaskOpst).PotvrdiBezClick()
                        k.Close()
                        Assert.AreEqual("61,62", CStr(Vred("SELECT GROUP_CONCAT(Sif_Oper ORDER BY Sif_Oper) FROM OperacListaArt WHERE Sifra_Art = '610003'")), "copied list")
                    End Sub, False)
    End Sub

    ' a-operaclistaart: Esc on a row hands it to the mask's routine, which removes it (without that, column 1, the
    ' name, was cleared and saved empty); F8 saves the rest.
    Public Sub TestOperacListaArtEsc()
        Podatoci()
        Pokreni.VoMaska(Of MaskOperacListaArt)("a-operaclistaart", "txtSifra_Art", Sub(m)
                                                                                End Sub,
                        Sub() Assert.AreEqual("62 Sivenje rakav", CStr(Vred("SELECT GROUP_CONCAT(CONCAT_WS(' ', Sif_Oper, ImeOper)) FROM OperacListaArt WHERE Sifra_Art = '610001'")), "the rest"),
                        Pokreni.Kluci("610001{TAB}"), Pokreni.So(Of MaskOperacListaArt)(Sub(m) Pokreni.Kucaj(m, Keys.Escape, Keys.F8)))
    End Sub

    ' a-izrabponorma: a day's output typed in the grid entered with Tab (Esc there ends nothing): the unit typed, the work
    ' order gives its article, the operation its norm, leaving the row computes the amount (80 pieces x 2 points / norm 60
    ' x rate 5400 / (27 x 2) = 266.67); an unknown work order is refused; in the next row the unit comes by default
    ' (DefOrgEdZaRabNal) and the order's article with it; the first row's quantity changed to 90 and left with the mouse
    ' gives 300.
    Public Sub TestIzrabPoNorma()
        Podatoci()
        Pokreni.Sql("DELETE FROM IzrabPoNorma WHERE Sif_Rabot = 6101; UPDATE KonfPL SET DefOrgEdZaRabNal = '61'")
        Dim f As MaskOpst = Nothing, g As DataGridView = Nothing
        Try
            Pokreni.VoMaska(Of MaskIzrabPoNorma)("a-izrabponorma", "txtSif_Rabot", Sub(m)
                                                                                    f = m
                                                                                    g = DirectCast(Pokreni.Clen(m, "dgVnIzrabPoNorma"), DataGridView)
                                                                                End Sub,
                            Sub() Assert.AreEqual("61 610 610001 61 90.0000 300.00,61 610 610001 62 30.0000 0.00", CStr(Vred("SELECT GROUP_CONCAT(Sifra_Oe, ' ', Broj_RabN, ' ', Sifra_Art, ' ', Sif_Oper, ' ', IzrabKolic, ' ', PresmIznos ORDER BY IzrabKolic DESC) FROM IzrabPoNorma WHERE Sif_Rabot = 6101 AND Datum = '2029-01-02'")), "output"),
                            Pokreni.Kluci("6101{TAB}1{TAB}"), Pokreni.So(Of MaskIzrabPoNorma)(Sub(m) DirectCast(Pokreni.Clen(m, "txtDatum"), DateTimePicker).Value = #1/2/2029#),
                            Pokreni.Kluci("{TAB}"), Pokreni.So(Of MaskIzrabPoNorma)(Sub(m) Pokreni.Kucaj(m, Keys.Escape)), Pokreni.Kluci("61{ENTER}610{ENTER}{ENTER}61{ENTER}80{ENTER}{ENTER}{ENTER}{ENTER}611{ENTER}"),
                            Pokreni.Zatvori(Of IzborPrazen)(), Pokreni.Kluci("610{ENTER}{ENTER}62{ENTER}30"), Pokreni.Klik(Function() g, 12, 0), Pokreni.Kluci("90"),
                            Pokreni.Klik(Function() g, 13, 1), Pokreni.Pritisni(Function() f, "cmdPotv"))
        Finally
            Pokreni.Sql("UPDATE KonfPL SET DefOrgEdZaRabNal = ''")
        End Try
    End Sub

    ' a-izrabponorma: Esc on a loaded row removes it (its column 1, the unit's name, was left blank on load, so Esc
    ' did nothing); F8 saves the rest.
    Public Sub TestIzrabPoNormaEsc()
        Podatoci()
        Pokreni.Sql("INSERT INTO IzrabPoNorma (Sif_Rabot, Sifra_Smena, Datum, Sifra_Oe, Broj_RabN, Sifra_Art, Sif_Oper, IzrabKolic) VALUES (6101, 1, '2029-01-01', 61, 610, '610001', 62, 10)")
        Pokreni.VoMaska(Of MaskIzrabPoNorma)("a-izrabponorma", "txtSif_Rabot", Sub(m)
                                                                            End Sub,
                        Sub() Assert.AreEqual("62", CStr(Vred("SELECT GROUP_CONCAT(Sif_Oper) FROM IzrabPoNorma WHERE Sif_Rabot = 6101")), "the rest"),
                        Pokreni.Kluci("6101{TAB}1{TAB}"), Pokreni.So(Of MaskIzrabPoNorma)(Sub(m) DirectCast(Pokreni.Clen(m, "txtDatum"), DateTimePicker).Value = #1/1/2029#),
                        Pokreni.Kluci("{TAB}"), Pokreni.So(Of MaskIzrabPoNorma)(Sub(m) Pokreni.Kucaj(m, Keys.Escape, Keys.F8)))
    End Sub

    ' a-preglizrabponorma: without a company nothing; the rows, the totals, the orders reported over; nothing
    ' of a company the user may not view.
    Public Sub TestPreglIzrabPoNorma()
        VoProgramot(Sub()
                        Assert.IsTrue(Izvestaj("a-preglizrabponorma") Is Nothing, "no company")
                        Assert.AreEqual(2, Izvestaj("a-preglizrabponorma", Filter).Rows.Count, "rows")
                        Assert.AreEqual(266.67D, CDec(Red(Izvestaj("a-preglizrabponorma", Filter.Concat({"btnZbirno", True}).ToArray()), "Sif_rabot = 6101")("Iznos")), "total")
                        Assert.AreEqual(10D, CDec(Izvestaj("a-preglizrabponorma", Filter.Concat({"btnPrijavenoPov", True}).ToArray()).Rows(0)("PrijaveniPoveke")), "110 of 100")
                        ' A group that may view company 62 only gets no report of company 61.
                        Pokreni.Sql("INSERT INTO PrivOrgTip (Sifra_GrKor, Sifra_Firma, Pregled) VALUES ('ADMINI', 62, 'D')")
                        Try
                            Assert.IsTrue(Izvestaj("a-preglizrabponorma", Filter) Is Nothing, "company 61 not allowed")
                        Finally
                            Pokreni.Sql("DELETE FROM PrivOrgTip WHERE Sifra_GrKor = 'ADMINI' AND Sifra_Firma = 62")
                        End Try
                    End Sub)
    End Sub

    ' a-pregloperaclistaart: the operations of one article.
    Public Sub TestPreglOperacListaArt()
        VoProgramot(Sub()
                        Dim t As DataTable = Izvestaj("a-pregloperaclistaart", "txtSifra_ArtOd", "610001", "txtSifra_ArtDo", "610001")
                        Assert.AreEqual("Secenje,Sivenje rakav", String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ImeOper")))), "operations")
                    End Sub)
    End Sub
End Module
