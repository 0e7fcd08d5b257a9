' Sign-in through the program's start: a wrong password is refused with the server's message; the right
' one, typed into the dialog (its labels show their text), opens the main window.
Public Module SigninTests
    Public Sub TestPogresnaPaTocnaLozinka()
        Dim naslov As String = "", neispisani As String = Nothing
        Pokreni.Izvrsi(Pokreni.Najavi(Pokreni.Korisnik, "pogresna"), Pokreni.ZatvoriPoraka(),
                       Pokreni.So(Of KorNajavi)(Sub(k)
                                                    neispisani = Pokreni.Neispisani(k)
                                                    Pokreni.Kucaj(k, Pokreni.Korisnik, Keys.Enter, Pokreni.Lozinka, Keys.Enter)
                                                End Sub),
                       Pokreni.VoGlavniotProzorec(Sub(m) naslov = m.Text))
        Assert.IsTrue(Pokreni.Poraki(0).Contains("18456"), "wrong password refused: " & Pokreni.Poraki(0))
        Assert.AreEqual("", neispisani, "labels that show no text")
        Assert.IsTrue(naslov <> "", "main window shown")
        Assert.AreEqual(Pokreni.Korisnik, modPrv.ImeNaUserot, "signed-in user")
    End Sub
End Module
