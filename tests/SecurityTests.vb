' Password change, password expiry and rights, through the program's start and its dialogs.
Public Module SecurityTests
    Private Sub NovKorisnik(ByVal ime As String, ByVal grupa As String)
        Pokreni.Sql("DROP USER IF EXISTS '" & ime & "'@'127.0.0.1'; CREATE USER '" & ime & "'@'127.0.0.1' IDENTIFIED BY 'stara1';" &
                    "CREATE ROLE IF NOT EXISTS " & grupa & "; GRANT ALL PRIVILEGES ON wtrg.* TO " & grupa & ";" &
                    "GRANT ALL PRIVILEGES ON wtrg.* TO '" & ime & "'@'127.0.0.1'; GRANT " & grupa & " TO '" & ime & "'@'127.0.0.1';" &
                    "SET DEFAULT ROLE " & grupa & " FOR '" & ime & "'@'127.0.0.1';")
    End Sub

    ' a-password: a new password shorter than Konfig DolzinaPassword is refused, a valid one is set;
    ' one typed with a space after it is set as the sign-in sends it, trimmed.
    Public Sub TestPromenaLozinka()
        NovKorisnik("test_loz", "ADMINI")
        Pokreni.Izvrsi(Pokreni.Najavi("test_loz", "stara1"),
                       Pokreni.Posle(Sub() MeniAktSite.MeniAkt("a-password")), Pokreni.Lozinki(Of PromLozinka)("stara1", "ab"),
                       Pokreni.ZatvoriPoraka(),
                       Pokreni.Posle(Sub() MeniAktSite.MeniAkt("a-password")), Pokreni.Lozinki(Of PromLozinka)("stara1", "nova12"),
                       Pokreni.ZatvoriPoraka(), Pokreni.Kraj())
        Assert.AreEqual(2, Pokreni.Poraki.Count, "two notices")
        Assert.IsTrue(Pokreni.Poraki(0).Contains(DolzinaPassword.ToString), "short password refused: " & Pokreni.Poraki(0))
        Pokreni.Izvrsi(Pokreni.Najavi("test_loz", "nova12"),
                       Pokreni.Posle(Sub() MeniAktSite.MeniAkt("a-password")), Pokreni.Lozinki(Of PromLozinka)("nova12", "nova34 "),
                       Pokreni.ZatvoriPoraka(), Pokreni.Kraj())
        Pokreni.Izvrsi(Pokreni.Najavi("test_loz", "nova34 "), Pokreni.Kraj())
    End Sub

    ' 1 to 4 days left: the program offers the change before the main window opens; the lifetime
    ' starts again with the new password, so the next sign-in asks again, and declining goes on.
    Public Sub TestLozinkaIstekuva()
        NovKorisnik("test_ist", "ADMINI")
        Pokreni.Sql("ALTER USER 'test_ist'@'127.0.0.1' PASSWORD EXPIRE INTERVAL 3 DAY;")
        Pokreni.Izvrsi(Pokreni.Najavi("test_ist", "stara1"), Pokreni.ZatvoriPoraka(True),
                       Pokreni.Lozinki(Of PromLozinka)("stara1", "nova12"), Pokreni.ZatvoriPoraka(),
                       Pokreni.Najavi("test_ist", "nova12"), Pokreni.ZatvoriPoraka(False), Pokreni.Kraj())
        Assert.IsTrue(Pokreni.Poraki(0).Contains("3"), "days left shown: " & Pokreni.Poraki(0))
        Assert.AreEqual(3, Pokreni.Poraki.Count, "asked, changed, asked again")
    End Sub

    ' An expired password must be changed at sign-in (18488), then the new one signs in; a short one
    ' padded with spaces to Konfig DolzinaPassword is refused.
    Public Sub TestIstecenaLozinka()
        NovKorisnik("test_exp", "ADMINI")
        Pokreni.Sql("ALTER USER 'test_exp'@'127.0.0.1' PASSWORD EXPIRE;")
        Pokreni.Izvrsi(Pokreni.Najavi("test_exp", "stara1"), Pokreni.Lozinki(Of PromLozinkaIstecena)(Nothing, "ab  "), Pokreni.ZatvoriPoraka(),
                       Pokreni.Lozinki(Of PromLozinkaIstecena)(Nothing, "nova12"),
                       Pokreni.Najavi("test_exp", "nova12"), Pokreni.Kraj())
    End Sub

    ' A group without the right to a key is refused its form; the seeded group opens it.
    Public Sub TestPravaNaGrupa()
        NovKorisnik("test_prav", "OGRANICENI")
        Pokreni.Sql("REPLACE INTO Privilegii (Sifra_GrKor, Operacija, Gener_Moze, Vnes, Izmena, Brisenje, Pregled) VALUES ('OGRANICENI', 'a-banki', 'N', 'N', 'N', 'N', 'N');")
        Dim odbien, otvoren As Form
        Pokreni.Izvrsi(Pokreni.Najavi("test_prav", "stara1"), Pokreni.Posle(Sub() odbien = MeniAktSite.MeniAkt("a-banki")),
                       Pokreni.ZatvoriPoraka(), Pokreni.Kraj())
        Pokreni.VoProgramot(Sub(m) otvoren = MeniAktSite.MeniAkt("a-banki"))
        Assert.IsTrue(odbien Is Nothing, "refused")
        Assert.IsTrue(TypeOf otvoren Is MaskBanki, "opened for the seeded group")
    End Sub
End Module
