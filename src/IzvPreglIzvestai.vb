' Passes caller-supplied values into the named parameter fields of the Crystal Reports document
' held in oRpt, and reacts when a row is picked in the result table. Each parameter method first
' checks sOutput against a list of output codes, then wraps each value in a
' ParameterDiscreteValue. It puts that value alone into the shared pvCollection and applies it to
' one parameter field by name. The setters need oRpt to already hold the loaded report before they
' run, since every call goes through oRpt.DataDefinition. Row selection works from the inherited
' gTabelata and sImeStProc, dispatching on the stored-procedure name that produced the rows.
Partial Public Class IzvPreglIzvestai
    Public gSifraOe As String
    Public gGrupaOe As String
    ''' <summary>
    ''' Starts as Kupuvac until a caller assigns another value.
    ''' </summary>
    Public gKupuvacDobavuvac As KupuvacDobavuvac = KupuvacDobavuvac.Kupuvac
    Public UplatenPromet As Decimal
    ''' <summary>
    ''' Starts as "N"; callers overwrite it before use.
    ''' </summary>
    Public sPrikSost As String = "N"
    ''' <summary>
    ''' Runs the base constructor first, then InitializeComponent builds the designer parts of this
    ''' class.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Forwards all six arguments unchanged to the base constructor; unlike the parameterless
    ''' overload, it does not call InitializeComponent here.
    ''' </summary>
    Public Sub New(ByVal ImeReport As String, ByVal ImeNaStoredProc As String, ByVal ReportNaslov As String, ByVal Komentar As String, ByVal Avtor As String, ByVal wOutputNa As String)
        MyBase.New(ImeReport, ImeNaStoredProc, ReportNaslov, Komentar, Avtor, wOutputNa)
    End Sub
    ''' <summary>
    ''' Called with the zero-based index of the chosen row in gTabelata and the name of the chosen
    ''' field. The branch is picked by the stored procedure that filled the table, not by the field.
    ''' </summary>
    Protected Overrides Sub SprovediOdNestoStoIzbra(ByVal TekRedNulaBaziran As Integer, ByVal ImeNaPoleto As String)
        Dim ImePoleto As String
        Dim sNaslovenDokument As String
        ' Lowercasing and trimming make the match ignore case and surrounding spaces, so "
        ' SP_Zaliha_Datum " still selects the first branch as "sp_zaliha_datum".
        sNaslovenDokument = sImeStProc.ToLower.Trim
        ImePoleto = ImeNaPoleto.ToLower.Trim
        ' VB Or evaluates both comparisons, which costs nothing here because both are plain string
        ' tests.
        If sNaslovenDokument = "sp_soart_zaliha_oe" Or sNaslovenDokument = "sp_zaliha_datum" Then
            Dim sifra_art As String
            ' Rows throws if the index is outside the table, and Item throws if the result set has
            ' no sifra_art column. ToString turns a DBNull cell into an empty string.
            sifra_art = gTabelata.Rows(TekRedNulaBaziran).Item("sifra_art").ToString
        ElseIf sNaslovenDokument = "sp_stavr_prom_art_n" Or sNaslovenDokument = "sp_stavr_prom_art_n_nab" Then
            Dim sifra_art As String

            sifra_art = gTabelata.Rows(TekRedNulaBaziran).Item("sifra_art").ToString
        ElseIf sNaslovenDokument = "sp_anal_matdok" Or sNaslovenDokument = "sp_stavr_kart_art" Or sNaslovenDokument = "sp_stavr_kartart_kup" Or sNaslovenDokument = "sp_stavr_kart_art_vlez" Or sNaslovenDokument = "sp_anal_matdok_art" Or sNaslovenDokument = "sp_stavr_kart_art_izlez" Then
            Dim Broj_Dok, Sifra_Dok, Sifra_OE, VlIzl As String
            ' VlIzl is compared with the single letter "V" below, so a lowercase "v" would not
            ' match.
            VlIzl = gTabelata.Rows(TekRedNulaBaziran).Item("VlIzl").ToString
            Sifra_OE = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_OE").ToString
            Sifra_Dok = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_Dok").ToString
            Broj_Dok = gTabelata.Rows(TekRedNulaBaziran).Item("Broj_Dok").ToString

            If VlIzl <> "V" Then
            End If
        ElseIf sNaslovenDokument = "sp_pregled_narac" OrElse sNaslovenDokument = "sp_pregled_narac_art" Then
            Dim Sifra_OE, Broj_Nar, Sifra_Nar As String
            ' The result set must contain the Sifra_OE, Sifra_Nar and Broj_Nar columns.
            Sifra_OE = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_OE").ToString
            Sifra_Nar = gTabelata.Rows(TekRedNulaBaziran).Item("Sifra_Nar").ToString
            Broj_Nar = gTabelata.Rows(TekRedNulaBaziran).Item("Broj_Nar").ToString
        Else
            ' The TekParam.Drzava code picks the message language. "KS" gets the first text, and
            ' every other value, including an empty one, gets the second.
            If TekParam.Drzava = "KS" Then
                MsgBox("Asnjë raport pasuese")
            Else
                MsgBox("Nema nareden izvestaj")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The five arguments go by position to the report fields NslKol1 to NslKol5, so Nsl3 lands in
    ''' NslKol3. Swapping arguments at a call site swaps the report's column headings.
    ''' </summary>
    Public Sub KartPl(ByVal Nsl1 As String, ByVal Nsl2 As String, ByVal Nsl3 As String, ByVal Nsl4 As String, ByVal Nsl5 As String)
        ' Only these four output codes reach the report document. Any other sOutput value makes
        ' the call do nothing.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pInParam As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam1 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam2 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam3 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam4 As New CrystalDecisions.Shared.ParameterDiscreteValue
            pInParam.Value = Nsl1
            ' ApplyCurrentValues takes everything in the collection as the field's current values.
            ' Clearing first makes NslKol1 get exactly one value rather than values left over from
            ' an earlier call.
            pvCollection.Clear()
            pvCollection.Add(pInParam)
            oRpt.DataDefinition.ParameterFields.Item("NslKol1").ApplyCurrentValues(pvCollection)
            pInParam1.Value = Nsl2
            ' Without this Clear, NslKol2 would receive both Nsl1 and Nsl2.
            pvCollection.Clear()
            pvCollection.Add(pInParam1)
            oRpt.DataDefinition.ParameterFields.Item("NslKol2").ApplyCurrentValues(pvCollection)
            pInParam2.Value = Nsl3
            pvCollection.Clear()
            pvCollection.Add(pInParam2)
            oRpt.DataDefinition.ParameterFields.Item("NslKol3").ApplyCurrentValues(pvCollection)
            pInParam3.Value = Nsl4
            pvCollection.Clear()
            pvCollection.Add(pInParam3)
            oRpt.DataDefinition.ParameterFields.Item("NslKol4").ApplyCurrentValues(pvCollection)
            pInParam4.Value = Nsl5
            pvCollection.Clear()
            pvCollection.Add(pInParam4)
            oRpt.DataDefinition.ParameterFields.Item("NslKol5").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Sends the single Dejnost string to the report field of the same name.
    ''' </summary>
    Public Sub RekapPersDan(ByVal Dejnost As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pInParam As New CrystalDecisions.Shared.ParameterDiscreteValue
            pInParam.Value = Dejnost
            pvCollection.Add(pInParam)
            oRpt.DataDefinition.ParameterFields.Item("Dejnost").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Values reach the report by parameter field name. Each name must match the report exactly or
    ''' Item fails. Output G has no report document, so it gets none of them.
    ''' </summary>
    Public Sub ObrazecNp1(ByVal NazivObvrznik As String, ByVal Adresa As String, ByVal RegBroj As String, ByVal SifraDejnost As String, ByVal PrezIme As String, ByVal AdresaRab As String, ByVal brZdrLeg As String, ByVal EMBG As String, ByVal BrBoda As String, ByVal Telefon As String, ByVal transSmetka As String, ByVal NaselMesto As String)
        ' Unlike KartPl, this list leaves out G, so a G output applies none of the twelve fields.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "XLS" Then
            Dim pInParam As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam1 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam2 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam3 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam4 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam5 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam6 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam7 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam8 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam9 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam10 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam11 As New CrystalDecisions.Shared.ParameterDiscreteValue
            ' Values are matched to fields by the pInParam number, not by argument order.
            pInParam.Value = NazivObvrznik
            pInParam1.Value = Adresa
            pInParam2.Value = RegBroj
            pInParam3.Value = SifraDejnost
            pInParam4.Value = PrezIme
            pInParam5.Value = AdresaRab
            pInParam6.Value = brZdrLeg
            pInParam7.Value = EMBG
            pInParam8.Value = BrBoda
            pInParam9.Value = Telefon
            ' transSmetka comes before NaselMesto in the argument list but sits in pInParam11,
            ' while NaselMesto sits in pInParam10. Telefon, transSmetka and NaselMesto therefore
            ' map to pInParam9, pInParam11 and pInParam10.
            pInParam10.Value = NaselMesto
            pInParam11.Value = transSmetka
            ' Each field gets a freshly cleared collection holding only its own value. The dashed
            ' lines separate these clear, add and apply triples.
            pvCollection.Clear()
            pvCollection.Add(pInParam)
            oRpt.DataDefinition.ParameterFields.Item("NazivObvrznik").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam1)
            oRpt.DataDefinition.ParameterFields.Item("Adresa").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam2)
            oRpt.DataDefinition.ParameterFields.Item("RegBroj").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam3)
            oRpt.DataDefinition.ParameterFields.Item("SifraDejnost").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam4)
            oRpt.DataDefinition.ParameterFields.Item("PrezIme").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam5)
            oRpt.DataDefinition.ParameterFields.Item("AdresaRab").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam6)
            oRpt.DataDefinition.ParameterFields.Item("brZdrLeg").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam7)
            oRpt.DataDefinition.ParameterFields.Item("EMBG").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam8)
            oRpt.DataDefinition.ParameterFields.Item("BrBoda").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam9)
            oRpt.DataDefinition.ParameterFields.Item("Telefon").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam10)
            oRpt.DataDefinition.ParameterFields.Item("NaselMesto").ApplyCurrentValues(pvCollection)
            ' ------------------------------------------------------------------------------------------
            pvCollection.Clear()
            pvCollection.Add(pInParam11)
            ' The field is spelled TransSmetka with a capital T, unlike the argument; the name has
            ' to match the report as written here.
            oRpt.DataDefinition.ParameterFields.Item("TransSmetka").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' The parameter has the same name as the method. Inside the body, ImaRab refers to the string
    ''' argument, so the value assigned below is the caller's text.
    ''' </summary>
    Public Sub ImaRab(ByVal ImaRab As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pInParam As New CrystalDecisions.Shared.ParameterDiscreteValue
            pInParam.Value = ImaRab
            pvCollection.Add(pInParam)
            ' The value lands in the report's ImaRab field.
            oRpt.DataDefinition.ParameterFields.Item("ImaRab").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' GodMesOd and GodMesDo pass through as strings with no format check here. Their meaning is
    ''' left entirely to the report.
    ''' </summary>
    Public Sub SpisokFZO(ByVal GrupirajPo As String, ByVal GodMesOd As String, ByVal GodMesDo As String, ByVal PodrediPo As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "XLS" Then
            Dim pInParam As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam1 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam2 As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim pInParam3 As New CrystalDecisions.Shared.ParameterDiscreteValue
            pInParam.Value = GrupirajPo
            pInParam1.Value = GodMesOd
            pInParam2.Value = GodMesDo
            pInParam3.Value = PodrediPo
            ' The four fields are filled in the same order as the arguments, each from a cleared
            ' collection.
            pvCollection.Clear()
            pvCollection.Add(pInParam)
            oRpt.DataDefinition.ParameterFields.Item("GrupirajPo").ApplyCurrentValues(pvCollection)
            pvCollection.Clear()
            pvCollection.Add(pInParam1)
            oRpt.DataDefinition.ParameterFields.Item("GodMesOd").ApplyCurrentValues(pvCollection)
            pvCollection.Clear()
            pvCollection.Add(pInParam2)
            oRpt.DataDefinition.ParameterFields.Item("GodMesDo").ApplyCurrentValues(pvCollection)
            pvCollection.Clear()
            pvCollection.Add(pInParam3)
            oRpt.DataDefinition.ParameterFields.Item("PodrediPo").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Accepts G along with E, P and XLS, as KartPl does.
    ''' </summary>
    Public Sub KartVrab(ByVal PrikaziEvidStaz As String)
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            Dim pInParam As New CrystalDecisions.Shared.ParameterDiscreteValue
            pInParam.Value = PrikaziEvidStaz
            pvCollection.Clear()
            pvCollection.Add(pInParam)
            ' The field name PrikEvidStaz is shorter than the argument name PrikaziEvidStaz.
            ' Renaming the field in the report without changing this string makes Item fail.
            oRpt.DataDefinition.ParameterFields.Item("PrikEvidStaz").ApplyCurrentValues(pvCollection)
        End If
    End Sub
    ''' <summary>
    ''' Sends the Detalno flag string to the report field of the same name.
    ''' </summary>
    Public Sub Stavki(ByVal Detalno As String)
        ' Output G has no report document to take the parameter.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "XLS" Then
            Dim pInParam As New CrystalDecisions.Shared.ParameterDiscreteValue
            pInParam.Value = Detalno
            ' Clearing keeps the Detalno field to the one value added next.
            pvCollection.Clear()
            pvCollection.Add(pInParam)
            oRpt.DataDefinition.ParameterFields.Item("Detalno").ApplyCurrentValues(pvCollection)
        End If
    End Sub
End Class
