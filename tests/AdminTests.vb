' Administration and utilities through the program's own forms and Baza* classes: configuration
' fields, backup, the lookup definitions, the log, the rights of a group (operations, org units and
' companies, salary entry) taking effect at the group's next sign-in, the users-by-group and changed-employees
' reports, and the posting set-up (db/70-admin.sql).
Imports System.Reflection

Public Module AdminTests
    Private Const Grupa As String = "TGRP", KorIme As String = "test_adm", KorLoz As String = "stara1"

    ' A user of the group TGRP, which has no rights of its own yet.
    Private Sub NovaGrupa()
        Dim k As String = "'" & KorIme & "'@'127.0.0.1'"
        Pokreni.Sql("DROP USER IF EXISTS " & k & "; CREATE USER " & k & " IDENTIFIED BY '" & KorLoz & "'; CREATE ROLE IF NOT EXISTS " & Grupa & ";" &
                    "GRANT ALL PRIVILEGES ON wtrg.* TO " & Grupa & "; GRANT ALL PRIVILEGES ON wtrg.* TO " & k & "; GRANT " & Grupa & " TO " & k & ";" &
                    "SET DEFAULT ROLE " & Grupa & " FOR " & k & "; DELETE FROM Privilegii WHERE Sifra_GrKor = '" & Grupa & "';" &
                    "DELETE FROM PrivOrgTip WHERE Sifra_GrKor = '" & Grupa & "'; DELETE FROM PrivKoncept WHERE Sifra_GrKor = '" & Grupa & "';" &
                    "INSERT IGNORE INTO OrgEd (Sifra_Oe, ImeOrg) VALUES (70, 'Uprava'), (71, 'Pogon'); INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (70, 'Firma 70');")
    End Sub

    ' Signed in (as the seeded user unless told), the body runs while a timer answers the messages it opens
    ' (their texts in Pokreni.Poraki).
    Private Sub VoProgramot(ByVal telo As Action, Optional ByVal ime As String = Pokreni.Korisnik, Optional ByVal loz As String = Pokreni.Lozinka)
        Pokreni.Izvrsi(Pokreni.Najavi(ime, loz), Pokreni.VoGlavniotProzorec(Sub(m)
                                                                                 Using t As New Timer With {.Interval = 200}
                                                                                     AddHandler t.Tick, Sub() Pokreni.ZatvoriPoraka(True)()
                                                                                     t.Start()
                                                                                     telo()
                                                                                 End Using
                                                                             End Sub))
    End Sub

    Private Function Povikaj(ByVal f As Object, ByVal ime As String, ByVal ParamArray a() As Object) As Object
        Return f.GetType().GetMethod(ime, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(f, a)
    End Function

    Private Function Vred(ByVal sql As String) As String
        Return Convert.ToString(New SqlClient.SqlCommand(sql, modPrv.cn).ExecuteScalar())
    End Function

    ' A report form shown on the screen: the rows in the grid.
    Private Function Izvestaj(ByVal f As Form) As DataTable
        DirectCast(Pokreni.Clen(f, "btnEkran"), RadioButton).Checked = True
        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
        Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
        Izvestaj = ReportTests.Redovi(v)
        f.Close()
        v.Close()
    End Function

    ' A record of a Baza* class under a code with the properties given (name, value pairs); the error, or "".
    Private Function Zapis(ByVal tip As Type, ByVal sif As String, ByVal ParamArray polinja() As Object) As String
        Dim g As New Greski, b As Object = Activator.CreateInstance(tip)
        b.Podigni(sif, PodigniOpcii.PostoiNepostoi, g)
        For i As Integer = 0 To polinja.Length - 1 Step 2
            CallByName(b, CStr(polinja(i)), CallType.Let, polinja(i + 1))
        Next
        Return If(b.Zacuvaj(g), "", g.Poraka & " ")
    End Function

    ' a-konfigizm: a new field is added with its value and then changed, and the program reads each value;
    ' a new field without a type is refused.
    Public Sub TestKonfigIzm()
        Pokreni.Sql("ALTER TABLE KonfPL DROP COLUMN IF EXISTS TestPole, DROP COLUMN IF EXISTS TestLos")
        Dim procitani As New List(Of String)
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-konfigizm")
                        For Each p As String() In {({"TestPole", "varchar", "Prva vrednost"}), ({"TestPole", "", "Vtora"}), ({"TestLos", "", "5"})}
                            Pokreni.Clen(f, "txtPole").Text = p(0)
                            Povikaj(f, "txtPole_Validated", f, EventArgs.Empty)
                            Pokreni.Clen(f, "cboDataType").Text = p(1)
                            Povikaj(f, "cboDataType_Validating", f, New ComponentModel.CancelEventArgs)
                            Pokreni.Clen(f, "txtGolemina").Text = If(p(1) = "", "", "20")
                            Pokreni.Clen(f, "txtVrednost").Text = p(2)
                            Povikaj(f, "txtVrednost_Validating", f, New ComponentModel.CancelEventArgs)
                            Pokreni.Clen(f, "txtAkcija").Text = "D"
                            Povikaj(f, "IzvrsiObrabotka")
                            procitani.Add(TekParam.ZemiStr(p(0)) & "/" & Pokreni.Clen(f, "TekstPoraki").Text)
                        Next
                        f.Close()
                    End Sub)
        Assert.AreEqual("Prva vrednost/Uspesno|Vtora/Uspesno|/Neuspesno", String.Join("|", procitani), "values read")
        Assert.IsTrue(String.Join(" ", Pokreni.Poraki).Contains("Neispraven tip"), "refused: " & String.Join(" ", Pokreni.Poraki))
    End Sub

    ' a-backupbaza: the database is written to pbck<db>.bak in the backup folder (PatekaBackup, else C:\BckP\).
    Public Sub TestBackupBaza()
        Dim fajl As String = "", poraka As String = ""
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-backupbaza")
                        fajl = Text.RegularExpressions.Regex.Replace(Pokreni.Clen(f, "lblFilePath").Text.Replace("\"c, "/"c), "^[A-Za-z]:", "")
                        If IO.File.Exists(fajl) Then IO.File.Delete(fajl)
                        Povikaj(f, "IzvrsiObrabotka")
                        poraka = Pokreni.Clen(f, "TekstPoraki").Text
                        f.Close()
                    End Sub)
        Assert.AreEqual("Uspesno", poraka, "message")
        Assert.IsTrue(IO.File.ReadAllText(fajl).Contains("CREATE TABLE `konfpl`"), "dump in " & fajl)
    End Sub

    ' a-site1sif: "N" leaves the lookup definitions alone, "D" rebuilds the missing column list, again
    ' without doubling a row, and says so in the program's language.
    Public Sub TestPolniSite1Sif()
        Pokreni.Sql("DELETE FROM SITE11SI WHERE KPIME = 'BANKI'")
        Dim broj As New List(Of String)
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-site1sif")
                        For Each odg As String In {"N", "D", "D"}
                            Pokreni.Clen(f, "txtZapocni").Text = odg
                            Povikaj(f, "IzvrsiObrabotka")
                            broj.Add(Vred("SELECT GROUP_CONCAT(KIME ORDER BY REDICA) FROM SITE11SI WHERE KPIME = 'BANKI'") & "/" & Vred("SELECT COUNT(*) FROM SITE11SI"))
                        Next
                        broj.Add(Pokreni.Clen(f, "TekstPoraki").Text)
                        f.Close()
                    End Sub)
        Assert.AreEqual("/" & (CInt(broj(1).Split("/"c)(1)) - 2), broj(0), "N: nothing")
        Assert.AreEqual(broj(1), broj(2), "rebuilt once")
        Assert.AreEqual("Gotovo", broj(3), "closing message")
        Assert.IsTrue(broj(1).StartsWith("Sifra_Ban,ImeBanka/"), "bank columns: " & broj(1))
    End Sub

    ' a-truncatelog: the log of the program's database is truncated; an unknown database is refused.
    Public Sub TestTruncateLog()
        Dim poraki As New List(Of String), baza As String = modPrv.ImeNaBazata
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-truncatelog")
                        Pokreni.Clen(f, "txtZapocni").Text = "D"
                        For Each b As String In {"nema_baza", baza}
                            modPrv.ImeNaBazata = b
                            Povikaj(f, "IzvrsiObrabotka")
                            modPrv.ImeNaBazata = baza
                            poraki.Add(Pokreni.Clen(f, "TekstPoraki").Text)
                        Next
                        f.Close()
                    End Sub)
        modPrv.ImeNaBazata = baza
        Assert.AreEqual("|Gotovo", String.Join("|", poraki), "results")
        Assert.IsTrue(String.Join(" ", Pokreni.Poraki).Contains("Nepostoecka baza"), "refused: " & String.Join(" ", Pokreni.Poraki))
    End Sub

    ' a-privil: the operations are taken over from the menus, then the group is denied a-banki in the mask;
    ' only that right is stored, and the group's user is refused the form at the next sign-in.
    Public Sub TestPrivil()
        NovaGrupa()
        Dim status As String = "", odbien As Form = Nothing
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub() MeniAktSite.MeniAkt("a-privil")),
                       Pokreni.So(Of PrevzOperacii)(Sub(p)
                                                        DirectCast(Pokreni.Clen(p, "cmdPocni"), Button).PerformClick()
                                                        status = DirectCast(Pokreni.Clen(p, "lvwStatus"), ListView).Items(0).SubItems(2).Text
                                                        p.Close()
                                                    End Sub),
                       Pokreni.So(Of MaskPriv)(Sub(f)
                                                   Dim b As BazaPriv = Pokreni.Clen(f, "MoiPriv")
                                                   b.Grupa = Grupa
                                                   For Each modul As BazaPriv.Privilegija() In b.SitePrivil
                                                       For j As Integer = 1 To If(modul Is Nothing, 0, UBound(modul))
                                                           If modul(j).Operacija = "a-banki" Then modul(j).NaEkranPrez(2).Checked = True
                                                       Next
                                                   Next
                                                   f.PotvrdiBezClick()
                                                   f.Close()
                                               End Sub), Pokreni.So(Of mdiPrv)(Sub(m) m.Close()))
        Assert.AreEqual("Uspeh", status, "operations taken over")
        Pokreni.Izvrsi(Pokreni.Najavi(KorIme, KorLoz), Pokreni.Posle(Sub() odbien = MeniAktSite.MeniAkt("a-banki")),
                       Pokreni.ZatvoriPoraka(), Pokreni.So(Of mdiPrv)(Sub(m) m.Close()))
        Assert.IsTrue(odbien Is Nothing AndAlso Pokreni.Poraki(0).Contains("ovlast"), "refused at the next sign-in")
        VoProgramot(Sub() Assert.AreEqual("a-banki N", Vred("SELECT GROUP_CONCAT(Operacija, ' ', Gener_Moze) FROM Privilegii WHERE Sifra_GrKor = '" & Grupa & "'"), "stored rights"))
    End Sub

    ' a-privorgtip: the group may view org unit 70 only and do everything in company 70; its user sees that
    ' at the next sign-in.
    Public Sub TestPrivOrgTip()
        NovaGrupa()
        Dim vidi As String = ""
        VoProgramot(Sub()
                        Dim b As New BazaPrivOrgTip, g As New Greski
                        b.PolniPrivilegii()
                        b.Grupa = Grupa
                        For Each p As BazaPrivOrgTip.PrivOrgTip() In b.SitePrivil
                            For i As Integer = 0 To If(p Is Nothing, -1, UBound(p))
                                If p(i).Sifra = "70" AndAlso p Is b.SitePrivil(0) Then p(i).Gener_NeMoze = "N" : p(i).Pregled = "D"
                                If p(i).Sifra = "70" AndAlso p Is b.SitePrivil(1) Then p(i).Gener_NeMoze = "N" : p(i).Gener_Moze = "D"
                            Next
                        Next
                        Assert.IsTrue(b.Zacuvaj(g), "saved " & g.Poraka)
                    End Sub)
        VoProgramot(Sub() vidi = TekKorisnik.ProvDozvOrgFirPregl("70", "") & "," & TekKorisnik.ProvDozvOrgFirPregl("71", "") & "," &
                                 TekKorisnik.ProvDozvOrgTip("70", "", SostDataObj.DefiniranNov, False) & "," & TekKorisnik.ProvDozvOrgTip("", "70", SostDataObj.DefiniranNov, False),
                    KorIme, KorLoz)
        Assert.AreEqual("True,False,False,True", vidi, "view OE 70, not 71; no entry in OE 70; entry in company 70")
    End Sub

    ' a-priv-koncept: the group may not enter salaries; its user gets that at the next sign-in.
    Public Sub TestPrivKoncept()
        NovaGrupa()
        Dim vnes As String = ""
        VoProgramot(Sub()
                        Dim b As New BazaPrivKoncept, g As New Greski
                        b.Sifra_GrKor = Grupa
                        b.VnesPlata = "N"
                        Assert.IsTrue(b.Zacuvaj(g), "saved " & g.Poraka)
                    End Sub)
        VoProgramot(Sub() vnes = TekKorisnik.ProvPrivKoncept(Global.wPlata5.Korisnik.PrivKoncept.VnesPlata), KorIme, KorLoz)
        Assert.AreEqual("N", vnes, "may not enter salaries")
    End Sub

    ' a-kor_po_grupi: every group with its users (not the administrator who made the group).
    Public Sub TestKorPoGrupi()
        NovaGrupa()
        Dim t As DataTable = Nothing
        VoProgramot(Sub() t = Izvestaj(MeniAktSite.MeniAkt("a-kor_po_grupi")))
        Assert.AreEqual(1, t.Select("Grupa = '" & Grupa & "' AND Korisnik = '" & KorIme & "'").Length, "user in group")
        Assert.AreEqual(1, t.Select("Grupa = 'ADMINI' AND Korisnik = 'admin'").Length, "seeded user")
        Assert.AreEqual(0, t.Select("Korisnik = 'root'").Length, "no administrator rows")
    End Sub

    ' a-preglIzmRab: employees of OE 70 added or changed in January 2031 (the last day included); with all
    ' dates, those of a range of codes whenever they changed.
    Public Sub TestPreglIzmRab()
        NovaGrupa()
        Pokreni.Sql("DELETE FROM Rabotnik WHERE Sifra_Rab BETWEEN 7001 AND 7003; INSERT INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Oe, DatumDodaden, DatumIzmenet)" &
                    " VALUES (7001, 'Nov', 70, '2031-01-05', NULL), (7002, 'Izmenet', 70, '2020-01-01', '2031-01-31 15:00'), (7003, 'Star', 70, '2020-01-01', '2030-12-31')")
        Dim t As DataTable = Nothing, sitedat As DataTable = Nothing
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-preglIzmRab")
                        DirectCast(Pokreni.Clen(f, "txtOd"), DateTimePicker).Value = #1/1/2031#
                        DirectCast(Pokreni.Clen(f, "txtDo"), DateTimePicker).Value = #1/31/2031#
                        Pokreni.Clen(f, "txtOrgEd").Text = "70"
                        t = Izvestaj(f)
                        f = MeniAktSite.MeniAkt("a-preglIzmRab")
                        DirectCast(Pokreni.Clen(f, "chSiteDat"), CheckBox).Checked = True
                        Pokreni.Clen(f, "txtOrgEd").Text = "70"
                        Pokreni.Clen(f, "txtSif_RabotOd").Text = "7001"
                        Pokreni.Clen(f, "txtSif_RabotDo").Text = "7003"
                        sitedat = Izvestaj(f)
                    End Sub)
        Assert.AreEqual("7001,7002", String.Join(",", t.Select("", "Sifra_Rab").Select(Function(r) CStr(r("Sifra_Rab")))), "changed employees")
        Assert.AreEqual("7001,7002,7003", String.Join(",", sitedat.Select("", "Sifra_Rab").Select(Function(r) CStr(r("Sifra_Rab")))), "all dates")
    End Sub

    ' a-konfkolkartvrab: two pay-card columns, the first renamed.
    Public Sub TestKonfKolKartVrab()
        Pokreni.Sql("DELETE FROM KonfKolKartVrab WHERE RbrKolonaKV IN (71, 72)")
        VoProgramot(Sub()
                        Dim gr As String = Zapis(GetType(BazaKonfKolKartVrab), "71", "ImeKolonaKV", "Bruto") & Zapis(GetType(BazaKonfKolKartVrab), "72", "ImeKolonaKV", "Neto") &
                                           Zapis(GetType(BazaKonfKolKartVrab), "71", "ImeKolonaKV", "Bruto plata")
                        Assert.AreEqual("", gr, "saved")
                        Assert.AreEqual("Bruto plata,Neto", Vred("SELECT GROUP_CONCAT(ImeKolonaKV ORDER BY RbrKolonaKV) FROM KonfKolKartVrab WHERE RbrKolonaKV IN (71, 72)"), "columns")
                    End Sub)
    End Sub

    ' a-konfplfile: two payment-file accounts, the first changed.
    Public Sub TestKonfPlFile()
        Pokreni.Sql("DELETE FROM KonfPlFile WHERE Rbr IN (71, 72)")
        VoProgramot(Sub()
                        Dim gr As String = Zapis(GetType(BazaKonfPlFile), "71", "Smetka", "300", "Konto", "2400") & Zapis(GetType(BazaKonfPlFile), "72", "Smetka", "310", "Konto", "2410") &
                                           Zapis(GetType(BazaKonfPlFile), "71", "Smetka", "301")
                        Assert.AreEqual("", gr, "saved")
                        Assert.AreEqual("301 2400,310 2410", Vred("SELECT GROUP_CONCAT(Smetka, ' ', Konto ORDER BY Rbr) FROM KonfPlFile WHERE Rbr IN (71, 72)"), "accounts")
                    End Sub)
    End Sub

    ' a-podmesfile: two monthly postings of company 70 typed in one after the other (the second into a blank
    ' year/month box), the first then changed; a posting of an unknown company is refused, and so is a month of one
    ' digit in the blank year/month box.
    Public Sub TestPodMesFile()
        NovaGrupa()
        Pokreni.Sql("DELETE FROM PodMesFile WHERE Rbr IN (71, 72, 73)")
        VoProgramot(Sub()
                        Dim f As Form = MeniAktSite.MeniAkt("a-podmesfile"), t As Keys = Keys.Tab
                        ' Number, year/month, company, combined number, description, amount; F8 saves.
                        Pokreni.Kucaj(f, "71", t, "203101", t, "70", t, t, "Kirija", t, "1500", Keys.F8,
                                      "72", t, "203101", t, "70", t, t, "Struja", t, "300", Keys.F8, "71", t, t, t, t, t, "1600", Keys.F8)
                        Pokreni.Kucaj(f, "74", t, "20311", t)
                        Dim odbien As Boolean = f.ActiveControl Is Pokreni.Clen(f, "txtGodMes")
                        f.Close()
                        Assert.IsTrue(odbien, "one-digit month refused")
                        Assert.IsTrue(Zapis(GetType(BazaPodMesFile), "73", "GodMes", "2031/01", "Sifra_Firma", "79", "Iznos", 1) <> "", "unknown company refused")
                        Assert.AreEqual("2031/01 Kirija 1600.00,2031/01 Struja 300.00", Vred("SELECT GROUP_CONCAT(GodMes, ' ', Opis, ' ', Iznos ORDER BY Rbr) FROM PodMesFile WHERE Rbr IN (71, 72, 73)"), "postings")
                    End Sub)
    End Sub

    ' a-avtkont: two posting rules typed into the grid are saved as the whole set; a loaded rule changed into
    ' a second row with the same account and amount is refused and changes nothing.
    Public Sub TestAvtKont()
        NovaGrupa()
        Pokreni.Sql("DELETE FROM AvtKont; INSERT IGNORE INTO Anal (Kto_Anal, ImeAnal) VALUES ('4700', 'Obvrski za plata'), ('4710', 'Obvrski za danok')")
        Dim sostav As New List(Of String), e As Keys = Keys.Enter
        VoProgramot(Sub()
                        ' A row: account, amount, wage group, municipality, debit/credit, unit, each ended with Enter.
                        For Each kucanje As Object() In {New Object() {"4700", e, "1", e, e, e, "P", e, "70", e, "4710", e, "2", e, e, e, "P", e, e},
                                                         New Object() {Keys.Down, "4700", e, "1", e}}
                            Dim f As MaskAvtKont = MeniAktSite.MeniAkt("a-avtkont")
                            Dim lst As NasLstEd = Pokreni.Clen(f, "lstSostav")
                            Pokreni.Klikni(lst, 5, lst.GetItemRect(0).Y + 5)
                            Pokreni.Kucaj(f, kucanje)
                            Pokreni.Klikni(Pokreni.Clen(f, "cmdPotv"))
                            f.Close()
                            sostav.Add(Vred("SELECT GROUP_CONCAT(Kto_Anal, KojIznos, DP, IFNULL(Sifra_Oe, '') ORDER BY ID) FROM AvtKont"))
                        Next
                        Dim b As New BazaAvtKont
                        b.SebePodigni()
                        sostav.Add(b.Stavki(0).ImeKto_Anal & "/" & b.Stavki(0).ImeOrg)
                    End Sub)
        Assert.AreEqual("47001P70,47102P|47001P70,47102P|Obvrski za plata/Uprava", String.Join("|", sostav), "rules")
        Assert.IsTrue(String.Join(" ", Pokreni.Poraki).Contains("r. 1, 2"), "same rows refused: " & String.Join(" ", Pokreni.Poraki))
    End Sub
End Module
