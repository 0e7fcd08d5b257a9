' Fills a shared Crystal Reports document, oRpt, from caller-supplied values: report parameters,
' formula fields, sort order, record selection and, in one method, the data source itself. Each
' parameter method acts only when sOutput is "E", "P", "G" or "XLS". For each value it wraps the
' value in a ParameterDiscreteValue, adds it to the shared pvCollection and applies that
' collection to one named report parameter. pvCollection is cleared only in Naracka and NarPList,
' just before their numeric values, so the collection keeps growing from one apply to the next.
' FormirajTabela instead builds a merged table inside dsTek and rebinds oRpt to the whole data
' set.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class IzvPreglMater
    Inherits IzvPreglOpst

    'Kod narackata za nabavka 
    Public Sub Naracka(ByVal BrojDok As String, ByVal sMarza As String, ByVal dToc200 As Decimal, ByVal sTar As String, ByVal Podred As String, ByVal Kasa As Decimal, ByVal DaliIspr As String, ByVal KojObrazec As TipObrazec, ByVal ImePret As String, ByVal Adresa As String, ByVal Mesto As String, ByVal Smetka As String, ByVal Banka As String, ByVal DDVBroj As String, ByVal Telefon As String, ByVal EMail As String, ByVal SlobTekst As String, ByVal Tekst2 As String, ByVal Tekst3 As String, ByVal Tekst4 As String, ByVal Tekst5 As String, ByVal Tekst6 As String, ByVal KasaPoDDV As Decimal, ByVal sIznosSoBukvi As String, ByVal Patnik As String, ByVal Tekst7 As String, ByVal Opis3 As String, ByVal Opis4 As String, ByVal PrikPodg As String, ByVal TekstPred As String, ByVal Razdrobi As String, ByVal PrikBarKod As String)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            ' WordR

            Dim dOrgEd, dNab, dBrNal, dTar, dPatnik, dFeld, d1, dOpis3, dOpis4, dPrikPodg, dBarKod, dRazdrobi As ParameterDiscreteValue

            dOrgEd = New ParameterDiscreteValue()
            dNab = New ParameterDiscreteValue()
            dBrNal = New ParameterDiscreteValue()
            dTar = New ParameterDiscreteValue()
            dPatnik = New ParameterDiscreteValue()
            dFeld = New ParameterDiscreteValue()
            d1 = New ParameterDiscreteValue() 'za KasaPoDDV
            dOpis3 = New ParameterDiscreteValue()
            dOpis4 = New ParameterDiscreteValue()
            dPrikPodg = New ParameterDiscreteValue()
            dBarKod = New ParameterDiscreteValue()
            dRazdrobi = New ParameterDiscreteValue()

            ' The document number is applied to the report parameter "OrgEd" and sMarza to
            ' "BrNal"; the report parameter names do not match the argument names.
            dOrgEd.Value = BrojDok
            pvCollection.Add(dOrgEd)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)

            dBrNal.Value = sMarza
            pvCollection.Add(dBrNal)
            oRpt.DataDefinition.ParameterFields("BrNal").ApplyCurrentValues(pvCollection)

            dTar.Value = sTar
            pvCollection.Add(dTar)
            oRpt.DataDefinition.ParameterFields("TAR1").ApplyCurrentValues(pvCollection)

            dPatnik.Value = Patnik
            pvCollection.Add(dPatnik)
            oRpt.DataDefinition.ParameterFields("Patnik").ApplyCurrentValues(pvCollection)

            dOpis3.Value = Opis3
            pvCollection.Add(dOpis3)
            oRpt.DataDefinition.ParameterFields("Opis3").ApplyCurrentValues(pvCollection)

            dOpis4.Value = Opis4
            pvCollection.Add(dOpis4)
            oRpt.DataDefinition.ParameterFields("Opis4").ApplyCurrentValues(pvCollection)

            dPrikPodg.Value = PrikPodg
            pvCollection.Add(dPrikPodg)
            oRpt.DataDefinition.ParameterFields("PrikPodg").ApplyCurrentValues(pvCollection)

            dBarKod.Value = PrikBarKod
            pvCollection.Add(dBarKod)
            oRpt.DataDefinition.ParameterFields("PrikBarKod").ApplyCurrentValues(pvCollection)

            Dim dDobav, d2, d9, d10, d4, d13, d14, d11, d3, dde, d5, d6, d7, d8, dOdd, d12, dDat As ParameterDiscreteValue

            dDobav = New ParameterDiscreteValue()
            d2 = New ParameterDiscreteValue()
            d9 = New ParameterDiscreteValue()
            d10 = New ParameterDiscreteValue()
            d4 = New ParameterDiscreteValue()
            d13 = New ParameterDiscreteValue()
            d14 = New ParameterDiscreteValue()
            d11 = New ParameterDiscreteValue()
            d3 = New ParameterDiscreteValue()
            dde = New ParameterDiscreteValue()
            d5 = New ParameterDiscreteValue()
            d6 = New ParameterDiscreteValue()
            d7 = New ParameterDiscreteValue()
            d8 = New ParameterDiscreteValue()
            dOdd = New ParameterDiscreteValue()
            d12 = New ParameterDiscreteValue()
            dDat = New ParameterDiscreteValue()

            ' Lengths are measured on the trimmed text. Above 250 characters, a text is split into
            ' two halves that go to two report parameters.
            Dim RecLen As Integer = Len(Tekst2.Trim)
            Dim RecLen3 As Integer = Len(Tekst3.Trim)
            Dim RezTek1, RezTek2, RezT31, RezT32 As String
            Dim DolzinaRez1, DolzinaRez3 As Integer

            RezTek1 = ""
            RezTek2 = ""
            RezT31 = ""
            RezT32 = ""

            If RecLen > 250 Then
                ' The half length is rounded to even. For example, a trimmed length of 301 gives
                ' 150.5, which rounds to 150, so the pieces are characters 1 to 150 and 151 to
                ' 301. A length of 303 gives 151.5, which rounds to 152.
                DolzinaRez1 = ObjVoInt(Math.Round(RecLen / 2))
                RezTek1 = Mid(Tekst2, 1, DolzinaRez1)
                RezTek2 = Mid(Tekst2, DolzinaRez1 + 1, RecLen - DolzinaRez1)
            Else
                ' At 250 characters or fewer the whole text goes to the first parameter and the
                ' second gets an empty string, so both parameters always receive a value.
                RezTek1 = Tekst2
                RezTek2 = ""
            End If

            If RecLen3 > 250 Then
                DolzinaRez3 = ObjVoInt(Math.Round(RecLen3 / 2))
                RezT31 = Mid(Tekst3, 1, DolzinaRez3)
                RezT32 = Mid(Tekst3, DolzinaRez3 + 1, RecLen3 - DolzinaRez3)
            Else
                RezT31 = Tekst3
                RezT32 = ""
            End If

            ' Odobrenie forms skip both formula fields. Every other form must define
            ' "SlobodenTekst" and "TekstPred", or Item fails.
            If Not KojObrazec = TipObrazec.Odobrenie Then
                With oRpt.DataDefinition.FormulaFields

                    Dim sFondDat As String = ""
                    Dim pom As FormulaFieldDefinition
                    pom = .Item("SlobodenTekst")
                    ' The free text is not passed as a parameter but becomes the formula text,
                    ' built by UnvFunkcii.KreirajRTF.
                    pom.Text = UnvFunkcii.KreirajRTF(SlobTekst)
                    pom = .Item("TekstPred")
                    pom.Text = UnvFunkcii.KreirajRTF(TekstPred)
                End With
            End If

            dDobav.Value = ImePret
            pvCollection.Add(dDobav)
            oRpt.DataDefinition.ParameterFields("ImePret").ApplyCurrentValues(pvCollection)

            d2.Value = Adresa
            pvCollection.Add(d2)
            oRpt.DataDefinition.ParameterFields("Adresa").ApplyCurrentValues(pvCollection)

            d9.Value = Mesto
            pvCollection.Add(d9)
            oRpt.DataDefinition.ParameterFields("SMesto").ApplyCurrentValues(pvCollection)

            d10.Value = Smetka
            pvCollection.Add(d10)
            oRpt.DataDefinition.ParameterFields("Smetka").ApplyCurrentValues(pvCollection)

            d4.Value = Banka
            pvCollection.Add(d4)
            oRpt.DataDefinition.ParameterFields("Banka").ApplyCurrentValues(pvCollection)

            d13.Value = DDVBroj
            pvCollection.Add(d13)
            oRpt.DataDefinition.ParameterFields("DDVBroj").ApplyCurrentValues(pvCollection)

            d14.Value = Telefon
            pvCollection.Add(d14)
            oRpt.DataDefinition.ParameterFields("Telefon").ApplyCurrentValues(pvCollection)

            d11.Value = EMail
            pvCollection.Add(d11)
            oRpt.DataDefinition.ParameterFields("EMail").ApplyCurrentValues(pvCollection)

            d3.Value = RezTek1
            pvCollection.Add(d3)
            oRpt.DataDefinition.ParameterFields("Tekst2").ApplyCurrentValues(pvCollection)

            dde.Value = RezTek2
            pvCollection.Add(dde)
            oRpt.DataDefinition.ParameterFields("Tekst2a").ApplyCurrentValues(pvCollection)

            d5.Value = RezT31
            pvCollection.Add(d5)
            oRpt.DataDefinition.ParameterFields("Tekst3").ApplyCurrentValues(pvCollection)

            d6.Value = RezT32
            pvCollection.Add(d6)
            oRpt.DataDefinition.ParameterFields("Tekst3a").ApplyCurrentValues(pvCollection)

            d7.Value = Tekst4
            pvCollection.Add(d7)
            oRpt.DataDefinition.ParameterFields("Tekst4").ApplyCurrentValues(pvCollection)

            d8.Value = Tekst5
            pvCollection.Add(d8)
            oRpt.DataDefinition.ParameterFields("Tekst5").ApplyCurrentValues(pvCollection)

            dOdd.Value = Tekst6
            pvCollection.Add(dOdd)
            oRpt.DataDefinition.ParameterFields("Tekst6").ApplyCurrentValues(pvCollection)

            d12.Value = Tekst7
            pvCollection.Add(d12)
            oRpt.DataDefinition.ParameterFields("Tekst7").ApplyCurrentValues(pvCollection)

            dDat.Value = sIznosSoBukvi
            pvCollection.Add(dDat)
            oRpt.DataDefinition.ParameterFields("IznosSoBukvi").ApplyCurrentValues(pvCollection)

            dRazdrobi.Value = Razdrobi
            pvCollection.Add(dRazdrobi)
            oRpt.DataDefinition.ParameterFields("Razdrobi").ApplyCurrentValues(pvCollection)


            ' This is the first Clear in the method. Kasa starts a fresh list rather than joining
            ' the string values above. KasaPoDDV and Toc200 are added after it without another
            ' Clear.
            pvCollection.Clear()
            dFeld.Value = Kasa
            pvCollection.Add(dFeld)
            oRpt.DataDefinition.ParameterFields("Kasa").ApplyCurrentValues(pvCollection)

            d1.Value = KasaPoDDV
            pvCollection.Add(d1)
            oRpt.DataDefinition.ParameterFields("KasaPoDDV").ApplyCurrentValues(pvCollection)


            dNab.Value = dToc200
            pvCollection.Add(dNab)
            oRpt.DataDefinition.ParameterFields("Toc200").ApplyCurrentValues(pvCollection)

            ' The sort order is changed only when Podred is "A" (by imeart), "S" (by sifra_art) or
            ' "K" (by Kto). Any other value leaves the sort as designed in the report.
            If Not KojObrazec = TipObrazec.Odobrenie Then
                Dim Prom As FieldDefinition
                If Podred = "A" Then
                    ' The field is looked up on the table at index 1 of the report's database, and
                    ' it replaces the field of the first sort field.
                    Prom = oRpt.Database.Tables.Item(1).Fields.Item("imeart")
                    oRpt.DataDefinition.SortFields(0).Field = Prom
                    oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                ElseIf Podred = "S" Then
                    Prom = oRpt.Database.Tables.Item(1).Fields.Item("sifra_art")
                    oRpt.DataDefinition.SortFields(0).Field = Prom
                    oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                ElseIf Podred = "K" Then
                    Prom = oRpt.Database.Tables.Item(1).Fields.Item("Kto")
                    oRpt.DataDefinition.SortFields(0).Field = Prom
                    oRpt.DataDefinition.SortFields(0).SortDirection = SortDirection.AscendingOrder
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Sets the free text, the document number, and the amounts without and with tax. The free text
    ''' goes in as a plain "SlobTekst" parameter, not as an RTF formula as in Naracka. The number
    ''' again goes to "OrgEd".
    ''' </summary>
    Public Sub NarPList(ByVal BrNar As String, ByVal SlobTekst As String, ByVal Kasa As Decimal, ByVal KasaPoDDv As Decimal)

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            Dim d, d1, d2, d3 As ParameterDiscreteValue

            d = New ParameterDiscreteValue()
            d1 = New ParameterDiscreteValue()
            d3 = New ParameterDiscreteValue()
            d2 = New ParameterDiscreteValue

            d.Value = SlobTekst
            pvCollection.Add(d)
            oRpt.DataDefinition.ParameterFields("SlobTekst").ApplyCurrentValues(pvCollection)

            d1.Value = BrNar
            pvCollection.Add(d1)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)

            ' This Clear keeps the string values out of the collection applied to the numeric
            ' "Kasa" parameter. "KasaPoDDV" then receives the collection with both amounts.
            pvCollection.Clear()
            d3.Value = Kasa
            pvCollection.Add(d3)
            oRpt.DataDefinition.ParameterFields("Kasa").ApplyCurrentValues(pvCollection)

            d2.Value = KasaPoDDv
            pvCollection.Add(d2)
            oRpt.DataDefinition.ParameterFields("KasaPoDDV").ApplyCurrentValues(pvCollection)

        End If
    End Sub

    ''' <summary>
    ''' Builds the table "Marin" in dsTek, which must not already contain a table of that name, or
    ''' the add throws. The table is a union of the rows of two existing dsTek tables, and the
    ''' report is then bound to the whole of dsTek. Each output row carries values from one source
    ''' only, with zeros in the other source's columns, so report totals combine both sides without
    ''' double counting.
    ''' </summary>
    Public Sub FormirajTabela(ByVal ImeTabela1 As String, ByVal ImeTabela2 As String)
        'Za marzata od prodazba na evmest.
        Dim dttMarin, dtRezulat, Pom As DataTable
        Dim drow As DataRow
        Dim rowMar As DataRow

        dttMarin = New DataTable("Marin")
        dtRezulat = New DataTable
        Pom = New DataTable


        ' Only the name of dttMarin is used. A new table with that name is created inside dsTek,
        ' and all rows go there.
        dsTek.Tables.Add(dttMarin.TableName)
        With dsTek.Tables(dttMarin.TableName).Columns
            .Add("Danok1", GetType(Decimal))
            .Add("Danok2", GetType(Decimal))
            .Add("PDanok1", GetType(Decimal))
            .Add("PDanok2", GetType(Decimal))
            .Add("PTar", GetType(String))
            .Add("POsn", GetType(Decimal))
            .Add("POsnPren", GetType(Decimal))
            .Add("MagIznos", GetType(Decimal))
            .Add("MagIznosDan", GetType(Decimal))
            .Add("NabIznos", GetType(Decimal))
            .Add("NabVr", GetType(Decimal))
            .Add("Rabat", GetType(Decimal))
            .Add("KrVred", GetType(Decimal))
            .Add("PocVred", GetType(Decimal))
        End With

        ' Copies of the source tables are iterated, so dsTek's own tables are left unchanged.
        ' ImeTabela1 must have every amount column read below; ImeTabela2 needs POsn, PTar, KrVred
        ' and PocVred.
        dtRezulat = dsTek.Tables(ImeTabela1).Copy    '-> nabavka 
        Pom = dsTek.Tables(ImeTabela2).Copy

        ' Rows from ImeTabela2 come first. They keep only POsn, PTar, KrVred and PocVred, and
        ' every other amount is zero.
        For Each drow In Pom.Rows
            rowMar = dsTek.Tables(dttMarin.TableName).NewRow
            rowMar("Danok1") = 0
            rowMar("Danok2") = 0
            rowMar("MagIznos") = 0
            rowMar("MagIznosDan") = 0
            rowMar("NabIznos") = 0
            rowMar("NabVr") = 0
            rowMar("PDanok1") = 0
            rowMar("PDanok2") = 0
            rowMar("POsn") = drow("POsn")
            rowMar("POsnPren") = 0

            rowMar("Rabat") = 0
            rowMar("PTar") = drow("PTar")

            rowMar("KrVred") = drow("KrVred")
            rowMar("PocVred") = drow("PocVred")

            dsTek.Tables(dttMarin.TableName).Rows.Add(rowMar)
        Next

        ' Rows from ImeTabela1 follow. They copy all amounts except KrVred and PocVred, which are
        ' zero; POsn and PTar are filled from both sources.
        For Each drow In dtRezulat.Rows
            rowMar = dsTek.Tables(dttMarin.TableName).NewRow
            rowMar("Danok1") = drow("Danok1")
            rowMar("Danok2") = drow("Danok2")
            rowMar("MagIznos") = drow("MagIznos")
            rowMar("MagIznosDan") = drow("MagIznosDan")
            rowMar("NabIznos") = drow("NabIznos")
            rowMar("NabVr") = drow("NabVr")
            rowMar("PDanok1") = drow("PDanok1")
            rowMar("PDanok2") = drow("PDanok2")
            rowMar("POsn") = drow("POsn")
            rowMar("POsnPren") = drow("POsnPren")

            rowMar("Rabat") = drow("Rabat")
            rowMar("PTar") = drow("PTar")
            rowMar("KrVred") = 0
            rowMar("PocVred") = 0

            dsTek.Tables(dttMarin.TableName).Rows.Add(rowMar)
        Next

        ' The report is rebound to all of dsTek, not just Marin, so every table in the data set
        ' stays available to it.
        oRpt.SetDataSource(dsTek)
    End Sub

    ''' <summary>
    ''' Applies three flags to "SoDanok", "SoRazliki" and "PrikPod1". pvCollection is never cleared
    ''' here, so later parameters receive earlier values too.
    ''' </summary>
    Public Sub PromTar(ByVal Danok As String, ByVal Razliki As String, ByVal PrikPod1 As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            'WordR
            Dim d1, d2, d3 As ParameterDiscreteValue

            d1 = New ParameterDiscreteValue()
            d2 = New ParameterDiscreteValue()
            d3 = New ParameterDiscreteValue

            d1.Value = Danok
            pvCollection.Add(d1)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)

            d2.Value = Razliki
            pvCollection.Add(d2)
            oRpt.DataDefinition.ParameterFields("SoRazliki").ApplyCurrentValues(pvCollection)

            d3.Value = PrikPod1
            pvCollection.Add(d3)
            oRpt.DataDefinition.ParameterFields("PrikPod1").ApplyCurrentValues(pvCollection)
        End If

    End Sub

    ''' <summary>
    ''' Applies four settings to "PrikSoDanok", "KojaCena", "DalieSoDanok" and "GroupBy", in that
    ''' order, through the same growing pvCollection.
    ''' </summary>
    Public Sub CenovnikAvto(ByVal Danok As String, ByVal sKojaCena As String, ByVal DalieSoDanok As String, ByVal sGrpBy As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            'WordR
            Dim d1, d2, d3, d4 As ParameterDiscreteValue

            d1 = New ParameterDiscreteValue()
            d4 = New ParameterDiscreteValue
            d2 = New ParameterDiscreteValue()
            d3 = New ParameterDiscreteValue
            d1.Value = Danok
            pvCollection.Add(d1)
            oRpt.DataDefinition.ParameterFields("PrikSoDanok").ApplyCurrentValues(pvCollection)

            d4.Value = sKojaCena
            pvCollection.Add(d4)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)

            d2.Value = DalieSoDanok
            pvCollection.Add(d2)
            oRpt.DataDefinition.ParameterFields("DalieSoDanok").ApplyCurrentValues(pvCollection)

            d3.Value = sGrpBy
            pvCollection.Add(d3)
            oRpt.DataDefinition.ParameterFields("GroupBy").ApplyCurrentValues(pvCollection)
        End If
    End Sub

    Public Sub TekZal(ByVal Stavki As String, ByVal Danok As String, ByVal sPrikPakuv As String, ByVal sPrikTezina As String, ByVal sKojaCena As String, ByVal DalieSoDanok As String, ByVal sPrikVredn As String, ByVal PrikPoEdMera As String, ByVal PrikUL As String, ByVal PrikLok As String, ByVal PrikImeArt2 As String, ByVal sGrpBy As String, ByVal KolicOd As String, ByVal KolicDo As String, ByVal PrikAltSifra As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            'WordR

            Dim d1, d2, d3, d4, d5, d6, d7, d8, d9, d10, d11, d12, d13 As ParameterDiscreteValue

            d1 = New ParameterDiscreteValue()
            d12 = New ParameterDiscreteValue
            d9 = New ParameterDiscreteValue()
            d11 = New ParameterDiscreteValue()
            d10 = New ParameterDiscreteValue
            d2 = New ParameterDiscreteValue()
            d3 = New ParameterDiscreteValue
            d8 = New ParameterDiscreteValue
            d6 = New ParameterDiscreteValue
            d5 = New ParameterDiscreteValue
            d4 = New ParameterDiscreteValue
            d13 = New ParameterDiscreteValue
            d7 = New ParameterDiscreteValue
            ' An empty bound is widened so the range is open on that side. For example, KolicOd
            ' "5" with an empty KolicDo gives "{@Vl-Iz}>=5 and {@Vl-Iz}<=9999999999999999999.99".
            If KolicOd = "" Then
                KolicOd = "-9999999999999999999.99"
            End If
            If KolicDo = "" Then
                KolicDo = "9999999999999999999.99"
            End If

            d12.Value = Danok
            pvCollection.Add(d12)
            oRpt.DataDefinition.ParameterFields("SoDanok").ApplyCurrentValues(pvCollection)

            d1.Value = Stavki
            pvCollection.Add(d1)
            oRpt.DataDefinition.ParameterFields("Stavki").ApplyCurrentValues(pvCollection)

            d9.Value = sPrikPakuv
            pvCollection.Add(d9)
            oRpt.DataDefinition.ParameterFields("PrikPakuv").ApplyCurrentValues(pvCollection)

            d11.Value = sPrikTezina
            pvCollection.Add(d11)
            oRpt.DataDefinition.ParameterFields("PrikTezina").ApplyCurrentValues(pvCollection)

            d2.Value = sKojaCena
            pvCollection.Add(d2)
            oRpt.DataDefinition.ParameterFields("KojaCena").ApplyCurrentValues(pvCollection)

            d3.Value = DalieSoDanok
            pvCollection.Add(d3)
            oRpt.DataDefinition.ParameterFields("DalieSoDanok").ApplyCurrentValues(pvCollection)

            d10.Value = sPrikVredn
            pvCollection.Add(d10)
            oRpt.DataDefinition.ParameterFields("PrikVredn").ApplyCurrentValues(pvCollection)

            d8.Value = PrikPoEdMera
            pvCollection.Add(d8)
            oRpt.DataDefinition.ParameterFields("PrikPoEdMera").ApplyCurrentValues(pvCollection)

            d6.Value = PrikUL
            pvCollection.Add(d6)
            oRpt.DataDefinition.ParameterFields("PrikUL").ApplyCurrentValues(pvCollection)

            d5.Value = PrikLok
            pvCollection.Add(d5)
            oRpt.DataDefinition.ParameterFields("PrikLok").ApplyCurrentValues(pvCollection)

            d4.Value = PrikImeArt2
            pvCollection.Add(d4)
            oRpt.DataDefinition.ParameterFields("PrikImeArt2").ApplyCurrentValues(pvCollection)

            d7.Value = sGrpBy
            pvCollection.Add(d7)
            oRpt.DataDefinition.ParameterFields("GrpBy").ApplyCurrentValues(pvCollection)

            d13.Value = PrikAltSifra
            pvCollection.Add(d13)
            oRpt.DataDefinition.ParameterFields("PrikAltSifra").ApplyCurrentValues(pvCollection)


            ' The "ne" check runs after the empty-string substitution, so only the literal "ne"
            ' skips the filter, and then KolicDo is ignored. In that case the selection formula
            ' designed in the report is left as it is.
            If KolicOd <> "ne" Then

                Dim sFilter As String = ""
                ' Both bounds are pasted unquoted into Crystal formula syntax, so they must be
                ' numeric literals that formula syntax accepts.
                sFilter = "{@Vl-Iz}>=" & KolicOd & " and {@Vl-Iz}<=" & KolicDo

                ' Assigning the formula discards any selection formula the report already had,
                ' rather than adding to it.
                oRpt.DataDefinition.RecordSelectionFormula = sFilter

            End If
        End If
    End Sub


End Class
