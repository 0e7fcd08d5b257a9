Option Strict Off
Option Explicit On
Imports System
Imports System.Threading
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisionsReportSource = CrystalDecisions.ReportSource

Partial Public Class IzvPreglOpst
	Inherits System.Windows.Forms.Form

	Private Sub IzvrsiPresmetki(ByRef Tabela As System.Data.DataTable, ByVal NasRasporedKoloni As DataGridTableStyle, ByVal GrupiranjePo As String, ByVal ForsPrazenRedPoSubGr As String, ByVal acSpremniVrednosti() As Object, ByVal Skrati1Grp As String, ByRef acIdSumi() As String, ByVal PodrediPo As String, ByVal DetalniRediciGrupa As String, ByVal acRekap() As DataGridIfc.RekapIzv)
		Dim mojColSt As DataGridMojColumnStyle
		
		' acPlainSumi, acStavkiSumi, acSumaGroup, acStavkiRTotal and acStavkiVoPoleRTotal are
		' parallel arrays sharing one index up to Ubound_acPlainSumi; acSumi, acStavkiBrojaci and
		' acBrojaci are parallel up to Ubound_acSumi.
		Dim acPlainSumi() As String
		Dim acSumi() As String
		Dim acBrojaci() As String
		Dim acFormEdit() As String
		Dim acStavkiBrojaci() As Decimal
		Dim acStavkiSumi() As Decimal
		Dim acSumaGroup() As Decimal
		Dim acStavkiRTotal() As Boolean
		Dim acStavkiVoPoleRTotal() As String

        ' A bound of -1 means no such column: the later For loops to -1 run zero times and the
        ' arrays stay Nothing.
        Dim Ubound_acPlainSumi As Integer = -1
		Dim Ubound_acSumi As Integer = -1
		Dim Ubound_acFormEdit As Integer = -1

        ' Added before any Clone below, so the sorted and grouped copies carry this column too.
        Tabela.Columns.Add("prazen_00", DataGridIfc.GridVratiTip("S"))

        Dim KojRed As DataRow
		Dim i, j As Integer
		Dim SrcSum As Decimal

        Dim KojRedica As DataRow
        Dim RedicaSoPodatoci() As DataRow
        Dim MojaTabela As DataTable
        Dim DefDataSet As DataSet

        Dim Kolku, KolkuRedici As Integer
        Dim acGrupi() As String
        Dim acBeseGroup() As String
        Dim MaxIndexGrupa, KolkuVoGrupaTa As Integer
        Dim DaliPrazNastan As Boolean
        Dim VrednosnoPole As String
        Dim iNumPoles, brojacot As Integer

        If Not (PodrediPo = "") Then
            MojaTabela = Tabela.Clone
            DefDataSet = Tabela.DataSet

            ' The filter "1=1" keeps every current row; PodrediPo is only the sort expression,
            ' applied while the rows are copied in order into the clone.
            RedicaSoPodatoci = Tabela.Select("1=1", PodrediPo, DataViewRowState.CurrentRows)
            For Each KojRedica In RedicaSoPodatoci
                MojaTabela.ImportRow(KojRedica)
            Next

            ' Tabela is ByRef, so the caller gets the sorted copy while the unsorted table stays
            ' in the DataSet; Tabela must belong to a DataSet, and Tables.Add throws if that
            ' DataSet already holds a table with this name.
            Tabela = MojaTabela
            Tabela.TableName = "Podredena"

            DefDataSet.Tables.Add(Tabela)

        End If

		For Each mojColSt In NasRasporedKoloni.GridColumnStyles
			' Sum (D), average (P) and running-total columns share the plain-sum arrays; because
			' of ElseIf such a column is never also treated as a counter.
			If mojColSt.DaliSuma = "D" OrElse mojColSt.DaliSuma = "P" OrElse mojColSt.RTotal = "D" Then
				Ubound_acPlainSumi = Ubound_acPlainSumi + 1
				
				ReDim Preserve acPlainSumi(Ubound_acPlainSumi)
				ReDim Preserve acStavkiSumi(Ubound_acPlainSumi)
				ReDim Preserve acSumaGroup(Ubound_acPlainSumi)
				ReDim Preserve acStavkiRTotal(Ubound_acPlainSumi)
				ReDim Preserve acStavkiVoPoleRTotal(Ubound_acPlainSumi)
				acPlainSumi(Ubound_acPlainSumi) = mojColSt.ImeId
				acStavkiSumi(Ubound_acPlainSumi) = 0
				If mojColSt.RTotal = "D" Then
					acStavkiRTotal(Ubound_acPlainSumi) = True
					acStavkiVoPoleRTotal(Ubound_acPlainSumi) = mojColSt.OrigPoleZaRTotal
				Else
					acStavkiRTotal(Ubound_acPlainSumi) = False
				End If
				
			ElseIf mojColSt.DaliBrojac = "D" OrElse mojColSt.DaliBrojac = "G" Then
				Ubound_acSumi = Ubound_acSumi + 1
				
				ReDim Preserve acSumi(Ubound_acSumi)
				ReDim Preserve acStavkiBrojaci(Ubound_acSumi)
				ReDim Preserve acBrojaci(Ubound_acSumi)
				acSumi(Ubound_acSumi) = mojColSt.ImeId
				acStavkiBrojaci(Ubound_acSumi) = 0
				acBrojaci(Ubound_acSumi) = mojColSt.DaliBrojac
			End If
			If mojColSt.FormulaEdit = "D" Then
				Ubound_acFormEdit = Ubound_acFormEdit + 1
				
				ReDim Preserve acFormEdit(Ubound_acFormEdit)
				acFormEdit(Ubound_acFormEdit) = mojColSt.ImeId
				
			End If
		Next mojColSt
		' The caller receives the ids of the sum columns in grid-style order, or Nothing when
		' there are none.
		acIdSumi = acPlainSumi

        If Not acSpremniVrednosti Is Nothing Then
            KojRed = Tabela.NewRow
            KojRed("xxxsum12") = "I"

            ' pravime da prezemaat istoimeni formuli
            '   doviduvanje dali ima vrednost vo kolona vo kojatoprefrlame staro stanje
            ' i ja dodavame formulata prvo vo kolonata vo koja ke ja stavime vistinskata vrednost
            '          (PC__formula-vo-staro-stanje OR VrednostPoleVoKojasePrefrlaStaro stanje)
            For Each mojColSt In NasRasporedKoloni.GridColumnStyles
                VrednosnoPole = mojColSt.ImeId
                If mojColSt.PocVr = "D" Then
                    If mojColSt.FormulaTek = "" Then
                        StaviPocSost(VrednosnoPole, acSpremniVrednosti, KojRed, VrednosnoPole)
                    ElseIf mojColSt.FormulaNaPocSost <> "D" Then
                        Dim iif_postojna_formula, iif_postojna_PC__formula As String
                        '      formula_vo_kolona + stavka-pocetna-sost
                        ' iif (xxxsum12 = 'I', PC__xxx , xxx) <- 
                        iif_postojna_formula = Tabela.Columns(VrednosnoPole).Expression
                        iif_postojna_PC__formula = "pc__" & VrednosnoPole

                        Tabela.Columns(VrednosnoPole).Expression = "iif (xxxsum12='I', " & iif_postojna_PC__formula & " , " & iif_postojna_formula & ")"
                        StaviPocSost(VrednosnoPole, acSpremniVrednosti, KojRed, iif_postojna_PC__formula)

                    End If

                End If
            Next mojColSt
            ' Inserted at index 0 before the totals pass, so the opening row is included in
            ' running totals, counters and Kolku.
            Tabela.Rows.InsertAt(KojRed, 0)

        End If

        Kolku = Tabela.Rows.Count
		' Example: a running-total column whose source holds 5, 3 and 2 is filled with 5, 8 and
		' 10, and acStavkiSumi ends at 10 for the S row.
		For i = 0 To Kolku - 1
			KojRed = Tabela.Rows(i)
			For j = 0 To Ubound_acPlainSumi
                If acStavkiRTotal(j) Then
                    SrcSum = Konv.ObjVoDec(KojRed(acStavkiVoPoleRTotal(j)))
                    acStavkiSumi(j) += SrcSum
                    KojRed(acPlainSumi(j)) = acStavkiSumi(j)
                Else
                    SrcSum = Konv.ObjVoDec(KojRed(acPlainSumi(j)))
                    acStavkiSumi(j) += SrcSum
                End If

            Next
            For j = 0 To Ubound_acSumi
                acStavkiBrojaci(j) += 1
                If acBrojaci(j) = "D" Then
                    KojRed(acSumi(j)) = acStavkiBrojaci(j)
                End If
            Next
            For j = 0 To Ubound_acFormEdit
                ' Formula-edit columns get the text of their ed__ companion column.
                KojRed(acFormEdit(j)) = Konv.ObjVoStr(KojRed("ed__" & acFormEdit(j)))
            Next


            KojRed = Nothing
		Next 
		
		' do ovade se baraat sumi !!!
		
        KolkuRedici = Kolku
        If GrupiranjePo <> "" Then
            For Each mojColSt In NasRasporedKoloni.GridColumnStyles
                VrednosnoPole = mojColSt.ImeId
                If mojColSt.KojTipPodatoci = "N" Then
                    If mojColSt.DaliSuma = "D" Then
                        ' Numeric sum columns with a formula are wrapped so subtotal rows show the
                        ' sg__ value that DodajSubTotal writes.
                        If Not (mojColSt.FormulaTek = "") Then
                            Dim iif_postojna_formula, iif_postojna_srudre_formula As String

                            iif_postojna_formula = Tabela.Columns(VrednosnoPole).Expression
                            iif_postojna_srudre_formula = "sg__" & VrednosnoPole

                            Tabela.Columns(VrednosnoPole).Expression = "iif (xxxsum12='P', " & iif_postojna_srudre_formula & " , " & iif_postojna_formula & ")"
                        End If

                    End If
                End If
            Next mojColSt
            ' Group columns are space-separated names; each must exist in the table.
            acGrupi = GrupiranjePo.Split(" "c)

            NulSum(acSumaGroup)
            KolkuVoGrupaTa = 0
            MaxIndexGrupa = UBound(acGrupi)
            ReDim acBeseGroup(MaxIndexGrupa)
            ' Every remembered value starts as "", so the first row is a group change unless its
            ' group fields are blank; KolkuVoGrupaTa is 0 then, so nothing is inserted.
            InicGrupa((MaxIndexGrupa), acBeseGroup)

            i = 0
            ' A While loop is used because i and KolkuRedici both move when rows are inserted.
            While i <= KolkuRedici - 1
                If Not IstaEGrupata(MaxIndexGrupa, acBeseGroup, acGrupi, Tabela.Rows(i)) Then
                    ' addsubtotal, vo tek grupa
                    If KolkuVoGrupaTa > 1 OrElse (KolkuVoGrupaTa > 0 AndAlso (Skrati1Grp = "N" OrElse DetalniRediciGrupa = "N")) Then
                        DaliPrazNastan = True
                        If ForsPrazenRedPoSubGr = "N" Then DaliPrazNastan = False

                        ' i is ByRef: after the subtotal (and blank row) go in at i, it points
                        ' past them to the row that opened the new group.
                        DodajSubTotal(MaxIndexGrupa, Tabela, acBeseGroup, acGrupi, NasRasporedKoloni, acPlainSumi, acSumaGroup, i, KolkuRedici, DaliPrazNastan, KolkuVoGrupaTa, DetalniRediciGrupa)
                    Else
                        If ForsPrazenRedPoSubGr = "D" AndAlso KolkuVoGrupaTa > 0 Then
                            DodajSubPrazenRed(Tabela, i, KolkuRedici)
                        End If
                    End If
                    NulSum(acSumaGroup)
                    KolkuVoGrupaTa = 0
                    ' Tabela.Rows(i) is still the first row of the new group here, because i was
                    ' advanced past the inserted rows.
                    PamtiNovaGrupa(MaxIndexGrupa, acBeseGroup, acGrupi, Tabela.Rows(i))
                End If
                KolkuVoGrupaTa += 1

                ' dodadi vo sumi (soodvetni)
                KojRedica = Tabela.Rows(i)
                For j = 0 To Ubound_acPlainSumi
                    ' Running-total columns never enter acSumaGroup, so their group sum stays 0.
                    If Not acStavkiRTotal(j) Then
                        SrcSum = Konv.ObjVoDec(KojRedica(acPlainSumi(j)))
                        acSumaGroup(j) += SrcSum
                    End If


                Next
                For j = 0 To Ubound_acSumi
                    If acBrojaci(j) = "G" Then
                        KojRedica(acSumi(j)) = KolkuVoGrupaTa
                    End If
                Next

                KojRedica = Nothing
                i = i + 1
            End While

            ' The last group is closed after the loop, with no blank row after it.
            If KolkuVoGrupaTa > 1 OrElse (Skrati1Grp = "N" OrElse DetalniRediciGrupa = "N") Then
                DodajSubTotal(MaxIndexGrupa, Tabela, acBeseGroup, acGrupi, NasRasporedKoloni, acPlainSumi, acSumaGroup, i, KolkuRedici, False, KolkuVoGrupaTa, DetalniRediciGrupa)
            End If

            ' When detail rows are dropped, only P rows are kept; blank rows inserted by
            ' DodajSubPrazenRed are also marked P and so survive.
            If DetalniRediciGrupa = "N" Then
                ' zemi gi samo subtotalite
                ' i napravi pati nova tabela
                ' so nivna potoa da ja zamenime

                MojaTabela = Tabela.Clone
                DefDataSet = Tabela.DataSet

                ' The new table replaces Tabela for the caller under the name Grupirana; the same
                ' DataSet rule about duplicate names applies.
                RedicaSoPodatoci = Tabela.Select("xxxsum12 = 'P'")
                For Each KojRedica In RedicaSoPodatoci
                    MojaTabela.ImportRow(KojRedica)
                Next

                Tabela = MojaTabela
                Tabela.TableName = "Grupirana"

                DefDataSet.Tables.Add(Tabela)

            End If
        End If

        ' The E row is an empty separator before the grand total.
        KojRed = Tabela.NewRow
        KojRed("xxxsum12") = "E"
        Tabela.Rows.Add(KojRed)

        KojRed = Tabela.NewRow
        KojRed("xxxsum12") = "S"
        For Each mojColSt In NasRasporedKoloni.GridColumnStyles
            VrednosnoPole = mojColSt.ImeId
            If mojColSt.DaliSuma = "D" OrElse mojColSt.DaliSuma = "P" OrElse mojColSt.RTotal = "D" Then
                For iNumPoles = 0 To Ubound_acPlainSumi
                    If acPlainSumi(iNumPoles) = VrednosnoPole Then
                        SrcSum = acStavkiSumi(iNumPoles)
                        If mojColSt.DaliSuma = "P" AndAlso Kolku > 0 Then
                            SrcSum = SrcSum / Kolku
                        End If

                        If mojColSt.FormulaTek = "" Then
                            KojRed(VrednosnoPole) = SrcSum
                        Else
                            ' dodadi ja formulata
                            Dim iif_postojna_formula, iif_postojna_PC__formula As String

                            iif_postojna_formula = Tabela.Columns(VrednosnoPole).Expression
                            ' The total is formatted with the string from NajdiFormat and embedded
                            ' as a quoted literal, so the S row shows that text through the
                            ' expression.
                            iif_postojna_PC__formula = NumTextBox.NajdiFormat(3, 3)
                            iif_postojna_PC__formula = "'" & SrcSum.ToString(iif_postojna_PC__formula) & "'"

                            Tabela.Columns(VrednosnoPole).Expression = "iif (xxxsum12='S', " & iif_postojna_PC__formula & " , " & iif_postojna_formula & ")"
                        End If
                        Exit For
                    End If
                Next

            ElseIf mojColSt.DaliBrojac = "G" Then
                For iNumPoles = 0 To Ubound_acSumi
                    If acSumi(iNumPoles) = VrednosnoPole Then
                        ' acStavkiBrojaci was incremented once per row, so this is the number of
                        ' rows counted.
                        KojRed(VrednosnoPole) = acStavkiBrojaci(iNumPoles)
                        Exit For
                    End If
                Next
            End If
        Next mojColSt
        Tabela.Rows.Add(KojRed)


        Dim iRekap As Integer

        ' Kolku is taken once, so each recap scans only the rows present before the first recap,
        ' not rows added by earlier recaps.
        Kolku = Tabela.Rows.Count
        If acRekap Is Nothing Then
        Else
            For iRekap = 0 To UBound(acRekap)
                Dodaj_1_Rekap(Tabela, acRekap(iRekap), Kolku, DetalniRediciGrupa)
            Next

        End If

        Kolku = Tabela.Rows.Count
        brojacot = 0
        ' xxxbrojac gets 0, 1, 2 and so on in the final row order, after all insertions.
        For i = 0 To Kolku - 1
            KojRedica = Tabela.Rows(i)
            KojRedica("xxxbrojac") = brojacot
            brojacot = brojacot + 1
            KojRedica = Nothing
        Next

    End Sub
    ''' <summary>
    ''' Builds one recap block: it sums the listed amount columns per distinct combination of key
    ''' columns, then appends two blank rows, one U row per key and a totals row. Results go into
    ''' the target columns named by RekapVoPoleKluc and RekapVoPoleOstatok.
    ''' </summary>
    Private Sub Dodaj_1_Rekap(ByVal Tabela As System.Data.DataTable, ByVal Rekap As DataGridIfc.RekapIzv, ByVal wKolkuRediciTabela As Integer, ByVal DetalniRediciGrupa As String)
        Dim mySekoj As String
        Dim OstatokCount As String
        Dim RekapKeyLen As Integer
        Dim BrojNaFakturi As Integer
        Dim SubKey As String
        Dim acPrebiceniOstatoci() As String
        Dim iVrednostZiro As Decimal
        Dim iVrednostStoca As Integer
        Dim iNumKey, iNumOstatok As Integer
        Dim KeyBroj() As String
        Dim VoPoleKeyBroj() As String
        Dim OstatokBroj() As String
        Dim VoPoleOstatokBroj() As String
        Dim BrojNaFakturiVo() As String
        Dim SumaOstatoci() As Decimal
        Dim KonVrednost As Object
        Dim KojRedica As DataRow
        Dim i, iMax, k As Integer
        Dim acNizaZaDodavanje() As String
        Dim wImaVrednost As Boolean
        Dim VoKey As String

        ' Each setting is a space-separated list of column names; an empty string yields a single
        ' empty name.
        KeyBroj = Rekap.RekapKluc.Split(" "c)
        VoPoleKeyBroj = Rekap.RekapVoPoleKluc.Split(" "c)

        OstatokBroj = Rekap.RekapOstatok.Split(" "c)
        VoPoleOstatokBroj = Rekap.RekapVoPoleOstatok.Split(" "c)

        OstatokCount = Rekap.RekapCount

        ' Key and target lists must pair up one to one; on a mismatch a message is shown and the
        ' table is left unchanged.
        If KeyBroj.Length <> VoPoleKeyBroj.Length Then
            MsgBox("Err-key")
            Exit Sub
        End If
        If OstatokBroj.Length <> VoPoleOstatokBroj.Length Then
            MsgBox("Err-sum")
            Exit Sub
        End If
        RekapKeyLen = KeyBroj.Length
        iMax = OstatokBroj.Length
        Dim PrethKey As New Hashtable

        For i = 0 To wKolkuRediciTabela - 1
            KojRedica = Tabela.Rows(i)
            mySekoj = Konv.ObjVoStr(KojRedica("xxxsum12"))
            ' Opening, grand-total and separator rows are never recapped; subtotal rows are
            ' recapped only when details were dropped, since then they are the data.
            If (mySekoj = "S" OrElse mySekoj = "I" OrElse mySekoj = "E") OrElse (mySekoj = "P" AndAlso DetalniRediciGrupa <> "N") Then

            Else
                SubKey = ""
                wImaVrednost = True
                For iNumKey = 0 To RekapKeyLen - 1
                    VoKey = KojRedica(KeyBroj(iNumKey)).ToString.Trim
                    If VoKey <> "" Then wImaVrednost = False
                    ' Example: key values "A" and "7" give SubKey "##A##7".
                    SubKey = SubKey & "##" & VoKey
                Next
                KonVrednost = PrethKey(SubKey)
                If KonVrednost Is Nothing Then
                    ' Layout example: with 2 keys and 3 amounts, indices 0-1 hold keys, 2-4 hold
                    ' amounts as text and 5 holds the row count.
                    ReDim acNizaZaDodavanje(RekapKeyLen + iMax - 1 + 1)
                    For k = 0 To RekapKeyLen - 1
                        acNizaZaDodavanje(k) = KojRedica(KeyBroj(k)).ToString.Trim
                    Next
                    For iNumOstatok = 0 To iMax - 1
                        iVrednostZiro = Konv.ObjVoDec(KojRedica(OstatokBroj(iNumOstatok)))
                        If iVrednostZiro <> 0 Then wImaVrednost = False
                        acNizaZaDodavanje(RekapKeyLen + iNumOstatok) = iVrednostZiro.ToString
                    Next
                    ' A new key is stored only if some key value is non-blank or some amount is
                    ' nonzero, so blank rows create no entry.
                    acNizaZaDodavanje(RekapKeyLen + iMax) = "1"
                    ' proveri dali e vo redot for prazen red
                    If Not wImaVrednost Then PrethKey(SubKey) = acNizaZaDodavanje
                Else
                    acPrebiceniOstatoci = KonVrednost
                    For iNumOstatok = 0 To iMax - 1
                        ' Amounts are kept as text and parsed back with Konv on each addition.
                        acPrebiceniOstatoci(RekapKeyLen + iNumOstatok) = (Konv.ObjVoDec(acPrebiceniOstatoci(RekapKeyLen + iNumOstatok)) + Konv.ObjVoDec(KojRedica(OstatokBroj(iNumOstatok)))).ToString
                    Next
                    acPrebiceniOstatoci(RekapKeyLen + iMax) = (Konv.ObjVoInt(acPrebiceniOstatoci(RekapKeyLen + iMax)) + 1).ToString
                    PrethKey(SubKey) = acPrebiceniOstatoci
                End If
            End If
            KojRedica = Nothing
        Next

        KojRedica = Tabela.NewRow
        Tabela.Rows.Add(KojRedica)
        KojRedica = Tabela.NewRow
        Tabela.Rows.Add(KojRedica)

        ' SumaOstatoci has iMax+1 elements; only the first iMax are used.
        ReDim SumaOstatoci(iMax)
        BrojNaFakturi = 0

        Dim ki As Object
        ' Hashtable enumeration order is not defined, so U rows follow neither key order nor table
        ' order.
        For Each ki In PrethKey.Keys
            BrojNaFakturiVo = PrethKey(ki)
            KojRedica = Tabela.NewRow
            Tabela.Rows.Add(KojRedica)

            KojRedica("xxxsum12") = "U"
            ' stavi ja vrednosta od kluc-ot vo redot
            For iNumKey = 0 To RekapKeyLen - 1
                KojRedica(VoPoleKeyBroj(iNumKey)) = BrojNaFakturiVo(iNumKey)
            Next
            For iNumOstatok = 0 To iMax - 1
                iVrednostZiro = Konv.TxtVoDec(BrojNaFakturiVo(RekapKeyLen + iNumOstatok))
                KojRedica(VoPoleOstatokBroj(iNumOstatok)) = iVrednostZiro
                SumaOstatoci(iNumOstatok) += iVrednostZiro
            Next
            ' The count column is optional; when RekapCount is empty no counts are written.
            If Not OstatokCount = "" Then
                iVrednostStoca = Konv.TxtVoInt(BrojNaFakturiVo(RekapKeyLen + iMax))
                KojRedica(OstatokCount) = iVrednostStoca
                BrojNaFakturi += iVrednostStoca
            End If
        Next

        ' The totals row carries no xxxsum12 marker.
        KojRedica = Tabela.NewRow
        Tabela.Rows.Add(KojRedica)
        For iNumOstatok = 0 To iMax - 1
            KojRedica(VoPoleOstatokBroj(iNumOstatok)) = SumaOstatoci(iNumOstatok)
        Next

        If Not OstatokCount = "" Then
            KojRedica(OstatokCount) = BrojNaFakturi
        End If
        ' sumirano
    End Sub
    ''' <summary>
    ''' nGrupi is the upper index, not the count, so nGrupi+1 entries are cleared.
    ''' </summary>
    Public Shared Sub InicGrupa(ByVal nGrupi As Integer, ByVal acBeseGroup() As String) ' vo acBeseGroup vrakja ' 
		Dim i As Integer
		For i = 0 To nGrupi
			acBeseGroup(i) = ""
		Next i
	End Sub
	''' <summary>
	''' Remembers the trimmed group values of the row that opens a new group.
	''' </summary>
	Private Shared Sub PamtiNovaGrupa(ByVal nGrupi As Integer, ByVal acBeseGroup() As String, ByVal acGrupi() As String, ByVal TekRedica As System.Data.DataRow)
		Dim i As Integer
		For i = 0 To nGrupi
            acBeseGroup(i) = TekRedica(acGrupi(i)).ToString.Trim
		Next i
	End Sub
	''' <summary>
	''' Copies the remembered group values into a subtotal row so it is labelled with its group.
	''' </summary>
	Private Shared Sub PrikaziGrupa(ByVal nGrupi As Integer, ByVal acBeseGroup() As String, ByVal acGrupi() As String, ByVal TekRedica As System.Data.DataRow)
		Dim i As Integer
		For i = 0 To nGrupi
			TekRedica(acGrupi(i)) = acBeseGroup(i)
		Next i
	End Sub
	''' <summary>
	''' Compares trimmed text field by field and returns False at the first difference, so any
	''' changed group field ends the group.
	''' </summary>
	Public Shared Function IstaEGrupata(ByVal nGrupi As Integer, ByVal acBeseGroup() As String, ByVal acGrupi() As String, ByVal TekRedica As System.Data.DataRow) As Boolean
        ' pri vtoro kolku seizmene barem edno poleto od GroupBy abecedata vrakja false
        Dim i As Integer
		For i = 0 To nGrupi
            If TekRedica(acGrupi(i)).ToString.Trim <> acBeseGroup(i) Then
                Return False
            End If
        Next i
        Return True
    End Function
    ''' <summary>
    ''' acSpremniVrednosti is a flat array of name/value pairs. Example: {"a", 100, "b", 50}
    ''' searched for "B" matches case-insensitively at index 2 and stores 50 as Decimal in
    ''' wVoImeStavi; only the first match counts.
    ''' </summary>
    Private Shared Sub StaviPocSost(ByVal wImePole As String, ByVal acSpremniVrednosti() As Object, ByVal NovRed As DataRow, ByVal wVoImeStavi As String)
        Dim ubound_SpremniVrednosti As Integer
        Dim i As Integer = 0
        ubound_SpremniVrednosti = UBound(acSpremniVrednosti)
        Dim acProverka As String = wImePole.ToLower
        ' The i+1 bound stops the search before a trailing name that has no value.
        While i + 1 <= ubound_SpremniVrednosti
            If acSpremniVrednosti(i).ToString.ToLower = acProverka Then
                NovRed(wVoImeStavi) = Konv.ObjVoDec(acSpremniVrednosti(i + 1))
                Exit While
            End If
            i += 2
        End While

    End Sub
    ''' <summary>
    ''' Inserts one P row at wIndex holding the group labels and group sums, and updates both ByRef
    ''' positions so the caller's loop skips the inserted rows.
    ''' </summary>
    Private Shared Sub DodajSubTotal(ByVal nGrupi As Integer, ByVal Tabela As System.Data.DataTable, ByVal acBeseGroup() As String, ByVal acGrupi() As String, ByVal NasRasporedKoloni As DataGridTableStyle, ByVal IdSumi() As String, ByVal TekSumaSub() As Decimal, ByRef wIndex As Integer, ByRef wKolku As Integer, ByVal DaliPrazenRed As Boolean, ByVal KolkuVoGrupata As Integer, ByVal DetalniRediciGrupa As String)
        ' se dodava na kraj od gupata vo tabelata za sekoja stavka od IdSumi vo redoslijedot vo kojiravi IdSumi 
        ' i vo redoslijedot na radicite od Tabela
        ' se dodava edna red na kraj
        ' ja zema vo sekoja kolona, vo tabelata Tabela, vo NasRasporedKoloni, so sostav iskluciteno kolonata vo koja se (samo ja ispraznuva)


        Dim mojColSt As DataGridMojColumnStyle
        Dim NovaRedica As DataRow = Tabela.NewRow

        Dim maxIndexSumi As Integer
        Dim tekSuma As Decimal

        NovaRedica("xxxsum12") = "P"
        PrikaziGrupa(nGrupi, acBeseGroup, acGrupi, NovaRedica)

        If Not IdSumi Is Nothing Then
            maxIndexSumi = UBound(IdSumi)
        Else
            maxIndexSumi = -1
        End If

        For Each mojColSt In NasRasporedKoloni.GridColumnStyles
            Dim VrednosnoPole As String = mojColSt.ImeId

            If mojColSt.DaliSuma = "D" OrElse mojColSt.DaliSuma = "P" OrElse mojColSt.RTotal = "D" Then
                ' treba da se proveri dali e vo sumirana
                Dim iBrojac As Integer
                For iBrojac = 0 To maxIndexSumi
                    If IdSumi(iBrojac) = VrednosnoPole Then
                        tekSuma = TekSumaSub(iBrojac)
                        ' Example: an average column with group sum 12 over 4 rows shows 3.
                        If mojColSt.DaliSuma = "P" AndAlso KolkuVoGrupata > 0 Then tekSuma = tekSuma / KolkuVoGrupata
                        If mojColSt.FormulaTek = "" Then
                            NovaRedica(VrednosnoPole) = tekSuma
                        Else
                            ' vo subtotal da ima suma od podredenata kako entry data
                            If mojColSt.DaliSuma = "D" Then
                                ' Only sum columns get an sg__ value; average columns with a
                                ' formula get nothing written here.
                                NovaRedica("sg__" & VrednosnoPole) = tekSuma
                            End If
                        End If
                        Exit For
                    End If
                Next
            Else
                If mojColSt.KojTipPodatoci = "N" Then
                    ' With details dropped, the row count of a G counter is shown on the subtotal
                    ' instead of the removed rows.
                    If mojColSt.DaliBrojac = "G" AndAlso DetalniRediciGrupa = "N" Then
                        NovaRedica(VrednosnoPole) = KolkuVoGrupata
                    Else
                        NovaRedica(VrednosnoPole) = System.DBNull.Value
                    End If
                ElseIf mojColSt.KojTipPodatoci = "D" Then
                    NovaRedica(VrednosnoPole) = System.DBNull.Value
                End If
            End If
        Next mojColSt
        ' wKolku and wIndex both grow by one so the caller's bounds and position stay aligned with
        ' the table.
        Tabela.Rows.InsertAt(NovaRedica, wIndex)
        wKolku = wKolku + 1
        wIndex = wIndex + 1

        If DaliPrazenRed Then
            DodajSubPrazenRed(Tabela, wIndex, wKolku)

        End If
    End Sub
    ''' <summary>
    ''' Inserts an empty separator row; it is marked P so the details-dropped filter keeps it.
    ''' </summary>
    Private Shared Sub DodajSubPrazenRed(ByVal Tabela As System.Data.DataTable, ByRef wIndex As Integer, ByRef wKolku As Integer)
        Dim NovaRedica As DataRow = Tabela.NewRow

        NovaRedica("xxxsum12") = "P"

        Tabela.Rows.InsertAt(NovaRedica, wIndex)
        wKolku = wKolku + 1
        wIndex = wIndex + 1
    End Sub
    ''' <summary>
    ''' Accepts Nothing, which happens when the report has no sum columns and acSumaGroup was never
    ''' sized.
    ''' </summary>
    Public Shared Sub NulSum(ByVal acSuma() As Decimal)
        Dim Ubound_acSuma As Integer
        If acSuma Is Nothing Then
            Ubound_acSuma = -1
        Else
            Ubound_acSuma = UBound(acSuma)
        End If
        Dim i As Integer
        For i = 0 To Ubound_acSuma
            acSuma(i) = 0
        Next i

    End Sub

    Private Sub dgIzv_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgIzv.Scroll
        Refreshiraj()
        ForsPaint(False)
    End Sub

    Private Sub dgIzv_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgIzv.VisibleChanged
        Refreshiraj()
    End Sub

    Private Sub dgIzv_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgIzv.Resize
        Refreshiraj()
        ' The resize timer is only re-enabled here; whatever it runs happens later, when it fires.
        If Not (bTimerResize Is Nothing) Then
            ' probaj a ova ja prezema prv vistinskata promena..
            bTimerResize.Enabled = True

        End If

    End Sub
    ''' <summary>
    ''' The column index is not used; only a refresh is done.
    ''' </summary>
    Private Sub TojResizeKolona(ByVal KojaKolona As Integer)


        Refreshiraj()

    End Sub

    ''' <summary>
    ''' Click uses PocetnoRefreshiraj rather than Refreshiraj before forcing a repaint.
    ''' </summary>
    Private Sub dgIzv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgIzv.Click
        PocetnoRefreshiraj()
        ForsPaint(False)
    End Sub
    Private Sub IzvPreglOpst_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Refreshiraj()

    End Sub
End Class
