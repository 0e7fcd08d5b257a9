''' <summary>
''' Describes each named catalogue by a code length, a numeric flag and a leading-zero policy, and
''' uses that description to normalise codes. It also loads a whole catalogue through a stored
''' procedure and trims a key column of a loaded table. CistoNajdiKarakteristiki holds the only
''' name-to-characteristics table, and OdrKarakteristiki, OdrDolzSifra and SifraAdj all read from
''' it, so a new catalogue needs only a new branch there.
''' </summary>
Public Class Sifrovnici
    ''' <summary>
    ''' Leading-zero policy: always pad, pad only when SifraAdj's LorriBex.SamoNumVoStr check
    ''' accepts the code, or never pad.
    ''' </summary>
    Enum KakviVodeckiNuli
        VodeckiNuli = 0
        VodeckiNuliAkoPocnuvaSoNum = 1
        NemaVodeckiNuli = 2
    End Enum
    Structure KarakteristikiSifrovnici
        Dim Dolzina As Integer
        Dim CistoNumericki As Boolean
        Dim ZapocnuvaSoNum As Boolean
        Dim VodeckiNuli As KakviVodeckiNuli
        Dim PrebarPocCifri As Boolean
        Dim SlednoIme2 As Boolean
    End Structure
    Public Shared Function OdrKarakteristiki(ByVal KojSifrovnik As String) As KarakteristikiSifrovnici
        Return CistoNajdiKarakteristiki(KojSifrovnik)
    End Function
    ''' <summary>
    ''' Same lookup as OdrKarakteristiki but returns only the length; for example "Opstini" gives 5
    ''' and any unrecognised name gives 1.
    ''' </summary>
    Public Shared Function OdrDolzSifra(ByVal KojSifrovnik As String) As Integer
        Return CistoNajdiKarakteristiki(KojSifrovnik).Dolzina
    End Function
    ''' <summary>
    ''' Starts from shared defaults and overrides them in an If/ElseIf chain, so the first matching
    ''' name wins. For example, "Banki" yields length 6, purely numeric and always padded, while
    ''' "Anal" yields length 10, not purely numeric, PrebarPocCifri True and no padding.
    ''' </summary>
    Private Shared Function CistoNajdiKarakteristiki(ByVal KojSifrovnik As String) As KarakteristikiSifrovnici
        Dim wKara As KarakteristikiSifrovnici

        wKara.CistoNumericki = True
        wKara.ZapocnuvaSoNum = True
        wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        wKara.PrebarPocCifri = False
        wKara.SlednoIme2 = False

        If KojSifrovnik = "Anal" Then
            wKara.Dolzina = 10 : wKara.CistoNumericki = False : wKara.PrebarPocCifri = True
        ElseIf KojSifrovnik = "Banki" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.VodeckiNuli
        ElseIf KojSifrovnik = "OrgEd" Then
            wKara.Dolzina = 3 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Opstini" Then
            wKara.Dolzina = 5 : wKara.VodeckiNuli = KakviVodeckiNuli.VodeckiNuli
        ElseIf KojSifrovnik = "Programi" Then
            wKara.Dolzina = 11 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Primateli" Then
            wKara.Dolzina = 4 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "PodGod" Then
            wKara.Dolzina = 4 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Zarab" Then
            wKara.Dolzina = 3 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Firmi" Then
            wKara.Dolzina = 3 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "NacinPresmZ" Then
            wKara.Dolzina = 4 : wKara.VodeckiNuli = KakviVodeckiNuli.VodeckiNuli
        ElseIf KojSifrovnik = "StrSprema" Then
            wKara.Dolzina = 3 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "TipResenijaVrab" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "RabMesta" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Obrazovanie" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "StsRabMesto" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Programi" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Rabotnik" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "Oprema" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        ElseIf KojSifrovnik = "ClenSemejstvo" Then
            wKara.Dolzina = 6 : wKara.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        Else
            ' Unknown names keep the defaults with length 1, so SifraAdj only trims their codes.
            wKara.Dolzina = 1
        End If

        Return wKara


    End Function
    ''' <summary>
    ''' Rewrites the caller's code in place. Padding to the catalogue length through
    ''' LorriBex.SrediSifra happens only for purely numeric catalogues with the VodeckiNuli policy,
    ''' such as "Banki", "Opstini" or "NacinPresmZ". Every other catalogue, including unknown names,
    ''' only has surrounding spaces trimmed, so " 12 " becomes "12".
    ''' </summary>
    Public Shared Sub SifraAdj(ByVal KojSifrovnik As String, ByRef Sifrata As String)
        Dim wKara As KarakteristikiSifrovnici = CistoNajdiKarakteristiki(KojSifrovnik)

        If wKara.CistoNumericki AndAlso wKara.VodeckiNuli = KakviVodeckiNuli.VodeckiNuli Then
            'vodeki nuli a nesto pravi '003->03->0003 ili "003 "->03->0003
            Sifrata = Convert.ToString(LorriBex.SrediSifra(Sifrata, wKara.Dolzina))
        ElseIf wKara.VodeckiNuli = KakviVodeckiNuli.VodeckiNuliAkoPocnuvaSoNum AndAlso LorriBex.SamoNumVoStr(Sifrata) Then
            'sredi go
            Sifrata = Convert.ToString(LorriBex.SrediSifra(Sifrata, wKara.Dolzina))
        Else
            Sifrata = Sifrata.Trim()
        End If
    End Sub
    Public Shared Function PodigniCelSifrovnik(ByVal KojSifrovnik As String, ByRef KolonaId As String, ByRef KolonaIme As String, ByVal wOpcDodFilter As String) As DataTable
        Dim Greska As Boolean = False
        Dim cmd As New SqlClient.SqlCommand
        Dim da As New SqlClient.SqlDataAdapter
        Dim wTabela As DataTable = Nothing

        Try
            With cmd
                .CommandType = CommandType.StoredProcedure
                .CommandText = "pl_podigni_sifrovnik"
                .Connection = cn
                .Parameters.Clear()
                .Parameters.Add(New SqlClient.SqlParameter("@Tabela", KojSifrovnik))
                .Parameters.Add(New SqlClient.SqlParameter("@Greska", SqlDbType.Int))
                ' @OpcParam is sent only when the filter is non-blank, so the procedure never
                ' receives an empty or all-space filter.
                If wOpcDodFilter.Trim() <> "" Then
                    .Parameters.Add(New SqlClient.SqlParameter("@OpcParam", wOpcDodFilter.Trim()))
                End If

                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue
                da.SelectCommand = cmd
                Dim ds As New DataSet
                da.Fill(ds)
                wTabela = ds.Tables(0)
                OdrediIdIme(KojSifrovnik, KolonaId, KolonaIme)
            End With

        Catch ex As Exception
            Greska = False
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try

        Return wTabela

    End Function
    ''' <summary>
    ''' Returns True only for "Katart"; in every case both ByRef column names keep exactly the
    ''' values the caller passed in.
    ''' </summary>
    Public Shared Function OdrediIdIme(ByVal KojSifrovnik As String, ByRef KolonaId As String, ByRef KolonaIme As String) As Boolean
        Dim Rez As Boolean = True
        If KojSifrovnik = "Katart" Then
            KolonaId = KolonaId
            KolonaIme = KolonaIme
        Else
            Rez = False
        End If
        Return Rez
    End Function
    ''' <summary>
    ''' Writes each row's trimmed string back into the named column. A Nothing table is ignored, but
    ''' a missing column name raises an exception from the row indexer.
    ''' </summary>
    Public Shared Sub TrimuvajPoleZaIme(ByVal wTabela As DataTable, ByVal wKolonaId As String)
        If wTabela Is Nothing Then Return

        Dim i As Integer
        For i = 0 To wTabela.Rows.Count - 1
            wTabela.Rows(i)(wKolonaId) = Konv.ObjVoStr(wTabela.Rows(i)(wKolonaId)).Trim
        Next

    End Sub
End Class
