' Writes log rows to a local text file, to the database through the SP_ZacuvajLog stored
' procedure, or to both, as set by LogirajKade. The constructor fixes the log name, user and
' timestamp used for every row and, for file logging, recreates the file empty. DodajRed is the
' entry point and combines the results of each target it writes to.
Imports System.IO

Public Class OpstLog

    Enum LogirajKade
        VoFile = 0
        NaServer = 1
        VoFileINaServer = 2
    End Enum

    Private bImeLog As String
    Private bKoga As Date
    Private bKorisnik As String
    Private bLogirajKade As LogirajKade
    Private bLokalFile As String

    Public Sub New(ByVal ImeLog As String, ByVal KadeDaSeLogira As LogirajKade, ByVal LokalFile As String)
        bImeLog = ImeLog.Trim
        ' Captured once, so every row from this instance carries the creation time, not the time
        ' the row was added.
        bKoga = Date.Now
        bKorisnik = ImeNaUserot.Trim
        bLogirajKade = KadeDaSeLogira
        bLokalFile = LokalFile.Trim

        If (KadeDaSeLogira = LogirajKade.VoFile) OrElse (KadeDaSeLogira = LogirajKade.VoFileINaServer) Then
            If bLokalFile.Trim <> "" Then
                Try
                    ' File.CreateText overwrites an existing file, so each new instance starts the
                    ' local log empty; a failure only shows a message.
                    Dim Spis As StreamWriter = File.CreateText(bLokalFile)
                    Spis.Close()
                Catch GE As Exception
                    MsgBox("Ne mozam da kreiram datoteka " & bLokalFile)
                End Try
            End If
        End If
    End Sub

    Public Function DodajRed(ByVal Kod As String, ByVal Tip As String, ByVal Izvor As String, ByVal Tekst As String) As Boolean
        ' Starts True and is ANDed with each target's result, so one failed write makes it False;
        ' a server exception is caught here and becomes False without stopping the file write.
        DodajRed = True

        If (Me.bLogirajKade = LogirajKade.NaServer) OrElse (Me.bLogirajKade = LogirajKade.VoFileINaServer) Then
            Try
                DodajRed = DodajRed And DodajRedNaServer(Kod, Tip, Izvor, Tekst)
            Catch SE As Exception
                DodajRed = False
            End Try
        End If

        If (Me.bLogirajKade = LogirajKade.VoFile) OrElse (Me.bLogirajKade = LogirajKade.VoFileINaServer) Then
            DodajRed = DodajRed And DodajRedVoFile(Kod, Tip, Izvor, Tekst)
        End If
    End Function

    '-----------------------------------------------
    Public Function DodajRedNaServer(ByVal Kod As String, ByVal Tip As String, ByVal Izvor As String, _
                                                               ByVal Tekst As String) As Boolean
        Dim SCmd As SqlClient.SqlCommand = New SqlClient.SqlCommand
        Dim sql As String

        sql = "SP_ZacuvajLog"
        With SCmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = sql
            .Connection = cn
            .Parameters.Clear()
            .Parameters.Add(New SqlClient.SqlParameter("@imelog", bImeLog))
            .Parameters.Add(New SqlClient.SqlParameter("@korisnik", bKorisnik))
            .Parameters.Add(New SqlClient.SqlParameter("@koga", bKoga))
            .Parameters.Add(New SqlClient.SqlParameter("@izvor", Izvor))
            .Parameters.Add(New SqlClient.SqlParameter("@tekst", Tekst))
            .Parameters.Add(New SqlClient.SqlParameter("@kod", Kod))
            .Parameters.Add(New SqlClient.SqlParameter("@tip", Tip))
            .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
            ' The procedure's return value lands here; zero counts as success and any other value
            ' as False.
            .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
            .ExecuteNonQuery()
            If Convert.ToInt32(.Parameters("@Greska").Value) = 0 Then
                DodajRedNaServer = True
            Else
                DodajRedNaServer = False
            End If
        End With
    End Function

    Public Function DodajRedVoFile(ByVal Kod As String, ByVal Tip As String, ByVal Izvor As String, _
                                                      ByVal Tekst As String) As Boolean
        Dim Spis As StreamWriter
        Dim Red As String
        Dim Uspeh As Boolean

        Try
            Spis = File.AppendText(bLokalFile)
        Catch GE As Exception
            MsgBox("Ne mozam da dodavam vo " & bLokalFile)
            Return False
        End Try

        Uspeh = True

        ' Fixed-width columns: type 10, timestamp 20, code 10 and source 10 characters, joined by
        ' spaces, with the text last; PadRight never truncates, so longer values push later
        ' columns right.
        Red = Tip.PadRight(10) & " " & _
              bKoga.ToString.PadRight(20) & " " & _
              Kod.PadRight(10) & " " & _
              Izvor.PadRight(10) & " " & _
              Tekst

        Try
            Spis.WriteLine(Red)
        Catch FE As Exception
            Uspeh = False
        End Try

        ' The writer is closed even when WriteLine fails, so the file is released before the
        ' result is returned.
        Spis.Close()

        Return Uspeh
    End Function

End Class
