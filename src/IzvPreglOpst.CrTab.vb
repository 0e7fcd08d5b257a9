' Turns a flat DataTable into a cross-tab (pivot) table and builds the grid column styles for it.
' CrTabRazvij first gathers every distinct combination of column-key values and adds one result
' column per data column and combination. It then groups source rows by their row-key values into
' result rows, summing numeric data and copying the rest. It then sorts the combinations and turns
' each source style into one style per combination, registering each for the LW view through
' bDataGridIfc. TransNsl rebuilds headers from chosen key positions, and NajdiRedZaKlucot finds a
' result row by its row keys with a linear scan.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Data.OleDb
Imports wFormStUtil

Partial Public Class IzvPreglOpst
    Inherits System.Windows.Forms.Form


    Private Function CrTabRazvij(ByVal dgIzvSega As NasDataGrid, ByVal gTabelata As DataTable, ByRef CrTabela As DataTable, ByVal NasRasporedKoloni As System.Windows.Forms.DataGridTableStyle, ByRef CrRasporedKoloni As System.Windows.Forms.DataGridTableStyle, ByVal CrTabKlucRed As String, ByVal CrTabKlucRedTipovi As String, ByVal CrTabKlucKol As String, ByVal CrTabPodatoci As String, ByVal CrTabPodatTipovi As String, ByVal CrTabOstPod As String, ByVal CrTabOstPodTipovi As String, ByVal CrTabSum As String, ByVal CrTabKlucTip As String, ByVal ProsecnaSirinaChar As Int32, ByVal CrTabKlucKolNaslov As String, ByRef CrTabRazdeliCrLf As String) As Boolean
        '--- dgIzvSega sluzi za zimanje vo predvid na KoristiMinusZaGolem vo konstruktorot na DataGridMojColumnStyle

        If CrTabKlucRed.Trim = "" OrElse CrTabKlucKol.Trim = "" Then Return False
        ' Column-key names are separated by single spaces. A double space gives an empty name
        ' entry.
        Dim acKlucKol() As String = CrTabKlucKol.Trim.Split(" ".ToCharArray)
        Dim wUBKlucKol As Int32 = acKlucKol.GetUpperBound(0)
        Dim acKlucKoloniNaslov() As String = Nothing
        Dim iUBKlucKoloniNaslov As Int32
        ' CrTabKlucKolNaslov holds 1-based key positions for TransNsl. With no positions,
        ' iUBKlucKoloniNaslov is -1 and headers show the raw key values.
        If Konv.ObjVoStr(CrTabKlucKolNaslov).Trim <> "" Then
            acKlucKoloniNaslov = CrTabKlucKolNaslov.Trim.Split(" ".ToCharArray)
            iUBKlucKoloniNaslov = acKlucKoloniNaslov.GetUpperBound(0)
        Else
            iUBKlucKoloniNaslov = -1
        End If

        Dim wUBKlNedef As Int32 = -1
        ' A jagged array with one entry per distinct column-key combination, in order of first
        ' appearance. It starts with 21 slots.
        Dim acNoviKoloni(20)() As String

        Dim wRowCounta As Int32 = gTabelata.Rows.Count
        Dim htKoloni As New Hashtable
        For wRowCount As Int32 = 0 To wRowCounta - 1
            Dim wFlag As Boolean = False
            Dim rowTekRed As DataRow = gTabelata.Rows(wRowCount)
            wFlag = True
            Dim sKey As String = ""
            ' Values are trimmed and each is followed by "##". Keys "01" and "K" give "01##K##",
            ' so " K" and "K" fall into the same combination.
            For wColIndex As Int32 = 0 To wUBKlucKol
                sKey += rowTekRed(acKlucKol(wColIndex)).ToString.Trim & "##"
            Next
            ' The Hashtable indexer returns Nothing for a missing key. The stored value is the
            ' combination's index in acNoviKoloni.
            If htKoloni(sKey) Is Nothing Then
            Else
                wFlag = False
            End If
            If wFlag Then
                Dim acNoviKoloniRedica(wUBKlucKol) As String

                For wTekIndex As Int32 = 0 To wUBKlucKol
                    acNoviKoloniRedica(wTekIndex) = rowTekRed(acKlucKol(wTekIndex)).ToString.Trim
                Next
                ' The array grows by 20 slots when all of them are used. When the 22nd combination
                ' arrives, the upper bound goes from 20 to 40.
                If wUBKlNedef = UBound(acNoviKoloni) Then
                    ReDim Preserve acNoviKoloni(wUBKlNedef + 20)
                End If
                wUBKlNedef += 1
                acNoviKoloni(wUBKlNedef) = acNoviKoloniRedica
                htKoloni(sKey) = wUBKlNedef
            End If

            rowTekRed = Nothing

        Next
        ' Cuts the array to the used count. With no source rows, wUBKlNedef is -1 and the array
        ' becomes empty.
        ReDim Preserve acNoviKoloni(wUBKlNedef)

        Dim acCrTabPodatoci() As String = CrTabPodatoci.Trim.Split(" ".ToCharArray)
        Dim acCrTabPodatTipovi() As String = CrTabPodatTipovi.Trim.Split(" ".ToCharArray)
        ' Data names and type codes must pair one to one, or the pivot is abandoned.
        If acCrTabPodatoci.GetUpperBound(0) <> acCrTabPodatTipovi.GetUpperBound(0) Then
            Return False
        End If
        Dim wUBPodatoci As Int32 = acCrTabPodatoci.GetUpperBound(0)
        Dim wRedSaga As Int32
        For wRedSaga = 0 To wUBKlNedef
            Dim sSufiks As String = ""
            For wTekiIndex As Int32 = 0 To wUBKlucKol
                sSufiks += "_" & acNoviKoloni(wRedSaga)(wTekiIndex)
            Next

            For j As Int32 = 0 To wUBPodatoci
                ' The column name is the data name plus "_" and each key value. For example, Iznos
                ' with keys "01" and "K" gives "Iznos_01_K".
                CrTabela.Columns.Add(acCrTabPodatoci(j) & sSufiks, DataGridIfc.GridVratiTip(acCrTabPodatTipovi(j)))
            Next
        Next

        ' An empty array lets Array.IndexOf below return -1 when no sum columns are configured.
        Dim acSumira() As String = New String() {}
        Dim wUBSumiraj As Int32 = -1
        If CrTabSum.Trim <> "" Then
            acSumira = CrTabSum.Trim.Split(" ".ToCharArray)
            wUBSumiraj = acSumira.GetUpperBound(0)
            For j As Int32 = 0 To wUBSumiraj
                ' Each CrSum_ column totals one data column over every column-key combination in
                ' the row. It only accumulates for data columns of type "N".
                CrTabela.Columns.Add("CrSum_" & acSumira(j), DataGridIfc.GridVratiTip("N"))
            Next
        End If

        Dim acCrTabKlucRed() As String = CrTabKlucRed.Trim.Split(" ".ToCharArray)
        Dim acCrTabKlucRedTipovi() As String = CrTabKlucRedTipovi.Trim.Split(" ".ToCharArray)
        If acCrTabKlucRed.GetUpperBound(0) <> acCrTabKlucRedTipovi.GetUpperBound(0) Then
            Return False
        End If
        Dim wUBKlucRedovi As Int32 = acCrTabKlucRed.GetUpperBound(0)
        For j As Int32 = 0 To wUBKlucRedovi
            CrTabela.Columns.Add(acCrTabKlucRed(j), DataGridIfc.GridVratiTip(acCrTabKlucRedTipovi(j)))
        Next

        Dim acOstPodatoci() As String = CrTabOstPod.Trim.Split(" ".ToCharArray)
        Dim acOstPodatTipovi() As String = CrTabOstPodTipovi.Trim.Split(" ".ToCharArray)
        If acOstPodatoci.GetUpperBound(0) <> acOstPodatTipovi.GetUpperBound(0) Then
            Return False
        End If
        Dim wUBOstPodatoci As Int32 = acOstPodatoci.GetUpperBound(0)
        ' Splitting an empty string yields one empty element, so the bound is forced to -1 to add
        ' no columns.
        If CrTabOstPod.Trim = "" Then wUBOstPodatoci = -1
        For j As Int32 = 0 To wUBOstPodatoci
            CrTabela.Columns.Add(acOstPodatoci(j), DataGridIfc.GridVratiTip(acOstPodatTipovi(j)))
        Next

        ' These helper columns are added after all data and key columns and before any row exists.
        DataGridIfc.DodajFlagKolona(CrTabela)
        DataGridIfc.DodajBrojacKolona(CrTabela)
        DataGridIfc.CistoDodajVistinskiBrojac("BrojRed", CrTabela, "D", Nothing, Nothing)

        Dim htKlucevi As New Hashtable

        ' iBrojacFinal is the index the next new result row gets in CrTabela.
        Dim iBrojacFinal As Int32 = 0
        Dim iBrojacVtor As Int32 = 0
        For wRedRac As Int32 = 0 To wRowCounta - 1

            ' Every 100 source rows, pending window messages are processed so the form stays
            ' responsive during long pivots.
            If iBrojacVtor = 100 Then
                iBrojacVtor = 0
                Application.DoEvents()
            End If
            iBrojacVtor += 1

            Dim rowTekRed As DataRow = gTabelata.Rows(wRedRac)
            Dim sKey As String = ""
            With rowTekRed
                For wColIndex As Int32 = 0 To wUBKlucRedovi
                    ' Row-key values are not trimmed, unlike the column-key values above. Values
                    ' that differ only by spaces therefore give separate result rows.
                    sKey += .Item(acCrTabKlucRed(wColIndex)).ToString & "##"
                Next
            End With
            ' Source rows with the same row-key string share one result row. The first of them
            ' creates it.
            Dim objKli As Object = htKlucevi(sKey)
            Dim wFlag As Boolean
            Dim iKlu As Int32
            If objKli Is Nothing Then
                wFlag = True
            Else
                wFlag = False
                iKlu = CInt(objKli)
            End If
            With rowTekRed
                Dim CrRowTek As DataRow
                If wFlag Then
                    CrRowTek = CrTabela.NewRow
                    For wColIndex As Int32 = 0 To wUBKlucRedovi
                        Dim sKol As String = acCrTabKlucRed(wColIndex)
                        CrRowTek.Item(sKol) = .Item(sKol)
                    Next
                    CrTabela.Rows.Add(CrRowTek)
                    ' The stored value is the new row's position in CrTabela. It matches
                    ' Rows(iKlu) below only while CrTabela holds no rows before this loop.
                    htKlucevi(sKey) = iBrojacFinal
                    iBrojacFinal += 1

                    ' Non-pivoted extra data is copied only from the first source row of each
                    ' group.
                    For wColIndex As Int32 = 0 To wUBOstPodatoci
                        Dim sKol As String = acOstPodatoci(wColIndex)
                        CrRowTek.Item(sKol) = .Item(sKol)
                    Next
                Else
                    CrRowTek = CrTabela.Rows(iKlu)
                End If

                Dim sSufiks As String = ""
                For wTekIndex As Int32 = 0 To wUBKlucKol
                    ' This suffix must be built the same way as the column names above (trimmed values, each
                    ' preceded by "_"), or the column lookups below fail.
                    sSufiks += "_" & .Item(acKlucKol(wTekIndex)).ToString.Trim
                Next

                For wKoloniIndex As Int32 = 0 To wUBPodatoci

                    Dim sKolona As String = acCrTabPodatoci(wKoloniIndex)

                    ' Numeric data accumulates. If two rows share the row key and column key with
                    ' Iznos 5 and 7, Iznos_01_K becomes 12, and CrSum_Iznos also grows by 12 when
                    ' Iznos is listed in CrTabSum. Other types overwrite, so the last source row
                    ' wins.
                    If acCrTabPodatTipovi(wKoloniIndex) = "N" Then
                        Dim wBroj As Decimal = Konv.ObjVoDec(.Item(sKolona))
                        CrRowTek.Item(sKolona & sSufiks) = Konv.ObjVoDec(CrRowTek.Item(sKolona & sSufiks)) + wBroj
                        If Array.IndexOf(acSumira, sKolona) >= 0 Then
                            CrRowTek.Item("CrSum_" & sKolona) = Konv.ObjVoDec(CrRowTek.Item("CrSum_" & sKolona)) + wBroj
                        End If
                    Else
                        CrRowTek.Item(sKolona & sSufiks) = .Item(sKolona)
                    End If
                Next

            End With
        Next

        Dim koleaZaBrPomalCol As Int32 = -1
        ' CrTabKlucTip gives one comparison type code per column key, in the same order as
        ' CrTabKlucKol.
        Dim acNoviKoloniTip() As String = CrTabKlucTip.Trim.Split(" ".ToCharArray)
        ' The type list is cut or padded to one entry per column key. Missing types become "S"
        ' below.
        ReDim Preserve acNoviKoloniTip(wUBKlucKol)

        Dim acNoviVrednostiZaSort(wUBKlNedef)() As Object
        For wTekSort As Int32 = 0 To wUBKlNedef
            ' Each sort record alternates type and value. With two keys it looks like
            ' {"S","K","N","7"}, which lets PodrediMultiPole compare key by key with its own type.
            Dim acVrednostiRed(2 * wUBKlucKol + 1) As Object
            For wKlucK As Int32 = 0 To wUBKlucKol
                Dim sTip As String = Konv.ObjVoStr(acNoviKoloniTip(wKlucK))
                If sTip = "" Then ' default e S
                    sTip = "S"
                End If
                acVrednostiRed(2 * wKlucK) = sTip
                acVrednostiRed(2 * wKlucK + 1) = acNoviKoloni(wTekSort)(wKlucK)
            Next
            acNoviVrednostiZaSort(wTekSort) = acVrednostiRed
        Next

        Dim PodrediMP As New PodrediMultiPole
        ' Only these records are sorted, not acNoviKoloni. Generated columns follow the comparer's
        ' order rather than first appearance.
        Array.Sort(acNoviVrednostiZaSort, PodrediMP)
        ' The LW column list is reset before any DodajKolonaZaLW call below.
        bDataGridIfc.InicKoloniZaLW()

        Dim UBSaga As Int32 = 50
        Dim acnoviCSZaLW(UBSaga) As DataGridMojColumnStyle
        Dim iFinalUbaviKolona As Int32 = -1
        Dim dgcsCSZaLW As DataGridMojColumnStyle
        Dim wDodadeniMaterCol As Boolean = False

        Dim wBrojPomalceni As Int32 = 0
        ' This pass only counts source styles whose ImeId names a pivoted data column. The count
        ' decides between inline and deferred placement.
        For Each dgcsCSZaLW In NasRasporedKoloni.GridColumnStyles
            Dim iindex As Int32 = Array.IndexOf(acCrTabPodatoci, dgcsCSZaLW.ImeId)
            If iindex >= 0 Then
                wBrojPomalceni += 1
            End If
        Next

        ' With more than one pivoted data column, the generated styles are not placed inline. They
        ' are collected and appended after all other columns, sorted with PodrediCol at the end.
        If wBrojPomalceni > 1 Then
            wDodadeniMaterCol = True
        End If

        ' Source styles are walked in their grid order. Each pivoted style expands into one new
        ' style per sorted combination. Every other style is added to CrRasporedKoloni as the same
        ' object.
        For Each dgcsCSZaLW In NasRasporedKoloni.GridColumnStyles
            Dim iindex As Int32 = Array.IndexOf(acCrTabPodatoci, dgcsCSZaLW.ImeId)
            If iindex >= 0 Then

                For wFKeyColIndex As Int32 = 0 To wUBKlNedef
                    Dim sSufix As String = ""
                    For wKKeyIndex As Int32 = 0 To wUBKlucKol
                        ' The suffix comes from the sorted values, so it matches the column names
                        ' built earlier from the same trimmed values.
                        sSufix += "_" & Konv.ObjVoStr(acNoviVrednostiZaSort(wFKeyColIndex)(2 * wKKeyIndex + 1))
                    Next

                    Dim sImeFinal As String = dgcsCSZaLW.ImeId & sSufix

                    ' Each generated style copies display, formula and total settings from its
                    ' source style. MappingName points it at the suffixed result column.
                    Dim dgcsMatre As New DataGridMojColumnStyle(False, dgIzvSega, dgIzvSega.DviziDesnoNaEnter, "", dgcsCSZaLW.BojaStr, dgcsCSZaLW.xProblem)

                    ' For key values "01" and "K" and data column "Iznos", this gives
                    ' "01_K_Iznos". The matching MappingName below is "Iznos_01_K".
                    dgcsMatre.Podredlivo = sSufix.Substring(1) & "_" & dgcsCSZaLW.ImeId
                    ' Inline mode places the generated styles exactly where the source data column
                    ' stood.
                    If Not wDodadeniMaterCol Then
                        CrRasporedKoloni.GridColumnStyles.Add(dgcsMatre)
                        koleaZaBrPomalCol += 1
                    End If

                    With dgcsMatre
                        .MappingName = sImeFinal
                        If iUBKlucKoloniNaslov >= 0 Then
                            .HeaderText = TransNsl(sSufix.Substring(1), iUBKlucKoloniNaslov, acKlucKoloniNaslov)
                        Else
                            .HeaderText = sSufix.Substring(1)
                        End If
                        .Width = dgcsCSZaLW.Width
                        .Alignment = dgcsCSZaLW.Alignment
                        .NullText = ""
                        .ImeId = sImeFinal
                        .KojTipPodatoci = dgcsCSZaLW.KojTipPodatoci
                        .KojTipNumeric = "B"
                        .DaliSuma = dgcsCSZaLW.DaliSuma
                        .Kod = dgcsCSZaLW.Kod
                        .FormulaTek = dgcsCSZaLW.FormulaTek
                        .FormulaNaPocSost = dgcsCSZaLW.FormulaNaPocSost
                        .RTotal = dgcsCSZaLW.RTotal
                        .OrigPoleZaRTotal = dgcsCSZaLW.OrigPoleZaRTotal
                        ' In deferred mode the counter has not moved here, so this value is
                        ' replaced when the style is appended later.
                        .KolonaVoGridot = koleaZaBrPomalCol
                        .PocVr = dgcsCSZaLW.PocVr

                        .FormatStr = dgcsCSZaLW.FormatStr

                        If Not wDodadeniMaterCol Then
                            bDataGridIfc.DodajKolonaZaLW(.ImeId _
                                                         , .HeaderText _
                                                         , .Width _
                                                         , .KojTipPodatoci _
                                                         , "" _
                                                         , .FormatStr _
                                                         , ProsecnaSirinaChar)


                        End If

                        iFinalUbaviKolona += 1

                        ' The style buffer starts with 51 slots and grows by 100 when full. It is
                        ' cut to the used count before sorting.
                        If iFinalUbaviKolona > UBSaga Then
                            UBSaga += 100
                            ReDim Preserve acnoviCSZaLW(UBSaga)
                        End If
                        ' Generated styles are kept in both modes, but the buffer is only read in
                        ' deferred mode.
                        acnoviCSZaLW(iFinalUbaviKolona) = dgcsMatre
                    End With
                Next

            Else
                CrRasporedKoloni.GridColumnStyles.Add(dgcsCSZaLW)
                koleaZaBrPomalCol += 1
                dgcsCSZaLW.KolonaVoGridot = koleaZaBrPomalCol
                ' The style at grid position 0 is added to the grid but not registered with
                ' DodajKolonaZaLW.
                If koleaZaBrPomalCol <> 0 Then

                    With dgcsCSZaLW
                        bDataGridIfc.DodajKolonaZaLW(.ImeId _
                                        , .HeaderText _
                                        , .Width _
                                        , .KojTipPodatoci _
                                        , "" _
                                        , .FormatStr _
                                        , ProsecnaSirinaChar)
                    End With

                End If
            End If

        Next

        ' Deferred styles are numbered after the last inline column. Their headers come from
        ' Podredlivo, so they keep the data column name, as in "01_K_Iznos".
        If wDodadeniMaterCol Then
            ReDim Preserve acnoviCSZaLW(iFinalUbaviKolona)
            Dim PodrediC As New PodrediCol
            Array.Sort(acnoviCSZaLW, PodrediC)
            Dim UBSortirani As Int32 = acnoviCSZaLW.Length
            For wCSIndex As Int32 = 0 To UBSortirani - 1

                Dim dgcsMatre As DataGridMojColumnStyle = acnoviCSZaLW(wCSIndex)

                With dgcsMatre
                    koleaZaBrPomalCol += 1
                    .KolonaVoGridot = koleaZaBrPomalCol
                    If iUBKlucKoloniNaslov >= 0 Then
                        .HeaderText = TransNsl(.Podredlivo, iUBKlucKoloniNaslov, acKlucKoloniNaslov)
                    Else
                        .HeaderText = .Podredlivo
                    End If
                    CrRasporedKoloni.GridColumnStyles.Add(dgcsMatre)
                    bDataGridIfc.DodajKolonaZaLW(.ImeId _
                                    , .HeaderText _
                                    , .Width _
                                    , .KojTipPodatoci _
                                    , "" _
                                    , .FormatStr _
                                    , ProsecnaSirinaChar)
                End With

            Next
        End If

        ' With "D", every underscore in a header becomes a line feed, so "01_K" shows on two
        ' lines. The LW list is then told to do the same.
        If CrTabRazdeliCrLf = "D" Then
            For Each dgcs As DataGridMojColumnStyle In CrRasporedKoloni.GridColumnStyles
                dgcs.HeaderText = dgcs.HeaderText.Replace("_", vbLf)
            Next
            bDataGridIfc.RazdeliCrLfZaLW()
        End If
        Return True

    End Function '-Func

    ''' <summary>
    ''' Rebuilds a header from an underscore-joined value by picking parts at the 1-based positions
    ''' in acKlucKoloniNaslov, in that order.
    ''' </summary>
    Private Function TransNsl(ByVal wPodredlivo As String, ByVal iUBKlucKoloniNaslov As Int32, ByVal acKlucKoloniNaslov() As String) As String

        If Konv.ObjVoStr(wPodredlivo).Trim = "" OrElse _
        iUBKlucKoloniNaslov < 0 Then
            Return wPodredlivo
        End If
        ' A key value that itself contains "_" splits into extra parts, which shifts the positions
        ' of every part after it.
        Dim acDeloviPod() As String = wPodredlivo.Trim.Split("_".ToCharArray)
        Dim iUBKolkudelova As Int32 = acDeloviPod.GetUpperBound(0)
        If iUBKolkudelova < 0 Then Return wPodredlivo
        Dim wIzlez As String = ""
        Dim iKol As Int32
        Dim iBr As Int32
        For iKol = 0 To iUBKlucKoloniNaslov
            ' For example, with "01_K_Iznos" and positions {"3","1"}, indexes 2 and 0 give
            ' "Iznos_01". Positions outside the parts are skipped, and if none fits the result is
            ' an empty string.
            iBr = Konv.TxtVoInt(acKlucKoloniNaslov(iKol)) - 1
            If iBr >= 0 AndAlso iBr <= iUBKolkudelova Then
                If wIzlez <> "" Then
                    wIzlez += "_"
                End If
                wIzlez += acDeloviPod(iBr)
            End If
        Next
        Return wIzlez
    End Function '-FUNC TransNsl

    ''' <summary>
    ''' Returns the first of the first wKolkuNoviRedici rows of CrTabela whose row-key values all
    ''' equal those of TekRed, or Nothing if none match.
    ''' </summary>
    Private Function NajdiRedZaKlucot(ByVal htKoloni As Hashtable, ByVal TekRed As DataRow, ByVal CrTabela As DataTable, ByVal acKlucRedovi() As String, ByVal iUBKlucRedovi As Int32, ByVal wKolkuNoviRedici As Int32) As DataRow

        Dim iKl As Int32

        With TekRed

            Dim sKey As String = ""
            For iKl = 0 To iUBKlucRedovi
                sKey += .Item(acKlucRedovi(iKl)).ToString & "##"
            Next

        End With

        Dim CrNovRed As DataRow = Nothing
        For iRed As Int32 = 0 To wKolkuNoviRedici - 1

            Dim wIsti As Boolean = True
            With CrTabela.Rows(iRed)
                For iKl = 0 To iUBKlucRedovi
                    Dim sKlnaz As String = acKlucRedovi(iKl)
                    ' Values are compared as untrimmed strings, the same form the row-key string
                    ' in CrTabRazvij uses.
                    If TekRed.Item(sKlnaz).ToString <> .Item(sKlnaz).ToString Then
                        wIsti = False
                        Exit For
                    End If
                Next
            End With
            If wIsti Then
                CrNovRed = CrTabela.Rows(iRed)
                Exit For
            End If
        Next

        Return CrNovRed

    End Function '-Func najdi red za klucot

End Class
