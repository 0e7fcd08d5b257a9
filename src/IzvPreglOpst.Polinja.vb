' Adjusts a Crystal Reports document held by this form and handles the form's keyboard and button
' actions. FormatPolinjaReport walks every section and object, descending into subreports, and
' restyles the objects that an IzvIfc lookup accepts by name. It uses NajdiFont, which parses a
' settings string into the form-level crTekFont and Align. PrikaziVredn and SkrijVrednSub hide
' fields whose formula names contain certain fragments, and FormatBaranje moves or resizes two
' image fields and two text fields. Key handling depends on sOutput: "G" drives the grid and "E"
' drives the report viewer (paging, zoom, printing, closing), and the properties set that shared
' state.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports wPlata5.Konv
Imports wPlata5.SrvTxt

Partial Public Class IzvPreglOpst
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Recursive walk: for each FieldObject or TextObject whose name MoiPolinja accepts, the
    ''' matching entry supplies the font and alignment. The same routine runs again on each
    ''' subreport's sections with the same MoiPolinja. CrossTab and Chart objects are cast but left
    ''' unchanged.
    ''' </summary>
    Private Sub FormatPolinjaReport(ByVal crSections As CrystalDecisions.CrystalReports.Engine.Sections, ByVal MoiPolinja As IzvIfc)
        Dim crSection As CrystalDecisions.CrystalReports.Engine.Section
        Dim crReportObjects As CrystalDecisions.CrystalReports.Engine.ReportObjects
        Dim crReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim crFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
        Dim crTextObject As CrystalDecisions.CrystalReports.Engine.TextObject
        Dim crSubreportObject As CrystalDecisions.CrystalReports.Engine.SubreportObject
        Dim crReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Dim crCrossTabObject As CrystalDecisions.CrystalReports.Engine.CrossTabObject
        Dim crChartObject As CrystalDecisions.CrystalReports.Engine.ChartObject
        Dim TekPolinjaRep As IzvIfc.PolinjaReport

        For Each crSection In crSections
            crReportObjects = crSection.ReportObjects
            For Each crReportObject In crReportObjects
                Select Case crReportObject.Kind
                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject
                        'This line of code redirects an object that could be 
                        'a field (one of several ReportObject types) into a 
                        'strongly-typed FieldObject that you can work with. 
                        crFieldObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                        ' Only objects whose name the lookup accepts are touched; every other
                        ' object keeps its design-time format.
                        If MoiPolinja.NajdiPoleReportIma(crFieldObject.Name.ToString, TekPolinjaRep) Then
                            ' NajdiFont changes crTekFont and Align only when the entry's Font
                            ' string is non-empty. With an empty string, this object gets whatever
                            ' font and alignment were set last, possibly from a previously matched
                            ' object.
                            NajdiFont(TekPolinjaRep)
                            crFieldObject.ApplyFont(crTekFont)
                            crFieldObject.ObjectFormat.HorizontalAlignment = Align
                        End If
                    Case CrystalDecisions.Shared.ReportObjectKind.TextObject
                        'This line of code redirects an object that could be a TextObject (one of several ReportObject types) 
                        'into a strongly-typed TextObject that you can work with. 
                        crTextObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.TextObject)

                        If MoiPolinja.NajdiPoleReportIma(crTextObject.Name.ToString, TekPolinjaRep) Then
                            ' The text is replaced before the font is applied, so the new text
                            ' appears in the entry's font.
                            crTextObject.Text = TekPolinjaRep.Tekst
                            NajdiFont(TekPolinjaRep)
                            crTextObject.ApplyFont(crTekFont)
                            crTextObject.ObjectFormat.HorizontalAlignment = Align
                        End If
                    Case CrystalDecisions.Shared.ReportObjectKind.SubreportObject
                        'This line of code redirects an object that could be a SubreportObject (one of several ReportObject types) 
                        'into a strongly-typed SubreportObject that you can work with. 
                        crSubreportObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.SubreportObject)
                        ' The subreport is opened by its own name, and its definition is formatted
                        ' with the same rules as the main report.
                        crReportDocument = crSubreportObject.OpenSubreport(crSubreportObject.SubreportName)

                        FormatPolinjaReport(crReportDocument.ReportDefinition.Sections, MoiPolinja)
                    Case CrystalDecisions.Shared.ReportObjectKind.CrossTabObject
                        'This line of code redirects an object that could be a CrossTabObject 
                        'into a strongly-typed CrossTabObject object. 
                        crCrossTabObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.CrossTabObject)
                    Case CrystalDecisions.Shared.ReportObjectKind.ChartObject
                        'This line of code redirects an object that could be a ChartObject (one of several ReportObject types) 
                        'into a strongly-typed ChartObject object that you can work with.
                        crChartObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.ChartObject)
                End Select
            Next
        Next

    End Sub
    ''' <summary>
    ''' Parses a comma-separated "name,size,style,align" string into crTekFont and Align. For
    ''' example, "Arial,10,B,R" gives a 10-point bold Arial font with right alignment. At least four
    ''' parts are needed, because indexes 2 and 3 are read.
    ''' </summary>
    Private Sub NajdiFont(ByVal TekPole As IzvIfc.PolinjaReport)
        Dim iks() As String
        ReDim iks(10)
        Dim Bold As System.Drawing.FontStyle

        ' An empty Font string leaves both crTekFont and Align as they were.
        If TekPole.Font <> "" Then
            iks = Split(TekPole.Font, ",")
            If iks(2) = "B" Then
                Bold = System.Drawing.FontStyle.Bold
            ElseIf iks(2) = "I" Then
                Bold = System.Drawing.FontStyle.Italic
            ElseIf iks(2) = "U" Then
                Bold = System.Drawing.FontStyle.Underline
            Else
                Bold = System.Drawing.FontStyle.Regular
            End If
            ' Alignment codes: R is right and L is left. Any other value, including an empty one,
            ' centres the text.
            If iks(3) = "R" Then
                Align = CrystalDecisions.Shared.Alignment.RightAlign
            ElseIf iks(3) = "L" Then
                Align = CrystalDecisions.Shared.Alignment.LeftAlign
            Else
                Align = CrystalDecisions.Shared.Alignment.HorizontalCenterAlign
            End If
            ' Only one font is held at a time, so the previous font is released before the new one
            ' replaces it.
            If crTekFont IsNot Nothing Then crTekFont.Dispose()
            ' The size text is converted with Convert.ToSingle under the current culture. The face
            ' name is taken exactly as written.
            crTekFont = New System.Drawing.Font(iks(0), Convert.ToSingle(iks(1)), Bold)
        End If
    End Sub

    ''' <summary>
    ''' Suppresses every field in oRpt whose lower-cased formula name contains one of the listed
    ''' fragments. For example, a formula named "VredNeto" becomes "vredneto", which matches
    ''' "*vred*", so the field is hidden. Subreports are handed to SkrijVrednSub, which applies the
    ''' same list. Any change to the list must be made in both places.
    ''' </summary>
    Private Sub PrikaziVredn()
        Dim crSections As CrystalDecisions.CrystalReports.Engine.Sections
        Dim crSection As CrystalDecisions.CrystalReports.Engine.Section
        Dim crReportObjects As CrystalDecisions.CrystalReports.Engine.ReportObjects
        Dim crReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim crFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject
        Dim crSubreportObject As CrystalDecisions.CrystalReports.Engine.SubreportObject
        Dim crReportDocument As CrystalDecisions.CrystalReports.Engine.ReportDocument

        crSections = oRpt.ReportDefinition.Sections
        For Each crSection In crSections
            crReportObjects = crSection.ReportObjects
            For Each crReportObject In crReportObjects
                Select Case crReportObject.Kind
                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject
                        crFieldObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                        ' In Like patterns, "_" is a literal character, so "*vr_*" matches only
                        ' names containing "vr_". Suppression only hides the field; the data is
                        ' still read.
                        If (crFieldObject.DataSource.FormulaName.ToLower Like "*vred*") OrElse (crFieldObject.DataSource.FormulaName.ToLower Like "*cen*") _
                               OrElse (crFieldObject.DataSource.FormulaName.ToLower Like "*razl*") OrElse (crFieldObject.DataSource.FormulaName.ToLower Like "*vr_*") _
                               OrElse (crFieldObject.DataSource.FormulaName.ToLower Like "*vrnab*") OrElse (crFieldObject.DataSource.FormulaName.ToLower Like "*vrprod*") _
                               OrElse (crFieldObject.DataSource.FormulaName.ToLower Like "*vk_*") Then
                            crFieldObject.ObjectFormat.EnableSuppress = True
                        End If
                    ' Cross-tabs are deliberately left as they are.
                    Case CrystalDecisions.Shared.ReportObjectKind.CrossTabObject
                    Case CrystalDecisions.Shared.ReportObjectKind.SubreportObject

                        crSubreportObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.SubreportObject)
                        ' Each subreport is opened and searched one level deep. SkrijVrednSub
                        ' looks only at FieldObjects and does not open any further subreport
                        ' objects.
                        crReportDocument = crSubreportObject.OpenSubreport(crSubreportObject.SubreportName)
                        SkrijVrednSub(crReportDocument.ReportDefinition.Sections)
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Uses the same matching rules as PrikaziVredn, applied to the sections of one subreport. Only
    ''' FieldObjects are checked.
    ''' </summary>
    Private Sub SkrijVrednSub(ByVal crSubSections As CrystalDecisions.CrystalReports.Engine.Sections)
        For Each crSubSection As CrystalDecisions.CrystalReports.Engine.Section In crSubSections
            For Each crSubObject As CrystalDecisions.CrystalReports.Engine.ReportObject In crSubSection.ReportObjects
                If crSubObject.Kind = CrystalDecisions.Shared.ReportObjectKind.FieldObject Then
                    Dim crSubField As CrystalDecisions.CrystalReports.Engine.FieldObject = CType(crSubObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                    Dim ime As String = crSubField.DataSource.FormulaName.ToLower
                    If (ime Like "*vred*") OrElse (ime Like "*cen*") OrElse (ime Like "*razl*") OrElse (ime Like "*vr_*") _
                           OrElse (ime Like "*vrnab*") OrElse (ime Like "*vrprod*") OrElse (ime Like "*vk_*") Then
                        crSubField.ObjectFormat.EnableSuppress = True
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Positions the "slikagore" and "slikadolu" image fields, matched by data source name, and the
    ''' "tekstgore" and "tekstdolu" fields, matched by object name. A value is applied only when it
    ''' is greater than zero, so 0 keeps the designer's value. For example, passing SirSlikaGore =
    ''' 2000 with all other values 0 changes only that image's width. Only the main report's
    ''' sections are visited.
    ''' </summary>
    Public Sub FormatBaranje(ByVal SlikaGoreX As Integer, ByVal SlikaGoreY As Integer, ByVal SlikaDoluX As Integer, _
                             ByVal SlikaDoluY As Integer, ByVal TekstGoreX As Integer, ByVal TekstGoreY As Integer, _
                             ByVal TekstDoluX As Integer, ByVal TekstDoluY As Integer, ByVal SirSlikaGore As Integer, _
                             ByVal VisSlikaGore As Integer, ByVal SirSlikaDolu As Integer, ByVal VisSlikaDolu As Integer)
        Dim crSections As CrystalDecisions.CrystalReports.Engine.Sections
        Dim crSection As CrystalDecisions.CrystalReports.Engine.Section
        Dim crReportObjects As CrystalDecisions.CrystalReports.Engine.ReportObjects
        Dim crReportObject As CrystalDecisions.CrystalReports.Engine.ReportObject
        Dim crBlobFieldObject As CrystalDecisions.CrystalReports.Engine.BlobFieldObject
        Dim crFieldObject As CrystalDecisions.CrystalReports.Engine.FieldObject

        crSections = oRpt.ReportDefinition.Sections
        For Each crSection In crSections
            crReportObjects = crSection.ReportObjects
            For Each crReportObject In crReportObjects
                Select Case crReportObject.Kind
                    Case CrystalDecisions.Shared.ReportObjectKind.BlobFieldObject
                        crBlobFieldObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.BlobFieldObject)
                        ' Images are matched by their DataSource name, not by their object name as
                        ' the text fields are below.
                        If crBlobFieldObject.DataSource.Name.ToLower = "slikagore" Then
                            If VisSlikaGore > 0 Then
                                crBlobFieldObject.Height = VisSlikaGore
                            End If
                            If SirSlikaGore > 0 Then
                                crBlobFieldObject.Width = SirSlikaGore
                            End If
                            If SlikaGoreX > 0 Then
                                crBlobFieldObject.Left = SlikaGoreX
                            End If
                            If SlikaGoreY > 0 Then
                                crBlobFieldObject.Top = SlikaGoreY
                            End If
                        ElseIf crBlobFieldObject.DataSource.Name.ToLower = "slikadolu" Then
                            If VisSlikaDolu > 0 Then
                                crBlobFieldObject.Height = VisSlikaDolu
                            End If
                            If SirSlikaDolu > 0 Then
                                crBlobFieldObject.Width = SirSlikaDolu
                            End If
                            If SlikaDoluX > 0 Then
                                crBlobFieldObject.Left = SlikaDoluX
                            End If
                            If SlikaDoluY > 0 Then
                                crBlobFieldObject.Top = SlikaDoluY
                            End If
                        End If
                    ' Only FieldObjects are moved, and only their Top and Left are changed. A
                    ' TextObject with one of these names is not affected, and the text fields are
                    ' never resized.
                    Case CrystalDecisions.Shared.ReportObjectKind.FieldObject
                        crFieldObject = CType(crReportObject, CrystalDecisions.CrystalReports.Engine.FieldObject)
                        If crFieldObject.Name.ToLower = "tekstgore" Then
                            If TekstGoreY > 0 Then
                                crFieldObject.Top = TekstGoreY
                            End If
                            If TekstGoreX > 0 Then
                                crFieldObject.Left = TekstGoreX
                            End If
                        ElseIf crFieldObject.Name.ToLower = "tekstdolu" Then
                            If TekstDoluY > 0 Then
                                crFieldObject.Top = TekstDoluY
                            End If
                            If TekstDoluX > 0 Then
                                crFieldObject.Left = TekstDoluX
                            End If
                        End If

                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' KeyPreview lets the form receive key events before the focused child control does, which
    ''' Preview_KeyUp depends on.
    ''' </summary>
    Private Sub IzvPreglOpst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
    End Sub

    ''' <summary>
    ''' Maps keys to actions according to sOutput. In "G" mode, ForsPaint(False) runs on every key
    ''' release, and F10 is handled first and ends the handler. Escape closes the form in any mode.
    ''' All other actions are tied to the "E" or "G" mode in one ElseIf chain, so only the first
    ''' matching branch runs.
    ''' </summary>
    Private Sub Preview_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If sOutput = "G" Then
            ForsPaint(False)
            If e.KeyCode = Keys.F10 Then
                ' F10 with an empty search box only focuses the box; otherwise it runs
                ' CistoPrebaraj with the text already entered.
                If txtSearch.Text.Trim = "" Then
                    txtSearch.Focus()
                Else
                    CistoPrebaraj()
                End If
                e.Handled = True
                Exit Sub
            End If
        End If

        Try
            If e.KeyCode = Keys.Escape Or (sOutput = "E" And e.KeyCode = Keys.NumPad0) Then
                e.Handled = True
                Me.Close()
            ElseIf (sOutput = "E" And (e.KeyCode = Keys.P Or e.KeyCode = Keys.Multiply)) Then
                bImaAltPrn = False
                If DraftDali = True And Not IsNothing(bRutinaPecatiDraft) Then
                    PecatiCistoNaPrn(sOutput)
                Else
                    sPrn = DajPrinter()
                    If sPrn.Trim <> "" Then
                        oRpt.PrintOptions.PrinterName = sPrn
                    ElseIf sCustomPrn <> "" Then
                        oRpt.PrintOptions.PrinterName = sCustomPrn

                    End If
                    If sPaperFormat <> "" Then
                        ' The printer is chosen first, because DajPaperID looks up the paper for
                        ' PrintOptions.PrinterName. A non-empty PaperFormat wins over
                        ' Zemi.DefPaperSize, which knows only "FanFold" and "A4".
                        oRpt.PrintOptions.PaperSize = CType(DajPaperID(oRpt.PrintOptions.PrinterName, sPaperFormat), PaperSize)
                        'Ja zema vrednosta za Paper size i ja zema vek definiranata 
                    ElseIf Zemi.DefPaperSize <> "" Then
                        If Zemi.DefPaperSize = "FanFold" Then
                            oRpt.PrintOptions.PaperSize = PaperSize.PaperFanfoldStdGerman
                        ElseIf Zemi.DefPaperSize = "A4" Then
                            oRpt.PrintOptions.PaperSize = PaperSize.PaperA4
                        End If
                    End If
                    ' Start and end pages of 0 print the whole report, collated, in bKolkuKopii
                    ' copies.
                    oRpt.PrintToPrinter(bKolkuKopii, True, 0, 0)
                End If


            ElseIf (sOutput = "E" And e.KeyCode = Keys.F3 And e.Alt) Then
                bImaAltPrn = True

                If DraftDali = True And Not IsNothing(bRutinaPecatiDraft) Then
                    PecatiCistoNaPrn(sOutput)
                Else
                    sPrn = DajPrinter()

                    If sPrn.Trim <> "" Then
                        oRpt.PrintOptions.PrinterName = sPrn
                    ElseIf sCustomPrn <> "" Then
                        oRpt.PrintOptions.PrinterName = sCustomPrn

                    End If

                    If sPaperFormat <> "" Then
                        oRpt.PrintOptions.PaperSize = CType(DajPaperID(oRpt.PrintOptions.PrinterName, sPaperFormat), PaperSize)
                        'Ja zema vrednosta za Paper size i ja zema vek definiranata 
                    ElseIf Zemi.DefPaperSize <> "" Then
                        If Zemi.DefPaperSize = "FanFold" Then
                            oRpt.PrintOptions.PaperSize = PaperSize.PaperFanfoldStdGerman
                        ElseIf Zemi.DefPaperSize = "A4" Then
                            oRpt.PrintOptions.PaperSize = PaperSize.PaperA4
                        End If
                    End If

                    oRpt.PrintToPrinter(bKolkuKopii, True, 0, 0)
                End If
                bImaAltPrn = False
            ElseIf sOutput = "E" And e.KeyCode = Keys.Next Then ' PageDown
                Dim NovaStr As Integer
                ' The page number is one more than the current page; for example, from page 3 the
                ' viewer is asked for page 4. Scrolling to lblGore then shows the top of the new
                ' page.
                NovaStr = crViewer.GetCurrentPageNumber + 1
                crViewer.ShowNthPage(NovaStr)
                crViewer.ScrollControlIntoView(lblGore)
            ElseIf sOutput = "E" And e.KeyCode = Keys.Prior Then ' PageUp
                Dim NovaStr As Integer
                NovaStr = crViewer.GetCurrentPageNumber - 1
                crViewer.ShowNthPage(NovaStr)
                crViewer.ScrollControlIntoView(lblGore)
            ElseIf sOutput = "E" And e.KeyCode = Keys.End Then
                ' End and Home jump to the last and first page and then scroll back to the top
                ' label.
                crViewer.ShowLastPage()
                crViewer.ScrollControlIntoView(lblGore)
            ElseIf sOutput = "E" And e.KeyCode = Keys.Home Then
                crViewer.ShowFirstPage()
                crViewer.ScrollControlIntoView(lblGore)
            ElseIf sOutput = "E" And e.KeyCode = Keys.Add Then
                ' Zoom changes in steps of 10 in the shared ZoomProc, for example from 100 to 110.
                ' No limit is checked here.
                ZoomProc = ZoomProc + 10
                crViewer.Zoom(ZoomProc)
            ElseIf sOutput = "E" And e.KeyCode = Keys.Subtract Then
                ZoomProc = ZoomProc - 10
                crViewer.Zoom(ZoomProc)
            ElseIf sOutput = "E" And e.KeyCode = Keys.Down Then
                ' Up and Down arrows scroll to the top and bottom labels instead of moving line by
                ' line.
                crViewer.ScrollControlIntoView(lblDolu)
            ElseIf sOutput = "E" And e.KeyCode = Keys.Up Then
                crViewer.ScrollControlIntoView(lblGore)
            ElseIf sOutput = "G" Then
                If e.KeyCode = Keys.F8 Or e.KeyCode = Keys.F3 Then
                    SprovediPotvrda()
                    Refreshiraj()
                    dgIzv.Invalidate()
                    Application.DoEvents()
                End If
            ElseIf sOutput = "E" And e.KeyCode = Keys.I Then
                ' Shows which report file, stored procedure and subreport procedures are behind
                ' the current output.
                MsgBox(sImeRep & ".rpt" & vbCrLf & ObjVoStr(sImeStProc) & vbCrLf & SiteSubRepProc.Trim)
            End If
        Catch ex As Exception
            ' Any error from a key action is shown in a message and not rethrown, so the form
            ' stays open.
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The value decides how keys are handled: "G" for grid mode and "E" for the report viewer. Any
    ''' other value leaves only Escape active.
    ''' </summary>
    Public Property OutPutNa() As String 'Prefrluvawe /pecatewe na klavijatura
        Get
            Return sOutput
        End Get
        Set(ByVal Value As String)
            sOutput = Value
        End Set
    End Property

    ''' <summary>
    ''' Draft printing also needs RutinaPecatiDraft to be set; DraftDali alone does not change the
    ''' print path.
    ''' </summary>
    Public Property DraftDali() As Boolean
        Get
            Return sDraft
        End Get
        Set(ByVal Value As Boolean)
            sDraft = Value
        End Set
    End Property

    ''' <summary>
    ''' If this is never set, the draft routine stays Nothing, and printing always uses the report's
    ''' own PrintToPrinter.
    ''' </summary>
    Public WriteOnly Property RutinaPecatiDraft As DraftPecati
        Set(ByVal Value As DraftPecati)
            bRutinaPecatiDraft = Value
        End Set
    End Property

    Public WriteOnly Property RutinaSpecTxtIzv As SpecStaviVoTxt
        Set(value As SpecStaviVoTxt)
            bRutinaSpecTxtIzv = value
        End Set
    End Property

    Public Property Orientacija() As String
        Get
            Return sOrientation
        End Get
        Set(ByVal Value As String)
            sOrientation = Value
        End Set
    End Property
    ''' <summary>
    ''' A non-empty value is converted to a paper id for whichever printer was chosen, and it takes
    ''' precedence over the default paper size.
    ''' </summary>
    Public Property PaperFormat() As String
        Get
            Return sPaperFormat
        End Get
        Set(ByVal Value As String)
            sPaperFormat = Value
        End Set
    End Property
    ''' <summary>
    ''' Used only when DajPrinter returns a blank name.
    ''' </summary>
    Public Property CustomPrn() As String
        Get
            Return sCustomPrn
        End Get
        Set(ByVal Value As String)
            sCustomPrn = Value
        End Set
    End Property

    Public Property Prored() As String
        Get
            Return sProred
        End Get
        Set(ByVal Value As String)
            sProred = Value
        End Set
    End Property

    Public Property AltBojaRed() As Integer
        Get
            Return AltBoja
        End Get
        Set(ByVal Value As Integer)
            AltBoja = Value
        End Set
    End Property

    ''' <summary>
    ''' Errors from CistoPecatiOdGrid are shown but do not stop the follow-up steps. The grid is
    ''' refreshed, repainted and focused again in every case.
    ''' </summary>
    Private Sub btnPecati_Click(ByVal sender As Object, e As System.EventArgs) Handles btnPecati.Click
        Try
            CistoPecatiOdGrid(wPlata5.DaNe.Da)
        Catch exp As Exception
            MessageBox.Show(exp.Message)
        End Try
        Refreshiraj()
        dgIzv.Invalidate()
        Application.DoEvents()
        Me.BringToFront()
        dgIzv.Focus()
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        Try
            ' Same sequence as btnPecati_Click, but CistoPecatiOdGrid receives DaNe.Ne instead of
            ' DaNe.Da.
            CistoPecatiOdGrid(wPlata5.DaNe.Ne)
        Catch exp As Exception
            MessageBox.Show(exp.Message)
        End Try
        Refreshiraj()
        dgIzv.Invalidate()
        Application.DoEvents()
        Me.BringToFront()
        dgIzv.Focus()
    End Sub

End Class
