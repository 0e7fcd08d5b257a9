' Provides an entry form for the deduction lines of one worker in one year-month. The header takes
' a worker code and a year-month, and the grid below holds one line per deduction. The bound
' BazaVnDrZadrski object is the shared state: Validated handlers push header values into it,
' NapolniDG copies its Stavki array into the grid, and DrugoProveriAkc copies the grid back into
' Stavki. That copy-back only happens after ProveriSodrzinaNaGrid finds no repeated deduction
' codes. While the user edits, DataGridViewBridanoSifra calls back into the Rut* functions
' registered in PostaviDataGrid, which check numeric and lookup cells as the user leaves them.
Option Strict Off
Option Explicit On

Partial Public Class MaskVnDrZadrski
    Inherits wPlata5.MaskOpst

    ''' <summary>
    ''' Declared WithEvents so that the object's DodeliOdObj event reaches
    ''' MojVnDrZadrski_DodeliOdObj and refills the form.
    ''' </summary>
    Private WithEvents MojVnDrZadrski As BazaVnDrZadrski

    Private sPoraka As String = ""
    ''' <summary>
    ''' Base colour for marking duplicate rows; ObeleziGreska lightens it per row offset.
    ''' </summary>
    Private BojaGR1 As Color = Color.FromArgb(255, 100, 0)
    Private BojaGR2 As Color = Color.FromArgb(255, 0, 100)
    Private BrGreska1, BrGreska2 As Integer
    ''' <summary>
    ''' Editing control of the cell being edited. It is set in EditingControlShowing and reset to
    ''' Nothing in CellEndEdit, and the Rut* callbacks treat Nothing as "no edit in progress".
    ''' </summary>
    Private WithEvents ctrlEdit As Control
    Private bGridAktiven As Boolean = False
    ''' <summary>
    ''' Maps grid column indexes to lookup tables. NaKolonaBridanoSifraSme searches it, and
    ''' ObrabotiBridanoSifra uses the found entry.
    ''' </summary>
    Private KoloniSoBridanoSifra() As DataGridViewBridanoSifra.KoloniBridanoSifra
    ''' <summary>
    ''' Set only when the worker's unit code is found in txtSif_Rabot_Validated. VnesiStavki copies
    ''' it into every saved line.
    ''' </summary>
    Private pSifra_Oe As String = ""

    ''' <summary>
    ''' Builds the grid, declares which columns are looked up by code, and registers the form's
    ''' handlers as the grid's callbacks.
    ''' </summary>
    Private Sub PostaviDataGrid()
        dgVnDrZadrski = New DataGridViewBridanoSifra(15, 175, 820, 270, 11, 24)
        With dgVnDrZadrski
            .MozeTugKod = True
            .KolonaTugKod = -1
            .MozeAlfaSifra = False
            .Refresh()
        End With

        ' Index 1 is the Sif_Zadr column and index 3 is Sifra_Kup, counting from Rbr at 0. The
        ' PoleIme names must match grid column names, because ObrabotiBridanoSifra writes the
        ' found name into the cell of that name.
        ReDim KoloniSoBridanoSifra(1)
        KoloniSoBridanoSifra(0).Index = 1
        KoloniSoBridanoSifra(0).ImeTabela = "Zadrski"
        KoloniSoBridanoSifra(0).PoleSifra = "Sif_Zadr"
        KoloniSoBridanoSifra(0).PoleIme = "Ime_Zadr"

        KoloniSoBridanoSifra(1).Index = 3
        KoloniSoBridanoSifra(1).ImeTabela = "Komint"
        KoloniSoBridanoSifra(1).PoleSifra = "Sifra_Kup"
        KoloniSoBridanoSifra(1).PoleIme = "ImeKup"
        KoloniSoBridanoSifra(1).DolzinaNum = 6
        KoloniSoBridanoSifra(1).DaliAlfaSifra = "N" 'Samo brojki

        ' The grid is added to Controls before its columns are created in FormatirajDataGrid.
        Controls.Add(dgVnDrZadrski)

        FormatirajDataGrid()

        ' Hands the same array to the grid, so the grid and this form read the same lookup
        ' settings.
        dgVnDrZadrski.KoloniSoBridanoSifra = KoloniSoBridanoSifra
        dgVnDrZadrski.RutunaIzlezOdPoleStavi = New DataGridViewBridanoSifra.RutinaIzlezOdPole(AddressOf RutIzlezOdPole)
        dgVnDrZadrski.RutunaIzlezOdTekPoleStavi = New DataGridViewBridanoSifra.RutinaIzlezOdTekPole(AddressOf RutIzlezOdTekPole)
        dgVnDrZadrski.RutunaStegnaEnterStavi = New DataGridViewBridanoSifra.RutinaStegnaEnter(AddressOf RutStegnaEnter)
        dgVnDrZadrski.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = New DataGridViewBridanoSifra.RutinaHandleOdenjePosledenRedPrvoEditabilnoPole(AddressOf RutNovKodOdGornoPole)
        dgVnDrZadrski.RutinaHandleNapustiRedStavi = New DataGridViewBridanoSifra.RutinaHandleNapustiRed(AddressOf RutHandleNapustiRed)
        dgVnDrZadrski.RutinaProvImaPodatokRedStavi = New DataGridViewBridanoSifra.RutinaProvImaPodatokRed(AddressOf RutProvImaPodatokRed)
        dgVnDrZadrski.RutinaPotvrdaStavi = New DataGridViewBridanoSifra.RutinaPotvrda(AddressOf RutPotvrda)
        dgVnDrZadrski.RutinaSodrzinaZeskoPoleStavi = New DataGridViewBridanoSifra.RutinaSodrzinaZeskoPole(AddressOf RutSodrzinaZeskoPole)
        dgVnDrZadrski.RutinaStuffKodStavi = New DataGridViewBridanoSifra.RutinaStuffKod(AddressOf RutStuffKod)
        dgVnDrZadrski.RutinaSpecKeyStavi = New DataGridViewBridanoSifra.RutinaSpecKey(AddressOf RutSpecKey)
        dgVnDrZadrski.RutinaBaraBrisenjeRedStavi = New DataGridViewBridanoSifra.RutinaBaraBrisenjeRed(AddressOf RutBaraBrisenjeRed)
    End Sub

    ''' <summary>
    ''' The column order set here is the order NapolniDG relies on when it adds rows positionally.
    ''' </summary>
    Private Sub FormatirajDataGrid()
        With dgVnDrZadrski
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False  'Se setira kaj AllowUserTo
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

            ' Rbr is filled automatically by dgVnDrZadrski_DefaultValuesNeeded.
            .DodajNumerickaKolona("Rbr", resTek.GetStrRob("m-rbr"), 40, True, True, True)
            'kolona, opis, sirina, editabilna, visible, editirana
            .DodajNumerickaKolona("Sif_Zadr", resTek.GetStrRob("m-sif_zadr"), 80, False, True, True)
            .DodajObicnaKolona("Ime_Zadr", resTek.GetStrRob("m-ime_zadr"), 200, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajNumerickaKolona("Sifra_Kup", resTek.GetStrRob("m-sifprim"), 80, False, True, True)
            .DodajObicnaKolona("ImeKup", resTek.GetStrRob("m-imeprim"), 200, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajObicnaKolona("Dogovor", resTek.GetStrRob("m-dogovorbr"), 100, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajNumerickaKolona("Iznos", resTek.GetStrRob("m-iznos"), 80, False, True, True)

            'Dozvoli dodavanje i brisenje redovi:
            .AllowUserToAddRows = True
            ' With AllowUserToAddRows on, the grid always ends with a placeholder row.
            ' VnesiStavki, ProveriSodrzinaNaGrid and the key handlers skip that row.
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
    ''' The base class gets the same object and option string, and the local WithEvents copy lets
    ''' this form handle its events.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaVnDrZadrski, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MojVnDrZadrski = LokObj
    End Sub

    ''' <summary>
    ''' Builds the header group with the worker code and its name label, firm and unit display
    ''' labels, and the year-month field, then places the grid after it outside the group.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        Dim fontF As New System.Drawing.Font(fontTekNum, 10) 'Dodadeno
        GreskaProv.ContainerControl = Me

        OpstiPodatociForma("m-vndrzadrski", 570, fontTekNum, 9)

        SetirajParamForma(TipoviMaski.Gusta)

        NovGroup(grboxOsn)
        DodPoleOpis("p-rab", 6, lblSif_Rabot, txtSif_Rabot, lblImeRab, 30)
        DodPole("firma", 3, lblSif_Firma, lblSifra_Firma, lblIme_Firma, "")
        DodPole("m-oe", 3, lblSif_Oe, lblSifra_Oe, lblIme_Oe, "")
        DodPole("m-godmes", 6, lblGodMes, txtGodMes)

        ZavrsiGroup(620)

        ' Both header inputs are flagged DelOdKluc in the base control.
        txtSif_Rabot.DelOdKluc = True
        txtGodMes.DelOdKluc = True

        NovBezGroup()

        PostaviDataGrid()

        ZavrsiNovBezGroup()
    End Sub

    ''' <summary>
    ''' Runs after the layout is built: it puts focus on the worker code, turns off closing the form
    ''' on Escape, and widens the name labels.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSif_Rabot
        EscapeZatvoriForma = False
        lblImeRab.Width = 250
        lblIme_Oe.Width = 250
        lblIme_Firma.Width = 250
    End Sub

    ''' <summary>
    ''' Places the grid 5 pixels below the header group and 2 pixels narrower than it.
    ''' </summary>
    Private Sub PozicionirajDataGrid()
        With dgVnDrZadrski
            .Top = grboxOsn.Bottom + 5
            .Width = grboxOsn.Width - 2
            .Height = 270
        End With
    End Sub

    ''' <summary>
    ''' Resets the form for a new entry: the object is reset, the unit code and display labels are
    ''' cleared, and the grid is rebuilt from the reset object.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojVnDrZadrski.Odnovo()
        pSifra_Oe = ""
        CistiDodPolinja()   'Namenski labeli

        dgVnDrZadrski.Rows.Clear()
        ' Called directly as well as through the event, so the header fields and grid reflect the
        ' freshly reset object.
        MojVnDrZadrski_DodeliOdObj()

        If txtSif_Rabot.Visible And txtSif_Rabot.Enabled Then
            Me.ActiveControl = txtSif_Rabot
        End If
    End Sub

    ''' <summary>
    ''' Copies the object's header values into the text boxes and reloads the grid. The grid is
    ''' enabled only if a worker code was already typed before these values are copied in.
    ''' </summary>
    Private Sub MojVnDrZadrski_DodeliOdObj() Handles MojVnDrZadrski.DodeliOdObj
        Dim MojRab As New BazaRabotnik

        If (txtSif_Rabot.Text <> "") Then
            dgVnDrZadrski.Enabled = True
        End If

        With MojVnDrZadrski
            txtSif_Rabot.Text = .Sif_Rabot
            txtGodMes.Text = .GodMes
        End With

        NapolniDG()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from Stavki with Rbr numbered from 1. Values are added in column order:
    ''' code, name, receiver code, receiver name, Dogovor, Iznos.
    ''' </summary>
    Private Sub NapolniDG()
        Dim ix As Integer
        Dim i As Integer
        Dim vkIznosAmbar As Decimal

        vkIznosAmbar = 0

        dgVnDrZadrski.Rows.Clear()
        ' A Stavki of Nothing leaves the grid empty. An empty array gives UBound -1, so no rows
        ' are added either.
        If MojVnDrZadrski.Stavki Is Nothing Then Exit Sub
        ix = UBound(MojVnDrZadrski.Stavki)

        With MojVnDrZadrski
            If ix >= 0 Then

                For i = 0 To ix
                    With .Stavki(i)
                        dgVnDrZadrski.Rows.Add(i + 1, .Sif_Zadr, .ImeZadr, .Sif_Primatel, .ImePrimatel, .Dogovor, .Iznos)
                    End With
                Next i
            End If
        End With

    End Sub

    ''' <summary>
    ''' Rebuilds Stavki from the grid. Each row with a non-blank Sif_Zadr becomes one line carrying
    ''' the header's firm, unit, worker and year-month. Rows with a blank code are dropped, and the
    ''' result is always True.
    ''' </summary>
    Private Function VnesiStavki() As Boolean
        Dim i As Integer
        Dim r As DataGridViewRow
        Dim iBrojDB As Integer

        Dim NovaStavka As BazaVnDrZadrski.StaVnDrZadrski()
        Dim pi As Integer

        ' Minus one leaves out the new-row placeholder at the end of the grid. If only that row is
        ' present, Stavki becomes an empty array.
        Dim BrojRedovi As Integer = dgVnDrZadrski.Rows.Count - 1

        pi = -1 : iBrojDB = -1

        If BrojRedovi >= 0 Then  'Ima nesto za prebivanje - ako ne, toj smesten kod brisej stavki od File - nema nista za pamtenje
            ReDim NovaStavka(-1)
            For i = 0 To BrojRedovi - 1
                r = dgVnDrZadrski.Rows(i)
                ' Stops at the placeholder if it shows up before the end of the loop.
                If r.IsNewRow Then Exit For

                ' Example: grid rows with codes 4, blank and 7 give two lines, at index 0 and
                ' index 1, because iBrojDB only advances for kept rows.
                If ObjVoStr(r.Cells("Sif_Zadr").Value) <> "" Then
                    iBrojDB = iBrojDB + 1
                    ReDim Preserve NovaStavka(iBrojDB)
                    With NovaStavka(iBrojDB)
                        .Sifra_Firma = MojVnDrZadrski.Sifra_Firma
                        ' Comes from the form, not the object, so it stays empty when no unit was
                        ' found for the worker.
                        .Sifra_Oe = pSifra_Oe
                        .Sif_Rabot = MojVnDrZadrski.Sif_Rabot
                        .GodMes = MojVnDrZadrski.GodMes
                        .Sif_Zadr = ObjVoStr(r.Cells("Sif_Zadr").Value)
                        .Dogovor = ObjVoStr(r.Cells("Dogovor").Value)
                        .Sif_Primatel = ObjVoStr(r.Cells("Sifra_Kup").Value)
                        .Iznos = ObjVoDec(r.Cells("Iznos").Value)
                    End With
                End If
                r = Nothing
            Next i
            MojVnDrZadrski.Stavki = NovaStavka
        End If

        Return True
    End Function

    ''' <summary>
    ''' Compares every pair of filled rows by their Sif_Zadr value read as an integer. Both rows of
    ''' any equal pair are coloured, and a single message is shown after all pairs are checked.
    ''' </summary>
    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim ProvOK As Boolean = True

        Dim iBroj As Integer = dgVnDrZadrski.Rows.Count

        Dim i As Integer
        Dim j As Integer

        Dim iSif_Zadr, iSif_ZadrN As Integer  'Br na Zadrski, na tek i na naredni red
        If iBroj = 0 Then
            Return True
        End If
        'Sekvencijalno spored redici proveruvaj
        For i = 0 To iBroj - 1
            ' Blank codes and the placeholder are never compared, so several rows with an empty
            ' code do not count as duplicates.
            If Not dgVnDrZadrski.Rows(i).IsNewRow AndAlso ObjVoStr(dgVnDrZadrski.Rows(i).Cells("Sif_Zadr").Value) <> "" Then
                iSif_Zadr = ObjVoInt(dgVnDrZadrski.Rows(i).Cells("Sif_Zadr").Value)
                For j = i + 1 To iBroj - 1
                    If Not dgVnDrZadrski.Rows(j).IsNewRow AndAlso ObjVoStr(dgVnDrZadrski.Rows(j).Cells("Sif_Zadr").Value) <> "" Then
                        iSif_ZadrN = ObjVoInt(dgVnDrZadrski.Rows(j).Cells("Sif_Zadr").Value)
                        ' Example: codes 5, 3, 5 in rows 0 to 2 match on the pair (0,2), so both
                        ' rows are marked with offset 0, which is the first row's index.
                        If iSif_Zadr = iSif_ZadrN Then  'Ima greska
                            ObeleziGreska(i, 0, BojaGR1, i)
                            ObeleziGreska(j, 0, BojaGR1, i)
                            ProvOK = False
                        End If
                    End If
                Next j
            End If
        Next i
        If ProvOK = False Then
            Msg.Por("istivred")
        End If
        Return ProvOK

    End Function

    ''' <summary>
    ''' Colours the given cell of a row. The base colour is lightened by 20 per offset step, and
    ''' each channel that would pass 255 is set to 255 minus the step instead.
    ''' </summary>
    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)
        Dim Blu, Grn, Red As Integer
        Dim stylex As New DataGridViewCellStyle
        Dim nkolona As Integer

        ' The placeholder row is never styled.
        If dgVnDrZadrski.Rows(Redica).IsNewRow Then Exit Sub

        ' Example with BojaGR1 (255,100,0) and offset 2, giving a step of 40: red 295 is over 255,
        ' so it becomes 215, green becomes 140 and blue becomes 40. Offsets of 13 or more give a
        ' step over 255, which is reset to 0 and leaves the base colour unchanged.
        nkolona = Ofset * 20
        If nkolona > 255 Then nkolona = 0

        If Boja.R + nkolona > 255 Then    'Zgolemi
            Red = 255 - nkolona : Else : Red = Boja.R + nkolona
        End If
        If Boja.G + nkolona > 255 Then    'Zgolemi
            Grn = 255 - nkolona : Else : Grn = Boja.G + nkolona
        End If
        If Boja.B + nkolona > 255 Then    'Zgolemi
            Blu = 255 - nkolona : Else : Blu = Boja.B + nkolona
        End If


        stylex.BackColor = Color.FromArgb(Red, Grn, Blu)
        ' Setting Style replaces the cell's whole style, so the font is set here explicitly along
        ' with the colour.
        stylex.Font = New System.Drawing.Font("Tahoma", 11, FontStyle.Regular, GraphicsUnit.Point, 0)
        Try
            dgVnDrZadrski.Rows(Redica).Cells(Kolona).Style = stylex
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the user confirms. The grid is written into the object only if no duplicates were
    ''' found; otherwise focus returns to the grid so the marked rows can be fixed.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim lOK As Boolean = False
        Dim NeKazuvajPoraka As Boolean = False

        lOK = ProveriSodrzinaNaGrid()
        'Glavna akcija - proveki
        If lOK Then
            lOK = VnesiStavki()
        Else
            Me.ActiveControl = dgVnDrZadrski
        End If

        Return lOK
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Two action keys for the left menu, returned in display order.
    ''' </summary>
    Protected Overrides Function DefMeniLevo() As String()
        Dim AkcStr(1) As String
        AkcStr(0) = "a-pregorged"
        AkcStr(1) = "a-orged"
        Return AkcStr
    End Function

    ''' <summary>
    ''' Only acts on Delete and F12 in a filled row. Delete removes the row after a confirmation
    ''' whose default answer is No. Both keys are marked handled, so the grid's own processing of
    ''' them does not run.
    ''' </summary>
    Private Sub dgVnDrIsplatiDat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVnDrZadrski.KeyDown
        If dgVnDrZadrski.CurrentRow.IsNewRow Then Exit Sub

        If e.KeyCode <> Keys.Delete AndAlso e.KeyCode <> Keys.F12 Then Exit Sub

        Dim Redica As Integer = dgVnDrZadrski.CurrentRow.Index
        Dim CurrColumn As DataGridViewCell = dgVnDrZadrski.CurrentCell
        Dim ColIndex As Integer = CurrColumn.ColumnIndex

        Dim ImeKolona As String = dgVnDrZadrski.Columns(ColIndex).Name

        If e.KeyCode = Keys.Delete Then   'Probaj brisej elem
            If Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) = True Then
                dgVnDrZadrski.Rows.RemoveAt(Redica)
            End If
        End If

        ' F12 reaches this line without any other action, so the key is only consumed.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Captures the editor control each time a cell enters edit mode, for use by RutStegnaEnter,
    ''' RutStuffKod and RutSodrzinaZeskoPole.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, _
                                                   ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
                                                   Handles dgVnDrZadrski.EditingControlShowing

        Try

        Catch ex As Exception

        End Try

        Try
            ctrlEdit = e.Control
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stored trimmed, and VnesiStavki copies this value into every line.
    ''' </summary>
    Private Sub txtGodMes_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtGodMes.Validated
        MojVnDrZadrski.GodMes = txtGodMes.Text.Trim
    End Sub


    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Called when the user presses a navigation key in a cell. Returning False keeps the cursor in
    ''' the cell, and True lets the grid move as wKadeDaOdi directs. Iznos must be numeric and
    ''' lookup columns must resolve to a name; any other column passes through.
    ''' </summary>
    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig, ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, ByRef wStuffString As String) As Boolean
        'Return False znaci ostani, True - odi vo slednovo polinje spored vrednosta na wKadevaOdi
        If ctrlEdit Is Nothing Then Return True
        ' Assumes a current cell exists whenever an editor is active.
        Dim CurrColumn As DataGridViewCell = dgVnDrZadrski.CurrentCell
        Dim ColIndex As Integer = CurrColumn.ColumnIndex
        Dim ImeKolona As String = dgVnDrZadrski.Columns(ColIndex).Name

        Dim ITP As Integer = -1

        ' A blank value is always allowed to move on, and Left only redirects the move to the
        ' previous editable field.
        If NaNumerickaKolonaSme(ImeKolona) Then
            Dim strValue As String = ObjVoStr(ctrlEdit.Text).Trim
            If strValue = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If
            ' Leaving with Enter does not change wKadeDaOdi, so the grid's default move applies.
            If ObrabotiNumerickaKolona(CurrColumn.RowIndex, CurrColumn.ColumnIndex, strValue) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = strValue.ToUpper 'Setiraj go textoto
                dgVnDrZadrski.Rows(CurrColumn.RowIndex).Cells(CurrColumn.ColumnIndex).Value = strValue.ToUpper
                Return True
            Else
                ' A rejected value empties both the editor and the cell and ends editing, then
                ' returns False so the cursor stays in this cell.
                ctrlEdit.Text = ""
                dgVnDrZadrski.Rows(CurrColumn.RowIndex).Cells(CurrColumn.ColumnIndex).Value = ""
                dgVnDrZadrski.EndEdit()
                Return False
            End If

        ElseIf NaKolonaBridanoSifraSme(CurrColumn.ColumnIndex, ITP) Then
            'Ima testiranje na ovaa kolona - prazno posilj - ona sto treba
            Dim strValue As String = ObjVoStr(ctrlEdit.Text).Trim
            ' The same blank-value rule as for Iznos applies to the lookup columns.
            If strValue = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If
            ' ITP was set by NaKolonaBridanoSifraSme to the matching lookup entry. On success the
            ' name column has already been filled by ObrabotiBridanoSifra.
            If ObrabotiBridanoSifra(CurrColumn.RowIndex, CurrColumn.ColumnIndex, strValue, ITP) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = strValue.ToUpper 'Setiraj go textoto
                dgVnDrZadrski.Rows(CurrColumn.RowIndex).Cells(CurrColumn.ColumnIndex).Value = strValue.ToUpper
                Return True
            Else
                ' ObrabotiBridanoSifra has already shown its dialog and blanked strValue. The cell
                ' is emptied here as well.
                ctrlEdit.Text = ""
                dgVnDrZadrski.Rows(CurrColumn.RowIndex).Cells(CurrColumn.ColumnIndex).Value = ""
                dgVnDrZadrski.EndEdit()
                Return False
            End If
        Else
            ' Columns that are neither numeric nor looked up are never checked.
            Return True
        End If
    End Function

    Private Function RutNovKodOdGornoPole(ByVal wStuffString As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Runs when the user leaves a row. It adds up the Iznos values and never blocks leaving the
    ''' row.
    ''' </summary>
    Private Function RutHandleNapustiRed(ByVal wRow As DataGridViewRow) As Boolean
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
    ''' Returns True only when no cell is being edited; otherwise it returns False.
    ''' </summary>
    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean
        If ctrlEdit Is Nothing Then Return True
        Dim CurrColumn As DataGridViewCell = dgVnDrZadrski.CurrentCell
        Return False

    End Function

    ''' <summary>
    ''' A row is removed only when wFors is set and it is not the placeholder. True is returned in
    ''' every case.
    ''' </summary>
    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
        If wFors Then
            If Not wRow.IsNewRow Then
                dgVnDrZadrski.Rows.Remove(wRow)
            End If
        End If
        Return True
    End Function

    Private Function RutSpecKey(ByVal wKeyData As Keys) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Gives the grid the text being typed, or an empty string after CellEndEdit has dropped the
    ''' editor.
    ''' </summary>
    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String
        'Ova go dodadov zasto dava greska pri Exit od grid od POTVRDI
        If ctrlEdit Is Nothing Then
            Return ""
        End If
        Return ctrlEdit.Text
    End Function

    ''' <summary>
    ''' Runs after every edit. It re-checks the cell, now that the value has been committed, using
    ''' the same numeric and lookup rules as RutStegnaEnter, then clears the row's error text.
    ''' </summary>
    Private Sub dgVnDrZadrski_CellEndEdit(ByVal sender As Object, _
                                          ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVnDrZadrski.CellEndEdit
        ' Cleared first, so the callbacks that test ctrlEdit see that no editor is active anymore.
        ctrlEdit = Nothing

        Dim ImeKolona As String = dgVnDrZadrski.Columns(e.ColumnIndex).Name

        Dim strValue As String = ObjVoStr(dgVnDrZadrski.CurrentCell.Value)
        Dim ITP As Integer = -1

        ' Blank cells skip both checks, so clearing a code does not clear its name column.
        If (strValue.Trim <> "") And NaNumerickaKolonaSme(ImeKolona) Then
            ObrabotiNumerickaKolona(e.RowIndex, e.ColumnIndex, strValue)

        ElseIf (strValue.Trim <> "") And NaKolonaBridanoSifraSme(e.ColumnIndex, ITP) Then
            'Ima testiranje na ovaa kolona - prazno posilj - ona sto treba
            ObrabotiBridanoSifra(e.RowIndex, e.ColumnIndex, strValue, ITP)
            ' ObrabotiBridanoSifra takes strValue ByRef and blanks it when the code is rejected, so
            ' this line then clears the cell.
            dgVnDrZadrski.CurrentCell.Value = strValue.ToUpper

        End If

        dgVnDrZadrski.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub


    ''' <summary>
    ''' Only Iznos is treated as numeric.
    ''' </summary>
    Private Function NaNumerickaKolonaSme(ByVal wColName As String) As Boolean
        If wColName = "Iznos" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes wPole into the cell and returns True only for non-blank text that IsNumeric accepts.
    ''' Blank or non-numeric text returns False and leaves the cell as it is.
    ''' </summary>
    Private Function ObrabotiNumerickaKolona(ByVal wRed As Integer, ByVal wCol As Integer, ByRef wPole As String) As Boolean
        'Return True ako vracenoto wPole e OK
        Dim wRow As DataGridViewRow = dgVnDrZadrski.Rows(wRed)
        With dgVnDrZadrski.Rows(wRed)
            If wPole <> "" Then
                If IsNumeric(wPole) Then
                    dgVnDrZadrski.Rows(wRed).Cells(wCol).Value = wPole
                    Return True
                Else
                    Return False
                End If
            End If

        End With

        Return False
    End Function

    ''' <summary>
    ''' Looks the code up in the table given by lookup entry ITP. On a hit it writes the found name
    ''' into that entry's name column. On a miss it shows an IzborPrazen dialog for the code, blanks
    ''' wPole for the caller and returns False.
    ''' </summary>
    Private Function ObrabotiBridanoSifra(ByVal wRed As Integer, ByVal wCol As Integer, ByRef wPole As String, ByVal ITP As Integer) As Boolean
        Dim wImeTS As String

        Dim wRow As DataGridViewRow = dgVnDrZadrski.Rows(wRed)
        With dgVnDrZadrski.Rows(wRed)
            'Vo slucaj da ima greska vo pode ke go najdime nevaliden Pole Ime
            'Ne vadi od .Cells tuka.  ima posebna strukrura
            'Ke go najdi imeto od sifrata, ako ja najde vratija da zapise
            If wPole <> "" AndAlso DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(wPole, wImeTS, dgVnDrZadrski.KoloniSoBridanoSifra(ITP).ImeTabela, dgVnDrZadrski.KoloniSoBridanoSifra(ITP).PoleSifra, dgVnDrZadrski.KoloniSoBridanoSifra(ITP).PoleIme, dgVnDrZadrski.KoloniSoBridanoSifra(ITP).DaliAlfaSifra) Then
                ' Reads the form's array, which is the same array the grid holds after
                ' PostaviDataGrid.
                If KoloniSoBridanoSifra(ITP).PoleIme <> "" Then    'Ima kolona za PoleIme?
                    dgVnDrZadrski.Rows(wRed).Cells(dgVnDrZadrski.KoloniSoBridanoSifra(ITP).PoleIme).Value = wImeTS
                End If
                Return True
            Else
                ' The dialog is modal and is disposed right after it closes.
                Dim PrazenIzbor As New IzborPrazen(wPole, False, False, False)
                PrazenIzbor.ShowDialog()
                PrazenIzbor.Dispose()
                ' Kolona 1 - bez ima nije validna sifra
                wPole = ""
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Returns True and sets ii to the matching entry when wCol is a lookup column. Example: column
    ''' 3 gives ii = 1. When there is no match, ii ends one past the last index and the result is
    ''' False.
    ''' </summary>
    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Integer, ByRef ii As Integer) As Boolean
        'wCol - Index na kolonata vo Gridot, ii = Index na Array: KoloniSoBridanoSifra []

        For ii = 0 To UBound(KoloniSoBridanoSifra)
            If wCol = KoloniSoBridanoSifra(ii).Index Then
                Return True
            End If
        Next ii
        Return False
    End Function

    ''' <summary>
    ''' Runs when the worker code field is left. It loads the worker to fill the firm labels and the
    ''' object's firm code, then loads the worker's unit to fill its name and pSifra_Oe. A blank
    ''' code exits without changing any label or the object.
    ''' </summary>
    Private Sub txtSif_Rabot_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles txtSif_Rabot.Validated
        Dim ttRab As String  'Nema smisla
        Dim i As Integer  'Nema smisla
        ttRab = txtSif_Rabot.Text.Trim
        i = 0

        If ttRab = "" Then Exit Sub

        Dim MojGRK As New Greski
        Dim MojRab As New BazaRabotnik
        Dim MojaFirma As New BazaFirmi

        ' The worker object is set to ImeBridanoSifra before Podigni is called.
        MojRab.ImeBridanoSifra = True

        If MojRab.Podigni(ttRab, PodigniOpcii.Postoecki, MojGRK) Then
            lblSifra_Firma.Text = MojRab.Sifra_Firma
            lblIme_Firma.Text = MojRab.ImeFirma
            MojVnDrZadrski.Sifra_Firma = lblSifra_Firma.Text
        End If

        ' Reads Sifra_Oe even if loading the worker failed above.
        If MojRab.Sifra_Oe <> "" Then
            Dim MojaOe As New BazaOrgEd
            If MojaOe.Podigni(MojRab.Sifra_Oe, PodigniOpcii.Postoecki, MojGRK) Then
                lblIme_Oe.Text = MojaOe.ImeOE
                ' Set only on a successful unit lookup, so a missing unit keeps the value from an
                ' earlier worker until OdPocetok clears it.
                pSifra_Oe = MojRab.Sifra_Oe 'Ne vraka prazno dokolkaw e prazna sifrata za OE
            End If
        End If
        ' Stored even when the worker lookup failed.
        MojVnDrZadrski.Sif_Rabot = txtSif_Rabot.Text.Trim

    End Sub

    ''' <summary>
    ''' Adds up the Iznos cell of every row, including the placeholder, using ObjVoDec for each
    ''' value.
    ''' </summary>
    Private Sub PresmSumaIznos()
        'Ova go napravi samo za iznos: Osnov, Pov, Izn, Dog.Obrabotka i wsum za razlicni
        '   redovi: Troskoci i Sumi
        Dim i As Integer
        Dim BrojRedovi As Integer = dgVnDrZadrski.Rows.Count
        Dim pi As Integer = -1
        Dim wSum_Iznos As Decimal = 0

        For i = 0 To BrojRedovi - 1
            wSum_Iznos = wSum_Iznos + ObjVoDec(dgVnDrZadrski.Rows(i).Cells("Iznos").Value)
        Next i

    End Sub

    ''' <summary>
    ''' Only the display labels are cleared here; the text boxes are refilled from the object by
    ''' MojVnDrZadrski_DodeliOdObj.
    ''' </summary>
    Private Sub CistiDodPolinja()
        lblSifra_Firma.Text = ""
        lblIme_Firma.Text = ""
        lblIme_Oe.Text = ""
        lblImeRab.Text = ""
    End Sub


    ''' <summary>
    ''' Fills Rbr when the user starts a new row, then calls EnglishKeyb.
    ''' </summary>
    Private Sub dgVnDrZadrski_DefaultValuesNeeded(sender As Object, e As DataGridViewRowEventArgs) Handles dgVnDrZadrski.DefaultValuesNeeded
        ' Rows.Count includes the placeholder. Example: two filled rows plus the new row give 3,
        ' so the new row is numbered 3.
        e.Row.Cells("Rbr").Value = dgVnDrZadrski.Rows.Count
        EnglishKeyb()
    End Sub

    ''' <summary>
    ''' Leaving a field never blocks the user.
    ''' </summary>
    Private Function RutIzlezOdTekPole(wRed As Integer, wCol As Integer) As Boolean
        Return True
    End Function
End Class
