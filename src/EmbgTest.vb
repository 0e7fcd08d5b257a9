' Checks a 13-character digit string in three steps: its length, that it holds only digits, and a
' weighted mod-11 check digit. The ProveriEMBG overloads delegate to Proveri, which stops at the
' first failing test. It reports that failure through the ByRef message and EmbgErr code. The two
' prompt functions are independent of the checks and only return the user's decision on whether to
' keep an invalid value.
Imports System.Windows.Forms
Imports System.XML


Public Class EmbgTest

    ''' <summary>
    ''' Proveri sets only VoRed, PogresnaDolzina, DrugoOsvenBroevi, EMBGPogresen and
    ''' EMBGKontrolenKodPogresen.
    ''' </summary>
    Public Enum EmbgErr As Integer  'za pakuvanje na err kodovi vo struktura EmbgTest.EmbgErrAll
        VoRed = 0
        PogresnaDolzina = 1
        DrugoOsvenBroevi = 2
        EMBGPogresen = 3
        EMBGKontrolenKodPogresen = 4
        EMBGKodRedionPogresen = 5
        EMBGRegionKontrolenKodPogresen = 6
    End Enum

    ''' <summary>
    ''' The message and error code are discarded, so only the pass or fail result reaches the
    ''' caller.
    ''' </summary>
    Public Shared Function ProveriEMBG(ByVal KojEMBG As String) As Boolean
        Return Proveri(KojEMBG, "", EmbgErr.VoRed)
    End Function

    ''' <summary>
    ''' wPor is forwarded ByRef, so the caller receives Proveri's message, while the error code is
    ''' still discarded.
    ''' </summary>
    Public Shared Function ProveriEMBG(ByVal KojEMBG As String, ByRef wPor As String) As Boolean
        Return Proveri(KojEMBG, wPor, EmbgErr.VoRed)
    End Function

    Public Shared Function Proveri(ByVal KojEMBG As String, ByRef Poraka As String, ByRef wKojErr As EmbgErr) As Boolean

        ' Surrounding spaces are removed before the length check, so a padded value can still
        ' count as 13 characters.
        KojEMBG = KojEMBG.Trim

        If KojEMBG.Length > 13 Or KojEMBG.Length < 13 Then
            Poraka = "Nevalidna dolzina"
            wKojErr = EmbgErr.PogresnaDolzina
            Return False    'ERROR!!!!
        End If

        If ImaDrugoOsvenBrojki(KojEMBG) = True Then
            Poraka = "Dozvoleni se samo cifri"
            wKojErr = EmbgErr.DrugoOsvenBroevi
            Return False    'ERROR!!!
        End If


        'vnimavajte na indeksite kaj EMBG-to vnesuvano od strana na korisnikot se pocnuvajki od 0
        'duri 12
        Dim wDenGod As String = KojEMBG.Substring(0, 2)
        Dim wMesec As String = KojEMBG.Substring(2, 2)        '. . . . kako formatirano "ddmm" datum
        Dim wRegion As String = KojEMBG.Substring(4, 3)       'regionot vo R.M. od "001" do "500"
        Dim wKontrKod As String

        Dim wGodina As String
        Dim wBrojGodKod As Integer
        Dim wPlusMes As String
        Dim wBrojMesKod As Integer    'cifrata dobiena mesec sum 
        Dim wPlusReg As String
        Dim wBrojReg As Integer
        Dim wBrojRegKod As Integer
        Dim wKontrKodTest As Integer    'vo EMBG kontrolen kod-ot treba da zastoi vo tie 2 ctf.




        wGodina = KojEMBG.Substring(7, 2)
        wPlusMes = KojEMBG.Substring(9, 3)
        wKontrKod = CStr(KojEMBG.Chars(12))

        Dim wPresmetajDenGod As Integer

        ' The first 12 digits are multiplied in order by the weights 7,6,5,4,3,2,7,6,5,4,3,2, and
        ' the 13th digit is the check digit. For example, the twelve digits 000000000001 give a
        ' sum of 2.
        wPresmetajDenGod = CInt(wDenGod.Substring(0, 1)) * 7 + _
            CInt(wDenGod.Substring(1, 1)) * 6 + _
            CInt(wMesec.Substring(0, 1)) * 5 + _
            CInt(wMesec.Substring(1, 1)) * 4 + _
            CInt(wRegion.Substring(0, 1)) * 3 + _
            CInt(wRegion.Substring(1, 1)) * 2 + _
            CInt(wRegion.Substring(2, 1)) * 7 + _
            CInt(wGodina.Substring(0, 1)) * 6 + _
            CInt(wGodina.Substring(1, 1)) * 5 + _
            CInt(wPlusMes.Substring(0, 1)) * 4 + _
            CInt(wPlusMes.Substring(1, 1)) * 3 + _
            CInt(wPlusMes.Substring(2, 1)) * 2

        ' Continuing the example, 2 Mod 11 = 2 and 11 - 2 = 9, so the expected check digit is 9
        ' and 0000000000019 passes.
        wBrojGodKod = wPresmetajDenGod Mod 11
        wBrojMesKod = 11 - wBrojGodKod  'denot
        wBrojReg = CInt(wPlusMes.Substring(0, 1)) * 4 + CInt(wPlusMes.Substring(1, 1)) * 3 + CInt(wPlusMes.Substring(2, 1)) * 2
        wBrojRegKod = wBrojReg Mod 11
        wKontrKodTest = 11 - wBrojRegKod

        ' A remainder of 1 yields 10, which cannot be a single check digit, so the value is
        ' rejected outright.
        If wBrojMesKod = 10 Then
            Poraka = "Pogresen EMBG"
            wKojErr = EmbgErr.EMBGPogresen
            Return False    'rezultat na nevalidni broevi
        End If

        ' A remainder of 0 yields 11, and in that case the expected check digit is 0. Remainders 2
        ' to 10 take the next branch instead.
        If wBrojGodKod = 0 Then
            wKontrKodTest = 0
        End If

        If wBrojGodKod >= 1 And wBrojGodKod <= 11 Then
            wKontrKodTest = wBrojMesKod
        End If

        ' The comparison is numeric, and the message shows the user both the entered digit and the
        ' expected one.
        If wKontrKodTest <> CInt(wKontrKod) Then
            Poraka = "Kontrolniot kod " & wKontrKod & _
                " e pogresen, treba da e " & CStr(wKontrKodTest)
            wKojErr = EmbgErr.EMBGKontrolenKodPogresen
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Returns True at the first character that Char.IsDigit rejects; an empty string returns
    ''' False.
    ''' </summary>
    Private Shared Function ImaDrugoOsvenBrojki(ByVal VoKoe As String) As Boolean

        Dim dLen As Integer = VoKoe.Length
        Dim bCifra As Char
        Dim bBR As Integer

        For bBR = 0 To dLen - 1
            bCifra = VoKoe.Chars(bBR)
            If Not Char.IsDigit(bCifra) Then
                Return True
            End If

        Next

        Return False

    End Function




    ''' <summary>
    ''' Returns False only when Msg.Pras returns False for the continue-with-invalid-value prompt.
    ''' The second key is prefixed with EkranOpst.PrefixDaKod.
    ''' </summary>
    Public Shared Function PrasGresenKod() As Boolean

        If Msg.Pras("nevaliden-embg", EkranOpst.PrefixDaKod & _
                        "prodolzi-vnes-nevaliden-embg", DaNe.Ne, True) = False Then
            Return False
        End If
        Return True


    End Function



    ''' <summary>
    ''' Shows IzborSoPor modally as a warning and reads Odluka before Dispose, so the decision is
    ''' taken from the live form.
    ''' </summary>
    Public Shared Function PrasGresenKodDosaduvaj(ByVal wEMBG As String) As Boolean



        Dim bOdl As Boolean
        Dim frmPras As IzborSoPor

        frmPras = New IzborSoPor("nevaliden-embg", _
        "prodolzi-vnes-nevaliden-embg", IzborSoPor.KakvaPoraka.Warning)

        frmPras.ShowDialog()

        bOdl = frmPras.Odluka
        frmPras.Dispose()

        Return bOdl


    End Function


End Class
