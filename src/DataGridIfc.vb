''' <summary>
''' Builds a report grid from a per-procedure XML configuration. NajdiGridParam streams the XML file
''' named after the procedure and fills many ByRef report settings from elements that carry
''' attributes. Each element with an ImeId attribute becomes a column: it goes through MozeKolona
''' for optional and hidden filtering, then through DodajKolonaGrid, which adds the DataTable
''' columns it needs and appends a DataGridMojColumnStyle to the supplied table style. KoloniZaLW
''' and KLW keep a parallel list of the configured columns; InicKoloniZaLW resets it and
''' DodajKolonaZaLW appends to it. Column styles are addressed by a running index that starts with a
''' hidden counter column at 0, so the table style's column collection must start empty.
''' </summary>
Public Class DataGridIfc
    ''' <summary>
    ''' Default width in characters for a column whose XML element has no Sirina attribute. It is
    ''' multiplied by the caller's average character width, e.g. 10 × 7 = 70 pixels.
    ''' </summary>
    Const DefSirinaChar = 10
    ''' <summary>
    ''' Pixel width used unscaled when a column's Sirina is negative in the grid, or zero or
    ''' negative in the KoloniZaLW list.
    ''' </summary>
    Const DefSirinaTocki = 70

    ''' <summary>
    ''' One entry per configured column added at grid index 1 or higher; the array grows by one
    ''' element on each DodajKolonaZaLW call.
    ''' </summary>
    Public KoloniZaLW() As KoloniOdGridot
    ''' <summary>
    ''' Highest used index in KoloniZaLW, -1 when the list is empty. It must stay equal to
    ''' UBound(KoloniZaLW), because DodajKolonaZaLW and RazdeliCrLfZaLW rely on it.
    ''' </summary>
    Public KLW As Integer

    ''' <summary>
    ''' One summary setting, read from an element with a RekapKluc attribute; every other field is
    ''' "" when its attribute is missing.
    ''' </summary>
    Public Structure RekapIzv
        Dim RekapKluc As String
        Dim RekapVoPoleKluc As String
        Dim RekapOstatok As String
        Dim RekapVoPoleOstatok As String
        Dim RekapCount As String
    End Structure

    ''' <summary>
    ''' Image and Excel settings. DefSlikiParam supplies the defaults, and an element carrying
    ''' FontGridCelTocki overrides only the attributes it actually has.
    ''' </summary>
    Public Structure SlikiParametri
        Dim FontGridCelTocki As Integer
        Dim FolderTemp As String
        Dim VisinaExcel As Integer
        Dim PaddingExcel As Integer
        Dim SirExcelChars As Integer
        Dim Ekstenzija As String
    End Structure

    ''' <summary>
    ''' Returns True when at least one ImeId element was read, even if MozeKolona filtered out every
    ''' such column. ByRef settings that are not reset at the start (KojTipIzv, the CrTab values,
    ''' TrendKluc, TrendOpstiPolinja, wFontGrid) keep the caller's values unless an element sets
    ''' them. Elements are handled in document order, so a later element overrides an earlier one
    ''' for the same setting.
    ''' </summary>
    Public Function NajdiGridParam(ByVal Tabelata As System.Data.DataTable, _
                              ByVal sImeProc As String, _
                              ByVal NasRasporedKoloni As System.Windows.Forms.DataGridTableStyle, _
                              ByVal ProsecnaSirinaChar As Integer, _
                              ByVal dgIzvSega As NasDataGrid, _
                              ByRef SubGrPo As String, _
                              ByRef ForsPrazenRedPoSubGr As String, _
                              ByRef KojTipIzv As String, _
                              ByRef CrTabKlucRed As String, _
                              ByRef CrTabKlucRedTipovi As String, _
                              ByRef CrTabKlucKol As String, _
                              ByRef CrTabPodatoci As String, _
                              ByRef CrTabPodatTipovi As String, _
                              ByRef CrTabOstPod As String, _
                              ByRef CrTabOstPodTipovi As String, _
                              ByRef PodrediPo As String, _
                              ByRef DetalniRediciGrupa As String, _
                              ByRef CrTabSum As String, _
                              ByRef CrTabKlucTip As String, _
                              ByRef Skrati1Grp As String, _
                              ByRef acRekap() As RekapIzv, _
                              ByRef acTekstPosle() As String, _
                              ByRef ZgolFontTocki As Integer, _
                              ByRef SubSubGr As String, _
                              ByRef wSlikiParam As SlikiParametri, _
                              ByRef TrendKluc As String, _
                              ByRef TrendOpstiPolinja As String, _
                              ByVal acOpcKoloni() As String, _
                              ByVal acNevidliviKoloni() As String, _
                              ByVal wXMLParam As FormatIzv.XMLParamStru, _
                              ByRef wFontGrid As NasDataGrid.FontGrid, _
                              ByRef CrTabKlucKolNaslov As String, _
                              ByRef VisinaHeader As Integer, _
                              ByRef crTabRazdeliCRLF As String, _
                              ByRef SumarnaRedica As String _
                              ) As Boolean

        Dim wColName As String
        Dim Font As String = ""
        Dim Bojica As String
        Dim wFormula As String
        Dim wFormulaPoc As String
        Dim wNaslov As String
        Dim wFormatStr As String
        Dim wKojTip As String, wPocVr As String, wDaliEdit As String, wDaliSuma As String
        Dim wBrojac As String, wRtotal As String, wRTotalOrigPole As String
        Dim wBridano As String
        Dim wSirina As Int32
        Dim wKod As String
        Dim wFontGolemina As String
        Dim wOpcKol As String
        ' Running column-style index. It starts at -1 so the hidden counter column becomes 0 and
        ' configured columns start at 1.
        Dim wI As Integer = -1
        Dim wProblem As String

        ZgolFontTocki = 0
        ' ReDim to -1 leaves empty arrays rather than Nothing, so UBound returns -1 and the first
        ' appended entry lands at index 0.
        ReDim acRekap(-1)
        ReDim acTekstPosle(-1)

        Dim MatNeprazna As Boolean = False

        ' Order matters here. The list is cleared, the marker and counter DataTable columns are
        ' added, and only then is hidden column 0 mapped onto xxxbrojac, which must already exist
        ' because DodajNultaKolonaGrid creates no DataTable column. Both Add calls throw if the
        ' table already has these names, so a table can pass through this method only once.
        InicKoloniZaLW()
        DodajFlagKolona(Tabelata)
        DodajBrojacKolona(Tabelata)
        wI = wI + 1
        DodajNultaKolonaGrid(Tabelata, NasRasporedKoloni, dgIzvSega, wI)

        PodrediPo = ""
        SubGrPo = ""
        DetalniRediciGrupa = ""
        ' These defaults match what a SubGr element restores for omitted attributes; they also
        ' cover files that have no such element.
        SumarnaRedica = "D"
        Skrati1Grp = "D"
        SubSubGr = ""
        wProblem = ""
        VisinaHeader = 0

        DefSlikiParam(wSlikiParam)

        Dim wNajdeno As Boolean = False

        ' The config path is the configured folder plus the procedure name plus .xml. A missing or
        ' malformed file raises an exception that this method does not catch.
        Dim reader As New System.Xml.XmlTextReader(modPrv.PatekaKonfig & sImeProc & ".xml")
        ' With no resolver, the reader does not resolve external references such as DTDs.
        reader.XmlResolver = Nothing
        Try
        While reader.Read
            If reader.NodeType = System.Xml.XmlNodeType.Element Then
                ' Each element is handled by the first matching branch of the ElseIf chain, tested
                ' in this order. For example, an element carrying both SubGr and PodrediPo goes to
                ' the SubGr branch, which reads PodrediPo itself. Attributes tested only in later
                ' branches are ignored for that element.
                If reader.HasAttributes Then
                    ' A successful MoveToAttribute leaves the reader on that attribute, so
                    ' reader.Value returns its value; a failed call keeps the current position.
                    If reader.MoveToAttribute("RekapKluc") Then
                        Dim wRekap As DataGridIfc.RekapIzv
                        Dim wPor As Integer
                        wRekap.RekapKluc = reader.Value
                        If reader.MoveToAttribute("RekapVoPoleKluc") Then
                            wRekap.RekapVoPoleKluc = reader.Value
                        Else
                            wRekap.RekapVoPoleKluc = ""
                        End If
                        If reader.MoveToAttribute("RekapOstatok") Then
                            wRekap.RekapOstatok = reader.Value
                        Else
                            wRekap.RekapOstatok = ""
                        End If
                        If reader.MoveToAttribute("RekapVoPoleOstatok") Then
                            wRekap.RekapVoPoleOstatok = reader.Value
                        Else
                            wRekap.RekapVoPoleOstatok = ""
                        End If
                        If reader.MoveToAttribute("RekapCount") Then
                            wRekap.RekapCount = reader.Value
                        Else
                            wRekap.RekapCount = ""
                        End If
                        ' Appends to the array. With an empty array UBound is -1, so wPor becomes
                        ' 0 and ReDim Preserve grows the array to one element; each later entry
                        ' goes one past the end.
                        If acRekap Is Nothing Then
                            wPor = 0
                        Else
                            wPor = UBound(acRekap) + 1
                            ReDim Preserve acRekap(wPor)
                        End If
                        acRekap(wPor) = wRekap
                    ElseIf reader.MoveToAttribute("TekstRed") Then
                        Dim wTekstRed As String
                        wTekstRed = reader.Value
                        Dim wPor As Integer
                        If acTekstPosle Is Nothing Then
                            wPor = 0
                        Else
                            wPor = UBound(acTekstPosle) + 1
                            ReDim Preserve acTekstPosle(wPor)
                        End If
                        acTekstPosle(wPor) = wTekstRed
                    ElseIf reader.MoveToAttribute("ZgolFontTocki") Then
                        ZgolFontTocki = Konv.TxtVoInt(reader.Value)

                    ElseIf reader.MoveToAttribute("FontGridIme") Then
                        ' Only this branch touches wFontGrid; the font size keeps the caller's
                        ' value unless FontGridGolemina is present.
                        wFontGrid.ImaFont = True
                        wFontGrid.ImeFont = reader.Value
                        If reader.MoveToAttribute("FontGridGolemina") Then
                            wFontGrid.GoleminaFont = Konv.TxtVoSingle(reader.Value)
                        End If
                    ElseIf reader.MoveToAttribute("FontGridCelTocki") Then
                        ' Each image or Excel setting is overwritten only when its attribute is
                        ' present; the others keep the values DefSlikiParam set.
                        If reader.MoveToAttribute("FontGridCelTocki") Then
                            wSlikiParam.FontGridCelTocki = Konv.TxtVoInt(reader.Value)
                        End If
                        If reader.MoveToAttribute("FolderTemp") Then
                            wSlikiParam.FolderTemp = reader.Value
                        End If
                        If reader.MoveToAttribute("VisinaExcel") Then
                            wSlikiParam.VisinaExcel = Konv.TxtVoInt(reader.Value)
                        End If
                        If reader.MoveToAttribute("PaddingExcel") Then
                            wSlikiParam.PaddingExcel = Konv.TxtVoInt(reader.Value)
                        End If
                        If reader.MoveToAttribute("SirExcelChars") Then
                            wSlikiParam.SirExcelChars = Konv.TxtVoInt(reader.Value)
                        End If
                        If reader.MoveToAttribute("Ekstenzija") Then
                            wSlikiParam.Ekstenzija = reader.Value
                        End If

                    ElseIf reader.MoveToAttribute("SubGr") Then
                        ' A SubGr element resets every grouping setting it omits: Skrati1Grp and
                        ' SumarnaRedica go back to "D" and the rest to "". SprovediUsloviOdParam,
                        ' run later before column elements, can still replace these with non-empty
                        ' values from wXMLParam.
                        SubGrPo = reader.Value
                        If reader.MoveToAttribute("ForsPrazenRed") Then
                            ForsPrazenRedPoSubGr = reader.Value
                        Else
                            ForsPrazenRedPoSubGr = ""
                        End If
                        If reader.MoveToAttribute("DetalniRedici") Then
                            DetalniRediciGrupa = reader.Value
                        Else
                            DetalniRediciGrupa = ""
                        End If
                        If reader.MoveToAttribute("Skrati1Grp") Then
                            Skrati1Grp = reader.Value
                        Else
                            Skrati1Grp = "D"
                        End If
                        If reader.MoveToAttribute("PodrediPo") Then
                            PodrediPo = reader.Value
                        Else
                            PodrediPo = ""
                        End If
                        If reader.MoveToAttribute("SubSubGr") Then
                            SubSubGr = reader.Value
                        Else
                            SubSubGr = ""
                        End If
                        If reader.MoveToAttribute("SumarnaRedica") Then
                            SumarnaRedica = reader.Value
                        Else
                            SumarnaRedica = "D"
                        End If

                    ElseIf reader.MoveToAttribute("xProblem") Then
                        ' wProblem is passed to every column added after this element; columns
                        ' read before it get the earlier value, initially "".
                        wProblem = reader.Value
                    ElseIf reader.MoveToAttribute("PodrediPo") Then
                        ' Reached only for elements without SubGr, so a standalone PodrediPo
                        ' element sets the ordering without touching grouping.
                        PodrediPo = reader.Value
                    ElseIf reader.MoveToAttribute("VisinaHeader") Then
                        VisinaHeader = Konv.ObjVoInt(reader.Value)
                    ElseIf reader.MoveToAttribute("KojTipIzv") Then
                        KojTipIzv = reader.Value
                    ElseIf reader.MoveToAttribute("CrTabKlucRed") Then
                        ' A CrTabKlucRed element resets every cross-tab setting it omits to "".
                        ' The attributes CrTabPodatTip, CrTabKlucRedTip and CrTabOstPodTip fill
                        ' the outputs whose names end in Tipovi.
                        CrTabKlucRed = reader.Value
                        If reader.MoveToAttribute("CrTabKlucKol") Then
                            CrTabKlucKol = reader.Value
                        Else
                            CrTabKlucKol = ""
                        End If
                        If reader.MoveToAttribute("CrTabKlucTip") Then
                            CrTabKlucTip = reader.Value
                        Else
                            CrTabKlucTip = ""
                        End If
                        If reader.MoveToAttribute("CrTabPodatoci") Then
                            CrTabPodatoci = reader.Value
                        Else
                            CrTabPodatoci = ""
                        End If
                        If reader.MoveToAttribute("CrTabPodatTip") Then
                            CrTabPodatTipovi = reader.Value
                        Else
                            CrTabPodatTipovi = ""
                        End If
                        If reader.MoveToAttribute("CrTabKlucRedTip") Then
                            CrTabKlucRedTipovi = reader.Value
                        Else
                            CrTabKlucRedTipovi = ""
                        End If
                        If reader.MoveToAttribute("CrTabOstPod") Then
                            CrTabOstPod = reader.Value
                        Else
                            CrTabOstPod = ""
                        End If
                        If reader.MoveToAttribute("CrTabOstPodTip") Then
                            CrTabOstPodTipovi = reader.Value
                        Else
                            CrTabOstPodTipovi = ""
                        End If
                        If reader.MoveToAttribute("CrTabSum") Then
                            CrTabSum = reader.Value
                        Else
                            CrTabSum = ""
                        End If
                        If reader.MoveToAttribute("CrTabKlucKolNaslov") Then
                            CrTabKlucKolNaslov = reader.Value
                        Else
                            CrTabKlucKolNaslov = ""
                        End If
                        If reader.MoveToAttribute("CrTabRazdeliCRLF") Then
                            crTabRazdeliCRLF = reader.Value
                        Else
                            crTabRazdeliCRLF = ""
                        End If
                    ElseIf reader.MoveToAttribute("ImeId") Then
                        ' MatNeprazna stays False in this method, so the wXMLParam overrides run
                        ' before every column element. They overwrite values read from elements
                        ' that appeared earlier in the file.
                        If Not MatNeprazna Then
                            SprovediUsloviOdParam(wXMLParam, Tabelata, SubGrPo, ForsPrazenRedPoSubGr, KojTipIzv, _
                                                  CrTabKlucRed, CrTabKlucRedTipovi, CrTabKlucKol, _
                                                  CrTabPodatoci, CrTabPodatTipovi, CrTabOstPod, _
                                                  CrTabOstPodTipovi, PodrediPo, DetalniRediciGrupa, _
                                                  CrTabSum, CrTabKlucTip, Skrati1Grp, _
                                                  acRekap, acTekstPosle, ZgolFontTocki, SubSubGr, _
                                                  wSlikiParam, TrendKluc, TrendOpstiPolinja, _
                                                  CrTabKlucKolNaslov, SumarnaRedica)
                        End If

                        wColName = reader.Value
                        ' This is set even if MozeKolona later rejects the column.
                        wNajdeno = True

                        If reader.MoveToAttribute("Naslov") Then
                            ' Underscores in the header become line feeds, so "A_B" shows on two
                            ' lines.
                            wNaslov = reader.Value.Replace("_", vbLf)
                        Else
                            wNaslov = ""
                        End If
                        If reader.MoveToAttribute("Formula") Then
                            ' Transf turns "not-equal" into "<>", because a raw "<" cannot appear
                            ' inside an XML attribute value.
                            wFormula = Transf(reader.Value)
                        Else
                            wFormula = ""
                        End If
                        If reader.MoveToAttribute("FormulaPoc") Then
                            wFormulaPoc = reader.Value
                        Else
                            wFormulaPoc = ""
                        End If

                        If reader.MoveToAttribute("PocVr") Then
                            wPocVr = reader.Value
                        Else
                            wPocVr = ""
                        End If
                        ' Sirina is in characters; DodajKolonaGrid multiplies it by
                        ' ProsecnaSirinaChar.
                        If reader.MoveToAttribute("Sirina") Then
                            wSirina = Konv.ObjVoInt(reader.Value)
                        Else
                            wSirina = DefSirinaChar
                        End If

                        If reader.MoveToAttribute("FormatStr") Then
                            wFormatStr = reader.Value
                        Else
                            wFormatStr = ""
                        End If
                        ' Missing attributes get these defaults: no sum ("N"), string type ("S")
                        ' and, below, no running total ("N").
                        If reader.MoveToAttribute("DaliSuma") Then
                            wDaliSuma = reader.Value
                        Else
                            wDaliSuma = "N"
                        End If
                        If reader.MoveToAttribute("KojTip") Then
                            wKojTip = reader.Value
                        Else
                            wKojTip = "S"
                        End If
                        If reader.MoveToAttribute("Font") Then
                            Font = reader.Value
                        Else
                            Font = ""
                        End If
                        If reader.MoveToAttribute("FontSize") Then
                            wFontGolemina = reader.Value
                        Else
                            wFontGolemina = ""
                        End If
                        If reader.MoveToAttribute("Kod") Then
                            wKod = reader.Value
                        Else
                            wKod = ""
                        End If
                        If reader.MoveToAttribute("Rtotal") Then
                            wRtotal = reader.Value
                        Else
                            wRtotal = "N"
                        End If
                        If reader.MoveToAttribute("RTOrigPole") Then
                            wRTotalOrigPole = reader.Value
                        Else
                            wRTotalOrigPole = ""
                        End If
                        If reader.MoveToAttribute("Gedit") Then
                            wDaliEdit = reader.Value
                        Else
                            wDaliEdit = ""
                        End If

                        If reader.MoveToAttribute("Bridano") Then
                            wBridano = reader.Value
                        Else
                            wBridano = ""
                        End If

                        If reader.MoveToAttribute("Brojac") Then
                            wBrojac = reader.Value
                        Else
                            wBrojac = ""
                        End If

                        If reader.MoveToAttribute("Boja") Then
                            Bojica = reader.Value
                        Else
                            Bojica = ""
                        End If
                        If reader.MoveToAttribute("OpcKol") Then
                            wOpcKol = reader.Value
                        Else
                            wOpcKol = ""
                        End If

                        ' MozeKolona may set wSirina to 0 for a hidden column, which gives a
                        ' zero-width grid column with a blank header. Rejected columns do not
                        ' consume an index, so wI always equals the position of the next column
                        ' style.
                        If MozeKolona(wOpcKol, acOpcKoloni, acNevidliviKoloni, wColName, wSirina) Then
                            wI = wI + 1
                            DodajKolonaGrid(Tabelata, NasRasporedKoloni, dgIzvSega, _
                                            ProsecnaSirinaChar, wI, wColName, wNaslov, wFormula, wFormulaPoc, _
                                            wSirina, wDaliSuma, wKojTip, Font, wKod, wRtotal, wRTotalOrigPole, wDaliEdit, _
                                            wPocVr, wFormatStr, wBridano, SubGrPo, wBrojac, Bojica, wProblem, wFontGolemina)
                        End If
                    End If

                End If
                ' Puts the reader back on the element node before the next Read.
                reader.MoveToElement()
            End If
        End While
        Finally
            ' Runs in Finally so the file is released even when a conversion or a DataTable Add
            ' inside DodajKolonaGrid throws.
            reader.Close()
        End Try

        Return wNajdeno
    End Function

    ''' <summary>
    ''' Adds a String column named xxxsum12; DataTable throws DuplicateNameException if the name
    ''' already exists.
    ''' </summary>
    Public Shared Sub DodajFlagKolona(ByVal Tabelata As System.Data.DataTable)
        Tabelata.Columns.Add("xxxsum12", System.Type.GetType("System.String"))
    End Sub

    ''' <summary>
    ''' Adds the Int32 column xxxbrojac that hidden grid column 0 maps to.
    ''' </summary>
    Public Shared Sub DodajBrojacKolona(ByVal Tabelata As System.Data.DataTable)
        Tabelata.Columns.Add("xxxbrojac", System.Type.GetType("System.Int32"))
    End Sub

    ''' <summary>
    ''' Overload that discards whether the code was recognised.
    ''' </summary>
    Public Shared Function GridVratiTip(ByVal MojKojTip As String) As System.Type
        Return GridVratiTip(MojKojTip, Nothing)
    End Function


    ''' <summary>
    ''' Maps a one-letter type code: "S" to String, "N" to Decimal, "D" to DateTime. The comparison
    ''' is case-sensitive, so any other code, e.g. "n" or "", yields String with NajdeTocenTip
    ''' False; DodajKolonaGrid uses that flag to drop a formula.
    ''' </summary>
    Public Shared Function GridVratiTip(ByVal MojKojTip As String, _
                                  ByRef NajdeTocenTip As Boolean) As System.Type
        NajdeTocenTip = True
        If MojKojTip = "S" Then
            Return System.Type.GetType("System.String")
        ElseIf MojKojTip = "N" Then
            Return System.Type.GetType("System.Decimal")
        ElseIf MojKojTip = "D" Then
            Return System.Type.GetType("System.DateTime")
        Else
            NajdeTocenTip = False
            Return System.Type.GetType("System.String")
        End If
    End Function

    ''' <summary>
    ''' Adds hidden column 0, mapped to xxxbrojac: empty header, width 1 × 1 = 1 pixel, numeric so
    ''' right-aligned, format "0", no sum and no formula. With no formula and no "P",
    ''' DodajKolonaGrid adds no DataTable column, and index 0 keeps it out of KoloniZaLW.
    ''' </summary>
    Private Sub DodajNultaKolonaGrid(ByVal Tabelata As System.Data.DataTable, _
                             ByVal NasRasporedKoloni As System.Windows.Forms.DataGridTableStyle, _
                             ByVal dgIzvSega As NasDataGrid, _
                             ByVal wIndex As Integer _
                             )

        DodajKolonaGrid(Tabelata, NasRasporedKoloni, dgIzvSega, _
                                   1, wIndex, "xxxbrojac", _
                                   "", "", "", _
                                   1, "N", "N", "", _
                                 "", "N", "", "", _
                                   "", "0", "", "", _
                                       "", "", "", "")
    End Sub
    ''' <summary>
    ''' Adds the DataTable columns a configured column needs and one column style, addressed by
    ''' wIndex. The mapping name starts as ImeId, may be replaced by a counter name (br__ or brg__)
    ''' and then by a running-total name (rt__), and the last one wins; e.g. ImeId "x" of type "N"
    ''' with Brojac "D" and Rtotal "D" maps to "rt__x". The table style must hold exactly wIndex
    ''' styles before the call.
    ''' </summary>
    Private Sub DodajKolonaGrid(ByVal Tabelata As System.Data.DataTable, _
                                ByVal NasRasporedKoloni As System.Windows.Forms.DataGridTableStyle, _
                                ByVal dgIzvSega As NasDataGrid, _
                                ByVal ProsecnaSirinaChar As Integer, _
                                 ByVal wIndex As Integer, _
                                 ByVal MojImeId As String, _
                                 ByVal MojNaslov As String, _
                                 ByVal MojFormula As String, _
                                 ByVal MojFormulaPoc As String, _
                                 ByVal MojSirina As Int32, _
                                 ByVal MojDaliSuma As String, _
                                 ByVal MojKojTip As String, _
                                 ByVal MojFont As String, _
                                   ByVal MojKod As String, _
                                   ByVal MojRTotal As String, _
                                   ByVal MojRTOrigPole As String, _
                                   ByVal MojDaliEdit As String, _
                                   ByVal MojPocVr As String, _
                                   ByVal MojFormatStr As String, _
                                   ByVal MojBridanoSifra As String, _
                                   ByVal wSubGrPo As String, _
                                   ByVal MojBrojac As String, _
                                   ByVal MojaBoja As String, _
                                   ByVal MojXProblem As String, _
                                   ByVal MojFontSize As String)


        Dim DataGridBoolColumn As DataGridMojColumnStyle
        Dim DaliSuma As String
        Dim VistinskiImeId As String = MojImeId
        DaliSuma = MojDaliSuma
        Dim TekRTOrigPole As String = MojRTOrigPole
        Dim TekFormula As String = MojFormula
        Dim VistBrojac As String = ""
        Dim wRT As String
        Dim wDaliEdit As Boolean
        Dim TekKojTipVoBaza As System.Type
        Dim wTipNumEdit As Boolean
        Dim myException As System.Exception
        Dim wColStyle As System.Windows.Forms.GridColumnStylesCollection

        wColStyle = NasRasporedKoloni.GridColumnStyles
        wDaliEdit = False

        ' "D" and "P" both make the style editable; only "P" also forces a DataTable column below
        ' even without a formula.
        If MojDaliEdit = "D" OrElse MojDaliEdit = "P" Then
            wDaliEdit = True
        End If
        ' MojaBoja is passed upper-cased, so colour codes differing only in case reach the style
        ' identically.
        DataGridBoolColumn = New DataGridMojColumnStyle(wDaliEdit, dgIzvSega, _
                                                        dgIzvSega.DviziDesnoNaEnter, MojBridanoSifra, MojaBoja.ToUpper, MojXProblem)

        ' A DataTable column is created here only for formula or "P" columns; plain columns add
        ' nothing and map onto a table column of the same name.
        If MojFormula <> "" OrElse MojDaliEdit = "P" Then
            TekKojTipVoBaza = GridVratiTip(MojKojTip, wTipNumEdit)

            ' An unrecognised type code clears both the formula and the edit mode, so the test
            ' below fails and no column is added.
            If Not wTipNumEdit Then
                MojFormula = ""
                MojDaliEdit = "N"
            End If

            If MojFormula <> "" OrElse MojDaliEdit = "P" Then
                ' With both a formula and "P", the expression goes into a separate ed__ column and
                ' the mapped column is a plain one of the same type. For example, ImeId "iznos"
                ' yields expression column "ed__iznos" and plain column "iznos", and FormulaEdit
                ' is set to "D" to mark the pair.
                If MojFormula <> "" AndAlso MojDaliEdit = "P" Then
                    Tabelata.Columns.Add("ed__" & VistinskiImeId, TekKojTipVoBaza, MojFormula)
                    Tabelata.Columns.Add(VistinskiImeId, TekKojTipVoBaza, "")
                    DataGridBoolColumn.FormulaEdit = "D"
                Else
                    Tabelata.Columns.Add(VistinskiImeId, TekKojTipVoBaza, MojFormula)
                End If
            End If
        End If

        ' Counter columns get a Decimal column (br__ImeId for "D", brg__ImeId for "G") and a fixed
        ' "0" format.
        If MojBrojac = "D" OrElse MojBrojac = "G" Then
            CistoDodajVistinskiBrojac(MojImeId, Tabelata, MojBrojac, VistBrojac, VistinskiImeId)
            MojFormatStr = "0"
        End If


        ' Running totals apply only to numeric columns. A Decimal rt__ column is added and mapped;
        ' its source is RTOrigPole for a plain column, or the column's own ImeId when it has a
        ' formula. Summing and the formula are then turned off for the style.
        If MojRTotal = "D" AndAlso MojKojTip = "N" Then
            VistinskiImeId = "rt__" & MojImeId
            If MojFormula = "" Then
                TekRTOrigPole = MojRTOrigPole
            Else
                TekRTOrigPole = MojImeId
            End If
            DaliSuma = "N"
            TekFormula = ""
            wRT = "D"
            Tabelata.Columns.Add(VistinskiImeId, System.Type.GetType("System.Decimal"))
        Else
            wRT = "N"
            TekRTOrigPole = ""
        End If

        ' For formula columns whose PocVr is "D", adds a Decimal pc__ column named after the
        ' current mapping name.
        If Not TekFormula = "" And MojPocVr = "D" Then
            Tabelata.Columns.Add("pc__" & VistinskiImeId, System.Type.GetType("System.Decimal"))
        End If

        ' Adds a Decimal sg__ column for numeric, summed formula columns when subgrouping is
        ' active. It tests MojDaliSuma, the configured value, rather than DaliSuma, which running
        ' totals clear.
        If TekFormula <> "" AndAlso wSubGrPo <> "" AndAlso MojKojTip = "N" AndAlso MojDaliSuma = "D" Then
            Tabelata.Columns.Add("sg__" & VistinskiImeId, System.Type.GetType("System.Decimal"))
        End If

        wColStyle.Add(DataGridBoolColumn)

        Try
            With wColStyle(wIndex)
                .MappingName = VistinskiImeId
                .HeaderText = MojNaslov
                ' The pixel width is characters times average character width, e.g. 12 × 7 = 84.
                ' Zero gives a zero-width column with no header, and a negative value gives
                ' DefSirinaTocki.
                If MojSirina >= 0 Then
                    .Width = MojSirina * ProsecnaSirinaChar
                    If MojSirina = 0 Then
                        .HeaderText = ""
                    End If
                Else
                    .Width = DefSirinaTocki
                End If
                If MojKojTip = "N" Then
                    .Alignment = HorizontalAlignment.Right
                End If
                .NullText = ""
            End With
        Catch ex As Exception
            ' A failure while setting style properties is shown to the user and the method
            ' continues, so the style is still configured below.
            myException = ex
            MsgBox(myException.Message)
        End Try

        If wIndex > 0 Then  'ako slucajno ti koles da ja pokazes vo live window i kolonata nultata
            DodajKolonaZaLW(VistinskiImeId, MojNaslov, MojSirina, MojKojTip, MojFont, MojFormatStr, ProsecnaSirinaChar)
        End If

        ' The style records the final mapping name and its own grid position; KojTipNumeric is set
        ' to "B" for every column.
        With DataGridBoolColumn
            .ImeId = VistinskiImeId
            .KojTipPodatoci = MojKojTip
            .KojTipNumeric = "B"
            .DaliSuma = DaliSuma
            .Kod = MojKod
            .FormulaTek = TekFormula
            .FormulaNaPocSost = MojFormulaPoc
            .RTotal = wRT
            .OrigPoleZaRTotal = TekRTOrigPole
            .KolonaVoGridot = wIndex
            .PocVr = MojPocVr
            .FormatStr = MojFormatStr
            .DaliBrojac = VistBrojac

            ' The font size goes through Konv.TxtVoInt even when blank; a blank font name leaves
            ' FontIme unchanged.
            .FontGolemina = Konv.TxtVoInt(MojFontSize)
            If Not MojFont.Trim = "" Then
                .FontIme = MojFont
            End If
        End With

        wColStyle = Nothing

    End Sub
    ''' <summary>
    ''' Empties the list and sets KLW to -1. It must run before the first DodajKolonaZaLW for a new
    ''' grid, which NajdiGridParam does.
    ''' </summary>
    Public Sub InicKoloniZaLW()
        ReDim KoloniZaLW(-1)
        KLW = -1
    End Sub
    ''' <summary>
    ''' Grows the array by one on each call. The width is Sirina × average character width × 0.8,
    ''' converted by Konv.ObjVoInt, e.g. 10 × 7 × 0.8 = 56. A zero or negative Sirina gives
    ''' DefSirinaTocki, whereas in the grid zero gives a hidden column. A blank font name falls back
    ''' to a shared current font.
    ''' </summary>
    Public Sub DodajKolonaZaLW(ByVal wVistinskiImeId As String, _
                            ByVal wImeKolona As String, _
                            ByVal wMojSirinaKolona As Int32, _
                            ByVal wMojKojTipKolona As String, _
                            ByVal wImeFont As String, _
                            ByVal wFormatStr As String, _
                            ByVal wProsecnaSirinaChar As Integer)
        'istoto zname so gore DodajKolonaGrid ama ne go polnis DataGri.ColumnStyles
        KLW = KLW + 1
        ReDim Preserve KoloniZaLW(KLW)
        With KoloniZaLW(KLW)
            .KolonaID = wVistinskiImeId
            .ImeKolona = wImeKolona
            If wMojSirinaKolona > 0 Then
                .Sirina = Konv.ObjVoInt(wMojSirinaKolona * wProsecnaSirinaChar * 0.8)
            Else
                .Sirina = DefSirinaTocki
            End If

            .TipNaKolona = wMojKojTipKolona
            If wMojKojTipKolona = "N" Then
                .Align = HorizontalAlignment.Right
            End If
            If wImeFont <> "" Then
                .ImeFont = wImeFont
            Else
                ' Columns with no Font attribute use the current font from LorriBex.
                .ImeFont = LorriBex.fontTek
            End If
            .FormatStr = wFormatStr
        End With
    End Sub

    Public Sub RazdeliCrLfZaLW()
        ' Converts underscores in every KoloniZaLW header to line feeds; with KLW at -1 the loop
        ' does nothing.
        For w As Integer = 0 To KLW
            With KoloniZaLW(w)
                .ImeKolona = .ImeKolona.Replace("_", vbLf)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Sets all six image and Excel settings to fixed values: cell font points 0, Excel height 100,
    ''' padding 4, 31 characters, the jpg extension and a fixed temp folder path.
    ''' </summary>
    Public Shared Sub DefSlikiParam(ByRef wSlikiParam As SlikiParametri)
        wSlikiParam.FontGridCelTocki = 0
        wSlikiParam.FolderTemp = "c:\ib\SlikiTemp"
        wSlikiParam.VisinaExcel = 100
        wSlikiParam.PaddingExcel = 4
        wSlikiParam.SirExcelChars = 31
        wSlikiParam.Ekstenzija = "jpg"
    End Sub


    ''' <summary>
    ''' Adds the Decimal counter column and returns its name through VistinskiImeId: prefix "br__"
    ''' for "D" and "brg__" for any other code (the shown caller passes only "G"). VistBrojac
    ''' records the code for the style.
    ''' </summary>
    Public Shared Sub CistoDodajVistinskiBrojac(ByVal MojImeId As String, _
                                   ByVal Tabelata As System.Data.DataTable, _
                                   ByVal MojBrojac As String, _
                                   ByRef VistBrojac As String, _
                                   ByRef VistinskiImeId As String)

        If MojBrojac = "D" Then
            VistinskiImeId = "br__" & MojImeId
        Else
            VistinskiImeId = "brg__" & MojImeId
        End If
        Tabelata.Columns.Add(VistinskiImeId, System.Type.GetType("System.Decimal"))
        VistBrojac = MojBrojac
    End Sub


    Private Shared Function Transf(ByVal wStr As String) As String
        ' A plain substring replacement, so every occurrence is replaced, including any inside
        ' quoted literals of the expression.
        Return wStr.Replace("not-equal", "<>")
    End Function


    ''' <summary>
    ''' Decides whether a column is added. Columns whose OpcKol is not "D" always pass, and so does
    ''' every column when no optional list is given. Otherwise the lowercased ImeId must match an
    ''' entry in acOpcKoloni exactly, so list entries must be lowercase. A name found only in
    ''' acNevidliviKoloni is kept with width 0, and any other name is skipped. For example, ImeId
    ''' "Iznos" with acOpcKoloni {"iznos"} passes.
    ''' </summary>
    Private Shared Function MozeKolona(ByVal OpcKolona As String, _
                                ByVal acOpcKoloni() As String, _
                                ByVal acNevidliviKoloni() As String, _
                                ByVal wImeKolona As String, _
                                ByRef RealnaSirina As Integer) As Boolean
        If OpcKolona <> "D" Then
            Return True
        End If

        If acOpcKoloni Is Nothing OrElse acOpcKoloni.Length <= 0 Then
            Return True
        End If

        wImeKolona = wImeKolona.ToLower

        If Not acOpcKoloni Is Nothing AndAlso Array.IndexOf(acOpcKoloni, wImeKolona) >= 0 Then
            Return True
        End If

        If Not acNevidliviKoloni Is Nothing AndAlso Array.IndexOf(acNevidliviKoloni, wImeKolona) >= 0 Then
            RealnaSirina = 0
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' A non-empty PodrediPo in wXmlParam replaces the ordering. A non-empty SubGrPo replaces
    ''' subgrouping together with four related settings, which take wXmlParam's values even when
    ''' those are empty, so Skrati1Grp can become "" instead of "D". No other ByRef parameter is
    ''' changed here.
    ''' </summary>
    Private Shared Sub SprovediUsloviOdParam(ByVal wXmlParam As FormatIzv.XMLParamStru, _
                                      ByVal Tabelata As System.Data.DataTable, _
                                      ByRef SubGrPo As String, _
                                      ByRef ForsPrazenRedPoSubGr As String, _
                                      ByRef KojTipIzv As String, _
                                      ByRef CrTabKlucRed As String, _
                                      ByRef CrTabKlucRedTipovi As String, _
                                      ByRef CrTabKlucKol As String, _
                                      ByRef CrTabPodatoci As String, _
                                      ByRef CrTabPodatTipovi As String, _
                                      ByRef CrTabOstPod As String, _
                                      ByRef CrTabOstPodTipovi As String, _
                                      ByRef PodrediPo As String, _
                                      ByRef DetalniRediciGrupa As String, _
                                      ByRef CrTabSum As String, _
                                      ByRef CrTabKlucTip As String, _
                                      ByRef Skrati1Grp As String, _
                                      ByRef acRekap() As RekapIzv, _
                                      ByRef acTekstPosle() As String, _
                                      ByRef ZgolFontTocki As Integer, _
                                      ByRef SubSubGr As String, _
                                      ByRef wSlikiParam As SlikiParametri, _
                                      ByRef TrendKluc As String, _
                                      ByRef TrendOpstiPolinja As String, _
                                      ByRef CrTabKlucKolNaslov As String, _
                                      ByRef SumarnaRedica As String)

        If Konv.ObjVoStr(wXmlParam.Podreduvanje.PodrediPo) <> "" Then
            PodrediPo = wXmlParam.Podreduvanje.PodrediPo
        End If

        If Konv.ObjVoStr(wXmlParam.Grupiranje.SubGrPo) <> "" Then
            SubGrPo = wXmlParam.Grupiranje.SubGrPo
            ForsPrazenRedPoSubGr = Konv.ObjVoStr(wXmlParam.Grupiranje.ForsPrazenRedPoSubGr)
            DetalniRediciGrupa = Konv.ObjVoStr(wXmlParam.Grupiranje.DetalniRediciGrupa)
            Skrati1Grp = Konv.ObjVoStr(wXmlParam.Grupiranje.Skrati1Grp)
            SubSubGr = Konv.ObjVoStr(wXmlParam.Grupiranje.SubSubGr)
        End If

    End Sub

    ''' <summary>
    ''' Returns the wKojToken-th underscore-separated part (counting from 1) of a cross-tab column
    ''' name. For "a_b_c": token 2 gives "b", token 3 gives "c" because the remainder has no
    ''' underscore, and token 4 gives "". A token of 0 or less skips the loop and returns "".
    ''' </summary>
    Public Shared Function IzdvojPoleKolonaCrossTab(ByVal wImeKolona As String, _
                                    ByVal wKojToken As Integer) As String
        Dim wStr As String = wImeKolona
        Dim wOnaLevo As Integer
        Dim w As Integer
        For w = 1 To wKojToken
            ' Each pass cuts off the text up to and including the first underscore until the
            ' requested token is reached.
            wOnaLevo = wStr.IndexOf("_"c)
            If wOnaLevo < 0 Then
                If w = wKojToken Then
                    Return wStr
                Else
                    Return ""
                End If
            End If
            If w = wKojToken Then
                Return wStr.Substring(0, wOnaLevo)
            End If
            wStr = wStr.Substring(wOnaLevo + 1)
        Next
        Return ""
    End Function


End Class
