''' <summary>
''' Collects report field codes that have certain prefixes into a growable array, then loads display
''' settings for them from a language-specific XML file and answers lookups by code. Callers start
''' with PocniPolnenje, add codes with DodajPole, and finish with ZavrsiPolnenje. ZavrsiPolnenje
''' trims the array, builds the map from lowercase code to index, and then reads the XML. The lookup
''' functions read that map, so they work only after ZavrsiPolnenje has run. The array, the count
''' KolkuPolinja and KoloniMap are state shared by the fill and lookup methods.
''' </summary>
Public Class IzvIfc

    ''' <summary>
    ''' Slots 0 through KolkuPolinja hold added fields; while filling, up to ten spare empty slots
    ''' can follow them.
    ''' </summary>
    Private bPolinjas() As PolinjaReport
    ''' <summary>
    ''' Maps each lowercased Kod to its array index, and stays Nothing until ZavrsiPolnenje runs.
    ''' </summary>
    Private KoloniMap As Collections.Hashtable
    ''' <summary>
    ''' Index of the last filled slot, one less than the number of fields, so -1 means none were
    ''' added.
    ''' </summary>
    Private KolkuPolinja As Integer ' kolku ima polinja
    Public Sub New()
        ' default cons

        KolkuPolinja = -1
    End Sub
    Public Sub PocniPolnenje()
        KolkuPolinja = -1
        bPolinjas = Nothing
        KoloniMap = Nothing

    End Sub
    Public Sub ZavrsiPolnenje()

        If KolkuPolinja < 0 Then
            Exit Sub
        End If

        ' Trims the spare slots so the array holds exactly KolkuPolinja+1 fields; otherwise
        ' NapolniHashTable would reach slots whose Kod is Nothing, which Hashtable rejects as a
        ' key.
        ReDim Preserve bPolinjas(KolkuPolinja)

        ' The map must exist before NapolniOdXML, which finds each XML Kod through
        ' NajdiPoleReportIndex.
        NapolniHashTable()

        NapolniOdXML()

    End Sub
    Public Sub DodajPole(ByVal NovKodOrig As String)
        ' dodaj go toa polje vo XEA
        Dim NovKod As String

        NovKod = NovKodOrig.ToLower

        ' The prefix test runs on the lowercased code, so "II01" is accepted and stored as "ii01";
        ' codes with any other prefix are ignored without notice.
        If NovKod.StartsWith("ii") OrElse NovKod.StartsWith("pp") _
        OrElse NovKod.StartsWith("kk") OrElse NovKod.StartsWith("cr") _
        OrElse NovKod.StartsWith("dd") Then
            ' smej se vo polinja za report
            If KolkuPolinja < 0 Then
                ReDim bPolinjas(10)
            End If
            KolkuPolinja = KolkuPolinja + 1

            ' Growth example: the first field creates slots 0 to 10; the twelfth makes
            ' KolkuPolinja 11, above the bound 10, so the array grows to slots 0 to 21.
            If KolkuPolinja > UBound(bPolinjas) Then
                ReDim Preserve bPolinjas(KolkuPolinja + 10)
            End If

            With bPolinjas(KolkuPolinja)
                .Kod = NovKod
                .GoIma = False
            End With
        End If
    End Sub
    Public Property PolinjaS() As PolinjaReport()
        Get
            Return bPolinjas
        End Get
        Set(ByVal Value As PolinjaReport())
            bPolinjas = Value
        End Set
    End Property
    Public Function NajdiPoleReport(ByVal KodPole As String, ByRef PoleReport As PolinjaReport) As Boolean
        Dim rInd As Object

        ' With no fields added the lookup returns False; otherwise KoloniMap must already have
        ' been built by ZavrsiPolnenje.
        If KolkuPolinja < 0 Then
            Return False
        End If

        ' koristime hast tabeli
        rInd = KoloniMap(KodPole.ToLower)

        If rInd Is Nothing Then
            Return False
        End If

        ' PolinjaReport is a structure, so the caller gets a copy and changing it leaves the
        ' stored field untouched.
        PoleReport = bPolinjas(Convert.ToInt32(rInd))

        Return True
    End Function
    Public Function NajdiPoleReportIndex(ByVal KodPole As String, ByRef wKade As Integer) As Boolean
        Dim rInd As Object

        If KolkuPolinja < 0 Then
            Return False
        End If

        ' koristime hast tabeli
        rInd = KoloniMap(KodPole.ToLower)

        If rInd Is Nothing Then
            Return False
        End If

        wKade = Convert.ToInt32(rInd)

        Return True
    End Function
    Public Function NajdiPoleReportIma(ByVal KodPole As String, ByRef PoleReport As PolinjaReport) As Boolean
        Dim rInd As Object

        If KolkuPolinja < 0 Then
            Return False
        End If

        ' koristime hast tabeli
        rInd = KoloniMap(KodPole.ToLower)

        If rInd Is Nothing Then
            Return False
        End If

        PoleReport = bPolinjas(Convert.ToInt32(rInd))

        ' True only if the XML had an element for this code; PoleReport is still filled when the
        ' code exists but the XML lacked it.
        Return PoleReport.GoIma

    End Function
    Private Sub NapolniOdXML()
        Dim aReader As System.Xml.XmlTextReader
        Dim sDrg1, sDrg2, sFont, sKod, sTekst As String
        Dim wInd As Integer

        If KolkuPolinja < 0 Then
            Exit Sub
        End If

        ' The file name joins the configuration path, "IzvPar" and the report language code.
        aReader = New System.Xml.XmlTextReader(modPrv.PatekaKonfig & "IzvPar" & Zemi.JazikIzv & ".xml")
        ' With no resolver, the reader does not fetch external DTDs or entities.
        aReader.XmlResolver = Nothing

        Do While aReader.Read()

            If aReader.NodeType = Xml.XmlNodeType.Element Then
                If aReader.HasAttributes Then
                    If aReader.MoveToAttribute("Kod") Then
                        sKod = aReader.Value
                        ' Matching ignores case because the lookup lowercases the XML Kod; with
                        ' duplicate codes only the last index is in the map, so only that slot is
                        ' updated.
                        If NajdiPoleReportIndex(sKod, wInd) Then
                            With bPolinjas(wInd)
                                .GoIma = True
                                ' An attribute that is absent leaves the slot's earlier value,
                                ' normally Nothing.
                                If aReader.MoveToAttribute("Tekst") Then
                                    sTekst = aReader.Value
                                    .Tekst = sTekst
                                End If
                                If aReader.MoveToAttribute("Font") Then
                                    sFont = aReader.Value
                                    .Font = sFont
                                End If
                                If aReader.MoveToAttribute("Drg1") Then
                                    sDrg1 = aReader.Value
                                    .Drg1 = sDrg1
                                End If
                                If aReader.MoveToAttribute("Drg2") Then
                                    sDrg2 = aReader.Value
                                    .Drg2 = sDrg2
                                End If
                            End With
                        End If
                    End If
                End If
                ' Moves the reader from an attribute back to its element before the next Read.
                aReader.MoveToElement()
            End If
        Loop

        aReader.Close()

    End Sub
    Private Sub NapolniHashTable()
        Dim bInd As Integer

        KoloniMap = New Collections.Hashtable

        If bPolinjas Is Nothing Then
            Exit Sub
        End If

        For bInd = 0 To UBound(bPolinjas, 1)
            With bPolinjas(bInd)
                ' The indexer overwrites, so a duplicated code ends up mapped to its highest
                ' index.
                KoloniMap(.Kod) = bInd
            End With
        Next
    End Sub
    Public Structure PolinjaReport
        Public Kod As String
        Public Tekst As String
        Public Font As String
        Public Drg1 As String
        Public Drg2 As String
        Public GoIma As Boolean
    End Structure

End Class
