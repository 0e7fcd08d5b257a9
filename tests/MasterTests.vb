' Master data: the M2 records through their Baza* classes, the code box, the F3 browser, the
' grid and combo lookups and the M3 list printouts, inside the signed-in program (db/10-master.sql).
Imports System.Reflection

Public Module MasterTests
    ' A record under code sif: new, saved with pole = v1, loaded, changed to v2, loaded, deleted, gone.
    Private Sub Zapis(ByVal tip As Type, ByVal sif As String, ByVal pole As String, ByVal v1 As Object, ByVal v2 As Object)
        ' Each step runs inside Pokreni.VoProgramot, and b is typed Object, so Podigni, Zacuvaj,
        ' Brisi and SostObj are resolved late, by name, on whatever Baza* type tip names.
        Pokreni.VoProgramot(Sub(m)
                                Dim g As New Greski, b As Object = Activator.CreateInstance(tip)
                                ' Podigni with Postoecki succeeds only when a row under sif
                                ' already exists; that row is deleted first so the "new" check
                                ' below can hold on a second run.
                                If b.Podigni(sif, PodigniOpcii.Postoecki, g) Then b.Brisi(g) ' left by an earlier run
                                ' Podigni with PostoiNepostoi on a code that has no row leaves the
                                ' object in DefiniranNov, the state the first Zacuvaj must start
                                ' from.
                                Assert.IsTrue(b.Podigni(sif, PodigniOpcii.PostoiNepostoi, g) AndAlso b.SostObj = SostDataObj.DefiniranNov, tip.Name & " new")
                                ' CallByName with CallType.Let assigns the property named in pole,
                                ' so one helper serves every record type.
                                CallByName(b, pole, CallType.Let, v1)
                                Assert.IsTrue(b.Zacuvaj(g), tip.Name & " saved " & g.Poraka)
                                ' Trace: the first pass loads the row saved above and expects v1,
                                ' then saves v2; the second pass loads again and expects v2, then
                                ' saves v2 once more.
                                For Each v As Object In {v1, v2}
                                    ' A fresh instance each pass makes the check read the stored
                                    ' row, not values left in memory.
                                    b = Activator.CreateInstance(tip)
                                    Assert.IsTrue(b.Podigni(sif, PodigniOpcii.Postoecki, g), tip.Name & " loaded")
                                    Assert.AreEqual(v, CallByName(b, pole, CallType.Get), tip.Name & "." & pole)
                                    CallByName(b, pole, CallType.Let, v2)
                                    Assert.IsTrue(b.Zacuvaj(g), tip.Name & " changed " & g.Poraka)
                                Next
                                ' b is the instance from the last pass, still loaded under sif, so
                                ' Brisi removes that row.
                                Assert.IsTrue(b.Brisi(g), tip.Name & " deleted")
                                ' After the delete, the same PostoiNepostoi call must again report
                                ' DefiniranNov, which shows the row is gone.
                                Assert.IsTrue(b.Podigni(sif, PodigniOpcii.PostoiNepostoi, g) AndAlso b.SostObj = SostDataObj.DefiniranNov, tip.Name & " gone")
                            End Sub)
    End Sub

    Public Sub TestPodGod()
        ' The values are Decimal literals to match the type Dan_Osl hands back through CallByName.
        Zapis(GetType(BazaPodGod), "2031", "Dan_Osl", 20D, 21D)
    End Sub
    Public Sub TestFirmi()
        Zapis(GetType(BazaFirmi), "31", "ImeFirma", "Firma A", "Firma B")
    End Sub
    Public Sub TestPrimateli()
        Zapis(GetType(BazaPrimateli), "31", "Ime_Primatel", "Fond A", "Fond B")
    End Sub
    Public Sub TestBanki()
        Zapis(GetType(BazaBanki), "31", "ImeBan", "Banka A", "Banka B")
    End Sub
    Public Sub TestOpstini()
        Zapis(GetType(BazaOpstini), "31", "Ime_Opstina", "Centar", "Karpos")
        ' A municipality typed in after another one was loaded and the form reset takes none of its recipients.
        Pokreni.Sql("INSERT IGNORE INTO Primateli (Sif_Primatel, Ime_Primatel) VALUES (32, 'Fond 32'); DELETE FROM Opstini WHERE Ime_Opstina IN ('Aerodrom', 'Butel');")
        Pokreni.VoProgramot(Sub(m)
                                Dim g As New Greski, b As New BazaOpstini
                                ' The first municipality, under code 32, gets recipient 32.
                                b.Podigni("32", PodigniOpcii.PostoiNepostoi, g) : b.Ime_Opstina = "Aerodrom" : b.Sif_Prim_PD = "32"
                                Assert.IsTrue(b.Zacuvaj(g), "first saved " & g.Poraka)
                                ' Row 32 is loaded into a fresh object and then reset with Odnovo,
                                ' so the next record begins from that object.
                                b = New BazaOpstini : b.Podigni("32", PodigniOpcii.Postoecki, g) : b.Odnovo()
                                ' Code 33 gets only a name; no Sif_Prim_PD is set on it.
                                b.Podigni("33", PodigniOpcii.PostoiNepostoi, g) : b.Ime_Opstina = "Butel"
                                Assert.IsTrue(b.Zacuvaj(g), "second saved " & g.Poraka)
                                ' Ordered by name, Aerodrom comes before Butel and IFNULL turns a
                                ' NULL recipient into "-", so "32,-" means Butel was saved without
                                ' the recipient of the record loaded before the reset.
                                Assert.AreEqual("32,-", Convert.ToString(New SqlClient.SqlCommand("SELECT GROUP_CONCAT(IFNULL(Sif_Prim_PD, '-') ORDER BY Ime_Opstina) FROM Opstini WHERE Ime_Opstina IN ('Aerodrom', 'Butel')", modPrv.cn).ExecuteScalar()), "recipients")
                            End Sub)
    End Sub
    Public Sub TestOrgEd()
        Zapis(GetType(BazaOrgEd), "31", "ImeOE", "Uprava", "Proizvodstvo")
    End Sub
    Public Sub TestProgrami()
        Zapis(GetType(BazaProgrami), "P31", "Ime_Progr", "Programa A", "Programa B")
    End Sub
    Public Sub TestNacinPresmZ()
        Zapis(GetType(BazaNacinPresmZ), "31", "Ime_NacPresZ", "Po sati", "Po ucinok")
    End Sub
    Public Sub TestZadrski()
        Zapis(GetType(BazaZadrski), "31", "Ime_Zadr", "Kredit", "Sindikat")
    End Sub
    Public Sub TestIsplati()
        Zapis(GetType(BazaIsplati), "31", "Vid_Isplata", "Honorar", "Nagrada")
    End Sub
    Public Sub TestStrSprema()
        Zapis(GetType(BazaStrSprema), "31", "Ime_StrSprema", "Visoka", "Sredna")
        ' A coefficient with a fraction is loaded as it is, and a change of the name saves it back unchanged.
        Pokreni.Sql("DELETE FROM StrSprema WHERE Sif_StrSprema = 32; INSERT INTO StrSprema VALUES (32, 'Visoka', 1.5);")
        Pokreni.VoProgramot(Sub(m)
                                Dim g As New Greski, b As New BazaStrSprema
                                Assert.IsTrue(b.Podigni("32", PodigniOpcii.Postoecki, g), "loaded")
                                Assert.AreEqual(1.5D, b.Koef_Sloz, "coefficient")
                                ' Only the name changes; Koef_Sloz is left as loaded.
                                b.Ime_StrSprema = "Sredna"
                                Assert.IsTrue(b.Zacuvaj(g), "saved " & g.Poraka)
                                ' InvariantCulture fixes the decimal point, so the stored value
                                ' must read back as "1.5000" after the name change is saved.
                                Assert.AreEqual("1.5000", Convert.ToString(New SqlClient.SqlCommand("SELECT Koef_Sloz FROM StrSprema WHERE Sif_StrSprema = 32", modPrv.cn).ExecuteScalar(), Globalization.CultureInfo.InvariantCulture), "stored")
                            End Sub)
    End Sub
    Public Sub TestRabMesta()
        Zapis(GetType(BazaRabMesto), "31", "Ime_RabMesto", "Referent", "Sef")
        ' A coefficient, points and percentage with a fraction load as they are stored.
        Pokreni.Sql("DELETE FROM RabMesta WHERE Sif_RabMesto = 32; INSERT INTO RabMesta (Sif_RabMesto, Ime_RabMesto, Koef_Sloz, Br_Boda, Proc_BenStaz) VALUES (32, 'Analiticar', 1.5, 2.25, 12.5);")
        Pokreni.VoProgramot(Sub(m)
                                Dim b As New BazaRabMesto, g As New Greski
                                Assert.IsTrue(b.Podigni("32", PodigniOpcii.Postoecki, g), "loaded")
                                ' The three Decimals are joined with &, which formats them by the
                                ' current culture, so the expected text assumes a point as decimal
                                ' separator.
                                Assert.AreEqual("1.5 2.25 12.5", b.Koef_Sloz & " " & b.Br_Boda & " " & b.Proc_BenStaz, "coefficient, points, percentage")
                            End Sub)
    End Sub
    Public Sub TestObrazovanie()
        Zapis(GetType(BazaObrazovanie), "31", "Ime_Obraz", "Ekonomija", "Pravo")
    End Sub
    Public Sub TestStsRabMesto()
        Zapis(GetType(BazaStsRabMesto), "31", "Ime_StsRabMesto", "Opredeleno", "Neopredeleno")
    End Sub
    Public Sub TestTipResenijaVrab()
        Zapis(GetType(BazaTipResenijaVrab), "31", "Ime_TipResVrab", "Dogovor", "Otkaz")
    End Sub
    Public Sub TestTipObuki()
        Zapis(GetType(BazaTipObuki), "31", "Ime_TipObuka", "Interna", "Eksterna")
    End Sub
    Public Sub TestOprema()
        Zapis(GetType(BazaOprema), "A31", "Ime", "Laptop", "Monitor")
        ' A price with cents is loaded whole.
        Pokreni.Sql("DELETE FROM Oprema WHERE Sif_Oprema = 'A32'; INSERT INTO Oprema (Sif_Oprema, Ime, TekCena) VALUES ('A32', 'Kaciga', 1250.75);")
        Pokreni.VoProgramot(Sub(m)
                                Dim g As New Greski, b As New BazaOprema
                                Assert.IsTrue(b.Podigni("A32", PodigniOpcii.Postoecki, g), "loaded")
                                Assert.AreEqual(1250.75D, b.TekCena, "price")
                            End Sub)
    End Sub
    Public Sub TestKritEvalRab()
        Zapis(GetType(BazaKritEvalRab), "31", "ImeKritEval", "Tocnost", "Brzina")
    End Sub
    Public Sub TestJazici()
        Zapis(GetType(BazaJazici), "31", "ImeJazik", "Angliski", "Germanski")
    End Sub

    ' a-komint: a partner typed in with its bank's name and two bank accounts in its grid; loaded again by its code,
    ' the second account's code is cleared and the list replaced.
    Public Sub TestKomint()
        ' Both banks are added only if missing, and the partner's account rows are deleted before
        ' the partner row itself.
        Pokreni.Sql("INSERT IGNORE INTO Banki (Sifra_Ban, ImeBanka) VALUES ('000041', 'Banka 41'), ('000042', 'Banka 42');" &
                    "DELETE FROM KBanki WHERE Sifra_Kup = 41; DELETE FROM Komint WHERE Sifra_Kup = 41;")
        ' The lambda only collects snapshots; they are joined with "|" and checked in one
        ' assertion after the program run ends.
        Dim sostav As New List(Of String)
        Pokreni.VoProgramot(Sub(m)
                                Dim f As MaskKomint = MeniAktSite.MeniAkt("a-komint")
                                ' Pokreni.Clen fetches a control of the form by its member name.
                                Dim tab As TabControl = Pokreni.Clen(f, "MojTabCel"), lst As NasLstEd = Pokreni.Clen(f, "lstBanki")
                                ' Each call re-reads the partner's accounts from the database as
                                ' "bank:account" pairs in RbrBan order.
                                Dim banki As Func(Of String) = Function() Convert.ToString(New SqlClient.SqlCommand("SELECT GROUP_CONCAT(Sifra_Ban, ':', ZiroSka ORDER BY RbrBan) FROM KBanki WHERE Sifra_Kup = 41", modPrv.cn).ExecuteScalar())
                                ' After the code and the name, five Tabs pass over the fields in
                                ' between before the bank name is typed.
                                Pokreni.Kucaj(f, "41", Keys.Tab, "Partner", Keys.Tab, Keys.Tab, Keys.Tab, Keys.Tab, Keys.Tab, "Komercijalna banka", Keys.Tab)
                                ' Clicking 5 pixels inside the header rect of tab 1 switches to
                                ' the page that holds the account list.
                                Pokreni.Klikni(tab, tab.GetTabRect(1).X + 5)
                                ' A click on the first row of lstBanki starts entry there.
                                Pokreni.Klikni(lst, 5, lst.GetItemRect(0).Y + 5)
                                ' Each account is a code, Enter, an account number, Enter, and a
                                ' further Enter to reach the next row; the first snapshot expects
                                ' both rows stored after F8.
                                Pokreni.Kucaj(f, "000041", Keys.Enter, "300", Keys.Enter, Keys.Enter, "000042", Keys.Enter, "200", Keys.Enter, Keys.Enter, Keys.F8)
                                sostav.Add(banki())
                                Pokreni.Klikni(tab, tab.GetTabRect(0).X + 5)
                                ' Retyping code 41 on the first page and leaving the box loads the
                                ' saved partner again.
                                Pokreni.Kucaj(f, "41", Keys.Tab)
                                ' Column "Ime" of row 2 must show the name of bank 000042, "Banka
                                ' 42", looked up from Banki.
                                sostav.Add(Pokreni.Clen(f, "txtIme").Text & "/" & Pokreni.Clen(f, "txtBanka").Text & "/" & lst.Pole("Ime", 2))
                                Pokreni.Klikni(tab, tab.GetTabRect(1).X + 5)
                                Pokreni.Klikni(lst, 5, lst.GetItemRect(1).Y + 5)
                                ' Back clears the code in the second row and Enter confirms the
                                ' empty code.
                                Pokreni.Kucaj(f, Keys.Back, Keys.Enter)
                                ' After cmdPotv the third snapshot must hold only 000041:300, so
                                ' the row with the cleared code is dropped from the saved list.
                                Pokreni.Klikni(Pokreni.Clen(f, "cmdPotv"))
                                sostav.Add(banki())
                                f.Close()
                            End Sub)
        Assert.AreEqual("000041:300,000042:200|Partner/Komercijalna banka/Banka 42|000041:300", String.Join("|", sostav), "accounts saved, loaded, replaced")
    End Sub

    ' a-zarab: a derived earning keeps its base earnings; a base in use cannot be deleted.
    Public Sub TestZarab()
        ' The links of derived earning 42 are deleted before earning 42, and base earning 41 is
        ' added only if missing.
        Pokreni.Sql("DELETE FROM ZarIzvedOsnovici WHERE Sif_ZarabIzv = 42; DELETE FROM Zarab WHERE Sif_Zarab = 42;" &
                    "INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab) VALUES (41, 'Redovna');")
        ' The results are declared outside the lambda so the assertions after Izvrsi can read
        ' them.
        Dim odbien, zacuvan As Boolean, g As New Greski, b As BazaZarab = Nothing
        ' Izvrsi runs its steps in the order given; the message raised by the refused delete is
        ' read afterwards from Pokreni.Poraki.
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub()
                                                            b = New BazaZarab
                                                            b.Podigni("42", PodigniOpcii.PostoiNepostoi, g)
                                                            ' Osn_Izved "D" with Zarab_Osn = {"41"} makes 42 a
                                                            ' derived earning with 41 as its single base.
                                                            b.Ime_Zarab = "Minat trud" : b.Osn_Izved = "D" : b.Zarab_Osn = {"41"}
                                                            zacuvan = b.Zacuvaj(g)
                                                            ' Earning 42 is reloaded into a new object so
                                                            ' Zarab_Osn checked below comes from the stored link
                                                            ' rows.
                                                            b = New BazaZarab
                                                            b.Podigni("42", PodigniOpcii.Postoecki, g)
                                                            Dim osn As New BazaZarab
                                                            osn.Podigni("41", PodigniOpcii.Postoecki, g)
                                                            ' Brisi on 41 is expected to return False, since 42
                                                            ' still refers to it.
                                                            odbien = osn.Brisi(g)
                                                        End Sub),
                       Pokreni.ZatvoriPoraka(), Pokreni.Kraj())
        Assert.IsTrue(zacuvan, "saved")
        Assert.AreEqual("41", b.Zarab_Osn(0), "base earning")
        ' The refusal is shown by Brisi returning False and by the first captured message
        ' containing "547".
        Assert.IsTrue(Not odbien AndAlso Pokreni.Poraki(0).Contains("547"), "base in use refused: " & Pokreni.Poraki(0))
        ' Deleting the derived earning is expected to succeed, and, per the assertion text, with
        ' its bases.
        Pokreni.VoProgramot(Sub(m) Assert.IsTrue(b.Brisi(g), "derived deleted with its bases"))
        ' In the mask, F2 refills the list of base earnings with one saved meanwhile (40); a derived earning
        ' loaded then shows its base checked on the base's own line.
        Pokreni.Sql("DELETE FROM Zarab WHERE Sif_Zarab = 40; INSERT IGNORE INTO Zarab (Sif_Zarab, Ime_Zarab, Osn_Izved) VALUES (43, 'Nadomest', 'I');" &
                    "INSERT IGNORE INTO ZarIzvedOsnovici (Sif_ZarabIzv, Sif_ZarabOsn) VALUES (43, 41);")
        ' Set inside the program run and checked after it ends.
        Dim cekirani As String = ""
        Pokreni.VoProgramot(Sub(m)
                                Dim f As Form = MeniAktSite.MeniAkt("a-zarab"), l As OpstChkListBox = Pokreni.Clen(f, "lstZarabOsn")
                                ' Earning 40 is inserted only after the mask is open, so the list
                                ' built when it opened does not yet have it.
                                Pokreni.Sql("INSERT INTO Zarab (Sif_Zarab, Ime_Zarab) VALUES (40, 'Prva')")
                                ' F2 refills the base list, then code 43, whose base is 41, is
                                ' typed and the box left to load it.
                                Pokreni.Kucaj(f, Keys.F2, "43", Keys.Tab)
                                ' Each checked item is turned into its display text; the expected
                                ' "(41) Redovna" is the code in parentheses and then the name.
                                cekirani = String.Join(",", l.CheckedItems.Cast(Of Object)().Select(Function(x) l.GetItemText(x)))
                                f.Dispose()
                            End Sub)
        Assert.AreEqual("(41) Redovna", cekirani, "base of 43")
    End Sub

    ' a-firmi: names of the codes a company refers to; KonfPL kolkufirmimoze caps the number of companies.
    Public Sub TestFirmiImiIMaksimum()
        ' Company 43 is linked to bank 000043, company 44 is removed, and the cap is set to the
        ' present count, so any further company goes over it.
        Pokreni.Sql("INSERT IGNORE INTO Banki (Sifra_Ban, ImeBanka) VALUES ('000043', 'Banka 43'); DELETE FROM Firmi WHERE Sifra_Firma = 44;" &
                    "INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (43, 'Firma 43'); UPDATE Firmi SET Sifra_Ban = '000043' WHERE Sifra_Firma = 43;" &
                    "UPDATE KonfPL SET kolkufirmimoze = (SELECT COUNT(*) FROM Firmi);")
        ' zacuvana starts True, so if the save step never ran the "refused" assertion fails
        ' instead of passing.
        Dim g As New Greski, f As New BazaFirmi, nova As New BazaFirmi, zacuvana As Boolean = True
        ' Finally puts the cap back to 0 even when Izvrsi throws, so later tests are not limited
        ' by it.
        Try
            Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub()
                                                                ' ImeBridanoSifra is set before Podigni, so the load
                                                                ' also fills names for referenced codes, as ImeBanka
                                                                ' is checked below.
                                                                f.ImeBridanoSifra = True
                                                                f.Podigni("43", PodigniOpcii.Postoecki, g)
                                                                nova.Podigni("44", PodigniOpcii.PostoiNepostoi, g)
                                                                nova.ImeFirma = "Firma 44"
                                                                ' Expected False, because company 44 would exceed
                                                                ' the cap.
                                                                zacuvana = nova.Zacuvaj(g)
                                                            End Sub),
                           Pokreni.ZatvoriPoraka(), Pokreni.Kraj())
        Finally
            Pokreni.Sql("UPDATE KonfPL SET kolkufirmimoze = 0;")
        End Try
        Assert.AreEqual("Banka 43", f.ImeBanka, "bank name")
        Assert.IsTrue(Not zacuvana, "company over the cap refused")
    End Sub

    ' The code box (Kluc): last, previous and next code; the record follows the code.
    Public Sub TestKodNavigacija()
        ' Code 940 has to be the highest in StrSprema for the "last" check, and 912 lies between
        ' 905 and 940.
        Pokreni.Sql("INSERT IGNORE INTO StrSprema (Sif_StrSprema, Ime_StrSprema) VALUES (905, 'Visoka'), (912, 'Niska'), (940, 'Sredna');")
        Pokreni.VoProgramot(Sub(m)
                                ' Kluc is built on the table name, the record it fills and four
                                ' buttons.
                                Dim b As New BazaStrSprema, k As New Kluc("StrSprema", b, New Button, New Button, New Button, New Button)
                                ' DviziNapredNazad is not public, so it is reached by reflection
                                ' with NonPublic and Instance.
                                Dim dvizi As MethodInfo = GetType(Kluc).GetMethod("DviziNapredNazad", BindingFlags.NonPublic Or BindingFlags.Instance)
                                ' ("Prethoden", True) moves to the last code, 940, and loads its
                                ' record, "Sredna".
                                dvizi.Invoke(k, {"Prethoden", True})
                                Assert.AreEqual("Sredna", b.Ime_StrSprema, "last")
                                ' ("Prethoden", False) steps back from 940 to 912, the next lower
                                ' code.
                                dvizi.Invoke(k, {"Prethoden", False})
                                Assert.AreEqual("912", k.Text.Trim, "previous")
                                k.Text = "905"
                                ' From 905 typed into the box, ("Sleden", False) moves to 912,
                                ' whose name is "Niska".
                                dvizi.Invoke(k, {"Sleden", False})
                                Assert.AreEqual("Niska", b.Ime_StrSprema, "next")
                            End Sub)
    End Sub

    ' The F3 browser, the grid's name of a code and the combo list read the same code list.
    Public Sub TestLookupi()
        Pokreni.Sql("INSERT IGNORE INTO Isplati (Sif_Isplata, Vid_Isplata) VALUES (51, 'Honorar'), (52, 'Nagrada');")
        Pokreni.VoProgramot(Sub(m)
                                ' The browser opens on Isplati with the condition " >= 52".
                                Dim f As New frmMatic("Isplati", " >= 52", "S")
                                ' Row 1 of lsvMatic must hold code 52, trimmed, so the condition
                                ' passed to frmMatic limits the rows it lists.
                                Assert.AreEqual("52", CType(Pokreni.Clen(f, "lsvMatic"), NasLstEd).Pole("Sif_Isplata", 1).Trim, "browser from 52")
                                f.Close()
                                Dim ime As String = ""
                                ' NajdiImeOdSifraTugoPole returns True when it finds code 51 and
                                ' puts the name into ime through its ByRef argument.
                                Assert.IsTrue(DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole("51", ime, "Isplati", "Sif_Isplata", "Vid_Isplata", "N"), "grid name")
                                Assert.AreEqual("Honorar", ime, "name of 51")
                                ' Both codes inserted above exist, so the full list must have at
                                ' least two rows.
                                Assert.IsTrue(Sifrovnici.PodigniCelSifrovnik("Isplati", "", "", "").Rows.Count >= 2, "combo list")
                            End Sub)
    End Sub

    ' M3 (a-pregpodgod … a-pregkritevalrab) and each mask's list button: the table in the viewer, and in the
    ' grid by the list's layout (the mask's own name, last, goes to the viewer only).
    Public Sub TestListiM3()
        Pokreni.VoProgramot(Sub(m)
                                ' Every list is opened once for "E" and once for "G".
                                For Each k As String In {"E", "G"}
                                    For Each t As String In {"PodGod", "Firmi", "PodMes", "Primateli", "Banki", "Komint", "Opstini", "OrgEd", "Programi",
                                                             "NacinPresmZ", "Zadrski", "Zarab", "StrSprema", "RabMesta", "Obrazovanie", "StsRabMesto",
                                                             "TipResenijaVrab", "Oprema", "KritEvalRab", "Kriteriumi za evaluacija"}
                                        ' With "G" the loop ends at the first name with a space,
                                        ' the mask's own name, which is last, so no table is
                                        ' skipped.
                                        If k = "G" AndAlso t.Contains(" ") Then Exit For
                                        IzvMatic.PregledMatic(k, t)
                                        ' Pokreni.Forma finds the viewer opened by PregledMatic;
                                        ' it must exist and hold exactly one table.
                                        Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
                                        Assert.IsTrue(v IsNot Nothing AndAlso v.dsTek.Tables.Count = 1, "list of " & t)
                                        ' ReportTests.Redovi is called only for the "G" lists.
                                        If k = "G" Then ReportTests.Redovi(v)
                                        ' The viewer is closed so each pass opens its own.
                                        v.Close()
                                    Next
                                Next
                            End Sub)
    End Sub
End Module
