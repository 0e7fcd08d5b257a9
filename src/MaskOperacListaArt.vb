' Edits the list of operations attached to one article: an article code box in a top group, a grid
' with one row per operation, and a label showing the total production time. The grid is filled
' from the Stavki array of MojOperacListaArt whenever that object raises DodeliOdObj. On accept,
' grid rows are checked for duplicate operation codes and then copied back into Stavki. While a
' cell is edited, the editing control is kept in ctrlEdit so the grid callbacks registered in
' PostaviDataGrid can validate the typed text before it is committed. A valid operation code also
' fills the operation's name, norm and time into the same row.
Partial Public Class MaskOperacListaArt

    Private bGridAktiven As Boolean = False
    Private WithEvents MojOperacListaArt As BazaOperacListaArt
    Private GreskaProv As New System.Windows.Forms.ErrorProvider
    Private lblSifra_Art As New Label
    Private lblImeArt As New Label
    ''' <summary>
    ''' The article code box; lblImeArt is passed in here and is the same label placed beside the
    ''' box in NacrtajEkran.
    ''' </summary>
    Private WithEvents txtSifra_Art As New BridanoSifra("Katart", 6, lblImeArt, Nothing)
    Private WithEvents dgVnOperac As DataGridViewBridanoSifra
    Private grboxOsn As New GroupBox
    ''' <summary>
    ''' Filled in PostaviDataGrid with a single entry that describes grid column 0.
    ''' </summary>
    Private KoloniSoBridanoSifra() As DataGridViewBridanoSifra.KoloniBridanoSifra
    Private sPoraka As String = ""
    ''' <summary>
    ''' Base color for rows with duplicate operation codes; ObeleziGreska lightens it per duplicate
    ''' group.
    ''' </summary>
    Private BojaGR1 As Color = Color.FromArgb(255, 100, 0)
    Private BojaGR2 As Color = Color.FromArgb(255, 0, 100)
    ''' <summary>
    ''' Set when the grid shows an editing control and cleared in CellEndEdit; RutStegnaEnter,
    ''' RutStuffKod and RutSodrzinaZeskoPole return early while it is Nothing.
    ''' </summary>
    Private WithEvents ctrlEdit As System.Windows.Forms.Control
    Private BrGreska1 As Integer
    Private BrGreska2 As Integer

    Private lblOdArt As New Label
    Private WithEvents cmdOdArt As New Button
    Private lblImeSati As New Label
    ''' <summary>
    ''' Shows the total of the Vreme_Izrab column, written by PresmSumaIznos.
    ''' </summary>
    Private lblSati As New Label

    ''' <summary>
    ''' Creates the grid, adds its columns and then registers the Rut* functions as grid callbacks;
    ''' columns must exist before KoloniSoBridanoSifra is handed to the grid.
    ''' </summary>
    Private Sub PostaviDataGrid()
        dgVnOperac = New DataGridViewBridanoSifra(15, 90, 670, 400, 11, 24)
        With dgVnOperac
            .MozeTugKod = True
            ' Column 0 is the operation code column, matching Index 0 in KoloniSoBridanoSifra
            ' below.
            .KolonaTugKod = 0
            .MozeAlfaSifra = False
            .Refresh()
        End With
        ' One looked-up column: grid column 0 holds an operation code resolved against table
        ' Operac. PoleIme is also used as a cell name in ObrabotiBridanoSifra, so it must equal the
        ' name column "ImeOper".
        ReDim KoloniSoBridanoSifra(0)
        KoloniSoBridanoSifra(0).Index = 0
        KoloniSoBridanoSifra(0).ImeTabela = "Operac"
        KoloniSoBridanoSifra(0).PoleSifra = "Sif_Oper"
        KoloniSoBridanoSifra(0).PoleIme = "ImeOper"
        Me.Controls.Add(dgVnOperac)
        FormatirajDataGrid()
        dgVnOperac.KoloniSoBridanoSifra = KoloniSoBridanoSifra
        ' Each callback below is passed as a delegate to the grid.
        dgVnOperac.RutunaIzlezOdPoleStavi = AddressOf RutIzlezOdPole
        dgVnOperac.RutunaStegnaEnterStavi = AddressOf RutStegnaEnter
        dgVnOperac.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = AddressOf RutNovKodOdGornoPole
        dgVnOperac.RutinaHandleNapustiRedStavi = AddressOf RutHandleNapustiRed
        dgVnOperac.RutinaProvImaPodatokRedStavi = AddressOf RutProvImaPodatokRed
        dgVnOperac.RutinaPotvrdaStavi = AddressOf RutPotvrda
        dgVnOperac.RutinaSodrzinaZeskoPoleStavi = AddressOf RutSodrzinaZeskoPole
        dgVnOperac.RutinaStuffKodStavi = AddressOf RutStuffKod
        dgVnOperac.RutinaSpecKeyStavi = AddressOf RutSpecKey
        dgVnOperac.RutinaBaraBrisenjeRedStavi = AddressOf RutBaraBrisenjeRed
    End Sub

    ''' <summary>
    ''' Column order defines the indexes used elsewhere: 0 operation code, 1 name, 2 norm, 3
    ''' production time, 4 repeats.
    ''' </summary>
    Private Sub FormatirajDataGrid()
        With Me.dgVnOperac
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .DodajNumerickaKolona("Sif_oper", resTek.GetStrRob("m-sifoperac"), 90, False, True, True)
            .DodajObicnaKolona("ImeOper", resTek.GetStrRob("m-imeoperacija"), 270, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Broj)
            .DodajNumerickaKolona("Br_Norma", resTek.GetStrRob("m-brnorma"), 90, False, True, True)
            .DodajNumerickaKolona("Vreme_Izrab", resTek.GetStrRob("m-vremeizrab"), 90, False, True, True)
            .DodajNumerickaKolona("Povtor", resTek.GetStrRob("m-povtor"), 90, False, True, True)
            ' The grid keeps a trailing new row, which the loops in this class skip through
            ' IsNewRow or by counting Rows.Count - 1.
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
    ''' The typed reference is declared WithEvents, so keeping it here is what lets DodeliOdObj
    ''' reach its handler.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaOperacListaArt, ByVal AktMoznost As String)
        MyBase.New(LokObj, AktMoznost)
        InitializeComponent()
        MojOperacListaArt = LokObj
    End Sub
    ''' <summary>
    ''' Lays out the header group with the article field and the copy button, then builds the grid
    ''' outside the group.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        Dim fntNum As New Font(LorriBex.fontTekNum, 10)

        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("m-operaclista", 570, LorriBex.fontTekNum, 9)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovGroup(grboxOsn)

        DodPoleOpis("m-art", 6, lblSifra_Art, txtSifra_Art, lblImeArt, 30)
        DodPoleMeDesno("prazen", 10, lblOdArt, cmdOdArt)

        ZavrsiGroup(624)
        txtSifra_Art.DelOdKluc = True
        NovBezGroup()
        PostaviDataGrid()
        ZavrsiNovBezGroup()

    End Sub

    ''' <summary>
    ''' Places the copy button and the hours labels relative to grboxOsn, so it depends on the group
    ''' already being sized by NacrtajEkran.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        Me.ActiveControl = txtSifra_Art
        Me.EscapeZatvoriForma = False
        lblImeArt.Width = 150
        cmdOdArt.Size = New Size(100, 40)
        cmdOdArt.Text = resTek.GetStrRob("prevz_od_art")
        cmdOdArt.TabStop = False
        cmdOdArt.BackColor = Color.FromArgb(189, 189, 214)
        cmdOdArt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        cmdOdArt.TextAlign = ContentAlignment.MiddleCenter
        cmdOdArt.Left = grboxOsn.Right + 60
        cmdOdArt.Top = grboxOsn.Top + 10

        lblImeSati.Text = resTek.GetStrRob("m-sati") & ":"
        lblImeSati.Width = 50
        ' The hours caption sits 20 pixels below the button, and lblSati, which holds the total,
        ' sits to its right.
        lblImeSati.Location = New Point(cmdOdArt.Left, cmdOdArt.Bottom + 20)
        lblSati.Location = New Point(lblImeSati.Right + 10, cmdOdArt.Bottom + 20)
        Me.Controls.AddRange(New Control() {lblImeSati, lblSati})


    End Sub

    ''' <summary>
    ''' Puts the grid 5 pixels below the header group, 2 pixels narrower than the group, at a fixed
    ''' height of 270.
    ''' </summary>
    Private Sub PozicionirajDataGrid()
        With dgVnOperac
            .Top = grboxOsn.Bottom + 5
            .Width = grboxOsn.Width - 2
            .Height = 270
        End With
    End Sub

    ''' <summary>
    ''' Resets the object, clears the grid, refills it from the reset object and returns focus to
    ''' the article box when that box can take it.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojOperacListaArt.Odnovo()
        dgVnOperac.Rows.Clear()
        MojOperacListaArt_DodeliOdObj()
        If txtSifra_Art.Visible And txtSifra_Art.Enabled Then Me.ActiveControl = txtSifra_Art
    End Sub

    ''' <summary>
    ''' Enables the grid once an article code is present but never disables it, then rebuilds the
    ''' rows and the total.
    ''' </summary>
    Private Sub MojOperacListaArt_DodeliOdObj() Handles MojOperacListaArt.DodeliOdObj
        Dim RabT As New BazaRabotnik

        If txtSifra_Art.Text <> "" Then
            dgVnOperac.Enabled = True
        End If
        NapolniDG()
        PresmSumaIznos()
    End Sub
    ''' <summary>
    ''' Adds one grid row per Stavki entry, in column order; a Nothing or empty Stavki leaves only
    ''' the new row.
    ''' </summary>
    Private Sub NapolniDG()
        dgVnOperac.Rows.Clear()
        If MojOperacListaArt.Stavki Is Nothing Then Exit Sub
        ' UBound of an empty array is -1, which the next check treats as nothing to show.
        Dim StGornaCelina As Integer = UBound(MojOperacListaArt.Stavki)
        Dim i As Integer
        If StGornaCelina < 0 Then Exit Sub
        For i = 0 To StGornaCelina
            With Me.MojOperacListaArt
                Me.dgVnOperac.Rows.Add(.Stavki(i).Sif_Oper, .Stavki(i).ImeOper, .Stavki(i).Br_Norma, .Stavki(i).Vreme_Izrab, .Stavki(i).Povtor)
            End With
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds Stavki from the grid rows, converting each cell through Konv; it always returns
    ''' True.
    ''' </summary>
    Private Function VnesiStavki() As Boolean
        Dim StByR As Integer
        Dim i, j As Integer
        Dim s() As BazaOperacListaArt.StaOperacListaArt
        With Me.MojOperacListaArt
            ' AllowUserToAddRows is True, so Rows.Count includes the trailing empty new row. Count
            ' - 1 is the number of entered rows. With only the new row present, StByR is 0 and
            ' Stavki is set to an empty array.
            StByR = dgVnOperac.Rows.Count - 1

            If StByR > 0 Then
                ' Starts from an empty array that grows by one element per row through ReDim
                ' Preserve.
                ReDim s(-1)
                For i = 0 To StByR - 1
                    ReDim Preserve s(i)
                    With dgVnOperac.Rows(i)
                        ' Guard against reaching the new row.
                        If .IsNewRow Then Exit For
                        s(i).Sif_Oper = Konv.ObjVoInt(.Cells("Sif_Oper").Value)
                        s(i).ImeOper = Konv.ObjVoStr(.Cells("ImeOper").Value)
                        s(i).Br_Norma = Konv.ObjVoDec(.Cells("Br_Norma").Value)
                        s(i).Vreme_Izrab = Konv.ObjVoDec(.Cells("Vreme_Izrab").Value)
                        s(i).Povtor = Konv.ObjVoInt(.Cells("Povtor").Value)
                    End With
                Next
                ' Stavki is replaced as a whole, so rows removed from the grid disappear from the
                ' object as well.
                .Stavki = s
            Else
                .Stavki = New BazaOperacListaArt.StaOperacListaArt() {}
            End If
        End With
        Return True
    End Function
    ''' <summary>
    ''' Compares every pair of rows by operation code, after trimming and ignoring case, and colors
    ''' both rows of each match; empty codes never match. The message is shown once, however many
    ''' duplicates are found.
    ''' </summary>
    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim i, StByR, k As Integer
        Dim p, u As String
        Dim SoIsti As Boolean = True
        StByR = dgVnOperac.Rows.Count
        If StByR = 0 Then Return True
        For i = 0 To StByR - 1
            ' Skips the new row as the first row of a pair; ObeleziGreska also ignores the new row
            ' when it appears as the second.
            If dgVnOperac.Rows(i).IsNewRow Then Continue For
            p = Konv.ObjVoStr(dgVnOperac.Rows(i).Cells("Sif_Oper").Value)
            For k = i + 1 To StByR - 1
                u = Konv.ObjVoStr(dgVnOperac.Rows(k).Cells("Sif_Oper").Value)
                If UCase(p.Trim) = UCase(u.Trim) AndAlso p <> "" AndAlso u <> "" Then
                    ' Offset i shades every duplicate of row i alike. For example, rows 1 and 3
                    ' both holding "7" get offset 1, so R 255+20 is capped to 235, G becomes 120
                    ' and B becomes 20.
                    ObeleziGreska(i, 1, BojaGR1, i)
                    ObeleziGreska(k, 1, BojaGR1, i)
                    SoIsti = False
                End If
            Next
        Next
        If SoIsti = False Then
            Msg.Por("istivred")
        End If
        Return SoIsti

    End Function

    ''' <summary>
    ''' Lightens Boja by Ofset*20 per channel; a channel that would pass 255 becomes 255 minus that
    ''' amount instead. With Ofset 2 and BojaGR1 this gives (215, 140, 40). Ofset 13 or more makes
    ''' the amount 0, giving the base color. The style is applied to the whole row, and any
    ''' exception while setting it is caught and ignored.
    ''' </summary>
    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As Color, Optional ByVal Ofset As Integer = 1)
        Dim RGB As Integer
        Dim rr, gg, bb As Integer
        Dim gs As New DataGridViewCellStyle

        If dgVnOperac.Rows(Redica).IsNewRow Then Exit Sub
        RGB = Ofset * 20
        If RGB > 255 Then RGB = 0
        If Boja.R + RGB > 255 Then
            rr = 255 - RGB
        Else
            rr = Boja.R + RGB
        End If
        If Boja.G + RGB > 255 Then
            gg = 255 - RGB
        Else
            gg = Boja.G + RGB
        End If
        If Boja.B + RGB > 255 Then
            bb = 255 - RGB
        Else
            bb = Boja.B + RGB
        End If
        gs.BackColor = Color.FromArgb(rr, gg, bb)

        gs.Font = New Font("Tahoma", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Try
            dgVnOperac.Rows(Redica).DefaultCellStyle = gs
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Duplicates are checked first, and Stavki is written only when there are none; otherwise
    ''' focus goes to the grid and False is returned.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim BrPovtori As Boolean = False
        Dim Bez2Denovi As Boolean = False

        BrPovtori = ProveriSodrzinaNaGrid()
        If BrPovtori Then
            BrPovtori = VnesiStavki()
        Else
            Me.ActiveControl = dgVnOperac
        End If

        Return BrPovtori
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Function DefMeniLevo() As String()
        Dim s() As String
        ReDim s(1)
        s(0) = "a-pregorged"
        s(1) = "a-orged"
        DefMeniLevo = s
    End Function

    ''' <summary>
    ''' Delete on an existing row asks for confirmation with No as the default, removes the row and
    ''' recomputes the total; other keys and the new row are left to the grid.
    ''' </summary>
    Private Sub dgVnOperac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgVnOperac.KeyDown
        If dgVnOperac.CurrentRow.IsNewRow Then Exit Sub
        If e.KeyCode <> Keys.Delete Then Exit Sub
        Dim curR As Integer = dgVnOperac.CurrentRow.Index
        If e.KeyCode = Keys.Delete AndAlso Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
            dgVnOperac.Rows.RemoveAt(curR)
            PresmSumaIznos()
        End If
        ' Marks Delete as handled even when the answer is No, so the grid does not also act on the
        ' key.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Keeps the editing control so the callbacks can read text that is still being typed, before
    ''' it reaches the cell.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, _
            ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgVnOperac.EditingControlShowing
        Try

        Catch ex As Exception

        End Try

        Try
            ctrlEdit = e.Control
        Catch ex As Exception

        End Try

    End Sub

    Private Sub txtSifra_Art_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSifra_Art.Validated
        Dim DrugRGreski As Greski = Nothing

        ' Every validation of the article box copies its text into the object.
        MojOperacListaArt.Sifra_Art = txtSifra_Art.Text


    End Sub

    ''' <summary>
    ''' Leaving a cell is always allowed.
    ''' </summary>
    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Validates the editor text when the grid reports a navigation key. An empty value is
    ''' accepted, and Left moves to the previous editable field. A valid value sets the target by
    ''' direction, is written back uppercased to the editor and the cell, and returns True. An
    ''' invalid value clears the editor and the cell, ends the edit and returns False. Columns other
    ''' than the numeric and lookup ones pass through.
    ''' </summary>
    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig, _
                                           ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, _
                                            ByRef wStuffString As String) _
                                            As Boolean

        If ctrlEdit Is Nothing Then Return True

        Dim ik As Integer

        Dim CurrentCell As DataGridViewCell = dgVnOperac.CurrentCell
        Dim ImeKolona As String = dgVnOperac.Columns(CurrentCell.ColumnIndex).Name
        ' ik stays -1 unless NaKolonaBridanoSifraSme finds the lookup entry for this column.
        ik = -1
        If NaNumerickaKolonaSme(ImeKolona) Then
            Dim Pol As String = Konv.ObjVoStr(ctrlEdit.Text).Trim
            If Pol = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If
            If ObrabotiNumerickaKolona(CurrentCell.RowIndex, CurrentCell.ColumnIndex, Pol) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = Pol.ToUpper
                dgVnOperac.Rows(CurrentCell.RowIndex).Cells(CurrentCell.ColumnIndex).Value = Pol.ToUpper
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnOperac.Rows(CurrentCell.RowIndex).Cells(CurrentCell.ColumnIndex).Value = ""
                dgVnOperac.EndEdit()
                Return False
            End If

        ElseIf NaKolonaBridanoSifraSme(CurrentCell.ColumnIndex, ik) Then
            Dim Pol As String = Konv.ObjVoStr(ctrlEdit.Text).Trim
            If Pol = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return True
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            End If

            ' On success this also fills the name, norm and time cells of the row.
            If ObrabotiBridanoSifra(CurrentCell.RowIndex, CurrentCell.ColumnIndex, Pol, ik) Then
                If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                End If
                ctrlEdit.Text = Pol.ToUpper
                dgVnOperac.Rows(CurrentCell.RowIndex).Cells(CurrentCell.ColumnIndex).Value = Pol.ToUpper
                Return True
            Else
                ctrlEdit.Text = ""
                dgVnOperac.Rows(CurrentCell.RowIndex).Cells(CurrentCell.ColumnIndex).Value = ""
                dgVnOperac.EndEdit()
                Return False
            End If

        End If

        Return True
    End Function

    Private Function RutNovKodOdGornoPole(ByVal wStuffString As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Recomputes the hours total whenever the grid reports that a row is left.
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
    ''' Returns False whenever an editor is active and True otherwise.
    ''' </summary>
    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean

        If ctrlEdit Is Nothing Then Return True
        Dim CurrentCell As DataGridViewCell = dgVnOperac.CurrentCell
        Dim ImeKolona As String = dgVnOperac.Columns(CurrentCell.ColumnIndex).Name

        Return False
    End Function
    ''' <summary>
    ''' Removes the row only when the request is forced and the row is not the new row; it returns
    ''' True in every case.
    ''' </summary>
    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
        If wFors Then
            If Not wRow.IsNewRow Then
                dgVnOperac.Rows.Remove(wRow)
            End If
        End If

        Return True
    End Function
    Private Function RutSpecKey(ByVal wKeyData As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Returns the editor's current text, or an empty string when no editor is active.
    ''' </summary>
    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String

        If ctrlEdit Is Nothing Then Return ""
        Return ctrlEdit.Text
    End Function

    ''' <summary>
    ''' Clears ctrlEdit first, so callbacks made after the commit see no active editor, then re-runs
    ''' the numeric or lookup check on the committed value and ignores the result.
    ''' </summary>
    Private Sub dgVnOperac_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgVnOperac.CellEndEdit
        'handle za validiranje na samiot grid
        ctrlEdit = Nothing
        Dim Pol As String
        Dim ImeKolona As String
        Dim ik As Integer

        Pol = Konv.ObjVoStr(dgVnOperac.CurrentCell.Value)
        ImeKolona = dgVnOperac.Columns(e.ColumnIndex).Name
        ik = -1
        If Not (Pol.Trim = "") And NaNumerickaKolonaSme(ImeKolona) Then
            ObrabotiNumerickaKolona(e.RowIndex, e.ColumnIndex, Pol)

        ElseIf Not (Pol.Trim = "") And NaKolonaBridanoSifraSme(e.ColumnIndex, ik) Then
            ObrabotiBridanoSifra(e.RowIndex, e.ColumnIndex, Pol, ik)
        End If
        dgVnOperac.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub
    ''' <summary>
    ''' Exact, case-sensitive match on the three numeric column names; the code column is not among
    ''' them.
    ''' </summary>
    Private Function NaNumerickaKolonaSme(ByVal wColName As String) As Boolean
        If wColName = "Br_Norma" OrElse _
           wColName = "Vreme_Izrab" OrElse _
           wColName = "Povtor" Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Accepts any non-empty text that IsNumeric allows and writes it back to the cell unchanged:
    ''' "12.5" passes, while "abc" and "" return False.
    ''' </summary>
    Private Function ObrabotiNumerickaKolona(ByVal wRed As Integer, ByVal wCol As Integer, ByRef wPole As String) As Boolean

        Dim dgrRow As DataGridViewRow = dgVnOperac.Rows(wRed)
        With dgrRow
            If Not (wPole = "") AndAlso IsNumeric(wPole) Then
                dgVnOperac.Rows(wRed).Cells(wCol).Value = wPole
                Return True
            Else
                Return False
            End If
        End With

    End Function

    ''' <summary>
    ''' Works only with an article code entered and the object in the DefiniranNov state. It asks
    ''' for another article and loads its operations through DrugPodigni. On success the state is
    ''' forced back to DefiniranNov.
    ''' </summary>
    Private Sub cmdOdArt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdArt.Click
        Dim PK As PrasKojArt
        Dim DrugRGreski As Greski
        If txtSifra_Art.Text = "" Then Exit Sub
        If Me.MojOperacListaArt.SostObj <> SostDataObj.DefiniranNov Then Exit Sub
        PK = New PrasKojArt("a-qwe")
        PK.ShowDialog()
        If Me.MojOperacListaArt.DrugPodigni(PK.txtArt.Text.Trim, PodigniOpcii.Postoecki, DrugRGreski) = False Then
            If PK.txtArt.Text.Trim <> "" Then
                MsgBox("Ne postoi sostavnica za artikal " & PK.txtArt.Text)
            End If
            PK.Dispose()
            Exit Sub
        End If
        PK.Dispose()
        Me.MojOperacListaArt.PostaviSostojbaKogaVekeMoras(SostDataObj.DefiniranNov)

    End Sub

    ''' <summary>
    ''' Given the single entry set up in PostaviDataGrid, only grid column 0 matches.
    ''' </summary>
    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Integer, ByRef ii As Integer) As Boolean

        ' ii is ByRef and receives the index of the matching KoloniSoBridanoSifra entry, which
        ' ObrabotiBridanoSifra needs as ITP. With no match the function returns the default False.
        For ii = 0 To UBound(KoloniSoBridanoSifra)
            If wCol = KoloniSoBridanoSifra(ii).Index Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Resolves an operation code against the table described by entry ITP. If it is found, writes
    ''' the name into the cell named by PoleIme, then loads the operation and copies its norm and
    ''' time as strings. It returns True only when that load also succeeds.
    ''' </summary>
    Private Function ObrabotiBridanoSifra(ByVal wRed As Integer, ByVal wCol As Integer, ByRef wPole As String, ByVal ITP As Integer) As Boolean
        Dim wRezIme As String
        Dim dgrRow As DataGridViewRow = dgVnOperac.Rows(wRed)
        Dim DrugRGreski As Greski
        Dim Popolni As Boolean
        Dim TugoObjekt As BazaOperac
        With dgrRow
            ' AndAlso stops an empty code before any lookup is made.
            If Not (wPole = "") AndAlso DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(wPole, wRezIme, _
                dgVnOperac.KoloniSoBridanoSifra(ITP).ImeTabela, _
                dgVnOperac.KoloniSoBridanoSifra(ITP).PoleSifra, _
                dgVnOperac.KoloniSoBridanoSifra(ITP).PoleIme, _
                dgVnOperac.KoloniSoBridanoSifra(ITP).DaliAlfaSifra) Then
                dgVnOperac.Rows(wRed).Cells(dgVnOperac.KoloniSoBridanoSifra(ITP).PoleIme).Value = wRezIme
                TugoObjekt = New BazaOperac
                If TugoObjekt.Podigni(wPole, PodigniOpcii.PostoiNepostoi, DrugRGreski) Then
                    dgVnOperac.Rows(wRed).Cells("Br_Norma").Value = Konv.ObjVoStr(TugoObjekt.Br_Norma)
                    dgVnOperac.Rows(wRed).Cells("Vreme_Izrab").Value = Konv.ObjVoStr(TugoObjekt.Vreme_Izrab)
                    Popolni = True
                End If
            Else
                ' On an empty or unknown code, clears name, norm and time, then shows the
                ' IzborPrazen dialog modally with the rejected text before returning False.
                dgVnOperac.Rows(wRed).Cells(dgVnOperac.KoloniSoBridanoSifra(ITP).PoleIme).Value = ""
                dgVnOperac.Rows(wRed).Cells("Br_Norma").Value = ""
                dgVnOperac.Rows(wRed).Cells("Vreme_Izrab").Value = ""
                Dim ff As New IzborPrazen(wPole, False, False, False)
                ff.ShowDialog()
                ff.Dispose()
                Popolni = False
            End If
        End With
        Return Popolni
    End Function

    ''' <summary>
    ''' Sums Vreme_Izrab over every grid row and shows the result with two decimals; for example,
    ''' 1.5 and 2.25 give "3.75".
    ''' </summary>
    Private Sub PresmSumaIznos()
        Dim i, n As Integer
        Dim SumaSati As Decimal
        n = dgVnOperac.Rows.Count
        i = -1
        SumaSati = 0
        For i = 0 To n - 1
            SumaSati += Konv.ObjVoDec(dgVnOperac.Rows(i).Cells("Vreme_Izrab").Value)
        Next

        lblSati.Text = SumaSati.ToString("0.00")
    End Sub
End Class
