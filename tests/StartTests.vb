' The start chain through the program's own start: the main window in the program variants, forms opened
' from the menu, the tiles, the toolbar and the left menu, about/options/end, log-off/on and the idle lock.
Imports System.Reflection

Public Module StartTests
    ' The main menu's item with this key, searched through the submenus; in Mono's copies of the menu
    ' (no Tag) the item with its caption.
    Private Function Stavka(ByVal stavki As Menu.MenuItemCollection, ByVal kluc As String) As MenuItem
        For Each s As MenuItem In stavki
            If kluc.Equals(s.Tag) OrElse s.Tag Is Nothing AndAlso s.Text = MeniAktSite.MeniMapIme(kluc) Then Return s
            Dim d As MenuItem = Stavka(s.MenuItems, kluc)
            If d IsNot Nothing Then Return d
        Next
        Return Nothing
    End Function

    Private Function Stavka(ByVal m As mdiPrv, ByVal kluc As String) As MenuItem
        Return Stavka(m.Menu.MenuItems, kluc)
    End Function

    ' The controls of type T inside c (the tiles of the tile menu, the links of the left menu).
    Private Function Kontroli(Of T As Control)(ByVal c As Control) As List(Of T)
        Dim l As New List(Of T)
        For Each d As Control In c.Controls
            If TypeOf d Is T Then l.Add(DirectCast(d, T))
            l.AddRange(Kontroli(Of T)(d))
        Next
        Return l
    End Function

    Private Function Plocka(ByVal m As mdiPrv, ByVal tekst As String) As Button
        Return Kontroli(Of Button)(DirectCast(Clen(m, "TRG_Meni"), Form)).Find(Function(b) b.Text = tekst OrElse tekst.Equals(b.Tag))
    End Function

    ' What a user's click on a control raises (a toolbar button, a link).
    Private Sub Klikni(ByVal c As Control, ByVal nastan As String, ByVal e As EventArgs)
        c.GetType().GetMethod(nastan, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ' Menu, tiles and toolbar of every variant (KonfPL programopciimenija): payroll (P), personnel (K),
    ' both (2) and working time (R), payroll for SR and KS; the left panel starts closed. The jobs once in
    ' no menu are in the menus of their variants, not in the tiles.
    Public Sub TestVarijanti()
        Dim kluci As New Dictionary(Of String, String)
        Try
            For Each v As String In {"P", "K", "2", "R", "PSR", "PKS"}
                Pokreni.Sql("UPDATE KonfPL SET programopciimenija = '" & v(0) & "', drzava = '" & If(v.Length > 1, v.Substring(1), "MK") & "';")
                Pokreni.VoProgramot(Sub(m)
                                        Dim k As String = "|"
                                        For Each s As MenuItem In m.Menu.MenuItems
                                            For Each d As MenuItem In s.MenuItems
                                                If d.Tag IsNot Nothing Then k &= "m:" & CStr(d.Tag) & "|"
                                                Assert.IsTrue(d.Text <> "", "caption of " & CStr(d.Tag))
                                            Next
                                        Next
                                        For Each b As Button In Kontroli(Of Button)(DirectCast(Clen(m, "TRG_Meni"), Form))
                                            k &= "p:" & CStr(b.Tag) & "|"
                                        Next
                                        For Each b As ToolBarButton In DirectCast(Clen(m, "tlbPrv"), ToolBar).Buttons
                                            If b.Tag IsNot Nothing Then k &= "t:" & CStr(b.Tag) & "|"
                                        Next
                                        ' The run's regional format (LANG of tests/run.sh and start.sh) is the one the program asks for.
                                        Assert.IsTrue(Not m.sbpPrv.Text.StartsWith("Proveri"), "status: " & m.sbpPrv.Text)
                                        ' Mono keeps a window at least 1 pixel wide.
                                        Assert.IsTrue(m.Controls.Contains(m.pnlLevoPrv) AndAlso m.pnlLevoPrv.Width <= 1, "left panel closed")
                                        kluci(v) = k
                                    End Sub)
            Next
        Finally
            Pokreni.Sql("UPDATE KonfPL SET programopciimenija = '2', drzava = 'MK';")
        End Try
        For Each v As String In kluci.Keys
            Assert.IsTrue(kluci(v).Contains("|m:a-kraj|") AndAlso kluci(v).Contains("|m:a-akt-levo|") AndAlso kluci(v).Contains("|p:a-"), v & ": " & kluci(v))
        Next
        Assert.IsTrue(kluci("P").Contains("|t:a-plata|") AndAlso Not kluci("P").Contains("m:a-zdravpreglvrab"), "P: " & kluci("P"))
        Assert.IsTrue(kluci("K").Contains("|m:a-zdravpreglvrab|") AndAlso Not kluci("K").Contains("a-plata|"), "K: " & kluci("K"))
        Assert.IsTrue(kluci("2").Contains("|t:a-plata|") AndAlso kluci("2").Contains("|m:a-zdravpreglvrab|"), "2: " & kluci("2"))
        Assert.IsTrue(kluci("R").Contains("|p:a-prisutnost|") AndAlso Not kluci("R").Contains("a-rabotnici|"), "R: " & kluci("R"))
        Dim plata As String = "a-operac a-operacgr a-operaclistaart a-izrabponorma a-rabotnicikr a-zarabsiteodrab a-obrvnzarsitedopl " &
                              "a-koreksati a-korekprethstaz a-preglizrabponorma a-pregloperaclistaart a-preglfiletrezor a-spectrezor a-toplistaboled a-prosbrvrab"
        For Each vk As String In {"P", "2", "PSR", "PKS"}
            For Each k As String In (plata & If(vk = "PSR", " a-expxml", "")).Split(" "c)
                Assert.IsTrue(kluci(vk).Contains("|m:" & k & "|") AndAlso Not kluci(vk).Contains("|p:" & k & "|"), vk & ": " & k)
            Next
        Next
        For Each vk As String In {"K", "2"}
            Assert.IsTrue(kluci(vk).Contains("|m:a-pecresvrab|") AndAlso kluci(vk).Contains("|m:a-rabotnicikr|"), vk & ": " & kluci(vk))
        Next
    End Sub

    ' A form from each of the menu, a tile, the toolbar and the left menu (turned on by a-akt-levo and
    ' filled by the form that became active); closing asks twice about dropping the new records.
    Public Sub TestOtvoranje()
        Dim formi As String = "", levo As String = "", sirina As Integer
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.So(Of mdiPrv)(Sub(m)
                                Stavka(m, "a-banki").PerformClick()
                                Plocka(m, "a-opstini").PerformClick()
                                Dim tlb As ToolBar = DirectCast(Clen(m, "tlbPrv"), ToolBar)
                                For Each b As ToolBarButton In tlb.Buttons
                                    If "a-plata".Equals(b.Tag) Then Klikni(tlb, "OnButtonClick", New ToolBarButtonClickEventArgs(b))
                                Next
                                Stavka(m, "a-akt-levo").PerformClick()
                                Stavka(m, "a-zarabeden").PerformClick()
                                Application.DoEvents()
                                sirina = m.pnlLevoPrv.Width
                                For Each l As LinkLabel In Kontroli(Of LinkLabel)(m.pnlLevoPrv)
                                    levo &= CStr(l.Tag) & " "
                                    If l.Tag = "a-zarab" Then Klikni(l, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(l.Links(0)))
                                Next
                                Stavka(m, "a-akt-levo").PerformClick()
                                Assert.IsTrue(m.pnlLevoPrv.Width <= 1, "left panel off again")
                                For Each f As Form In m.MdiChildren
                                    formi &= f.GetType().Name & " "
                                Next
                            End Sub), Pokreni.Posle(Sub() Array.ForEach(modPrv.oForm.MdiChildren, Sub(f) f.Close())),
                       Pokreni.ZatvoriPoraka(), Pokreni.ZatvoriPoraka(), Pokreni.Kraj())
        Assert.IsTrue(sirina >= 110 AndAlso levo = "a-zarabsite a-zarab ", "left menu of MaskVnZarab: " & sirina & " " & levo)
        For Each f As String In {"MaskBanki", "MaskOpstini", "ObrPresmPlata", "MaskVnZarab", "MaskZarab"}
            Assert.IsTrue(formi.Contains(f & " "), f & " opened: " & formi)
        Next
    End Sub

    ' A click on Mono's close button (x) at the right end of the menu bar with a form maximized, as the main
    ' window gets it from the message loop: button down and up at that place on the screen, under the mouse.
    Private Sub KlikniX(ByVal m As mdiPrv)
        Application.DoEvents()
        Dim r As Drawing.Rectangle = Clen(Clen(Clen(Clen(m.ActiveMdiChild, "WindowManager"), "maximized_title_buttons"), "CloseButton"), "Rectangle")
        Dim xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI"), b As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
        Dim xy() As Object = {m.Handle, r.X + r.Width \ 2, r.Y + r.Height \ 2}, msg As Type = xplat.Assembly.GetType("System.Windows.Forms.Msg")
        xplat.GetMethod("MenuToScreen", b).Invoke(Nothing, xy)
        Cursor.Position = New Drawing.Point(xy(1), xy(2))
        For Each poraka As Integer In {&HA1, &HA2}
            xplat.GetMethod("PostMessage", b, Nothing, {GetType(IntPtr), msg, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {m.Handle, [Enum].ToObject(msg, poraka), IntPtr.Zero, New IntPtr(CInt(xy(2)) << 16 Or CInt(xy(1)))})
        Next
    End Sub

    ' With a form maximized the main window shows Mono's copy of its menu (merged with the form's); a job
    ' picked there opens as from the menu itself. The close button of that menu bar closes the form (asking
    ' about the new record) and the program goes on.
    Public Sub TestMeniSoMaksimiziranaForma()
        Dim formi As String = ""
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.So(Of mdiPrv)(Sub(m)
                                Stavka(m, "a-banki").PerformClick()
                                m.ActiveMdiChild.WindowState = FormWindowState.Maximized
                                Stavka(DirectCast(Clen(m, "ActiveMenu"), Menu).MenuItems, "a-opstini").PerformClick()
                                formi = m.ActiveMdiChild.GetType().Name
                            End Sub), Pokreni.So(Of mdiPrv)(AddressOf KlikniX), Pokreni.ZatvoriPoraka(),
                       Function() Pokreni.GlavenProzorec() IsNot Nothing AndAlso Array.TrueForAll(modPrv.oForm.MdiChildren, Function(f) Not TypeOf f Is MaskOpstini),
                       Pokreni.Kraj())
        Assert.AreEqual("MaskOpstini", formi, "opened from the menu of the maximized form")
    End Sub

    ' The base forms of the masks built with the constructor that gives their width and height open at that height.
    Public Sub TestOsnovniFormiSoVisina()
        Dim visini As String = ""
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.VoGlavniotProzorec(Sub(m)
                                For Each f As Form In {New MaskOpst(New BazaOpstini, 760, 640, "a-opstini"), New VnesOpst(New BazaOpstini, 760, 640, "a-opstini")}
                                    f.MdiParent = m
                                    f.Show()
                                    visini &= f.Height & " "
                                Next
                            End Sub))
        Assert.AreEqual("640 640 ", visini, "heights of MaskOpst and VnesOpst")
    End Sub

    ' A plain text box on a mask opens read-only with the other fields while no record is loaded; on a report
    ' form it opens for typing.
    Public Sub TestMaskaSoObicnaKutija()
        Dim kutija As New TextBox
        Dim kutijaPodg As New TextBox With {.ReadOnly = True}
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.VoGlavniotProzorec(Sub(m)
                                Dim f As New MaskOpst(New BazaOpstini, "a-opstini")
                                f.Controls.Add(kutija)
                                f.MdiParent = m
                                f.Show()
                                Dim p As New PodgKarticaZadrska("a-kartzadrs")
                                p.Controls.Add(kutijaPodg)
                                p.MdiParent = m
                                p.Show()
                            End Sub))
        Assert.IsTrue(kutija.ReadOnly, "the plain text box read-only")
        Assert.IsTrue(Not kutijaPodg.ReadOnly, "the plain text box on the report form open for typing")
    End Sub

    ' a-about shows the program's name and version; a-tekopc sets the server time-outs.
    Public Sub TestZaNasITekOpcii()
        Dim zaNas As String = ""
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub() Stavka(modPrv.oForm, "a-about").PerformClick()),
                       Pokreni.So(Of frmAbout)(Sub(f)
                                                   zaNas = Pokreni.Tekstovi(f)
                                                   DirectCast(Clen(f, "Ok"), Button).PerformClick()
                                               End Sub),
                       Pokreni.Posle(Sub() Stavka(modPrv.oForm, "a-tekopc").PerformClick()),
                       Pokreni.So(Of PromTekOpcii)(Sub(f)
                                                       ' Under 10 is refused: the form stays open for the user to correct it.
                                                       Clen(f, "txtTimeOut").Text = "5"
                                                       DirectCast(Clen(f, "KopceDA"), Button).PerformClick()
                                                       Assert.IsTrue(f.Visible AndAlso TekParam.DefTimeOut <> 5, "time-out under 10 refused")
                                                       Clen(f, "txtTimeOut").Text = "45"
                                                       Clen(f, "txtTimeOutIzv").Text = "90"
                                                       DirectCast(Clen(f, "KopceDA"), Button).PerformClick()
                                                   End Sub),
                       Pokreni.Kraj())
        Assert.IsTrue(zaNas Like "PLATA *Verzija*2.0*", "about: " & zaNas)
        Assert.AreEqual(45, TekParam.DefTimeOut, "time-out")
        Assert.AreEqual(90, TekParam.DefTimeOutIzv, "report time-out")
    End Sub

    ' a-about: T, which starts a batch file that is not there, leaves the program running; OK closes the box.
    Public Sub TestZaNasT()
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.Posle(Sub() Stavka(modPrv.oForm, "a-about").PerformClick()),
                       Pokreni.So(Of frmAbout)(Sub(f)
                                                   Pokreni.Kucaj(f, Keys.T)
                                                   DirectCast(Clen(f, "Ok"), Button).PerformClick()
                                               End Sub),
                       Pokreni.Kraj())
    End Sub

    ' The tile menu's end button asks (No keeps the program), the menu key a-kraj ends it at once.
    Public Sub TestKraj()
        Dim kraj As Func(Of Boolean) = Pokreni.Posle(Sub() Plocka(modPrv.oForm, MeniAktSite.MeniMapIme("a-kraj")).PerformClick())
        Pokreni.Izvrsi(Pokreni.Najavi(), kraj, Pokreni.ZatvoriPoraka(False), kraj, Pokreni.ZatvoriPoraka(True))
        Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.So(Of mdiPrv)(Sub(m) Stavka(m, "a-kraj").PerformClick()))
    End Sub

    ' Log-off/on from the tile menu signs in again; with KonfPL Paralelna_Baza it goes to that database
    ' (a copy of the database loaded from db/, told apart by its firm name).
    Public Sub TestOdjaviNajavi()
        Dim db As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../db")
        Dim naslovi As New List(Of String)
        Dim odjavi As Func(Of Boolean) = Pokreni.Posle(Sub() Plocka(modPrv.oForm, MeniAktSite.MeniMapIme("a-logoff-on")).PerformClick())
        Dim prv As mdiPrv = Nothing
        Dim nov As Func(Of Boolean) = Function()
                                          If modPrv.oForm Is prv OrElse Not modPrv.oForm.Visible Then Return False
                                          naslovi.Add(modPrv.oForm.Text & "@" & modPrv.ImeNaBazata)
                                          modPrv.oForm.Close()
                                          Return True
                                      End Function
        Dim sql As String = "DROP DATABASE IF EXISTS wtrg_par; CREATE DATABASE wtrg_par; USE wtrg_par;"
        For Each f As String In IO.Directory.GetFiles(db, "*.sql").OrderBy(Function(x) x)
            sql &= vbLf & "SOURCE " & f & ";"
        Next
        Pokreni.Sql(sql & vbLf & "UPDATE KonfPL SET imepret = 'Paralelna'; GRANT ALL PRIVILEGES ON wtrg_par.* TO ADMINI;" &
                    "GRANT ALL PRIVILEGES ON wtrg_par.* TO 'admin'@'127.0.0.1';")
        Try
            Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.So(Of mdiPrv)(Sub(m) prv = m), odjavi, Pokreni.Najavi(), nov)
            Pokreni.Sql("UPDATE KonfPL SET Paralelna_Baza = 'wtrg_par';")
            Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.So(Of mdiPrv)(Sub(m) prv = m), odjavi, Pokreni.Najavi(), nov)
        Finally
            modPrv.ImeNaBazata = "wtrg"
            Pokreni.Sql("UPDATE KonfPL SET Paralelna_Baza = ''; DROP DATABASE wtrg_par;")
        End Try
        Assert.IsTrue(naslovi(0).EndsWith("@wtrg") AndAlso Not naslovi(0).Contains("Paralelna"), "same database: " & naslovi(0))
        Assert.IsTrue(naslovi(1).EndsWith("Paralelna@wtrg_par"), "parallel database: " & naslovi(1))
    End Sub

    ' Idle for KonfPL LogOutMinuti (a fraction here) asks for the password again: a wrong one keeps
    ' the window locked, the right one goes on; the next idle answered with No ends the program.
    ' Each step waits for the state it needs (the lock shown, the lock gone), not for a time.
    Public Sub TestZakluciPriMiruvanje()
        Dim am As ActivityMonitor = Nothing
        Pokreni.Sql("UPDATE KonfPL SET LogOutMinuti = 1;")
        Try
            Pokreni.Izvrsi(Pokreni.Najavi(), Pokreni.So(Of mdiPrv)(Sub(m)
                                                                      am = DirectCast(Clen(m, "_am"), ActivityMonitor)
                                                                      am.MaxMinutesIdle = 0.005
                                                                  End Sub),
                           Pokreni.So(Of KorNajavi)(Sub(k)
                                                        Clen(k, "txtIzbor2").Text = "pogresna"
                                                        DirectCast(Clen(k, "KopceDA"), Button).PerformClick()
                                                        Assert.IsTrue(k.Visible, "still locked")
                                                    End Sub), Pokreni.Najavi(),
                           Function()
                               Dim m As mdiPrv = Pokreni.GlavenProzorec()
                               If m IsNot Nothing Then DirectCast(am, IMessageFilter).PreFilterMessage(Message.Create(m.Handle, &H100, IntPtr.Zero, IntPtr.Zero))
                               Return m IsNot Nothing
                           End Function,
                           Pokreni.So(Of KorNajavi)(Sub(k) k.BeginInvoke(New Action(AddressOf DirectCast(Clen(k, "KopceNE"), Button).PerformClick))))
        Finally
            Pokreni.Sql("UPDATE KonfPL SET LogOutMinuti = 0;")
        End Try
        Assert.AreEqual(0.0, am.MaxMinutesIdle, "monitor stopped with its window")
    End Sub
End Module
