' Sets up the report grid and turns its bound table into printed, previewed or Excel output.
' GridSredi creates bDataGridIfc and loads the column parameters into it. It can expand a
' crosstab, wires each column style's events and fonts, runs the calculations, and binds the grid
' to one table, which it stores in TabelaZaLW. The print and Excel routines read
' bDataGridIfc.KoloniZaLW and TabelaZaLW, so GridSredi must run before them. Row-click,
' function-key and confirmation handlers show a busy window around overridable hooks; their base
' versions only show a message or do nothing.
Option Strict Off
Option Explicit On 

Partial Public Class IzvPreglOpst
    Inherits System.Windows.Forms.Form

    ' Print parametri

    ' Listview parametri

    Private Sub CistoPecatiOdGrid(ByVal Pecati As DaNe)

        ' ListView-to
        Dim Lw As New ListView
        Dim cc As ColumnHeader

        ' Matrici
        Dim stavki() As String
        Dim fantFont() As System.Drawing.Font

        Dim dgc As DataColumn
        Dim RowNov As DataRow
        Dim cls As ListViewItem
        Dim DtZaOrder As DataTable
        Dim TypeKolona As Type, TypeKolonaX As Type
        TypeKolona = GetType(String)
        DtZaOrder = New DataTable("ZaPrint")

        Dim brNaKol, t1 As Integer
        Dim t As Integer, r As Integer

        Dim RowTmp As DataRow

        Dim cu As DataColumn
        Dim FontTochki As Integer
        Dim RowDT As DataRow
        Dim FontBas As Integer

        ' Prepechkuva
        Const cSiFont As Int32 = 8

        ' Grid column widths are scaled by this factor for the printed page. For example, a grid
        ' width of 100 becomes a header width of 70.
        Const KorekcijaSirKol As Double = 0.7

        ' Definiraj gi kolonite
        Dim i As Integer, j As Integer

        ' Walks the configured columns in their configured order. Each entry that matches a column
        ' of TabelaZaLW (compared without case) adds one typed column to DtZaOrder and one header
        ' to Lw. Entries with no match add nothing.
        For j = 0 To bDataGridIfc.KoloniZaLW.Length - 1
            ' The grid style at position j+1 is paired with configured column j, so the grid
            ' styles are one position ahead of KoloniZaLW.
            bDataGridIfc.KoloniZaLW(j).Sirina = Konv.ObjVoInt(dgIzv.TableStyles(0).GridColumnStyles(j + 1).Width * KorekcijaSirKol)
            For i = 0 To TabelaZaLW.Columns.Count - 1
                dgc = TabelaZaLW.Columns(i)
                If bDataGridIfc.KoloniZaLW(j).KolonaID.ToLower = dgc.ColumnName.ToLower Then
                    ' The type code chooses the column type: "N" gives Decimal, "D" and "DT" give
                    ' Date, and any other code gives String. The rows below are formatted
                    ' according to this type.
                    If bDataGridIfc.KoloniZaLW(j).TipNaKolona = "N" Then
                        TypeKolona = GetType(Decimal)
                    ElseIf bDataGridIfc.KoloniZaLW(j).TipNaKolona = "D" Then
                        TypeKolona = GetType(Date)
                    ElseIf bDataGridIfc.KoloniZaLW(j).TipNaKolona = "DT" Then
                        TypeKolona = GetType(Date)
                    Else
                        TypeKolona = GetType(String)
                    End If

                    With DtZaOrder.Columns
                        .Add(dgc.ColumnName, TypeKolona)  ' Ima ista lista
                    End With
                    cc = New ColumnHeader
                    cc.Text = bDataGridIfc.KoloniZaLW(j).ImeKolona
                    cc.Width = bDataGridIfc.KoloniZaLW(j).Sirina
                    If bDataGridIfc.KoloniZaLW(j).Align = HorizontalAlignment.Right Then
                        cc.TextAlign = HorizontalAlignment.Right
                    End If
                    Lw.Columns.Add(cc)
                    ' Stops at the first match, so a configured column is added at most once even
                    ' if several source columns match it.
                    GoTo nxtcol
                End If
            Next
nxtcol:
        Next

        ' Polna od template
        For r = 0 To TabelaZaLW.Rows.Count - 1
            RowTmp = TabelaZaLW.Rows(r)
            RowNov = DtZaOrder.NewRow
            For Each cu In DtZaOrder.Columns
                RowNov(cu.ColumnName) = RowTmp(cu.ColumnName)
            Next
            DtZaOrder.Rows.Add(RowNov)
        Next

        ' Font-ovi
        t1 = DtZaOrder.Rows.Count
        brNaKol = DtZaOrder.Columns.Count
        ' Font for column i is taken from KoloniZaLW(i), which matches DtZaOrder column i only
        ' when every configured column found a match above.
        ReDim stavki(brNaKol)
        ReDim fantFont(brNaKol)
        FontBas = cSiFont
        ' The base size is 8 points plus ZgolFontTocki, a value that is passed ByRef into
        ' NajdiGridParam in GridSredi. With an offset of 2, the cells print at 10 points and the
        ' title at 11 points bold.
        FontTochki = ZgolFontTocki
        For i = 0 To brNaKol - 1
            fantFont(i) = New System.Drawing.Font(bDataGridIfc.KoloniZaLW(i).ImeFont, FontBas + FontTochki)
        Next

        ' Prolistaj
        For r = 0 To t1 - 1
            ' Vo niza - InfoVoRed
            RowDT = DtZaOrder.Rows(r)
            For t = 0 To brNaKol - 1
                TypeKolonaX = DtZaOrder.Columns(t).DataType
                ' Nulls print as blank text. Decimal zero also prints as blank.
                If RowDT.Item(t) Is DBNull.Value Then
                    stavki(t) = ""
                ElseIf TypeKolonaX Is GetType(Decimal) Then
                    If Konv.ObjVoDec(RowDT(t)) = 0 Then
                        stavki(t) = ""
                    ElseIf bDataGridIfc.KoloniZaLW(t).FormatStr <> "" Then
                        stavki(t) = Format(Konv.ObjVoDec(RowDT(t)), bDataGridIfc.KoloniZaLW(t).FormatStr)
                    Else
                        ' With no format string from the column settings, numbers get at least one
                        ' integer digit and exactly two decimals. For example, 1234.5 prints as
                        ' 1234.50.
                        stavki(t) = Format(Konv.ObjVoDec(RowDT(t)), "############0.00")
                    End If
                ElseIf TypeKolonaX Is GetType(Date) Then
                    If IsDate(RowDT(t)) Then
                        ' Dates print as two-digit day, two-digit month and four-digit year,
                        ' separated by dots, with no time part, even for "DT" columns.
                        stavki(t) = Format(Konv.ObjVoDate(RowDT(t)), "dd.MM.yyyy")
                    End If
                Else
                    stavki(t) = RowDT(t).ToString
                End If
            Next
            cls = New ListViewItem(stavki)
            Lw.Items.Add(cls)

            ' Sets each cell's font after the item is added to the list, using the per-column
            ' fonts built above.
            For t = 0 To brNaKol - 1
                cls.SubItems(t).Font = fantFont(t)
            Next
        Next
        Dim LWprt As ListViewPrint
        LWprt = New ListViewPrint(Lw)
        LWprt.TitleFont = New Font(fontTek, FontBas + FontTochki + 1, FontStyle.Bold)
        LWprt.NslKoloniFont = New Font(fontTek, FontBas + FontTochki)
        ' The header line is the current company's name, address and place joined with ", ".
        LWprt.ImePret = TekParam.ImePret.Trim & ", " & TekParam.AdresaPret.Trim & ", " & TekParam.MestoPret
        LWprt.ReportTitle = NslRepLW
        LWprt.ReportOpis = lblNaslovGrid1.Text.Trim
        LWprt.ReportOpisD = lblNaslovGrid2.Text.Trim

        Dim PrnOk As Boolean
        ' Preview is shown only when PageSetUp returns True, so cancelling page setup shows
        ' nothing.
        If Pecati = DaNe.Ne Then
            PrnOk = LWprt.PageSetUp
            If PrnOk Then LWprt.PrintPreview()
        Else
            LWprt.PrintGrid()
        End If

    End Sub

    ''' <summary>
    ''' Turns grid navigation off while the export runs, and any exception is shown as a message
    ''' box. Afterwards navigation is turned back on, and the grid is refreshed, repainted and given
    ''' focus again.
    ''' </summary>
    Private Sub btnExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExcel.Click
        dgIzv.DozvoliNavigacija = False
        Try
            CistoExportExcelOdGrid()
        Catch exc As Exception
            MessageBox.Show(exc.Message)
        End Try
        dgIzv.DozvoliNavigacija = True

        PocetnoRefreshiraj()
        ForsPaint(True)
        System.Windows.Forms.Application.DoEvents()
        Me.BringToFront()
        dgIzv.Focus()
    End Sub

    ''' <summary>
    ''' Any exception from setting the grid's ForsPaint flag is swallowed, so a failed repaint
    ''' request never stops the caller.
    ''' </summary>
    Private Sub ForsPaint(ByVal wFors As Boolean)
        Try
            dgIzv.ForsPaint = wFors
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same typed copy of the visible columns as the print routine and hands it to the
    ''' Excel generator. The configured column captions are collected in the same order to serve as
    ''' headings.
    ''' </summary>
    Private Sub CistoExportExcelOdGrid()

        Dim dgc As DataColumn
        Dim RowNov As DataRow
        Dim DtZaOrder As DataTable
        Dim TypeKolona As Type
        TypeKolona = GetType(String)

        ' Lista
        Dim macImenaKol As New System.Collections.ArrayList
        Dim brKol As Integer, brRed As Integer
        Dim RowTmp As DataRow

        DtZaOrder = New DataTable("ExpExcel")

        Dim cu As DataColumn

        ' Definiraj gi kolonite
        Dim i As Integer, j As Integer

        For j = 0 To bDataGridIfc.KoloniZaLW.Length - 1
            For i = 0 To TabelaZaLW.Columns.Count - 1
                dgc = TabelaZaLW.Columns(i)
                If bDataGridIfc.KoloniZaLW(j).KolonaID.ToLower = dgc.ColumnName.ToLower Then
                    If bDataGridIfc.KoloniZaLW(j).TipNaKolona = "N" Then
                        TypeKolona = GetType(Decimal)
                    ElseIf bDataGridIfc.KoloniZaLW(j).TipNaKolona = "D" Then
                        TypeKolona = GetType(Date)
                    ElseIf bDataGridIfc.KoloniZaLW(j).TipNaKolona = "DT" Then
                        TypeKolona = GetType(Date)
                    Else
                        TypeKolona = GetType(String)
                    End If

                    ' Captions are added only for matched columns, so macImenaKol and the
                    ' DtZaOrder columns stay in step by index.
                    macImenaKol.Add(bDataGridIfc.KoloniZaLW(j).ImeKolona)
                    With DtZaOrder.Columns
                        .Add(dgc.ColumnName, TypeKolona)  ' Ima ista lista
                    End With
                    GoTo nxtcol
                End If
            Next
nxtcol:
        Next

        ' Proveri ja brojkata
        brKol = macImenaKol.Count
        ' Checks the size limits before copying any rows. More than 253 columns or 65500 rows
        ' shows a message with the count, and nothing is exported.
        If brKol > 253 Then
            Msg.Kazi("mnogu-kol-excel", " (" & brKol.ToString & ")")
            Exit Sub
        End If
        brRed = TabelaZaLW.Rows.Count
        If brRed > 65500 Then
            Msg.Kazi("mnogu-red-excel", " (" & brRed.ToString & ")")
            Exit Sub
        End If

        ' Polna od template
        For Each RowTmp In TabelaZaLW.Rows
            RowNov = DtZaOrder.NewRow
            For Each cu In DtZaOrder.Columns
                RowNov(cu.ColumnName) = RowTmp(cu.ColumnName)
            Next
            DtZaOrder.Rows.Add(RowNov)
        Next

        ' Ispratipodatoci na Excel
        If DtZaOrder.Rows.Count > 0 Then
            Dim DSex As New DataSet
            DSex.Tables.Add(DtZaOrder)
            Dim excGenC2 As New OfficeExcel.ExcelGenerator
            ' Passes the company header, both grid title labels, the report title and the start
            ' cell "A5" along with the data.
            excGenC2.CreateExcePregl(DSex, macImenaKol, TekParam.ImePret.Trim & ", " & TekParam.AdresaPret.Trim & ", " & TekParam.MestoPret, lblNaslovGrid1.Text.Trim, NslRepLW, lblNaslovGrid2.Text.Trim, "A5")
        End If

    End Sub

    Private Sub btnTxt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTxt.Click
        ' Writes the current dataset to text through a save dialog, using the name of its first
        ' table. Both optional arguments are passed as Nothing.
        PecVoTxtSoSaveDialog(dsTek.Tables(0).TableName, dsTek, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Forces the output mode to "P" for one run of Startuvaj, then restores the mode the caller
    ''' passed in.
    ''' </summary>
    Private Sub PecatiCistoNaPrn(ByVal wBeseOutput As String)
        sOutput = "P"
        Startuvaj()
        sOutput = wBeseOutput
    End Sub

    ''' <summary>
    ''' Loads the column parameters, prepares the column styles, runs the calculations and binds
    ''' dgIzvSega to one table of dsSega. It returns False, after the parameter error message when
    ''' an exception occurs, if the parameters cannot be loaded. acIdSumi comes back filled by
    ''' IzvrsiPresmetki.
    ''' </summary>
    Private Function GridSredi(ByVal dsSega As DataSet, ByVal dgIzvSega As NasDataGrid, ByVal sImeProc As String, _
    ByVal acSpremniVrednosti() As Object, ByVal SufiksXml As String, ByVal FiltSredi As FilterTabela, ByVal xSkrati1Grupi As Boolean, ByRef acIdSumi() As String) As Boolean
        Dim dgp As New DataGridTableStyle, dgc As DataGridMojColumnStyle
        Dim tiCopy As Int32
        Dim ImaKoloni As String, CrTab As String, IdGrupOp As String, ImeKolonaSoZemiMakSir As String, _
        IzrazNaKolona As String, StrIzrazNaKolona As String, MakSirGrupi As String, ZapisNaSpisok As String, _
        ColWidth As String, SubTotOpc As String, UslovNFK As String, OpcPodredena As String, AcPodredenAfter As String, _
        IdPageBreakFooter As String, DgKoloniNemaTotal As String, MakSirKolStr As String, NasloviPodred As String, _
        Proverka3 As String, xFontIme As String, DoKolkuSeProsiruvaPrviPat As String, imeKolIme As String
        Dim acRekapIzv() As DataGridIfc.RekapIzv
        Dim EndOfPocnariSoId As Integer
        Dim wFontGrid As NasDataGrid.FontGrid
        Const tiBr As System.Int32 = 11
        Dim FontIme As String

        tiCopy = tiBr
        gTabelata = dsSega.Tables(sImeProc)
        dgIzv.RowHeadersVisible = False
        ' Sets the form font to 11 points before measuring, because NajdiProsSirChar measures
        ' characters in the form's font.
        Me.Font = New Font(fontTek, tiCopy)

        Dim fontNumericX As New Font(fontTekNum, tiCopy)
        Dim siCharX As Integer = NajdiProsSirChar(Me)

        bDataGridIfc = New DataGridIfc
        Dim sImeParamKol As String
        Try
            ' Works out the parameter set name. If SufiksXml contains "udf_", that text is removed
            ' from it, so "udf_Abc" gives "Abc". An empty suffix uses the procedure name alone.
            ' Otherwise the two are joined with "_", so procedure "P" and suffix "A" give "P_A".
            If InStr(SufiksXml, "udf_") > 0 Then
                sImeParamKol = Replace(SufiksXml, "udf_", "", 1)
            ElseIf SufiksXml = "" Then
                sImeParamKol = sImeProc
            Else
                sImeParamKol = sImeProc & "_" & SufiksXml
            End If
            If Not bDataGridIfc.NajdiGridParam(gTabelata, sImeParamKol, dgp, siCharX, dgIzvSega, _
               IdGrupOp, ImeKolonaSoZemiMakSir, CrTab, IzrazNaKolona, StrIzrazNaKolona, _
               MakSirGrupi, ZapisNaSpisok, ColWidth, SubTotOpc, UslovNFK, _
               ImaKoloni, OpcPodredena, AcPodredenAfter, IdPageBreakFooter, DgKoloniNemaTotal, _
               acRekapIzv, macTekstPosle, ZgolFontTocki, MakSirKolStr, bSlikiParam, _
               NasloviPodred, Proverka3, bacOpcKoloni, bacNevidliviKoloni, bXMLParam, _
               wFontGrid, xFontIme, EndOfPocnariSoId, DoKolkuSeProsiruvaPrviPat, imeKolIme) Then Return False
        Catch exc As Exception
            Msg.Kazi("greska-param-rpt")
            Return False
        End Try

        ' Vo slucaj da e napravi CRosstab tabela ti rekontruiraj ja
        If CrTab = "C" Then
            Dim nt3C As New DataTable
            Dim ndgt As New DataGridTableStyle
            nt3C.TableName = "CTab"
            dsTek.Tables.Add(nt3C)
            If Not CrTabRazvij(dgIzvSega, gTabelata, nt3C, dgp, ndgt, IzrazNaKolona, StrIzrazNaKolona, MakSirGrupi, ZapisNaSpisok, ColWidth, SubTotOpc, UslovNFK, AcPodredenAfter, IdPageBreakFooter, siCharX, xFontIme, DoKolkuSeProsiruvaPrviPat) Then
                CrTab = "S"
            Else
                gTabelata = nt3C
                dgp = ndgt
            End If
        End If

        ' Every column style gets the row-click, resize and function-key handlers. A column with
        ' no font name uses fontTek if its data type is "S" and fontTekNum otherwise. Its size is
        ' FontGolemina when that is positive, and 11 points when it is not.
        For Each dgc In dgp.GridColumnStyles
            AddHandler dgc.IzbraNesto, AddressOf TojNestoIzbra
            AddHandler dgc.ResizeKolona, AddressOf TojResizeKolona
            AddHandler dgc.IzbraFunk, AddressOf TojIzbraFunk
            FontIme = dgc.FontIme
            If FontIme.Trim = "" Then
                If dgc.KojTipPodatoci = "S" Then
                    FontIme = fontTek
                Else
                    FontIme = fontTekNum
                End If
            End If
            If dgc.FontGolemina > 0 Then
                dgc.FontTek = New Font(FontIme, dgc.FontGolemina)
            Else
                dgc.FontTek = New Font(FontIme, tiCopy)
            End If
        Next

        Call IzvrsiPresmetki(gTabelata, dgp, IdGrupOp, ImeKolonaSoZemiMakSir, acSpremniVrednosti, DgKoloniNemaTotal, acIdSumi, ImaKoloni, OpcPodredena, acRekapIzv)

        Dim jKomerc As Integer, iBrKomerc As Integer, RedKomerc As DataRow
        ' For one specific procedure name and company-name value only, copies Prodazba_Za1 into
        ' nar1 on every row after the calculations.
        If sImeProc = "sp_TopLista_Komerc" AndAlso TekParam.ImePret = "TORVEREL" Then
            For iBrKomerc = 0 To gTabelata.Rows.Count - 1
                RedKomerc = gTabelata.Rows(iBrKomerc)
                Try
                    jKomerc = Konv.ObjVoInt(RedKomerc("ImaKomerc"))
                Catch
                    jKomerc = 0
                End Try
                RedKomerc("nar1") = Konv.ObjVoDec(RedKomerc("Prodazba_Za1"))
            Next
        End If

        With dgIzvSega
            .DataSource = dsSega
            ' A positive value from the parameters sets the header height, while zero keeps the
            ' grid's current height.
            If EndOfPocnariSoId > 0 Then
                .ColumnHeaderHeight = EndOfPocnariSoId
            End If
            ' Proveri dali e Podredena ili Grupirana
            If ImaKoloni = "" Then
                ' Dode nai cesto
                If IdGrupOp <> "" AndAlso OpcPodredena = "N" Then
                    .DataMember = "Grupirana"
                    .InicirajKolkuRediciStabilno(dsSega.Tables(.DataMember).Rows.Count, dsSega.Tables(.DataMember))
                    dgp.MappingName = .DataMember
                ElseIf CrTab = "C" Then
                    .DataMember = "CTab"
                    .InicirajKolkuRediciStabilno(dsSega.Tables(.DataMember).Rows.Count, dsSega.Tables(.DataMember))
                    dgp.MappingName = .DataMember
                Else
                    .InicirajKolkuRediciStabilno(dsSega.Tables(0).Rows.Count, dsSega.Tables(0))
                    .DataMember = sImeProc
                    dgp.MappingName = sImeProc
                End If
            ElseIf IdGrupOp <> "" AndAlso OpcPodredena = "N" Then
                .DataMember = "Grupirana"
                .InicirajKolkuRediciStabilno(dsSega.Tables(.DataMember).Rows.Count, dsSega.Tables(.DataMember))
                dgp.MappingName = .DataMember
            Else
                .DataMember = "Podredena"
                .InicirajKolkuRediciStabilno(dsSega.Tables(.DataMember).Rows.Count, dsSega.Tables(.DataMember))
                dgp.MappingName = .DataMember
            End If
            .TableStyles.Add(dgp)
            ' Stores the bound table, which the print and Excel routines later copy from.
            TabelaZaLW = dsSega.Tables(.DataMember)
        End With

        Return True
    End Function

    ''' <summary>
    ''' Handles a row selection from a column style. It turns navigation off and shows a busy window
    ''' centred on the form. For example, a form 800 wide and a window 200 wide give x = 300. It
    ''' then reads column 0 of the chosen row as an integer key and passes it to the overridable
    ''' handler.
    ''' </summary>
    Private Sub TojNestoIzbra(ByVal TekRedNulaBaziran As Int32, ByVal ImeNaPoleto As String)
        dgIzv.DozvoliNavigacija = False

        ' Javi
        Dim wJavi As New JaviPor(JaviPor.OpasNivo.Pregled, Me, JaviPor.JaviDodOpc.Nisto)
        wJavi.Location = New Point(Convert.ToInt32(Me.Width / 2) - Convert.ToInt32(wJavi.Width / 2), Convert.ToInt32(Me.Height / 2) - Convert.ToInt32(wJavi.Height / 2))
        wJavi.Javi()
        System.Windows.Forms.Application.DoEvents()

        ' Sredi go ovaa rabota
        Dim wIdNaKeyTek As Integer = Konv.ObjVoInt(dgIzv(TekRedNulaBaziran, 0))
        SprovediOdNestoStoIzbra(wIdNaKeyTek, ImeNaPoleto)

        ' Brisi go prozorceto za javuvanje
        wJavi.Brisi()
        System.Windows.Forms.Application.DoEvents()

        ' Refresiraj
        dgIzv.DozvoliNavigacija = True
        Me.Refreshiraj()
        dgIzv.Invalidate()
        System.Windows.Forms.Application.DoEvents()
        ' The overriding handler can set this flag to close the form after it finishes. It is
        ' reset each time, so one request closes the form only once.
        If bZatvGridKogaIzbraNesto Then Me.Close()
        bZatvGridKogaIzbraNesto = False

    End Sub

    ''' <summary>
    ''' Base version of the row-selection hook, and it only shows a message. Derived forms override
    ''' it to act on the key and field name.
    ''' </summary>
    Protected Overridable Sub SprovediOdNestoStoIzbra(ByVal TekRedNulaBaziran As Int32, ByVal ImeNaPoleto As String)
        MsgBox("No furhter reports are available")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Handles a function key pressed in a column. It shows the busy window while the overridable
    ''' handler runs, then refreshes the form and repaints the grid. Unlike row selection,
    ''' navigation is not turned off here.
    ''' </summary>
    Private Sub TojIzbraFunk(ByVal TekRedNulaBaziran As Int32, ByVal ImeNaPoleto As String, ByVal MojKey As System.Windows.Forms.Keys, ByVal VrednostNaPoleto As String)
        ' Javi
        Dim wJavi As New JaviPor(JaviPor.OpasNivo.Opasno, Me, JaviPor.JaviDodOpc.Nisto)
        wJavi.Location = New Point(Convert.ToInt32(Me.Width / 2) - Convert.ToInt32(wJavi.Width / 2), Convert.ToInt32(Me.Height / 2) - Convert.ToInt32(wJavi.Height / 2))
        wJavi.Javi()
        System.Windows.Forms.Application.DoEvents()

        ' Sredi go ovaa rabota
        CistoSprovediFunk(TekRedNulaBaziran, ImeNaPoleto, MojKey)

        ' Brisi go prozorceto za javuvanje
        wJavi.Brisi()
        System.Windows.Forms.Application.DoEvents()

        ' Refresiraj
        Me.Refreshiraj()
        dgIzv.Invalidate()
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Base version does nothing, so function keys have no effect unless a derived form overrides
    ''' this.
    ''' </summary>
    Protected Overridable Sub CistoSprovediFunk(ByVal TekRedNulaBaziran As Int32, ByVal ImeNaPoleto As String, ByVal MojKey As System.Windows.Forms.Keys)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows the busy window while the overridable confirmation handler runs, then removes it.
    ''' </summary>
    Private Sub SprovediPotvrda()
        ' Javi
        Dim wJavi As New JaviPor(JaviPor.OpasNivo.Opasno, Me, JaviPor.JaviDodOpc.Nisto)
        wJavi.Location = New Point(Convert.ToInt32(Me.Width / 2) - Convert.ToInt32(wJavi.Width / 2), Convert.ToInt32(Me.Height / 2) - Convert.ToInt32(wJavi.Height / 2))
        wJavi.Javi()
        System.Windows.Forms.Application.DoEvents()

        ' Sredi go ovaa rabota
        CistoSprovediPotvrda()

        ' Brisi go prozorceto za javuvanje
        wJavi.Brisi()
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Base version only shows a message that there is nothing to do on confirmation.
    ''' </summary>
    Protected Overridable Sub CistoSprovediPotvrda()
        MsgBox("Nema sto da se raboti pri potvrda")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Gives the average width of one uppercase character in the form's current font. It measures
    ''' the 26 letters A to Z, divides by 26 and rounds. For example, a width of 182 gives 7.
    ''' GridSredi passes the result into the column-width calculations.
    ''' </summary>
    Protected Function NajdiProsSirChar(ByVal TekForma As Form) As Integer
        Dim xProsSirChar As Integer
        Dim MyGraphics As Graphics
        Dim MySizeF As System.Drawing.SizeF
        Dim MyText As String
        MyGraphics = System.Drawing.Graphics.FromHwnd(TekForma.Handle)
        MyText = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        MySizeF = MyGraphics.MeasureString(MyText, TekForma.Font)
        xProsSirChar = Convert.ToInt32(MySizeF.Width / 26)
        MyGraphics.Dispose()
        Return xProsSirChar
    End Function

End Class
