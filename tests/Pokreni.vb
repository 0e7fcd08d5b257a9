' Test driver: runs the program's own start (modPrv.ZapocniSe: configuration, sign-in dialog, session,
' main window) against the SQL Server stand-in, and plays the user's part from a timer that ticks inside
' the program's modal loops: each step is polled until it returns True.
Imports System.Reflection

Public Module Pokreni
    Public Const Korisnik As String = "admin", Lozinka As String = "admin123"
    ''' <summary>Texts of the message boxes that the steps closed, in order.</summary>
    Public Poraki As New List(Of String)

    ''' <summary>Starts the program, runs the steps in order, and rethrows what a step threw.</summary>
    Public Sub Izvrsi(ByVal ParamArray koraci() As Func(Of Boolean))
        Dim greska As Exception = Nothing, i As Integer = 0, pocetok As Date = Now
        Dim tajmer As New Timer With {.Interval = 100}
        Poraki.Clear()
        AddHandler tajmer.Tick, Sub()
                                    If greska IsNot Nothing OrElse i >= koraci.Length Then Exit Sub
                                    Try
                                        If koraci(i)() Then i += 1 : pocetok = Now
                                        If (Now - pocetok).TotalSeconds > 40 Then Throw New TimeoutException("step " & i)
                                    Catch ex As Exception
                                        greska = ex
                                        For Each f As Form In OtvoreniFormi()
                                            f.Close()
                                        Next
                                    End Try
                                End Sub
        modPrv.ImeNaSQLServerot = "127.0.0.1," & If(Environment.GetEnvironmentVariable("WPLATA_TDS_PORT"), "1433")
        tajmer.Start()
        Try
            GetType(modPrv).GetMethod("ZapocniSe", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing)
        Finally
            tajmer.Dispose()
        End Try
        If greska IsNot Nothing Then Throw New Exception("step " & i & " failed", greska)
        If i < koraci.Length Then Throw New Exception("the program ended at step " & i)
    End Sub

    ' A member of an object by its (private) name: a WithEvents control or a field.
    Public Function Clen(ByVal o As Object, ByVal ime As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(ime, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
        If p IsNot Nothing Then Return p.GetValue(o, Nothing)
        Return o.GetType().GetField(ime, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o)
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
                   Clen(f, "KopceDA").PerformClick()
                   Return True
               End Function
    End Function

    ''' <summary>Step: closes the message box that is open, keeping its text in Poraki.</summary>
    Public Function ZatvoriPoraka() As Func(Of Boolean)
        Return Function()
                   For Each f As Form In OtvoreniFormi()
                       If f.GetType().Name = "MessageBoxForm" Then
                           ' Mono's message box draws its text itself; it keeps it in a private field.
                           Dim tekst As String = f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                           Poraki.Add(tekst)
                           f.Close()
                           Return True
                       End If
                   Next
                   Return False
               End Function
    End Function

    ''' <summary>Step: once the main window is up, runs the body, then closes the main window.</summary>
    Public Function VoGlavniotProzorec(ByVal telo As Action(Of mdiPrv)) As Func(Of Boolean)
        Return Function()
                   Dim m As mdiPrv = Forma(Of mdiPrv)()
                   If m Is Nothing Then Return False
                   Application.DoEvents()
                   Try
                       telo(m)
                   Finally
                       m.Close()
                   End Try
                   Return True
               End Function
    End Function

    ''' <summary>Signs in as the seeded user and runs the body in the signed-in program.</summary>
    Public Sub VoProgramot(ByVal telo As Action(Of mdiPrv))
        Izvrsi(Najavi(), VoGlavniotProzorec(telo))
    End Sub
End Module
