' Sends a prepared report to one of several outputs chosen by sOutput: the printer, the crViewer
' on screen, the dgIzv grid, or an Excel file. For printing and the viewer, the report object oRpt
' is filled first. AnlzaParam then walks every section and subreport and collects the field and
' text object names into an IzvIfc instance. PostParam uses those names to set the header
' parameters, the title, the formula text and the formatting. PostSubReport loads a table into the
' shared dsTek and binds it to the subreport of the same name. Startuvaj and CRDirektnoPecati
' share the printer and paper selection, and both clear bImaAltPrn afterwards.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class IzvPreglOpst
    Inherits System.Windows.Forms.Form

    Public Sub Startuvaj(ByVal acSpremniVrednosti() As Object, ByVal SufiksXml As String, _
                           ByVal FiltTab As FilterTabela, ByVal dsPoinakovOpc As DataSet)
        ' When a filter delegate is given, it is invoked on the dsTek table named sImeStProc,
        ' which is also kept in gTabelata; without a filter the table is used as it is.
        If Not FiltTab Is Nothing Then                                  'napravi filtriranje na edna tabela
            gTabelata = dsTek.Tables(sImeStProc)
            FiltTab.Invoke(gTabelata)
        End If
        ' Draft printing takes precedence: only with sOutput "P", sDraft true and a draft routine
        ' set does that routine receive the form and the caller's DataSet, or dsTek when that is
        ' Nothing; otherwise control reaches the ordinary print branch.
        If sOutput = "P" AndAlso sDraft AndAlso Not bRutinaPecatiDraft Is Nothing Then
            If dsPoinakovOpc Is Nothing Then
                bRutinaPecatiDraft(Me, dsTek)
            Else
                bRutinaPecatiDraft(Me, dsPoinakovOpc)
            End If
        ElseIf sOutput = "P" Then
            ' PolniRptSoPodat is called a second time if the first call raises
            ' ArithmeticException; an ArithmeticException from the second call is not caught here.
            Try
                PolniRptSoPodat(dsPoinakovOpc)
            Catch ex As ArithmeticException
                PolniRptSoPodat(dsPoinakovOpc)
            End Try

            ' The name list is built before PostParam because PostParam looks up entries such as
            ' "ii" plus sImeRep in it; for report language "MK" AnlzaParam leaves it unfilled.
            Dim MoiPolinja As New IzvIfc

            AnlzaParam(MoiPolinja)
            PostParam(MoiPolinja)

            Try
                ' Printer order: the DajPrinter name if not blank, else sCustomPrn if not empty,
                ' else the printer already set on oRpt stays.
                sPrn = DajPrinter()
                If sPrn.Trim <> "" Then
                    oRpt.PrintOptions.PrinterName = sPrn
                ElseIf sCustomPrn <> "" Then
                    oRpt.PrintOptions.PrinterName = sCustomPrn
                End If
                ' An explicit sPaperFormat is mapped through DajPaperID for the chosen printer;
                ' only when it is empty is Zemi.DefPaperSize used, and values other than "FanFold"
                ' or "A4" leave the paper size unchanged.
                If Not sPaperFormat = "" Then
                    oRpt.PrintOptions.PaperSize = CType(DajPaperID(oRpt.PrintOptions.PrinterName, sPaperFormat), CrystalDecisions.Shared.PaperSize)
                ElseIf Zemi.DefPaperSize <> "" Then
                    'Zemi i paper format-od objekt
                    If Zemi.DefPaperSize = "FanFold" Then
                        oRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperFanfoldStdGerman
                    ElseIf Zemi.DefPaperSize = "A4" Then
                        oRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                    End If
                End If
                ' Prints bKolkuKopii collated copies, passing 0 as both start and end page.
                oRpt.PrintToPrinter(bKolkuKopii, True, 0, 0)
            Catch exp As Exception
                ' Any exception raised while choosing the printer or paper, or while printing, is
                ' shown in a message box instead of being passed on.
                MessageBox.Show(exp.Message, "GRESKA VO PECATENJE")
            End Try
            ' Cleared after every print attempt, whether it succeeded or failed.
            bImaAltPrn = False
        ElseIf sOutput = "E" Then
            ' The viewer is bound to oRpt before the parameters are applied, so PostParam's
            ' changes act on the same object the viewer already holds.
            Try
                PolniRptSoPodat(dsPoinakovOpc)
                crViewer.ReportSource = oRpt
            Catch ex As ArithmeticException
                PolniRptSoPodat(dsPoinakovOpc)
                crViewer.ReportSource = oRpt
            End Try
            Dim MoiPolinja As New IzvIfc
            AnlzaParam(MoiPolinja)
            PostParam(MoiPolinja)

            crViewer.Zoom(2)
        ElseIf sOutput = "G" Then
            Try
                ' GridSredi fills dgIzv from the sImeStProc table with the same filter; a False
                ' result shows the "probaj-preview" message instead of raising.
                If Not GridSredi(dsTek, dgIzv, sImeStProc, acSpremniVrednosti, _
                                 SufiksXml, FiltTab, True, Nothing) Then
                    Msg.Kazi("probaj-preview")
                End If
            Catch Ae As ArithmeticException
                If Not GridSredi(dsTek, dgIzv, sImeStProc, acSpremniVrednosti, _
                                 SufiksXml, FiltTab, True, Nothing) Then
                    Msg.Kazi("probaj-preview")
                End If
            End Try
            ' bTimer starts at once with a 300 ms interval, while bTimerResize is created disabled
            ' with 50 ms.
            bTimer = New System.Windows.Forms.Timer()
            bTimer.Interval = 300
            bTimer.Enabled = True
            bTimerResize = New System.Windows.Forms.Timer()
            bTimerResize.Interval = 50
            bTimerResize.Enabled = False
        ElseIf sOutput = "XLS" Then
            'Prvo da se zapise kako XLS vo SaveFileDialog-ot
            Dim saveFContr As New SaveFileDialog()
            Dim KojExcel As String = ""
            ' The start folder comes from Zemi.KadeSaveExcel and falls back to C:\ when blank; the
            ' suggested name is sNslRep, the same value PostParam uses as the report title.
            Dim sFolderXLS As String = Konv.ObjVoStr(Zemi.KadeSaveExcel)
            If sFolderXLS.Trim = "" Then sFolderXLS = "C:\"
            With saveFContr
                .InitialDirectory = sFolderXLS
                .FileName = sNslRep
                .Filter = "Microsoft Excel|*.xls"
                .FilterIndex = 1
            End With
            ' Cancelling the dialog skips the export.
            If saveFContr.ShowDialog() = DialogResult.OK Then
                KojExcel = saveFContr.FileName
                ZacuvajExcel(KojExcel)
            End If
        ElseIf sOutput = "StXLS" Then
            ' No dialog here: the file goes to a fixed folder named after sImeRep, e.g. "Promet"
            ' gives C:\trgstori\Promet.xls.
            ZacuvajExcel("C:\trgstori\" & sImeRep & ".xls")
        ElseIf sOutput = "T" Then
        ElseIf sOutput = "X" Then
        End If

    End Sub

    ''' <summary>
    ''' Runs only the printer, paper and print steps of the "P" branch; it prints oRpt as it stands,
    ''' without filling it or applying parameters.
    ''' </summary>
    Public Sub CRDirektnoPecati()            'Pecati direktno na uredot
        Try
            sPrn = DajPrinter()
            If sPrn.Trim <> "" Then
                oRpt.PrintOptions.PrinterName = sPrn
            ElseIf sCustomPrn <> "" Then
                oRpt.PrintOptions.PrinterName = sCustomPrn
            End If
            If Not sPaperFormat = "" Then
                oRpt.PrintOptions.PaperSize = CType(DajPaperID(oRpt.PrintOptions.PrinterName, sPaperFormat), CrystalDecisions.Shared.PaperSize)
            ElseIf Zemi.DefPaperSize <> "" Then
                'ZemiPaperFormat-od objekt
                If Zemi.DefPaperSize = "FanFold" Then
                    oRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperFanfoldStdGerman
                ElseIf Zemi.DefPaperSize = "A4" Then
                    oRpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
                End If
            End If
            oRpt.PrintToPrinter(bKolkuKopii, True, 0, 0)
        Catch exp As Exception
            MessageBox.Show(exp.Message, "GRESKA VO PECATENJE")
        End Try
        bImaAltPrn = False
    End Sub
    ''' <summary>
    ''' ValidateNames is off, so the dialog accepts names it would otherwise reject. With no special
    ''' routine the whole DataSet goes to SrvTxt.StaviVoTxt; otherwise the routine gets the chosen
    ''' file, an empty string and acIdSumi.
    ''' </summary>
    Private Sub PecVoTxtSoSaveDialog(ByVal NslRep As String, ByVal dsNekoj As DataSet, _
                                     ByVal RutinaSpecTxtIzv As SrvTxt.SpecStaviVoTxt, _
                                     ByVal acIdSumi() As String)

        Dim saveFileContr As New SaveFileDialog
        Dim KojTxt As String = ""
        With saveFileContr
            .InitialDirectory = SrvTxt.DefFolder
            .ValidateNames = False
            .FileName = NslRep.Trim()
            .Filter = "Txt File Tab Delimited|*.txt"
            .FilterIndex = 1
        End With
        If saveFileContr.ShowDialog() = DialogResult.OK Then
            KojTxt = saveFileContr.FileName
            If RutinaSpecTxtIzv Is Nothing Then
                SrvTxt.StaviVoTxt(dsNekoj, KojTxt)
            Else
                RutinaSpecTxtIzv(dsNekoj, KojTxt, "", acIdSumi)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Writes the DataSet with its schema embedded, so the structure and column types travel with
    ''' the data; DefaultExt adds .xml when the user types no extension.
    ''' </summary>
    Private Sub PecVoXmlSoSaveDialog(ByVal NslRep As String, ByVal dsNekoj As DataSet, _
                                     ByVal RutinaSpecTxtIzv As SrvTxt.SpecStaviVoTxt, _
                                     ByVal acIdSumi() As String)

        Dim saveFileContr As New SaveFileDialog
        Dim KojTxt As String = ""
        With saveFileContr
            .InitialDirectory = SrvTxt.DefFolder
            .DefaultExt = "xml"
            .ValidateNames = False
            .FileName = NslRep.Trim()
            .Filter = "XML Dokumenti|*.xml"
            .FilterIndex = 1
        End With
        If saveFileContr.ShowDialog() = DialogResult.OK Then
            KojTxt = saveFileContr.FileName
            dsNekoj.WriteXml(KojTxt, XmlWriteMode.WriteSchema)
        End If

    End Sub
    ''' <summary>
    ''' Exports to KojExcel in Crystal's Excel format, with the options set up before the report is
    ''' loaded.
    ''' </summary>
    Private Sub ZacuvajExcel(ByVal KojExcel As String)
        Dim sFolderIme As String = KojExcel

        Dim oExcelFormatOptions As ExcelFormatOptions
        oExcelFormatOptions = New CrystalDecisions.Shared.ExcelFormatOptions

        ' With FixniColXLS every column gets the same width: bFixSirKolExcel when above 1, else
        ' 4000, so 0 and 1 both give 4000; column headings are included.
        If FixniColXLS Then
            oExcelFormatOptions.ExcelTabHasColumnHeadings = True
            oExcelFormatOptions.ExcelUseConstantColumnWidth = True
            If bFixSirKolExcel > 1 Then
                oExcelFormatOptions.ExcelConstantColumnWidth = bFixSirKolExcel
            Else
                oExcelFormatOptions.ExcelConstantColumnWidth = 4000
            End If
        End If

        ' Load replaces any earlier state of oRpt, so the export works from the .rpt file as
        ' stored plus dsTek. The path is PatekaRep and sImeRep passed through
        ' ProbajDrugoImeFirma_RPT with TekParam.FirmaRPT, with .rpt appended.
        oRpt.Load(ProbajDrugoImeFirma_RPT(PatekaRep & sImeRep, TekParam.FirmaRPT) & ".rpt")
        oRpt.SetDataSource(dsTek)

        Dim oExportOptions As ExportOptions
        ' Create the DiskFileDestinationOptions object.
        Dim oDiskDestOptions As New DiskFileDestinationOptions()
        oDiskDestOptions.DiskFileName = sFolderIme

        oExportOptions = oRpt.ExportOptions
        With oExportOptions
            ' Set the destination type.
            .DestinationOptions = oDiskDestOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            ' Set the format type.
            .ExportFormatType = ExportFormatType.Excel
            ' Set the format options
            .FormatOptions = oExcelFormatOptions
        End With


        ' Export the file.
        oRpt.Export()

    End Sub

    ''' <summary>
    ''' Fill adds the rows to dsTek as table ImeStoredProcSub, and to an existing table of that name
    ''' if there is one. Draft printing stops after the fill; viewer, print and Excel also bind the
    ''' table to the subreport of that name, and other outputs never touch oRpt.
    ''' </summary>
    Public Sub PostSubReport(ByVal KomandaSql As SqlClient.SqlCommand, ByVal ImeStoredProcSub As String)
        iAdapt.SelectCommand = KomandaSql
        iAdapt.Fill(dsTek, ImeStoredProcSub)
        If sOutput = "P" AndAlso sDraft Then Exit Sub
        If sOutput = "E" Or sOutput = "P" Or sOutput = "XLS" Then
            oRpt.Subreports(ImeStoredProcSub).SetDataSource(dsTek.Tables(ImeStoredProcSub))
        End If
    End Sub

#Region "FORMIRAJ PARAM ARR"

    ''' <summary>
    ''' For report language "MK" nothing is collected; otherwise the names are gathered between the
    ''' PocniPolnenje and ZavrsiPolnenje calls.
    ''' </summary>
    Private Sub AnlzaParam(ByVal MoiPolinja As IzvIfc)
        If Zemi.JazikIzv = "MK" Then Exit Sub
        MoiPolinja.PocniPolnenje()
        AnalizaPolinjaReport(oRpt.ReportDefinition.Sections, MoiPolinja)
        MoiPolinja.ZavrsiPolnenje()
    End Sub
    ''' <summary>
    ''' Recurses into each subreport through OpenSubreport, so names from every nesting level land
    ''' in the one MoiPolinja; a name that occurs twice is passed to DodajPole twice.
    ''' </summary>
    Private Sub AnalizaPolinjaReport(ByVal crSections As Sections, ByVal MoiPolinja As IzvIfc)
        Dim crField As FieldObject
        Dim crReportObject As ReportObject
        Dim crReportObjects As ReportObjects
        Dim crSection As Section

        Dim crReportDocument As ReportDocument
        Dim crSubreportObject As SubreportObject
        Dim crTextObject As TextObject
        Dim crCrosstab As CrossTabObject

        For Each crSection In crSections
            crReportObjects = crSection.ReportObjects
            For Each crReportObject In crReportObjects
                Select Case crReportObject.Kind
                    Case ReportObjectKind.FieldObject 'pole
                        crField = CType(crReportObject, FieldObject)
                        MoiPolinja.DodajPole(crField.Name.ToString.Trim)
                    Case ReportObjectKind.TextObject 'labela
                        crTextObject = CType(crReportObject, TextObject)
                        MoiPolinja.DodajPole(crTextObject.Name.ToString.Trim)
                    Case ReportObjectKind.SubreportObject
                        crSubreportObject = CType(crReportObject, SubreportObject)
                        crReportDocument = crSubreportObject.OpenSubreport(crSubreportObject.SubreportName)
                        AnalizaPolinjaReport(crReportDocument.ReportDefinition.Sections, MoiPolinja)
                    Case ReportObjectKind.CrossTabObject
                        crCrosstab = CType(crReportObject, CrossTabObject)
                        Select Case crCrosstab.Kind
                            Case ReportObjectKind.FieldObject 'pole
                                crField = CType(crReportObject, FieldObject)
                                MoiPolinja.DodajPole(crField.Name.ToString.Trim)
                            Case ReportObjectKind.TextObject 'labela
                                crTextObject = CType(crReportObject, TextObject)
                                MoiPolinja.DodajPole(crTextObject.Name.ToString.Trim)
                            Case Else
                        End Select

                End Select
            Next
        Next

    End Sub
    Private Sub PostParam(ByVal MoiPolinja As IzvIfc)

        ' pvCollection is shared and is cleared before each parameter, so each ApplyCurrentValues
        ' call receives exactly one value.
        pvCollection.Clear()

        Dim crFormulaFieldDefinitions As FormulaFieldDefinitions
        Dim crFormulaFieldDefinition As FormulaFieldDefinition
        Dim crParPole As IzvIfc.PolinjaReport


        ' T, X and StXLS skip all parameter work.
        If sOutput = "E" Or sOutput = "P" Or sOutput = "G" Or sOutput = "XLS" Then
            ' Company name, address and place each take the first non-empty source: LorriBex, then
            ' TekParam, then Zemi.
            If LorriBex.TekImeFirma <> "" Then
                pdvImePret.Value = LorriBex.TekImeFirma
            ElseIf TekParam.ImePret <> "" Then
                pdvImePret.Value = TekParam.ImePret
            Else
                pdvImePret.Value = Zemi.ImePret
            End If
            pvCollection.Add(pdvImePret)
            oRpt.DataDefinition.ParameterFields("IMEPRET").ApplyCurrentValues(pvCollection)

            If LorriBex.TekAdresaFirma <> "" Then
                pdvAdresa.Value = LorriBex.TekAdresaFirma
            ElseIf TekParam.AdresaPret <> "" Then
                pdvAdresa.Value = TekParam.AdresaPret
            Else
                pdvAdresa.Value = Zemi.AdresaPret
            End If
            pvCollection.Clear()
            pvCollection.Add(pdvAdresa)
            oRpt.DataDefinition.ParameterFields("ADRESA").ApplyCurrentValues(pvCollection)
            ' For a language other than MK the code is wrapped as a marker, e.g. "EN" becomes
            ' "(*EN*)". It is appended to the place only when the place comes from TekParam or
            ' Zemi, not from LorriBex.
            Dim StranskiJazik As String = Zemi.JazikIzv
            If StranskiJazik = "MK" Then
                StranskiJazik = ""
            Else
                StranskiJazik = "(*" & StranskiJazik & "*)"
            End If
            If LorriBex.TekMestoFirma <> "" Then
                pdvSMesto.Value = LorriBex.TekMestoFirma
            ElseIf TekParam.MestoPret <> "" Then
                pdvSMesto.Value = TekParam.MestoPret & StranskiJazik
            Else
                pdvSMesto.Value = Zemi.MestoPret & StranskiJazik
            End If
            pvCollection.Clear()
            pvCollection.Add(pdvSMesto)
            oRpt.DataDefinition.ParameterFields("SMESTO").ApplyCurrentValues(pvCollection)

            ' AltBoja is recomputed only for the viewer; other outputs pass the value it already
            ' holds. RGB puts red in the low byte, e.g. (0, 0, 255) gives 16711680.
            If sOutput = "E" Then
                AltBoja = RGB(Zemi.AltRgb1, Zemi.AltRgb2, Zemi.AltRgb3)
            End If

            pdvAltBoja.Value = AltBoja
            pvCollection.Clear()
            pvCollection.Add(pdvAltBoja)
            oRpt.DataDefinition.ParameterFields("Altboja").ApplyCurrentValues(pvCollection)

            If sNslRep <> "" Then oRpt.SummaryInfo.ReportTitle = sNslRep
            ' A collected name "ii" plus sImeRep overrides sNslRep as the title, e.g. sImeRep
            ' "Promet" looks up "iiPromet".
            If MoiPolinja.NajdiPoleReportIma("ii" & sImeRep, crParPole) Then
                oRpt.SummaryInfo.ReportTitle = crParPole.Tekst
            End If

            If sKomentar <> "" Then oRpt.SummaryInfo.ReportComments = sKomentar
            If sAvtor <> "" Then oRpt.SummaryInfo.ReportAuthor = sAvtor

            crFormulaFieldDefinitions = oRpt.DataDefinition.FormulaFields
            ' An "iiVkstavki" entry replaces the text of the VkupnoStavki formula.
            If MoiPolinja.NajdiPoleReportIma("iiVkstavki", crParPole) Then
                crFormulaFieldDefinition = crFormulaFieldDefinitions.Item("VkupnoStavki")
                crFormulaFieldDefinition.Text = crParPole.Tekst
            End If

            If TekParam.P_KirLatImeArt = "L" Then FormatImeLatinica(oRpt)
            If ImaOpisi Then PopolFlaOpisi()
            FormatProred()
            If PrikVredn = "N" Then PrikaziVredn()
            ' Field formatting runs last and only for languages other than MK, the same case in
            ' which AnlzaParam collected names.
            If Zemi.JazikIzv = "MK" Then Exit Sub
            FormatPolinjaReport(oRpt.ReportDefinition.Sections, MoiPolinja)
        End If
    End Sub
#End Region
End Class
