Imports System.Data.SqlClient
Imports wPlata5.MeniAktSite

Public Class frmMatic

    ''' <summary>
    ''' Shared by every instance, so each newly opened form continues the cascade count;
    ''' NajdiLocation cycles it through 1 to KonfMaxSledniFormi and then wraps back to 1.
    ''' </summary>
    Private Shared KojPoRed As Integer = 0

    ''' <summary>
    ''' Screen position of the first form in a cascade; later forms are shifted from here by the
    ''' offset settings below.
    ''' </summary>
    Private Shared KonfPocX As Integer = 200
    Private Shared KonfPocY As Integer = 70
    Private Shared KonfOffSlednaFormaX As Integer = 40
    Private Shared KonfOffSlednaFormaY As Integer = 40
    Private Shared KonfOffSlednaFormaXMin As Integer = 5
    Private Shared KonfOffSlednaFormaYMin As Integer = 5
    ''' <summary>
    ''' Controls how far the vertical offset grows before wrapping, through Mod in NajdiLocation,
    ''' while KonfMaxSledniFormi controls when the horizontal offset resets.
    ''' </summary>
    Private Shared KonfMaxSledniFormiNadolu As Integer = 5
    Private Shared KonfMaxSledniFormi As Integer = 10

    ''' <summary>
    ''' Grid margins and height; VisinaGrid plus YOffPocetokGrid also sets the Y position of the
    ''' button row under the grid in NacrtajEkran.
    ''' </summary>
    Private XOffPocetokGrid As Integer = 10
    Private YOffPocetokGrid As Integer = 10
    Private XOffDesnoPoGrid As Integer = 40
    Private VisinaGrid As Integer = 350

    ''' <summary>
    ''' One OpstTextBox per grid column, with the same index as sPolinja, sImeNsl and iDolz; it
    ''' starts with a single slot and is resized once the column count is known.
    ''' </summary>
    Dim txtOpst(0) As OpstTextBox

    Dim sKojSifr As String
    Dim sKrit As String
    Dim sSifIme As String
    ''' <summary>
    ''' Parallel per-column arrays: field expression, header text and width in characters. They are
    ''' sized generously first and then cut to the real column count with ReDim Preserve.
    ''' </summary>
    Dim sPolinja() As String
    Dim iDolz() As Integer
    Dim sImeNsl() As String
    ''' <summary>
    ''' Row buffer reused for every row handed to DodajRedica.
    ''' </summary>
    Dim sVred() As String
    ''' <summary>
    ''' Result read through Odbrano after the form closes; it stays empty unless a row was accepted.
    ''' </summary>
    Dim sOdbrano As String = ""
    ''' <summary>
    ''' Code handed to MeniAkt by PovikajMask; when the metadata gives none, it becomes "a-" plus
    ''' the lower-cased name.
    ''' </summary>
    Dim KodZaAzur As String
    ''' <summary>
    ''' Row cap used only when the generic SELECT * query is generated.
    ''' </summary>
    Dim iKolkuVrati As Integer = 1000
    ''' <summary>
    ''' Holds whatever MeniAkt returned; it stays Nothing unless PovikajMask ran.
    ''' </summary>
    Dim bNarednaForma As System.Windows.Forms.Form
    Dim MojFontPomosen As New Drawing.Font(LorriBex.fontTekNum, 10)
    Dim sOpen As String
    Dim sPrefix As String
    Dim sImeIme As String
    Dim sImeSif As String
    Dim sOpenSite1 As String
    ''' <summary>
    ''' Caller-prepared command used by the second constructor; PopolniOdDobienCmd executes it once.
    ''' </summary>
    Dim DobienCmd As SqlClient.SqlCommand
    ''' <summary>
    ''' True in list-of-values mode, where the search box does not requery and the selection is read
    ''' from the "sto" column.
    ''' </summary>
    Dim bLista As Boolean = False

    ''' <summary>
    ''' Kriterium is a condition fragment placed right after the search column, such as " LIKE
    ''' 'AB%'", and PoSifraIme "S" searches the code column instead of the name column.
    ''' InitializeComponent must run before NacrtajEkran, because NacrtajEkran configures the
    ''' designer's controls.
    ''' </summary>
    Public Sub New(ByVal KojSifrarnik As String, ByVal Kriterium As String, ByVal PoSifraIme As String)
        MyBase.New()
        sKojSifr = UCase(KojSifrarnik)
        sKrit = Kriterium
        sSifIme = PoSifraIme
        InitializeComponent()
        NacrtajEkran()
        PopolniOdTabela("N")
    End Sub

    ''' <summary>
    ''' Columns still come from the metadata tables, but rows come from GotovCmd by position, so the
    ''' command's columns must line up with the headers built in PopolniOdTabela.
    ''' </summary>
    Public Sub New(ByVal KojSifrarnik As String, ByVal GotovCmd As SqlClient.SqlCommand)
        MyBase.New()
        sKojSifr = UCase(KojSifrarnik)
        sKrit = ""
        sSifIme = "I"
        DobienCmd = GotovCmd
        InitializeComponent()
        NacrtajEkran()
        PopolniOdTabela("D")
    End Sub

    ''' <summary>
    ''' Shows a fixed list of strings instead of table data; no database access is made.
    ''' </summary>
    Public Sub New(ByVal KojSifrarnik As String, ByVal sVred() As String)
        MyBase.New()
        sKojSifr = UCase(KojSifrarnik)
        sKrit = ""
        sSifIme = "I"
        bLista = True
        InitializeComponent()
        NacrtajEkran()
        PopolniOdLista(sVred)
    End Sub

    ''' <summary>
    ''' Lays out the bottom row of controls relative to the grid height and sets the title from
    ''' resources. PopolniOdTabela may later overwrite the title with the metadata caption.
    ''' </summary>
    Private Sub NacrtajEkran()
        KeyPreview = True
        NajdiLocation()

        Me.Size = New System.Drawing.Size(450, 450)
        Me.Text = resTek.GetString(sKojSifr)

        ' 'GreskaProv
        GreskaProv.ContainerControl = Me

        ' 'cmdOdiVoVert
        With cmdOdiVoVert
            ' With the defaults the Y position is 350 + 10 + 10 = 370, just below the grid.
            .Location = New System.Drawing.Point(110, VisinaGrid + YOffPocetokGrid + 10)
            .Size = New System.Drawing.Size(120, 48)
            .Font = MojFontPomosen
            .Text = resTek.GetString("vovert")
            .Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        End With

        With lblPrebar
            .Location = New System.Drawing.Point(246, VisinaGrid + YOffPocetokGrid + 14)
            .Size = New System.Drawing.Size(95, 52)
            .Text = resTek.GetString("m-poime")
        End With

        With txtPrebar
            .Location = New System.Drawing.Point(360, VisinaGrid + YOffPocetokGrid + 17)
            .Size = New System.Drawing.Size(50, 52)
            .Text = ""
        End With

        ' 'cmdPecati
        With cmdPecati
            ' Placed 115 px left of cmdOdiVoVert; its top is txtPrebar's top (377) minus 7, which
            ' equals cmdOdiVoVert's 370, so the buttons line up.
            .Location = New System.Drawing.Point(cmdOdiVoVert.Left - 115, txtPrebar.Top - 7)
            .Size = New System.Drawing.Size(132, 48)
            .Text = resTek.GetString("p-pecati")
            .Font = MojFontPomosen
            .Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        End With

        ' 'frmMatic
        Me.Controls.AddRange(New System.Windows.Forms.Control() {cmdOdiVoVert, lblPrebar, txtPrebar, cmdPecati})

        'Sredi ja ja pozicijata
        cmdOdiVoVert.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left

        ' sKojSifr is already upper-cased by the constructors. Only the button is disabled here;
        ' the F3 key in Preview_KeyUp still calls PovikajMask.
        If UCase(sKojSifr) = "REKAPITULAR" OrElse UCase(sKojSifr).StartsWith("SYS") OrElse UCase(sKojSifr) = "LISTAVRED" Then
            cmdOdiVoVert.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a two-column grid: a visible column keyed "sto" that holds the trimmed values, and a
    ''' zero-width column keyed "xx" that gets an empty cell in each row. If LstVred is Nothing,
    ''' UBound throws and the Catch shows the message.
    ''' </summary>
    Private Sub PopolniOdLista(ByVal LstVred() As String)
        Dim Golemina As Font = New System.Drawing.Font(LorriBex.fontTek, 11, System.Drawing.FontStyle.Regular)
        Dim FontVred As Font = New System.Drawing.Font(LorriBex.fontTek, 11, System.Drawing.FontStyle.Regular)

        txtOpst(0) = New OpstTextBox
        ' Preserve keeps the box already created in slot 0 while adding slot 1 for the hidden
        ' column.
        ReDim Preserve txtOpst(1)
        txtOpst(1) = New OpstTextBox
        lsvMatic = New NasLstEd("lsvMatic", XOffPocetokGrid, YOffPocetokGrid, 400, VisinaGrid, Nothing, False, Golemina, FontVred)
        lsvMatic.TabIndex = 0
        lsvMatic.GridLines = True
        Try
            ReDim sPolinja(0)
            ReDim iDolz(0)
            ReDim sImeNsl(0)

            lsvMatic.PocniCrtanje()

            sImeNsl(0) = "Vrednosti"
            lsvMatic.DodajKolonaSirChar("sto", sImeNsl(0), txtOpst(0), 10, False, Nothing)
            ' A width of 0 keeps this second column out of view; PopolniOdTabela likewise rejects
            ' grids with fewer than two columns.
            lsvMatic.DodajKolonaSirChar("xx", "", txtOpst(1), 0, False, Nothing)

            ' An empty array has an upper bound of -1, so the loop adds no rows.
            For i As Integer = 0 To UBound(LstVred)
                Dim sVred() As String = {LstVred(i).Trim, ""}
                lsvMatic.DodajRedica(sVred)
            Next

            lsvMatic.ZavrsiCrtanje()
            lsvMatic.Pocni()
            Me.Controls.Add(lsvMatic)
            Me.Controls.Add(txtOpst(0))
            Me.Controls.Add(txtOpst(1))

            lsvMatic.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
            ' The form width follows the total column width plus the left and right margins, so
            ' wider columns produce a wider form.
            Me.Width = lsvMatic.SirinaPoKoloni() + XOffPocetokGrid + XOffDesnoPoGrid
            Me.ActiveControl = txtOpst(0)

        Catch ex As Exception
            ' The error is only displayed; the form stays open with whatever part of the grid was
            ' already built.
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads this name's row from SITE1SIF, which supplies the base query or preset keyword
    ''' (sOpen), prefix, name and code columns, caption and update code. It then derives the column
    ''' list in one of three ways: fixed for KATART with a command, from SITE11SI rows when sOpen is
    ''' empty, or by parsing the SELECT list of sOpen. After that it adds the grid columns and loads
    ''' rows. SoReader "D" loads rows from DobienCmd; any other value uses PopolniSoPodatoci with
    ''' sKrit.
    ''' </summary>
    Private Sub PopolniOdTabela(ByVal SoReader As String)
        Dim DobienRdr As SqlClient.SqlDataReader = Nothing
        Dim Golemina As Font = New System.Drawing.Font(LorriBex.fontTek, 11, System.Drawing.FontStyle.Regular)
        Dim FontVred As Font = New System.Drawing.Font(LorriBex.fontTek, 11, System.Drawing.FontStyle.Regular)
        ' Only the font for values changes per table; the header font stays the same.
        If sKojSifr = "KATART" AndAlso TekParam.P_KirLatImeArt = "L" Then
            FontVred = New System.Drawing.Font(LorriBex.fontTekNum, 10, System.Drawing.FontStyle.Regular)
        ElseIf sKojSifr = "DRGPODEL" Then
            FontVred = New System.Drawing.Font(LorriBex.fontTekNum, 11, System.Drawing.FontStyle.Regular)
        ElseIf sKojSifr = "EVPOTRABOT" OrElse sKojSifr = "PROGRAMI" OrElse sKojSifr = "OPERACLISTAART" OrElse sKojSifr = "OPERAC" Then
            FontVred = New System.Drawing.Font(LorriBex.fontTekNum, 11, System.Drawing.FontStyle.Regular)
        End If

        Dim j As Integer
        Dim i, m, k, Kolk, KoloniBr As Integer
        Dim Prekin As Boolean = False

        Dim LoCmd As New SqlClient.SqlCommand
        txtOpst(0) = New OpstTextBox
        lsvMatic = New NasLstEd("lsvMatic", XOffPocetokGrid, YOffPocetokGrid, 400, VisinaGrid, Nothing, False, Golemina, FontVred)
        lsvMatic.TabIndex = 0
        With lsvMatic
            .GridLines = True
        End With
        Try
            With LoCmd
                .Connection = cn
                .CommandType = CommandType.Text
                ' The name is passed as a parameter; the same @Ime parameter is reused later for
                ' the SITE11SI lookup.
                .CommandText = "SELECT * FROM SITE1SIF WHERE KIME = @Ime"
                .Parameters.AddWithValue("@Ime", UCase(sKojSifr))
                DobienRdr = .ExecuteReader
                ' If no metadata row exists, sImeSif stays Nothing, the IndexOf call below throws,
                ' and the Catch reports it.
                If DobienRdr.Read Then
                    sOpen = Konv.ObjVoStr(DobienRdr("sOpen")).Trim
                    sPrefix = Konv.ObjVoStr(DobienRdr("prefix")).Trim
                    sImeIme = Konv.ObjVoStr(DobienRdr("CIIME"))
                    sImeSif = Konv.ObjVoStr(DobienRdr("KIIME"))
                    Me.Text = Konv.ObjVoStr(DobienRdr("CIME"))
                    KodZaAzur = Konv.ObjVoStr(DobienRdr("KOD")).Trim
                End If
                DobienRdr.Close()
                ' Keeps the code column name up to the first comma. If there is no comma (-1) or
                ' it is at position 0, up to 20 characters are kept. For example, "SIFRA,IME"
                ' gives "SIFRA", while "KOD" gives i = 20, which is then capped to 3.
                i = sImeSif.IndexOf(",")
                If i <= 0 Then
                    i = 20
                End If
                If i > sImeSif.Length Then
                    i = sImeSif.Length
                End If
                sImeSif = sImeSif.Substring(0, i)

                ' Keeps the stored keyword, because sOpen is replaced by generated SQL below;
                ' PopolniSoPodatoci tests sOpenSite1 to choose the matching GROUP BY.
                sOpenSite1 = sOpen
                If KodZaAzur = "" Then
                    KodZaAzur = "a-" & LCase(sKojSifr)
                End If

                ' Room for up to 31 columns; the arrays are cut to m + 1 entries after the columns
                ' are found.
                ReDim sPolinja(30)
                ReDim iDolz(30)
                ReDim sImeNsl(30)
                ' For KATART, an empty sOpen or one of the PKB, VIN or ZAL-family keywords is
                ' turned into a SELECT that sums stock with SUM. The query ends at the joins
                ' because PopolniSoPodatoci appends the WHERE, GROUP BY and ORDER BY.
                If UCase(sKojSifr) = "KATART" Then
                    If sOpen.Trim = "" Then
                        sOpen = "SELECT TOP 1000 K.SIFRA_ART AS Sifra, K.IMEART AS Ime_na_artikal_________, K.EDMERA AS EdM, T.PROCOSN AS DDV_, SUM(Z.VLEZ-Z.IZLEZ) AS Zaliha, K.NABAVNA AS Nab_cena, K.DOGCENA AS Gol_cena, C.CENA AS Mal_cena " & _
                           " FROM KatArt K INNER JOIN Tarifi T ON K.Sifra_Tar = T.Sifra_Tar LEFT OUTER JOIN CenGrOrg C ON C.Sifra_Art=K.Sifra_Art AND Sif_GrOrg='VELES' LEFT OUTER JOIN Soart Z ON K.Sifra_Art = Z.Sifra_Art AND Z.Sifra_OE IN (100, 102, 301) "
                    ElseIf sOpen.Trim.StartsWith("PKB") Then
                        sOpen = "SELECT TOP 1000 K.SIFRA_ART AS Sifra, K.IMEART AS Ime_na_artikal____________, K.EDMERA AS EdM, T.PROCOSN AS DDV_, SUM(Z.VLEZ-Z.IZLEZ) AS Zaliha, K.DOGCENA AS ZA_VEDNAS, K.MALCENA AS ODLO@ENO, K.GOTCENA AS CENA3____"
                        ' PKBZN adds the purchase price column; PopolniSoPodatoci adds K.Nabavna
                        ' to GROUP BY for the same keyword, so the two must change together.
                        If sOpenSite1 = "PKBZN" Then
                            sOpen += ", K.NABAVNA AS Nabavna_"
                        End If
                        sOpen += " FROM KatArt K INNER JOIN Tarifi T ON K.Sifra_Tar = T.Sifra_Tar LEFT OUTER JOIN Soart Z ON K.Sifra_Art = Z.Sifra_Art AND Z.Sifra_OE IN (2, 3, 6, 5, 31) "
                    ElseIf sOpen.Trim.StartsWith("VIN") Then
                        Dim sPomosno As String = "100"
                        ' Text after the three-letter keyword becomes the Sifra_OE list; for
                        ' example "VIN2,3" gives "2,3", and plain "VIN" keeps "100".
                        If sOpen.Trim.Length > 3 Then
                            sPomosno = sOpen.Substring(3, sOpen.Trim.Length - 3)
                        End If
                        sOpen = "SELECT TOP 1000 K.SIFRA_ART AS Sifra, K.IMEART AS Ime_na_artikal___________________, K.EDMERA AS EdM, T.PROCOSN AS DDV_, SUM(Z.VLEZ-Z.IZLEZ) AS Zaliha, K.DOGCENA AS Golem_C_, K.MALCENA AS ODLO@ENO, K.GOTCENA AS Prodavnici, K.NABAVNA AS Nabavna_ " & _
                           "FROM KatArt K INNER JOIN Tarifi T ON K.Sifra_Tar = T.Sifra_Tar LEFT OUTER JOIN Soart Z ON K.Sifra_Art = Z.Sifra_Art AND Z.Sifra_OE IN (" & sPomosno & ") "
                    ElseIf sOpen.Trim.StartsWith("ZAL") OrElse sOpen.Trim.StartsWith("Z2C") OrElse sOpen.Trim.StartsWith("Z3C") OrElse sOpen.Trim.StartsWith("ZAD") OrElse sOpen.Trim.StartsWith("ZAZ") Then
                        ' Here the suffix is optional; when it is empty, the Sifra_OE filter is
                        ' left out, so stock is summed over every unit.
                        Dim sPomosno As String = ""
                        If sOpen.Trim.Length > 3 Then
                            sPomosno = sOpen.Substring(3, sOpen.Trim.Length - 3)
                        End If
                        sOpen = "SELECT TOP 1000 K.SIFRA_ART AS Sifra____, K.IMEART AS Ime_na_artikal_________, "

                        ' Z3C adds a supplier column and, further down, a join to Komint; its
                        ' GROUP BY in PopolniSoPodatoci includes Dob.IMEKUP.
                        If sOpenSite1.Trim.StartsWith("Z3C") Then
                            sOpen += "Dob.IMEKUP AS Dobavuv__, "
                        End If
                        sOpen += "K.EDMERA AS EdM, T.PROCOSN AS DDV_, SUM(Z.VLEZ-Z.IZLEZ) AS Zaliha"
                        If sOpenSite1.Trim.StartsWith("Z2C") Then
                            sOpen += ", K.DOGCENA AS Gol_cena, K.MALCENA AS Mal_cena, K.IMAKOMERC AS Pakuv "
                        ElseIf sOpenSite1.Trim.StartsWith("Z3C") Then
                            sOpen += ", K.DOGCENA AS CenaTT, K.MALCENA AS Magacini, K.GotCena AS Komerc, K.IMAKOMERC AS Pakuv "
                        ElseIf sOpenSite1.Trim.StartsWith("ZAD") Then
                            sOpen += ", Z.CENA AS CenaKat, K.IMAKOMERC AS Pakuv "
                        ElseIf sOpenSite1.Trim.StartsWith("ZAZ") Then
                            sOpen += ", Z.CENA AS Prod_Cena "
                        End If

                        sOpen += " FROM KatArt K INNER JOIN Tarifi T ON K.Sifra_Tar = T.Sifra_Tar LEFT OUTER JOIN Soart Z ON K.Sifra_Art = Z.Sifra_Art "

                        If sPomosno <> "" Then
                            sOpen += "AND Z.Sifra_OE IN (" & sPomosno & ") "
                        End If

                        If sOpenSite1.Trim.StartsWith("Z3C") Then
                            sOpen += " Left Outer Join Komint Dob On Dob.Sifra_Kup=K.Kto "
                        End If
                    End If
                End If

                ' Starting at -1 makes the first column index 0; at the end m holds the last
                ' index, not the count.
                m = -1
                ' With a ready command the seven columns are fixed. Rows are read by position, so
                ' the command must return them in this order.
                If UCase(sKojSifr) = "KATART" AndAlso SoReader = "D" Then
                    sPolinja(0) = "Sifra_Art"
                    sImeNsl(0) = "[ifra"
                    iDolz(0) = 10
                    sPolinja(1) = "ImeArt"
                    sImeNsl(1) = "Ime"
                    iDolz(1) = 30
                    sPolinja(2) = "Podgrupa"
                    sImeNsl(2) = "Podgrupa"
                    iDolz(2) = 15
                    sPolinja(3) = "Zaliha"
                    sImeNsl(3) = "Zaliha"
                    iDolz(3) = 8
                    sPolinja(4) = "DogCena"
                    sImeNsl(4) = ""
                    iDolz(4) = 8
                    sPolinja(5) = "Brend"
                    sImeNsl(5) = "Brend"
                    iDolz(5) = 15
                    sPolinja(6) = "Nom"
                    sImeNsl(6) = "Barkod"
                    iDolz(6) = 12
                    m = 6
                ElseIf Trim(sOpen) = "" Then
                    sOpen = "SELECT TOP " & iKolkuVrati & " * FROM " & sKojSifr
                    .CommandText = "SELECT * FROM SITE11SI WHERE KPIME = @Ime ORDER BY REDICA"
                    DobienRdr = .ExecuteReader
                    Do While (DobienRdr.Read())
                        m = m + 1
                        sPolinja(m) = Convert.ToString(DobienRdr("KIME"))
                        sImeNsl(m) = Convert.ToString(DobienRdr("CIME"))
                        iDolz(m) = Convert.ToInt32(DobienRdr("vkdolz"))
                    Loop
                    DobienRdr.Close()
                Else
                    ' j is a 1-based position in sOpen. 7 is the space after "SELECT" (6
                    ' characters), and 16 is the space after "SELECT TOP 1000" (15 characters),
                    ' which the KATART and KARTKOR queries start with.
                    j = 7
                    If UCase(sKojSifr) = "KATART" OrElse UCase(sKojSifr) = "KARTKOR" Then
                        j = 16
                    End If
                    Do While j < Len(sOpen)
                        ' Kolk is the position of the next comma in the rest of the string. When
                        ' there is no comma, or " FROM" comes first, this is the last column, and
                        ' Kolk marks " FROM" instead.
                        Kolk = InStr(Mid(sOpen, j), ",")
                        k = InStr(Mid(sOpen, j), " FROM")
                        If Kolk <= 0 Or k < Kolk Then
                            Kolk = InStr(Mid(sOpen, j), " FROM")
                            Prekin = True
                        End If
                        ' Each piece starts with a space. For " K.SIFRA_ART AS Sifra," the first
                        ' space after position 2 is at 13, so KoloniBr = i = 13 and the comma
                        ' gives Kolk = 22. The header becomes " Sifra" once "AS " is removed, and
                        ' the field becomes "K.SIFRA_ART".
                        KoloniBr = InStr(2, Mid(sOpen, j), " ")
                        i = InStr(3, Mid(sOpen, j), " ")
                        If i > Kolk Then
                            i = Kolk
                        End If
                        m = m + 1
                        sImeNsl(m) = Replace(Mid(Mid(sOpen, j), KoloniBr, (Kolk - KoloniBr)), "AS ", "")
                        sPolinja(m) = Mid(Mid(sOpen, j), 2, i - 2)
                        ' The width equals the alias length, so trailing underscores in aliases
                        ' such as Ime_na_artikal_________ widen the column; they turn into spaces
                        ' later.
                        iDolz(m) = Len(sImeNsl(m))
                        Console.WriteLine(sPolinja(m))
                        ' Adding Kolk moves j just past the comma, so the next piece again starts
                        ' with a space.
                        j = j + Kolk
                        If Prekin Then
                            Exit Do
                        End If
                    Loop
                End If
                ' Cuts every parallel array to the real column count; txtOpst slot 0 already
                ' exists, so only slots 1 to m are created.
                ReDim Preserve sPolinja(m)
                ReDim Preserve iDolz(m)
                ReDim Preserve sImeNsl(m)
                ReDim Preserve txtOpst(m)
                For j = 1 To m
                    txtOpst(j) = New OpstTextBox
                Next

                lsvMatic.PocniCrtanje()

                ' Header clean-up. The "DDV_" test must run before underscores become spaces, or
                ' it would never match.
                For m = 0 To UBound(sImeNsl)
                    sImeNsl(m) = Trim(sImeNsl(m))
                    If InStr(UCase(sImeNsl(m)), "SIFRA") > 0 Then
                        sImeNsl(m) = Replace(sImeNsl(m), "Sifra", "[ifra")
                        sImeNsl(m) = Replace(sImeNsl(m), "SIFRA", "[IFRA")
                    ElseIf sImeNsl(m) = "DDV_" Then
                        sImeNsl(m) = "ddv%"
                    End If
                    ' For KATART, a zero width hides the purchase price when PrikNabCena is "N";
                    ' this matches only a field parsed as K.NABAVNA.
                    If UCase(sKojSifr) = "KATART" AndAlso UCase(sPolinja(m)) = "K.NABAVNA" AndAlso PrikNabCena = "N" Then
                        iDolz(m) = 0
                    End If
                    sImeNsl(m) = Replace(sImeNsl(m), "_", " ")
                    lsvMatic.DodajKolonaSirChar(sPolinja(m), sImeNsl(m), txtOpst(m), iDolz(m), False, Nothing)
                Next
                ' One column or none is treated as an error and reported through the Catch.
                If lsvMatic.BrojNaKoloni < 2 Then
                    Throw New Exception("Tabelata nema niedna kolona")
                End If
                If SoReader = "D" Then
                    PopolniOdDobienCmd()
                Else
                    PopolniSoPodatoci(sKrit)
                End If
                Me.Controls.Add(lsvMatic)
                For m = 0 To UBound(txtOpst)
                    Me.Controls.Add(txtOpst(m))
                Next
                lsvMatic.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
                Me.Width = lsvMatic.SirinaPoKoloni() + XOffPocetokGrid + XOffDesnoPoGrid
                Me.ActiveControl = txtOpst(0)
            End With
        Catch ex As Exception
            MessageBox.Show(ex.GetBaseException.ToString & " " & ex.Message)
            ' Closes a reader left open by an exception; on the normal path both readers were
            ' already closed.
            If DobienRdr IsNot Nothing AndAlso Not DobienRdr.IsClosed Then
                DobienRdr.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Builds the tail of the query (WHERE, GROUP BY, ORDER BY) and appends it to sOpen. Uslov is a
    ''' comparison fragment placed right after the chosen column expression. For SYS names or an
    ''' empty Uslov, no WHERE is produced and only the default grouping or ordering is added.
    ''' </summary>
    Private Sub PopolniSoPodatoci(ByVal Uslov As String)
        Dim cmd As New SqlClient.SqlCommand
        Dim i As Integer
        Dim LoRdr As SqlClient.SqlDataReader
        Dim sUslovMin As String = ""

        With cmd
            If (Uslov <> "") And UCase(sKojSifr).StartsWith("SYS") = False Then
                ' "[" becomes "[[]" so LIKE treats it as a literal bracket. A leading "*" after
                ' LIKE ' becomes the SQL "%" wildcard.
                Uslov = Replace(Uslov, "[", "[[]")
                Uslov = Replace(Uslov, "LIKE '*", "LIKE '%")
                If UCase(sKojSifr) = "RESENIJAVRAB" Then
                    sUslovMin = " WHERE " & sImeIme & Uslov & " ORDER by datum desc"
                ElseIf UCase(sKojSifr) = "KATART" Then
                    If sOpenSite1 = "" And sOpen <> "" Then
                        ' SUM in the KATART queries needs every plain column grouped. Each GROUP
                        ' BY here follows the columns that the matching preset in PopolniOdTabela
                        ' selects.
                        sUslovMin = " WHERE " & sImeIme & Uslov & " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn, K.Nabavna , K.DogCena, K.MalCena ORDER BY Zaliha Desc"
                    ElseIf sOpenSite1.StartsWith("PKB") And sOpen <> "" Then
                        sUslovMin = " WHERE " & sImeIme & Uslov & " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn, K.DogCena, K.MalCena, K.GotCena"
                        If sOpenSite1 = "PKBZN" Then
                            sUslovMin += ", K.Nabavna ORDER BY Zaliha Desc"
                        ElseIf sOpenSite1 = "PKBZ" Then
                            sUslovMin += " ORDER BY Zaliha Desc"
                        Else
                            sUslovMin += " ORDER BY " & sImeIme & " Asc, Zaliha Desc"
                        End If
                    ElseIf sOpenSite1.StartsWith("VIN") And sOpen <> "" Then
                        sUslovMin = " WHERE " & sImeIme & Uslov & " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn, K.DogCena, K.MalCena, K.GotCena, K.Nabavna ORDER BY Zaliha Desc"
                    ElseIf sOpenSite1.StartsWith("ZAL") OrElse sOpenSite1.Trim.StartsWith("Z2C") OrElse sOpenSite1.Trim.StartsWith("Z3C") OrElse sOpenSite1.Trim.StartsWith("ZAD") OrElse sOpenSite1.Trim.StartsWith("ZAZ") Then
                        ' Only the ZAL family checks sSifIme here. "S" filters on K. plus the code
                        ' column and sorts by Sifra_Art; otherwise it filters and sorts on the
                        ' name column.
                        If sSifIme = "S" Then
                            sUslovMin = " WHERE K." & sImeSif & Uslov
                        Else
                            sUslovMin = " WHERE " & sImeIme & Uslov
                        End If
                        sUslovMin += " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn "
                        If sOpenSite1.Trim.StartsWith("Z2C") Then
                            sUslovMin = sUslovMin & ", K.DogCena, K.MalCena, K.ImaKomerc "
                        ElseIf sOpenSite1.Trim.StartsWith("Z3C") Then
                            sUslovMin = sUslovMin & ", K.DogCena, K.MalCena, K.GotCena, K.ImaKomerc, Dob.IMEKUP "
                        ElseIf sOpenSite1.Trim.StartsWith("ZAD") Then
                            sUslovMin = sUslovMin & ", Z.Cena, K.ImaKomerc "
                        ElseIf sOpenSite1.Trim.StartsWith("ZAZ") Then
                            sUslovMin = sUslovMin & ", Z.Cena "
                        End If

                        If sSifIme = "S" Then
                            sUslovMin = sUslovMin & " ORDER BY K.Sifra_Art Asc"
                        Else
                            sUslovMin = sUslovMin & " ORDER BY " & sImeIme & " Asc"
                        End If
                    Else
                        If sSifIme = "S" Then
                            sUslovMin = " WHERE " & sPrefix & sImeSif & Uslov & " ORDER BY " & sPrefix & sImeSif
                        Else
                            sUslovMin = " WHERE " & sPrefix & sImeIme & Uslov & " ORDER BY " & sPrefix & sImeIme
                        End If
                    End If
                ElseIf UCase(sKojSifr) = "KOBJEKTI" Then
                    ' For KOBJEKTI and OPERACLISTAART the constructor's sKrit is used as the value
                    ' itself. A search typed later still filters by sKrit, not by the typed text.
                    sUslovMin = " WHERE Sifra_Kup = " & sKrit
                ElseIf UCase(sKojSifr) = "OPERACLISTAART" Then
                    sUslovMin = " WHERE Sifra_Art = " & sKrit
                Else
                    If sSifIme = "S" Then
                        sUslovMin = " WHERE " & sPrefix & sImeSif & Uslov & " ORDER BY " & sPrefix & sImeSif
                    Else
                        sUslovMin = " WHERE " & sPrefix & sImeIme & Uslov & " ORDER BY " & sPrefix & sImeIme
                    End If
                End If
            Else

                If UCase(sKojSifr) = "RESENIJAVRAB" Then
                    ' With no condition, RESENIJAVRAB replaces the stored query with a fixed join,
                    ' newest rows first.
                    sOpen = "SELECT top 1000 R.BROJ_RESENIE AS Br_, R.DATUM AS Datum___, R.SIF_RABOT AS R_, B.IMERAB AS Ime____________ FROM ResenijaVrab R INNER JOIN RABOTNIK B ON R.Sif_rabot = B.Sifra_rab"
                    sUslovMin = " ORDER by R.Datum desc"
                ElseIf UCase(sKojSifr) = "KATART" Then
                    If sOpenSite1 = "" And sOpen <> "" Then
                        sUslovMin = " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn, K.Nabavna , K.DogCena, K.MalCena ORDER BY Zaliha Desc"
                    ElseIf sOpenSite1.StartsWith("PKB") And sOpen <> "" Then
                        sUslovMin = " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn, K.DogCena, K.MalCena, K.GotCena"
                        If sOpenSite1 = "PKBZN" Then
                            sUslovMin += ", K.Nabavna ORDER BY Zaliha Desc"
                        ElseIf sOpenSite1 = "PKBZ" Then
                            sUslovMin += " ORDER BY Zaliha Desc"
                        Else
                            sUslovMin += " ORDER BY " & sImeIme & " Asc, Zaliha Desc"
                        End If
                    ElseIf sOpenSite1.StartsWith("VIN") And sOpen <> "" Then
                        sUslovMin = " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn, K.DogCena, K.MalCena, K.GotCena, K.Nabavna ORDER BY Zaliha Desc"
                    ElseIf sOpenSite1.StartsWith("ZAL") OrElse sOpenSite1.Trim.StartsWith("Z2C") OrElse sOpenSite1.Trim.StartsWith("Z3C") OrElse sOpenSite1.StartsWith("ZAD") OrElse sOpenSite1.StartsWith("ZAZ") Then
                        sUslovMin = " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn "
                        If sOpenSite1.Trim.StartsWith("Z2C") Then
                            sUslovMin = sUslovMin & ", K.DOGCENA, K.MALCENA, K.IMAKOMERC "
                        ElseIf sOpenSite1.Trim.StartsWith("Z3C") Then
                            sUslovMin = sUslovMin & ", K.DOGCENA, K.MALCENA, K.Gotcena, K.IMAKOMERC, Dob.ImeKup "
                        ElseIf sOpenSite1.Trim.StartsWith("ZAD") Then
                            sUslovMin = sUslovMin & ", Z.Cena, K.IMAKOMERC "
                        ElseIf sOpenSite1.Trim.StartsWith("ZAZ") Then
                            sUslovMin = sUslovMin & ", Z.Cena "
                        End If
                        sUslovMin = sUslovMin & " ORDER BY " & sImeIme
                    Else
                        ' For other KATART setups, a grouping is added only when a prefix is set.
                        If sPrefix <> "" Then
                            sUslovMin = " GROUP BY K.Sifra_Art, K.ImeArt, K.EdMera, T.ProcOsn, K.DogCena, K.MalCena, K.Nabavna "
                        End If
                    End If
                ElseIf UCase(sKojSifr) = "ZADRSKI" Then
                    sUslovMin = " ORDER by Sif_zadr"
                End If
            End If
            .Connection = cn
            .CommandType = CommandType.Text
            ' Final SQL: the base query from PopolniOdTabela plus the tail built above.
            .CommandText = sOpen & sUslovMin
            LoRdr = .ExecuteReader
            Try
            Do While (LoRdr.Read())
                ' The buffer has one slot per header, and values are read by position. Extra query
                ' columns are ignored, and fewer columns than headers make LoRdr(i) throw.
                ReDim sVred(UBound(sImeNsl))
                For i = 0 To UBound(sImeNsl)
                    sVred(i) = Convert.ToString(LoRdr(i)).Trim
                    ' Strips a midnight time part, so date-only values show without the time.
                    If sVred(i).EndsWith("00:00:00") Then
                        sVred(i) = sVred(i).Replace("00:00:00", "")
                    End If
                Next
                lsvMatic.DodajRedica(sVred)
            Loop
            Finally
                LoRdr.Close()
            End Try
            lsvMatic.ZavrsiCrtanje()
            lsvMatic.Pocni()
        End With
    End Sub

    ''' <summary>
    ''' Runs the caller's command and fills the grid by position, exactly as PopolniSoPodatoci does;
    ''' rdr and LoRdr refer to the same reader.
    ''' </summary>
    Private Sub PopolniOdDobienCmd()
        Dim rdr As SqlClient.SqlDataReader
        Dim i As Integer
        Dim LoRdr As SqlClient.SqlDataReader

        rdr = DobienCmd.ExecuteReader
        LoRdr = rdr
        Try
        Do While (LoRdr.Read())
            ReDim sVred(UBound(sImeNsl))
            For i = 0 To UBound(sImeNsl)
                sVred(i) = Konv.ObjVoStr(LoRdr(i)).Trim
                If sVred(i).EndsWith("00:00:00") Then
                    sVred(i) = sVred(i).Replace("00:00:00", "")
                End If
            Next
            lsvMatic.DodajRedica(sVred)
        Loop
        Finally
            LoRdr.Close()
        End Try
        lsvMatic.ZavrsiCrtanje()
        lsvMatic.Pocni()
    End Sub

    ''' <summary>
    ''' Fires when the search box loses focus, including after Enter through txtPrebar_KeyPress. It
    ''' clears the grid and requeries with a prefix LIKE on the name column; for example "Ab" gives
    ''' " LIKE 'Ab%'", and single quotes are doubled. An empty box gives " LIKE '%'". For forms
    ''' built from a command, the requery uses sOpen, not DobienCmd.
    ''' </summary>
    Private Sub txtPrebar_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrebar.Validated
        Dim sUslovOd As String
        If Not bLista Then
            sUslovOd = " LIKE '" & Replace(txtPrebar.Text, "'", "''") & "%'"
            lsvMatic.PocniCrtanje()
            lsvMatic.BrisiLista()
            ' Switches to name search, so later calls to PopolniSoPodatoci also use the name
            ' column.
            sSifIme = "I"  'Da go prebara vo imiwata
            PopolniSoPodatoci(sUslovOd)
            Me.ActiveControl = txtOpst(0)
        Else
            Me.ActiveControl = txtOpst(0)
        End If
    End Sub

    ''' <summary>
    ''' Fires when a row is accepted. It builds "code name" from the first two columns, trimming
    ''' only the first, then closes the form so the caller can read Odbrano. KARTKOR with KorSoOE
    ''' "D" and OPERACLISTAART use columns 1 and 2 instead.
    ''' </summary>
    Private Sub lsvMatic_Prifateno(ByVal Redica As Integer) Handles lsvMatic.Prifateno
        Dim LoStr As String
        If UCase(sKojSifr) = "KARTKOR" Then
            LoStr = TekParam.ZemiStr("KorSoOE")
            If LoStr = "D" Then
                sOdbrano = Convert.ToString(lsvMatic.Pole(sPolinja(1))).Trim & " " & Convert.ToString(lsvMatic.Pole(sPolinja(2)))
            Else
                sOdbrano = Convert.ToString(lsvMatic.Pole(sPolinja(0))).Trim & " " & Convert.ToString(lsvMatic.Pole(sPolinja(1)))
            End If
        ElseIf bLista Then
            ' In list mode the value comes from the "sto" column set up in PopolniOdLista.
            sOdbrano = lsvMatic.Pole("sto").Trim
        ElseIf UCase(sKojSifr) = "OPERACLISTAART" Then
            sOdbrano = Convert.ToString(lsvMatic.Pole(sPolinja(1))).Trim & " " & Convert.ToString(lsvMatic.Pole(sPolinja(2)))
        Else
            sOdbrano = Convert.ToString(lsvMatic.Pole(sPolinja(0))).Trim & " " & Convert.ToString(lsvMatic.Pole(sPolinja(1)))
        End If
        Me.Close()
    End Sub

    Private Sub frmMatic_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave
    End Sub

    Public ReadOnly Property Odbrano() As String
        Get
            Return sOdbrano
        End Get
    End Property

    ''' <summary>
    ''' Nothing unless the form was left through PovikajMask.
    ''' </summary>
    Public ReadOnly Property NarednaForma() As Form
        Get
            Return bNarednaForma
        End Get
    End Property

    Private Sub cmdOdiVoVert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOdiVoVert.Click
        PovikajMask()
    End Sub

    ''' <summary>
    ''' KeyPreview, set in NacrtajEkran, lets the form see F3 and Escape even while a child control
    ''' has focus.
    ''' </summary>
    Private Sub Preview_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.F3 Then
            PovikajMask()
        ElseIf e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stores the form returned by MeniAkt for the KodZaAzur code and closes this one; the caller
    ''' picks it up through NarednaForma.
    ''' </summary>
    Private Sub PovikajMask()
        bNarednaForma = MeniAkt(KodZaAzur)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cascades new forms. KojPoRed runs 1 to 10 and then back to 1. The horizontal offset grows by
    ''' 40 each step, and the vertical offset wraps every 5. For example, the 7th form gets offX = 6
    ''' × 40 = 240 and offY = (6 Mod 5) × 40 = 40, which places it at (440, 110); the 1st form sits
    ''' at (200, 70).
    ''' </summary>
    Private Sub NajdiLocation()
        If (KojPoRed = 0) OrElse (KojPoRed = KonfMaxSledniFormi) Then
            'Resetiraj se na izvorna lokacija
            KojPoRed = 1
        Else
            KojPoRed = KojPoRed + 1
        End If
        Dim offX As Integer = (KojPoRed - 1) * KonfOffSlednaFormaX
        Dim offY As Integer = ((KojPoRed - 1) Mod (KonfMaxSledniFormiNadolu)) * KonfOffSlednaFormaY
        Me.Location = New Point(KonfPocX + offX, KonfPocY + offY)
    End Sub

    ''' <summary>
    ''' Same cascade as NajdiLocation with 5 px steps; it advances the same shared counter, so
    ''' calling it shifts later forms too.
    ''' </summary>
    Private Sub ForsirajMinLocation()
        If (KojPoRed = 0) OrElse (KojPoRed = KonfMaxSledniFormi) Then
            'Resetiraj se na izvorna lokacija
            KojPoRed = 1
        Else
            KojPoRed = KojPoRed + 1
        End If
        Dim offX As Integer = (KojPoRed - 1) * KonfOffSlednaFormaXMin
        Dim offY As Integer = ((KojPoRed - 1) Mod (KonfMaxSledniFormiNadolu)) * KonfOffSlednaFormaYMin
        Me.Location = New Point(KonfPocX + offX, KonfPocY + offY)
    End Sub

    Private Sub txtPrebar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrebar.KeyPress
        ' Enter is turned into Tab, so focus leaves the box and Validated runs the search. Setting
        ' Handled stops the Enter key from reaching the text box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            System.Windows.Forms.SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

End Class
