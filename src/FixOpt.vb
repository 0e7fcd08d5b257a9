' Describes the format of codes in fixed-option lookup lists, brings entered codes into that
' format, and loads whole lookup lists from the database. Every format query goes through
' CistoNajdiKarakteristiki, which ignores the table and field names and returns one fixed
' description. SifraAdj applies that description to a single code. The two loaders call the stored
' procedure sp_podigni_fixopt over the shared connection cn and return a DataTable plus the names
' of its key and value columns. TrimuvajPoleZaIme can then trim one column of such a table.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class FixOpt



    '-----------------------Tip na FixOpt-ot------------------------------------

    Public Enum KakviVodeckiNuli As Integer 'posledniot Enumerator vo strukturata   
        VodeckiNuli = 0                     'podrazbira default zemanje vistina !
        VodeckiNuliAkoPocnuvaSoNum = 1      'samo ako ima barem 1 cifra
        NemaVodeckiNuli = 2
    End Enum

    ''' <summary>
    ''' Format of the codes in one lookup list. It is produced by CistoNajdiKarakteristiki, and
    ''' SifraAdj reads CistoNumericki, VodeckiNuli and Dolzina from it.
    ''' </summary>
    Public Structure KarakteristikiSifrovniciFixOpt
        Dim Dolzina As Integer      'broj na cifri
        Dim CistoNumericki As Boolean   'samo cifri
        Dim ZapocnuvaSoNum As Boolean   'prva ctf. numerik
        Dim VodeckiNuli As KakviVodeckiNuli
        Dim PrebarPocCifri As Boolean   'SamoSoNumPowerChk; ako true dozvoleni samo brojki
        Dim SlednoIme2 As Boolean       'sledno ime#sifra i toa se prikazuva
    End Structure


    ''' <summary>
    ''' The Const members act as shared name constants reached through the type, and iIT is the only
    ''' per-instance field.
    ''' </summary>
    Public Structure ImeTab
        Dim iIT As Short   'index start = 1
        Const RasadKontr As String = "RasadKontr"
        Const RasadKontrSta As String = "RasadKontrSta"
        Const NiviKontr As String = "NiviKontr"
        Const NiviKontrSta As String = "NiviKontrSta"
        Const ZastitaKontr As String = "ZastitaKontr"
        Const ZastitaKontrSta As String = "ZastitaKontrSta"
        Const BerbaKontr As String = "BerbaKontr"
        Const BerbaKontrSta As String = "BerbaKontrSta"
    End Structure

    ''' <summary>
    ''' Same pattern as ImeTab: string constants plus the per-instance field iIT.
    ''' </summary>
    Public Structure ImePole

        Dim iIT As Short   'index start = 1

        Const Seme_Poteklo As String = "Seme_Poteklo"
        Const Rasad_Poteklo As String = "Rasad_Poteklo"

        Const Lea_Dimenz As String = "Lea_Dimenz"

        Const Skladiranje As String = "Skladiranje"     'plus procesing

        Const Plevel As String = "Plevel"
        Const Bolesti As String = "Bolesti"
        Const Insekti As String = "Insekti"
        Const ZastitnaOprema As String = "ZastitnaOprema"
        Const RezOdZastita As String = "RezOdZastita"
        Const NeregCPA As String = "NeregCPA"
        Const DetskiTrud As String = "DetskiTrud"

        Const KulturaPreth As String = "KulturaPreth"
        Const UnistCPA As String = "UnistCPA"
        Const SkladCPA As String = "SkladCPA"
        Const PodgotovkaNiva As String = "PodgotovkaNiva"
        Const SopstvenostNiva As String = "SopstvenostNiva"

        Const Navodnuvanje As String = "Navodnuvanje"
        Const Okopuvanje As String = "Okopuvanje"

        Const VidSredstvo As String = "VidSredstvo"
        Const KadeSredstvo As String = "KadeSredstvo"
        Const FrekvSredstvo As String = "FrekvSredstvo"

        Const Insercija As String = "Insercija"
        Const Zrelost As String = "Zrelost"
        Const Nazoltuvanje As String = "Nazoltuvanje"
        Const GoleminaList As String = "GoleminaList"
        Const Ostetuvanja As String = "Ostetuvanja"
        Const ImeSredstvo As String = "ImeSredstvo"

    End Structure



    ''' <summary>
    ''' Both arguments are passed through, but they do not change the result, which is the same for
    ''' every table and field.
    ''' </summary>
    Public Shared Function OdrKarakteristiki(ByVal KojaTabela As String, ByVal KoePole As String) As KarakteristikiSifrovniciFixOpt

        Return CistoNajdiKarakteristiki(KojaTabela, KoePole)


    End Function


    ''' <summary>
    ''' Always 3 with the fixed description built below.
    ''' </summary>
    Public Shared Function OdrDolzSifra(ByVal KojaTabela As String, ByVal KoePole As String) As Integer

        Return CistoNajdiKarakteristiki(KojaTabela, KoePole).Dolzina


    End Function

    ''' <summary>
    ''' Builds the description from constants only: digits only, starting with a digit, no leading
    ''' zeros and a length of 3.
    ''' </summary>
    Private Shared Function CistoNajdiKarakteristiki(ByVal KojaTabela As String, ByVal KoePole As String) As KarakteristikiSifrovniciFixOpt

        Dim KarakSif As KarakteristikiSifrovniciFixOpt

        KarakSif.CistoNumericki = True
        KarakSif.ZapocnuvaSoNum = True
        KarakSif.VodeckiNuli = KakviVodeckiNuli.NemaVodeckiNuli
        KarakSif.PrebarPocCifri = False
        KarakSif.SlednoIme2 = False
        KarakSif.Dolzina = 3

        Return KarakSif


    End Function

    '-------------------------------------------------------------------------------------
    '----------go mesa idnata sifra koga pishuvas nova------------------------------------
    '-------------------------------------------------------------------------------------

    Public Shared Sub SifraAdj(ByVal KojaTabela As String, ByVal KoePole As String, _
           ByRef Sifrata As String)

        Dim bKarakter As KarakteristikiSifrovniciFixOpt

        ' With the fixed description, VodeckiNuli is NemaVodeckiNuli, so both padding branches are
        ' skipped and the code is only trimmed. A different description would reach the
        ' LorriBex.SrediSifra calls.
        bKarakter = CistoNajdiKarakteristiki(KojaTabela, KoePole)

        ' Padding to Dolzina happens only for purely numeric lists that require leading zeros.
        If bKarakter.CistoNumericki = True AndAlso _
            bKarakter.VodeckiNuli = KakviVodeckiNuli.VodeckiNuli Then

            Sifrata = LorriBex.SrediSifra(Sifrata, bKarakter.Dolzina)

        ElseIf bKarakter.VodeckiNuli = KakviVodeckiNuli.VodeckiNuliAkoPocnuvaSoNum AndAlso _
                LorriBex.SamoNumVoStr(Sifrata) Then

            ' Reached only for lists that want zeros when the typed code has only digits, as
            ' judged by LorriBex.SamoNumVoStr.
            Sifrata = LorriBex.SrediSifra(Sifrata, bKarakter.Dolzina)

        Else
            Sifrata = Sifrata.Trim()

        End If

        'ako ne prifatime slucaj, go vrakjame sreden originalot!

    End Sub

    ''' <summary>
    ''' Returns the whole list as the first result set of sp_podigni_fixopt for KojTab and KoePole.
    ''' KolonaId and KolonaIme are set to FldKey and FldValue only on success, so callers can bind
    ''' to those columns.
    ''' </summary>
    Public Shared Function PodigniCelSifrovnik(ByVal KojTab As String, ByVal KoePole As String, _
            ByRef KolonaId As String, ByRef KolonaIme As String) As DataTable


        Dim dvOK As Boolean = False
        Dim cm As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim DATtab As DataTable = Nothing   'na kraj ce vadi redovi od baza

        Try

            With cm

                .CommandType = CommandType.StoredProcedure
                .CommandText = "sp_podigni_fixopt"
                ' cn is a shared connection; SqlDataAdapter.Fill opens it if it is closed and
                ' restores its previous state afterwards.
                .Connection = cn

                .Parameters.Clear()

                .Parameters.Add(New SqlParameter("@TblName", KojTab))
                .Parameters.Add(New SqlParameter("@FldName", KoePole))

                ' @Greska receives the procedure's return value, which is not read afterwards.
                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue

            End With

            With da
                .SelectCommand = cm

                Dim ds As New dataset

                da.Fill(ds)

                ' Only the first result set is used. If the procedure returns none, Tables(0)
                ' throws and the Catch path runs.
                datTab = ds.Tables(0)


                KolonaId = "FldKey"
                KolonaIme = "FldValue"

            End With

        Catch ex As Exception

            dvOK = False

            ' On any failure the error is shown and Nothing is returned, with KolonaId and
            ' KolonaIme left unchanged, so callers must check for Nothing.
            MessageBox.Show(ex.GetBaseException.ToString & _
            " " & ex.Message)

        End Try

        Return datTab

    End Function


    ''' <summary>
    ''' Same flow as PodigniCelSifrovnik, but up to three extra procedure parameters can be sent.
    ''' </summary>
    Public Shared Function PodigniCelSifrovnikParam(ByVal KojTab As String, ByVal KoePole As String, _
        ByRef KolonaId As String, ByRef KolonaIme As String, ByVal Param1 As String, _
        ByVal Param2 As String, ByVal Param3 As String) As DataTable

        Dim dvOK As Boolean = False
        Dim cm As New SqlCommand
        Dim da As New SqlDataAdapter
        Dim DATtab As DataTable = Nothing   'na kraj ce vadi redovi od baza

        Try

            With cm

                .CommandType = CommandType.StoredProcedure
                .CommandText = "sp_podigni_fixopt"
                .Connection = cn

                .Parameters.Clear()

                .Parameters.Add(New SqlParameter("@TblName", KojTab))
                .Parameters.Add(New SqlParameter("@FldName", KoePole))

                ' An empty argument leaves its parameter out entirely, and because Nothing
                ' compares equal to an empty string in VB, Nothing is left out too. For example,
                ' Param1 = "5" with Param2 and Param3 empty sends only @Param1.
                If Param1 <> "" Then
                    .Parameters.Add(New SqlParameter("@Param1", Param1))
                End If

                If Param2 <> "" Then
                    .Parameters.Add(New SqlParameter("@Param2", Param2))
                End If

                If Param3 <> "" Then
                    .Parameters.Add(New SqlParameter("@Param3", Param3))
                End If

                .Parameters.Add(New SqlParameter("@Greska", SqlDbType.Int))
                .Parameters("@Greska").Direction = ParameterDirection.ReturnValue

            End With

            With da
                .SelectCommand = cm

                Dim ds As New DataSet

                da.Fill(ds)

                ' As in PodigniCelSifrovnik, a missing result set throws here and ends in the
                ' message box with a Nothing result.
                datTab = ds.Tables(0)

                KolonaId = "FldKey"
                KolonaIme = "FldValue"

            End With

        Catch ex As Exception

            dvOK = False

            MessageBox.Show(ex.GetBaseException.ToString & _
            " " & ex.Message)

        End Try

        Return datTab


    End Function


    ''' <summary>
    ''' Replaces the named column in every row with its trimmed text, converted through
    ''' Konv.ObjVoStr. A Nothing table is ignored, and an empty table does no work.
    ''' </summary>
    Public Shared Sub TrimuvajPoleZaIme(ByVal wTabela As DataTable, ByVal wKolonaId As String)

        Dim bBrojRed As Integer

        If wTabela Is Nothing Then Exit Sub
        With wTabela
            For bBrojRed = 0 To .Rows.Count - 1
                .Rows(bBrojRed).Item(wKolonaId) = Konv.ObjVoStr(.Rows(bBrojRed).Item(wKolonaId)).Trim
            Next
        End With


    End Sub



End Class
