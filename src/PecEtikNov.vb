' Prints one label per row returned by the stored procedure pl_DajRabotnik, with each row repeated
' a given number of times and the labels laid out on a grid on each page. The constructor runs the
' procedure and fills KojTekstEtiketa with each row's code, its upper-cased name and a shared name
' from TekParam. It then calls PecatiOpst, which loads the layout from the XML file through
' Koordinati (or uses EtikDefaultKoord) and starts a PrintDocument. pd_PrintPage draws each
' label's name, logo, barcode, code and company text at its grid slot, and the counters at the end
' of the class carry the position from one page to the next. Barcodes are drawn bar by bar from
' the tables in the fields, except for type e128, which is written as characters in a barcode
' font.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO
Public Class PecEtikNov
    Inherits System.Windows.Forms.Form
    Dim PaperOrient As String = "P"
    Private pkInstalledPrinters As String
    Private pkResolution As PrinterResolution
    Private WithEvents pd As New PrintDocument
    Dim ProcitajKonfig As New Zemi
    Dim bKojaEtiketa As String = ""
    ''' <summary>
    ''' Each row is one symbol. Index 0 is the value that OdrediOdNiza matches on. Then three
    ''' (start, width) pairs give the bars, in units of SirinaBar, within an 11-unit cell.
    ''' PecElement draws each bar (start − 1) units from the cell's left edge. For row 12
    ''' {12,1,1,3,2,7,3} that gives a 1-unit bar at 0, a 2-unit bar at 2 and a 3-unit bar at 6.
    ''' </summary>
    Private aSiteCode()() As Integer = New Integer()() {
        New Integer() {0, 1, 2, 4, 2, 8, 2},
        New Integer() {1, 1, 2, 5, 2, 8, 2},
        New Integer() {2, 1, 2, 5, 2, 9, 2},
        New Integer() {3, 1, 1, 4, 1, 7, 2},
        New Integer() {4, 1, 1, 4, 1, 8, 2},
        New Integer() {5, 1, 1, 5, 1, 8, 2},
        New Integer() {6, 1, 1, 4, 2, 8, 1},
        New Integer() {7, 1, 1, 4, 2, 9, 1},
        New Integer() {8, 1, 1, 5, 2, 9, 1},
        New Integer() {9, 1, 2, 5, 1, 8, 1},
        New Integer() {10, 1, 2, 5, 1, 9, 1},
        New Integer() {11, 1, 2, 6, 1, 9, 1},
        New Integer() {12, 1, 1, 3, 2, 7, 3},
        New Integer() {13, 1, 1, 4, 2, 7, 3},
        New Integer() {14, 1, 1, 4, 2, 8, 3},
        New Integer() {15, 1, 1, 3, 3, 8, 2},
        New Integer() {16, 1, 1, 4, 3, 8, 2},
        New Integer() {17, 1, 1, 4, 3, 9, 2},
        New Integer() {18, 1, 2, 5, 3, 10, 1},
        New Integer() {19, 1, 2, 5, 1, 7, 3},
        New Integer() {20, 1, 2, 5, 1, 8, 3},
        New Integer() {21, 1, 2, 4, 3, 9, 1},
        New Integer() {22, 1, 2, 5, 3, 9, 1},
        New Integer() {23, 1, 3, 5, 2, 8, 3},
        New Integer() {24, 1, 3, 5, 1, 8, 2},
        New Integer() {25, 1, 3, 6, 1, 8, 2},
        New Integer() {26, 1, 3, 6, 1, 9, 2},
        New Integer() {27, 1, 3, 5, 2, 9, 1},
        New Integer() {28, 1, 3, 6, 2, 9, 1},
        New Integer() {29, 1, 3, 6, 2, 10, 1},
        New Integer() {30, 1, 2, 4, 2, 7, 2},
        New Integer() {31, 1, 2, 4, 2, 9, 2},
        New Integer() {32, 1, 2, 6, 2, 9, 2},
        New Integer() {33, 1, 1, 3, 1, 7, 2},
        New Integer() {34, 1, 1, 5, 1, 7, 2},
        New Integer() {35, 1, 1, 5, 1, 9, 2},
        New Integer() {36, 1, 1, 3, 2, 8, 1},
        New Integer() {37, 1, 1, 5, 2, 8, 1},
        New Integer() {38, 1, 1, 5, 2, 10, 1},
        New Integer() {39, 1, 2, 4, 1, 8, 1},
        New Integer() {40, 1, 2, 6, 1, 8, 1},
        New Integer() {41, 1, 2, 6, 1, 10, 1},
        New Integer() {42, 1, 1, 3, 2, 6, 3},
        New Integer() {43, 1, 1, 3, 2, 8, 3},
        New Integer() {44, 1, 1, 5, 2, 8, 3},
        New Integer() {45, 1, 1, 3, 3, 7, 2},
        New Integer() {46, 1, 1, 3, 3, 9, 2},
        New Integer() {47, 1, 1, 5, 3, 9, 2},
        New Integer() {48, 1, 3, 5, 3, 9, 2},
        New Integer() {49, 1, 2, 4, 1, 8, 3},
        New Integer() {50, 1, 2, 6, 1, 8, 3},
        New Integer() {51, 1, 2, 4, 3, 8, 1},
        New Integer() {52, 1, 2, 4, 3, 10, 1},
        New Integer() {53, 1, 2, 4, 3, 8, 3},
        New Integer() {54, 1, 3, 5, 1, 7, 2},
        New Integer() {55, 1, 3, 5, 1, 9, 2},
        New Integer() {56, 1, 3, 7, 1, 9, 2},
        New Integer() {57, 1, 3, 5, 2, 8, 1},
        New Integer() {58, 1, 3, 5, 2, 10, 1},
        New Integer() {59, 1, 3, 7, 2, 10, 1},
        New Integer() {60, 1, 3, 5, 4, 10, 1},
        New Integer() {61, 1, 2, 5, 1, 10, 1},
        New Integer() {62, 1, 4, 8, 1, 10, 1},
        New Integer() {63, 1, 1, 3, 1, 6, 2},
        New Integer() {64, 1, 1, 3, 1, 8, 2},
        New Integer() {65, 1, 1, 4, 1, 6, 2},
        New Integer() {66, 1, 1, 4, 1, 9, 2},
        New Integer() {67, 1, 1, 6, 1, 8, 2},
        New Integer() {68, 1, 1, 6, 1, 9, 2},
        New Integer() {69, 1, 1, 3, 2, 7, 1},
        New Integer() {70, 1, 1, 3, 2, 9, 1},
        New Integer() {71, 1, 1, 4, 2, 7, 1},
        New Integer() {72, 1, 1, 4, 2, 10, 1},
        New Integer() {73, 1, 1, 6, 2, 9, 1},
        New Integer() {74, 1, 1, 6, 2, 10, 1},
        New Integer() {75, 1, 2, 7, 1, 10, 1},
        New Integer() {76, 1, 2, 5, 1, 7, 1},
        New Integer() {77, 1, 4, 6, 3, 10, 1},
        New Integer() {78, 1, 2, 7, 1, 9, 1},
        New Integer() {79, 1, 1, 5, 4, 10, 1},
        New Integer() {80, 1, 1, 3, 1, 6, 4},
        New Integer() {81, 1, 1, 4, 1, 6, 4},
        New Integer() {82, 1, 1, 4, 1, 7, 4},
        New Integer() {83, 1, 1, 3, 4, 9, 1},
        New Integer() {84, 1, 1, 4, 4, 9, 1},
        New Integer() {85, 1, 1, 4, 4, 10, 1},
        New Integer() {86, 1, 4, 6, 1, 9, 1},
        New Integer() {87, 1, 4, 7, 1, 9, 1},
        New Integer() {88, 1, 4, 7, 1, 10, 1},
        New Integer() {89, 1, 2, 4, 2, 7, 4},
        New Integer() {90, 1, 2, 4, 4, 9, 2},
        New Integer() {91, 1, 4, 6, 2, 9, 2},
        New Integer() {92, 1, 1, 3, 1, 5, 4},
        New Integer() {93, 1, 1, 3, 1, 7, 4},
        New Integer() {94, 1, 1, 5, 1, 7, 4},
        New Integer() {95, 1, 1, 3, 4, 8, 1},
        New Integer() {96, 1, 1, 3, 4, 10, 1},
        New Integer() {97, 1, 4, 6, 1, 8, 1},
        New Integer() {98, 1, 4, 6, 1, 10, 1},
        New Integer() {99, 1, 1, 3, 3, 7, 4},
        New Integer() {100, 1, 1, 3, 4, 8, 3},
        New Integer() {101, 1, 3, 5, 1, 7, 4},
        New Integer() {102, 1, 4, 6, 1, 8, 3}}
    Private aStartA() As Integer = New Integer() {103, 1, 2, 4, 1, 9, 1}
    Private aStartB() As Integer = New Integer() {104, 1, 2, 4, 1, 7, 1}
    ''' <summary>
    ''' PecBarKod draws this element first with zero sums, so PecElement does not add its value 105.
    ''' PecBarKod seeds its running sum with 105 instead.
    ''' </summary>
    Private aStartC() As Integer = New Integer() {105, 1, 2, 4, 1, 7, 3}
    Private aStop() As Integer = New Integer() {0, 1, 2, 6, 3, 10, 1}
    ''' <summary>
    ''' Draws one 2-unit bar. Its other widths are 0, and PecLentaSing skips zero widths.
    ''' </summary>
    Private aTerm() As Integer = New Integer() {0, 1, 2, 0, 0, 0, 0}
    ''' <summary>
    ''' Drawn before a lone last digit in PecBarKod. Its value 100 enters the weighted sum like any
    ''' data symbol.
    ''' </summary>
    Private aShiftB() As Integer = New Integer() {100, 1, 1, 3, 4, 8, 3}
    ''' <summary>
    ''' Indexed by digit, with seven modules per digit, where '1' draws a bar. KreirajEAN13 uses
    ''' LeftHand_Odd or LeftHand_Even for digits 2 to 7, and Right_Hand for digits 8 to 12 and the
    ''' check digit.
    ''' </summary>
    Private LeftHand_Odd() As String = New String() {"0001101", "0011001", "0010011", "0111101", "0100011", "0110001", "0101111", "0111011", "0110111", "0001011"}
    Private LeftHand_Even() As String = New String() {"0100111", "0110011", "0011011", "0100001", "0011101", "0111001", "0000101", "0010001", "0001001", "0010111"}
    Private Right_Hand() As String = New String() {"1110010", "1100110", "1101100", "1000010", "1011100", "1001110", "1010000", "1000100", "1001000", "1110100"}
    ''' <summary>
    ''' Row n gives the O/E letter for each of the six left-hand digits when the first digit is n.
    ''' For example, first digit 1 gives OOEOEE, so digits 4, 6 and 7 use LeftHand_Even.
    ''' </summary>
    Private Parity() As String = New String() {"OOOOOO", "OOEOEE", "OOEEOE", "OOEEEO", "OEOOEE", "OEEOOE", "OEEEOO", "OEOEOE", "OEOEEO", "OEEOEO"}
    ''' <summary>
    ''' Kreiraj128B takes a character's value as its 1-based position here minus one, so space is 0
    ''' and 'A' is 33. A character not in this string gets position 0, which means index −1 into
    ''' Code_B, and that throws.
    ''' </summary>
    Private sKarakteri As String = " !" + Chr(34) + "#$%" + Chr(38) + "'()*+,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\]^_`abcdefghijklmnopqrstuvwxyz{|}~"
    ''' <summary>
    ''' Indexed by symbol value, with eleven modules per symbol. Code_B(104) is the same pattern as
    ''' the fixed prefix that Kreiraj128B puts before the data.
    ''' </summary>
    Private Code_B() As String = New String() {"11011001100", "11001101100", "11001100110", "10010011000", "10010001100", "10001001100", "10011001000", "10011000100", "10001100100", "11001001000", "11001000100", "11000100100", "10110011100", "10011011100", "10011001110", "10111001100", "10011101100", "10011100110", "11001110010", "11001011100", "11001001110", "11011100100", "11001110100", "11101101110", "11101001100", "11100101100", "11100100110", "11101100100", "11100110100", "11100110010", "11011011000", "11011000110", "11000110110", "10100011000", "10001011000", "10001000110", "10110001000", "10001101000", "10001100010", "11010001000", "11000101000", "11000100010", "10110111000", "10110001110", "10001101110", "10111011000", "10111000110", "10001110110", "11101110110", "11010001110", "11000101110", "11011101000", "11011100010", "11011101110", "11101011000", "11101000110", "11100010110", "11101101000", "11101100010", "11100011010", "11101111010", "11001000010", "11110001010", "10100110000", "10100001100", "10010110000", "10010000110", "10000101100", "10000100110", "10110010000", "10110000100", "10011010000", "10011000010", "10000110100", "10000110010", "11000010010", "11001010000", "11110111010", "11000010100", "10001111010", "10100111100", "10010111100", "10010011110", "10111100100", "10011110100", "10011110010", "11110100100", "11110010100", "11110010010", "11011011110", "11011110110", "11110110110", "10101111000", "10100011110", "10001011110", "10111101000", "10111100010", "11110101000", "11110100010", "10111011110", "10111101110", "11101011110", "11110101110", "11010000100", "11010010000", "11010011100"}
    ''' <summary>
    ''' The constructor fills only bSif_art, bSif_bar, bImeart and bImeObj. PrintPage also reads
    ''' bImePodg for the e128 caption and guards it with If(..., "") because it stays Nothing.
    ''' </summary>
    Private Structure TekstEtiketa
        Public bSif_art As String
        Public bImeart As String
        Public bImeArt2 As String
        Public bSif_bar As String
        Public bSif_bar2 As String
        Public bImeObj As String
        Public bCena As Double
        Public bCenaBezDDV As Double
        Public bCenaSoDDV As Double
        Public bCenaPak As Double
        Public bImaKomerc As Double
        Public bImaBroevi As Double
        Public bDDVProc As Double
        Public bDogCena As Double
        Public bMalCena As Double
        Public bGotCena As Double
        Public bSpeCena As Double
        Public bStaraCena As Double
        Public bDeklArt As String
        Public bImePodg As String
        Public bDatRok As String
        Public bEdMera As String
        Public bOrgEd As Integer
        Public bAltImeArt As String
        Public bStaraCenaSoDDV As Double
        Public bStaraCenaBezDDV As Double
        Public bStaraMalCena As Double
        Public bStaraGotCena As Double
        Public bStaraCenaPak As Double
        Public bStaraDogCena As Double
    End Structure
    ''' <summary>
    ''' Grows by one entry per label, in reader order, with each row repeated brEtik times back to
    ''' back. PrintPage walks it starting from iBrojacDosegaVkupno.
    ''' </summary>
    Private KojTekstEtiketa() As TekstEtiketa
    Private bVoForm As EkranOpst
    Private Shared ProcitajXML As New UnvFunkcii
    Private bImeFajl As String
    ''' <summary>
    ''' Overwritten by Koordinati or EtikDefaultKoord before printing. It is used only when the
    ''' constructor received an empty printer name.
    ''' </summary>
    Private sPrinter As String = "ETISYS EP-725"
    Private sOrientation As String = "P"
    Private sPaperSize As String = ""
    ''' <summary>
    ''' Margins and offsets are kept in the scaled units that Koordinati produces. Each item on a
    ''' label is placed at margin + item offset + slot index × EtikHorOff or EtikVertOff.
    ''' </summary>
    Private TopMarg As Single = 0
    Private LeftMarg As Single = 0
    Private BrEtikHor As Integer = 1
    Private BrEtikVert As Integer = 1
    Private EtikHorOff As Single = 0
    Private EtikVertOff As Single = 0
    ''' <summary>
    ''' The *Pec and *Ramka flags switch an item on only when they equal "d" in either case; any
    ''' other text leaves it off.
    ''' </summary>
    Private EtikRamka As String = "N"
    Private LogoPec As String = "N"
    Private LogoFile As String = ""
    Private LogoX As Single = 0
    Private LogoY As Single = 0
    Private LogoSir As Single = 24
    Private LogoVis As Single = 24
    Private ImePec As String = "D"
    Private ImeX As Single = 5
    Private ImeY As Single = 2
    Private ImeRectW As Single = 250
    Private ImeRectH As Single = 40
    Private ImeAlligneH As String = "L"
    Private ImeAlligneV As String = "T"
    Private ImePecRamka As String = "N"
    Private ImeFont As String = "Mac C Swiss"
    Private ImeGFont As Integer = 9
    Private ImeSFont As String = "R"
    Private SifArtPec As String = "D"
    Private SifArtX As Single = 210
    Private SifArtY As Single = 90
    Private SifArtFont As String = "Tahoma"
    Private SifArtGFont As Integer = 7
    Private SifArtSFont As String = "R"
    Private BarKodPec As String = "D"
    Private BarKodX As Single = 10
    Private BarKodY As Single = 65
    Private GFontBarKod As Integer = 7
    ''' <summary>
    ''' Picks the barcode drawer in PrintPage: e13, e128 or b128 in any case, and anything else goes
    ''' to PecBarKod.
    ''' </summary>
    Private BarKodTip As String = ""
    ''' <summary>
    ''' SirinaBar and VisinaBar are read without the 3.937 scaling, so the XML gives them directly
    ''' in drawing units.
    ''' </summary>
    Private SirinaBar As Single = 1
    Private VisinaBar As Single = 20
    Private BarKodBroj As String = "D"
    Private FirmaPec As String = "D"
    Private FirmaX As Single = 5
    Private FirmaY As Single = 2
    Private FirmaFont As String = "Mac C Swiss"
    Private FirmaGFont As Integer = 9
    Private FirmaSFont As String = "B"
    ''' <summary>
    ''' Reads each layout key from the XML through ZemiOdXML_Nov. A missing key gives "" or 0; most
    ''' keys replace that with a default, but margins and offsets stay 0. Some defaults differ from
    ''' EtikDefaultKoord: FirmaPec falls back to "N" here instead of "D", and GFontBarKod falls back
    ''' to 8 instead of 7.
    ''' </summary>
    Private Sub Koordinati(ByVal ImeXML As String)
        sPrinter = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "Printer"))
        If sPrinter = "" Then sPrinter = "ET"
        sOrientation = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "Orientation"))
        If sOrientation = "" Then sOrientation = "P"

        ' Multiplying by 3.937 (100 / 25.4) turns a millimetre value into hundredths of an inch.
        ' Example: 10 becomes 39.37. PrintPage draws in points, so Rab.xml holds 0.72 of each mm.
        TopMarg = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "TopMarg")) * 3.937)
        LeftMarg = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "LeftMarg")) * 3.937)
        BrEtikHor = Konv.ObjVoInt(ProcitajXML.ZemiOdXML_Nov(ImeXML, "BrEtikHor"))
        ' A zero count would make bBrojacEtik 0. PrintPage compares its page count to that value
        ' only after incrementing, so every label would land on one page. Forcing 1 avoids this.
        If BrEtikHor = 0 Then BrEtikHor = 1
        BrEtikVert = Konv.ObjVoInt(ProcitajXML.ZemiOdXML_Nov(ImeXML, "BrEtikVert"))
        If BrEtikVert = 0 Then BrEtikVert = 1
        ' bBrojacEtik is the number of labels per page; for example, 3 across and 4 down gives 12.
        If BrEtikHor <> 0 AndAlso BrEtikVert <> 0 Then bBrojacEtik = BrEtikHor * BrEtikVert
        EtikHorOff = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "EtikHorOff")) * 3.937)
        EtikVertOff = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "EtikVertOff")) * 3.937)

        ' LogoPec, EtikRamka and ImePecRamka have no fallback, so a missing key turns them off.
        LogoPec = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "LogoPec"))
        EtikRamka = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "EtikRamka"))
        LogoFile = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "LogoFile"))
        LogoX = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "LogoX")) * 3.937)
        LogoY = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "LogoY")) * 3.937)
        LogoSir = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "LogoSir")) * 3.937)
        If LogoSir = 0 Then LogoSir = 24
        LogoVis = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "LogoVis")) * 3.937)
        If LogoVis = 0 Then LogoVis = 24

        ImePec = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImePec"))
        If ImePec = "" Then ImePec = "D"
        ImeX = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeX")) * 3.937)
        ImeY = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeY")) * 3.937)
        ImeRectW = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeRectW")) * 3.937)
        If ImeRectW = 0 Then ImeRectW = 240
        ImeRectH = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeRectH")) * 3.937)
        If ImeRectH = 0 Then ImeRectH = 40
        ImePecRamka = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImePecRamka"))
        ImeAlligneH = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeAlligneH"))
        If ImeAlligneH = "" Then ImeAlligneH = "L"
        ImeAlligneV = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeAlligneV"))
        If ImeAlligneV = "" Then ImeAlligneV = "T"
        ImeFont = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeFont"))
        If ImeFont = "" Then ImeFont = "Mac C Swiss"
        ImeSFont = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeSFont"))
        If ImeSFont = "" Then ImeSFont = "R"
        ImeGFont = Konv.ObjVoInt(ProcitajXML.ZemiOdXML_Nov(ImeXML, "ImeGFont"))
        If ImeGFont = 0 Then ImeGFont = 9

        SifArtPec = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "SifArtPec"))
        If SifArtPec = "" Then SifArtPec = "D"
        SifArtX = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "SifArtX")) * 3.937)
        SifArtY = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "SifArtY")) * 3.937)
        SifArtFont = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "SifArtFont"))
        If SifArtFont = "" Then SifArtFont = "Tahoma"
        SifArtSFont = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "SifArtSFont"))
        If SifArtSFont = "" Then SifArtSFont = "R"
        SifArtGFont = Konv.ObjVoInt(ProcitajXML.ZemiOdXML_Nov(ImeXML, "SifArtGFont"))
        If SifArtGFont = 0 Then SifArtGFont = 7

        BarKodPec = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "BarKodPec"))
        If BarKodPec = "" Then BarKodPec = "D"
        BarKodX = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "BarKodX")) * 3.937)
        BarKodY = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "BarKodY")) * 3.937)
        GFontBarKod = Konv.ObjVoInt(ProcitajXML.ZemiOdXML_Nov(ImeXML, "GFontBarKod"))
        If GFontBarKod = 0 Then GFontBarKod = 8
        BarKodTip = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "BarKodTip"))
        SirinaBar = Konv.ObjVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "SirinaBar"))
        If SirinaBar = 0 Then SirinaBar = 1
        VisinaBar = Konv.ObjVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "VisinaBar"))
        If VisinaBar = 0 Then VisinaBar = 20
        BarKodBroj = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "BarKodBroj"))
        If BarKodBroj = "" Then BarKodBroj = "D"


        ' Unlike EtikDefaultKoord, a missing FirmaPec key turns the company line off.
        FirmaPec = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "FirmaPec"))
        If FirmaPec = "" Then FirmaPec = "N"
        FirmaX = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "FirmaX")) * 3.937)
        FirmaY = Konv.ObjVoSingle(Konv.TxtVoSingle(ProcitajXML.ZemiOdXML_Nov(ImeXML, "FirmaY")) * 3.937)
        FirmaFont = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "FirmaFont"))
        If FirmaFont = "" Then FirmaFont = "Tahoma"
        FirmaSFont = Konv.ObjVoStr(ProcitajXML.ZemiOdXML_Nov(ImeXML, "FirmaSFont"))
        If FirmaSFont = "" Then FirmaSFont = "B"
        FirmaGFont = Konv.ObjVoInt(ProcitajXML.ZemiOdXML_Nov(ImeXML, "FirmaGFont"))
        If FirmaGFont = 0 Then FirmaGFont = 9
    End Sub
    ''' <summary>
    ''' Loads the labels and prints them at once. Each empty filter string becomes DBNull, and each
    ''' non-empty date string goes through Convert.ToDateTime, which throws on text it cannot parse.
    ''' With neither Dodadeni nor DodIzm the four added-date parameters are not sent at all. With
    ''' DodIzm, both date pairs take DatumOd and DatumDo.
    ''' </summary>
    Sub New(ByVal VoForma As EkranOpst, ByVal Sifra_Firma As String, ByVal RabOdnos As String, ByVal Sifra_Oe As String,
            ByVal Sif_Progr As String, ByVal DatVrabOd As String, ByVal DatVrabDo As String,
            ByVal DatPresOd As String, ByVal DatPresDo As String, ByVal DatumOd As String, ByVal DatumDo As String,
            ByVal Invalid As String, ByVal brEtik As Integer, ByVal ImeFajl As String, ByVal ImePrinter As String, ByVal Dodadeni As Boolean,
            ByVal DodIzm As Boolean)
        Dim bBr As Integer, poz As Integer, Cmd As SqlClient.SqlCommand
        Dim bSQL As String = "pl_DajRabotnik"
        Dim Dr As SqlClient.SqlDataReader
        bVoForm = VoForma
        bImeFajl = ImeFajl
        bImePrinter = ImePrinter
        Cmd = New SqlClient.SqlCommand
        With Cmd
            ' The reader is opened on the shared connection as it is, so the connection must
            ' already be open when the form is built.
            .Connection = modPrv.cn
            .CommandType = CommandType.StoredProcedure
            .CommandText = bSQL
            .Parameters.Clear()
            ' IIf evaluates both branches, so Konv.ObjVoInt(Sifra_Firma) runs even when the code
            ' is empty. The date parameters below use If, which evaluates only the chosen branch.
            .Parameters.Add(New SqlParameter("@Sifra_Firma", IIf(Sifra_Firma = "", DBNull.Value, Konv.ObjVoInt(Sifra_Firma))))
            .Parameters.Add(New SqlParameter("@Rab_Odnos", RabOdnos))
            .Parameters.Add(New SqlParameter("@Sifra_Oe", IIf(Sifra_Oe = "", DBNull.Value, Sifra_Oe)))
            .Parameters.Add(New SqlParameter("@Sif_Progr", IIf(Sif_Progr = "", DBNull.Value, Sif_Progr)))
            .Parameters.Add(New SqlParameter("@DatVrabOd", If(DatVrabOd = "", CObj(DBNull.Value), CObj(Convert.ToDateTime(DatVrabOd)))))
            .Parameters.Add(New SqlParameter("@DatVrabDo", If(DatVrabDo = "", CObj(DBNull.Value), CObj(Convert.ToDateTime(DatVrabDo)))))
            .Parameters.Add(New SqlParameter("@DatPresOd", If(DatPresOd = "", CObj(DBNull.Value), CObj(Convert.ToDateTime(DatPresOd)))))
            .Parameters.Add(New SqlParameter("@DatPresDo", If(DatPresDo = "", CObj(DBNull.Value), CObj(Convert.ToDateTime(DatPresDo)))))
            If Dodadeni And Not DodIzm Then
                .Parameters.Add(New SqlParameter("@DatDodadeniOd", DatumOd))
                .Parameters.Add(New SqlParameter("@DatDodadeniDo", DatumDo))
                .Parameters.Add(New SqlParameter("@DatDodIzmOd", DBNull.Value))
                .Parameters.Add(New SqlParameter("@DatDodIzmDo", DBNull.Value))
            End If
            If DodIzm Then
                .Parameters.Add(New SqlParameter("@DatDodadeniOd", DatumOd))
                .Parameters.Add(New SqlParameter("@DatDodadeniDo", DatumDo))
                .Parameters.Add(New SqlParameter("@DatDodIzmOd", DatumOd))
                .Parameters.Add(New SqlParameter("@DatDodIzmDo", DatumDo))
            End If
            .Parameters.Add(New SqlParameter("@Invalid", Invalid))
        End With
        Dr = Cmd.ExecuteReader
        poz = -1
        ' Adds brEtik copies of each row. With brEtik 0 or less no entries are made, poz stays −1
        ' and nothing prints.
        While Dr.Read
            For bBr = 1 To brEtik
                poz += 1
                ReDim Preserve KojTekstEtiketa(poz)
                With KojTekstEtiketa(poz)
                    .bSif_art = Konv.ObjVoStr(Dr("Sifra_Rab")).Trim
                    .bSif_bar = .bSif_art
                    .bImeart = UCase(Konv.ObjVoStr(Dr("ImeRab"))).Trim
                    .bImeObj = TekParam.ImePret.Trim
                End With
                ' SakaPrekin is checked after every copy. A true result stops reading the whole
                ' result set and keeps the labels gathered so far.
                If bVoForm.SakaPrekin() Then Exit While
            Next bBr
        End While
        Dr.Close()
        ' Printing starts only when at least one label was collected.
        If poz >= 0 Then PecatiOpst(1)
    End Sub
    ''' <summary>
    ''' Builds a fresh PrintDocument in the WithEvents field, so pd_PrintPage stays attached to the
    ''' new object. Loads the layout from bImeFajl when that file exists and from the built-in
    ''' values otherwise, then prints synchronously. Errors from the printer or from any page are
    ''' shown in a message box instead of being rethrown.
    ''' </summary>
    Private Sub PecatiOpst(ByVal iBrEtik As Integer)
        ' StandardPrintController prints without the progress dialog that a PrintDocument shows by
        ' default.
        Dim ps As New StandardPrintController
        If iBrEtik < 1 Then iBrEtik = 1
        pd = New PrintDocument
        If File.Exists(bImeFajl) Then
            Koordinati(bImeFajl)
        Else
            EtikDefaultKoord()
        End If
        Try
            pd.PrintController = ps
            ' A printer name passed to the constructor wins over the one in the layout file.
            If bImePrinter <> "" Then
                pd.PrinterSettings.PrinterName = bImePrinter
            Else
                pd.PrinterSettings.PrinterName = sPrinter
            End If 'bImePrinter
            If sOrientation = "L" Then pd.DefaultPageSettings.Landscape = True
            ' IsValid is false when no installed printer has that name, and then nothing is sent.
            If pd.PrinterSettings.IsValid Then
                pd.Print()
            Else
                MessageBox.Show("Printer is invalid.")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Greska vo pecatenje")
        End Try
    End Sub
    ''' <summary>
    ''' Draws labels starting at iBrojacDosegaVkupno, filling slots left to right and then down.
    ''' After bBrojacEtik labels the page is full: the running total grows, the slot resets, and
    ''' HasMorePages is set if labels remain. For example, with 3×2 per page and 8 labels, page one
    ''' draws labels 0–5; the total of 6 is below 8, so a second page draws 6 and 7 and ends with
    ''' HasMorePages False.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        Dim ef As System.Drawing.Font
        Dim gr As Graphics = e.Graphics
        ' In points: libgdiplus draws a printer page's text at 1 point per unit in any page unit, its bars by the unit, and
        ' sets a font at its size in pixels as points, so the label's fonts are made in pixels (DajFont and the captions).
        gr.PageUnit = GraphicsUnit.Point
        'Draw using the Graphics object: gr
        'graphics functions - Void DrawRectangle(nekoja olovka, x,y,sirineBroj,visinaBroj)
        Dim MultiplePages As Boolean = False, i As Integer, imax As Integer
        Dim ir As Integer, sf As System.Drawing.StringFormat
        Dim rect As System.Drawing.RectangleF
        imax = UBound(KojTekstEtiketa)
        ' iBrojac counts only the labels on this page. The slot indexes carry over from the reset
        ' at the end of the previous page.
        iBrojac = 0
        For i = iBrojacDosegaVkupno To imax
            ir = i
            ' The frame starts 3 units above and to the left of the name's origin and is one label
            ' pitch wide and high, so with zero offsets it has no size.
            If EtikRamka.ToLower = "d" Then
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, LeftMarg + ImeX + (iBrEtikHor * EtikHorOff) - 3, TopMarg + ImeY + (iBrEtikVert * EtikVertOff) - 3, EtikHorOff, EtikVertOff)
            End If
            If ImePec.ToLower = "d" Then
                ' The name wraps and aligns inside ImeRectW by ImeRectH, and text that does not
                ' fit is clipped to that rectangle.
                rect = DajRect(LeftMarg + ImeX + (iBrEtikHor * EtikHorOff), TopMarg + ImeY + (iBrEtikVert * EtikVertOff), ImeRectW, ImeRectH)
                If ImePecRamka.ToLower = "d" Then e.Graphics.DrawRectangle(Pens.Black, LeftMarg + ImeX + (iBrEtikHor * EtikHorOff), TopMarg + ImeY + (iBrEtikVert * EtikVertOff), ImeRectW, ImeRectH)
                sf = DajAlligne(ImeAlligneH, ImeAlligneV)
                ef = DajFont(ImeFont, ImeGFont, ImeSFont)
                e.Graphics.DrawString(KojTekstEtiketa(ir).bImeart.Trim, ef, Brushes.Black, rect, sf) : ef.Dispose()
            End If
            ' The logo file is opened again for every label and its image is disposed right after
            ' drawing, so the file is not held between labels.
            If LogoPec.ToLower = "d" AndAlso File.Exists(LogoFile) Then
                Dim PictBox As New PictureBox
                PictBox.Size = New Size(20, 20) : PictBox.Image = Image.FromFile(LogoFile) : e.Graphics.DrawImage(PictBox.Image, LeftMarg + LogoX + (iBrEtikHor * EtikHorOff), TopMarg + LogoY + (iBrEtikVert * EtikVertOff), LogoSir, LogoVis)
                PictBox.Image.Dispose() : PictBox.Image = Nothing : PictBox.Dispose()
            End If
            ' Empty barcode text skips the barcode. PecBarKod returns silently on non-digits, and
            ' KreirajEAN13 on any length other than 12; a non-digit among 12 characters makes
            ' KreirajEAN13 throw.
            If BarKodPec.ToLower = "d" AndAlso KojTekstEtiketa(ir).bSif_bar.Trim <> "" Then
                If BarKodTip.ToLower = "e13" Then
                    KreirajEAN13(gr, KojTekstEtiketa(ir).bSif_bar.Trim, LeftMarg + BarKodX + (iBrEtikHor * EtikHorOff), TopMarg + BarKodY + (iBrEtikVert * EtikVertOff))
                ElseIf BarKodTip.ToLower = "e128" Then
                    KreirajEAN128(gr, KojTekstEtiketa(ir).bSif_bar.Trim, LeftMarg + BarKodX + (iBrEtikHor * EtikHorOff), TopMarg + BarKodY + (iBrEtikVert * EtikVertOff), If(KojTekstEtiketa(ir).bImePodg, "").Trim)
                ElseIf BarKodTip.ToLower = "b128" Then
                    Kreiraj128B(gr, KojTekstEtiketa(ir).bSif_bar.Trim, LeftMarg + BarKodX + (iBrEtikHor * EtikHorOff), TopMarg + BarKodY + (iBrEtikVert * EtikVertOff), SirinaBar, VisinaBar)
                Else
                    PecBarKod(gr, KojTekstEtiketa(ir).bSif_bar.Trim, LeftMarg + BarKodX + (iBrEtikHor * EtikHorOff), TopMarg + BarKodY + (iBrEtikVert * EtikVertOff))
                End If
            End If
            If SifArtPec.ToLower = "d" Then
                ef = DajFont(SifArtFont, SifArtGFont, SifArtSFont)
                e.Graphics.DrawString(KojTekstEtiketa(ir).bSif_art.Trim, ef, Brushes.Black, LeftMarg + SifArtX + (iBrEtikHor * EtikHorOff), TopMarg + SifArtY + (iBrEtikVert * EtikVertOff)) : ef.Dispose()
            End If
            If FirmaPec.ToLower = "d" Then
                ef = DajFont(FirmaFont, FirmaGFont, FirmaSFont)
                e.Graphics.DrawString(KojTekstEtiketa(ir).bImeObj.Trim, ef, Brushes.Black, LeftMarg + FirmaX + (iBrEtikHor * EtikHorOff), TopMarg + FirmaY + (iBrEtikVert * EtikVertOff)) : ef.Dispose()
            End If
            ' Slot advance: with BrEtikHor 3, the columns go 0, 1, 2 and then wrap to column 0 of
            ' the next row.
            iBrojac += 1
            If iBrEtikHor >= BrEtikHor - 1 Then
                iBrEtikHor = 0 : iBrEtikVert += 1
            Else
                iBrEtikHor += 1
            End If
            ' Only a full page ends the loop early. A partly filled last page runs to imax with
            ' MultiplePages still False.
            If iBrojac = bBrojacEtik Then
                iBrojacDosegaVkupno += iBrojac : iBrEtikHor = 0 : iBrEtikVert = 0
                If iBrojacDosegaVkupno >= imax + 1 Then
                    MultiplePages = False : Exit For
                Else
                    MultiplePages = True : Exit For
                End If
            End If
        Next i
        ' DoEvents processes pending window messages between pages.
        Application.DoEvents()
        e.HasMorePages = MultiplePages
    End Sub
    ''' <summary>
    ''' GolFont is in points; the font is made in pixels of that size, which libgdiplus prints as points. On failure a
    ''' message is shown and a 10-point LorriBex.fontTek font is used; in PrintPage that can happen once per label.
    ''' </summary>
    Private Function DajFont(ByVal ImeFont As String, ByVal GolFont As Integer, ByVal FontSt As String) As Font
        Dim ef As Font, efs As FontStyle
        Try
            efs = DajStyle(FontSt)
            ef = New Font(ImeFont, GolFont, efs, GraphicsUnit.Pixel)
            Return ef
        Catch ex As Exception
            MessageBox.Show(ex.Message) : ef = New Font(LorriBex.fontTek, 10, FontStyle.Regular, GraphicsUnit.Pixel) : Return ef
        End Try
    End Function
    ''' <summary>
    ''' Takes one letter, b, i, s or u, in any case; anything else, including empty, gives Regular.
    ''' Only one style can apply, so combined codes fall to Regular.
    ''' </summary>
    Private Function DajStyle(ByVal FontSt As String) As FontStyle
        DajStyle = New FontStyle : FontSt = LCase(FontSt)
        If FontSt = "b" Then
            Return FontStyle.Bold
        ElseIf FontSt = "i" Then
            Return FontStyle.Italic
        ElseIf FontSt = "s" Then
            Return FontStyle.Strikeout
        ElseIf FontSt = "u" Then
            Return FontStyle.Underline
        Else
            Return FontStyle.Regular
        End If
    End Function
    Private Function DajRect(ByVal x As Single, ByVal y As Single, ByVal w As Single, ByVal h As Single) As System.Drawing.RectangleF
        Dim r As System.Drawing.RectangleF
        r = New RectangleF(x, y, w, h) : Return r
    End Function
    ''' <summary>
    ''' Horizontal codes are r and c, vertical codes are f and c. Any other value, including empty,
    ''' aligns near, which means left or top.
    ''' </summary>
    Private Function DajAlligne(ByVal ha As String, ByVal va As String) As StringFormat
        Dim sf As New StringFormat
        If ha.ToLower = "r" Then
            sf.Alignment = StringAlignment.Far
        ElseIf ha.ToLower = "c" Then
            sf.Alignment = StringAlignment.Center
        Else
            sf.Alignment = StringAlignment.Near
        End If
        If va.ToLower = "f" Then
            sf.LineAlignment = StringAlignment.Far
        ElseIf va.ToLower = "c" Then
            sf.LineAlignment = StringAlignment.Center
        Else
            sf.LineAlignment = StringAlignment.Near
        End If
        Return sf
    End Function
    ''' <summary>
    ''' Draws digits as weighted symbols after the 105 start element. Pairs of digits map to values
    ''' 0–99, and a lone last digit is drawn as the shift element (100) plus the value 16 + digit.
    ''' bBroj is the running sum and bSuma the position, passed to PecElement as Suma and Reden.
    ''' Example "123": 105 + 12×1 + 100×2 + 19×3 = 374, and 374 mod 103 = 65 picks the check row.
    ''' </summary>
    Private Sub PecBarKod(ByVal gr As Graphics, ByVal Kodot As String, ByVal x As Single, ByVal y As Single)
        Dim aOneDigit() As Integer
        Dim strKod As String, bOneDigit As String, bBroj As Integer, bKod As Integer
        Dim bSuma As Integer = 0
        ' Non-digit text draws nothing, while empty text passes this check.
        If Not SamoNumerici(Kodot) Then Exit Sub
        Dim wX As Single = x, wY As Single = y
        ' Zero sums mean PecElement adds nothing for the start, check, stop and end elements.
        PecElement(gr, wX, wY, Me.aStartC, 0, 0)
        bBroj = 105 : strKod = Kodot
        While strKod.Trim <> ""
            If strKod.Length > 1 Then
                bOneDigit = strKod.Substring(0, 2) : strKod = strKod.Substring(2)
            Else
                bOneDigit = strKod.Substring(0, 1) : strKod = ""
            End If
            If bOneDigit.Length = 1 Then
                Me.PecElement(gr, wX, wY, Me.aShiftB, bBroj, bSuma)
                aOneDigit = OdrediOdNiza(16 + Convert.ToInt32(bOneDigit))
                If Not aOneDigit Is Nothing Then Me.PecElement(gr, wX, wY, aOneDigit, bBroj, bSuma)
            Else
                aOneDigit = OdrediOdNiza(Convert.ToInt32(bOneDigit))
                If Not aOneDigit Is Nothing Then PecElement(gr, wX, wY, aOneDigit, bBroj, bSuma)
            End If
        End While
        ' bKod is 0–102, and aSiteCode has rows for all of those values.
        bKod = bBroj Mod 103 : aOneDigit = Me.OdrediOdNiza(bKod)
        PecElement(gr, wX, wY, aOneDigit, 0, 0)
        PecElement(gr, wX, wY, Me.aStop, 0, 0)
        PecElement(gr, wX, wY, Me.aTerm, 0, 0)
        ' When BarKodBroj is d, the digits are printed 2 units below the bars.
        If BarKodBroj.ToLower = "d" Then
            Dim ef As New Font("Tahoma", GFontBarKod, FontStyle.Regular, GraphicsUnit.Pixel)
            gr.DrawString(Kodot, ef, Brushes.Black, x, y + VisinaBar + 2) : ef.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Draws one element's three bars and moves x (ByRef) 11 units to the right, so consecutive
    ''' elements abut. When Suma is above 0 it also increments the position Reden and adds value ×
    ''' position; this is how PecBarKod builds its check sum. Callers pass 0, 0 to draw without
    ''' counting.
    ''' </summary>
    Private Sub PecElement(ByVal gr As Graphics, ByRef x As Single, ByVal y As Single, ByVal acElem() As Integer, ByRef Suma As Integer, ByRef Reden As Integer)
        Dim w, q As Single
        w = (acElem(1) - 1) * SirinaBar : q = acElem(2) * SirinaBar
        PecLentaSing(gr, x + w, y, q, VisinaBar)
        w = (acElem(3) - 1) * SirinaBar : q = acElem(4) * SirinaBar
        PecLentaSing(gr, x + w, y, q, VisinaBar)
        w = (acElem(5) - 1) * SirinaBar : q = acElem(6) * SirinaBar
        PecLentaSing(gr, x + w, y, q, VisinaBar)
        x += 11 * SirinaBar
        If Suma > 0 Then
            Reden += 1 : Suma += acElem(0) * Reden
        End If
    End Sub
    ''' <summary>
    ''' Fills an integer-sized bar; a width of 0 or less draws nothing.
    ''' </summary>
    Private Sub PecLenta(ByVal gr As Graphics, ByVal x As Single, ByVal y As Single, ByVal Sirina As Integer, ByVal Visina As Integer)
        If Sirina > 0 Then
            gr.FillRectangle(Brushes.Black, x, y, Sirina, Visina)
        End If
    End Sub
    ''' <summary>
    ''' Linear search of aSiteCode by value. Returns Nothing for values outside 0–102, which
    ''' PecBarKod checks for before drawing data symbols.
    ''' </summary>
    Private Function OdrediOdNiza(ByVal wCode As Integer) As Integer()
        Dim aElem() As Integer
        For i As Integer = 0 To UBound(Me.aSiteCode)
            aElem = Me.aSiteCode(i)
            If aElem(0) = wCode Then Return aElem
        Next i
        Return Nothing
    End Function
    ''' <summary>
    ''' Returns True for an empty string.
    ''' </summary>
    Private Function SamoNumerici(ByVal Kodot As String) As Boolean
        Dim Ss As String
        For i As Integer = 0 To Kodot.Length - 1
            Ss = Kodot.Substring(i, 1)
            If Ss < "0" OrElse Ss > "9" Then Return False
        Next i
        Return True
    End Function
    ''' <summary>
    ''' Takes exactly 12 digits and computes the 13th. The first digit is written as text left of
    ''' the bars and only selects the Parity row. Digits 2–7 follow the left guard, while digits
    ''' 8–12 and the check digit follow the centre guard; the guards are drawn 10 units taller.
    ''' </summary>
    Private Sub KreirajEAN13(ByVal gr As Graphics, ByVal xstr As String, ByVal x As Single, ByVal y As Single)
        Dim i, val As Integer, bStr As String, bpom As String = "", Checksum As Integer
        Dim tempx, tempy As Single
        Dim LfHand As String, bSuma As Integer = 0
        Checksum = 0 : bStr = xstr
        If Len(xstr) <> 12 Then
            Exit Sub
        End If
        LfHand = Parity(CInt(Mid(xstr, 1, 1)))
        Dim ef As New Font("Tahoma", 7, FontStyle.Bold, GraphicsUnit.Pixel)
        gr.DrawString(Mid(bStr, 1, 1), ef, Brushes.Black, x, y + VisinaBar)
        ' Leaves 10 units of room for the leading digit's text.
        x += 10
        PecatiEAN("101", gr, x, y, True) : tempx = x
        For i = 1 To Len(xstr)
            ' Weights are counted from the right: with 12 digits, odd positions get 1 and even
            ' positions get 3. For 400638133393 the sums are 20 and 23×3 = 69, total 89, so val is
            ' 9 and the check digit is 1.
            If (Len(xstr) + 1 - i) Mod 2 = 0 Then
                bSuma += Convert.ToInt32(Mid(xstr, i, 1))
            Else
                bSuma += (Convert.ToInt32(Mid(xstr, i, 1)) * 3)
            End If
            If i = 8 Then
                PecatiEAN("01010", gr, x, y, True)
                ' tempx and tempy keep the x where the left and right digit groups start, for the
                ' captions drawn below.
                tempy = x
            End If
            val = CInt(Mid(xstr, i, 1))
            If i > 1 And i < 8 Then
                bpom = CStr(IIf(Mid(LfHand, i - 1, 1) = "E", LeftHand_Even(val), LeftHand_Odd(val)))
                PecatiEAN(bpom, gr, x, y, False)
            ElseIf i > 1 And i >= 8 Then
                bpom = Right_Hand(val)
                PecatiEAN(bpom, gr, x, y, False)
            End If
        Next i
        'EAN Checksum
        val = (bSuma Mod 10)
        ' A sum ending in 0 leaves Checksum at 0.
        If val <> 0 Then Checksum = 10 - val
        bStr &= CStr(Checksum) : bpom = Right_Hand(Checksum)
        PecatiEAN(bpom, gr, x, y, False)
        PecatiEAN("101", gr, x, y, True)
        If BarKodBroj.ToLower = "d" Then
            ' bStr now has 13 characters: characters 2–7 go under the left half and 8–13 under the
            ' right half.
            gr.DrawString(Mid(bStr, 2, 6), ef, Brushes.Black, tempx, y + VisinaBar)
            gr.DrawString(Mid(bStr, 8, 6), ef, Brushes.Black, tempy, y + VisinaBar)
        End If
        ef.Dispose()
    End Sub
    Private Sub KreirajEAN8(ByVal gr As Graphics, ByVal xstr As String, ByVal x As Integer, ByVal y As Integer, ByVal Sirina As Integer, ByVal Visina As Integer)
    End Sub
    ''' <summary>
    ''' Each character is one module of SirinaBar, and '1' draws a bar. x is ByRef, so successive
    ''' calls continue where the previous one ended; y is ByRef but never changed.
    ''' </summary>
    Private Sub PecatiEAN(ByVal strBarKod As String, ByVal gr As Graphics, ByRef x As Single, ByRef y As Single, ByVal DodajVisina As Boolean)
        Dim i As Integer, VisinaPecatenje As Single = VisinaBar
        If strBarKod.Trim = "" Then Exit Sub
        If DodajVisina = True Then VisinaPecatenje = VisinaBar + 10
        For i = 1 To Len(strBarKod)
            If Mid(strBarKod, i, 1) = "1" Then
                PecLentaSing(gr, x, y, SirinaBar, VisinaPecatenje)
            End If
            x += SirinaBar
        Next i
    End Sub
    ''' <summary>
    ''' The sum starts at 104, the value of the fixed start pattern, and adds each character's value
    ''' times its 1-based position. Example "AB": 104 + 1×33 + 2×34 = 205, and 205 mod 103 = 102
    ''' picks Code_B(102). The result is start + data patterns + check pattern + a fixed end string,
    ''' which Pecati128B draws.
    ''' </summary>
    Private Sub Kreiraj128B(ByVal gr As Graphics, ByVal xstr As String, ByVal x As Single, ByVal y As Single, ByVal Sirina As Single, ByVal Visina As Single)
        If Len(xstr) = 0 Then Exit Sub
        Dim i, j As Integer, bVal As Integer, ThisCode, ThisChar, BarStr, CheckString As String
        bVal = 104
        For i = 1 To Len(xstr)
            ThisChar = Mid(xstr, i, 1)
            ' CheckString starts as Nothing, which VB string concatenation treats as empty.
            j = InStr(Me.sKarakteri, ThisChar) : CheckString = CheckString + Code_B(j - 1)
            bVal += i * (j - 1)
        Next i
        bVal = bVal Mod 103 : ThisCode = Code_B(bVal)
        BarStr = "11010010000" + CheckString + ThisCode + "1100011101011"
        Pecati128B(BarStr, gr, x, y, Sirina, Visina, xstr)
    End Sub
    ''' <summary>
    ''' Every character advances x by Sirina. The text is written under the bars from the starting
    ''' x, in bold SifArtFont at GFontBarKod pixels.
    ''' </summary>
    Private Sub Pecati128B(ByVal strBarKod As String, ByVal gr As Graphics, ByVal x As Single, ByVal y As Single, ByVal Sirina As Single, ByVal Visina As Single, ByVal BarKodot As String)
        Dim i As Integer, temp As Single = x
        If strBarKod.Trim = "" Then Exit Sub
        For i = 1 To Len(strBarKod)
            If Mid(strBarKod, i, 1) = "1" Then
                PecLentaSing(gr, x, y, Sirina, Visina)
            End If
            x += Sirina
        Next i
        Using ef As New Font(SifArtFont, GFontBarKod, FontStyle.Bold, GraphicsUnit.Pixel)
            gr.DrawString(BarKodot, ef, Brushes.Black, temp, y + Visina)
        End Using
    End Sub
    ''' <summary>
    ''' All barcode bars go through here. A width of zero or less draws nothing, which lets aTerm
    ''' carry zero-width slots.
    ''' </summary>
    Private Sub PecLentaSing(ByVal gr As Graphics, ByVal x As Single, ByVal y As Single, ByVal Sirina As Single, ByVal Visina As Single)
        If Sirina > 0 Then
            gr.FillRectangle(Brushes.Black, x, y, Sirina, Visina)
        End If
    End Sub
    ''' <summary>
    ''' Draws the code as characters in the "Code 128" font rather than as bars. The sum starts at
    ''' 206 and adds each character's table index times (position + 1); each Chr(&amp;H1D) is first
    ''' replaced by Chr(&amp;HCA), which counts as 102. The check value mod 103 maps to a character
    ''' code by adding 32 below 95 and 100 otherwise, so 10 becomes Chr(42). xstrZagr is written
    ''' under the glyphs at their measured height.
    ''' </summary>
    Private Sub KreirajEAN128(ByVal gr As Graphics, ByVal xstr As String, ByVal x As Single, ByVal y As Single, ByVal xstrZagr As String)
        Dim EAN128, u, v As Integer
        Dim xBarKodot As Single
        Dim EAN128a As String = Chr(202)
        ' No unit is given, so this font is sized in points, unlike the pixel fonts used
        ' elsewhere.
        Dim ef1 As New Font("Code 128", GFontBarKod, FontStyle.Regular)
        Dim cad As String = ""
        If xstr.Trim = "" Then Exit Sub
        v = 206
        Dim BarGen_Code_128 As String = " !" + Chr(34) + "#$%" + Chr(&H26) + "'()*+,-./0123456789:;<=>?@ABCDEFGHIJKLMNOPQRSTUVWXYZ[\]^_`abcdefghijklmnopqrstuvwxyz{|}~" + Chr(0) + Chr(1) + Chr(2) + Chr(3) + Chr(4) + Chr(5) + Chr(6) + Chr(7) + Chr(8) + Chr(9) + Chr(10) + Chr(&HFF)
        If Len(xstr) > 0 Then
            xstr = Replace(xstr, Chr(&H1D), Chr(&HCA))
            For u = 1 To Len(xstr)
                If Mid(xstr, u, 1) = Chr(&HCA) Then
                    v += ((u + 1) * 102)
                Else
                    v += (u + 1) * (InStr(1, BarGen_Code_128, Mid(xstr, u, 1)) - 1)
                End If
            Next u
            v = v Mod 103 : EAN128 = Konv.ObjVoInt(IIf(v < 95, v + 32, v + 100))
            cad = Chr(&HCC) + Chr(&HCA) + xstr + Chr(EAN128) + Chr(&HCE)
            gr.DrawString(cad, ef1, Brushes.Black, x, y)
            xBarKodot = gr.MeasureString(cad, ef1).Height
            Using ef As New Font("Tahoma", 7, FontStyle.Bold, GraphicsUnit.Pixel)
                gr.DrawString(xstrZagr, ef, Brushes.Black, x + 10, y + xBarKodot + 1)
            End Using
        End If
        ef1.Dispose()
    End Sub
    ''' <summary>
    ''' Layout used when the XML file is missing: one label per page, no margins or offsets, name,
    ''' code, barcode and company line on, logo and frame off, and company font size 12.
    ''' </summary>
    Private Sub EtikDefaultKoord()
        sPrinter = "ET" : sOrientation = "P" : TopMarg = 0 : LeftMarg = 0 : BrEtikHor = 1 : BrEtikVert = 1
        bBrojacEtik = BrEtikHor * BrEtikVert : EtikHorOff = 0 : EtikVertOff = 0 : LogoPec = "N" : EtikRamka = "N"
        LogoFile = "" : LogoX = 0 : LogoY = 0 : LogoSir = 24 : LogoVis = 24
        ImePec = "D" : ImeX = 1 : ImeY = 1 : ImeRectW = 240 : ImeRectH = 40 : ImePecRamka = "N" : ImeAlligneH = "L"
        ImeAlligneV = "T" : ImeFont = "Mac C Swiss" : ImeSFont = "R" : ImeGFont = 9
        SifArtPec = "D" : SifArtX = 200 : SifArtY = 90 : SifArtFont = "Tahoma" : SifArtSFont = "R" : SifArtGFont = 7
        BarKodPec = "D" : BarKodX = 8 : BarKodY = 68 : GFontBarKod = 7 : BarKodTip = "" : SirinaBar = 1 : VisinaBar = 20
        BarKodBroj = "D" : FirmaPec = "D" : FirmaX = 200 : FirmaY = 90 : FirmaFont = "Tahoma" : FirmaSFont = "B" : FirmaGFont = 12
    End Sub
    ''' <summary>
    ''' Paging state shared by PrintPage across its calls. iBrojac counts labels on this page,
    ''' iBrojacDosegaVkupno counts labels finished on earlier pages, and bBrojacEtik is the number
    ''' of labels per page.
    ''' </summary>
    Dim iBrojac As Integer = 0, iBrojacDosegaVkupno As Integer = 0, bBrojacEtik As Integer = 1
    ''' <summary>
    ''' Slot of the next label on the page, column then row, both counted from 0.
    ''' </summary>
    Dim iBrEtikHor As Integer = 0, iBrEtikVert As Integer = 0
    ''' <summary>
    ''' Set by the constructor. When not empty, it overrides the printer named in the layout.
    ''' </summary>
    Dim bImePrinter As String = ""
End Class
