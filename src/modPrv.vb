' Starts the application and owns its session state. Command-line arguments and configuration set
' the module-level server, database, user and path fields. ZapocniSesija then loads configuration
' and resources, logs in through up to five PrijaviSe/PovrziSe attempts, and shows the main window
' mdiPrv modally. PovrziSe creates the shared SqlConnection cn and its connection string; ImaKon
' tests cn and can rebuild it after asking the user. LogOffOn, reached from the window's
' BaraPromenaUser event, closes the window and connection and sets PovtornaNajava, so ZapocniSe
' runs a fresh session, possibly against another database.
Imports System.Threading.Thread
Imports System.Data.SqlClient

Module modPrv
    ''' <summary>
    ''' WithEvents lets TojBaraPromeniUser handle the window's BaraPromenaUser event; each session
    ''' assigns a new mdiPrv.
    ''' </summary>
    Public WithEvents oForm As mdiPrv
    Public resTek As ResN
    Public resOpisi As ResN
    ''' <summary>
    ''' Connection settings read by PovrziSe. AnalizaArgumenti overrides them from S=, B=, U= and L=
    ''' arguments, and an empty user name switches to integrated security.
    ''' </summary>
    Public ImeNaSQLServerot As String = "server.example"
    Public ImeNaBazata As String = "wtrg"
    Public ImeNaUserot As String = "korisnik1"
    Public Passwordot As String = "PASSWORD_PLACEHOLDER"
    Public NajavaMetodIntegriran As Boolean = False
    ''' <summary>
    ''' Set only by PovrziSe, before the connection is opened, so it holds the last attempted string
    ''' even when Open fails.
    ''' </summary>
    Private bKonekcijaString As String
    Public ReadOnly Property KonekcijaString() As String
        Get
            Return bKonekcijaString
        End Get
    End Property
    Public cn As SqlClient.SqlConnection
    Public TekKorisnik As Korisnik
    Public PatekaExe As String = Application.StartupPath & "\"
    ''' <summary>
    ''' The default report path drops the last three characters of the startup folder: "C:\App\bin"
    ''' (10 characters) becomes "C:\App\". AnalizaArgumenti replaces it with the startup folder plus
    ''' "\" whenever arguments are given without R=.
    ''' </summary>
    Public PatekaRep As String = Mid(Application.StartupPath, 1, Len(Application.StartupPath) - 3)
    Public PatekaRaskn As String = "c:\izvestai\"
    Public PatekaIzv As String = "c:\izvestai\"
    Public PatekaKonfig As String = Application.StartupPath & "\"
    Public PatekaVirmani As String = Application.StartupPath & "\"
    Public PrikNabCena As String = "D"
    Private TekDialUp As Biraj = New Biraj
    Public SpecTitle As String = ""
    Public SpecMeniMag As String = "N"
    Public SledSifRabDoKraj As String = "N"
    Public SpecFixOrg As String = ""
    Public ImeNaDrugServer As String = "203.0.113.10"
    Public TMDefOrgEd As String = "304"
    Public TMDefPodgr As String = "001021"
    Private KojBrand As String = ""
    Public KojOperator As Integer = 1
    Public FWork As String = "2.0"
    Public DolzinaPassword As Integer = 0
    ''' <summary>
    ''' Set by LogOffOn and cleared at the start of each pass of ZapocniSe.
    ''' </summary>
    Private PovtornaNajava As Boolean = False

    <STAThread()> _
    Public Sub Main()
        ' A second instance on this machine returns before arguments are read or any session
        ' starts. Arguments are parsed before the first session so their overrides reach PovrziSe.
        If AppNas.DaliImaDrugiInstanciNaLokalnataMasina() Then Exit Sub
        AnalizaArgumenti()
        ZapocniSe()
    End Sub
    ''' <summary>
    ''' Runs a session, and again after each log-off (LogOffOn) once the old main window has closed.
    ''' </summary>
    Private Sub ZapocniSe()
        Do
            PovtornaNajava = False
            ZapocniSesija()
        Loop While PovtornaNajava
    End Sub
    Private Sub ZapocniSesija()
        Dim Potruden, IspraznetProces As Boolean

        TekKorisnik = New Korisnik

        ' Configuration read errors are swallowed, leaving the defaults in place.
        Try
            Zemi.ZemiOsnPodOdKonfig()
        Catch
        End Try

        Dim EkranRes As Resources.ResourceManager
        ResNasi.PostaviIminja(Zemi.JazikEkr)
        resTek = ResNasi.ResTekDaj()
        resOpisi = ResNasi.ResOpisiDaj(Zemi.JazikIzv)

        LorriBex.MachineName = System.Environment.MachineName
        LorriBex.ZemiParamUrlSrv()

        DolzinaPassword = Konv.ObjVoInt(Zemi.ZemiKonfig("DolzinaPassword"))
        Try
            Dim Dal As Boolean = False
            Dim Obidi As Integer = 0
            ' At most five passes, and each failed PovrziSe or exception inside it counts as one.
            ' A False from PrijaviSe ends the loop without connecting, and Dal stays False, so no
            ' window opens.
            Do Until Dal Or Obidi >= 5
                Obidi = Obidi + 1
                If Not TekKorisnik.PrijaviSe Then Exit Do
                Try
                    If PovrziSe(False) Then
                        ' Potruden records that cn was opened, so Finally closes it when the
                        ' session ends.
                        Potruden = True
                        TekKorisnik.NajdiUID()
                        Dal = True
                    End If
                Catch ex As Exception
                End Try
            Loop
            If Dal Then
                TekParam.DefaultOpciiSQL()
                TekParam.ZemiOdKonfigSQL()

                TekParam.OderdiMenija()

                TekKorisnik.GrupaKor = Korisnik.OdrGrupaKorisnici.ToUpper

                MeniParam.ZemiOdKonfig()
                ' TekParam defaults and SQL configuration are loaded again after
                ' MeniParam.ZemiOdKonfig, so the values read from SQL are applied last.
                TekParam.DefaultOpciiSQL()
                TekParam.ZemiOdKonfigSQL()

                oForm = New mdiPrv()
                oForm.SrediNaslov()
                ' ShowDialog blocks until the main window closes; only then does Finally close cn
                ' and ZapocniSe check PovtornaNajava.
                oForm.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("Sub Main: " & ex.Message)
        Finally
            Try
                If Potruden Then cn.Close()
            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Returns True only when the connection is open and the user may proceed. With no user name it
    ''' switches to integrated security and calls Korisnik.SetirajImeIntegriranKorisnik to fill
    ''' ImeNaUserot, failing if it stays blank.
    ''' </summary>
    Private Function PovrziSe(ByVal OdPrekin As Boolean) As Boolean
        If ImeNaUserot.Trim = "" Then
            NajavaMetodIntegriran = True
            Korisnik.SetirajImeIntegriranKorisnik()
            If ImeNaUserot.Trim = "" Then Return False
        Else
            NajavaMetodIntegriran = False
        End If

        Try
            cn = New SqlConnection

            If NajavaMetodIntegriran Then
                cn.ConnectionString = "server=" & ImeNaSQLServerot & ";database=" & ImeNaBazata & ";" & "Integrated Security=SSPI;"
            Else
                cn.ConnectionString = "server=" & ImeNaSQLServerot & ";database=" & ImeNaBazata & ";" & "user ID=" & ImeNaUserot & ";password=" & Passwordot
            End If

            bKonekcijaString = cn.ConnectionString

            cn.Open()
            TekKorisnik.NajdiUID()

            Dim EkranRes As Resources.ResourceManager
            EkranRes = ResNasi.ResPrasDaj()

            ' Between one and four days before expiry the user is offered a change. Accepting
            ' opens PromLozinka and returns False after closing cn, so the login loop asks again.
            If TekKorisnik.KolkuDenPassword > 0 AndAlso TekKorisnik.KolkuDenPassword < 5 Then
                If Msg.Pras("lozinkataistekuva", TekKorisnik.KolkuDenPassword & " " & EkranRes.GetString("dalipromenaloz"), DaNe.Da) Then
                    Dim PromLoz = New PromLozinka
                    PromLoz.ShowDialog()
                    cn.Close()
                    Return False
                End If
            End If
            ' Integrated login also needs Korisnik.MozeNajavaMetodIntegriran; otherwise the open
            ' connection is closed and the attempt fails.
            If NajavaMetodIntegriran AndAlso Not Korisnik.MozeNajavaMetodIntegriran Then
                cn.Close()
                Return False
            End If
        Catch sqlex As SqlException
            cn.Close()
            ' Error numbers 18487 and 18488 open PromLozinkaIstecena; any other SQL error is shown
            ' with its server, number and message. Every SqlException returns False, while other
            ' exceptions reach the caller.
            If sqlex.Number = 18488 Or sqlex.Number = 18487 Then
                Dim PromLoz = New PromLozinkaIstecena
                PromLoz.ShowDialog()
            Else
                MsgBox("Server:       " & sqlex.Server & vbCr & _
                       "Greska Broj:  " & sqlex.Number & vbCr & _
                       "Greska Tekst: " & sqlex.Message)
            End If
            Return False
        End Try
        Return True
    End Function
    Public Sub ObezbediDekaE_SoodvetnaVerzija_ModPrv_Za_NajavaMetodIntegriran()
    End Sub
    ''' <summary>
    ''' Each argument longer than two characters after trimming is matched by a case-sensitive
    ''' prefix and overrides its field, with a later duplicate winning. Element 0 of
    ''' GetCommandLineArgs is the program path, so the UBound check is true only with no arguments,
    ''' which keeps the default PatekaRep.
    ''' </summary>
    Private Sub AnalizaArgumenti()
        Dim CmdArgs() As String = System.Environment.GetCommandLineArgs()
        Dim SpecProcesOdPaka As Boolean
        Dim ImaSmislaAnlzaParams As Boolean
        For Each Arg As String In CmdArgs
            If UBound(CmdArgs) = 0 And InStr(Arg, "=") = 0 Then
                SpecProcesOdPaka = True
                ImaSmislaAnlzaParams = True
            End If
            If Arg.Trim.Length > 2 Then
                If Arg.StartsWith("S=") Then
                    ImeNaSQLServerot = Arg.Substring(2)
                ElseIf Arg.StartsWith("B=") Then
                    ImeNaBazata = Arg.Substring(2)
                ElseIf Arg.StartsWith("U=") Then
                    ImeNaUserot = Arg.Substring(2)
                ElseIf Arg.StartsWith("L=") Then
                    Passwordot = Arg.Substring(2)
                ElseIf Arg.StartsWith("R=") Then
                    PatekaRep = Arg.Substring(2)
                    SpecProcesOdPaka = True
                ElseIf Arg.StartsWith("A=") Then
                    PatekaExe = Arg.Substring(2)
                ElseIf Arg.StartsWith("K=") Then
                    PatekaKonfig = Arg.Substring(2)
                ElseIf Arg.StartsWith("I=") Then
                    PatekaIzv = Arg.Substring(2)
                ElseIf Arg.StartsWith("RK=") Then
                    PatekaRaskn = Arg.Substring(3)
                    ImaSmislaAnlzaParams = True
                ElseIf Arg.StartsWith("NC=") Then
                    PrikNabCena = Arg.Substring(3)
                ElseIf Arg.StartsWith("T=") Then
                    SpecTitle = Arg.Substring(2)
                ElseIf Arg.StartsWith("MAG=") Then
                    SpecMeniMag = Arg.Substring(4)
                ElseIf Arg.StartsWith("ORG=") Then
                    SpecFixOrg = Arg.Substring(4)
                ElseIf Arg.StartsWith("DS=") Then
                    ImeNaDrugServer = Arg.Substring(3)
                ElseIf Arg.StartsWith("BR=") Then
                    KojBrand = Arg.Substring(3)
                ElseIf Arg.StartsWith("V=") Then
                    PatekaVirmani = Arg.Substring(2)
                ElseIf Arg.StartsWith("OE=") Then
                    TMDefOrgEd = Arg.Substring(3)
                End If
            End If
        Next
        If Not SpecProcesOdPaka Then
            PatekaRep = Application.StartupPath() & "\"
        End If

        ' Configuration is read after the arguments, so a non-empty TMDefOrgEd there replaces an
        ' OE= argument; errors are shown and the argument values kept.
        Try
            Dim KonfigVrednost As String
            KonfigVrednost = Zemi.ZemiKonfig("TMDefOrgEd")
            If KonfigVrednost <> "" Then
                TMDefOrgEd = KonfigVrednost
            End If
            KonfigVrednost = Zemi.ZemiKonfig("TMDefPodgr")
            If KonfigVrednost <> "" Then
                TMDefPodgr = KonfigVrednost
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Public Function ImaKon() As Boolean
        Return ImaKon(True)
    End Function

    ''' <summary>
    ''' With SoRekon, a Broken or Closed cn prompts through MsgKraj with texts from ResMeniDaj. Yes
    ''' calls PovrziSe, which builds a new SqlConnection into cn, and True comes back only if that
    ''' succeeds. Without SoRekon only the state is tested, and any other state counts as connected.
    ''' </summary>
    Public Function ImaKon(ByVal SoRekon As Boolean) As Boolean
        If SoRekon Then
            If cn.State = ConnectionState.Broken Or cn.State = ConnectionState.Closed Then
                Dim KojaPorakaEDefault, KraEDanNaslov, PorakaZaDan, DAZnak, NEZnak As String
                Dim m As MsgKraj = New MsgKraj()
                Dim ResN As Resources.ResourceManager = ResNasi.ResMeniDaj
                KojaPorakaEDefault = ResN.GetString("RekonPor")
                KraEDanNaslov = ResN.GetString("RekonNasl")
                DAZnak = ResN.GetString("KopceDA")
                NEZnak = ResN.GetString("KopceNE")

                Dim VoROd As DialogResult
                With m
                    .Poraka = KojaPorakaEDefault
                    .Naslov = KraEDanNaslov
                    .DA = DAZnak
                    .NE = NEZnak
                End With
                VoROd = m.ShowDialog
                If VoROd = DialogResult.Yes Then
                    If PovrziSe(True) Then Return True
                End If
                Return False
            End If
            Return True
        Else
            If cn.State = ConnectionState.Broken Or cn.State = ConnectionState.Closed Then
                Return False
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Runs when the main window raises BaraPromenaUser.
    ''' </summary>
    Private Sub TojBaraPromeniUser() Handles oForm.BaraPromenaUser
        LogOffOn()
    End Sub
    Public Sub LogOffOn()
        ' Paralelna_Baza is read before the window and connection close; a non-empty value becomes
        ' the database for the next login.
        Dim ParaleBaza As String = TekParam.ZemiStr("Paralelna_Baza")
        oForm.Close()
        Application.DoEvents()
        ' A window kept open (a mask kept its input) keeps the session.
        If oForm.Visible AndAlso oForm.DialogResult = DialogResult.None Then Return
        ' Closing cn and setting PovtornaNajava lets ZapocniSesija finish when the window's
        ' ShowDialog returns, and lets ZapocniSe start over.
        cn.Close()

        If ParaleBaza <> "" Then
            ImeNaBazata = ParaleBaza
        End If
        PovtornaNajava = True
    End Sub
    Private Sub ProslediOpciiOdKomLinija()
        If KojBrand <> "" Then

        End If
    End Sub
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)
        MessageBox.Show("You are in the Application.Idle event.")
    End Sub
End Module
