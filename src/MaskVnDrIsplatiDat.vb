' Data-entry form for one employee, month and payment code, with a grid of dated rows. Each row
' carries an amount, a B/N mode, a relief amount or share, optional program and project codes, and
' the gross, PD and net amounts derived from them. MojVnDrIsplatiDat drives the form: its
' DodeliOdObj event copies the header into the text boxes and NapolniDG rebuilds the grid from
' Stavki, while DrugoProveriAkc rejects duplicate dates and VnesiStavki writes the rows back. The
' grid calls the routines registered in PostaviDataGrid to check each cell on Enter or arrow moves
' and to recalculate a row when it is left. Header validation fills shared state used later: the
' employee lookup sets the firm and pSifra_Oe, and the month lookup sets the rate pProc_Pd that
' every row calculation uses.
Partial Public Class MaskVnDrIsplatiDat
    Inherits MaskOpst

    ''' <summary>
    ''' Object being edited. Its DodeliOdObj event refills the form, and VnesiStavki replaces its
    ''' Stavki with the grid rows.
    ''' </summary>
    Private WithEvents MojVnDrIsplatiDat As BazaVnDrIsplatiDat
    Dim sPoraka As String = ""
    ''' <summary>
    ''' Base colour for duplicate-date cells; ObeleziGreska lightens it by an offset so that
    ''' different duplicate groups get different shades.
    ''' </summary>
    Dim BojaGR1 As Color = Color.FromArgb(255, 100, 0)
    Dim BojaGR2 As Color = Color.FromArgb(255, 0, 100)
    Dim BrGreska1 As Integer
    Dim BrGreska2 As Integer
    ''' <summary>
    ''' Editor control of the cell currently in edit, set in EditingControlShowing and cleared in
    ''' CellEndEdit. RutStegnaEnter, RutStuffKod and RutSodrzinaZeskoPole treat Nothing as no cell
    ''' in edit and return early.
    ''' </summary>
    Private WithEvents ctrlEdit As Control
    Private bGridAktiven As Boolean = False

    ''' <summary>
    ''' Shared by PostaviDataGrid, NaKolonaBridanoSifraSme and ObrabotiBridanoSifra; a position in
    ''' this array is what gets passed around as the lookup index ITP.
    ''' </summary>
    Private KoloniSoBridanoSifra() As DataGridViewBridanoSifra.KoloniBridanoSifra

    ''' <summary>
    ''' Org unit code taken from the employee in txtSif_Rabot_Validated, copied into every row by
    ''' VnesiStavki and cleared by OdPocetok.
    ''' </summary>
    Dim pSifra_Oe As String = ""
    ''' <summary>
    ''' Percentage used by RutHandleNapustiRed for Izn_Pd. It starts at 10 and is replaced only when
    ''' txtGodMes_Validated finds a month record with a nonzero Proc_PD1, so a failed lookup leaves
    ''' the previous rate in place.
    ''' </summary>
    Dim pProc_Pd As Decimal = 10
    Dim Sirina As Integer = 620

    ''' <summary>
    ''' Creates the grid, declares the two code-lookup columns, builds the columns, and then hands
    ''' the grid the form's routines for field exit, Enter and arrow moves, row leave, delete and
    ''' the other hooks.
    ''' </summary>
    Private Sub PostaviDataGrid()
        If TekParam.ImaProgrami = "D" Then
            Sirina = 1100
        Else
            Sirina = 800
        End If

        Me.dgVnDrIsplatiDat = New DataGridViewBridanoSifra(15, 175, Sirina, 270, 11, 24)
        With dgVnDrIsplatiDat
            .MozeTugKod = True
            .KolonaTugKod = -1
            .MozeAlfaSifra = False
            .Refresh()
        End With
        ' Two entries, indices 0 and 1. NaKolonaBridanoSifraSme loops up to UBound, so the array
        ' length sets how many columns get a code lookup.
        ReDim KoloniSoBridanoSifra(1)
        ' Index 5 and index 7 must stay the positions of Sif_Progr and Sifra_Prj in the column
        ' order of FormatirajDataGrid. NaKolonaBridanoSifraSme matches on these numbers, not on
        ' names.
        KoloniSoBridanoSifra(0).Index = 5
        ' PoleIme must also be a grid column name, because ObrabotiBridanoSifra writes the found
        ' name into the cell of the column with that name.
        KoloniSoBridanoSifra(0).ImeTabela = "Programi"
        KoloniSoBridanoSifra(0).PoleSifra = "Sif_Progr"
        KoloniSoBridanoSifra(0).PoleIme = "Ime_Progr"
        KoloniSoBridanoSifra(0).DaliAlfaSifra = "D"
        KoloniSoBridanoSifra(1).Index = 7
        KoloniSoBridanoSifra(1).ImeTabela = "glsProekti"
        KoloniSoBridanoSifra(1).PoleSifra = "Sifra_Prj"
        KoloniSoBridanoSifra(1).PoleIme = "ImePrj"
        KoloniSoBridanoSifra(1).DaliAlfaSifra = "D"
        Me.Controls.Add(Me.dgVnDrIsplatiDat)
        FormatirajDataGrid()
        dgVnDrIsplatiDat.KoloniSoBridanoSifra = KoloniSoBridanoSifra
        dgVnDrIsplatiDat.RutunaIzlezOdPoleStavi = AddressOf RutIzlezOdPole
        dgVnDrIsplatiDat.RutunaIzlezOdTekPoleStavi = AddressOf RutIzlezOdTekPoleStavki
        dgVnDrIsplatiDat.RutunaStegnaEnterStavi = AddressOf RutStegnaEnter
        dgVnDrIsplatiDat.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = AddressOf RutNovKodOdGornoPole
        dgVnDrIsplatiDat.RutinaHandleNapustiRedStavi = AddressOf RutHandleNapustiRed
        dgVnDrIsplatiDat.RutinaProvImaPodatokRedStavi = AddressOf RutProvImaPodatokRed
        dgVnDrIsplatiDat.RutinaPotvrdaStavi = AddressOf RutPotvrda
        dgVnDrIsplatiDat.RutinaSodrzinaZeskoPoleStavi = AddressOf RutSodrzinaZeskoPole
        dgVnDrIsplatiDat.RutinaStuffKodStavi = AddressOf RutStuffKod
        dgVnDrIsplatiDat.RutinaSpecKeyStavi = AddressOf RutSpecKey
        dgVnDrIsplatiDat.RutinaBaraBrisenjeRedStavi = AddressOf RutBaraBrisenjeRed
    End Sub

    ''' <summary>
    ''' Adds fourteen columns in a fixed order. NapolniDG passes values by position in the same
    ''' order and KoloniSoBridanoSifra refers to positions 5 and 7, so inserting or moving a column
    ''' means updating both.
    ''' </summary>
    Private Sub FormatirajDataGrid()
        Dim bVidno As Boolean = False
        ' The program and project columns and polen receive bVidno, so their flag follows
        ' TekParam.ImaProgrami; the other columns always get True there.
        If TekParam.ImaProgrami = "D" Then
            bVidno = True
        End If
        With dgVnDrIsplatiDat
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .DodajDatumKolona("Datum", resTek.GetStrRob("m-datum"), 90, False, True, True)
            .DodajNumerickaKolona("BrutoNeto", resTek.GetStrRob("m-brnet"), 60, False, True, True)
            .DodajNumerickaKolona("Iznos", resTek.GetStrRob("m-iznos"), 70, False, True, True)
            .DodajNumerickaKolona("Dan_Osl", resTek.GetStrRob("m-danocosl"), 70, False, True, True)
            .DodajNumerickaKolona("Dan_OslProc", resTek.GetStrRob("m-danocoslproc"), 75, False, True, True)
            .DodajNumerickaKolona("Sif_Progr", resTek.GetStrRob("m-sif_progr"), 80, False, bVidno, True)
            .DodajNumerickaKolona("Ime_Progr", resTek.GetStrRob("m-imeprogr"), 120, True, bVidno, True)
            .DodajNumerickaKolona("Sifra_Prj", resTek.GetStrRob("m-sifprj"), 60, False, bVidno, True)
            .DodajNumerickaKolona("ImePrj", resTek.GetStrRob("m-imeprj"), 120, True, bVidno, True)
            .DodajNumerickaKolona("Izn_Bruto", resTek.GetStrRob("m-bruto"), 70, True, True, True)
            .DodajNumerickaKolona("Izn_Pd", resTek.GetStrRob("m-pdan"), 60, True, True, True)
            .DodajNumerickaKolona("Izn_Neto", resTek.GetStrRob("m-neto"), 70, True, True, True)
            .DodajObicnaKolona("polen", resTek.GetStrRob("m-gtbroj"), 65, False, bVidno, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajObicnaKolona("opis", resTek.GetStrRob("m-opis"), 200, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            ' With new rows allowed, the last grid row is always the new-row placeholder, which
            ' VnesiStavki, ProveriSodrzinaNaGrid and the key and delete handlers skip or subtract.
            .AllowUserToAddRows = True
            .AllowUserToDeleteRows = True
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .DviziDesnoNaEnter = True
            .ColumnHeadersHeight = 40
        End With
    End Sub

    ''' <summary>
    ''' The base constructor receives the object first. Because MojVnDrIsplatiDat is declared
    ''' WithEvents, assigning it here is what connects its DodeliOdObj event to this form.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaVnDrIsplatiDat, ByVal AktMoznost As String)
        MyBase.new(LokObj, AktMoznost)
        InitializeComponent()
        MojVnDrIsplatiDat = LokObj
    End Sub

    ''' <summary>
    ''' Lays out the header group with the employee, firm, org unit, month and payment code fields,
    ''' then places the grid below it outside the group.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        Dim fontGolem As New Font(LorriBex.fontTekNum, 10)
        GreskaProv.ContainerControl() = Me

        OpstiPodatociForma("m-vndrisplati", 570, LorriBex.fontTekNum, 9)

        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovGroup(Me.grboxOsn)

        DodPoleOpis("p-rab", 6, Me.lblSif_Rabot, Me.txtSif_Rabot, Me.lblImeRab, 30)
        DodPole("firma", 3, Me.lblSif_Firma, Me.lblSifra_Firma, Me.lblIme_Firma, "")
        DodPole("m-oe", 3, Me.lblSif_Oe, Me.lblSifra_Oe, Me.lblIme_Oe, "")
        DodPole("m-godmes", 6, Me.lblGodMes, Me.txtGodMes)
        DodPoleOpis("m-sifispl", 5, Me.lblSif_Isplata, Me.txtSif_Isplata, Me.lblVid_Isplata, 25)

        ZavrsiGroup(Sirina)

        ' These three editable header boxes are the ones whose Validated handlers copy Sif_Rabot,
        ' GodMes and Sif_Isplata into MojVnDrIsplatiDat.
        Me.txtSif_Rabot.DelOdKluc = True
        Me.txtGodMes.DelOdKluc = True
        Me.txtSif_Isplata.DelOdKluc = True

        NovBezGroup()
        PostaviDataGrid()


        ZavrsiNovBezGroup()
    End Sub

    ''' <summary>
    ''' Places the three total labels in a column to the right of grboxOsn, each 20 px below the one
    ''' before, and gives first focus to the employee code.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        Me.lblImeIznosBruto.Text = resTek.GetStrRob("m-bruto") & ":"
        Me.lblImeIznosBruto.Width = 80
        Me.lblImeIznosBruto.Location = New Point(Me.grboxOsn.Right + 10, Me.grboxOsn.Top + 10)

        Me.lblIznosBruto.Location = New Point(Me.lblImeIznosBruto.Right + 10, Me.grboxOsn.Top + 10)
        Me.lblIznosBruto.TextAlign = ContentAlignment.BottomRight

        Me.lblImeIznosPD.Text = resTek.GetStrRob("m-pdan") & ":"
        Me.lblImeIznosPD.Width = 80
        Me.lblImeIznosPD.Location = New Point(Me.lblImeIznosBruto.Left, Me.lblImeIznosBruto.Top + 20)

        Me.lblIznosPd.Location = New Point(Me.lblImeIznosPD.Right + 10, Me.lblImeIznosPD.Top)
        Me.lblIznosPd.TextAlign = ContentAlignment.BottomRight


        Me.lblImeIznosNeto.Text = resTek.GetStrRob("m-neto") & ":"
        Me.lblImeIznosNeto.Width = 80
        Me.lblImeIznosNeto.Location = New Point(Me.lblImeIznosPD.Left, Me.lblImeIznosPD.Top + 20)

        Me.lblIznosNeto.Location = New Point(Me.lblImeIznosNeto.Right + 10, Me.lblImeIznosNeto.Top)
        Me.lblIznosNeto.TextAlign = ContentAlignment.BottomRight
        Me.Controls.AddRange(New System.Windows.Forms.Control() {lblImeIznosBruto, lblIznosBruto, lblImeIznosPD, lblIznosPd, lblImeIznosNeto, lblIznosNeto})

        Me.ActiveControl = Me.txtSif_Rabot
        Me.EscapeZatvoriForma = False
        Me.lblImeRab.Width = 250
        Me.lblIme_Oe.Width = 250
        Me.lblIme_Firma.Width = 250

    End Sub

    Private Sub PozicionirajDataGrid()
        With dgVnDrIsplatiDat
            .Top = Me.grboxOsn.Bottom + 5
            .Width = Me.grboxOsn.Width - 2
            .Height = 270
        End With

    End Sub

    ''' <summary>
    ''' Order matters here. Odnovo resets the object first, and then MojVnDrIsplatiDat_DodeliOdObj
    ''' copies its now-reset fields back into the boxes and the grid. pSifra_Oe and the name and
    ''' total labels are cleared here because DodeliOdObj does not set them.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojVnDrIsplatiDat.Odnovo()
        pSifra_Oe = ""
        CistiDodPolinjaIznos()
        dgVnDrIsplatiDat.Rows.Clear()
        MojVnDrIsplatiDat_DodeliOdObj()
        If Me.txtSif_Rabot.Visible And Me.txtSif_Rabot.Enabled Then
            Me.ActiveControl = Me.txtSif_Rabot
        End If
    End Sub

    ''' <summary>
    ''' Runs on the object's DodeliOdObj event and is also called directly from OdPocetok. The
    ''' enable check reads the employee box before it is overwritten below, and nothing here
    ''' disables the grid again.
    ''' </summary>
    Private Sub MojVnDrIsplatiDat_DodeliOdObj() Handles MojVnDrIsplatiDat.DodeliOdObj
        Dim MojRab As New BazaRabotnik
        If Me.txtSif_Rabot.Text <> "" Then Me.dgVnDrIsplatiDat.Enabled = True
        With MojVnDrIsplatiDat
            Me.txtSif_Rabot.Text = .Sif_Rabot
            Me.txtGodMes.Text = .GodMes
            Me.txtSif_Isplata.Text = .Sif_Isplata
        End With
        NapolniDG()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from MojVnDrIsplatiDat.Stavki. When Stavki is Nothing the grid stays
    ''' empty; an empty array gives UBound -1, so the loop is skipped.
    ''' </summary>
    Private Sub NapolniDG()
        Dim i, brstavki As Integer
        Dim procDan As Decimal = 0
        dgVnDrIsplatiDat.Rows.Clear()
        If MojVnDrIsplatiDat.Stavki Is Nothing Then Return
        brstavki = UBound(MojVnDrIsplatiDat.Stavki)

        If brstavki >= 0 Then
            For i = 0 To brstavki
                With MojVnDrIsplatiDat.Stavki(i)
                    procDan = 0
                    If .Iznos_Bruto <> 0 Then
                        ' Rows are reloaded as gross entries with the stored gross in "Iznos". The
                        ' share is shown only when a whole percent reproduces the stored relief,
                        ' otherwise it is 0 and leaving the row keeps the relief amount. Example:
                        ' relief 3129 on gross 10430 shows 30, and 30%
                        ' of 10430 recomputes to 3129. Zero gross gives a share of 0 instead of
                        ' dividing by zero.
                        procDan = Math.Round((.Dan_Osl / .Iznos_Bruto) * 100, 0)
                        If Math.Round((.Iznos_Bruto * procDan) / 100, 0) <> .Dan_Osl Then procDan = 0
                    End If
                    ' Values are passed in column order. BrutoNeto is always "B", and both Iznos
                    ' and Izn_Bruto receive the stored gross, so leaving the row recomputes from
                    ' the gross side.
                    dgVnDrIsplatiDat.Rows.Add(.Datum, _
                     "B", _
                     .Iznos_Bruto, _
                     .Dan_Osl, _
                     procDan, _
                     .Sif_Progr, _
                     .Ime_Progr, _
                     .Sifra_Prj, _
                     .ImePrj, _
                     .Iznos_Bruto, _
                     .Izn_PD, _
                     .Iznos_Neto, _
                     .PoleN, _
                     .Opis)
                End With
            Next
        End If


    End Sub

    ''' <summary>
    ''' Replaces MojVnDrIsplatiDat.Stavki with the grid rows. Firm, employee, payment code and month
    ''' come from the object and the org unit comes from pSifra_Oe, so the header must be validated
    ''' before this runs.
    ''' </summary>
    Private Function VnesiStavki() As Boolean
        Dim i As Integer
        ' Rows.Count includes the placeholder row, so cntStavki is the number of real rows. For
        ' example, 3 entered rows give a Count of 4, cntStavki 3, and a loop over i = 0 to 2.
        Dim cntStavki As Integer = Me.dgVnDrIsplatiDat.Rows.Count - 1

        ' With only the placeholder row present, Stavki on the object is set to an empty list and
        ' the function still returns True.
        If cntStavki >= 0 Then
            Dim Stavki() As BazaVnDrIsplatiDat.StaVnDrIsplatiDat = {}
            Dim MojRed As DataGridViewRow
            For i = 0 To cntStavki - 1
                ReDim Preserve Stavki(i)
                MojRed = dgVnDrIsplatiDat.Rows(i)
                If MojRed.IsNewRow = True Then Exit For
                Stavki(i).Sifra_Firma = Me.MojVnDrIsplatiDat.Sifra_Firma
                Stavki(i).Sifra_Oe = Me.pSifra_Oe
                Stavki(i).Sif_Rabot = Me.MojVnDrIsplatiDat.Sif_Rabot
                Stavki(i).Sif_Isplata = Me.MojVnDrIsplatiDat.Sif_Isplata
                Stavki(i).GodMes = Me.MojVnDrIsplatiDat.GodMes
                Stavki(i).Datum = Konv.ObjVoDate(MojRed.Cells("Datum").Value)
                Stavki(i).Sif_Progr = Konv.ObjVoStr(MojRed.Cells("Sif_Progr").Value)
                Stavki(i).Ime_Progr = Konv.ObjVoStr(MojRed.Cells("Ime_Progr").Value)
                Stavki(i).Sifra_Prj = Konv.ObjVoStr(MojRed.Cells("Sifra_Prj").Value)
                Stavki(i).ImePrj = Konv.ObjVoStr(MojRed.Cells("ImePrj").Value)
                ' Gross, PD and net are read from the derived columns that RutHandleNapustiRed
                ' fills, not from the typed Iznos.
                Stavki(i).Iznos_Bruto = Konv.ObjVoDec(MojRed.Cells("Izn_Bruto").Value)
                Stavki(i).Dan_Osl = Konv.ObjVoDec(MojRed.Cells("Dan_Osl").Value)
                Stavki(i).Izn_PD = Konv.ObjVoDec(MojRed.Cells("Izn_Pd").Value)
                Stavki(i).Iznos_Neto = Konv.ObjVoDec(MojRed.Cells("Izn_Neto").Value)
                Stavki(i).Opis = Konv.ObjVoStr(MojRed.Cells("opis").Value)
                Stavki(i).PoleN = Konv.ObjVoStr(MojRed.Cells("PoleN").Value)
            Next

            Me.MojVnDrIsplatiDat.Stavki = Stavki

        End If

        Return True
    End Function


    ''' <summary>
    ''' Compares every pair of real rows by Datum. For each match, both date cells (column 0) are
    ''' coloured using the first row's index as the offset. A single message is shown after all
    ''' pairs have been checked.
    ''' </summary>
    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim i, j, cntStavki As Integer
        Dim Dat1, Dat2 As Date
        Dim ProverenoDobro As Boolean = True

        cntStavki = Me.dgVnDrIsplatiDat.Rows.Count
        If cntStavki = 0 Then Return True

        For i = 0 To cntStavki - 1
            If Me.dgVnDrIsplatiDat.Rows(i).IsNewRow Then Continue For

            Dat1 = Konv.ObjVoDate(Me.dgVnDrIsplatiDat.Rows(i).Cells("Datum").Value)
            For j = i + 1 To cntStavki - 1

                If Me.dgVnDrIsplatiDat.Rows(j).IsNewRow Then Continue For

                Dat2 = Konv.ObjVoDate(Me.dgVnDrIsplatiDat.Rows(j).Cells("Datum").Value)
                If Dat1 = Dat2 Then
                    ObeleziGreska(i, 0, BojaGR1, i)
                    ObeleziGreska(j, 0, BojaGR1, i)
                    ProverenoDobro = False
                End If
            Next j
        Next i

        If ProverenoDobro = False Then
            Msg.Por("istivred")
        End If


        Return ProverenoDobro
    End Function
    ''' <summary>
    ''' Colours one cell. Ofset*20 is added to each RGB channel, and a channel that would pass 255
    ''' becomes 255 - iBroj instead. Example: Ofset 2 on BojaGR1 (255,100,0) gives iBroj 40 and the
    ''' colour (215,140,40). An Ofset of 13 or more gives an iBroj over 255, which is reset to 0, so
    ''' the base colour is used.
    ''' </summary>
    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)
        Dim s As New DataGridViewCellStyle
        Dim dR, dG, dB As Integer
        Dim iBroj As Integer

        ' The placeholder row is never coloured.
        If dgVnDrIsplatiDat.Rows(Redica).IsNewRow Then Return
        iBroj = Ofset * 20
        If iBroj > 255 Then iBroj = 0

        If Boja.R + iBroj > 255 Then dR = 255 - iBroj Else dR = Boja.R + iBroj
        If Boja.G + iBroj > 255 Then dG = 255 - iBroj Else dG = Boja.G + iBroj
        If Boja.B + iBroj > 255 Then dB = 255 - iBroj Else dB = Boja.B + iBroj

        s.BackColor = Color.FromArgb(dR, dG, dB)
        s.Font = New Font("Tahoma", 11, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' Any failure while setting the style is ignored.
        Try
            dgVnDrIsplatiDat.Rows(Redica).Cells(Kolona).Style = s
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Form-level check. Duplicate dates stop it and move focus to the grid; otherwise the rows are
    ''' copied into the object and VnesiStavki's result is returned.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim DobroGreska As Boolean = False
        Dim DobroTrans As Boolean = False

        DobroGreska = ProveriSodrzinaNaGrid()
        If DobroGreska = True Then
            DobroGreska = VnesiStavki()
        Else
            Me.ActiveControl = Me.dgVnDrIsplatiDat
        End If

        Return DobroGreska

    End Function
    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function


    Protected Overrides Function DefMeniLevo() As String()
        Return {"a-pregorged", "a-orged"}
    End Function
#Region " Upravuvanje so pritisok ne taster "
    '------------------------------------------------------------------------
    '--- obrnuvanje mnogu vnimanie dali toj zavrsuva so DataGridViewHotKey
    '------------------------------------------------------------------------
    Private Sub dgVnDrIsplatiDat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVnDrIsplatiDat.KeyDown
        ' The placeholder row is left to the grid's own key handling.
        If dgVnDrIsplatiDat.CurrentRow.IsNewRow = True Then Return
        ' Only Delete and F12 reach the code below, and both are marked handled, so the grid's
        ' built-in delete never runs. F12 has no other effect. Delete asks for confirmation with
        ' No as the default, then removes the row and refreshes the totals.
        If e.KeyCode <> Keys.Delete And e.KeyCode <> Keys.F12 Then Return
        Dim wRed As Integer = dgVnDrIsplatiDat.CurrentRow.Index
        Dim wCell As DataGridViewCell = dgVnDrIsplatiDat.CurrentCell
        Dim wKolona As String = dgVnDrIsplatiDat.Columns(wCell.ColumnIndex).Name
        If e.KeyCode = Keys.Delete Then
            If Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
                dgVnDrIsplatiDat.Rows.RemoveAt(wRed)
                PresmSumaIznos()
            End If
        End If
        e.Handled = True
    End Sub


#End Region

    ''' <summary>
    ''' Keeps the editing control so the grid callbacks can read the text being typed before it is
    ''' committed to the cell.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgVnDrIsplatiDat.EditingControlShowing
        Try
        Catch ex As Exception

        End Try
        Try
            ctrlEdit = e.Control
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the month record for the typed GodMes and the firm in lblSifra_Firma, which
    ''' txtSif_Rabot_Validated fills, so the rate depends on the employee being validated first.
    ''' GodMes is written to the object whether or not the record is found.
    ''' </summary>
    Private Sub txtGodMes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGodMes.Validated
        Dim bOKPr As Boolean
        Dim MojPodMes As New BazaPodMes
        Dim Gres As Greski
        With MojPodMes
            .GodMes = Me.txtGodMes.Text.Trim
            .Sifra_Firma = Konv.ObjVoInt(Me.lblSifra_Firma.Text.Trim)
            bOKPr = .Podigni(True, PodigniOpcii.PostoiNepostoi, Gres)
            If bOKPr Then
                If .Proc_PD1 <> 0 Then

                    pProc_Pd = .Proc_PD1
                End If
            End If
        End With
        MojVnDrIsplatiDat.GodMes = Me.txtGodMes.Text.Trim
    End Sub


    Private Sub txtSif_Isplata_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Isplata.Validated
        MojVnDrIsplatiDat.Sif_Isplata = Me.txtSif_Isplata.Text.Trim
    End Sub

#Region "Podrska rutini i funkcii za DataGridViewBridanoSifra"
    ''' <summary>
    ''' Field-exit hook; it accepts every exit.
    ''' </summary>
    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean
        Dim wTekst As String = Konv.ObjVoStr(dgVnDrIsplatiDat.Rows(wRed).Cells(wCol).Value)
        Dim wKolona As String = dgVnDrIsplatiDat.Columns(wCol).Name
        Dim wIndeks As Integer = -1

        Return True
    End Function
    ''' <summary>
    ''' Enter and arrow hook for the cell in edit. It works on the editor text, not the cell value.
    ''' Returning False keeps the user in the cell, and setting wKadeDaOdi to the previous or next
    ''' editable field sets the move. Datum, Dan_OslProc, opis and polen match none of the checks
    ''' and fall through to True.
    ''' </summary>
    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig, _
                                    ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, _
                                    ByRef wStuffString As String) As Boolean

        If ctrlEdit Is Nothing Then Return True

        Dim wCell As DataGridViewCell = dgVnDrIsplatiDat.CurrentCell
        Dim wKolona As String = dgVnDrIsplatiDat.Columns(wCell.ColumnIndex).Name
        Dim wIndeks As Integer = -1

        ' Iznos and Dan_Osl: empty input is accepted, and Left still moves back. Non-numeric input
        ' clears both the editor and the cell, ends the edit and returns False.
        If NaNumerickaKolonaSme(wKolona) Then
            Dim wPole As String = Konv.ObjVoStr(ctrlEdit.Text).Trim
            If wPole = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter Or wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If
            If ObrabotiNumerickaKolona(wCell.RowIndex, wCell.ColumnIndex, wPole) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = wPole.ToUpper()
                dgVnDrIsplatiDat.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = wPole.ToUpper()
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnDrIsplatiDat.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = ""
                dgVnDrIsplatiDat.EndEdit()
                Return False
            End If
        End If

        ' BrutoNeto accepts B or N in either case and stores it in upper case. Any other text,
        ' empty included, clears the editor and returns False; unlike the other two branches, the
        ' cell value is not cleared here.
        If NaKolonaBrutoNetoSme(wKolona) Then
            Dim wPole As String = Konv.ObjVoStr(ctrlEdit.Text).Trim
            If ObrabotiBrutoNetoKolona(wCell.RowIndex, wCell.ColumnIndex, wPole) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = wPole.ToUpper()
                dgVnDrIsplatiDat.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = wPole.ToUpper()
                Return True
            Else
                ctrlEdit.Text = ""
                Return False
            End If
        End If

        ' Program and project codes: empty input is accepted. Otherwise ObrabotiBridanoSifra looks
        ' the code up and fills the name column, or shows IzborPrazen and returns False, after
        ' which the cell is cleared.
        If NaKolonaBridanoSifraSme(wCell.ColumnIndex, wIndeks) Then
            Dim wPole As String = Konv.ObjVoStr(ctrlEdit.Text).Trim
            If wPole = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter Or wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If
            If ObrabotiBridanoSifra(wCell.RowIndex, wCell.ColumnIndex, wPole, wIndeks) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = wPole.ToUpper()
                dgVnDrIsplatiDat.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = wPole.ToUpper()
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnDrIsplatiDat.Rows(wCell.RowIndex).Cells(wCell.ColumnIndex).Value = ""
                dgVnDrIsplatiDat.EndEdit()
                Return False
            End If

        End If

        Return True
    End Function
    Private Function RutNovKodOdGornoPole(ByVal wStuffString As String) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Runs when a row is left. It recalculates the derived cells from Iznos, BrutoNeto,
    ''' Dan_OslProc, Dan_Osl and pProc_Pd, then refreshes the totals. Every result is rounded to
    ''' whole units.
    ''' </summary>
    Private Function RutHandleNapustiRed(ByVal wRow As DataGridViewRow) As Boolean
        Dim ired As Integer
        Dim sBrNet As String
        Dim dBruto As Decimal = 0
        Dim dDanOsl As Decimal = 0
        Dim DanOslProc As Decimal = 0
        Dim dPD As Decimal = 0
        Dim dNeto As Decimal = 0

        ired = wRow.Index
        sBrNet = "B"
        Dim wiBruto As Decimal = 0
        Dim wiDanOsl As Decimal = 0
        Dim wiDanOslProc As Decimal = 0
        Dim wiPD As Decimal = 0
        Dim wiNeto As Decimal = 0
        Dim wiProcPD As Decimal

        wiProcPD = pProc_Pd
        ' Any BrutoNeto value other than N, empty included, is handled as gross.
        sBrNet = Konv.ObjVoStr(Me.dgVnDrIsplatiDat.Rows(ired).Cells("BrutoNeto").Value)
        wiBruto = Konv.ObjVoDec(Me.dgVnDrIsplatiDat.Rows(ired).Cells("Iznos").Value)
        wiDanOsl = Konv.ObjVoDec(Me.dgVnDrIsplatiDat.Rows(ired).Cells("Dan_Osl").Value)
        wiDanOslProc = Konv.ObjVoDec(Me.dgVnDrIsplatiDat.Rows(ired).Cells("Dan_OslProc").Value)

        ' With N, Iznos is the net amount and gross is solved backwards. With a share, net =
        ' gross*(1 - rate + rate*share), so gross = net / MozenDel. Example: net 9300, rate 10%,
        ' share 30% gives MozenDel 0.93, gross 10000, Dan_Osl 3000 and PD 700. A zero divisor
        ' keeps the net as gross, with PD 0.
        If sBrNet = "N" Then
            wiNeto = wiBruto
            If wiDanOslProc <> 0 Then
                Dim xProcPD, xProcOsl As Decimal
                xProcPD = wiProcPD / 100
                xProcOsl = wiDanOslProc / 100
                Dim MozenDel As Decimal = 1 - xProcPD + xProcPD * xProcOsl
                If MozenDel <> 0 Then
                    wiBruto = Math.Round(wiNeto / MozenDel, 0)
                    wiDanOsl = Math.Round((wiBruto * wiDanOslProc) / 100, 0)
                    wiPD = Math.Round(((wiBruto - wiDanOsl) * wiProcPD) / 100, 0)
                Else
                    wiBruto = wiNeto
                    wiPD = 0
                End If
            Else
                ' Without a share, the typed Dan_Osl is kept and PD = (net - Dan_Osl)*rate/(100 -
                ' rate), the inverse of the gross formula. Example: net 9100, Dan_Osl 1000, rate
                ' 10 gives PD 900 and gross 10000.
                wiPD = Math.Round(((wiNeto - wiDanOsl) * wiProcPD) / (100 - wiProcPD), 0)
                wiBruto = wiNeto + wiPD
            End If
        Else
            wiBruto = wiBruto
            ' With B, Iznos is gross and a nonzero share replaces Dan_Osl with gross*share/100;
            ' with share 0 the typed Dan_Osl is used as is. Example at rate 10: Iznos 10000 with
            ' share 30 gives Dan_Osl 3000, PD (10000 - 3000)*10/100 = 700 and net 9300.
            If wiDanOslProc <> 0 Then
                wiDanOsl = Math.Round((wiBruto * wiDanOslProc) / 100, 0)
            End If
            wiPD = Math.Round(((wiBruto - wiDanOsl) * wiProcPD) / 100, 0)
            wiNeto = wiBruto - wiPD
        End If

        ' Iznos and Dan_OslProc keep what was typed; only these four derived cells are written.
        Me.dgVnDrIsplatiDat.Rows(ired).Cells("Dan_Osl").Value = wiDanOsl
        Me.dgVnDrIsplatiDat.Rows(ired).Cells("Izn_Bruto").Value = wiBruto
        Me.dgVnDrIsplatiDat.Rows(ired).Cells("Izn_Neto").Value = wiNeto
        Me.dgVnDrIsplatiDat.Rows(ired).Cells("Izn_Pd").Value = wiPD

        PresmSumaIznos()

        Return True
    End Function
    Private Function RutProvImaPodatokRed(ByVal wRow As DataGridViewRow) As Boolean
        Return True
    End Function
    Private Function RutPotvrda() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Accepts the code only when no cell is in edit; while a cell is being edited, it returns
    ''' False.
    ''' </summary>
    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean
        If ctrlEdit Is Nothing Then Return True
        Dim wCell As DataGridViewCell = dgVnDrIsplatiDat.CurrentCell
        Return False
    End Function
    ''' <summary>
    ''' Removes the row only when wFors is set and the row is not the placeholder; True is returned
    ''' in every case.
    ''' </summary>
    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, _
                                        ByVal wFors As Boolean) As Boolean
        If wFors = False OrElse wRow.IsNewRow Then Return True
        dgVnDrIsplatiDat.Rows.Remove(wRow)
        Return True
    End Function
    Private Function RutSpecKey(ByVal wKeyData As Keys) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Gives the grid the live editor text, or an empty string when no cell is in edit.
    ''' </summary>
    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String
        If ctrlEdit Is Nothing Then Return ""
        Return ctrlEdit.Text
    End Function
    '------------------------------------------------------------------------
    '--- obrnuvanje mnogu vnimanie dali toj zavrsuva so DataGridViewHotKey
    '------------------------------------------------------------------------
    Private Sub dgVnDrIsplatiDat_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVnDrIsplatiDat.CellEndEdit
        ' ctrlEdit is cleared first, so callbacks after this point see no edit in progress.
        ctrlEdit = Nothing
        Dim pVal As String = Konv.ObjVoStr(dgVnDrIsplatiDat.CurrentCell.Value)
        Dim wKolona As String = dgVnDrIsplatiDat.Columns(e.ColumnIndex).Name
        Dim wIndeks As Integer = -1

        ' The committed value goes through the same checks as in RutStegnaEnter, and empty values
        ' skip them. Failure is handled through ByRef: a bad BrutoNeto turns pVal into "B" and a
        ' failed code lookup empties it, and that value is then written back to the cell.
        If pVal.Trim <> "" And NaNumerickaKolonaSme(wKolona) Then
            ObrabotiNumerickaKolona(e.RowIndex, e.ColumnIndex, pVal)
        ElseIf pVal.Trim <> "" And NaKolonaBrutoNetoSme(wKolona) Then
            ObrabotiBrutoNetoKolona(e.RowIndex, e.ColumnIndex, pVal)
            dgVnDrIsplatiDat.CurrentCell.Value = pVal.ToUpper
        ElseIf pVal.Trim <> "" And NaKolonaBridanoSifraSme(e.ColumnIndex, wIndeks) Then
            ObrabotiBridanoSifra(e.RowIndex, e.ColumnIndex, pVal, wIndeks)
            dgVnDrIsplatiDat.CurrentCell.Value = pVal.ToUpper
        End If
        dgVnDrIsplatiDat.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' Only these two columns get the IsNumeric check; Dan_OslProc is not among them.
    ''' </summary>
    Private Function NaNumerickaKolonaSme(ByVal wColName As String) As Boolean
        If wColName = "Iznos" OrElse wColName = "Dan_Osl" Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Accepts text that IsNumeric parses under the current culture and stores the text itself in
    ''' the cell. The amount routines convert it back with Konv.ObjVoDec.
    ''' </summary>
    Private Function ObrabotiNumerickaKolona(ByVal wRed As Integer, ByVal wCol As Integer, _
                                             ByRef wPole As String) As Boolean
        Dim MojRed As DataGridViewRow = dgVnDrIsplatiDat.Rows(wRed)
        With MojRed
            If wPole <> "" AndAlso IsNumeric(wPole) = True Then
                dgVnDrIsplatiDat.Rows(wRed).Cells(wCol).Value = wPole
                Return True
            Else
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Accepts B or N in either case. On anything else, wPole is set to "B" through ByRef and False
    ''' is returned.
    ''' </summary>
    Private Function ObrabotiBrutoNetoKolona(ByVal wRed As Integer, ByVal wCol As Integer, _
                                             ByRef wPole As String) As Boolean
        Dim MojRed As DataGridViewRow = dgVnDrIsplatiDat.Rows(wRed)
        With MojRed
            If wPole.ToUpper = "B" Or wPole.ToUpper = "N" Then
                dgVnDrIsplatiDat.Rows(wRed).Cells(wCol).Value = wPole
                Return True
            Else
                wPole = "B"
                Return False
            End If
        End With
    End Function
    ''' <summary>
    ''' Looks the code up in the table described by entry ITP and, on success, writes the name into
    ''' the column named by PoleIme. On failure IzborPrazen is shown modally and disposed, and wPole
    ''' is emptied through ByRef so the callers clear the cell.
    ''' </summary>
    Private Function ObrabotiBridanoSifra(ByVal wRed As Integer, ByVal wCol As Integer, _
                                       ByRef wPole As String, ByVal ITP As Integer) As Boolean

        Dim wIme As String
        Dim bOK As Boolean
        Dim MojRed As DataGridViewRow = dgVnDrIsplatiDat.Rows(wRed)
        Dim fIzborPrazen As IzborPrazen

        With MojRed
            If wPole <> "" AndAlso DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(wPole, wIme, _
                Me.dgVnDrIsplatiDat.KoloniSoBridanoSifra(ITP).ImeTabela, _
                Me.dgVnDrIsplatiDat.KoloniSoBridanoSifra(ITP).PoleSifra, _
                Me.dgVnDrIsplatiDat.KoloniSoBridanoSifra(ITP).PoleIme, _
                dgVnDrIsplatiDat.KoloniSoBridanoSifra(ITP).DaliAlfaSifra) Then
                If KoloniSoBridanoSifra(ITP).PoleIme <> "" Then
                    dgVnDrIsplatiDat.Rows(wRed).Cells(dgVnDrIsplatiDat.KoloniSoBridanoSifra(ITP).PoleIme).Value = wIme
                End If
                bOK = True
            Else
                fIzborPrazen = New IzborPrazen(wPole, False, False, False)
                fIzborPrazen.ShowDialog()
                fIzborPrazen.Dispose()
                bOK = False
                wPole = ""
            End If
            Return bOK
        End With
    End Function


    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Integer, ByRef ii As Integer) As Boolean
        ' On success ii holds the matching entry's position in KoloniSoBridanoSifra, which
        ' ObrabotiBridanoSifra uses as ITP.
        For ii = 0 To UBound(KoloniSoBridanoSifra)
            If wCol = KoloniSoBridanoSifra(ii).Index Then
                Return True
            End If
        Next ii
        Return False
    End Function
    Private Function NaKolonaBrutoNetoSme(ByVal wImeKol As String) As Boolean
        If wImeKol = "BrutoNeto" Then Return True
        Return False
    End Function
    Private Function NaKolonaDanOslSme(ByVal wImeKol As String) As Boolean
        If wImeKol = "Dan_Osl" Then Return True
        Return False
    End Function
    Private Function NaKolonaDanOslProcSme(ByVal wImeKol As String) As Boolean
        If wImeKol = "Dan_OslProc" Then Return True
        Return False
    End Function

#End Region


    ''' <summary>
    ''' Loads the employee by code; when found, the firm labels and the object's Sifra_Firma are
    ''' set. The org unit is looked up from the employee's Sifra_Oe and stored in pSifra_Oe only
    ''' when that lookup succeeds. Sif_Rabot is written to the object whenever the box is not empty,
    ''' even if the employee was not found.
    ''' </summary>
    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        Dim wIndeks As Integer
        Dim wSifraRab As String = Me.txtSif_Rabot.Text
        wIndeks = 0
        If wSifraRab <> "" Then

            Dim MojGr As New Greski
            Dim MojFirmi As New BazaFirmi
            Dim MojRab As New BazaRabotnik

            With MojRab
                .ImeBridanoSifra = True
                If .Podigni(wSifraRab, PodigniOpcii.Postoecki, MojGr) Then
                    Me.lblSifra_Firma.Text = .Sifra_Firma
                    Me.lblIme_Firma.Text = .ImeFirma
                    MojVnDrIsplatiDat.Sifra_Firma = Me.lblSifra_Firma.Text
                End If
                If .Sifra_Oe <> "" Then
                    Dim MojOE As New BazaOrgEd
                    With MojOE
                        If .Podigni(MojRab.Sifra_Oe, PodigniOpcii.Postoecki, MojGr) Then
                            Me.lblIme_Oe.Text = .ImeOE
                            Me.pSifra_Oe = MojRab.Sifra_Oe
                        End If
                    End With
                End If
                Me.MojVnDrIsplatiDat.Sif_Rabot = Me.txtSif_Rabot.Text.Trim
            End With
        End If
    End Sub
    ''' <summary>
    ''' New rows start in gross mode, matching the rows loaded by NapolniDG.
    ''' </summary>
    Private Sub dgVnDrIsplatiDat_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles dgVnDrIsplatiDat.DefaultValuesNeeded
        e.Row.Cells("BrutoNeto").Value = "B"
        Call UnvMulti.EnglishKeyb()
    End Sub
    '------- se presmetuvaat brutokolonite neto i pd
    '------ cisto zaradi informacija, nema nikakva upotreba (barem vo ovoj moment)
    Private Sub PresmSumaIznos()
        Dim i As Integer
        Dim jj As Integer
        Dim dbr1 As Decimal = 0
        Dim dbr2 As Decimal = 0
        Dim dbr3 As Decimal = 0

        jj = Me.dgVnDrIsplatiDat.Rows.Count
        i = -1
        ' Totals cover every row, including the placeholder. They are refreshed when a row is
        ' left or deleted with the Delete key.
        For i = 0 To jj - 1
            dbr1 = dbr1 + Konv.ObjVoDec(Me.dgVnDrIsplatiDat.Rows(i).Cells("Izn_Bruto").Value)
            dbr2 = dbr2 + Konv.ObjVoDec(Me.dgVnDrIsplatiDat.Rows(i).Cells("Izn_Pd").Value)
            dbr3 = dbr3 + Konv.ObjVoDec(Me.dgVnDrIsplatiDat.Rows(i).Cells("Izn_neto").Value)
        Next
        ' Totals use two decimals; for example, 10000 shows as 10000.00.
        Me.lblIznosBruto.Text = dbr1.ToString("0.00")
        Me.lblIznosPd.Text = dbr2.ToString("0.00")
        Me.lblIznosNeto.Text = dbr3.ToString("0.00")

    End Sub
    ''' <summary>
    ''' Used by OdPocetok to blank the totals and the header name labels before the reset object is
    ''' shown.
    ''' </summary>
    Private Sub CistiDodPolinjaIznos()
        Me.lblIznosBruto.Text = ""
        Me.lblIznosPd.Text = ""
        Me.lblIznosNeto.Text = ""
        Me.lblSifra_Firma.Text = ""
        Me.lblIme_Firma.Text = ""
        Me.lblIme_Oe.Text = ""
        Me.lblImeRab.Text = ""
        Me.lblVid_Isplata.Text = ""
    End Sub


    Private Function RutIzlezOdTekPoleStavki(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean
        Return True
    End Function

End Class
