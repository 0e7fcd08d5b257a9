' Sign-in through the program's start: a wrong password is refused with the server's message, the right
' one opens the main window.
Public Module SigninTests
    Public Sub TestPogresnaPaTocnaLozinka()
        Dim naslov As String = ""
        Pokreni.Izvrsi(Pokreni.Najavi(Pokreni.Korisnik, "pogresna"), Pokreni.ZatvoriPoraka(), Pokreni.Najavi(),
                       Pokreni.VoGlavniotProzorec(Sub(m) naslov = m.Text))
        Assert.IsTrue(Pokreni.Poraki(0).Contains("18456"), "wrong password refused: " & Pokreni.Poraki(0))
        Assert.IsTrue(naslov <> "", "main window shown")
        Assert.AreEqual(Pokreni.Korisnik, modPrv.ImeNaUserot, "signed-in user")
    End Sub
End Module
