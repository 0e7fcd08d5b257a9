' HR records, HR reports and the Word documents through the program's own masks and report
' forms: examinations, trainings, decisions (with their Word documents), family members with ZO-1,
' equipment, evaluations, staffing needs, annual leave (working days by the work calendar, Word leave
' decision), the salary certificate in Word and the HR reports (db/50-hr.sql).
Imports System.Reflection

Public Module HrTests
    Private ReadOnly Papka As String = AppDomain.CurrentDomain.BaseDirectory

    ' Company 51 with units 51 and 52 and positions 51 (2 leave days, examination every 12 months) and 52.
    ' Employee 5101 (Ana) is worked on by the masks; 5102 (Boris) has one record of each kind for the
    ' reports. Tuesday 6 July 2032 is a holiday. Ana's net pay is 30000, 31000, 32000 in 2032/01-03.
    Private Sub Podatoci()
        Pokreni.Sql("DELETE FROM ObukiVrabSta WHERE Sif_Obuka BETWEEN 5100 AND 5199 OR Sif_Rabot IN (5101, 5102);" &
            "DELETE FROM ObukiVrab WHERE Sif_Obuka BETWEEN 5100 AND 5199; DELETE FROM ZdravPreglVrab WHERE Sif_Rabot IN (5101, 5102);" &
            "DELETE FROM ResenijaVrab WHERE Sif_Rabot IN (5101, 5102) OR Broj_Resenie BETWEEN 5100 AND 5199;" &
            "DELETE FROM ClenSemejstvo WHERE Sif_Rabot IN (5101, 5102); DELETE FROM RabZadolzOprema WHERE Sif_Rabot IN (5101, 5102);" &
            "DELETE FROM EvalRabot WHERE Sif_Rabot IN (5101, 5102); DELETE FROM EvPotRabot WHERE Broj_Ev BETWEEN 5100 AND 5199;" &
            "DELETE s FROM GodOdmorS s JOIN GodOdmor g ON g.ID = s.ID WHERE g.Sif_Rabot IN (5101, 5102);" &
            "DELETE FROM GodOdmor WHERE Sif_Rabot IN (5101, 5102); DELETE FROM Staz WHERE Sifra_Rab IN (5101, 5102);" &
            "DELETE FROM Pres_mak WHERE Sifra_Firma = 51; DELETE FROM RabKalendar WHERE Datum BETWEEN '2032-07-01' AND '2032-07-31';" &
            "INSERT IGNORE INTO Firmi (Sifra_Firma, ImeFirma) VALUES (51, 'Firma 51'); INSERT IGNORE INTO OrgEd (Sifra_Oe, ImeOrg) VALUES (51, 'Uprava'), (52, 'Pogon');" &
            "INSERT INTO RabMesta (Sif_RabMesto, Ime_RabMesto, Den_GodOdm, Mes_SistPregl) VALUES (51, 'Referent', 2, 12), (52, 'Sef', 3, 24) ON DUPLICATE KEY UPDATE Sif_StrSprema = NULL;" &
            "DELETE FROM TipResenijaVrab WHERE Sif_TipResVrab BETWEEN 51 AND 53; INSERT INTO TipResenijaVrab VALUES (51, 'Godisen odmor', 'O', '" & Papka & "Sabloni/Resenija', '" & Papka & "hr/Resenija')," &
            " (52, 'Rabotno mesto', 'R', '" & Papka & "Sabloni/Resenija', '" & Papka & "hr/Resenija'), (53, 'Dogovor', 'G', '', '');" &
            "INSERT INTO Rabotnik (Sifra_Rab, ImeRab, Sifra_Firma, Sifra_Oe, Sif_RabMesto, Pol, Mat_Br, Dog_brutoplata, Br_Dogovor_Rab) VALUES" &
            " (5101, 'Ana Petrova', 51, 51, 51, '@', '0101990455001', 40000, NULL), (5102, 'Boris Ilievski', 51, 52, 52, 'M', '0202985450002', 50000, NULL)" &
            " ON DUPLICATE KEY UPDATE Sifra_Oe = VALUES(Sifra_Oe), Sif_RabMesto = VALUES(Sif_RabMesto), Br_Dogovor_Rab = NULL, Staz_Vk = 0;" &
            "INSERT INTO Staz (Sifra_Rab, DatumOd) VALUES (5101, '2020-01-01'), (5102, '2025-03-01');" &
            "INSERT IGNORE INTO Komint (Sifra_Kup, ImeKup) VALUES (51, 'Poliklinika'); INSERT IGNORE INTO TipObuki VALUES (51, 'Interna');" &
            "INSERT IGNORE INTO Oprema (Sif_Oprema, Ime, TekCena, RokTraenjeMes) VALUES ('A51', 'Laptop', 50000, 36), ('A52', 'Telefon', 12000, 24);" &
            "INSERT IGNORE INTO KritEvalRab (Sif_KritEval, ImeKritEval, Tip, DozvVredC, DozvVredNOd, DozvVredNDo) VALUES (51, 'Tocnost', 'N', '', 1, 5), (52, 'Odnos', 'C', 'A,B,C', 0, 0);" &
            "INSERT INTO RabKalendar VALUES ('2032-07-06', 'P');" &
            "INSERT INTO Pres_mak (Sifra_Firma, GodMes, Sif_Rabot, Izn_Neto, R_Sati, B_Sati) VALUES (51, '2032/01', 5101, 30000, 168, 0), (51, '2032/02', 5101, 31000, 160, 8), (51, '2032/03', 5101, 32000, 176, 0);" &
            "INSERT INTO ZdravPreglVrab VALUES (5102, '2031-02-01', 'S', 51, 'uredno', 'Z', 'sposoben');" &
            "INSERT INTO ObukiVrab (Sif_Obuka, Ime_Obuka, Tip_Obuka, Datum_Od, Datum_Do, Mesto, Sif_TipObuka) VALUES (5150, 'Bezbednost', 'O', '2031-03-01', '2031-03-01', 'Skopje', 51);" &
            "INSERT INTO ObukiVrabSta VALUES (5150, 5102, '4', NULL);" &
            "INSERT INTO ResenijaVrab (Broj_Resenie, Datum, Sif_Rabot, Sif_TipResVrab, Datum_Od, Datum_Do, Broj_Dogovor) VALUES (5150, '2031-01-10', 5102, 53, '2031-01-10', '2031-12-31', 'D-5102');" &
            "INSERT INTO ClenSemejstvo (Sif_Rabot, RbrClen, Ime_Clen, Mat_Br, Pol, Srodstvo, Datum_Rag, Osiguran) VALUES (5102, 1, 'Marija', '0101015455003', '@', 'cerka', '2015-01-01', 'D'), (5102, 2, 'Petar', '0101980450004', 'M', 'soprug', '1980-01-01', 'N');" &
            "INSERT INTO RabZadolzOprema VALUES (5102, '2031-04-01', 'A52', 1, 'T-1', 12000, '2033-04-01');" &
            "INSERT INTO EvalRabot VALUES (5102, '2031-05-01', 51, 4, NULL, 'Sef'), (5102, '2031-06-01', 51, 2, NULL, 'Sef'), (5102, '2031-06-01', 52, NULL, 'B', 'Sef');" &
            "INSERT INTO EvPotRabot (Broj_Ev, Datum, Broj_Rabot, Status, Sifra_Firma, Sif_RabMesto) VALUES (5150, '2031-05-05', 2, 'O', 51, 52);" &
            "INSERT INTO GodOdmor (Sif_Rabot, Godina, Sleduva) VALUES (5102, 2031, 20);" &
            "INSERT INTO GodOdmorS SELECT ID, '2031-08-02', '2031-08-13', 10, 1, NULL FROM GodOdmor WHERE Sif_Rabot = 5102;")
    End Sub

    ' Signed in with the test data, with the menu key's form open; a timer of its own answers Yes to the
    ' dialogs the body opens (the Word stand-in "opens" a document by reading it).
    Private Sub VoProgramot(ByVal telo As Action(Of Form), ByVal kluc As String)
        Podatoci()
        Pokreni.VoProgramot(Sub(m)
                                Using t As New Timer With {.Interval = 200}
                                    AddHandler t.Tick, Sub() Pokreni.ZatvoriPoraka(True)()
                                    t.Start()
                                    Dim f As Form = MeniAktSite.MeniAkt(kluc)
                                    telo(f)
                                    f.Close()
                                End Using
                            End Sub)
    End Sub

    Private Function Vred(ByVal sql As String) As Object
        Return New SqlClient.SqlCommand(sql, modPrv.cn).ExecuteScalar()
    End Function

    ' Runs a form's private member, or one of its base class (an event handler with no arguments given,
    ' or a method).
    Private Function Povikaj(ByVal f As Object, ByVal ime As String, ParamArray a() As Object) As Object
        Dim mi As MethodInfo = Nothing, t As Type = f.GetType()
        Const b As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly
        While mi Is Nothing
            mi = t.GetMethod(ime, b, Nothing, a.Select(Function(x) x.GetType()).ToArray(), Nothing)
            If mi Is Nothing AndAlso a.Length = 0 Then mi = t.GetMethods(b).FirstOrDefault(Function(m) m.Name = ime)
            t = t.BaseType
        End While
        If a.Length = 0 AndAlso mi.GetParameters().Length = 2 Then a = {f, EventArgs.Empty}
        Return mi.Invoke(f, a)
    End Function

    ' Fills a form's fields (name, value pairs: a code list by code, a date, a check box, an item of a
    ' check list to tick, a text) as the user does, each one validated when it is left.
    Private Sub Vnesi(ByVal f As Form, ByVal ParamArray polinja() As Object)
        For i As Integer = 0 To polinja.Length - 1 Step 2
            Dim k As Control = DirectCast(Pokreni.Clen(f, CStr(polinja(i))), Control)
            If TypeOf k Is OpstBridanoComboBox Then
                DirectCast(k, OpstBridanoComboBox).NajdiPrikazi(CStr(polinja(i + 1)), "")
            ElseIf TypeOf k Is DateTimePicker Then
                DirectCast(k, DateTimePicker).Value = CDate(polinja(i + 1))
            ElseIf TypeOf k Is CheckBox Then
                DirectCast(k, CheckBox).Checked = CBool(polinja(i + 1))
            ElseIf TypeOf k Is CheckedListBox Then
                DirectCast(k, CheckedListBox).SetItemChecked(CInt(polinja(i + 1)), True)
            Else
                k.Text = CStr(polinja(i + 1))
            End If
            Povikaj(k, "OnValidating", New System.ComponentModel.CancelEventArgs())
            Povikaj(k, "OnValidated", EventArgs.Empty)
        Next
    End Sub

    ' A report form of a menu key, filled, shown on the screen: the rows in the grid.
    Private Function Izvestaj(ByVal kluc As String, ByVal ParamArray polinja() As Object) As DataTable
        Dim t As DataTable = Nothing
        VoProgramot(Sub(f)
                        Vnesi(f, polinja)
                        DirectCast(Pokreni.Clen(f, "btnEkran"), RadioButton).Checked = True
                        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                        Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
                        Assert.IsTrue(v IsNot Nothing, kluc & " shown")
                        t = ReportTests.Redovi(v)
                        v.Close()
                    End Sub, kluc)
        Return t
    End Function

    ' Sets a mask's key. Under Mono, MaskObukiVrab's refresh after a load throws when it puts a date's
    ' full ToString into a DateTimePicker's Text (Mono parses it with the short date pattern only), so
    ' the mask does not show the attendees it loads; the header is loaded by then.
    Private Sub Kluc(ByVal postavi As Action)
        Try
            postavi()
        Catch ex As FormatException
        End Try
    End Sub

    Private Function Zapisi(ByVal t As DataTable, ByVal kolona As String) As String
        Return String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) Convert.ToString(r(kolona))))
    End Function

    Private ReadOnly Godina2031 As Object() = {#1/1/2031#, #12/31/2031#}

    ' a-zdravpreglvrab: two examinations of Ana are saved and one changed; one with an unknown provider is refused.
    Public Sub TestZdravPreglVrab()
        VoProgramot(Sub(f)
                        Dim b As BazaZdravPreglVrab = DirectCast(Pokreni.Clen(f, "MojZdravPreglVrab"), BazaZdravPreglVrab)
                        For Each d As Object In {#5/10/2031#, #6/10/2031#, #5/10/2031#, #7/10/2031#}
                            b.Sif_Rabot = "5101" : b.Datum = CDate(d)
                            b.Tip_Pregl = "S" : b.Sifra_Kup = If(CDate(d).Month = 7, "99", "51") : b.Zaklucok = "sposoben " & b.SostObj.ToString()
                            DirectCast(f, MaskOpst).PotvrdiBezClick()
                        Next
                        Assert.AreEqual("2031-05-10:sposoben DefiniranOdBaza,2031-06-10:sposoben DefiniranNov", CStr(Vred("SELECT GROUP_CONCAT(DATE(Datum), ':', Zaklucok ORDER BY Datum) FROM ZdravPreglVrab WHERE Sif_Rabot = 5101")), "saved, changed, refused")
                    End Sub, "a-zdravpreglvrab")
    End Sub

    ' a-obukivrab: a training with two attendees; one listing the same employee twice is refused.
    Public Sub TestObukiVrab()
        VoProgramot(Sub(f)
                        Dim b As BazaObukiVrab = DirectCast(Pokreni.Clen(f, "MojObukiVrab"), BazaObukiVrab)
                        Dim dg As DataGridView = DirectCast(Pokreni.Clen(f, "dgObukaVrab"), DataGridView)
                        For Each sif As Integer In {5101, 5102}
                            Kluc(Sub() b.Sif_Obuka = sif)
                            dg.Rows.Clear()
                            b.Ime_Obuka = "Excel " & sif : b.Datum_Od = #3/1/2031# : b.Datum_Do = #3/2/2031# : b.Vrsel_Obuka = "Firma X" : b.Sif_TipObuka = "51"
                            dg.Rows.Add("5101", "", "5", "odlicno")
                            dg.Rows.Add(If(sif = 5101, "5102", "5101"), "", "4", "")
                            DirectCast(f, MaskOpst).PotvrdiBezClick()
                        Next
                        Dim c As New BazaObukiVrab, g As New Greski
                        Assert.IsTrue(c.Podigni(5101, PodigniOpcii.Postoecki, g) AndAlso c.Stavki.Length = 2, "attendees loaded")
                        Assert.AreEqual("Boris Ilievski", c.Stavki(1).Ime_Rabot, "attendee name")
                        Assert.AreEqual("5101:5101,5101:5102", CStr(Vred("SELECT GROUP_CONCAT(Sif_Obuka, ':', Sif_Rabot ORDER BY Sif_Obuka, Sif_Rabot) FROM ObukiVrabSta WHERE Sif_Obuka IN (5101, 5102)")), "attendees")
                    End Sub, "a-obukivrab")
    End Sub

    ' a-resenijavrab: a leave decision (type O) and a position decision (type R) are confirmed, and their
    ' Word documents written with the filled values (the leave's working days by the work calendar); the
    ' position decision moves Ana to position 52; an older decision of that type is refused; deleting the
    ' latest one moves her back.
    Public Sub TestResenijaVrab()
        VoProgramot(Sub(f)
                        Dim Resenie = Sub(broj As String, tip As String, polinja() As Object)
                                          Vnesi(f, "txtBroj_Resenie", broj)
                                          Vnesi(f, "txtSif_Rabot", "5101", "lstTip", tip)
                                          Vnesi(f, {"txtFile_Resenie", "R" & broj, "txtDatum_Od", #7/5/2032#, "txtZabeleska", "Zabeleska " & broj}.Concat(polinja).ToArray())
                                          DirectCast(f, MaskOpst).PotvrdiBezClick()
                                      End Sub
                        Resenie("5101", "51", {"txtDatum_Do", #7/16/2032#, "txtZa_Godina", "2032"})
                        Resenie("5103", "52", {"txtSif_RabMesNov", "52"})
                        Resenie("5102", "52", {"txtSif_RabMesNov", "52"})
                        Povikaj(f, "OdPocetok")
                        Assert.AreEqual("5101,5103", CStr(Vred("SELECT GROUP_CONCAT(Broj_Resenie ORDER BY Broj_Resenie) FROM ResenijaVrab WHERE Sif_Rabot = 5101")), "older decision refused")
                        Assert.AreEqual(52, CInt(Vred("SELECT Sif_RabMesto FROM Rabotnik WHERE Sifra_Rab = 5101")), "moved to position 52")
                        For Each r As String() In {New String() {"5101", "cmdResGodOdmor_Click"}, New String() {"5103", "cmdResRabMes_Click"}}
                            Vnesi(f, "txtBroj_Resenie", r(0))
                            Vnesi(f, "txtSif_Rabot", "5101")
                            Povikaj(f, r(1))
                        Next
                        Dim o As String = IO.File.ReadAllText(Papka & "hr/Resenija/R5101.doc")
                        For Each t As String In {"Broj: 5101", "Ana Petrova (sifra 5101)", "za 2032 godina vo traenje od 9 rabotni dena, od 05.07.2032 do 16.07.2032", "na 19.07.2032", "Zabeleska 5101"}
                            Assert.IsTrue(o.Contains(t), "leave decision: " & t & " in " & o)
                        Next
                        Dim rm As String = IO.File.ReadAllText(Papka & "hr/Resenija/R5103.doc")
                        Assert.IsTrue(rm.Contains("od rabotnoto mesto Referent") AndAlso rm.Contains("na rabotnoto mesto Sef od 05.07.2032"), "position decision: " & rm)
                        Vnesi(f, "txtBroj_Resenie", "5103")
                        Povikaj(f, "cmdBrisi_Click")
                        Assert.AreEqual(51, CInt(Vred("SELECT Sif_RabMesto FROM Rabotnik WHERE Sifra_Rab = 5101")), "moved back")
                        ' From one decision to another by its number (as the code box's next and previous do).
                        Dim res As New BazaResenijaVrab, g As New Greski
                        res.Broj_Resenie = 5101
                        Assert.IsTrue(res.Podigni("5150", PodigniOpcii.Postoecki, g) AndAlso res.Sif_Rabot = "5102", "decision 5150 loaded, employee " & res.Sif_Rabot)
                        ' A contract typed with an end date, then left with none by the box, is saved; the next decision starts
                        ' with today's end date, not that one.
                        Vnesi(f, "txtBroj_Resenie", "5151")
                        Vnesi(f, "txtSif_Rabot", "5102", "lstTip", "53")
                        Vnesi(f, "txtDatum_Od", #1/5/2032#, "txtDatum_Do", #6/30/2032#, "chDatPraz", True)
                        DirectCast(f, MaskOpst).PotvrdiBezClick()
                        Assert.AreEqual("-", CStr(Vred("SELECT IFNULL(CAST(DATE(Datum_Do) AS CHAR), '-') FROM ResenijaVrab WHERE Broj_Resenie = 5151")), "saved with no end date")
                        Assert.AreEqual(Date.Today, DirectCast(Pokreni.Clen(f, "txtDatum_Do"), DateTimePicker).Value.Date, "end date of the next decision")
                    End Sub, "a-resenijavrab")
    End Sub

    ' a-clensemejstvo: Ana's family members typed in the grid, numbered as they are added (the sex m taken as M, the
    ' registration date typed as text); two members of one name are refused; the second renamed, both are saved; the
    ' ZO-1 print shows both.
    Public Sub TestClenSemejstvo()
        Podatoci()
        Dim f As MaskOpst = Nothing, g As DataGridView = Nothing
        Pokreni.VoMaska(Of MaskClenSemejstvo)("a-clensemejstvo", "txtSifra", Sub(m)
                                                                              f = m
                                                                              g = DirectCast(Pokreni.Clen(m, "dgClenovi"), DataGridView)
                                                                          End Sub,
                        Sub()
                            Assert.AreEqual("1 Ivan M sin 2031-02-01,2 Elena @ cerka -", CStr(Vred("SELECT GROUP_CONCAT(RbrClen, ' ', Ime_Clen, ' ', Pol, ' ', Srodstvo, ' ', IFNULL(DATE(DatumPrijava), '-') ORDER BY RbrClen) FROM ClenSemejstvo WHERE Sif_Rabot = 5101")), "saved")
                            Vnesi(f, "txtSifra", "5101")
                            Povikaj(f, "cmdPecPrijavaOdjava_Click")
                            Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
                            Assert.AreEqual("Ivan,Elena", Zapisi(v.dsTek.Tables(0), "Ime_Clen"), "ZO-1")
                            v.Close()
                        End Sub,
                        Pokreni.Kluci("5101{TAB}"), Pokreni.Klik(Function() g, 1, 0), Pokreni.Kluci("Ivan{ENTER}0101015450003{ENTER}m{ENTER}sin{ENTER}01012015{ENTER}{ENTER}01.02.2031{ENTER}"),
                        Pokreni.Klik(Function() g, 1, 1), Pokreni.Kluci("Ivan{ENTER}0101017455002{ENTER}z{ENTER}cerka"), Pokreni.Klik(Function() g, 1, 0),
                        Pokreni.Pritisni(Function() f, "cmdPotv"), Pokreni.Odgovori("Ista vrednost"), Pokreni.Klik(Function() g, 1, 1), Pokreni.Kluci("Elena{TAB}"),
                        Pokreni.Pritisni(Function() f, "cmdPotv"))
    End Sub

    ' a-rabzadolzoprema: two items handed to Ana; the same item twice is refused.
    Public Sub TestRabZadolzOprema()
        VoProgramot(Sub(f)
                        Dim dg As DataGridView = DirectCast(Pokreni.Clen(f, "dgOprema"), DataGridView)
                        For Each dvojno As Boolean In {True, False}
                            Vnesi(f, "txtSif_Rabot", "5101", "txtDatum_Od", #2/1/2031#)
                            dg.Rows.Add("A51", "", 1, "SN-1", 50000, #2/1/2034#)
                            dg.Rows.Add(If(dvojno, "A51", "A52"), "", 2, "SN-2", 12000, #2/1/2033#)
                            DirectCast(f, MaskOpst).PotvrdiBezClick()
                            dg.Rows.Clear()
                        Next
                        Assert.AreEqual("A51 Laptop 2034-02-01,A52 Telefon 2033-02-01", CStr(Vred("SELECT GROUP_CONCAT(z.Sif_Oprema, ' ', o.Ime, ' ', DATE(z.DatumProcenka) ORDER BY z.Sif_Oprema) FROM RabZadolzOprema z JOIN Oprema o ON o.Sif_Oprema = z.Sif_Oprema WHERE Sif_Rabot = 5101")), "items")
                        ' Loaded again, every item deleted and saved: none is left.
                        Vnesi(f, "txtSif_Rabot", "5101", "txtDatum_Od", #2/1/2031#)
                        Assert.AreEqual(2, dg.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow), "items loaded")
                        dg.Rows.Clear()
                        DirectCast(f, MaskOpst).PotvrdiBezClick()
                        Assert.AreEqual(0, CInt(Vred("SELECT COUNT(*) FROM RabZadolzOprema WHERE Sif_Rabot = 5101")), "items deleted")
                    End Sub, "a-rabzadolzoprema")
    End Sub

    ' a-evalrabot: Ana's evaluation typed in the grid: a grade of 9 for a criterion allowed 1 to 5 is refused when the
    ' cell is left with Enter and typed again; the same criterion twice is refused when saved; corrected to a text
    ' criterion, both are saved.
    Public Sub TestEvalRabot()
        Podatoci()
        Dim f As MaskOpst = Nothing, g As DataGridView = Nothing
        Pokreni.VoMaska(Of MaskEvalRabot)("a-evalrabot", "txtSif_Rabot", Sub(m)
                                                                          f = m
                                                                          g = DirectCast(Pokreni.Clen(m, "dgEval"), DataGridView)
                                                                      End Sub,
                        Sub() Assert.AreEqual("51:4.0000:Sef,52:B:Sef", CStr(Vred("SELECT GROUP_CONCAT(Sif_KritEval, ':', IFNULL(OcenaC, OcenaN), ':', Ocenuvac ORDER BY Sif_KritEval) FROM EvalRabot WHERE Sif_Rabot = 5101")), "scores"),
                        Pokreni.Kluci("5101{TAB}"), Pokreni.So(Of MaskEvalRabot)(Sub(m) DirectCast(Pokreni.Clen(m, "txtDatum_Eval"), DateTimePicker).Value = #6/1/2031#),
                        Pokreni.Kluci("{TAB}"), Pokreni.Klik(Function() g, 0, 0), Pokreni.Kluci("51{ENTER}9{ENTER}"), Pokreni.Zatvori(Of IzborPrazen)(),
                        Pokreni.Kluci("4{ENTER}Sef{ENTER}51{ENTER}3{ENTER}Sef"), Pokreni.Pritisni(Function() f, "cmdPotv"), Pokreni.Odgovori("Ist kriterium"),
                        Pokreni.Klik(Function() g, 0, 1), Pokreni.Kluci("52{ENTER}B{ENTER}"), Pokreni.Pritisni(Function() f, "cmdPotv"))
    End Sub

    ' a-evpotrabot: two staffing needs; one for an unknown company is refused by the database.
    Public Sub TestEvPotRabot()
        VoProgramot(Sub(f)
                        For Each r As String() In {New String() {"5101", "51"}, New String() {"5102", "51"}, New String() {"5103", "99"}}
                            Vnesi(f, "txtBroj_Ev", r(0))
                            Vnesi(f, "txtDatum", #5/5/2031#, "txtBroj_Rabot", "2", "txtStatus", "R", "txtSts_Pripravnik", "N", "txtSifra_Firma", r(1), "txtOpis", "Potreba " & r(0))
                            DirectCast(f, MaskOpst).PotvrdiBezClick()
                        Next
                        Assert.AreEqual("5101 51 Potreba 5101,5102 51 Potreba 5102", CStr(Vred("SELECT GROUP_CONCAT(Broj_Ev, ' ', Sifra_Firma, ' ', Opis ORDER BY Broj_Ev) FROM EvPotRabot WHERE Broj_Ev BETWEEN 5101 AND 5103")), "saved")
                    End Sub, "a-evpotrabot")
    End Sub

    ' a-gododmori: Ana's leave for 2032 typed in the grid: a period outside the year is refused; typed over, a period
    ' gets its working days by the work calendar (Saturdays, Sundays and the 6th off); a second period, left with the
    ' mouse, adds to the used days shown; F8 with a note still in edit saves and resets; the Word leave decision under
    ' C:\GodOdmori (the exe folder's C: folder under Mono) lists them; asked for again, the decision is found there;
    ' F2 with a new period in edit resets, unsaved.
    Public Sub TestGodOdmor()
        Podatoci()
        IO.File.Delete(Papka & "C:/GodOdmori/2032_5101_Ana Petrova.doc")
        Dim f As MaskOpst = Nothing, g As DataGridView = Nothing, iskoristeni As String = ""
        Dim godina As Func(Of Boolean) = Pokreni.So(Of MaskGodOdmor)(Sub(m) Pokreni.Clen(m, "txtGodina").Text = "2032")
        Pokreni.VoMaska(Of MaskGodOdmor)("a-gododmori", "txtSif_Rabot", Sub(m)
                                                                         f = m
                                                                         g = DirectCast(Pokreni.Clen(m, "dgGodOdmor"), DataGridView)
                                                                     End Sub,
                        Sub()
                            Assert.AreEqual("14", iskoristeni, "used days shown")
                            Assert.AreEqual(3, Pokreni.Poraki.Count, "messages: " & String.Join(" | ", Pokreni.Poraki))
                            Assert.AreEqual("20:2032-07-05 9 Leto,20:2032-08-02 5 ", CStr(Vred("SELECT GROUP_CONCAT(g.Sleduva, ':', DATE(s.DatumOd), ' ', s.Iskoristeno, ' ', IFNULL(s.Zabeleska, '') ORDER BY s.DatumOd) FROM GodOdmor g JOIN GodOdmorS s ON s.ID = g.ID WHERE g.Sif_Rabot = 5101")), "periods")
                            Dim d As String = IO.File.ReadAllText(Papka & "C:/GodOdmori/2032_5101_Ana Petrova.doc")
                            Assert.IsTrue(d.Contains("Ana Petrova (sifra 5101)") AndAlso d.Contains("05.07.2032 - 16.07.2032: 9 rabotni dena") AndAlso d.Contains("Sleduvaat denovi odmor: 20"), "leave decision: " & d)
                            Assert.IsTrue(Pokreni.Poraki.Last().Contains("vekje postoi"), "asked again: " & String.Join(" | ", Pokreni.Poraki))
                        End Sub,
                        Pokreni.Kluci("5101{TAB}"), godina, Pokreni.Kluci("{TAB}20{TAB}"), Pokreni.Klik(Function() g, 1, 0), Pokreni.Kluci("28122032{ENTER}04012033{ENTER}"),
                        Pokreni.Pritisni(Function() f, "cmdPotv"), Pokreni.Odgovori(""), Pokreni.Klik(Function() g, 1, 0), Pokreni.Kluci("05072032{ENTER}16072032{ENTER}1{ENTER}{ENTER}02082032{ENTER}06082032"),
                        Pokreni.Klik(Function() g, 5, 0), Pokreni.So(Of MaskGodOdmor)(Sub(m) iskoristeni = Pokreni.Clen(m, "lblIskoristeni").Text), Pokreni.Kluci("Leto"), Pokreni.So(Of MaskGodOdmor)(Sub(m) Pokreni.Kucaj(m, Keys.F8)),
                        Pokreni.Kluci("5101{TAB}"), Pokreni.So(Of MaskGodOdmor)(Sub(m) Pokreni.Clen(m, "txtGodina").Text = "2032"), Pokreni.Kluci("{TAB}"),
                        Pokreni.Pritisni(Function() f, "cmdResGodOdmor"), Pokreni.ZatvoriPoraka(False), Pokreni.Pritisni(Function() f, "cmdResGodOdmor"), Pokreni.ZatvoriPoraka(False),
                        Pokreni.Klik(Function() g, 1, 2), Pokreni.Kluci("01092032"), Pokreni.So(Of MaskGodOdmor)(Sub(m) Pokreni.Kucaj(m, Keys.F2)))
    End Sub

    ' a-potvrdav: Ana's salary certificate for 2032/01-03 in Word (template mode), one line per month.
    Public Sub TestPotvrda()
        Pokreni.Sql("UPDATE KonfPL SET potvplodtemplate = 'D'")
        Try
            VoProgramot(Sub(f)
                            Vnesi(f, "lstSifra_Firma", "51", "txtRabot", "5101", "txtDatOd", "2032/01", "txtDatDo", "2032/03", "txtFile_Potvrda", "P5101", "txtZabeleska", "Za banka")
                            Povikaj(f, "cmdPotvPlata_Click")
                        End Sub, "a-potvrdav")
        Finally
            Pokreni.Sql("UPDATE KonfPL SET potvplodtemplate = ''")
        End Try
        Dim d As String = IO.File.ReadAllText(Papka & "C:/Potvrdi/P5101.doc")
        For Each t As String In {"Firma 51", "Ana Petrova (sifra 5101) e vraboten od 01.01.2020", "Referent", "2032/01 - 2032/03", "Januari  / 2032", "Mart     / 2032", "Za banka"}
            Assert.IsTrue(d.Contains(t), "certificate: " & t & " in " & d)
        Next
        Assert.IsTrue(d.Contains("Vkupno: " & (93000D).ToString("N2")) AndAlso d.Contains("Prosecna plata: 31000"), "total and average: " & d)
    End Sub

    ' The HR reports, each from its menu key, on the data of Boris (5102).
    Public Sub TestDosieVrab()
        Dim t As DataTable = Izvestaj("a-dosievrab", "txtSifra_Rab", "5102", "txtDatum_Od", Godina2031(0), "txtDatum_Do", Godina2031(1), "chBezEval", True)
        Assert.AreEqual("Staz,Dogovor,Zdravstven pregled,Obuka,Oprema,Godisen odmor", Zapisi(t, "Opis"), "events by date, without evaluations")
    End Sub

    Public Sub TestIzvKadrovo()
        Dim t As DataTable = Izvestaj("a-izvkadrovo", "txtSifra_Rab", "5102", "lstRabotnik", 1)
        ' The grid lays the rows out by pl_Kadrovo.xml, the columns the form wrote.
        Dim r As DataRow() = t.Select("ImeRab <> ''")
        Assert.AreEqual("1Boris Ilievski Pogon Sef", r.Length & r(0)("ImeRab").ToString() & " " & r(0)("ImeORG").ToString() & " " & r(0)("Ime_RabMesto").ToString(), "staff row")
        Assert.IsTrue(IO.File.ReadAllText(Papka & "pl_Kadrovo.xml").Contains("ImeId=""ImeRab"""), "columns file")
        ' The description of "Raboten odnos" reads whole in its label.
        VoProgramot(Sub(f)
                        Dim l As Label = DirectCast(Pokreni.Clen(f, "lblOpisRabOdnos"), Label)
                        Assert.IsTrue(TextRenderer.MeasureText(l.Text, l.Font).Width <= l.Width, l.Text & " in " & l.Width)
                    End Sub, "a-izvkadrovo")
    End Sub

    Public Sub TestPreglZdravPregl()
        Assert.AreEqual("5102", Zapisi(Izvestaj("a-preglzdravpregl", "lstSifra_Firma", "51", "txtDatum", Godina2031(0), "txtDatum1", Godina2031(1)), "Sif_rabot"), "examinations")
        Dim t As DataTable = Izvestaj("a-preglzdravpregl", "lstSifra_Firma", "51", "txtDatum", #1/1/2033#, "txtDatum1", #12/31/2033#, "chSlPregl", True)
        Assert.AreEqual("5102 " & #2/1/2033#.ToString(), Zapisi(t, "Sif_rabot") & " " & Zapisi(t, "SledenDatum"), "next examination after 24 months")
    End Sub

    Public Sub TestPreglObukiVrab()
        Dim t As DataTable = Izvestaj("a-preglobukivrab", "lstSifra_Firma", "51", "txtDatum_Od", Godina2031(0), "txtDatum_Do", Godina2031(1))
        Assert.AreEqual("Bezbednost Boris Ilievski 4", Zapisi(t, "Ime_Obuka") & " " & Zapisi(t, "ImeRab") & " " & Zapisi(t, "Ocena"), "training")
    End Sub

    Public Sub TestPreglResVrab()
        Dim t As DataTable = Izvestaj("a-preglresvrab", "lstSifra_Firma", "51", "txtDatOd", Godina2031(0), "txtDatDo", Godina2031(1))
        Assert.AreEqual("5150 Dogovor", Zapisi(t, "Broj_Resenie") & " " & Zapisi(t, "Ime_TipResVrab"), "decisions")
    End Sub

    Public Sub TestPodgRabZadolzOprema()
        Dim t As DataTable = Izvestaj("a-podgrabzadolzoprema", "lstSifra_Firma", "51", "txtDatum_Od", Godina2031(0), "txtDatum_Do", Godina2031(1))
        Assert.AreEqual("5102 Telefon 01.04.2033", Zapisi(t, "Sif_Rabot") & " " & Zapisi(t, "Ime") & " " & Zapisi(t, "DatumProcenka"), "equipment")
    End Sub

    Public Sub TestPregClenovi()
        Dim t As DataTable = Izvestaj("a-pregclenovi", "lstSifra_Firma", "51", "txtGodiniDo", "18")
        Assert.AreEqual("Marija", Zapisi(t, "Ime_Clen"), "members under 18")
    End Sub

    Public Sub TestPodgEvalRabot()
        Dim t As DataTable = Izvestaj("a-podgevalrabot", "lstSifra_Firma", "51", "txtDatum_Eval", Godina2031(0), "txtDatum_Do", Godina2031(1))
        Assert.AreEqual("51:3,52:B", String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) r("Sif_KritEval").ToString() & ":" & If(IsDBNull(r("OcenaC")), CDec(r("OcenaN")).ToString("0"), r("OcenaC").ToString()))), "averages")
        ' In KS the evaluations (filtered) preview in their KS layout.
        Dim z As String = ""
        VoProgramot(Sub(f)
                        TekParam.Drzava = "KS"
                        Try
                            Vnesi(f, "lstSifra_Firma", "51", "txtDatum_Eval", Godina2031(0), "txtDatum_Do", Godina2031(1), "chFiltriraj", True)
                            DirectCast(Pokreni.Clen(f, "btnPreview"), RadioButton).Checked = True
                            DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                        Finally
                            TekParam.Drzava = "MK"
                        End Try
                        Dim v As IzvPreglOpst = Pokreni.Forma(Of IzvPreglOpst)()
                        z = DirectCast(Pokreni.Clen(Pokreni.Clen(v, "crViewer"), "txtZaglavie"), TextBox).Lines(0)
                        v.Close()
                    End Sub, "a-podgevalrabot")
        Assert.IsTrue(z.EndsWith("plEvalRabotOsnKS"), "KS layout: " & z)
    End Sub

    Public Sub TestPregDogVrab()
        Dim t As DataTable = Izvestaj("a-pregdogvrab", "lstSifra_Firma", "51", "txtDatOd", #12/1/2031#, "txtDatDo", #12/31/2031#)
        Assert.AreEqual("D-5102", Zapisi(t, "Broj_Dogovor"), "contracts ending")
    End Sub

    Public Sub TestPregEvPotRabot()
        Dim t As DataTable = Izvestaj("a-pregevpotrabot", "lstSifra_Firma", "51", "txtDatum_Od", Godina2031(0), "txtDatum_Do", Godina2031(1))
        Assert.AreEqual("5150 Sef", Zapisi(t, "Broj_Ev") & " " & Zapisi(t, "Ime_RabMesto"), "staffing needs")
    End Sub

    Public Sub TestPecResVrab()
        Dim t As DataTable = Izvestaj("a-pecresvrab", "lstSifra_Firma", "51", "txtDatOd", Godina2031(0), "txtDatDo", Godina2031(1))
        Assert.AreEqual("5102 10 77", Zapisi(t, "Sifra_Rab") & " " & Zapisi(t, "Denovi") & " " & Zapisi(t, "Meseci"), "leave to print")
        ' With no company chosen the report asks for one.
        VoProgramot(Sub(f)
                        Vnesi(f, "lstSifra_Firma", "", "txtDatOd", Godina2031(0), "txtDatDo", Godina2031(1))
                        DirectCast(Pokreni.Clen(f, "cmdPrikazi"), Button).PerformClick()
                    End Sub, "a-pecresvrab")
        Assert.IsTrue(String.Join(" | ", Pokreni.Poraki).Contains("Vnesete firma."), "no company: " & String.Join(" | ", Pokreni.Poraki))
    End Sub
End Module
