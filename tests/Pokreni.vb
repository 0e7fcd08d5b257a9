' Test driver: runs the program's own start (modPrv.ZapocniSe: configuration, sign-in dialog, session,
' main window) against the SQL Server stand-in, and plays the user's part from a timer that ticks inside
' the program's modal loops: each step is polled until it returns True.
Imports System.Reflection

Public Module Pokreni
    Public Const Korisnik As String = "admin", Lozinka As String = "admin123"
    ''' <summary>Texts of the message boxes that the steps closed, in order.</summary>
    Public Poraki As New List(Of String)

    ''' <summary>Starts the program, runs the steps in order, and rethrows what a step threw. A step that
    ''' presses a button posts the press, so that the dialog it opens is answered by the next step.</summary>
    Public Sub Izvrsi(ByVal ParamArray koraci() As Func(Of Boolean))
        Dim greska As Exception = Nothing, i As Integer = 0, pocetok As Date = Now
        ' Mono does not tick a timer again while its handler runs, so a step that waits in a modal loop of
        ' the program stops its own timer: the others keep watching the time and closing what is open.
        Dim tajmeri() As Timer = {New Timer With {.Interval = 100}, New Timer With {.Interval = 150}, New Timer With {.Interval = 200}}
        Poraki.Clear()
        Dim zafaten As Boolean, trag As Boolean = Environment.GetEnvironmentVariable("WPLATA_TRAG") IsNot Nothing
        Dim tik As EventHandler = Sub()
                                    Try
                                        If greska Is Nothing AndAlso (Now - pocetok).TotalSeconds > 40 Then
                                            Throw New TimeoutException(If(i < koraci.Length, "step " & i, "the program did not end"))
                                        End If
                                        ' After a failure every tick closes what the program opens, until it ends.
                                        If greska IsNot Nothing Then
                                            For Each f As Form In OtvoreniFormi()
                                                If f.Modal Then Poraki.Add(TekstNaPoraka(f))
                                                f.Close()
                                            Next
                                        End If
                                        ' A step that is still running (a modal loop of its own) is not run again.
                                        If greska IsNot Nothing OrElse zafaten OrElse i >= koraci.Length Then Exit Sub
                                        zafaten = True
                                        If koraci(i)() Then i += 1 : pocetok = Now : If trag Then Console.WriteLine("step " & i & " done; " & String.Join(" | ", Poraki))
                                        zafaten = False
                                    Catch ex As Exception
                                        If greska Is Nothing Then greska = ex
                                    End Try
                                End Sub
        ' What the start command passes: the server with the stand-in's port, the exe folder with "/".
        modPrv.PatekaExe = AppDomain.CurrentDomain.BaseDirectory
        modPrv.ImeNaSQLServerot = "127.0.0.1," & If(Environment.GetEnvironmentVariable("WPLATA_TDS_PORT"), "1433")
        For Each t As Timer In tajmeri
            AddHandler t.Tick, tik
            t.Start()
        Next
        Try
            GetType(modPrv).GetMethod("ZapocniSe", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Finally
            For Each t As Timer In tajmeri
                t.Dispose()
            Next
        End Try
        If greska IsNot Nothing Then Throw New Exception("step " & i & " failed; messages: " & String.Join(" | ", Poraki), greska)
        If i < koraci.Length Then Throw New Exception("the program ended at step " & i)
    End Sub

    ' A member of an object by its (private) name, declared on its class or a base class: a WithEvents control or a field.
    Public Function Clen(ByVal o As Object, ByVal ime As String) As Object
        Dim t As Type = o.GetType(), b As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly
        Do Until t.GetProperty(ime, b) IsNot Nothing OrElse t.GetField(ime, b) IsNot Nothing
            t = t.BaseType
        Loop
        If t.GetProperty(ime, b) IsNot Nothing Then Return t.GetProperty(ime, b).GetValue(o, Nothing)
        Return t.GetField(ime, b).GetValue(o)
    End Function

    Public Function OtvoreniFormi() As List(Of Form)
        Dim l As New List(Of Form)
        For Each f As Form In Application.OpenForms
            l.Add(f)
        Next
        Return l
    End Function

    ''' <summary>The visible open form of type T, or Nothing.</summary>
    Public Function Forma(Of T As Form)() As T
        For Each f As Form In OtvoreniFormi()
            If TypeOf f Is T AndAlso f.Visible Then Return DirectCast(f, T)
        Next
        Return Nothing
    End Function

    ''' <summary>Step: answers the sign-in dialog with this user and password.</summary>
    Public Function Najavi(Optional ByVal ime As String = Korisnik, Optional ByVal loz As String = Lozinka) As Func(Of Boolean)
        Return Function()
                   Dim f As KorNajavi = Forma(Of KorNajavi)()
                   If f Is Nothing Then Return False
                   Clen(f, "txtIzbor1").Text = ime
                   Clen(f, "txtIzbor2").Text = loz
                   f.ValidateChildren()
                   f.BeginInvoke(New Action(AddressOf DirectCast(Clen(f, "KopceDA"), Button).PerformClick))
                   Return True
               End Function
    End Function

    ''' <summary>Step: answers the message or question that is open and not yet answered (Yes when da), keeping its text in Poraki.</summary>
    Public Function ZatvoriPoraka(Optional ByVal da As Boolean = True) As Func(Of Boolean)
        Return Function()
                   For Each f As Form In OtvoreniFormi()
                       If f.GetType().Name = "MessageBoxForm" Then
                           Poraki.Add(TekstNaPoraka(f))
                           f.Close()
                           Return True
                       ElseIf f.Modal AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None AndAlso f.GetType().Name Like "Msg*" Then
                           Poraki.Add(TekstNaPoraka(f))
                           f.DialogResult = If(da, DialogResult.Yes, DialogResult.No)
                           Return True
                       End If
                   Next
                   Return False
               End Function
    End Function

    ''' <summary>What a message form says: Mono's message box draws its text itself and keeps it in a private field.</summary>
    Public Function TekstNaPoraka(ByVal f As Form) As String
        If f.GetType().Name <> "MessageBoxForm" Then Return Tekstovi(f)
        Return f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>The texts of a control and its children.</summary>
    Public Function Tekstovi(ByVal c As Control) As String
        Dim t As String = c.Text
        For Each d As Control In c.Controls
            t &= " " & Tekstovi(d)
        Next
        Return t
    End Function

    ''' <summary>Step: once no dialog is open over the main window, does something that opens a modal
    ''' dialog, after the current tick has returned.</summary>
    Public Function Posle(ByVal sto As Action) As Func(Of Boolean)
        Return Function()
                   Dim m As Form = GlavenProzorec()
                   If m Is Nothing Then Return False
                   m.BeginInvoke(sto)
                   Return True
               End Function
    End Function

    ''' <summary>Step: once a visible form of type T is open, does this with it.</summary>
    Public Function So(Of T As Form)(ByVal sto As Action(Of T)) As Func(Of Boolean)
        Return Function()
                   Dim f As T = Forma(Of T)()
                   If f Is Nothing Then Return False
                   sto(f)
                   Return True
               End Function
    End Function

    ' The control's own message handler, as the message loop calls it.
    Private ReadOnly ObrabotiPoraka As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>Types into the focused control of the form as the keyboard does: each key goes down, gives its
    ''' character (WM_CHAR) unless taken as a dialog key (Tab moving on), and goes up (the form's key preview sees it).
    ''' A string is typed character by character, a Keys value is one key.</summary>
    Public Sub Kucaj(ByVal f As Form, ByVal ParamArray vlez() As Object)
        For Each v As Object In vlez
            If TypeOf v Is Keys Then
                Pritisni(f, CInt(v), If(Array.IndexOf({Keys.Back, Keys.Tab, Keys.Enter, Keys.Escape}, v) >= 0, CInt(v), -1))
            Else
                For Each z As Char In CStr(v)
                    Pritisni(f, If(Char.IsLetterOrDigit(z), AscW(Char.ToUpper(z)), 0), AscW(z))
                Next
            End If
        Next
    End Sub

    Private Sub Pritisni(ByVal f As Form, ByVal kluc As Integer, ByVal znak As Integer)
        Dim c As Control = f.ActiveControl
        If Not Pusti(c, &H100, kluc) AndAlso znak >= 0 Then Pusti(c, &H102, znak)
        Pusti(f.ActiveControl, &H101, kluc)
        Application.DoEvents()
    End Sub

    ' One message to the control as the message loop hands it on; True when taken before the control saw it.
    Private Function Pusti(ByVal c As Control, ByVal poraka As Integer, ByVal param As Integer) As Boolean
        Dim m As Message = Message.Create(c.Handle, poraka, New IntPtr(param), IntPtr.Zero)
        If c.PreProcessControlMessage(m) = PreProcessControlState.MessageProcessed Then Return True
        ObrabotiPoraka.Invoke(c, {m})
        Return False
    End Function

    ''' <summary>Clicks the control at a point of its client area (mouse down, which focuses it, and up).</summary>
    Public Sub Klikni(ByVal c As Control, Optional ByVal x As Integer = 5, Optional ByVal y As Integer = 5)
        For Each poraka As Integer In {&H201, &H202}
            ObrabotiPoraka.Invoke(c, {Message.Create(c.Handle, poraka, New IntPtr(&H202 - poraka), New IntPtr(y << 16 Or x))})
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>The texts of the form's labels that paint nothing (Mono leaves out a line taller than its label).</summary>
    Public Function Neispisani(ByVal f As Form) As String
        Dim t As String = ""
        For Each l As Label In f.Controls.OfType(Of Label)()
            Using b As New Drawing.Bitmap(l.Width, l.Height)
                l.DrawToBitmap(b, New Drawing.Rectangle(0, 0, l.Width, l.Height))
                If l.Text <> "" AndAlso Enumerable.Range(0, l.Width * l.Height).All(Function(i) b.GetPixel(i Mod l.Width, i \ l.Width) = b.GetPixel(0, 0)) Then t &= l.Text & " "
            End Using
        Next
        Return t
    End Function

    ''' <summary>Step: fills the three fields of a password dialog (old or user, new, new again) and presses OK.</summary>
    Public Function Lozinki(Of T As Form)(ByVal prvo As String, ByVal nova As String) As Func(Of Boolean)
        Return So(Of T)(Sub(f)
                            Assert.AreEqual("", Neispisani(f), "labels that show no text")
                            If prvo IsNot Nothing Then Clen(f, "txtIzbor1").Text = prvo
                            Clen(f, "txtIzbor2").Text = nova
                            Clen(f, "txtIzbor3").Text = nova
                            f.ValidateChildren()
                            f.BeginInvoke(New Action(AddressOf DirectCast(Clen(f, "KopceDA"), Button).PerformClick))
                        End Sub)
    End Function

    ''' <summary>Test set-up as the database administrator (users, roles, password expiry), through the mariadb client.</summary>
    Public Sub Sql(ByVal naredba As String)
        Dim p As New Diagnostics.ProcessStartInfo("mariadb", "--socket=" & IO.Path.Combine(Environment.GetEnvironmentVariable("WPLATA_DATA"), "mariadb.sock") & " -uroot wtrg")
        p.UseShellExecute = False : p.RedirectStandardInput = True
        Using pr As Diagnostics.Process = Diagnostics.Process.Start(p)
            pr.StandardInput.WriteLine(naredba)
            pr.StandardInput.Close()
            pr.WaitForExit()
            If pr.ExitCode <> 0 Then Throw New Exception("mariadb: " & naredba)
        End Using
    End Sub

    ''' <summary>The main window, once it is up and no dialog is open over it; else Nothing.</summary>
    Public Function GlavenProzorec() As mdiPrv
        Dim m As mdiPrv = Forma(Of mdiPrv)()
        If m Is Nothing Then Return Nothing
        For Each f As Form In OtvoreniFormi()
            If f IsNot m AndAlso f.Modal Then Return Nothing
        Next
        Return m
    End Function

    ''' <summary>Step: once the main window is up and free, runs the body, then closes the main window.</summary>
    Public Function VoGlavniotProzorec(ByVal telo As Action(Of mdiPrv)) As Func(Of Boolean)
        Return Function()
                   Dim m As mdiPrv = GlavenProzorec()
                   If m Is Nothing Then Return False
                   Application.DoEvents()
                   Try
                       telo(m)
                   Finally
                       For Each c As Form In m.MdiChildren
                           c.Close()
                       Next
                       m.Close()
                   End Try
                   Return True
               End Function
    End Function

    ''' <summary>Step: once the main window is up and free, closes it, which ends the program.</summary>
    Public Function Kraj() As Func(Of Boolean)
        Return VoGlavniotProzorec(Sub(m)
                                  End Sub)
    End Function

    Private Declare Function XOpenDisplay Lib "libX11" (ByVal ime As IntPtr) As IntPtr
    Private Declare Function XInternAtom Lib "libX11" (ByVal d As IntPtr, ByVal ime As String, ByVal samoAkoIma As Boolean) As IntPtr
    Private Declare Function XDefaultRootWindow Lib "libX11" (ByVal d As IntPtr) As IntPtr
    Private Declare Function XChangeProperty Lib "libX11" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal svojstvo As IntPtr, ByVal tip As IntPtr,
        ByVal format As Integer, ByVal nacin As Integer, ByRef podatok As IntPtr, ByVal broj As Integer) As Integer
    Private Declare Function XFlush Lib "libX11" (ByVal d As IntPtr) As Integer
    Private bDisplej As IntPtr, bPrazno As Integer

    ''' <summary>Makes a form the active window (Nothing: none) as a window manager does, which Xvfb has not: Mono
    ''' follows the root window's _NET_ACTIVE_WINDOW.</summary>
    Private Sub Aktiviraj(ByVal f As Form)
        If bDisplej = IntPtr.Zero Then
            bDisplej = XOpenDisplay(IntPtr.Zero)
            AddHandler Application.Idle, Sub() bPrazno += 1
        End If
        XChangeProperty(bDisplej, XDefaultRootWindow(bDisplej), XInternAtom(bDisplej, "_NET_ACTIVE_WINDOW", False), New IntPtr(33), 32, 0, If(f Is Nothing, IntPtr.Zero, f.Handle), 1)
        XFlush(bDisplej)
    End Sub

    ''' <summary>Step: the user's inputs one by one, each posted (a dialog it opens is answered by a later step)
    ''' once the program has handled the one before (its message queue ran empty), the window on top (the main
    ''' window or a dialog) made active first.</summary>
    Private Function PoRed(ByVal vlezovi As IEnumerator(Of Action)) As Func(Of Boolean)
        Dim prazno As Integer = -1
        Return Function()
                   Dim gore As Form = OtvoreniFormi().LastOrDefault(Function(x) x.Modal AndAlso x.Visible)
                   If Form.ActiveForm IsNot gore Then
                       Aktiviraj(gore)
                       Return False
                   End If
                   If bPrazno <= prazno Then Return False
                   If Not vlezovi.MoveNext() Then Return True
                   Dim vlez As Action = vlezovi.Current
                   prazno = Integer.MaxValue
                   Forma(Of mdiPrv)().BeginInvoke(Sub()
                                                     prazno = bPrazno
                                                     vlez()
                                                 End Sub)
                   Return False
               End Function
    End Function

    ''' <summary>Step: types keys (SendKeys text, e.g. "12{TAB}") one by one into the control that has the focus.</summary>
    Public Function Kluci(ByVal tekst As String) As Func(Of Boolean)
        Return PoRed(Text.RegularExpressions.Regex.Matches(tekst, "\{[^}]+\}|.").Cast(Of Text.RegularExpressions.Match)() _
                     .Select(Function(k) New Action(Sub() SendKeys.Send(k.Value))).GetEnumerator())
    End Function

    ''' <summary>Step: once no dialog is open over the main window, clicks a grid's cell with the left mouse button
    ''' (the messages a click sends the grid).</summary>
    Public Function Klik(ByVal mreza As Func(Of DataGridView), ByVal kol As Integer, ByVal red As Integer) As Func(Of Boolean)
        Dim pocna As Boolean
        Dim klikni As Func(Of Boolean) = PoRed(New List(Of Action) From {Sub()
                                                                            Dim g As DataGridView = mreza(), r As Drawing.Rectangle = g.GetCellDisplayRectangle(kol, red, False)
                                                                            Pokreni.Klikni(g, r.X + 5, r.Y + 5)
                                                                        End Sub}.GetEnumerator())
        Return Function()
                   pocna = pocna OrElse GlavenProzorec() IsNot Nothing
                   Return pocna AndAlso klikni()
               End Function
    End Function

    ''' <summary>Step: once no dialog is open over the main window, presses a form's button as a click does (the focus
    ''' moves to it, so the control left is validated, then its Click); done when the press is over or has opened a dialog.</summary>
    Public Function Pritisni(ByVal f As Func(Of Form), ByVal kopce As String) As Func(Of Boolean)
        Dim pocna, gotovo As Boolean
        Return Function()
                   If pocna Then Return gotovo OrElse GlavenProzorec() Is Nothing
                   If GlavenProzorec() Is Nothing Then Return False
                   pocna = True
                   GlavenProzorec().BeginInvoke(Sub()
                                                    DirectCast(Clen(f(), kopce), Button).Focus()
                                                    DirectCast(Clen(f(), kopce), Button).PerformClick()
                                                    gotovo = True
                                                End Sub)
                   Return False
               End Function
    End Function

    ''' <summary>Step: once a message saying this is open (a message box or a Msg* form), answers it with Enter (its
    ''' default button), keeping its text in Poraki.</summary>
    Public Function Odgovori(ByVal tekst As String) As Func(Of Boolean)
        Dim enter As Func(Of Boolean) = Kluci("{ENTER}"), videna As Boolean
        Return Function()
                   Dim f As Form = OtvoreniFormi().LastOrDefault(Function(x) x.Modal AndAlso (x.GetType().Name = "MessageBoxForm" OrElse x.GetType().Name Like "Msg*") AndAlso TekstNaPoraka(x).Contains(tekst))
                   If Not videna AndAlso f IsNot Nothing Then Poraki.Add(TekstNaPoraka(f)) : videna = True
                   Return videna AndAlso enter()
               End Function
    End Function

    ''' <summary>Step: closes the open dialog of type T (Mono's SendKeys cannot type Escape) and is done once it is gone.</summary>
    Public Function Zatvori(Of T As Form)() As Func(Of Boolean)
        Dim zatvoren As Boolean
        Return Function()
                   Dim d As T = Forma(Of T)()
                   If d IsNot Nothing AndAlso Not zatvoren Then d.Close() : zatvoren = True
                   Return zatvoren AndAlso d Is Nothing
               End Function
    End Function

    ''' <summary>Signs in, opens a menu key's form with the focus in its first field (the window manager's part),
    ''' runs the user's steps, then, with no window active again, the checks in the main window.</summary>
    Public Sub VoMaska(Of T As Form)(ByVal kluc As String, ByVal pole As String, ByVal zemi As Action(Of T), ByVal proveri As Action, ByVal ParamArray koraci() As Func(Of Boolean))
        Izvrsi({Najavi(), Posle(Sub() MeniAktSite.MeniAkt(kluc)), So(Of T)(Sub(f)
                                                                           zemi(f)
                                                                           DirectCast(Clen(f, pole), Control).Focus()
                                                                       End Sub)}.Concat(koraci).Concat({Function()
                                                                                                           If Form.ActiveForm IsNot Nothing Then Aktiviraj(Nothing)
                                                                                                           Return Form.ActiveForm Is Nothing
                                                                                                       End Function, VoGlavniotProzorec(Sub(m) proveri())}).ToArray())
    End Sub

    ''' <summary>Signs in as the seeded user and runs the body in the signed-in program.</summary>
    Public Sub VoProgramot(ByVal telo As Action(Of mdiPrv))
        Izvrsi(Najavi(), VoGlavniotProzorec(telo))
    End Sub
End Module
