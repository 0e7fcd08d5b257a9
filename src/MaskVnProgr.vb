''' <summary>
''' Edits one BazaVnProgr object: its Sif_Rabot and Sif_Zarab codes sit in two text boxes, and its
''' Stavki rows (Sif_Progr and Sifra_Prj codes with a procent share) sit in a grid. When the object
''' raises DodeliOdObj, the form checks access for the loaded Sif_Rabot record, copies both codes
''' into the boxes and rebuilds the grid from Stavki. The boxes write back to the object on
''' Validated. Grid columns 0 and 2 hold codes that are looked up through KoloniSoBridanoSifra to
''' fill the name column beside them, and the grid calls back into the Rut routines for Enter,
''' stuffed codes and row deletion. On save, DrugoProveriAkc first rejects repeated code pairs, then
''' VnesiStavki copies the rows into Stavki unless their procent values add up to more than 100.
''' </summary>
Public Class MaskVnProgr

    Private bGridAktiven As Boolean = False
    Private WithEvents MojVnProgr As BazaVnProgr

    '---------------------------------------------------------------- Labela
    Private GreskaProv As New ErrorProvider
    Private lblSif_Rabot As New Label
    Private lblIme_rab As New Label
    Private lblImeRab As New Label
    Private lblSif_zarab As New Label
    Private lblIme_zarab As New Label
    Private lblImezarab As New Label
    Private WithEvents txtSif_Rabot As New BridanoSifra("Rabotnik", 6, lblImeRab, Nothing)
    Private WithEvents txtSif_Zarab As New BridanoSifra("Zarab", 6, lblImezarab, Nothing)
    Private WithEvents txtIme_rab As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtDatum_Od As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private lblOe As New Label
    Private lblImeOe As New Label
    Private WithEvents dgVnProgr As DataGridViewBridanoSifra

    Private grboxOsn As New System.Windows.Forms.GroupBox

    Private sPoraka As String = ""
    ''' <summary>
    ''' Base colour for marking repeated code pairs; ObeleziGreska lightens it per pair, so pairs
    ''' found from different first rows get different shades.
    ''' </summary>
    Private BojaGR1 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 100, 0)
    Private BojaGR2 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 0, 100)
    Private BrGreska1 As Int32
    Private BrGreska2 As Int32

    ''' <summary>
    ''' Holds the editor of the cell being edited: set in EditingControlShowing and reset to Nothing
    ''' in CellEndEdit. The Rut callbacks treat Nothing as "no cell is being edited" and then do
    ''' nothing.
    ''' </summary>
    Private WithEvents ctrlEdit As System.Windows.Forms.Control

    ''' <summary>
    ''' Integer total of the procent column, recomputed from the grid each time PrikSumaProcent runs
    ''' and shown in lblSumaProcent.
    ''' </summary>
    Dim SumaProcent As Int32 = 0
    Dim lblSumaProcent, lblImeSumaProcent As New Label

    ''' <summary>
    ''' Maps each grid code column to the table and fields used to look up its name;
    ''' NaKolonaBridanoSifraSme searches it by column index, and ObrabotiBridanoSifra reads it by
    ''' entry position.
    ''' </summary>
    Private KoloniSoBridanoSifra() As DataGridViewBridanoSifra.KoloniBridanoSifra

    Private Sub PostaviDataGrid()

        ' Only column 0 (KolonaTugKod) accepts stuffed codes through RutStuffKod; the one-argument
        ' NaKolonaBridanoSifraSme tests against this value.
        dgVnProgr = New DataGridViewBridanoSifra(15, 130, 850, 360, 11, 24)
        With dgVnProgr
            .MozeTugKod = True
            .KolonaTugKod = 0
            .MozeAlfaSifra = False
            .Refresh()
        End With

        ReDim KoloniSoBridanoSifra(1)

        KoloniSoBridanoSifra(0).Index = 0
        KoloniSoBridanoSifra(0).ImeTabela = "Programi"
        KoloniSoBridanoSifra(0).PoleSifra = "Sif_Progr"
        ' PoleIme must also be the grid name column, because ObrabotiBridanoSifra writes the
        ' looked-up name into Cells(PoleIme).
        KoloniSoBridanoSifra(0).PoleIme = "Ime_Progr"
        KoloniSoBridanoSifra(0).DaliAlfaSifra = "D"

        ' Index 2 matches the Sifra_Prj column, the third column added in FormatirajDataGrid, just
        ' as index 0 matches Sif_Progr. Adding or reordering columns there means updating these
        ' indexes.
        KoloniSoBridanoSifra(1).Index = 2
        KoloniSoBridanoSifra(1).ImeTabela = "glsProekti"
        KoloniSoBridanoSifra(1).PoleSifra = "Sifra_Prj"
        KoloniSoBridanoSifra(1).PoleIme = "ImePrj"
        KoloniSoBridanoSifra(1).DaliAlfaSifra = "D"

        ' The grid is added to the form and given its columns before it receives the lookup map
        ' and the callbacks, so no callback fires on a grid without columns.
        Me.Controls.Add(dgVnProgr)
        FormatirajDataGrid()

        dgVnProgr.KoloniSoBridanoSifra = KoloniSoBridanoSifra

        dgVnProgr.RutunaIzlezOdPoleStavi = AddressOf Me.RutIzlezOdPole
        dgVnProgr.RutunaStegnaEnterStavi = AddressOf Me.RutStegnaEnter
        dgVnProgr.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = AddressOf Me.RutNovKodOdGornoPole
        dgVnProgr.RutinaHandleNapustiRedStavi = AddressOf Me.RutHandleNapustiRed
        dgVnProgr.RutinaProvImaPodatokRedStavi = AddressOf Me.RutProvImaPodatokRed
        dgVnProgr.RutinaPotvrdaStavi = AddressOf Me.RutPotvrda
        dgVnProgr.RutinaSodrzinaZeskoPoleStavi = AddressOf RutSodrzinaZeskoPole

        dgVnProgr.RutinaStuffKodStavi = AddressOf RutStuffKod
        dgVnProgr.RutinaSpecKeyStavi = AddressOf RutSpecKey
        dgVnProgr.RutinaBaraBrisenjeRedStavi = AddressOf RutBaraBrisenjeRed

    End Sub

    Private Sub FormatirajDataGrid()
        With dgVnProgr
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

            ' Column order matters: NapolniDG adds row values by position in this same order, and
            ' KoloniSoBridanoSifra refers to columns 0 and 2 by index.
            .DodajSifKolona("Sif_Progr", resTek.GetStrRob("m-sifprogr"), 90, False, True, True)
            .DodajObicnaKolona("Ime_Progr", resTek.GetStrRob("m-imeprogr"), 250, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Broj)
            .DodajSifKolona("Sifra_Prj", resTek.GetStrRob("m-sifprj"), 90, False, True, True)
            .DodajObicnaKolona("ImePrj", resTek.GetStrRob("m-imeprj"), 250, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Broj)
            .DodajNumerickaKolona("procent", resTek.GetStrRob("m-procent"), 65, False, True, True)
            .DodajObicnaKolona("gt_broj", resTek.GetStrRob("m-gtbroj"), 65, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            ' Allowing added rows keeps a trailing new row in the grid. VnesiStavki and
            ' PrikSumaProcent both stop one row short of Rows.Count to leave it out.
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
    ''' MojVnProgr is declared WithEvents, so its DodeliOdObj handler only starts receiving events
    ''' once it is assigned here, after InitializeComponent.
    ''' </summary>
    Sub New(ByVal LokObj As BazaVnProgr, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MojVnProgr = LokObj

    End Sub

    Protected Overrides Sub NacrtajEkran()
        Dim LokFont As New Font(LorriBex.fontTekNum, 10)

        Me.GreskaProv.ContainerControl = Me
        MyBase.OpstiPodatociForma("p-gr_orged", 570, LorriBex.fontTekNum, 9, 900)
        SetirajParamForma(TipoviMaski.Gusta)

#Region "-----------------------------group--------------------------------"
        NovGroup(grboxOsn)
        DodPoleOpis("m-sifrabotnik", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPole("m-oe", 25, lblOe, lblImeOe)
        DodPoleOpis("m-sifzar", 6, lblSif_zarab, txtSif_Zarab, lblImezarab, 30)
        DodPoleDesno("vkproc", 4, lblImeSumaProcent, lblSumaProcent)

        ZavrsiGroup(624)

        ' DelOdKluc is set on both code boxes after they have been placed in the group.
        txtSif_Rabot.DelOdKluc = True
        txtSif_Zarab.DelOdKluc = True
#End Region

        '-----------------------------datagrid------------------------------

        NovBezGroup()
        PostaviDataGrid()
        ZavrsiNovBezGroup()

        '-----------------------------datagrid------------------------------
    End Sub

    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSif_Rabot
        ' Escape does not close the form.
        EscapeZatvoriForma = False

        lblImeOe.Width = 400
        lblImeSumaProcent.Width = 90
        lblImeSumaProcent.Left += 100
        lblSumaProcent.Left += 60
    End Sub
    ''' <summary>
    ''' Places the grid 5 pixels below the group box and 2 pixels narrower, with a fixed height.
    ''' </summary>
    Private Sub PozicionirajDataGrid()

        With dgVnProgr
            .Top = grboxOsn.Bottom + 5
            .Width = grboxOsn.Width - 2
            .Height = 270
        End With
    End Sub

#Region " Akcii "

    ''' <summary>
    ''' Resets the object, clears the grid, then calls the DodeliOdObj handler directly so the
    ''' controls show the reset object. Focus returns to the code box only if it can take it.
    ''' </summary>
    Protected Overrides Sub OdPocetok()

        MojVnProgr.Odnovo()

        dgVnProgr.Rows.Clear()

        MojVnProgr_DodeliOdObj()
        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then
            Me.ActiveControl = txtSif_Rabot
        End If

    End Sub

#End Region


#Region "    MojVnProgr   "


    Private Sub MojVnProgr_DodeliOdObj() Handles MojVnProgr.DodeliOdObj

        Dim Gr As Greski

        Dim ors As New BazaRabotnik
        ' Reads the code of the loaded object, which the lines below also copy into the text box.
        ' It is copied first: Podigni takes the code ByRef and would set it back on the object,
        ' which reloads it and raises this event again.
        Dim SifRab As String = MojVnProgr.Sif_Rabot
        ' The access check runs only when Podigni finds an existing record and the object's state
        ' is defined. Otherwise the form loads without checking.
        If ors.Podigni(SifRab, PodigniOpcii.Postoecki, Gr) Then
            If MojVnProgr.SostObj <> SostDataObj.Nedefiniran Then
                If Not TekKorisnik.ProvDozvOrgTip(ors.Sifra_Oe, ors.Sifra_Firma, MojVnProgr.SostObj, False) Then
                    Call Korisnik.NemaPriv()
                    Call Ponisti_Akc(True)
                End If
            End If
        End If

        ' This reads the text box before the lines below overwrite it from the object, so it sees
        ' the value the box held before this call. The grid is never disabled here.
        If txtSif_Rabot.Text <> "" Then

            dgVnProgr.Enabled = True
        End If

        With MojVnProgr

            txtSif_Rabot.Text = .Sif_Rabot
            txtSif_Zarab.Text = .Sif_Zarab

        End With

        ' Stavki is reloaded into the grid last, after the access check may have cancelled the
        ' action.
        NapolniDG()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from Stavki and then refreshes the procent total. Nothing in Stavki gives
    ''' an empty grid. An empty array gives UBound -1, so no rows are added.
    ''' </summary>
    Private Sub NapolniDG()

        dgVnProgr.Rows.Clear()
        If MojVnProgr.Stavki Is Nothing Then Exit Sub

        Dim N As Int32 = UBound(MojVnProgr.Stavki)
        Dim i As Int32
        If N >= 0 Then
            For i = 0 To N
                With MojVnProgr.Stavki(i)

                    ' Values are passed by position and must follow the column order of
                    ' FormatirajDataGrid.
                    dgVnProgr.Rows.Add(.Sif_Progr, .Ime_Progr, .Sifra_Prj, .ImePrj, .Procent, .Gt_Broj)

                End With
            Next

        End If
        PrikSumaProcent()

    End Sub


    ''' <summary>
    ''' Copies the grid rows into a new array and only assigns it to Stavki when the procent total
    ''' is at most 100. Exactly 100 is accepted. Returns True with Stavki untouched if the grid has
    ''' no rows at all.
    ''' </summary>
    Private Function VnesiStavki() As Boolean
        ' With three rows (two filled and the trailing new row), k is 2 and the loop copies rows 0
        ' and 1. With only the new row, k is 0, no rows are copied and Stavki becomes an empty
        ' array.
        Dim k As Int32 = dgVnProgr.Rows.Count - 1
        If k >= 0 Then
            Dim i As Int32
            Dim SumaStavki As Decimal = 0
            Dim NovaStavka() As BazaVnProgr.StaVnProgr
            ' Starts as a zero-length array, so Stavki is never set to Nothing from here.
            ReDim NovaStavka(-1)

            For i = 0 To k - 1

                ReDim Preserve NovaStavka(i)
                With dgVnProgr.Rows.Item(i)

                    If .IsNewRow Then Exit For

                    NovaStavka(i).Sif_Progr = ObjVoStr(.Cells("Sif_Progr").Value)
                    NovaStavka(i).Ime_Progr = ObjVoStr(.Cells("Ime_Progr").Value)
                    NovaStavka(i).Sifra_Prj = ObjVoStr(.Cells("Sifra_Prj").Value)
                    NovaStavka(i).ImePrj = ObjVoStr(.Cells("ImePrj").Value)
                    NovaStavka(i).Procent = ObjVoDec(.Cells("procent").Value)
                    SumaStavki += ObjVoDec(.Cells("procent").Value)
                    NovaStavka(i).Gt_Broj = ObjVoStr(.Cells("gt_broj").Value)
                End With
            Next
            ' The limit uses the decimal sum of the copied rows. Example: rows of 60 and 50 give
            ' 110, so the save is refused and Stavki keeps its previous items.
            If SumaStavki > 100 Then
                MsgBox("Vkupniot % e pogolem od 100")
                Return False
            Else
                MojVnProgr.Stavki = NovaStavka

            End If
        End If

        Return True

    End Function

#End Region

    ''' <summary>
    ''' Compares each filled row with every later row. Two rows clash when both Sif_Progr and
    ''' Sifra_Prj match after trimming and ignoring case, so "ab " and "AB" count as the same code.
    ''' Both rows are coloured in column 1, and one message is shown after the whole scan.
    ''' </summary>
    Private Function ProveriSodrzinaNaGrid() As Boolean

        Dim i, j, redovi As Int32
        Dim programa, prj, jProg, jPrj As String
        Dim SodrzinaNaGridValidna As Boolean = True

        redovi = dgVnProgr.Rows.Count

        If redovi = 0 Then Return True


        For i = 0 To redovi - 1
            ' The trailing new row is skipped as a first row. As a later row it is left out by the
            ' jProg <> "" test, and ObeleziGreska also ignores it.
            If dgVnProgr.Rows(i).IsNewRow Then Continue For
            programa = ObjVoStr(dgVnProgr.Rows(i).Cells("Sif_Progr").Value)
            If programa <> "" Then
                prj = ObjVoStr(dgVnProgr.Rows(i).Cells("Sifra_Prj").Value)
                For j = i + 1 To redovi - 1
                    jProg = ObjVoStr(dgVnProgr.Rows(j).Cells("Sif_Progr").Value)
                    jPrj = ObjVoStr(dgVnProgr.Rows(j).Cells("Sifra_Prj").Value)

                    If jProg <> "" AndAlso UCase(programa.Trim) = UCase(jProg.Trim) AndAlso UCase(jPrj.Trim) = UCase(prj.Trim) Then
                        ' The first row's index i is passed as the offset, so every row that
                        ' repeats row i gets the same shade, and pairs found from different rows
                        ' differ.
                        Call ObeleziGreska(i, 1, BojaGR1, i)
                        Call ObeleziGreska(j, 1, BojaGR1, i)
                        SodrzinaNaGridValidna = False
                    End If
                Next

            End If


        Next
        If Not SodrzinaNaGridValidna Then
            Msg.Por("istivred")
        End If
        Return SodrzinaNaGridValidna

    End Function

    ''' <summary>
    ''' Lightens Boja by Ofset * 20 on each channel and sets that background on one cell. A channel
    ''' that would pass 255 becomes 255 minus the shift. Example with BojaGR1 (255, 100, 0) and
    ''' Ofset 2: the shift is 40, red 295 &gt; 255 gives 215, green 140, blue 40. Ofset 0 leaves the
    ''' colour unchanged. Ofset 13 gives 260, which is reset to no shift.
    ''' </summary>
    Private Sub ObeleziGreska(ByVal Redica As Int32, ByVal Kolona As Int32, ByVal Boja As System.Drawing.Color, Optional ByVal Ofset As Int32 = 1)

        Dim CurrCellStil As New DataGridViewCellStyle

        If dgVnProgr.Rows(Redica).IsNewRow Then Return

        Dim iOfset As Int32

        iOfset = Ofset * 20

        If iOfset > 255 Then iOfset = 0

        Dim r, g, b As Int32

        If Boja.R + iOfset > 255 Then
            r = 255 - iOfset
        Else
            r = Boja.R + iOfset
        End If

        If Boja.G + iOfset > 255 Then
            g = 255 - iOfset
        Else
            g = Boja.G + iOfset
        End If

        If Boja.B + iOfset > 255 Then
            b = 255 - iOfset
        Else
            b = Boja.B + iOfset
        End If

        CurrCellStil.BackColor = Color.FromArgb(r, g, b)

        CurrCellStil.Font = New Font("Tahoma", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

        ' A failed style assignment is ignored, so the check still goes on.
        Try
            dgVnProgr.Rows(Redica).Cells(Kolona).Style = CurrCellStil
        Catch exErr As Exception

        End Try

    End Sub

#Region " OVRDS OD MASKOPST "

    ''' <summary>
    ''' The duplicate check runs first, and VnesiStavki only when it passes, so Stavki is written
    ''' only when the code pairs are unique and the total is at most 100. On a duplicate, focus
    ''' moves to the grid so the coloured rows can be fixed.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim DrugoProvOK, KonecnoProveri As Boolean

        DrugoProvOK = False
        KonecnoProveri = False
        DrugoProvOK = ProveriSodrzinaNaGrid()

        If DrugoProvOK Then
            DrugoProvOK = VnesiStavki()
        Else
            Me.ActiveControl = dgVnProgr
        End If

        Return DrugoProvOK

    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Function DefMeniLevo() As String()


        Dim Meni(1) As String

        Meni(0) = "a-pregorged"
        Meni(1) = "a-orged"
        Return Meni

    End Function

#End Region


    ''' <summary>
    ''' Delete on a filled row asks for confirmation with No as the default, then removes the row
    ''' and refreshes the total. The key is marked handled even when the user declines, so the grid
    ''' does not delete the row itself.
    ''' </summary>
    Private Sub dgVnProgr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVnProgr.KeyDown

        If dgVnProgr.CurrentRow.IsNewRow Then Exit Sub

        If e.KeyCode <> Keys.Delete Then Exit Sub

        Dim RedicaBrisenje As Int32 = dgVnProgr.CurrentRow.Index

        If e.KeyCode = Keys.Delete AndAlso Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
            dgVnProgr.Rows.RemoveAt(RedicaBrisenje)
            PrikSumaProcent()
        End If
        e.Handled = True

    End Sub

    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
            Handles dgVnProgr.EditingControlShowing

        Try
        Catch ex As Exception

        End Try

        Try
            ' Keeps the editor so RutStegnaEnter, RutStuffKod and RutSodrzinaZeskoPole can read or
            ' replace the typed text before it reaches the cell.
            ctrlEdit = e.Control
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes 1-based numbers into the Rbr cell of each row, shaded light grey, and stops at the
    ''' trailing new row.
    ''' </summary>
    Private Sub NumerirajRedici()

        Dim RBR As Int32 = 0

        For Each Row As DataGridViewRow In dgVnProgr.Rows
            RBR += 1
            If Row.IsNewRow Then Exit Sub
            Row.Cells("Rbr").Value = RBR.ToString
            Row.Cells("Rbr").Style.BackColor = Color.LightGray
        Next

    End Sub


    ''' <summary>
    ''' Shows the name of the Sifra_Oe unit for the typed Sif_Rabot when both lookups succeed. The
    ''' typed code is assigned to the object whether or not it was found.
    ''' </summary>
    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Rabot.Validated
        Dim Gr As Greski
        Dim ors As New BazaRabotnik
        Dim oe As BazaOrgEd

        If ors.Podigni(txtSif_Rabot.Text, PodigniOpcii.Postoecki, Gr) Then
            If ors.Sifra_Oe <> "" Then
                oe = New BazaOrgEd
                If oe.Podigni(ors.Sifra_Oe, PodigniOpcii.Postoecki, Gr) Then
                    lblImeOe.Text = oe.ImeOE
                End If
            End If
        End If

        MojVnProgr.Sif_Rabot = txtSif_Rabot.Text

    End Sub

    Private Sub txtSif_Zarab_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Zarab.Validated

        MojVnProgr.Sif_Zarab = txtSif_Zarab.Text

    End Sub

    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Runs when Enter or an arrow key leaves a cell. Only code columns are checked. An empty code
    ''' lets the move go ahead, and Left is redirected to the previous editable cell. A known code
    ''' is written back in upper case, so "ab12" becomes "AB12", while the name column is filled by
    ''' ObrabotiBridanoSifra. An unknown code clears the cell, ends the edit and returns False.
    ''' </summary>
    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig,
                                ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, ByRef wStuffString As String) As Boolean

        If ctrlEdit Is Nothing Then Return True

        Dim dgvcur As DataGridViewCell = dgVnProgr.CurrentCell
        Dim ImeKolona As String = dgVnProgr.Columns(dgvcur.ColumnIndex).Name

        Dim labKolona As Integer = -1
        If NaKolonaBridanoSifraSme(dgvcur.ColumnIndex, labKolona) Then

            Dim NovaVrednost As String = ObjVoStr(ctrlEdit.Text).Trim

            If NovaVrednost = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If

            ' labKolona is the entry position found by NaKolonaBridanoSifraSme, so the lookup uses
            ' the table of this column.
            If Me.ObrabotiBridanoSifra(dgvcur.RowIndex, dgvcur.ColumnIndex, NovaVrednost, labKolona) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = NovaVrednost.ToUpper
                dgVnProgr.Rows(dgvcur.RowIndex).Cells(dgvcur.ColumnIndex).Value = NovaVrednost.ToUpper
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnProgr.Rows(dgvcur.RowIndex).Cells(dgvcur.ColumnIndex).Value = ""
                dgVnProgr.EndEdit()
                Return False
            End If
        End If

        Return True
    End Function

    Private Function RutNovKodOdGornoPole(ByVal wStuffString As String) As Boolean
        Return True
    End Function
    Private Function RutHandleNapustiRed(ByVal wRow As DataGridViewRow) As Boolean
        Return True


    End Function

    Private Function RutProvImaPodatokRed(ByVal wRow As DataGridViewRow) As Boolean
        Return True

    End Function

    Private Function RutPotvrda() As Boolean
        Return True

    End Function

    ''' <summary>
    ''' Uses the one-argument overload, so a stuffed code is put into the editor only in column 0,
    ''' not in the Sifra_Prj column. Other columns return False.
    ''' </summary>
    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean

        If ctrlEdit Is Nothing Then Return True

        Dim dgvcur As DataGridViewCell = dgVnProgr.CurrentCell
        Dim ImeKolona As String = dgVnProgr.Columns(dgvcur.ColumnIndex).Name


        If NaKolonaBridanoSifraSme(dgvcur.ColumnIndex) Then
            ctrlEdit.Text = wStuffString
            Return True
        End If
        Return False

    End Function

    ''' <summary>
    ''' Removes the row only when wFors is set and it is not the trailing new row. Returns True in
    ''' every case.
    ''' </summary>
    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
        If wFors AndAlso Not wRow.IsNewRow Then
            dgVnProgr.Rows.Remove(wRow)
        End If
        Return True
    End Function

    Private Function RutSpecKey(ByVal wKeyData As Keys) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Returns the editor text while a cell is being edited, otherwise an empty string.
    ''' </summary>
    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String
        If ctrlEdit Is Nothing Then
            Return ""
        End If
        Return ctrlEdit.Text
    End Function


#Region " Pomosni Procedura i Funkcii "

    Private Sub dgVnProgr_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
            Handles dgVnProgr.CellEndEdit

        ' Cleared first, so the Rut callbacks see that editing has ended.
        ctrlEdit = Nothing
        ' Reads the grid's current cell, not the cell given by e, and runs the lookup again for a
        ' non-empty code so the name column matches the final value. The lookup result is not used
        ' here.
        Dim NovaVrednost As String = ObjVoStr(dgVnProgr.CurrentCell.Value)

        Dim labKolona As Integer = -1
        If NovaVrednost.Trim <> "" And NaKolonaBridanoSifraSme(e.ColumnIndex, labKolona) Then
            Me.ObrabotiBridanoSifra(e.RowIndex, e.ColumnIndex, NovaVrednost, labKolona)
        End If


        dgVnProgr.Rows(e.RowIndex).ErrorText = String.Empty

    End Sub

    ''' <summary>
    ''' Matches only the column set as KolonaTugKod (0 in PostaviDataGrid), unlike the two-argument
    ''' overload, which matches every column in KoloniSoBridanoSifra.
    ''' </summary>
    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Int32) As Boolean
        If wCol = dgVnProgr.KolonaTugKod Then
            Return True
        End If
        Return False
    End Function



    ''' <summary>
    ''' ITP is a position in KoloniSoBridanoSifra, not a grid column. It picks the table, code field
    ''' and name field for the lookup. On success the name goes into the grid column named by
    ''' PoleIme, so that name must exist as a column. On failure, including an empty code, the
    ''' IzborPrazen dialog is shown with the code, then disposed, and False is returned.
    ''' </summary>
    Private Function ObrabotiBridanoSifra(ByVal wRed As Int32, ByVal wCol As Int32, ByRef wPole As String, ByVal ITP As Int32) As Boolean

        Dim ImeOd As String
        Dim IP As Boolean
        With dgVnProgr.Rows(wRed)

            If wPole <> "" AndAlso DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole( _
            wPole,
            ImeOd,
            dgVnProgr.KoloniSoBridanoSifra(ITP).ImeTabela,
            dgVnProgr.KoloniSoBridanoSifra(ITP).PoleSifra,
            dgVnProgr.KoloniSoBridanoSifra(ITP).PoleIme,
            dgVnProgr.KoloniSoBridanoSifra(ITP).DaliAlfaSifra) Then

                dgVnProgr.Rows(wRed).Cells(dgVnProgr.KoloniSoBridanoSifra(ITP).PoleIme).Value = ImeOd

                IP = True

            Else
                Dim Izb As New IzborPrazen(wPole, False, False, False)
                Izb.ShowDialog()
                Izb.Dispose()
                IP = False
            End If

        End With

        Return IP

    End Function


    ''' <summary>
    ''' Adds the procent cells of every row except the last, which is the trailing new row. Example:
    ''' three rows give k = 2 and sum rows 0 and 1. Cells are read with ObjVoInt here but with
    ''' ObjVoDec in VnesiStavki, so the shown total and the save limit are computed apart.
    ''' </summary>
    Private Sub PrikSumaProcent()

        Dim celija As DataGridViewCell = dgVnProgr.CurrentCell

        Dim i, k As Int32
        SumaProcent = 0
        k = dgVnProgr.Rows.Count - 1
        For i = 1 To k
            SumaProcent += ObjVoInt(dgVnProgr.Rows(i - 1).Cells("procent").Value)

        Next
        lblSumaProcent.Text = ObjVoStr(SumaProcent)
    End Sub

    ''' <summary>
    ''' Recomputes the total whenever a row is left after validation, so the label follows edits to
    ''' procent.
    ''' </summary>
    Private Sub dgVnProgr_RowValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVnProgr.RowValidated

        PrikSumaProcent()

    End Sub


    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Int32, ByRef ii As Int32) As Boolean
        ' ii is the loop variable and is passed ByRef, so on True it holds the matching entry's
        ' position in KoloniSoBridanoSifra. Example: column 2 gives 1. ObrabotiBridanoSifra takes that
        ' position as ITP.
        For ii = 0 To UBound(KoloniSoBridanoSifra)
            If wCol = KoloniSoBridanoSifra(ii).Index Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

End Class
