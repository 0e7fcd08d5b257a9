' Holds the signed-in user's identity and permissions and answers permission questions for the
' rest of the program. The user is identified through the KorNajavi dialog or the Windows account
' name, and NajdiUID then resolves the numeric id in bKorSifra. Every permission query passes that
' id, so NajdiUID must run before any of them. Per-operation permissions are fetched from the
' database the first time an operation code is asked about, then appended to acDozvoli and served
' from memory. Org-unit and firm permissions are loaded into two arrays by ZemiDozvOrgTipOdBaza.
' Database flags are single characters where only "D" grants.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Public Class Korisnik
    ''' <summary>
    ''' Win32 GetUserNameA writes the account name of the user running the process into lpBuffer;
    ''' nSize passes the buffer length in characters.
    ''' </summary>
    <DllImport("advapi32.dll", EntryPoint:="GetUserNameA", ExactSpelling:=True, _
   CharSet:=CharSet.Ansi, SetLastError:=True)>
    Private Shared Function GetUserName( _
      <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpBuffer As String, _
      ByRef nSize As Integer) As Integer
    End Function
    ''' <summary>
    ''' Cached permission for one operation code; the four action flags matter only when GenerDozv
    ''' is PoDetali.
    ''' </summary>
    Private Structure Operacija
        Public KodOper As String
        Public GenerDozv As GeneralnoDozvoli
        Public Vnes As Boolean
        Public Izmena As Boolean
        Public Brisenje As Boolean
        Public Pregled As Boolean
    End Structure
    ''' <summary>
    ''' Permission row for one org unit or one firm, matched on Sifra; Pregled alone drives the view
    ''' check, the other flags drive the edit checks.
    ''' </summary>
    Private Structure DozvOrgTip
        Public Sifra As Integer
        Public Vnes As Boolean
        Public Izmena As Boolean
        Public Brisenje As Boolean
        Public Pregled As Boolean
    End Structure
    ''' <summary>
    ''' Mapped from the gener_moze character: "D" gives Dozvoleno, "N" or a null gives Nedozvoleno,
    ''' and any other value gives PoDetali.
    ''' </summary>
    Private Enum GeneralnoDozvoli
        Dozvoleno
        Nedozvoleno
        PoDetali
    End Enum
    Public Enum TipOperacija
        Vleguvanje
        Vnes
        Izmena
        Brisenje
        Pregled
    End Enum
    ''' <summary>
    ''' Two slots indexed by PrivKoncept value, filled once by BazaPrivKoncept.PrivKonceptZaKor.
    ''' </summary>
    Private acPrivKoncept(1) As String
    Private bProvereniPrivKoncept As Boolean = False
    ''' <summary>
    ''' Grows by one element for each distinct operation code fetched from the database; starts with
    ''' upper bound -1.
    ''' </summary>
    Private acDozvoli() As Operacija
    ''' <summary>
    ''' Stays 0 until NajdiUID runs.
    ''' </summary>
    Private bKorSifra As Integer
    ''' <summary>
    ''' Stays -1 until NajdiUID runs.
    ''' </summary>
    Private bKolkuDenPassword As Integer
    Private bImaEksternaKonekcija As Boolean = False
    Private acDozvOrg() As DozvOrgTip
    Private acDozvFirmi() As DozvOrgTip
    ''' <summary>
    ''' Set to True only by ProcitajDozvoli.
    ''' </summary>
    Private bProvereniDozvOrgTip As Boolean = False
    ''' <summary>
    ''' Passed ByRef to ZemiDozvOrgTipOdBaza and set to True there as soon as the query returns at
    ''' least one row.
    ''' </summary>
    Private bImaOgrZaPregled As Boolean = False

    Public GrupaKor As String = ""

    ''' <summary>
    ''' Fills a 25-character space buffer, strips the trailing null, stores the result in
    ''' ImeNaUserot and clears Passwordot.
    ''' </summary>
    Public Shared Sub SetirajImeIntegriranKorisnik()
        Dim wStr As String = Space(25)
        Dim IntSize As Integer = 25
        GetUserName(wStr, IntSize)
        ImeNaUserot = ClipNull(wStr)
        Passwordot = ""
    End Sub

    ''' <summary>
    ''' Example: "abc" followed by Chr(0) and padding gives an InStr position of 4, so the first 3
    ''' characters "abc" are returned; a string with no null comes back whole.
    ''' </summary>
    Private Shared Function ClipNull(ByVal InString As String) As String
        ' Inspect the input string for the occurence 
        ' of Chr$(0).Truncate the string if that
        ' character is fond and return the truncated 
        ' string. Otherwise,return the original string.
        Dim intZeroPos As Integer
        If InString.Length > 0 Then
            intZeroPos = InStr(InString, vbNullChar)
            If intZeroPos > 0 Then
                ClipNull = Left$(InString, intZeroPos - 1)
            Else
                ClipNull = InString
            End If
        End If
    End Function

    Sub New()
        ' ReDim to -1 leaves an empty array rather than Nothing, so UBound in ImaDozvola returns
        ' -1 and the loop is skipped before the first fetch.
        ReDim acDozvoli(-1)
        bKorSifra = 0
        bKolkuDenPassword = -1
    End Sub

    ''' <summary>
    ''' Shows the login form modally; the external-connection flag and the validation result are
    ''' read only after the dialog closes.
    ''' </summary>
    Public Function PrijaviSe() As Boolean
        Dim wNajavaForm As New KorNajavi
        wNajavaForm.ShowDialog()
        bImaEksternaKonekcija = wNajavaForm.EksternaKonekcija
        PrijaviSe = wNajavaForm.KorValidiran
    End Function

    ''' <summary>
    ''' Looks up the user named in ImeNaUserot with pl_NajdiKorisnikID and stores both output values
    ''' after converting them with ObjVoInt.
    ''' </summary>
    Public Sub NajdiUID()
        Dim cmd As New SqlCommand
        With cmd
            .Connection = cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_NajdiKorisnikID"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@ImeNaKorisnik", ImeNaUserot))
            .Parameters.Add(New SqlParameter("@IDKorisnik", SqlDbType.Int))
            .Parameters("@IDKorisnik").Direction = ParameterDirection.Output
            .Parameters.Add(New SqlParameter("@KolkuDenPassword", SqlDbType.Variant))
            .Parameters("@KolkuDenPassword").Direction = ParameterDirection.Output

            .ExecuteNonQuery()

            bKorSifra = ObjVoInt(.Parameters("@IDKorisnik").Value)
            bKolkuDenPassword = ObjVoInt(.Parameters("@KolkuDenPassword").Value)
        End With
    End Sub

    ''' <summary>
    ''' The first cached entry with an equal code decides the result; otherwise VidiDozvOdBaza
    ''' queries and caches the code, so each code reaches the database once per instance.
    ''' </summary>
    Public Function ImaDozvola(ByVal KodOperacija As String, ByVal PodOperacija As TipOperacija) As Boolean
        Dim wOperacija As Operacija
        'probaj dali ima vo memorija
        Dim c As Integer, i As Integer
        c = UBound(acDozvoli)
        For i = 0 To c
            If acDozvoli(i).KodOper = KodOperacija Then
                wOperacija = acDozvoli(i)
                Return OdluciDozvola(wOperacija, PodOperacija)
            End If
        Next

        'nema vo memorija - vadi od baza
        wOperacija = VidiDozvOdBaza(KodOperacija)
        Return OdluciDozvola(wOperacija, PodOperacija)
    End Function

    Public Shared Sub JaviNeMoze()
        Beep() : Msg.Kazi("nedov-ovlast")
    End Sub

    ''' <summary>
    ''' Sends the operation code, description and default permission to pl_KOR_NAJAVA; it returns
    ''' True whenever ExecuteNonQuery does not throw and leaves acDozvoli untouched.
    ''' </summary>
    Public Function ZacuvajOperacija(ByVal KodOperacija As String, ByVal OpisOperacija As String, ByVal DozvDefault As String) As Boolean
        Dim cmd As New SqlCommand
        Dim tCommand As String = "pl_KOR_NAJAVA"

        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = tCommand
            .Connection = cn

            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@operacija", KodOperacija))
            .Parameters.Add(New SqlParameter("@opis", OpisOperacija))
            .Parameters.Add(New SqlParameter("@dozv_def", DozvDefault))

            .ExecuteNonQuery()
        End With
        Return True
    End Function

    ''' <summary>
    ''' Checks run in order: a general Dozvoleno or Nedozvoleno verdict wins outright, and only
    ''' PoDetali reaches the per-action flags. Example: with PoDetali and Izmena False, a request
    ''' for Izmena gives False, while Vleguvanje gives True.
    ''' </summary>
    Private Function OdluciDozvola(ByVal DozvZaOvaaOperacija As Operacija, ByVal PodOperacija As TipOperacija) As Boolean
        If DozvZaOvaaOperacija.GenerDozv = GeneralnoDozvoli.Dozvoleno Then
            Return True
        ElseIf DozvZaOvaaOperacija.GenerDozv = GeneralnoDozvoli.Nedozvoleno Then
            Return False
        ElseIf PodOperacija = TipOperacija.Vleguvanje Then
            Return True
        ElseIf PodOperacija = TipOperacija.Vnes AndAlso DozvZaOvaaOperacija.Vnes Then
            Return True
        ElseIf PodOperacija = TipOperacija.Izmena AndAlso DozvZaOvaaOperacija.Izmena Then
            Return True
        ElseIf PodOperacija = TipOperacija.Brisenje AndAlso DozvZaOvaaOperacija.Brisenje Then
            Return True
        ElseIf PodOperacija = TipOperacija.Pregled AndAlso DozvZaOvaaOperacija.Pregled Then
            Return True
        Else : Return False
        End If
    End Function

    ''' <summary>
    ''' Calls pl_KOR_OPERACIJA with five char(1) output parameters, turns the answers into an
    ''' Operacija, and appends a copy to acDozvoli before returning it.
    ''' </summary>
    Private Function VidiDozvOdBaza(ByVal KodOperacija As String) As Operacija
        Dim wOperacija As Operacija
        Dim cmd As New SqlCommand
        Dim tCommand As String = "pl_KOR_OPERACIJA"
        With cmd
            .CommandType = CommandType.StoredProcedure
            .CommandText = tCommand
            .Connection = cn

            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@sifra_kor", bKorSifra))
            .Parameters.Add(New SqlParameter("@operacija", KodOperacija))

            .Parameters.Add(New SqlParameter("@gener_moze", SqlDbType.Char, 1))
            .Parameters("@gener_moze").Direction = ParameterDirection.Output
            ' Each output parameter is preset to an empty string before execution.
            .Parameters("@gener_moze").Value = ""
            Dim tGenerMoze As String

            .Parameters.Add(New SqlParameter("@vnes", SqlDbType.Char, 1))
            .Parameters("@vnes").Direction = ParameterDirection.Output
            .Parameters("@vnes").Value = ""
            Dim tVnes As String

            .Parameters.Add(New SqlParameter("@izmena", SqlDbType.Char, 1))
            .Parameters("@izmena").Direction = ParameterDirection.Output
            .Parameters("@izmena").Value = ""
            Dim tIzmena As String

            .Parameters.Add(New SqlParameter("@brisenje", SqlDbType.Char, 1))
            .Parameters("@brisenje").Direction = ParameterDirection.Output
            .Parameters("@brisenje").Value = ""
            Dim tBrisenje As String

            .Parameters.Add(New SqlParameter("@pregled", SqlDbType.Char, 1))
            .Parameters("@pregled").Direction = ParameterDirection.Output
            .Parameters("@pregled").Value = ""
            Dim tPregled As String

            .ExecuteNonQuery()

            With wOperacija
                .KodOper = KodOperacija
                .GenerDozv = GeneralnoDozvoli.Nedozvoleno   'nekonfigurirana operacija

                '2 da nema strava 
                If cmd.Parameters("@gener_moze").Value Is DBNull.Value Then
                    tGenerMoze = "N"
                Else
                    tGenerMoze = Convert.ToString(cmd.Parameters("@gener_moze").Value)
                End If

                If cmd.Parameters("@vnes").Value Is DBNull.Value Then
                    tVnes = "N"
                Else
                    tVnes = Convert.ToString(cmd.Parameters("@vnes").Value)
                End If

                If cmd.Parameters("@izmena").Value Is DBNull.Value Then
                    tIzmena = "N"
                Else
                    tIzmena = Convert.ToString(cmd.Parameters("@izmena").Value)
                End If

                If cmd.Parameters("@brisenje").Value Is DBNull.Value Then
                    tBrisenje = "N"
                Else
                    tBrisenje = Convert.ToString(cmd.Parameters("@brisenje").Value)
                End If

                If cmd.Parameters("@pregled").Value Is DBNull.Value Then
                    tPregled = "N"
                Else
                    tPregled = Convert.ToString(cmd.Parameters("@pregled").Value)
                End If


                ' An empty or unexpected character such as "X" falls to PoDetali, leaving the
                ' decision to the per-action flags.
                If tGenerMoze = "D" Then
                    .GenerDozv = GeneralnoDozvoli.Dozvoleno
                ElseIf tGenerMoze = "N" Then
                    .GenerDozv = GeneralnoDozvoli.Nedozvoleno
                Else
                    .GenerDozv = GeneralnoDozvoli.PoDetali
                End If

                ' Only an exact "D" sets a flag; "N", "d" and anything else clear it.
                If tVnes = "D" Then
                    .Vnes = True
                Else
                    .Vnes = False
                End If

                If tIzmena = "D" Then
                    .Izmena = True
                Else
                    .Izmena = False
                End If

                If tBrisenje = "D" Then
                    .Brisenje = True
                Else
                    .Brisenje = False
                End If

                If tPregled = "D" Then
                    .Pregled = True
                Else
                    .Pregled = False
                End If
            End With

        End With

        'stavi go vo acDozvoli
        ReDim Preserve acDozvoli(UBound(acDozvoli) + 1)
        ' Fills the newly added last slot; the method runs only after ImaDozvola found no cached
        ' entry, so the array gets one entry per code.
        With acDozvoli(UBound(acDozvoli))
            .KodOper = wOperacija.KodOper
            .GenerDozv = wOperacija.GenerDozv
            .Vnes = wOperacija.Vnes
            .Izmena = wOperacija.Izmena
            .Brisenje = wOperacija.Brisenje
            .Pregled = wOperacija.Pregled
        End With

        Return wOperacija
    End Function

    Public ReadOnly Property SifraKorisnik() As Integer
        Get
            Return bKorSifra
        End Get
    End Property

    Public ReadOnly Property KolkuDenPassword() As Integer
        Get
            Return bKolkuDenPassword
        End Get
    End Property

    Public ReadOnly Property ImaEksternaKonekcija() As Boolean
        Get
            Return bImaEksternaKonekcija
        End Get
    End Property

    Public Shared Sub NemaPriv()
        Beep() : Msg.Kazi("nedov-ovlast")
    End Sub

    ''' <summary>
    ''' Answers whether the user may view data for an org unit and/or firm, loading the permission
    ''' rows first when ProvereniDozvOrgTip is still False. Codes that TxtVoInt turns into 0 are
    ''' skipped. Example: "12" and "0" require a row for org unit 12 with Pregled set.
    ''' </summary>
    Public Function ProvDozvOrgFirPregl(ByVal wSifoe As String, ByVal wSifFirma As String) As Boolean
        If bProvereniDozvOrgTip = False Then
            ZemiDozvOrgTipOdBaza(acDozvOrg, acDozvFirmi, bKorSifra, bImaOgrZaPregled)
        End If

        If TekKorisnik.ImaOgrZaPregled = False Then Return True

        Dim wSifraOe As Integer
        Dim wSifraFirma As Integer
        wSifraOe = TxtVoInt(wSifoe)
        wSifraFirma = TxtVoInt(wSifFirma)

        ' When restrictions exist and neither code is given, viewing is refused.
        If wSifraOe = 0 AndAlso wSifraFirma = 0 AndAlso bImaOgrZaPregled = True Then Return False
        If wSifraOe > 0 AndAlso Prov_1_PrivPregl(acDozvOrg, wSifraOe) = False Then Return False
        If wSifraFirma > 0 AndAlso Prov_1_PrivPregl(acDozvFirmi, wSifraFirma) = False Then Return False

        Return True
    End Function

    ''' <summary>
    ''' An array that is Nothing or empty means no restriction of this kind, so it returns True. In
    ''' a non-empty array, a code with no row is refused, and a found row returns its Pregled flag.
    ''' </summary>
    Private Function Prov_1_PrivPregl(ByVal acDozv() As DozvOrgTip, ByVal wSifra As Integer) As Boolean
        If acDozv Is Nothing Then Return True

        Dim wGde As Integer = -1
        Dim lb As Integer, tb As Integer
        lb = 0 : tb = UBound(acDozv)
        If tb < 0 Then Return True

        Dim i As Integer
        For i = lb To tb
            If acDozv(i).Sifra = wSifra Then
                wGde = i : Exit For
            End If
        Next
        If wGde < 0 Then Return False
        With acDozv(wGde)
            If .Pregled = True Then Return True
        End With
        Return False
    End Function

    ''' <summary>
    ''' Same loading and parsing as the view check. Each positive code must pass Prov_1_PrivOrgTip
    ''' for the data-object state and delete intent; codes of 0 are skipped.
    ''' </summary>
    Public Function ProvDozvOrgTip(ByVal wSifoe As String, ByVal wSifFirma As String, _
     ByVal wSostObj As SostDataObj, ByVal wDaliBrisi As Boolean) As Boolean
        If bProvereniDozvOrgTip = False Then
            ZemiDozvOrgTipOdBaza(acDozvOrg, acDozvFirmi, bKorSifra, bImaOgrZaPregled)
        End If

        Dim wSifraOe As Integer
        Dim wSifraFirma As Integer
        wSifraOe = TxtVoInt(wSifoe)
        wSifraFirma = TxtVoInt(wSifFirma)

        If wSifraOe > 0 AndAlso Prov_1_PrivOrgTip(acDozvOrg, wSifraOe, wSostObj, wDaliBrisi) = False Then Return False
        If wSifraFirma > 0 AndAlso Prov_1_PrivOrgTip(acDozvFirmi, wSifraFirma, wSostObj, wDaliBrisi) = False Then Return False

        Return True
    End Function

    ''' <summary>
    ''' Once a row is found, the cases are tried in order: insert needs DefiniranNov with Vnes,
    ''' delete needs Brisenje in any state, update needs DefiniranOdBaza with Izmena, and
    ''' Nedefiniran always passes. Example: DefiniranOdBaza, not deleting, with Izmena False returns
    ''' False.
    ''' </summary>
    Private Function Prov_1_PrivOrgTip(ByVal acDozv() As DozvOrgTip, ByVal wSifra As Integer, _
        ByVal wSostObj As SostDataObj, ByVal wDaliBrisi As Boolean) As Boolean
        If acDozv Is Nothing Then Return True

        Dim wGde As Integer = -1
        Dim lb As Integer, tb As Integer
        lb = 0 : tb = UBound(acDozv)
        If tb < 0 Then Return True

        Dim i As Integer
        For i = lb To tb
            If acDozv(i).Sifra = wSifra Then
                wGde = i : Exit For
            End If
        Next
        ' As in the view check, a missing code in a non-empty array is refused.
        If wGde < 0 Then Return False
        With acDozv(wGde)
            If wSostObj = SostDataObj.DefiniranNov AndAlso .Vnes AndAlso wDaliBrisi = False Then
                'vnesuva nov objekt
                Return True
            End If
            If wDaliBrisi AndAlso .Brisenje Then
                'brisenje na definiran objekt
                Return True
            End If
            If wSostObj = SostDataObj.DefiniranOdBaza AndAlso .Izmena AndAlso wDaliBrisi = False Then
                'izmena na definiran objekt
                Return True
            End If
            If wSostObj = SostDataObj.Nedefiniran Then
                'lookup oe so edno nepostoecko mesto'
                Return True
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' Resets both arrays to empty and refills them from pl_KorOrgTip. A row with only Sifra_Oe set
    ''' goes to acOrg, and a row with only Sifra_Firma set goes to acFir. Rows with both or neither
    ''' set are not stored but still set the restriction flag.
    ''' </summary>
    Private Shared Sub ZemiDozvOrgTipOdBaza(ByRef acOrg() As DozvOrgTip, ByRef acFir() As DozvOrgTip, _
     ByVal wSifraKor As Integer, ByRef bImaOgrZaPregled As Boolean)
        Dim cmd As New SqlCommand
        ReDim acOrg(-1) : ReDim acFir(-1)

        With cmd
            .Connection = cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = "pl_KorOrgTip"
            .Parameters.Clear()
            .Parameters.Add(New SqlParameter("@Sifra_Kor", wSifraKor))
        End With

        Dim SDR As SqlDataReader = cmd.ExecuteReader
        Dim vFirma As Integer, vOE As Integer
        Dim vVnes As String, vIzmena As String, vBrisenje As String, vPregled As String
        Dim vGenerMoze As String
        With SDR
            Do While .Read
                vOE = ObjVoInt(SDR.Item("Sifra_Oe"))
                vFirma = ObjVoInt(SDR.Item("Sifra_Firma"))
                vGenerMoze = ObjVoStr(SDR.Item("Gener_Moze"))
                vVnes = ObjVoStr(SDR.Item("vnes"))
                vIzmena = ObjVoStr(SDR.Item("izmena"))
                vBrisenje = ObjVoStr(SDR.Item("brisenje"))
                vPregled = ObjVoStr(SDR.Item("pregled"))

                ' Gener_Moze "D" overrides the four individual flags and grants them all.
                If vGenerMoze = "D" Then
                    vVnes = "D" : vIzmena = "D" : vBrisenje = "D" : vPregled = "D"
                End If

                If vOE > 0 AndAlso vFirma = 0 Then
                    DodajPrivOrgTip(acOrg, vOE, vVnes, vIzmena, vBrisenje, vPregled)
                ElseIf vOE = 0 AndAlso vFirma > 0 Then
                    DodajPrivOrgTip(acFir, vFirma, vVnes, vIzmena, vBrisenje, vPregled)
                End If
                bImaOgrZaPregled = True
            Loop
            ' Closes the reader so the connection can run the next command.
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Grows the array by one with ReDim Preserve and stores the code and four flags. The array
    ''' must not be Nothing, which the caller ensures by resetting it with ReDim to -1 first.
    ''' </summary>
    Private Shared Sub DodajPrivOrgTip(ByRef acPole() As DozvOrgTip, ByVal Sifra As Integer, _
     ByVal wVnes As String, ByVal wIzmena As String, ByVal wBrisenje As String, ByVal wPregled As String)
        Dim wNov As Integer
        wNov = UBound(acPole) + 1
        ReDim Preserve acPole(wNov)
        With acPole(wNov)
            .Sifra = Sifra
            ' IIf returns an Object, so Convert.ToBoolean turns it back into Boolean; only "D"
            ' yields True.
            .Vnes = Convert.ToBoolean(IIf(wVnes = "D", True, False))
            .Izmena = Convert.ToBoolean(IIf(wIzmena = "D", True, False))
            .Brisenje = Convert.ToBoolean(IIf(wBrisenje = "D", True, False))
            .Pregled = Convert.ToBoolean(IIf(wPregled = "D", True, False))
        End With
    End Sub

    Public Enum PrivKoncept
        VnesPlata
    End Enum

    ''' <summary>
    ''' Loads the concept privileges once per instance. An index the array does not hold raises an
    ''' exception, which is caught and answered with "D".
    ''' </summary>
    Public Function ProvPrivKoncept(ByVal KojKoncept As PrivKoncept) As String
        If bProvereniPrivKoncept = False Then
            BazaPrivKoncept.PrivKonceptZaKor(bKorSifra, acPrivKoncept)
            bProvereniPrivKoncept = True
        End If
        Try
            ProvPrivKoncept = acPrivKoncept(KojKoncept)
        Catch
            ProvPrivKoncept = "D"
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as ProvPrivKoncept, but a failed index returns an empty string instead of "D",
    ''' so callers can tell a missing entry from a granted one.
    ''' </summary>
    Public Function ProvPrivKonceptBridano(ByVal KojKoncept As PrivKoncept) As String
        If bProvereniPrivKoncept = False Then
            BazaPrivKoncept.PrivKonceptZaKor(bKorSifra, acPrivKoncept)
            bProvereniPrivKoncept = True
        End If
        Try
            ProvPrivKonceptBridano = acPrivKoncept(KojKoncept)
        Catch
            ProvPrivKonceptBridano = ""
        End Try
    End Function

    ''' <summary>
    ''' Reads pl_Kor_Grupa rows for TekKorisnik's id and returns the first name other than db_owner
    ''' or public. Example: rows "public", "db_owner", "GrA" give "GrA". If only those two names
    ''' come back, the last one read is returned; no rows give "". An error is shown in a message
    ''' box, and the value read so far is returned.
    ''' </summary>
    Public Shared Function OdrGrupaKorisnici() As String
        Dim SDR As SqlDataReader
        Dim cmd As New SqlCommand
        Dim wGrCode As String = ""
        Try
            With cmd
                .Connection = cn
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_Kor_Grupa"
                .Parameters.Add(New SqlParameter("@Sifra_Kor", TekKorisnik.SifraKorisnik))
                SDR = .ExecuteReader
            End With

            With SDR
                Do While .Read
                    wGrCode = SDR.Item("Name").ToString.Trim
                    If wGrCode = "db_owner" OrElse wGrCode = "public" Then
                    Else
                        Exit Do
                    End If
                Loop
                .Close()
            End With
        Catch exc As Exception
            MsgBox(exc.Message, MsgBoxStyle.OkOnly)
        End Try

        Return wGrCode
    End Function

    Public ReadOnly Property ProvereniDozvOrgTip() As Boolean
        Get
            Return bProvereniDozvOrgTip
        End Get
    End Property

    Public ReadOnly Property ImaOgrZaPregled() As Boolean
        Get
            Return bImaOgrZaPregled
        End Get
    End Property

    ''' <summary>
    ''' Reloads unconditionally and marks the permissions as checked, which stops the two Prov
    ''' methods from reloading on their own.
    ''' </summary>
    Public Sub ProcitajDozvoli()
        ZemiDozvOrgTipOdBaza(acDozvOrg, acDozvFirmi, bKorSifra, bImaOgrZaPregled)
        bProvereniDozvOrgTip = True
    End Sub


    Public Shared Function MozeNajavaMetodIntegriran() As Boolean
        ' Integrated login is allowed only when the trimmed NajavaMetodIntegriran parameter is
        ' exactly "D".
        If TekParam.ZemiStr("NajavaMetodIntegriran").Trim = "D" Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Passes the call on unchanged to the Caka method of the same purpose.
    ''' </summary>
    Private Sub ObezbediDekaE_SoodvetnaVerzija_ModPrv_Za_NajavaMetodIntegriran_Kor()
        Caka.ObezbediDekaE_SoodvetnaVerzija_ModPrv_Za_NajavaMetodIntegriran_Caka()
    End Sub

End Class
