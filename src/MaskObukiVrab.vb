''' <summary>
''' Edits one training record: header fields, plus a grid where each row links an employee to a
''' grade and a comment. Loading runs through the DodeliOdObj event of MojObukiVrab, which fills the
''' header controls and then refills the grid from Stavki. Each header control writes its value back
''' to MojObukiVrab in its own Validated handler. Grid rows are copied back only in DrugoProveriAkc,
''' and only after the duplicate-employee check passes. The grid's employee lookup needs the table
''' and column names set in DrugoLoad, and the grid itself is created in NacrtajEkran, so
''' NacrtajEkran must run before DrugoLoad.
''' </summary>
Public Class MaskObukiVrab

    Private bGridAktiven As Boolean = False
    Private WithEvents MojObukiVrab As BazaObukiVrab
    ''' <summary>
    ''' GreskaProv is shared by txtIme_Obuka and txtVrsel_Obuka. NacrtajEkran ties it to this form
    ''' through ContainerControl before any field is laid out.
    ''' </summary>
    Private GreskaProv As System.Windows.Forms.ErrorProvider = New System.Windows.Forms.ErrorProvider()
    Private lblSif_Obuka, lblIme_Obuka, lblImeRab, lblTip_Obuka, lblDatum_Od As New System.Windows.Forms.Label
    Private lblDatum_Do, lblVrsel_Obuka, lblOpis, lblTipObuka, lblMesto, lblSif_TipObuka As New System.Windows.Forms.Label

    ' kontrolite
    Private WithEvents txtSif_Obuka As Kluc
    Private WithEvents txtIme_Obuka As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents lstSif_TipObuka As New OpstBridanoComboBox("TipObuki", True, OpstSifrovnik.KakovSifrovnikString.SifraPaIme, False)
    Private WithEvents txtDatum_Od As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtDatum_Do As New DatumTextBox(DatumTextBox.OgranicuvanjaDatum.Nema)
    Private WithEvents txtVrsel_Obuka As New StrTextBox(30, "", False, GreskaProv)
    Private WithEvents txtMesto As New StrTextBox(20, "", True, Nothing)
    Private WithEvents txtOpis As New OpstTextBoxMulti(UnvMulti.Tastaturi.MK)
    Private WithEvents dgObukaVrab As DataGridViewBridanoSifra
    Private lblEksInt, lblOpisEksInt As New System.Windows.Forms.Label
    Private WithEvents txtEksInt As New StrTextBox(1, "EI", False, Nothing)


    Private grboxOsn As New System.Windows.Forms.GroupBox

    Private sPoraka As String = ""

    ''' <summary>
    ''' BojaGR1 is the base colour that ProveriSodrzinaNaGrid uses to mark duplicate employees.
    ''' ObeleziGreska shifts it per duplicate group, so different groups get different shades.
    ''' </summary>
    Private BojaGR1 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 100, 0)
    Private BojaGR2 As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 0, 100)
    Private BrGreska1, BrGreska2 As Integer
    ''' <summary>
    ''' ctrlEdit is the editing control of the cell being edited. It is set in EditingControlShowing
    ''' and reset to Nothing in CellEndEdit. RutStegnaEnter, RutStuffKod and RutSodrzinaZeskoPole
    ''' return early while it is Nothing, so they act only during an edit.
    ''' </summary>
    Private WithEvents ctrlEdit As System.Windows.Forms.Control

    ''' <summary>
    ''' The grid is created here, before FormatirajDataGrid, because that method works on the
    ''' existing dgObukaVrab. The Rut* callbacks are attached only after the columns exist.
    ''' </summary>
    Private Sub PostaviDataGrid()
        dgObukaVrab = New DataGridViewBridanoSifra(15, 275, 890, 200, 10, 25)
        With dgObukaVrab
            .MozeTugKod = True
            ' Column 0 must stay the employee code column. FormatirajDataGrid adds sifrab first,
            ' and NaKolonaBridanoSifraSme and ObrabSifra rely on that.
            .KolonaTugKod = 0
            .MozeAlfaSifra = False
            .Refresh()
        End With
        Me.Controls.Add(dgObukaVrab)
        FormatirajDataGrid()
        ' These delegates let the grid ask this form how to handle leaving a cell, Enter or arrow
        ' navigation, stuffed codes, special keys and row deletion.
        dgObukaVrab.RutunaIzlezOdPoleStavi = AddressOf RutIzlezOdPole
        dgObukaVrab.RutunaStegnaEnterStavi = AddressOf RutStegnaEnter
        dgObukaVrab.RutunaOdenjePosledenRedPrvoEditabilnoPoleStavi = AddressOf RutNovKodOdGornoPole
        dgObukaVrab.RutinaHandleNapustiRedStavi = AddressOf RutHandleNapustiRed
        dgObukaVrab.RutinaProvImaPodatokRedStavi = AddressOf RutProvImaPodatokRed
        dgObukaVrab.RutinaPotvrdaStavi = AddressOf RutPotvrda
        dgObukaVrab.RutinaSodrzinaZeskoPoleStavi = AddressOf RutSodrzinaZeskoPole
        dgObukaVrab.RutinaStuffKodStavi = AddressOf RutStuffKod
        dgObukaVrab.RutinaSpecKeyStavi = AddressOf RutSpecKey
        dgObukaVrab.RutinaBaraBrisenjeRedStavi = AddressOf RutBaraBrisenjeRed
    End Sub
    ''' <summary>
    ''' Column order matters. The positional Rows.Add in NapolniDG expects sifrab, imerab, ocena,
    ''' komentar, and VnesiStavki and ObrabSifra read the cells by these names.
    ''' </summary>
    Private Sub FormatirajDataGrid()
        With dgObukaVrab
            .TabStop = True
            .ShowEditingIcon = True
            .ReadOnly = False
            .ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            .DodajSifKolona("sifrab", resTek.GetStrRob("p-rab"), 63, False, True, True)
            .DodajObicnaKolona("imerab", resTek.GetStrRob("m-imerab"), 200, True, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajObicnaKolona("ocena", resTek.GetStrRob("m-ocena"), 100, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Ime)
            .DodajObicnaKolona("komentar", resTek.GetStrRob("m-komentar"), 460, False, True, True, DataGridViewBridanoSifra.KakovPodatok.Broj)

            ' AllowUserToAddRows keeps a trailing placeholder row. VnesiStavki, ObeleziGreska, the
            ' Delete key handler and RutBaraBrisenjeRed all skip or exclude that row.
            .AllowUserToAddRows = True
            .AllowUserToDeleteRows = True
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .DviziDesnoNaEnter = True
            .ColumnHeadersHeight = 50
        End With
    End Sub

    ''' <summary>
    ''' txtSif_Obuka is built here rather than at its declaration because it receives MojObukiVrab
    ''' and the four navigation buttons. So it comes after InitializeComponent and after
    ''' MojObukiVrab is assigned.
    ''' </summary>
    Public Sub New(ByVal LokObj As BazaObukiVrab, ByVal AktMoznost As String)
        MyBase.New(LokObj, False, AktMoznost)
        InitializeComponent()
        MojObukiVrab = LokObj
        MojObukiVrab.ImeBridanoSifra = True
        txtSif_Obuka = New Kluc("ObukiVrab", 3, MojObukiVrab, cmdNazad, cmdNapred, cmdPrv, cmdPosleden)
    End Sub

    ''' <summary>
    ''' The order of the DodPole calls sets the on-screen order of the header fields inside
    ''' grboxOsn. The grid is then placed outside that group, through NovBezGroup and
    ''' ZavrsiNovBezGroup.
    ''' </summary>
    Protected Overrides Sub NacrtajEkran()
        Dim FontNov As New System.Drawing.Font(LorriBex.fontTekNum, 10)
        GreskaProv.ContainerControl = Me
        OpstiPodatociForma("p-gr_orged", 570, LorriBex.fontTekNum, 9, 940)
        SetirajParamForma(LorriBex.TipoviMaski.Gusta)
        NovGroup(grboxOsn) ' postavi banerche
        DodPole("m-sifobuka", 6, lblSif_Obuka, txtSif_Obuka)
        DodPole("m-imeobuka", 33, lblIme_Obuka, txtIme_Obuka)
        DodPole("m-tipobuka", 33, lblSif_TipObuka, lstSif_TipObuka)
        DodPole("m-datumod", 8, lblDatum_Od, txtDatum_Od)
        DodPoleDesno("m-datumdo", 8, lblDatum_Do, txtDatum_Do)
        DodPoleOpis("m-eksinterna", 3, lblEksInt, txtEksInt, lblOpisEksInt, 25)
        DodPole("m-vrselobuka", 33, lblVrsel_Obuka, txtVrsel_Obuka)
        DodPole("m-mesodr", 33, lblMesto, txtMesto)
        DodPole("m-opis", 33, lblOpis, txtOpis)
        NadoluTekMe(1)
        ZavrsiGroup(624)
        txtSif_Obuka.DelOdKluc = True

        NovBezGroup()
        PostaviDataGrid()
        ZavrsiNovBezGroup()

    End Sub

    ''' <summary>
    ''' The three TugoPole* values name the table and columns that ObrabSifra passes to
    ''' NajdiImeOdSifraTugoPole. Until this runs, employee codes in the grid cannot be resolved to
    ''' names.
    ''' </summary>
    Protected Overrides Sub DrugoLoad()
        If txtSif_Obuka.Visible And txtSif_Obuka.Enabled Then ActiveControl = txtSif_Obuka
        lblTipObuka.Text = resTek.GetStrRob("m-tobuka")

        txtOpis.Height = 50

        dgObukaVrab.TugoPoleImeTabela = "Rabotnik"
        dgObukaVrab.TugoPoleImeSifra = "Sifra_Rab"
        dgObukaVrab.TugoPoleIme = "ImeRab"

        EscapeZatvoriForma = False
        txtOpis.Font = New System.Drawing.Font("tahoma", 9)
        lblOpisEksInt.Text = resTek.GetStrRob("m-eksint")
        Me.Height = 615
    End Sub

    ''' <summary>
    ''' Resets the record and clears the grid, then refills every control from the reset object
    ''' through the same routine the DodeliOdObj event uses.
    ''' </summary>
    Protected Overrides Sub OdPocetok()
        MojObukiVrab.Odnovo()
        dgObukaVrab.Rows.Clear()
        MojObukiVrab_DodeliOdObj()
        If txtSif_Obuka.Visible And txtSif_Obuka.Enabled Then ActiveControl = txtSif_Obuka
    End Sub

    Private Sub MojObukiVrab_DodeliOdObj() Handles MojObukiVrab.DodeliOdObj
        ' This check reads the key text before the line below overwrites it, so the previous key
        ' decides whether the grid is enabled. Nothing here ever disables the grid.
        If txtSif_Obuka.Text <> "" Then dgObukaVrab.Enabled = True

        With MojObukiVrab
            txtSif_Obuka.Text = Konv.ObjVoStr(.Sif_Obuka)
            txtIme_Obuka.Text = .Ime_Obuka
            txtMesto.Text = .Mesto
            txtDatum_Od.Value = .Datum_Od
            txtDatum_Do.Value = .Datum_Do
            txtVrsel_Obuka.Text = .Vrsel_Obuka
            txtOpis.Text = .Opis
            txtEksInt.Text = .EksInt
            ' The type is shown by both code and name, so the list can display it without a
            ' separate lookup.
            lstSif_TipObuka.NajdiPrikazi(MojObukiVrab.Sif_TipObuka, MojObukiVrab.Ime_TipObuka)
        End With
        NapolniDG()
    End Sub


    ''' <summary>
    ''' Rebuilds the grid from MojObukiVrab.Stavki. If Stavki is Nothing the grid is left empty. If
    ''' it is an empty array, UBound is -1 and the loop never runs.
    ''' </summary>
    Private Sub NapolniDG()
        Dim i As Integer

        dgObukaVrab.Rows.Clear()

        If MojObukiVrab.Stavki Is Nothing Then Exit Sub

        For i = 0 To UBound(MojObukiVrab.Stavki)
            With MojObukiVrab.Stavki(i)
                dgObukaVrab.Rows.Add(.Sif_Rabot, .Ime_Rabot, .Ocena, .Komentar)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Copies the grid rows into a new Stavki array and always returns True. For example, with
    ''' three filled rows plus the placeholder, Count is 4, BrStavki is 3 and the loop reads rows 0
    ''' to 2.
    ''' </summary>
    Private Function VnesiStavki() As Boolean
        Dim i, BrStavki As Integer

        ' Minus one leaves out the new-row placeholder that AllowUserToAddRows keeps at the end.
        ' When that placeholder is the only row, Stavki becomes an empty array.
        BrStavki = dgObukaVrab.Rows.Count - 1

        ' If the grid has no rows at all, Count is 0 and BrStavki is -1, so Stavki is left as it
        ' was.
        If BrStavki >= 0 Then
            Dim tmpStavki(-1) As BazaObukiVrab.StaObuki
            For i = 0 To BrStavki - 1
                ReDim Preserve tmpStavki(i)
                With dgObukaVrab.Rows(i)
                    If .IsNewRow Then Exit For
                    tmpStavki(i).Sif_Rabot = Konv.ObjVoStr(.Cells("sifrab").Value)
                    tmpStavki(i).Ime_Rabot = Konv.ObjVoStr(.Cells("imerab").Value)
                    ' Only the grade and comment are trimmed. The employee code and name are
                    ' stored as the grid holds them.
                    tmpStavki(i).Ocena = Konv.ObjVoStr(.Cells("Ocena").Value).Trim()
                    tmpStavki(i).Komentar = Konv.ObjVoStr(.Cells("Komentar").Value).Trim()
                End With
            Next
            MojObukiVrab.Stavki = tmpStavki
        End If
        Return True
    End Function

    ''' <summary>
    ''' Compares every pair of rows by employee code and ignores empty codes. Both rows of each
    ''' matching pair are marked in colour. A single message is shown after all pairs are checked,
    ''' and the result is False if any duplicate was found.
    ''' </summary>
    Private Function ProveriSodrzinaNaGrid() As Boolean
        Dim br As Integer
        Dim i, j As Integer
        Dim sif1, sif2 As String
        Dim sAlarm As Boolean = True
        ' da vidime kolku imame stavki
        br = dgObukaVrab.Rows.Count
        If br = 0 Then Return True

        For i = 0 To br - 1
            If dgObukaVrab.Rows(i).IsNewRow Then Continue For

            sif1 = Konv.ObjVoStr(dgObukaVrab.Rows(i).Cells("sifrab").Value)
            For j = i + 1 To br - 1
                sif2 = Konv.ObjVoStr(dgObukaVrab.Rows(j).Cells("sifrab").Value)
                If sif1 = sif2 AndAlso sif1 <> "" AndAlso sif2 <> "" Then
                    ' The offset passed is the first row's index, so every row matching row i gets
                    ' the same shade. Duplicates of row 0 get offset 0, which leaves BojaGR1
                    ' unchanged.
                    ObeleziGreska(i, 1, BojaGR1, i)
                    ObeleziGreska(j, 1, BojaGR1, i)
                    sAlarm = False
                End If
            Next j
        Next i
        If Not sAlarm Then
            Msg.Por("IstiRab")
        End If
        Return sAlarm
    End Function

    ''' <summary>
    ''' Shifts each channel of Boja up by Ofset*20. When a channel would pass 255, it becomes 255
    ''' minus the shift. For example, BojaGR1 (255,100,0) with Ofset 1 gives (235,120,20), and with
    ''' Ofset 2 gives (215,140,40).
    ''' </summary>
    Private Sub ObeleziGreska(ByVal Redica As Integer, ByVal Kolona As Integer, ByVal Boja As System.Drawing.Color, Optional ByVal Ofset As Integer = 1)
        Dim StilZaVraboten As New DataGridViewCellStyle
        Dim novR, novG, novB, nof As Integer

        If dgObukaVrab.Rows(Redica).IsNewRow Then Exit Sub

        ' promena vo bojata
        nof = Ofset * 20
        ' From Ofset 13 on, the shift would exceed 255, so it is reset to 0 and the base colour is
        ' used.
        If nof > 255 Then nof = 0
        If Boja.R + nof > 255 Then
            novR = 255 - nof
        Else
            novR = Boja.R + nof
        End If
        If Boja.G + nof > 255 Then
            novG = 255 - nof
        Else
            novG = Boja.G + nof
        End If
        If Boja.B + nof > 255 Then
            novB = 255 - nof
        Else
            novB = Boja.B + nof
        End If
        StilZaVraboten.BackColor = Color.FromArgb(novR, novG, novB)
        StilZaVraboten.Font = New Font("Mac C Swiss", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ' obelezuvanje na greskata
        Try
            ' Any exception while applying the style is caught and ignored, so marking never stops
            ' the duplicate check.
            dgObukaVrab.Rows(Redica).Cells(Kolona).Style = StilZaVraboten
        Catch e As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Succeeds only when the grid has no duplicate employee codes, and then copies the rows into
    ''' MojObukiVrab. On failure, the focus moves to the grid so the marked rows can be corrected.
    ''' </summary>
    Protected Overrides Function DrugoProveriAkc() As Boolean
        Dim sAlarm As Boolean = False
        sAlarm = ProveriSodrzinaNaGrid()
        If sAlarm = True Then
            sAlarm = VnesiStavki()
        Else
            ActiveControl = dgObukaVrab
        End If
        Return sAlarm
    End Function

    Protected Overrides Function MozeKopcePregled() As Boolean
        Return False
    End Function

    Protected Overrides Function DefMeniLevo() As String()
        Dim temp() As String = {"a-pregorged", "a-orged"}

        Return temp
    End Function

    ''' <summary>
    ''' The Delete key removes the current row only after confirmation, with Ne as the default
    ''' answer. The placeholder row and all other keys return before e.Handled is set, so they keep
    ''' their normal handling.
    ''' </summary>
    Private Sub dgObukaVrab_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgObukaVrab.KeyDown
        If dgObukaVrab.CurrentRow.IsNewRow Then Exit Sub
        If e.KeyCode <> Keys.Delete Then Exit Sub
        Dim wRowInd As Integer

        wRowInd = dgObukaVrab.CurrentRow.Index
        If e.KeyCode = Keys.Delete Then
            If Msg.Pras("m-prasbrisired1", resTek.GetStrRob("m-prasbrisired2"), DaNe.Ne) Then
                dgObukaVrab.Rows.RemoveAt(wRowInd)
            End If
        End If
        e.Handled = True
    End Sub


    ''' <summary>
    ''' Keeps a reference to the editor so the Rut* callbacks can read or replace its text before it
    ''' is committed to the cell.
    ''' </summary>
    Private Sub DataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dgObukaVrab.EditingControlShowing
        Try
            ctrlEdit = e.Control
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes row numbers 1, 2, 3… into the Rbr column and greys those cells, stopping at the
    ''' placeholder row.
    ''' </summary>
    Private Sub NumerirajRedici()
        Dim Broeno As Integer = 0
        Dim Red As DataGridViewRow
        For Each Red In dgObukaVrab.Rows
            Broeno = Broeno + 1
            If Red.IsNewRow Then Exit Sub
            Red.Cells("Rbr").Value = Broeno.ToString
            Red.Cells("Rbr").Style.BackColor = Color.LightGray
        Next
    End Sub

#Region " Load na podatoci "


    ''' <summary>
    ''' Each Validated handler copies one control into MojObukiVrab, so the object reflects a field
    ''' only after focus has left it.
    ''' </summary>
    Private Sub txtSif_Obuka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSif_Obuka.Validated
        ' The key text is converted to an integer through Konv.ObjVoInt before it is stored.
        MojObukiVrab.Sif_Obuka = Konv.ObjVoInt(txtSif_Obuka.Text)
    End Sub

    Private Sub txtIme_Obuka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIme_Obuka.Validated
        MojObukiVrab.Ime_Obuka = txtIme_Obuka.Text
    End Sub


    Private Sub txtDatum_Od_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Od.Validated
        MojObukiVrab.Datum_Od = txtDatum_Od.Value
    End Sub

    Private Sub txtDatum_Do_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDatum_Do.Validated
        MojObukiVrab.Datum_Do = txtDatum_Do.Value
    End Sub

    Private Sub txtVrsel_Obuka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVrsel_Obuka.Validated
        MojObukiVrab.Vrsel_Obuka = txtVrsel_Obuka.Text
    End Sub

    Private Sub txtOpis_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpis.Validated
        MojObukiVrab.Opis = txtOpis.Text
    End Sub

    Private Sub txtMesto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMesto.Validated
        MojObukiVrab.Mesto = txtMesto.Text
    End Sub
    Private Sub txtEksInt_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEksInt.Validated
        MojObukiVrab.EksInt = txtEksInt.Text
    End Sub


#End Region

#Region " Rutini za DatagridView "

    ''' <summary>
    ''' The grid is always allowed to leave a cell.
    ''' </summary>
    Private Function RutIzlezOdPole(ByVal wRed As Integer, ByVal wCol As Integer) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Only the employee-code column is checked; every other column returns True. With an empty
    ''' code, Enter or Right returns False, and Left moves to the previous editable field. A
    ''' non-empty code is looked up through ObrabSifra. On success, Left or Right chooses the next
    ''' field and True is returned. On failure, the editor, the code and the name are cleared and
    ''' False is returned.
    ''' </summary>
    Private Function RutStegnaEnter(ByVal wNavig As DataGridViewBridanoSifra.Navig, ByRef wKadeDaOdi As DataGridViewBridanoSifra.KadeDaOdi, ByRef wStuffString As String) As Boolean
        Dim wCelij As System.Windows.Forms.DataGridViewCell

        If ctrlEdit Is Nothing Then Return True

        wCelij = dgObukaVrab.CurrentCell
        Dim wImeKol As String = dgObukaVrab.Columns(wCelij.ColumnIndex).Name
        If NaKolonaBridanoSifraSme(wCelij.ColumnIndex) Then
            Dim s As String = Konv.ObjVoStr(ctrlEdit.Text).Trim()
            If s = "" Then
                If wNavig = DataGridViewBridanoSifra.Navig.nEnter OrElse _
                wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                    Return False
                ElseIf wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                    wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    Return True
                Else
                    Return True
                End If
            Else
                If ObrabSifra(wCelij.RowIndex, wCelij.ColumnIndex, s) Then
                    If wNavig = DataGridViewBridanoSifra.Navig.nLeft Then
                        wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaPrethodnoEditabilnoPole
                    ElseIf wNavig = DataGridViewBridanoSifra.Navig.nRight Then
                        wKadeDaOdi = DataGridViewBridanoSifra.KadeDaOdi.NaSlednoEditabilnoPole
                    End If
                    Return True
                Else
                    ' The editor text and the cell are both cleared so the unknown code is not
                    ' committed when editing ends. The name is cleared too, so it does not belong
                    ' to a different code.
                    ctrlEdit.Text = ""
                    dgObukaVrab.Rows(wCelij.RowIndex).Cells(wCelij.ColumnIndex).Value = ""
                    dgObukaVrab.Rows(wCelij.RowIndex).Cells("imerab").Value = ""

                    Return False
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' This callback, and RutHandleNapustiRed, RutProvImaPodatokRed, RutPotvrda and RutSpecKey
    ''' below, return True without checking anything.
    ''' </summary>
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
    ''' Puts wStuffString into the open editor, and returns True only when the current cell is in
    ''' the employee-code column.
    ''' </summary>
    Private Function RutStuffKod(ByVal wStuffString As String) As Boolean
        Dim wCelij As System.Windows.Forms.DataGridViewCell

        If ctrlEdit Is Nothing Then Return True

        wCelij = dgObukaVrab.CurrentCell
        Dim wImeKol As String = dgObukaVrab.Columns(wCelij.ColumnIndex).Name
        If NaKolonaBridanoSifraSme(wCelij.ColumnIndex) Then
            ctrlEdit.Text = wStuffString
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' A row is removed only when wFors is set and the row is not the placeholder. True is returned
    ''' in every case.
    ''' </summary>
    Private Function RutBaraBrisenjeRed(ByVal wRow As DataGridViewRow, ByVal wFors As Boolean) As Boolean
        If wFors AndAlso Not wRow.IsNewRow Then dgObukaVrab.Rows.Remove(wRow)
        Return True
    End Function

    Private Function RutSpecKey(ByVal wKeyData As Keys) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns the editor's current text, or an empty string when no cell is being edited.
    ''' </summary>
    Private Function RutSodrzinaZeskoPole(ByVal wRow As DataGridViewRow) As String
        If ctrlEdit Is Nothing Then Return ""
        Return ctrlEdit.Text
    End Function

    ''' <summary>
    ''' ctrlEdit is cleared first, so callbacks that fire after editing ends see no editor. A code
    ''' cell is then resolved again from its committed value, and the row's error text is cleared.
    ''' </summary>
    Private Sub dgObukaVrab_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgObukaVrab.CellEndEdit
        Dim Cur As System.Windows.Forms.DataGridViewCell
        Dim Redica, Kolona As Integer
        Dim wImeKol As String
        Dim wval As String

        Redica = e.RowIndex
        Kolona = e.ColumnIndex
        Cur = dgObukaVrab.CurrentCell
        ctrlEdit = Nothing
        wImeKol = dgObukaVrab.Columns(Kolona).Name
        wval = Konv.ObjVoStr(dgObukaVrab.Rows(Redica).Cells(Kolona).Value)
        If NaKolonaBridanoSifraSme(Kolona) Then
            ObrabSifra(Redica, Kolona, wval)
        End If
        dgObukaVrab.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    ''' <summary>
    ''' The code column is column 0, set through KolonaTugKod in PostaviDataGrid.
    ''' </summary>
    Private Function NaKolonaBridanoSifraSme(ByVal wCol As Integer) As Boolean
        If wCol = dgObukaVrab.KolonaTugKod Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Looks up wPole in the table and columns set in DrugoLoad. On a match, it writes the code and
    ''' name into the row and returns True. On an empty or unknown code, it clears both cells, shows
    ''' the IzborPrazen dialog modally with the entered text, disposes the dialog and returns False.
    ''' </summary>
    Private Function ObrabSifra(ByVal wRed As Integer, ByVal wCol As Integer, ByVal wPole As String) As Boolean
        Dim row As DataGridViewRow, imeRab As String
        Dim wStr As IzborPrazen

        row = dgObukaVrab.Rows.Item(wRed)
        If wPole <> "" Then
            If DataGridViewBridanoSifra.NajdiImeOdSifraTugoPole(wPole, imeRab, dgObukaVrab.TugoPoleImeTabela, dgObukaVrab.TugoPoleImeSifra, dgObukaVrab.TugoPoleIme, "N") Then
                row.Cells.Item("sifrab").Value = wPole
                row.Cells.Item("imerab").Value = imeRab
                Return True
            End If
        End If
        row.Cells.Item("sifrab").Value = ""
        row.Cells.Item("imerab").Value = ""

        wStr = New IzborPrazen(wPole, False, False, False)
        wStr.ShowDialog()
        wStr.Dispose()
        Return False
    End Function

  
#End Region

    Private Sub lstSif_TipObuka_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSif_TipObuka.Validated
        ' Only the selected code is stored, trimmed. The type's name is not copied back here.
        MojObukiVrab.Sif_TipObuka = lstSif_TipObuka.SelektiranaSifra().Trim()
    End Sub


    ''' <summary>
    ''' The Macedonian keyboard layout is used in the comment column, and the English layout in
    ''' every other column.
    ''' </summary>
    Private Sub dgObukiVrab_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgObukaVrab.CellEnter
        If NaKolonaKomentarSme(e.ColumnIndex) Then
            UnvMulti.FlexKeyb(UnvMulti.Tastaturi.MK)
        Else
            UnvMulti.FlexKeyb(UnvMulti.Tastaturi.English)
        End If
    End Sub

    Private Function NaKolonaKomentarSme(ByVal wCol As Integer) As Boolean
        ' The column is found by its name, so this still works if its position changes.
        If dgObukaVrab.Columns("komentar").Index = wCol Then Return True
        Return False
    End Function

End Class
