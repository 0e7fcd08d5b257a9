' Fills the parameters, formula fields and sort order of a Crystal Reports document (oRpt) for
' material reports, on top of the report form it inherits from. Each public filler method copies
' its arguments into named report parameters through the shared collection pvCollection. It acts
' only when sOutput is E, P, G or XLS; for any other value it leaves the report untouched. oRpt
' must therefore already hold a report that defines every parameter and field name used here
' before a filler is called. The drill-down override reads key columns from the chosen row of
' gTabelata, picking them by the stored procedure the report was built on.
Option Strict Off
Option Explicit On 
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class IzvPreglMater : Inherits IzvPreglOpst
    Public gSifraOe, gGrupaOe As String
    ''' <summary>
    ''' Public settings with defaults: the counterpart kind starts as Kupuvac and sPrikSost starts
    ''' as "N".
    ''' </summary>
    Public gKupuvacDobavuvac As KupuvacDobavuvac = KupuvacDobavuvac.Kupuvac
    Public UplatenPromet As Decimal
    Public sPrikSost As String = "N"

    ''' <summary>
    ''' Parameterless constructor that only builds the designer component container.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Designer components are released only on an explicit dispose; the base form is disposed
        ' in both cases.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    ''' <summary>
    ''' Passes the report file, stored procedure name, title, comment, author and output target
    ''' straight to the base report form.
    ''' </summary>
    Public Sub New(ByVal ImeReport As String, ByVal ImeNaStoredProc As String, ByVal ReportNaslov As String, ByVal Komentar As String, ByVal Avtor As String, ByVal wOutputNa As String)

        MyBase.New(ImeReport, ImeNaStoredProc, ReportNaslov, Komentar, Avtor, wOutputNa)

    End Sub

    ''' <summary>
    ''' Handles a pick on a grid row, where TekRedNulaBaziran is a zero-based index into gTabelata.
    ''' The row index must be in range and the named columns must exist, or Rows/Item throw. Values
    ''' are read with ToString, so a DBNull cell yields an empty string.
    ''' </summary>
    Protected Overrides Sub SprovediOdNestoStoIzbra(ByVal TekRedNulaBaziran As Integer, ByVal ImeNaPoleto As String)
        Dim sStProc, ImePole As String
        Dim sImeKomp As String
        Dim VlIzl, sBroj_Dok, sSif_Dok As String
        Dim sBrNar, sSifNar As String
        Dim sOE As String

        ' Lower-casing and trimming makes the procedure-name tests below case-insensitive and
        ' tolerant of surrounding spaces.
        sStProc = sImeStProc.ToLower.Trim

        ImePole = ImeNaPoleto.ToLower.Trim

        ' Stock procedures identify the picked row by its article code only.
        If sStProc = "sp_soart_zaliha_oe" Or sStProc = "sp_zaliha_datum" Then

            sImeKomp = gTabelata.Rows(TekRedNulaBaziran).Item("sifra_art").ToString

        ElseIf sStProc = "sp_stavr_prom_art_n" Or sStProc = "sp_stavr_prom_art_n_nab" Then
            sImeKomp = gTabelata.Rows(TekRedNulaBaziran).Item("sifra_art").ToString

        ElseIf sStProc = "sp_anal_matdok" Or sStProc = "sp_stavr_kart_art" Or sStProc = "sp_stavr_kartart_kup" Or sStProc = "sp_stavr_kart_art_vlez" Or sStProc = "sp_anal_matdok_art" Or sStProc = "sp_stavr_kart_art_izlez" Then

            ' Document-level procedures identify the row by direction (VlIzl), organisational
            ' unit, document code and document number.
            VlIzl = gTabelata.Rows(TekRedNulaBaziran).Item("VlIzl").ToString

            sOE = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_OE").ToString
            sSif_Dok = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_Dok").ToString
            sBroj_Dok = gTabelata.Rows(TekRedNulaBaziran).Item("Broj_Dok").ToString

        ElseIf sStProc = "sp_pregled_narac" OrElse sStProc = "sp_pregled_narac_art" Then

            ' Order procedures identify the row by organisational unit, order code and order
            ' number.
            sOE = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_OE").ToString
            sSifNar = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_Nar").ToString
            sBrNar = gTabelata.Rows(TekRedNulaBaziran).Item("Broj_Nar").ToString

        Else
            ' Any other stored procedure name reads nothing and only shows a message box.
            MsgBox("Nema nareden izvestaj")
        End If


    End Sub
    ''' <summary>
    ''' Fills the article-card report: four quantity/value totals, two differences, several text
    ''' flags, and the sort order by document date. RO selects the sort direction.
    ''' </summary>
    Public Sub KarticaArtikal(ByVal KolVl As Decimal, ByVal KolIzl As Decimal, ByVal VrVl As Decimal, ByVal VrIZl As Decimal, ByVal RazlNeto As Decimal, ByVal RazlDan As Decimal, ByVal sSoDDV As String, ByVal sSoRazlCeni As String, ByVal PrCena As String, ByVal RO As String, ByVal PrikMagCeni As String, ByVal ImaKomint As String)
        Dim Vlez As New ParameterDiscreteValue
        Dim VrVlez As New ParameterDiscreteValue
        Dim Izlez As New ParameterDiscreteValue
        Dim VrIzlez As New ParameterDiscreteValue
        Dim Tar1 As New ParameterDiscreteValue
        Dim Tar2 As New ParameterDiscreteValue
        Dim VidinPrim As New ParameterDiscreteValue
        Dim DaliSub As New ParameterDiscreteValue
        Dim ProdCena As New ParameterDiscreteValue
        Dim PoMagCeni As New ParameterDiscreteValue
        Dim ImaKomint1 As New ParameterDiscreteValue
        Dim DateField As FieldDefinition

        ' Only these four output codes fill the report. With any other sOutput the call is a
        ' no-op.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Vlez.Value = KolVl
            ' Each Add grows the shared collection, and ApplyCurrentValues hands the whole
            ' collection to the named parameter. Values added earlier in this block therefore stay
            ' in the collection until the Clear below.
            pvCollection.Add(Vlez)
            oRpt.DataDefinition.ParameterFields("Vlez").ApplyCurrentValues(pvCollection)
            Izlez.Value = KolIzl
            pvCollection.Add(Izlez)
            oRpt.DataDefinition.ParameterFields("Izlez").ApplyCurrentValues(pvCollection)
            VrVlez.Value = VrVl
            pvCollection.Add(VrVlez)
            oRpt.DataDefinition.ParameterFields("Vr_Vlez").ApplyCurrentValues(pvCollection)
            VrIzlez.Value = VrIZl
            pvCollection.Add(VrIzlez)
            oRpt.DataDefinition.ParameterFields("Vr_Izlez").ApplyCurrentValues(pvCollection)
            Tar1.Value = RazlNeto
            pvCollection.Add(Tar1)
            oRpt.DataDefinition.ParameterFields("TAR1").ApplyCurrentValues(pvCollection)
            Tar2.Value = RazlDan
            pvCollection.Add(Tar2)
            oRpt.DataDefinition.ParameterFields("TAR2").ApplyCurrentValues(pvCollection)
            ' Clearing here means the text flags that follow are applied without the decimal
            ' values gathered above.
            pvCollection.Clear()
            VidinPrim.Value = sSoDDV
            pvCollection.Add(VidinPrim)
            oRpt.DataDefinition.ParameterFields("VI").ApplyCurrentValues(pvCollection)
            DaliSub.Value = sSoRazlCeni
            pvCollection.Add(DaliSub)
            oRpt.DataDefinition.ParameterFields("DaliSub").ApplyCurrentValues(pvCollection)
            ProdCena.Value = PrCena
            pvCollection.Add(ProdCena)
            oRpt.DataDefinition.ParameterFields("ProdCena").ApplyCurrentValues(pvCollection)
            PoMagCeni.Value = PrikMagCeni
            pvCollection.Add(PoMagCeni)
            oRpt.DataDefinition.ParameterFields("PoMagCeni").ApplyCurrentValues(pvCollection)
            ImaKomint1.Value = ImaKomint
            pvCollection.Add(ImaKomint1)
            oRpt.DataDefinition.ParameterFields("ImaKomint").ApplyCurrentValues(pvCollection)

            ' Sorting needs the report to already define at least one sort field, because index 0
            ' is overwritten rather than added. The first table must also have a Datum_Dok column.
            DateField = oRpt.Database.Tables(0).Fields("Datum_Dok")
            oRpt.DataDefinition.SortFields(0).Field = DateField

            ' Only "O" gives newest-first. Every other value, including an empty string, sorts by
            ' ascending date.
            If RO = "O" Then
                oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.DescendingOrder

            Else
                oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
            End If

        End If
    End Sub
    ''' <summary>
    ''' Fills the trade-book report with a start date, a VAT number and five money totals. Nothing
    ''' is applied unless the output code passes the check below.
    ''' </summary>
    Public Sub TrgKniga(ByVal ProdVredn As Decimal, ByVal VkalkDan As Decimal, ByVal ObvrskaDan As Decimal, ByVal VrednProd As Decimal, ByVal DatPoc As String, ByVal NabVredn As Decimal, ByVal DDVBroj As String)
        Dim DPoc As New ParameterDiscreteValue
        Dim dProdVredn As New ParameterDiscreteValue
        Dim dVkalkDan As New ParameterDiscreteValue
        Dim dObvrskaDan As New ParameterDiscreteValue
        Dim dVrednProd As New ParameterDiscreteValue
        Dim dNabVredn As New ParameterDiscreteValue
        Dim dDDVBroj As New ParameterDiscreteValue

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            ' The start date is passed to the report as the string the caller gives, unparsed.
            DPoc.Value = DatPoc
            pvCollection.Add(DPoc)
            oRpt.DataDefinition.ParameterFields("DatPoc").ApplyCurrentValues(pvCollection)

            dDDVBroj.Value = DDVBroj
            pvCollection.Add(dDDVBroj)
            oRpt.DataDefinition.ParameterFields("DDVBroj").ApplyCurrentValues(pvCollection)
            ' The Clear separates the two text parameters above from the decimal totals applied
            ' next.
            pvCollection.Clear()

            dNabVredn.Value = NabVredn
            pvCollection.Add(dNabVredn)
            oRpt.DataDefinition.ParameterFields("NabVredn").ApplyCurrentValues(pvCollection)

            dProdVredn.Value = ProdVredn
            pvCollection.Add(dProdVredn)
            oRpt.DataDefinition.ParameterFields("ProdVredn").ApplyCurrentValues(pvCollection)

            dVkalkDan.Value = VkalkDan
            pvCollection.Add(dVkalkDan)
            oRpt.DataDefinition.ParameterFields("VkalkDan").ApplyCurrentValues(pvCollection)

            dObvrskaDan.Value = ObvrskaDan
            pvCollection.Add(dObvrskaDan)
            oRpt.DataDefinition.ParameterFields("ObvrskaDan").ApplyCurrentValues(pvCollection)

            dVrednProd.Value = VrednProd
            pvCollection.Add(dVrednProd)
            oRpt.DataDefinition.ParameterFields("VrednProd").ApplyCurrentValues(pvCollection)

        End If
    End Sub
    ''' <summary>
    ''' Fills the invoice-type report chosen by KojObrazec: seller details, free texts, cash totals,
    ''' the amount in words and the line sort order. Long Tekst2/Tekst3 values are split across two
    ''' parameters each.
    ''' </summary>
    Public Sub Fakt(ByVal BrojDok As String, ByVal sMarza As String, ByVal dToc200 As Decimal, ByVal sTar As String, ByVal Podred As String, ByVal Kasa As Decimal, ByVal DaliIspr As String, ByVal KojObrazec As TipObrazec, ByVal ImePret As String, ByVal Adresa As String, ByVal Mesto As String, ByVal Smetka As String, ByVal Banka As String, ByVal DDVBroj As String, ByVal Telefon As String, ByVal EMail As String, ByVal SlobTekst As String, ByVal Tekst2 As String, ByVal Tekst3 As String, ByVal Tekst4 As String, ByVal Tekst5 As String, ByVal Tekst6 As String, ByVal KasaPoDDV As Decimal, ByVal sIznosSoBukvi As String, ByVal Patnik As String, ByVal Tekst7 As String, ByVal Opis3 As String, ByVal Opis4 As String, ByVal PrikPodg As String, ByVal TekstPred As String, ByVal Razdrobi As String, ByVal PrikBarKod As String)
        Dim BrNalog As New ParameterDiscreteValue
        Dim dMarza As New ParameterDiscreteValue
        Dim dToc As New ParameterDiscreteValue
        Dim dPatnik As New ParameterDiscreteValue
        Dim dPrikPodg As New ParameterDiscreteValue
        Dim ImeP As New ParameterDiscreteValue
        Dim dTekst2 As New ParameterDiscreteValue
        Dim dTekst2b As New ParameterDiscreteValue
        Dim dTekst3 As New ParameterDiscreteValue
        Dim dTekst3b As New ParameterDiscreteValue
        Dim dTekst4 As New ParameterDiscreteValue
        Dim dTekst5 As New ParameterDiscreteValue
        Dim dTekst6 As New ParameterDiscreteValue
        Dim dTekst7 As New ParameterDiscreteValue
        Dim dAdresa As New ParameterDiscreteValue
        Dim dSMesto As New ParameterDiscreteValue
        Dim dSmetka As New ParameterDiscreteValue
        Dim dBanka As New ParameterDiscreteValue
        Dim dDDVBroj As New ParameterDiscreteValue
        Dim dTelefon As New ParameterDiscreteValue
        Dim dEMail As New ParameterDiscreteValue
        Dim dTar1 As New ParameterDiscreteValue
        Dim dKasa As New ParameterDiscreteValue
        Dim dKasaPoDDV As New ParameterDiscreteValue
        Dim diznossobukvi As New ParameterDiscreteValue
        Dim dopis3 As New ParameterDiscreteValue
        Dim dopis4 As New ParameterDiscreteValue
        Dim dRazdrobi As New ParameterDiscreteValue
        Dim dPrikBarKod As New ParameterDiscreteValue
        Dim br1, br1a, br2, br2a As Integer
        Dim sTekst2, sTekst2a, sTekst3, sTekst3a As String
        Dim sImeKomp10 As String

        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then

            ' The CijaNarac setting, trimmed, decides further down which sort rules apply ("KAM"
            ' or anything else).
            sImeKomp10 = TekParam.ZemiStr("CijaNarac").Trim
            ' Applied as given: BrojDok goes to the OrgEd parameter and sMarza to BrNal.
            BrNalog.Value = BrojDok
            pvCollection.Add(BrNalog)
            oRpt.DataDefinition.ParameterFields("OrgEd").ApplyCurrentValues(pvCollection)

            dMarza.Value = sMarza
            pvCollection.Add(dMarza)
            oRpt.DataDefinition.ParameterFields("BrNal").ApplyCurrentValues(pvCollection)

            dTar1.Value = sTar
            pvCollection.Add(dTar1)
            oRpt.DataDefinition.ParameterFields("TAR1").ApplyCurrentValues(pvCollection)

            dPatnik.Value = Patnik
            pvCollection.Add(dPatnik)
            oRpt.DataDefinition.ParameterFields("Patnik").ApplyCurrentValues(pvCollection)

            dopis3.Value = Opis3
            pvCollection.Add(dopis3)
            oRpt.DataDefinition.ParameterFields("Opis3").ApplyCurrentValues(pvCollection)

            dopis4.Value = Opis4
            pvCollection.Add(dopis4)
            oRpt.DataDefinition.ParameterFields("Opis4").ApplyCurrentValues(pvCollection)

            dPrikPodg.Value = PrikPodg
            pvCollection.Add(dPrikPodg)
            oRpt.DataDefinition.ParameterFields("PrikPodg").ApplyCurrentValues(pvCollection)

            dPrikBarKod.Value = PrikBarKod
            pvCollection.Add(dPrikBarKod)
            oRpt.DataDefinition.ParameterFields("PrikBarKod").ApplyCurrentValues(pvCollection)

            ' Lengths are measured on the trimmed texts and decide whether each text is split in
            ' two.
            br1 = Len(Tekst2.Trim)
            br1a = Len(Tekst3.Trim)

            sTekst2 = ""
            sTekst2a = ""
            sTekst3 = ""
            sTekst3a = ""

            ' A text over 250 characters is halved with Math.Round, which rounds .5 to the even
            ' integer. For a length of 301: 150.5 becomes 150, so Tekst2 gets characters 1–150 and
            ' Tekst2a gets 151–301. For a length of 251: 125.5 becomes 126, giving 126 + 125.
            If br1 > 250 Then
                br2 = Konv.ObjVoInt(Math.Round(br1 / 2))
                sTekst2 = Mid(Tekst2, 1, br2)
                sTekst2a = Mid(Tekst2, br2 + 1, br1 - br2)
            Else
                sTekst2 = Tekst2
                sTekst2a = ""
            End If

            ' Same halving for Tekst3 into Tekst3 and Tekst3a. Texts of 250 characters or fewer go
            ' whole, with an empty second part.
            If br1a > 250 Then
                br2a = Konv.ObjVoInt(Math.Round(br1a / 2))
                sTekst3 = Mid(Tekst3, 1, br2a)
                sTekst3a = Mid(Tekst3, br2a + 1, br1a - br2a)
            Else
                sTekst3 = Tekst3
                sTekst3a = ""
            End If

            ' Approval forms (Odobrenie) skip the two RTF formula fields, so their report need not
            ' define SlobodenTekst or TekstPred.
            If KojObrazec <> TipObrazec.Odobrenie Then
                With oRpt.DataDefinition.FormulaFields
                    .Item("SlobodenTekst").Text = UnvFunkcii.KreirajRTF(SlobTekst)
                    .Item("TekstPred").Text = UnvFunkcii.KreirajRTF(TekstPred)
                End With

            End If

            ImeP.Value = ImePret
            pvCollection.Add(ImeP)
            oRpt.DataDefinition.ParameterFields("ImePret").ApplyCurrentValues(pvCollection)

            dAdresa.Value = Adresa
            pvCollection.Add(dAdresa)
            oRpt.DataDefinition.ParameterFields("Adresa").ApplyCurrentValues(pvCollection)

            dSMesto.Value = Mesto
            pvCollection.Add(dSMesto)
            oRpt.DataDefinition.ParameterFields("SMesto").ApplyCurrentValues(pvCollection)

            dSmetka.Value = Smetka
            pvCollection.Add(dSmetka)
            oRpt.DataDefinition.ParameterFields("Smetka").ApplyCurrentValues(pvCollection)

            dBanka.Value = Banka
            pvCollection.Add(dBanka)
            oRpt.DataDefinition.ParameterFields("Banka").ApplyCurrentValues(pvCollection)

            dDDVBroj.Value = DDVBroj
            pvCollection.Add(dDDVBroj)
            oRpt.DataDefinition.ParameterFields("DDVBroj").ApplyCurrentValues(pvCollection)

            dTelefon.Value = Telefon
            pvCollection.Add(dTelefon)
            oRpt.DataDefinition.ParameterFields("Telefon").ApplyCurrentValues(pvCollection)

            dEMail.Value = EMail
            pvCollection.Add(dEMail)
            oRpt.DataDefinition.ParameterFields("EMail").ApplyCurrentValues(pvCollection)

            dTekst2.Value = sTekst2
            pvCollection.Add(dTekst2)
            oRpt.DataDefinition.ParameterFields("Tekst2").ApplyCurrentValues(pvCollection)

            dTekst2b.Value = sTekst2a
            pvCollection.Add(dTekst2b)
            oRpt.DataDefinition.ParameterFields("Tekst2a").ApplyCurrentValues(pvCollection)

            dTekst3.Value = sTekst3
            pvCollection.Add(dTekst3)
            oRpt.DataDefinition.ParameterFields("Tekst3").ApplyCurrentValues(pvCollection)

            dTekst3b.Value = sTekst3a
            pvCollection.Add(dTekst3b)
            oRpt.DataDefinition.ParameterFields("Tekst3a").ApplyCurrentValues(pvCollection)

            dTekst4.Value = Tekst4
            pvCollection.Add(dTekst4)
            oRpt.DataDefinition.ParameterFields("Tekst4").ApplyCurrentValues(pvCollection)

            dTekst5.Value = Tekst5
            pvCollection.Add(dTekst5)
            oRpt.DataDefinition.ParameterFields("Tekst5").ApplyCurrentValues(pvCollection)

            dTekst6.Value = Tekst6
            pvCollection.Add(dTekst6)
            oRpt.DataDefinition.ParameterFields("Tekst6").ApplyCurrentValues(pvCollection)

            dTekst7.Value = Tekst7
            pvCollection.Add(dTekst7)
            oRpt.DataDefinition.ParameterFields("Tekst7").ApplyCurrentValues(pvCollection)

            diznossobukvi.Value = sIznosSoBukvi
            pvCollection.Add(diznossobukvi)
            oRpt.DataDefinition.ParameterFields("IznosSoBukvi").ApplyCurrentValues(pvCollection)

            dRazdrobi.Value = Razdrobi
            pvCollection.Add(dRazdrobi)
            oRpt.DataDefinition.ParameterFields("Razdrobi").ApplyCurrentValues(pvCollection)
            ' Clearing before the money values keeps the long run of text values above out of the
            ' Kasa, KasaPoDDV and Toc200 parameters.
            pvCollection.Clear()

            dKasa.Value = Kasa
            pvCollection.Add(dKasa)
            oRpt.DataDefinition.ParameterFields("Kasa").ApplyCurrentValues(pvCollection)

            dKasaPoDDV.Value = KasaPoDDV
            pvCollection.Add(dKasaPoDDV)
            oRpt.DataDefinition.ParameterFields("KasaPoDDV").ApplyCurrentValues(pvCollection)

            ' dToc200 is applied to the Toc200 parameter unchanged.
            dToc.Value = dToc200
            pvCollection.Add(dToc)
            oRpt.DataDefinition.ParameterFields("Toc200").ApplyCurrentValues(pvCollection)

            Dim Podredba As FieldDefinition

            ' For settings other than "KAM", non-approval forms sort lines by the second table's
            ' article name (A), article code (S) or Kto (K). Any other Podred leaves the report's
            ' own sort in place.
            If sImeKomp10 <> "KAM" Then
                If KojObrazec <> TipObrazec.Odobrenie Then
                    If Podred = "A" Then
                        Podredba = oRpt.Database.Tables(1).Fields("imeart")
                        oRpt.DataDefinition.SortFields(0).Field = Podredba
                        oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    ElseIf Podred = "S" Then
                        Podredba = oRpt.Database.Tables(1).Fields("sifra_art")
                        oRpt.DataDefinition.SortFields(0).Field = Podredba
                        oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    ElseIf Podred = "K" Then
                        Podredba = oRpt.Database.Tables(1).Fields("Kto")
                        oRpt.DataDefinition.SortFields(0).Field = Podredba
                        oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                    End If
                End If
            Else
                ' With "KAM", only invoices and dispatch notes (with or without value) can be
                ' re-sorted. They sort ascending by the PodrPoLokac formula, and only when Podred
                ' is "L".
                Select Case KojObrazec
                    Case TipObrazec.Faktura, TipObrazec.IspratnicaBezVrednost, TipObrazec.IspratnicaSoVrednost
                        If Podred = "L" Then
                            ' A formula field is a FieldDefinition too, so it can be set as the
                            ' sort field just like a table column.
                            Podredba = oRpt.DataDefinition.FormulaFields("PodrPoLokac")
                            oRpt.DataDefinition.SortFields(0).Field = Podredba
                            oRpt.DataDefinition.SortFields(0).SortDirection = CrystalDecisions.Shared.SortDirection.AscendingOrder
                        End If
                End Select
            End If

        End If
    End Sub
End Class
